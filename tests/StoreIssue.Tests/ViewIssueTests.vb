Imports Xunit

''' <summary>Issue # and Show: the page's script puts the serial into hdnsislno and clicks btnView.</summary>
Public Class ViewIssueTests

    ' A saved issue against a new requisition, with lines (batch serial, quantity); returns its serial.
    Private Shared Function AddIssue(ByVal cancelled As String, ByVal ParamArray lines As (Batch As Integer, Qty As Decimal)()) As String
        ' The requisition's one line is for the item that owns the first line's batch, with 30
        ' requested and 20 supplied.
        Dim number As String = AddRequisition({(CStr(Scalar("select it_code from itemstock where itc_slno = @p0", lines(0).Batch)), 30, 20)})
        ' Counter and requisition serial are copied from the requisition found by number, and the
        ' fixed header values are what the Show test checks; si_slno comes back as a string.
        Dim serial As String = Scalar("insert into storeissue (si_no, psc_code, src_slno, sid_date, sin_amount, sic_maninno, sic_recvdby, sic_issuedby, sic_cancel) " &
                                      "select @p0, psc_code, src_slno, '2026-03-04 15:20:00', 61.5, 'MI-9', 'Ward nurse', 'Store clerk', @p1 from storereq where sr_no = @p2 returning si_slno",
                                      "900001", cancelled, number).ToString()
        For Each line In lines
            ' The serial arrives as a string, so it is cast to int for si_slno.
            Scalar("insert into storeissuedetl (si_slno, sic_itcslno, sin_qty) values (@p0::int, @p1, @p2)", serial, line.Batch, line.Qty)
        Next
        Return serial
    End Function

    Private Shared Function Show(ByVal serial As String) As PageSession
        Dim page As PageSession = PageSession.Open()
        ' Both txtissueno and hdnsislno get the serial, as the page's script would set them before
        ' clicking btnView.
        page.PostBack("btnView", ("txtissueno", serial), ("hdnsislno", serial))
        Return page
    End Function

    <Fact>
    Public Sub ShowFillsThePageWithTheSavedIssueForViewingOnly()
        ' With three decimals, grid quantities show as 4.000, while lblamount still shows 61.50.
        Settings(decimals:=3)
        ' Two batches of 10 units, named B100 and B200 after their days to expiry.
        Dim item As String = AddItem((10, 100, 2.5D, 2), (10, 200, 3, 2))
        ' first + 1 is taken as the B200 batch, so the two batches need consecutive serials.
        Dim first As Integer = CInt(Scalar("select min(itc_slno) from itemstock where it_code = @p0", item))
        ' Three lines: 4 and 6 from B100, then 7 from B200.
        Dim serial As String = AddIssue("N", (first, 4), (first, 6), (first + 1, 7))
        Dim number As String = CStr(Scalar("select sr_no from storereq r join storeissue m on m.src_slno = r.src_slno where m.si_slno = @p0::int", serial))

        Dim page As PageSession = Show(serial)

        Assert.Equal("900001", page.Value("lblissueno"))
        Assert.Equal("04/03/2026 03:20:00 PM", page.Value("lblissuedate"))
        Assert.StartsWith("Outlet O", page.Value("lbloutlet"))
        Assert.Equal(number, page.Value("txtreqno"))
        Assert.Equal(DateTime.Today.ToString("dd/MM/yyyy"), page.Value("txtreqdate"))
        Assert.Equal("61.50", page.Value("lblamount"))
        ' 4 + 6 + 7 = 17 counts every line, while the grid shows only B100's first line, 4.
        Assert.Equal("17", page.Value("lbltotissue"))
        Assert.Equal("MI-9", page.Value("txtindent"))
        Assert.Equal("Ward nurse", page.Value("txtrecieve"))
        Assert.Equal("Store clerk", page.Value("txtissuedby"))
        ' One row for each batch issued from, its first line's quantity, which cannot be changed.
        Assert.Equal({"B100=4.000 (disabled)", "B200=7.000 (disabled)"}, page.GridRows().Select(Function(row) row(3) & "=" & row(8)))
        Assert.Contains("dateload();", page.Scripts)
        ' The lookahead finds the input whose id is btSave and then requires its disabled
        ' attribute, in either attribute order.
        Assert.Matches("<input(?=[^>]* id=""btSave"")[^>]* disabled=""disabled""", page.Html)
        Assert.DoesNotContain("Cancelled", page.Html)
        ' A search after the view lists a requisition for issuing again.
        page.PostBack("btnsearch", ("txtreqno", AddRequisition({(item, 5, 0)})))
        ' The new requisition's line shows 0 in the quantity cell instead of a saved, disabled
        ' quantity.
        Assert.Equal("0", page.GridRows().Single()(8))

        ' A cancelled issue shows the word as element text.
        Assert.Contains(">Cancelled<", Show(AddIssue("Y", (first, 1))).Html)
    End Sub

End Class
