Imports Xunit

''' <summary>Req# and Enter: the page's script clicks btnsearch, a partial postback.</summary>
Public Class SearchTests

    ''' <summary>
    ''' Posts the number as a click of btnsearch on the given session and returns page.Scripts
    ''' afterwards, so a test can search several times on one page and read the warnings each search
    ''' raised.
    ''' </summary>
    Private Shared Function Search(ByVal page As PageSession, ByVal number As String) As String
        page.PostBack("btnsearch", ("txtreqno", number))
        Return page.Scripts
    End Function

    Private Shared Function Warning(ByVal text As String) As String
        ' Builds the exact ShowError call that a warning produces; the text must match the page's
        ' script character for character, since the tests look for it with Contains.
        Return $"ShowError('Warning', '{text}');"
    End Function

    <Fact>
    Public Sub SearchWarnsOfRequisitionsThatCannotBeIssued()
        Settings(reqFull:="N")
        ' One batch of 30 units, expiring in 100 days, with MRP 3 and purchase rate 2.
        Dim item As String = AddItem((30, 100, 3, 2))
        Dim page As PageSession = PageSession.Open()

        Assert.Contains(Warning("Invalid Requisition Number"), Search(page, "NO-SUCH"))
        ' Only the first check that applies warns: cancelled before issued before made to the pharmacy.
        Dim scripts As String = Search(page, AddRequisition({(item, 5, 5)}, cancelled:="Y", madeTo:="P"))
        Assert.Contains(Warning("Cancelled Requisition"), scripts)
        ' Splitting on "ShowError" and skipping the first piece leaves one piece per call, so
        ' Single proves that the pharmacy check stayed silent.
        Assert.Single(scripts.Split("ShowError").Skip(1))
        ' Both lines are fully supplied (5 of 5 and 3 of 3), so "Already Issued" wins over the
        ' pharmacy warning.
        scripts = Search(page, AddRequisition({(item, 5, 5), (item, 3, 3)}, madeTo:="P"))
        Assert.Contains(Warning("Already Issued"), scripts)
        Assert.DoesNotContain("Pharamcy", scripts)
        ' A line with 0 of 5 supplied is still open, so only the pharmacy check applies.
        Assert.Contains(Warning("Requisition to Pharamcy"), Search(page, AddRequisition({(item, 5, 0)}, madeTo:="P")))
        Assert.Empty(page.GridRows())

        ' Issued in full: a closed requisition is issued, whatever its lines still owe.
        Settings(reqFull:="Y")
        page = PageSession.Open()
        ' The requisition is closed but its line has 0 of 5 supplied, and with reqFull Y it still
        ' counts as issued.
        Assert.Contains(Warning("Already Issued"), Search(page, AddRequisition({(item, 5, 0)}, closed:="Y")))
        Assert.Empty(page.GridRows())
    End Sub

    ''' <summary>
    ''' In these rows, B needs both approvals, G only general, D only department and N neither;
    ''' Nothing means the search lists the line with no warning.
    ''' </summary>
    <Theory>
    <InlineData("B", "N", "Y", "Department level approval not completed")>
    <InlineData("B", "Y", "N", "General level approval not completed")>
    <InlineData("B", "Y", "Y", Nothing)>
    <InlineData("G", "Y", "N", "General level approval not completed")>
    <InlineData("G", "N", "Y", Nothing)>
    <InlineData("D", "N", "Y", "Department level approval not completed")>
    <InlineData("D", "Y", "N", Nothing)>
    <InlineData("N", "N", "N", Nothing)>
    Public Sub SearchListsLinesOnlyWhenTheOutletsApprovalsAreComplete(ByVal mode As String, ByVal depAuth As String, ByVal genAuth As String, ByVal expected As String)
        Settings()
        Dim item As String = AddItem((30, 100, 3, 2))
        Dim page As PageSession = PageSession.Open()

        ' mode, depAuth and genAuth fill AddRequisition's approvalMode, depAuth and genAuth by
        ' position.
        Dim scripts As String = Search(page, AddRequisition({(item, 5, 0)}, mode, depAuth, genAuth))

        If expected Is Nothing Then
            Assert.DoesNotContain("ShowError", scripts)
            ' The third cell holds the description AddItem gives the item, "Item " and its code.
            Assert.Equal("Item " & item, Assert.Single(page.GridRows())(2))
        Else
            Assert.Contains(Warning(expected), scripts)
            Assert.Empty(page.GridRows())
        End If
    End Sub

End Class
