Imports System.Globalization
Imports Xunit

''' <summary>
''' Checks what a plain GET and a GET with ?reqno= put on the page.
''' </summary>
Public Class OpenPageTests

    <Fact>
    Public Sub OpeningShowsNextIssueNumberDatabaseDateAndFinancialYear()
        Settings(rateType:="M", reqFull:="Y", firstMonth:=1)
        ' Getstoreno pads the counter's number to six digits with lpad, so 170 shows as 000170.
        Scalar("update storecounter set psn_lsino = 170 where psc_code = @p0", Counter)
        Dim page As PageSession = PageSession.Open()
        ' The date comes from the database server, not the test host. The page is opened first, so
        ' its shown time must fall in the two minutes up to this value.
        Dim today As DateTime = CDate(Scalar("select localtimestamp"))

        Assert.Equal("000170", page.Value("lblissueno"))
        Dim shown As DateTime = DateTime.ParseExact(page.Value("lblissuedate"), "dd/MM/yyyy hh:mm:ss tt", CultureInfo.InvariantCulture)
        Assert.InRange(shown, today.AddMinutes(-2), today)
        Assert.Equal("M", page.Value("hdnratetype"))
        Assert.Equal("Y", page.Value("hdnreqfull"))
        ' First month 1: the calendar year.
        Assert.Equal(today.Year.ToString(), page.Value("hdnfinyear"))

        ' From the first month on, this year and the next; before it, the last and this one.
        Dim yy As Integer = today.Year Mod 100
        ' With the first month equal to this month, the year has already begun: with yy 9 the
        ' expected value is 0910.
        Settings(firstMonth:=today.Month)
        Assert.Equal($"{yy:00}{yy + 1:00}", PageSession.Open().Value("hdnfinyear"))
        ' December is skipped because the next month would be 13, outside 1 to 12.
        If today.Month < 12 Then
            Settings(firstMonth:=today.Month + 1)
            Assert.Equal($"{yy - 1:00}{yy:00}", PageSession.Open().Value("hdnfinyear"))
        End If
    End Sub

    <Fact>
    Public Sub OpeningWithReqnoListsOnlyLinesWithBalance()
        Settings()
        Dim owed As String = AddItem((30, 100, 3, 2))
        Dim supplied As String = AddItem((30, 100, 3, 2))
        Dim untouched As String = AddItem()
        ' Owed has a balance of 6 and untouched has 8 though it has no stock, so both are listed;
        ' supplied has none and is left out.
        Dim number As String = AddRequisition({(owed, 10, 4), (supplied, 5, 5), (untouched, 8, 0)})

        Dim page As PageSession = PageSession.Open("?reqno=" & number)

        Dim items As String() = page.GridRows().Select(Function(row) row(2)).ToArray()
        ' Both sides are sorted, so only which lines appear is checked, not their order.
        Assert.Equal({"Item " & untouched, "Item " & owed}.OrderBy(Function(x) x), items.OrderBy(Function(x) x))
        Assert.Equal(number, page.Value("txtreqno"))
        Assert.StartsWith("Outlet O", page.Value("lbloutlet"))
    End Sub

End Class
