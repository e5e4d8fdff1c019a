Imports Xunit

''' <summary>A quantity typed into a listed requisition line's Iss Qty box (AutoPostBack).</summary>
Public Class IssueQuantityTests

    ' Opens the page with a requisition of the item (requested, supplied) and one line of another item.
    Private Shared Function OpenWith(ByVal item As String, ByVal requested As Decimal, ByVal supplied As Decimal) As PageSession
        Dim other As String = AddItem((40, 100, 3, 2))
        Return PageSession.Open("?reqno=" & AddRequisition({(item, requested, supplied), (other, 5, 0)}))
    End Function

    Private Shared Function RowOf(ByVal page As PageSession, ByVal item As String) As Integer
        Return page.GridRows().FindIndex(Function(row) row(2) = "Item " & item)
    End Function

    ' Batch rows of the item as "batch=quantity", in grid order.
    Private Shared Function Batches(ByVal page As PageSession, ByVal item As String) As String
        Return String.Join(" ", page.GridRows().Where(Function(row) row(2) = "Item " & item).Select(Function(row) row(3) & "=" & row(8)))
    End Function

    <Theory>
    <InlineData(6, "B100=6.00", "6")>
    <InlineData(20, "B100=10.00 B200=10.00", "20")>
    <InlineData(15, "B100=10.00 B200=5.00", "15")>
    Public Sub QuantityIsSplitOverUnexpiredBatchesEarliestExpiryFirst(ByVal quantity As Integer, ByVal expected As String, ByVal issued As String)
        Settings()
        Dim item As String = AddItem((10, 200, 3, 2), (50, -5, 3, 2), (10, 100, 3, 2))
        Dim page As PageSession = OpenWith(item, 20, 0)

        page.EnterQuantity(RowOf(page, item), quantity.ToString())

        Assert.Equal(expected, Batches(page, item))
        Assert.Equal(issued, page.Value("lbltotissue"))
        Assert.Single(page.GridRows(), Function(row) row(2) <> "Item " & item)   ' the other item's line stays
    End Sub

    <Fact>
    Public Sub EnteringAgainOnASplitItemReplacesItsBatchRowsOnce()
        Settings()
        Dim item As String = AddItem((10, 100, 3, 2), (10, 200, 3, 2))
        Dim page As PageSession = OpenWith(item, 20, 0)
        page.EnterQuantity(RowOf(page, item), "15")

        page.EnterQuantity(RowOf(page, item) + 1, "12")

        Assert.Equal("B100=10.00 B200=2.00", Batches(page, item))
        Assert.Equal("12", page.Value("lbltotissue"))
    End Sub

    <Theory>
    <InlineData("M", 3, "41.250")>
    <InlineData("P", 2, "27.75")>
    Public Sub AmountIsAtMrpOrPurchaseRateWithTheHospitalsDecimals(ByVal rateType As String, ByVal decimals As Integer, ByVal amount As String)
        Settings(rateType:=rateType, decimals:=decimals)
        Dim item As String = AddItem((10, 100, 2.55D, 1.75D), (10, 200, 3.15D, 2.05D))
        Dim page As PageSession = PageSession.Open("?reqno=" & AddRequisition({(item, 15, 0)}))

        page.EnterQuantity(0, "15")

        Assert.Equal(amount, page.Value("lblamount"))
    End Sub

    <Fact>
    Public Sub QuantityIsCheckedAgainstBalanceAndStock()
        Settings()
        ' More than the balance (10 requested, 4 supplied): a warning, and the line stays as it was.
        Dim item As String = AddItem((30, 100, 3, 2))
        Dim page As PageSession = OpenWith(item, 10, 4)
        page.EnterQuantity(RowOf(page, item), "7")
        Assert.Contains("ShowError('Warning', 'Issu Qty is greater than balance Qty');", page.Scripts)
        Assert.Equal("", Batches(page, item).Split("="c)(0))
        Assert.Equal("0", page.Value("lbltotissue"))
        ' A cleared box: a warning, and the entry goes back to 0.00.
        page.EnterQuantity(RowOf(page, item), "")
        Assert.Contains("ShowError('Warning', 'Invalid Issue Qty');", page.Scripts)
        Assert.Equal("=0.00", Batches(page, item))

        ' Less on hand than entered: a warning, and what there is still gets split.
        item = AddItem((5, 100, 3, 2), (3, 200, 3, 2))
        page = OpenWith(item, 10, 0)
        page.EnterQuantity(RowOf(page, item), "10")
        Assert.Contains("ShowError('Warning', 'QOH is less than Requested');", page.Scripts)
        Assert.Equal("B100=5.00 B200=3.00", Batches(page, item))
        Assert.Equal("8", page.Value("lbltotissue"))

        ' Nothing on hand: the entry goes back to 0.00 and no batch rows are built.
        item = AddItem()
        page = OpenWith(item, 10, 0)
        page.EnterQuantity(RowOf(page, item), "3")
        Assert.Equal("=0.00", Batches(page, item))

        ' Only expired batches on hand.
        item = AddItem((30, -1, 3, 2))
        page = OpenWith(item, 10, 0)
        page.EnterQuantity(RowOf(page, item), "3")
        Assert.Contains("ShowError('Warning', 'Expired Item');", page.Scripts)
        Assert.Equal("=3", Batches(page, item))
    End Sub

End Class
