Namespace Cylaza.Mediware.CAS.Core

    ''' <summary>
    ''' What the Store Issue page reads of store counters, requisitions, stock and saved issues.
    ''' </summary>
    Public Class PharmacyStoreBLL

        ' An item's stock at the counter (every batch, expired ones too) and at the outlet, each
        ' named by an SQL expression.
        Private Shared Function StockColumns(ByVal counter As String, ByVal outlet As String) As String
            Return "coalesce((select sum(q.itn_qty) from itemstock q where q.it_code = i.it_code and q.psc_code = " & counter & "), 0) as qoh, " &
                   "coalesce((select o.osn_qty from outletstock o where o.it_code = i.it_code and o.ou_code = " & outlet & "), 0) as pqoh, "
        End Function

        ''' <summary>The database server's current date and time.</summary>
        Public Function GetDate() As DateTime
            Return CDate(GetValue("select localtimestamp"))
        End Function

        ''' <summary>The counter's next issue number, rate type and requisition-full flag.</summary>
        Public Function Getstoreno(ByVal storeCounter As String) As DataTable
            Return GetTable("select lpad(psn_lsino::text, 6, '0') as psn_lsino, psc_siamt, psc_streqfull " &
                            "from storecounter where psc_code = @p0", storeCounter)
        End Function

        ''' <summary>The requisition with that number made to the counter, with its outlet.</summary>
        Public Function getstorereqno(ByVal reqNo As String, ByVal storeCounter As String, ByVal filter As String) As DataTable
            Return GetTable("select r.src_slno, r.src_cancel, r.src_close, r.src_reqto, r.ou_code, r.srd_depauth, " &
                            "r.srd_genauth, r.srd_date, o.ouc_desc, o.ouc_stock from storereq r " &
                            "join outlet o on o.ou_code = r.ou_code where r.sr_no = @p0 and r.psc_code = @p1",
                            reqNo, storeCounter)
        End Function

        ''' <summary>How many of the requisition's lines still have a balance.</summary>
        Public Function getreqcount(ByVal srSlno As String) As Integer
            Return CInt(GetValue("select count(*) from storereqdetl where src_slno::text = @p0 and srn_qty > srn_supqty", srSlno))
        End Function

        ''' <summary>The outlet's approval mode: "B" both, "G" general, "D" department.</summary>
        Public Function getreqapprv(ByVal ouCode As String, ByVal storeCounter As String) As String
            Return Convert.ToString(GetValue("select ouc_reqapprv from outlet where ou_code = @p0", ouCode))
        End Function

        ''' <summary>The requisition's lines in the grid's columns, with balqty.</summary>
        Public Function getitem(ByVal srSlno As String, ByVal ouCode As String, ByVal storeCounter As String, ByVal approvalMode As String) As DataTable
            Return GetTable("select '' as barcode, i.itc_desc, '' as batch, '' as expiry, " & StockColumns("@p1", "@p2") &
                            "d.srn_qty, 0 as issueqty, i.it_code, i.rkc_desc, i.itn_mrp as mrp, i.itn_prate as pmrp, " &
                            "i.itn_mrp as orgmrp, d.srn_supqty, '' as itc_doctype, '' as itd_docdt, i.itn_strip, " &
                            "'' as itc_slno, '' as itc_docno, '' as su_code, i.itn_pack, i.tx_code, i.itc_purtype, " &
                            "i.itc_mrptype, d.srn_qty - d.srn_supqty as balqty from storereqdetl d " &
                            "join item i on i.it_code = d.it_code where d.src_slno::text = @p0 order by d.srn_lineno",
                            srSlno, storeCounter, ouCode)
        End Function

        ''' <summary>
        ''' The counter's batches of the item with stock that expire on or after the date
        ''' (dd/MM/yyyy), earliest expiry first.
        ''' </summary>
        Public Function getitemBatch(ByVal itemCode As String, ByVal storeCounter As String, ByVal fromDate As String) As DataTable
            Return GetTable("select s.pdn_barcode, s.itc_batchno, s.itd_expdate, s.itn_qty, s.itn_mrp, s.itn_prate, " &
                            "s.itn_originalmrp, s.itc_doctype, s.itd_docdt, s.itc_slno, s.itc_docno, s.su_code, " &
                            "i.itn_strip, i.itn_pack, i.tx_code, i.itc_purtype, i.itc_mrptype from itemstock s " &
                            "join item i on i.it_code = s.it_code where s.it_code = @p0 and s.psc_code = @p1 " &
                            "and s.itn_qty > 0 and s.itd_expdate >= to_date(@p2, 'DD/MM/YYYY') " &
                            "order by s.itd_expdate, s.itc_slno", itemCode, storeCounter, fromDate)
        End Function

        ''' <summary>A saved issue's header, by the issue's serial number.</summary>
        Public Function LoadstoreMast(ByVal siSlno As String) As DataTable
            Return GetTable("select m.si_no, to_char(m.sid_date, 'DD/MM/YYYY HH12:MI:SS AM') as sid_date, o.ouc_desc, " &
                            "r.sr_no, to_char(r.srd_date, 'DD/MM/YYYY') as srd_date, m.sin_amount, m.sic_maninno, " &
                            "m.sic_recvdby, m.sic_issuedby, m.src_slno as srslno, m.sic_cancel from storeissue m " &
                            "join storereq r on r.src_slno = m.src_slno join outlet o on o.ou_code = r.ou_code " &
                            "where m.si_slno::text = @p0", siSlno)
        End Function

        ''' <summary>
        ''' A saved issue's lines, one for each batch issued from and requisition line of its item.
        ''' </summary>
        Public Function LoadstoreDetl(ByVal siSlno As String) As DataTable
            Return GetTable("select s.pdn_barcode as barcode, i.itc_desc, s.itc_batchno as batch, " &
                            "to_char(s.itd_expdate, 'DD/MM/YYYY') as expiry, " & StockColumns("m.psc_code", "r.ou_code") &
                            "d.srn_qty, d.srn_supqty, t.sin_qty as issueqty, i.it_code, s.itc_doctype, s.itd_docdt, " &
                            "i.itn_strip, s.itc_slno, s.itc_docno, s.su_code, i.itn_pack, i.tx_code, i.itc_purtype, " &
                            "i.itc_mrptype, i.rkc_desc, s.itn_mrp as mrp, s.itn_prate as pmrp, " &
                            "s.itn_originalmrp as orgmrp, t.sic_itcslno from storeissuedetl t " &
                            "join storeissue m on m.si_slno = t.si_slno join storereq r on r.src_slno = m.src_slno " &
                            "join itemstock s on s.itc_slno = t.sic_itcslno join item i on i.it_code = s.it_code " &
                            "join storereqdetl d on d.src_slno = m.src_slno and d.it_code = s.it_code " &
                            "where t.si_slno::text = @p0 order by t.sin_lineno, d.srn_lineno",
                            siSlno)
        End Function

    End Class

End Namespace
