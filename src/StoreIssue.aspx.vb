' Runs a pharmacy store's issue screen. A requisition number is looked up and checked for
' cancellation, prior issue, destination and approval, and its lines that still have a balance are
' shown in gvStoreitem so quantities can be entered. Each quantity edit posts back to
' txtrefundqty_TextChanged, which splits the entry across stock batches and rebuilds the whole
' grid and its quantity and value totals from the rows already on screen. btnView_ServerClick
' instead shows a saved issue, and gvStoreitem_RowDataBound locks the quantity cells whenever
' hdnsislno holds a saved issue serial. Page_Load must run first on every request because
' decimalCount, which all number formatting uses, is not kept between requests; other state that
' must survive postbacks lives in hidden fields, and every lookup is scoped by
' Session("StoreCounter").
Imports System.Data.SqlClient
Imports System.Globalization
Imports Cylaza.Mediware.CAS.Domain
Imports System.Data
Imports Cylaza.Mediware.CAS.Core
Imports System.Web.UI.WebControls
Imports System.Web.UI.HtmlControls

Partial Class PharmacyStore_StoreIssue
    Inherits System.Web.UI.Page

    ''' <summary>
    ''' Used by Page_Load and GetFinYear; the grid handlers create their own PharmacyStoreBLL
    ''' instances for their lookups.
    ''' </summary>
    Dim PharmacyStoreBLL As New PharmacyStoreBLL
    Dim genfunc As New GenFunction
    ''' <summary>
    ''' Number of decimal places for quantities and money, taken from the hospital record. Page
    ''' fields are rebuilt on every request, so Page_Load reloads it before any postback handler
    ''' formats with it; FormatNumber receives it as its digit count.
    ''' </summary>
    Dim decimalCount As Decimal


    ''' <summary>
    ''' Loads settings on every request, then on the first request only fills the issue header from
    ''' the store configuration for Session("StoreCounter"). A requisition number passed as the
    ''' reqno request value runs the same search as the Search button, so the page can open straight
    ''' onto that requisition.
    ''' </summary>
    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

        Dim HospitalDto As HospitalDto
        Dim hospBll As New HospitalBLL
        Dim criteria As New Criteria

        ' Retrieve is called with an empty Criteria and only the first record is read, so the page
        ' needs at least one hospital record for the next line to read its decimal setting.
        HospitalDto = hospBll.Retrieve(criteria).ElementAtOrDefault(0)
        decimalCount = HospitalDto.HospitalDecimal

        If Not IsPostBack Then
            ' The financial-year string is kept in a hidden field so it posts back with the form;
            ' GetFinYear shows how it is built.
            hdnfinyear.Value = GetFinYear()
            ' The issue date comes from PharmacyStoreBLL.GetDate rather than the web server clock,
            ' and it is formatted with the invariant culture so the slashes and AM/PM marker do
            ' not vary with the server's regional settings.
            lblissuedate.InnerText = PharmacyStoreBLL.GetDate().ToString("dd/MM/yyyy hh:mm:ss tt", CultureInfo.InvariantCulture)

            ' Store configuration for the current counter: the next issue number to show, the rate
            ' type (hdnratetype, where "M" makes every value total use MRP and anything else the
            ' purchase rate) and the flag hdnreqfull that btnsearch_ServerClick uses to decide
            ' whether a requisition counts as already issued. With no row, none of the three is
            ' set.
            Dim dtstoreno As DataTable = PharmacyStoreBLL.Getstoreno(Session("StoreCounter"))
            If dtstoreno.Rows.Count > 0 Then
                lblissueno.InnerText = dtstoreno.Rows(0).Item("psn_lsino").ToString
                hdnratetype.Value = dtstoreno.Rows(0).Item("PSC_SIAMT").ToString
                hdnreqfull.Value = dtstoreno.Rows(0).Item("PSC_STREQFULL").ToString
            End If

            ' In Visual Basic a missing value compares equal to "", so the search only runs when a
            ' number is actually given.
            If Request("reqno") <> "" Then
                txtreqno.Value = Request("reqno")
                ' Calls the click handler directly with the load event's arguments; the handler
                ' does not read them.
                btnsearch_ServerClick(sender, e)
            End If

        End If
    End Sub

    ''' <summary>
    ''' Builds the financial-year label from the server date and the starting month returned by
    ''' OPRefundBLL.GetHON_FMONTH. A start month of 1 gives the four-digit year. Otherwise two
    ''' two-digit years are joined: with a year ending in 24 and a start month of 4, month 6 gives
    ''' "2425" and month 2 gives "2324".
    ''' </summary>
    Private Function GetFinYear() As String
        Dim refundBll As New OPRefundBLL
        Dim month As Integer
        Dim OPFinyear As String = ""

        ' The date is formatted and then parsed back with the same pattern through
        ' genfunc.ConvertToDate; a False result stops the request with an exception rather than a
        ' warning.
        Dim currentDate As String = PharmacyStoreBLL.GetDate().ToString("dd/MM/yyyy", CultureInfo.InvariantCulture)

        Dim CurrentDateTime As DateTime

        If genfunc.ConvertToDate(currentDate, CurrentDateTime, "dd/MM/yyyy") = False Then
            Throw New Exception("Invalid Date Conversion")
        End If
        month = refundBll.GetHON_FMONTH()

        If (month = 1) Then
            ' Assigning the Integer year to the String result converts it implicitly.
            OPFinyear = CurrentDateTime.Year
        ElseIf (CurrentDateTime.Month >= month) Then
            OPFinyear = CurrentDateTime.ToString("yy") & (Convert.ToInt64(CurrentDateTime.ToString("yy")) + 1).ToString()
        Else
            OPFinyear = (Convert.ToInt64(CurrentDateTime.ToString("yy")) - 1).ToString() & CurrentDateTime.ToString("yy")
        End If

        Return OPFinyear
    End Function
    ''' <summary>
    ''' Looks up the typed requisition for the current store counter and shows its outstanding
    ''' lines. The checks run in a fixed order and only the first that applies shows its warning, so
    ''' a cancelled requisition reports cancellation even if it also looks issued. No failing case
    ''' rebinds the grid.
    ''' </summary>
    Protected Sub btnsearch_ServerClick(sender As Object, e As EventArgs) Handles btnsearch.ServerClick
        Dim dt As DataTable
        Dim reqfull As String
        ' Turns Save back on and clears the viewed issue, because viewing a saved issue turns Save
        ' off and disables the quantity cells.
        btSave.Enabled = True
        hdnsislno.Value = ""
        ' The third argument is passed as an empty string; the first returned row supplies every
        ' header value used below.
        dt = PharmacyStoreBLL.getstorereqno(txtreqno.Value, Session("StoreCounter"), "")
        If dt.Rows.Count > 0 Then
            ' Kept in a hidden field so later postbacks still know which requisition serial the
            ' grid belongs to; btnView_ServerClick also sets it from a saved issue.
            hdnsrslno.Value = dt.Rows(0).Item("src_slno").ToString
            Dim cntstoreissue As Integer = New PharmacyStoreBLL().getreqcount(hdnsrslno.Value)
            If dt.Rows(0).Item("SRC_CANCEL").ToString = "Y" Then
                genfunc.RunScript(Me, "ShowError('Warning', 'Cancelled Requisition');", False)

            ElseIf hdnreqfull.Value = "N" And cntstoreissue = 0 Then

                ' With hdnreqfull "N", a count of 0 from getreqcount is treated as already issued;
                ' with "Y" the requisition's src_close flag decides instead.
                genfunc.RunScript(Me, "ShowError('Warning', 'Already Issued');", False)
            ElseIf hdnreqfull.Value = "Y" And dt.Rows(0).Item("src_close").ToString = "Y" Then

                genfunc.RunScript(Me, "ShowError('Warning', 'Already Issued');", False)

            ElseIf dt.Rows(0).Item("SRC_REQTO").ToString = "P" Then
                genfunc.RunScript(Me, "ShowError('Warning', 'Requisition to Pharamcy');", False)

            Else
                ' getreqapprv gives the approval level for the requisition's outlet and this
                ' counter. It is held in the local reqfull, which is separate from hdnreqfull. "B"
                ' requires department and general approval, "G" only general and "D" only
                ' department; any other value loads the lines with no approval check. With "B" and
                ' neither approval given, only the department warning shows.
                reqfull = New PharmacyStoreBLL().getreqapprv(dt.Rows(0).Item("ou_code").ToString, Session("StoreCounter"))

                If reqfull = "B" And Not dt.Rows(0).Item("SRD_DEPAUTH").ToString = "Y" Then
                    genfunc.RunScript(Me, "ShowError('Warning', 'Department level approval not completed');", False)
                ElseIf reqfull = "B" And Not dt.Rows(0).Item("SRD_GENAUTH").ToString = "Y" Then
                    genfunc.RunScript(Me, "ShowError('Warning', 'General level approval not completed');", False)
                ElseIf reqfull = "G" And Not dt.Rows(0).Item("SRD_GENAUTH").ToString = "Y" Then
                    genfunc.RunScript(Me, "ShowError('Warning', 'General level approval not completed');", False)
                ElseIf reqfull = "D" And Not dt.Rows(0).Item("SRD_DEPAUTH").ToString = "Y" Then
                    genfunc.RunScript(Me, "ShowError('Warning', 'Department level approval not completed');", False)
                Else
                    Dim dr As DataRow
                    ' CDate parses the stored text in the current culture and ToShortDateString
                    ' drops the time. Assigning that string to a DateTime parses it again, so
                    ' reqdate is the requisition date at midnight.
                    Dim reqdate As DateTime = CDate(dt.Rows(0).Item("srd_date").ToString).ToShortDateString
                    Dim dtnew As DataTable

                    txtreqdate.Value = reqdate.ToString("dd/MM/yyyy")
                    lbloutlet.InnerText = dt.Rows(0).Item("OUC_DESC").ToString
                    lbloutlet.Visible = True
                    ' Outlet stock code and outlet code are kept in hidden fields so they post
                    ' back with the form.
                    hdnoucstock.Value = dt.Rows(0).Item("ouc_stock").ToString
                    hdnoucode.Value = dt.Rows(0).Item("ou_code").ToString

                    Dim dtI As DataTable
                    dtI = New PharmacyStoreBLL().getitem(hdnsrslno.Value, dt.Rows(0).Item("ou_code").ToString, Session("StoreCounter"), reqfull)
                    ' Clone copies only the schema. Select returns rows that still belong to dtI,
                    ' and a DataRow can sit in only one table, so each match is copied by its
                    ' ItemArray into a new row of the clone.
                    dtnew = dtI.Clone
                    ' Keeps only the lines whose balqty is above zero, so fully supplied lines are
                    ' not offered again.
                    Dim filteredRows() As DataRow = dtI.Select("[balqty]>'0'")

                    For j As Integer = 0 To filteredRows.Length - 1
                        dr = dtnew.NewRow
                        dr.ItemArray = filteredRows(j).ItemArray
                        dtnew.Rows.Add(dr)
                    Next

                    ' When no line has a balance left, the grid is not rebound and no warning is
                    ' shown.
                    If dtnew.Rows.Count > 0 Then
                        gvStoreitem.DataSource = dtnew
                        gvStoreitem.DataBind()

                    End If
                End If

            End If
        Else
            ' Reached when getstorereqno returns no row for this number and counter.
            genfunc.RunScript(Me, "ShowError('Warning', 'Invalid Requisition Number');", False)
        End If

    End Sub
    ''' <summary>
    ''' Runs when a quantity in a grid row changes. It checks the entry against the balance,
    ''' requested and on-hand quantities, splits a valid entry across the item's batches in the
    ''' order getitemBatch returns them, and rebuilds the whole grid into one table with the same 24
    ''' columns. lbltotissue and lblamount are recomputed from scratch each time as quantity, and
    ''' quantity times MRP or purchase rate (chosen by hdnratetype), over every row that ends up in
    ''' the grid, or over every row but the edited one when nothing is rebuilt.
    ''' </summary>
    Protected Sub txtrefundqty_TextChanged(sender As Object, e As EventArgs)
        Dim balanceqty, total As Decimal
        Dim dtitemIssue, dtqoh, dtnew As New DataTable
        Dim dr, drnew As DataRow
        Dim rowindex As Integer
        Dim amount As Decimal
        Dim hdnitc As HtmlInputHidden

        lbltotissue.InnerText = "0"
        lblamount.InnerText = "0.00"
        ' Rows below fill this table by column position, so each index must keep matching this
        ' Columns.Add order: 0 barcode, 1 description, 2 batch, 3 expiry, 4 and 5 the two on-hand
        ' figures, 6 requested, 7 issue, 8 item code, 9 rack, 10 to 12 the three rates, and 13 to
        ' 23 the values carried in hidden fields. Columns.Add with only a name makes each a String
        ' column.
        dtnew.Columns.Add("barcode")
        dtnew.Columns.Add("ITC_DESC")
        dtnew.Columns.Add("batch")
        dtnew.Columns.Add("expiry")
        dtnew.Columns.Add("qoh")
        dtnew.Columns.Add("pqoh")
        dtnew.Columns.Add("SRN_QTY")
        dtnew.Columns.Add("issueqty")
        dtnew.Columns.Add("IT_CODE")
        dtnew.Columns.Add("RKC_DESC")
        dtnew.Columns.Add("mrp")
        dtnew.Columns.Add("pmrp")
        dtnew.Columns.Add("orgmrp")
        dtnew.Columns.Add("SRN_SUPQTY")
        dtnew.Columns.Add("ITC_DOCTYPE")
        dtnew.Columns.Add("ITD_DOCDT")
        dtnew.Columns.Add("ITN_STRIP")
        dtnew.Columns.Add("ITC_SLNO")
        dtnew.Columns.Add("ITC_DOCNO")
        dtnew.Columns.Add("SU_CODE")
        dtnew.Columns.Add("ITN_PACK")
        dtnew.Columns.Add("TX_CODE")
        dtnew.Columns.Add("ITC_PURTYPE")
        dtnew.Columns.Add("ITC_MRPTYPE")

        ' The sender is the edited TextBox; its NamingContainer is the GridViewRow it sits in,
        ' which gives the row index used to read that row's cells and hidden fields.
        Dim txtqty As TextBox = DirectCast(sender, TextBox)
        Dim gvr As GridViewRow = DirectCast(txtqty.NamingContainer, GridViewRow)
        rowindex = gvr.RowIndex
        Dim issqty As String = txtqty.Text
        Dim rack, qoh, reqqty, pqoh As String
        Dim itemdesc As String
        Dim hdnitem As HtmlInputHidden
        Dim itemcode As String
        Dim supqty As HtmlInputHidden
        Dim packing As HtmlInputHidden
        Dim strip As HtmlInputHidden
        ' Cells 1 to 7 show table columns 0 to 6. Cell 8 holds the quantity box (column 7), the
        ' item code (column 8) and the hidden values of columns 13 to 23. Cells 9 to 12 show
        ' columns 9 to 12.
        itemdesc = gvStoreitem.Rows(rowindex).Cells(2).Text
        qoh = gvStoreitem.Rows(rowindex).Cells(5).Text
        pqoh = gvStoreitem.Rows(rowindex).Cells(6).Text
        reqqty = gvStoreitem.Rows(rowindex).Cells(7).Text
        rack = gvStoreitem.Rows(rowindex).Cells(9).Text
        hdnitem = DirectCast(gvStoreitem.Rows(rowindex).Cells(8).FindControl("hdnitemcode"), HtmlInputHidden)
        supqty = DirectCast(gvStoreitem.Rows(rowindex).Cells(8).FindControl("hdnsupqty"), HtmlInputHidden)
        packing = DirectCast(gvStoreitem.Rows(rowindex).Cells(8).FindControl("hdnitnpack"), HtmlInputHidden)
        strip = DirectCast(gvStoreitem.Rows(rowindex).Cells(8).FindControl("hdnitnstrip"), HtmlInputHidden)

        itemcode = hdnitem.Value
        spprevqty.InnerText = supqty.Value
        ' Balance is requested minus already supplied: a request of 20 with 5 supplied gives 15,
        ' so an entry of 16 is refused below.
        balanceqty = Convert.ToDecimal(reqqty) - Convert.ToDecimal(supqty.Value)
        spbalqty.InnerText = balanceqty.ToString
        spqtpack.InnerText = strip.Value
        ' The box quantity shown is strip times pack: a strip of 10 and a pack of 2 show 20.
        spqtbox.InnerText = Convert.ToDecimal(strip.Value) * Convert.ToDecimal(packing.Value)

        ' Each of the first three checks refuses the entry. A refused entry skips the batch split,
        ' so dtitemIssue stays empty and the totals at the end count only the other rows.
        If Not Decimal.TryParse(issqty, Nothing) Then
            ' A blank or non-numeric entry goes back to 0.00, so later rebuilds can add it up.
            genfunc.RunScript(Me, "ShowError('Warning', 'Invalid Issue Qty');", False)
            txtqty.Text = "0.00"
        ElseIf balanceqty < (Convert.ToDecimal(issqty)) Then
            genfunc.RunScript(Me, "ShowError('Warning', 'Issu Qty is greater than balance Qty');", False)
        ElseIf (CDbl(reqqty) < Convert.ToDecimal(issqty)) Then
            genfunc.RunScript(Me, "ShowError('Warning', 'Issu Qty is greater than Requested Qty');", False)
        Else
            ' A shortfall in on-hand stock only warns; the entry is still split across batches
            ' unless nothing is on hand.
            If (Convert.ToDecimal(qoh) < Convert.ToDecimal(issqty)) Then
                genfunc.RunScript(Me, "ShowError('Warning', 'QOH is less than Requested');", False)
            End If
            ' With nothing on hand, the edited row's box is set back to 0.00 and no batches are
            ' read; ct is the quantity box of the same row as the sender.
            If (Convert.ToDecimal(qoh) < Convert.ToDecimal(issqty)) AndAlso (Convert.ToDecimal(qoh) = 0) Then
                Dim ct As TextBox = DirectCast(gvStoreitem.Rows(rowindex).Cells(8).FindControl("txtrefundqty"), TextBox)
                ct.Text = "0.00"
            Else
                'reff date should be less than or equals to exp date
                Dim issdate As DateTime = Date.Now.ToShortDateString
                ' Batches are looked up for today's server date, passed as a dd/MM/yyyy string. An
                ' empty result is reported as an expired item.
                dtqoh = New PharmacyStoreBLL().getitemBatch(hdnitem.Value, Session("StoreCounter"), issdate.ToString("dd/MM/yyyy"))
                If dtqoh.Rows.Count > 0 Then
                    ' Each batch row takes the item's display values from the grid and the batch's
                    ' own barcode, batch number, expiry, rates and document fields. If the batches
                    ' run out before the entry is covered, the remainder is not placed: 20 against
                    ' batches of 10 and 8 gives rows of 10 and 8 and adds 18 to the total.
                    For intq As Integer = 0 To dtqoh.Rows.Count - 1

                        ' issqty holds what is still to cover, so the split ends once it is 0,
                        ' after a batch has covered the rest. An entry of 0 matches at once, so
                        ' no batch rows are built.
                        If Convert.ToDecimal(issqty) = 0 Then
                            Exit For
                        End If
                        dr = dtnew.NewRow()
                        dr(0) = dtqoh.Rows(intq)("PDN_BARCODE").ToString
                        dr(1) = itemdesc
                        dr(2) = dtqoh.Rows(intq)("ITC_BATCHNO").ToString
                        ' The expiry text is converted to a Date by CType in the current culture
                        ' and written back as dd/MM/yyyy.
                        dr(3) = CType(dtqoh.Rows(intq)("ITD_EXPDATE").ToString, Date).ToString("dd/MM/yyyy")
                        ' On-hand figures are shown without decimals, while the requested quantity
                        ' and the rates use decimalCount.
                        dr(4) = FormatNumber(qoh, 0)
                        dr(5) = FormatNumber(pqoh, 0)
                        dr(6) = FormatNumber(reqqty, decimalCount)
                        dr(8) = itemcode
                        dr(9) = rack
                        dr(10) = FormatNumber(dtqoh.Rows(intq)("ITN_MRP").ToString, decimalCount)
                        dr(11) = FormatNumber(dtqoh.Rows(intq)("ITN_PRATE").ToString, decimalCount)
                        ' A missing original MRP is shown as zero.
                        dr(12) = FormatNumber(IIf(dtqoh.Rows(intq)("ITN_ORIGINALMRP").ToString <> "", dtqoh.Rows(intq)("ITN_ORIGINALMRP").ToString, "0.00"), decimalCount)
                        dr(13) = supqty.Value
                        dr(14) = dtqoh.Rows(intq)("ITC_DOCTYPE").ToString
                        dr(15) = dtqoh.Rows(intq)("ITD_DOCDT").ToString
                        dr(16) = dtqoh.Rows(intq)("ITN_STRIP").ToString
                        dr(17) = dtqoh.Rows(intq)("ITC_SLNO").ToString
                        dr(18) = dtqoh.Rows(intq)("ITC_DOCNO").ToString
                        dr(19) = dtqoh.Rows(intq)("SU_CODE").ToString
                        dr(20) = dtqoh.Rows(intq)("ITN_PACK").ToString
                        dr(21) = dtqoh.Rows(intq)("TX_CODE").ToString
                        dr(22) = dtqoh.Rows(intq)("ITC_PURTYPE").ToString
                        dr(23) = dtqoh.Rows(intq)("ITC_MRPTYPE").ToString

                        ' A batch with no quantity counts as 0. It still gets a row with 0 issued,
                        ' and the whole remainder moves on to the next batch.
                        Dim batchqty As String = IIf(dtqoh.Rows(intq)("ITN_QTY").ToString <> "", dtqoh.Rows(intq)("ITN_QTY").ToString, "0")
                        If Convert.ToDecimal(issqty) <= Convert.ToDecimal(batchqty) Then
                            dr(7) = FormatNumber(issqty, decimalCount)
                            total = total + Convert.ToDecimal(issqty)
                            ' Value uses MRP when the store's rate type is "M" and the purchase
                            ' rate otherwise; for example, 10 at 2.50 and then 5 at 3.00 add
                            ' 40.00.
                            If hdnratetype.Value = "M" Then
                                amount = amount + (Convert.ToDecimal(dtqoh.Rows(intq)("ITN_MRP").ToString) * (Convert.ToDecimal(issqty)))
                            Else
                                amount = amount + (Convert.ToDecimal(dtqoh.Rows(intq)("ITN_PRATE").ToString) * (Convert.ToDecimal(issqty)))
                            End If

                            ' For example, entering 15 against batches of 10 and 8 takes 10 and
                            ' then 5. After the 5 nothing is left to cover, so the next pass
                            ' exits before a third batch.
                            issqty = 0
                        Else
                            dr(7) = FormatNumber(batchqty, decimalCount)
                            total = total + Convert.ToDecimal(batchqty)
                            ' issqty is a String, so the Decimal remainder is turned back into
                            ' text for the next pass.
                            issqty = Convert.ToDecimal(issqty) - Convert.ToDecimal(batchqty)
                            If hdnratetype.Value = "M" Then
                                amount = amount + (Convert.ToDecimal(dtqoh.Rows(intq)("ITN_MRP").ToString) * Convert.ToDecimal(batchqty))
                            Else
                                amount = amount + (Convert.ToDecimal(dtqoh.Rows(intq)("ITN_PRATE").ToString) * Convert.ToDecimal(batchqty))
                            End If

                        End If

                        dtnew.Rows.Add(dr)
                    Next
                    ' Rebuilds the grid. Rows of other items are copied as they are, with their
                    ' entered quantities added to the totals. The grid rows carrying the edited
                    ' item code are replaced by the new batch rows, added once at the edited row.
                    dtitemIssue = dtnew.Clone
                    For indx As Integer = 0 To gvStoreitem.Rows.Count - 1
                        hdnitc = DirectCast(gvStoreitem.Rows(indx).Cells(8).FindControl("hdnitemcode"), HtmlInputHidden)
                        ' The first two branches have the same body and each copies a row of
                        ' another item. A row carrying the edited item code is never copied, so
                        ' that item's earlier batch rows are dropped and only the new split at the
                        ' edited row stands. An entry of 0 leaves dtnew empty, so the edited item
                        ' then has no rows in the rebuilt grid.
                        If dtnew.Rows.Count = 0 And Not itemcode = hdnitc.Value Then

                            drnew = dtitemIssue.NewRow()
                            ' GridView renders an empty cell as "&nbsp;". This turns it back into
                            ' an empty value so it does not become data.
                            drnew(0) = IIf(gvStoreitem.Rows(indx).Cells(1).Text.Trim = "&nbsp;", "", gvStoreitem.Rows(indx).Cells(1).Text.Trim)
                            drnew(1) = gvStoreitem.Rows(indx).Cells(2).Text
                            drnew(2) = IIf(gvStoreitem.Rows(indx).Cells(3).Text.Trim = "&nbsp;", "", gvStoreitem.Rows(indx).Cells(3).Text.Trim)
                            drnew(3) = IIf(gvStoreitem.Rows(indx).Cells(4).Text.Trim = "&nbsp;", "", gvStoreitem.Rows(indx).Cells(4).Text.Trim)
                            drnew(4) = gvStoreitem.Rows(indx).Cells(5).Text
                            drnew(5) = gvStoreitem.Rows(indx).Cells(6).Text
                            drnew(6) = gvStoreitem.Rows(indx).Cells(7).Text
                            Dim qt As TextBox = DirectCast(gvStoreitem.Rows(indx).Cells(8).FindControl("txtrefundqty"), TextBox)
                            drnew(7) = qt.Text
                            drnew(8) = hdnitc.Value
                            drnew(9) = gvStoreitem.Rows(indx).Cells(9).Text
                            drnew(10) = gvStoreitem.Rows(indx).Cells(10).Text
                            drnew(11) = gvStoreitem.Rows(indx).Cells(11).Text
                            drnew(12) = gvStoreitem.Rows(indx).Cells(12).Text
                            ' Hidden fields in cell 8 are found by control ID and copied into
                            ' columns 13 to 23, so their values survive the rebind.
                            supqty = DirectCast(gvStoreitem.Rows(indx).Cells(8).FindControl("hdnsupqty"), HtmlInputHidden)
                            drnew(13) = supqty.Value
                            Dim doctype, docdt, docno, itnstrip, itnpack, txcode As HtmlInputHidden
                            Dim slno, itcpurtype, itcmrptype, sucode As HtmlInputHidden
                            doctype = DirectCast(gvStoreitem.Rows(indx).Cells(8).FindControl("hdndoctype"), HtmlInputHidden)
                            docdt = DirectCast(gvStoreitem.Rows(indx).Cells(8).FindControl("hdndocdt"), HtmlInputHidden)
                            itnstrip = DirectCast(gvStoreitem.Rows(indx).Cells(8).FindControl("hdnitnstrip"), HtmlInputHidden)
                            slno = DirectCast(gvStoreitem.Rows(indx).Cells(8).FindControl("hdnitcslno"), HtmlInputHidden)
                            docno = DirectCast(gvStoreitem.Rows(indx).Cells(8).FindControl("hdnitcdocno"), HtmlInputHidden)
                            sucode = DirectCast(gvStoreitem.Rows(indx).Cells(8).FindControl("hdnsucode"), HtmlInputHidden)
                            itnpack = DirectCast(gvStoreitem.Rows(indx).Cells(8).FindControl("hdnitnpack"), HtmlInputHidden)
                            txcode = DirectCast(gvStoreitem.Rows(indx).Cells(8).FindControl("hdntxcode"), HtmlInputHidden)
                            itcpurtype = DirectCast(gvStoreitem.Rows(indx).Cells(8).FindControl("hdnitcpurtype"), HtmlInputHidden)
                            itcmrptype = DirectCast(gvStoreitem.Rows(indx).Cells(8).FindControl("hdnitcmrptype"), HtmlInputHidden)
                            drnew(14) = doctype.Value
                            drnew(15) = docdt.Value
                            drnew(16) = itnstrip.Value
                            drnew(17) = slno.Value
                            drnew(18) = docno.Value
                            drnew(19) = sucode.Value
                            drnew(20) = itnpack.Value
                            drnew(21) = txcode.Value
                            drnew(22) = itcpurtype.Value
                            drnew(23) = itcmrptype.Value
                            dtitemIssue.Rows.Add(drnew)
                            ' The copied row's typed quantity counts towards the totals, priced
                            ' from cell 10 (MRP) or cell 11 (purchase rate) in the same way as
                            ' batch rows.
                            total = total + Convert.ToDecimal(qt.Text)
                            If hdnratetype.Value = "M" Then
                                amount = amount + (Convert.ToDecimal(gvStoreitem.Rows(indx).Cells(10).Text) * (Convert.ToDecimal(qt.Text)))
                            Else
                                amount = amount + (Convert.ToDecimal(gvStoreitem.Rows(indx).Cells(11).Text) * Convert.ToDecimal(qt.Text))
                            End If

                        ElseIf Not (indx = rowindex) And Not itemcode = hdnitc.Value Then
                            ' Reached only when dtnew holds batch rows, because the item-code test
                            ' is the same as in the first branch; the body is the same as well.
                            drnew = dtitemIssue.NewRow()
                            drnew(0) = IIf(gvStoreitem.Rows(indx).Cells(1).Text.Trim = "&nbsp;", "", gvStoreitem.Rows(indx).Cells(1).Text.Trim)
                            drnew(1) = gvStoreitem.Rows(indx).Cells(2).Text
                            drnew(2) = IIf(gvStoreitem.Rows(indx).Cells(3).Text.Trim = "&nbsp;", "", gvStoreitem.Rows(indx).Cells(3).Text.Trim)
                            drnew(3) = IIf(gvStoreitem.Rows(indx).Cells(4).Text.Trim = "&nbsp;", "", gvStoreitem.Rows(indx).Cells(4).Text.Trim)
                            drnew(4) = gvStoreitem.Rows(indx).Cells(5).Text
                            drnew(5) = gvStoreitem.Rows(indx).Cells(6).Text
                            drnew(6) = gvStoreitem.Rows(indx).Cells(7).Text
                            Dim qt As TextBox = DirectCast(gvStoreitem.Rows(indx).Cells(8).FindControl("txtrefundqty"), TextBox)
                            drnew(7) = qt.Text
                            drnew(8) = hdnitc.Value
                            drnew(9) = gvStoreitem.Rows(indx).Cells(9).Text
                            drnew(10) = gvStoreitem.Rows(indx).Cells(10).Text
                            drnew(11) = gvStoreitem.Rows(indx).Cells(11).Text
                            drnew(12) = gvStoreitem.Rows(indx).Cells(12).Text
                            supqty = DirectCast(gvStoreitem.Rows(indx).Cells(8).FindControl("hdnsupqty"), HtmlInputHidden)
                            drnew(13) = supqty.Value
                            Dim doctype, docdt, docno, itnstrip, itnpack, txcode As HtmlInputHidden
                            Dim slno, itcpurtype, itcmrptype, sucode As HtmlInputHidden
                            doctype = DirectCast(gvStoreitem.Rows(indx).Cells(8).FindControl("hdndoctype"), HtmlInputHidden)
                            docdt = DirectCast(gvStoreitem.Rows(indx).Cells(8).FindControl("hdndocdt"), HtmlInputHidden)
                            itnstrip = DirectCast(gvStoreitem.Rows(indx).Cells(8).FindControl("hdnitnstrip"), HtmlInputHidden)
                            slno = DirectCast(gvStoreitem.Rows(indx).Cells(8).FindControl("hdnitcslno"), HtmlInputHidden)
                            docno = DirectCast(gvStoreitem.Rows(indx).Cells(8).FindControl("hdnitcdocno"), HtmlInputHidden)
                            sucode = DirectCast(gvStoreitem.Rows(indx).Cells(8).FindControl("hdnsucode"), HtmlInputHidden)
                            itnpack = DirectCast(gvStoreitem.Rows(indx).Cells(8).FindControl("hdnitnpack"), HtmlInputHidden)
                            txcode = DirectCast(gvStoreitem.Rows(indx).Cells(8).FindControl("hdntxcode"), HtmlInputHidden)
                            itcpurtype = DirectCast(gvStoreitem.Rows(indx).Cells(8).FindControl("hdnitcpurtype"), HtmlInputHidden)
                            itcmrptype = DirectCast(gvStoreitem.Rows(indx).Cells(8).FindControl("hdnitcmrptype"), HtmlInputHidden)
                            drnew(14) = doctype.Value
                            drnew(15) = docdt.Value
                            drnew(16) = itnstrip.Value
                            drnew(17) = slno.Value
                            drnew(18) = docno.Value
                            drnew(19) = sucode.Value
                            drnew(20) = itnpack.Value
                            drnew(21) = txcode.Value
                            drnew(22) = itcpurtype.Value
                            drnew(23) = itcmrptype.Value
                            dtitemIssue.Rows.Add(drnew)
                            total = total + Convert.ToDecimal(qt.Text)
                            If hdnratetype.Value = "M" Then
                                amount = amount + (Convert.ToDecimal(gvStoreitem.Rows(indx).Cells(10).Text) * (Convert.ToDecimal(qt.Text)))
                            Else
                                amount = amount + (Convert.ToDecimal(gvStoreitem.Rows(indx).Cells(11).Text) * Convert.ToDecimal(qt.Text))
                            End If

                        ElseIf indx = rowindex Then
                            ' Select with no filter returns all batch rows of dtnew in the order
                            ' they were added. Their values are copied into new rows because those
                            ' rows still belong to dtnew.
                            Dim findedrows() As DataRow = dtnew.Select
                            For j As Integer = 0 To findedrows.Length - 1

                                drnew = dtitemIssue.NewRow
                                drnew.ItemArray = findedrows(j).ItemArray
                                dtitemIssue.Rows.Add(drnew)
                            Next

                        End If
                    Next
                Else

                    genfunc.RunScript(Me, "ShowError('Warning', 'Expired Item');", False)
                End If
            End If
        End If

        ' Rows in dtitemIssue mean the grid was rebuilt, and the sums above cover every row in it,
        ' including the new batch rows. Otherwise the grid stays as posted and the totals are
        ' summed again here.
        If dtitemIssue.Rows.Count > 0 Then
            ' The quantity total is shown with no decimals and the value with decimalCount places.
            lbltotissue.InnerText = FormatNumber(total, 0)
            lblamount.InnerText = FormatNumber(amount, decimalCount)
            gvStoreitem.DataSource = dtitemIssue
            gvStoreitem.DataBind()
        Else
            ' Reached after a refused or zeroed entry, when no batch was found, or when the
            ' rebuilt table came out empty. The edited row is left out of the sum whatever its box
            ' shows.
            For i As Integer = 0 To gvStoreitem.Rows.Count - 1
                If Not i = rowindex Then
                    Dim qt As TextBox = DirectCast(gvStoreitem.Rows(i).Cells(8).FindControl("txtrefundqty"), TextBox)
                    total = total + Convert.ToDecimal(qt.Text)
                    If hdnratetype.Value = "M" Then
                        amount = amount + (Convert.ToDecimal(gvStoreitem.Rows(i).Cells(10).Text) * Convert.ToDecimal(qt.Text))
                    Else
                        amount = amount + (Convert.ToDecimal(gvStoreitem.Rows(i).Cells(11).Text) * Convert.ToDecimal(qt.Text))
                    End If
                End If
            Next
            lbltotissue.InnerText = FormatNumber(total, 0)
            lblamount.InnerText = FormatNumber(amount, decimalCount)
        End If

    End Sub

    ''' <summary>
    ''' Shows a saved issue identified by hdnsislno, with Save turned off. Header values come from
    ''' LoadstoreMast and lines from LoadstoreDetl. Binding while hdnsislno is set makes
    ''' gvStoreitem_RowDataBound disable the quantity cells. This table orders its columns
    ''' differently from the edit table and adds SIC_ITCSLNO, which is used to drop repeated lines.
    ''' </summary>
    Protected Sub btnView_ServerClick(sender As Object, e As EventArgs) Handles btnView.ServerClick
        Dim dt As DataTable
        Dim dr As DataRow
        Dim dtitemload, dt1 As New DataTable
        Dim cnt As Integer = 0

        btSave.Enabled = False
        dtitemload.Columns.Add("barcode")
        dtitemload.Columns.Add("ITC_DESC")
        dtitemload.Columns.Add("batch")
        dtitemload.Columns.Add("expiry")
        dtitemload.Columns.Add("qoh")
        dtitemload.Columns.Add("pqoh")
        dtitemload.Columns.Add("SRN_QTY")
        dtitemload.Columns.Add("issueqty")
        dtitemload.Columns.Add("IT_CODE")
        dtitemload.Columns.Add("SRN_SUPQTY")
        dtitemload.Columns.Add("ITC_DOCTYPE")
        dtitemload.Columns.Add("ITD_DOCDT")
        dtitemload.Columns.Add("ITN_STRIP")
        dtitemload.Columns.Add("ITC_SLNO")
        dtitemload.Columns.Add("ITC_DOCNO")
        dtitemload.Columns.Add("SU_CODE")
        dtitemload.Columns.Add("ITN_PACK")
        dtitemload.Columns.Add("TX_CODE")
        dtitemload.Columns.Add("ITC_PURTYPE")
        dtitemload.Columns.Add("ITC_MRPTYPE")
        dtitemload.Columns.Add("RKC_DESC")
        dtitemload.Columns.Add("mrp")
        dtitemload.Columns.Add("pmrp")
        dtitemload.Columns.Add("orgmrp")
        dtitemload.Columns.Add("SIC_ITCSLNO")
        ' With no master row, nothing else on the page changes apart from Save being off, and
        ' dateload() still runs at the end.
        dt = New PharmacyStoreBLL().LoadstoreMast(hdnsislno.Value)
        If dt.Rows.Count > 0 Then
            lblissueno.InnerText = dt.Rows(0).Item("SI_NO").ToString
            lblissuedate.InnerText = dt.Rows(0).Item("SID_DATE").ToString
            lbloutlet.InnerText = dt.Rows(0).Item("OUC_DESC").ToString
            lbloutlet.Visible = True
            txtreqno.Value = dt.Rows(0).Item("SR_NO").ToString
            txtreqdate.Value = dt.Rows(0).Item("SRD_DATE").ToString
            ' The saved amount is shown with two decimals rather than decimalCount.
            lblamount.InnerText = FormatNumber(dt.Rows(0).Item("SIN_AMOUNT").ToString, 2)
            txtindent.Value = dt.Rows(0).Item("sic_maninno").ToString
            txtrecieve.Value = dt.Rows(0).Item("SIC_RECVDBY").ToString
            txtissuedby.Value = dt.Rows(0).Item("SIC_ISSUEDBY").ToString
            hdnsrslno.Value = dt.Rows(0).Item("srslno").ToString
            ' lblcancel is set on both paths, so the cancelled marker from an earlier view does
            ' not stay on for an issue that is not cancelled.
            If dt.Rows(0).Item("SIC_CANCEL").ToString = "Y" Then
                lblcancel.Visible = True
            Else
                lblcancel.Visible = False
            End If
            dt1 = New PharmacyStoreBLL().LoadstoreDetl(hdnsislno.Value)
            If dt1.Rows.Count > 0 Then
                ' The total issued is the sum over all detail rows.
                lbltotissue.InnerText = FormatNumber(dt1.Compute("Sum(issueqty)", ""), 0)
                ' A detail line is added only when no earlier line has the same SIC_ITCSLNO, so
                ' the first occurrence wins. The total issued above is summed over all detail
                ' rows, so it can include lines dropped here as repeats.
                For i As Integer = 0 To dt1.Rows.Count - 1

                    ' The empty-table case builds the same row as the cnt = 0 case below; the
                    ' duplicate filter is only needed once a row exists.
                    If dtitemload.Rows.Count = 0 Then
                        dr = dtitemload.NewRow()
                        dr(0) = dt1.Rows(i).Item("barcode").ToString
                        dr(1) = dt1.Rows(i).Item("ITC_DESC").ToString

                        dr(2) = dt1.Rows(i).Item("batch").ToString
                        dr(3) = dt1.Rows(i).Item("expiry").ToString
                        dr(4) = FormatNumber(dt1.Rows(i).Item("qoh").ToString, decimalCount)
                        dr(5) = FormatNumber(dt1.Rows(i).Item("pqoh").ToString, decimalCount)
                        dr(6) = FormatNumber(dt1.Rows(i).Item("SRN_QTY").ToString, decimalCount)
                        dr(7) = FormatNumber(dt1.Rows(i).Item("issueqty").ToString, decimalCount)
                        dr(8) = dt1.Rows(i).Item("IT_CODE").ToString
                        dr(9) = dt1.Rows(i).Item("SRN_SUPQTY").ToString
                        dr(10) = dt1.Rows(i).Item("ITC_DOCTYPE").ToString
                        dr(11) = dt1.Rows(i).Item("ITD_DOCDT").ToString
                        dr(12) = dt1.Rows(i).Item("ITN_STRIP").ToString
                        dr(13) = dt1.Rows(i).Item("ITC_SLNO").ToString
                        dr(14) = dt1.Rows(i).Item("ITC_DOCNO").ToString
                        dr(15) = dt1.Rows(i).Item("SU_CODE").ToString
                        dr(16) = dt1.Rows(i).Item("ITN_PACK").ToString
                        dr(17) = dt1.Rows(i).Item("TX_CODE").ToString
                        dr(18) = dt1.Rows(i).Item("ITC_PURTYPE").ToString
                        dr(19) = dt1.Rows(i).Item("ITC_MRPTYPE").ToString
                        dr(20) = dt1.Rows(i).Item("RKC_DESC").ToString
                        dr(21) = FormatNumber(dt1.Rows(i).Item("mrp").ToString, decimalCount)
                        dr(22) = FormatNumber(dt1.Rows(i).Item("pmrp").ToString, decimalCount)
                        dr(23) = FormatNumber(IIf(dt1.Rows(i).Item("orgmrp").ToString <> "", dt1.Rows(i).Item("orgmrp").ToString, "0.00"), decimalCount)
                        dr(24) = dt1.Rows(i).Item("SIC_ITCSLNO").ToString
                        dtitemload.Rows.Add(dr)
                    Else
                        ' Builds a filter with the serial as a quoted string literal and counts
                        ' the rows already loaded that match it.
                        cnt = dtitemload.Select("[SIC_ITCSLNO]='" & dt1.Rows(i).Item("SIC_ITCSLNO").ToString & "'").Count
                        If cnt = 0 Then
                            dr = dtitemload.NewRow()
                            dr(0) = dt1.Rows(i).Item("barcode").ToString
                            dr(1) = dt1.Rows(i).Item("ITC_DESC").ToString

                            dr(2) = dt1.Rows(i).Item("batch").ToString
                            dr(3) = dt1.Rows(i).Item("expiry").ToString
                            dr(4) = FormatNumber(dt1.Rows(i).Item("qoh").ToString, decimalCount)
                            dr(5) = FormatNumber(dt1.Rows(i).Item("pqoh").ToString, decimalCount)
                            dr(6) = FormatNumber(dt1.Rows(i).Item("SRN_QTY").ToString, decimalCount)
                            dr(7) = FormatNumber(dt1.Rows(i).Item("issueqty").ToString, decimalCount)
                            dr(8) = dt1.Rows(i).Item("IT_CODE").ToString
                            dr(9) = dt1.Rows(i).Item("SRN_SUPQTY").ToString
                            dr(10) = dt1.Rows(i).Item("ITC_DOCTYPE").ToString
                            dr(11) = dt1.Rows(i).Item("ITD_DOCDT").ToString
                            dr(12) = dt1.Rows(i).Item("ITN_STRIP").ToString
                            dr(13) = dt1.Rows(i).Item("ITC_SLNO").ToString
                            dr(14) = dt1.Rows(i).Item("ITC_DOCNO").ToString
                            dr(15) = dt1.Rows(i).Item("SU_CODE").ToString
                            dr(16) = dt1.Rows(i).Item("ITN_PACK").ToString
                            dr(17) = dt1.Rows(i).Item("TX_CODE").ToString
                            dr(18) = dt1.Rows(i).Item("ITC_PURTYPE").ToString
                            dr(19) = dt1.Rows(i).Item("ITC_MRPTYPE").ToString
                            dr(20) = dt1.Rows(i).Item("RKC_DESC").ToString
                            dr(21) = FormatNumber(dt1.Rows(i).Item("mrp").ToString, decimalCount)
                            dr(22) = FormatNumber(dt1.Rows(i).Item("pmrp").ToString, decimalCount)
                            ' An empty original MRP becomes zero here too; "0.0" and "0.00" format
                            ' to the same value.
                            dr(23) = FormatNumber(IIf(dt1.Rows(i).Item("orgmrp").ToString <> "", dt1.Rows(i).Item("orgmrp").ToString, "0.0"), decimalCount)
                            dr(24) = dt1.Rows(i).Item("SIC_ITCSLNO").ToString
                            dtitemload.Rows.Add(dr)
                        End If

                    End If
                Next
                gvStoreitem.DataSource = dtitemload
                gvStoreitem.DataBind()
            End If
        End If
        ' The client-side dateload() is called after every view, whether or not a saved issue was
        ' found.
        genfunc.RunScript(Me, "dateload();", False)
    End Sub

    ''' <summary>
    ''' Disables cell 8, which holds the quantity box and the hidden fields, on every data row bound
    ''' while hdnsislno is set, so a viewed issue is shown read-only. btnsearch_ServerClick clears
    ''' hdnsislno before binding, so a new search binds editable rows.
    ''' </summary>
    Protected Sub gvStoreitem_RowDataBound(sender As Object, e As GridViewRowEventArgs) Handles gvStoreitem.RowDataBound
        If e.Row.RowType = DataControlRowType.DataRow Then
            If Not hdnsislno.Value = "" Then
                e.Row.Cells(8).Enabled = False
            End If
        End If
    End Sub

End Class
