-- Stand-in for the rows that other parts of the hospital system write: the hospital, the store
-- counter, outlets, items, stock batches, requisitions and one saved issue. The start command
-- loads it after db/schema.sql. Expiry dates count from the day it is loaded.

insert into hospital (ho_code, hoc_name, hon_decimal, hon_fmonth) values ('H01', 'City Hospital', 2, 4);

insert into storecounter (psc_code, psc_desc, psn_lsino, psc_siamt, psc_streqfull)
values ('PS01', 'Main Pharmacy Store', 166, 'M', 'N');

insert into outlet (ou_code, ouc_desc, ouc_stock, ouc_reqapprv) values
    ('OU01', 'Ward 3 Nursing Station', 'Y', 'N'),
    ('OU02', 'Intensive Care Unit', 'Y', 'B');

insert into item (it_code, itc_desc, rkc_desc, itn_strip, itn_pack, itn_mrp, itn_prate, tx_code, itc_purtype, itc_mrptype) values
    ('IT001', 'Paracetamol 500mg Tab', 'R1', 10, 10, 2.50, 1.80, 'GST5', 'P', 'M'),
    ('IT002', 'Amoxicillin 250mg Cap', 'R2', 10, 5, 6.00, 4.25, 'GST5', 'P', 'M'),
    ('IT003', 'Sodium Chloride 0.9% 500ml', 'R3', 1, 1, 32.00, 24.00, 'GST12', 'P', 'M'),
    ('IT004', 'Ranitidine 150mg Tab', 'R1', 10, 10, 1.20, 0.90, 'GST5', 'P', 'M');

-- The counter's batches: two of Paracetamol, one of Amoxicillin, none of Sodium Chloride and an
-- expired one of Ranitidine.
insert into itemstock (itc_slno, psc_code, it_code, itc_batchno, itd_expdate, itn_qty, itn_mrp, itn_prate, itn_originalmrp, pdn_barcode, itc_doctype, itd_docdt, itc_docno, su_code) values
    (1, 'PS01', 'IT001', 'PCM2401', current_date + 180, 10, 2.50, 1.80, 2.50, '8901000000011', 'GRN', current_date - 60, 'GRN-0012', 'SU01'),
    (2, 'PS01', 'IT001', 'PCM2402', current_date + 360, 10, 2.60, 1.90, 2.60, '8901000000012', 'GRN', current_date - 30, 'GRN-0019', 'SU01'),
    (3, 'PS01', 'IT002', 'AMX2403', current_date + 240, 50, 6.00, 4.25, 6.00, '8901000000021', 'GRN', current_date - 45, 'GRN-0015', 'SU02'),
    (4, 'PS01', 'IT004', 'RAN2301', current_date - 10, 30, 1.20, 0.90, 1.20, '8901000000041', 'GRN', current_date - 400, 'GRN-0003', 'SU01');
select setval('itemstock_itc_slno_seq', 4);

insert into outletstock (ou_code, it_code, osn_qty) values ('OU01', 'IT001', 4), ('OU01', 'IT002', 12);

-- 1001: partly supplied, three lines still owed. 1002: cancelled. 1003: fully supplied.
-- 1004: made to the pharmacy. 1005: to an outlet that needs both approvals, department missing.
insert into storereq (src_slno, sr_no, psc_code, ou_code, srd_date, src_reqto, src_cancel, src_close, srd_depauth, srd_genauth) values
    (1, '1001', 'PS01', 'OU01', localtimestamp - interval '1 day', 'S', 'N', 'N', 'Y', 'Y'),
    (2, '1002', 'PS01', 'OU01', localtimestamp - interval '2 days', 'S', 'Y', 'N', 'Y', 'Y'),
    (3, '1003', 'PS01', 'OU01', localtimestamp - interval '5 days', 'S', 'N', 'Y', 'Y', 'Y'),
    (4, '1004', 'PS01', 'OU01', localtimestamp - interval '1 day', 'P', 'N', 'N', 'Y', 'Y'),
    (5, '1005', 'PS01', 'OU02', localtimestamp - interval '1 day', 'S', 'N', 'N', 'N', 'Y');
select setval('storereq_src_slno_seq', 5);

insert into storereqdetl (src_slno, it_code, srn_qty, srn_supqty) values
    (1, 'IT001', 20, 0), (1, 'IT002', 10, 10), (1, 'IT003', 5, 0), (1, 'IT004', 5, 0),
    (2, 'IT001', 10, 0),
    (3, 'IT001', 5, 5), (3, 'IT002', 20, 20),
    (4, 'IT002', 10, 0),
    (5, 'IT001', 10, 0);

-- Saved issue serial 1 (number 000165) against requisition 1003; Amoxicillin was entered twice
-- from the same batch.
insert into storeissue (si_slno, si_no, psc_code, src_slno, sid_date, sin_amount, sic_maninno, sic_recvdby, sic_issuedby, sic_cancel)
values (1, '000165', 'PS01', 3, localtimestamp - interval '4 days', 132.50, 'MI-77', 'Sr. Mary', 'Joseph', 'N');
select setval('storeissue_si_slno_seq', 1);

insert into storeissuedetl (si_slno, sic_itcslno, sin_qty) values (1, 1, 5), (1, 3, 12), (1, 3, 8);
