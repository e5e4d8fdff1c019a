Imports System.Net
Imports System.Net.Http
Imports System.Text.RegularExpressions

''' <summary>
''' Drives the running Store Issue page as a browser does: one session (cookie), a GET, then
''' partial postbacks through the UpdatePanel that carry the page's fields back, as the page's
''' ScriptManager script sends them.
''' </summary>
Public Class PageSession

    Public Shared ReadOnly Address As String =
        If(Environment.GetEnvironmentVariable("STOREISSUE_URL"), "http://127.0.0.1:8080/PharmacyStore/StoreIssue.aspx")

    Private ReadOnly client As New HttpClient(New HttpClientHandler With {.CookieContainer = New CookieContainer})
    Private before, panel, after As String
    Private ReadOnly hidden As New Dictionary(Of String, String)

    ''' <summary>The scripts that the last request asked the browser to run.</summary>
    Public Property Scripts As String = ""

    Public Shared Function Open(Optional ByVal query As String = "") As PageSession
        Dim session As New PageSession
        Dim html As String = session.Send(New HttpRequestMessage(HttpMethod.Get, Address & query))
        Dim start As Integer = html.IndexOf("<div id=""UpdatePanel1"">") + "<div id=""UpdatePanel1"">".Length
        Dim finish As Integer = html.LastIndexOf("</div>", html.IndexOf("</form>"))
        session.before = html.Substring(0, start)
        session.panel = html.Substring(start, finish - start)
        session.after = html.Substring(finish)
        session.Scripts = html
        Return session
    End Function

    ''' <summary>The page as the browser now shows it.</summary>
    Public ReadOnly Property Html As String
        Get
            Return before & panel & after
        End Get
    End Property

    ''' <summary>
    ''' Posts back as the control named target does (a button's click, a text box's change),
    ''' with the given fields changed first.
    ''' </summary>
    Public Sub PostBack(ByVal target As String, ByVal ParamArray changes As (Name As String, Value As String)())
        Dim fields As Dictionary(Of String, String) = Me.Fields
        For Each change In changes
            fields(change.Name) = change.Value
        Next
        fields("ScriptManager1") = "UpdatePanel1|" & target
        fields("__EVENTTARGET") = target
        fields("__EVENTARGUMENT") = ""
        fields("__ASYNCPOST") = "true"
        Dim request As New HttpRequestMessage(HttpMethod.Post, Address) With {.Content = New FormUrlEncodedContent(fields)}
        request.Headers.Add("X-MicrosoftAjax", "Delta=true")
        ReadDelta(Send(request))
    End Sub

    ''' <summary>Types a quantity into a grid row's Iss Qty box and leaves it, which posts back.</summary>
    Public Sub EnterQuantity(ByVal row As Integer, ByVal quantity As String)
        Dim box As String = Regex.Matches(Html, "name=""(gvStoreitem\$ctl\d+\$txtrefundqty)""")(row).Groups(1).Value
        PostBack(box, (box, quantity))
    End Sub

    ''' <summary>The value of the input field with that id, or the text of the element with that id.</summary>
    Public Function Value(ByVal id As String) As String
        Dim input As Match = Regex.Match(Html, "<input[^>]* id=""" & id & """[^>]*>")
        If input.Success Then
            Return Attribute(input.Value, "value")
        End If
        Dim element As Match = Regex.Match(Html, "<(\w+)[^>]* id=""" & id & """[^>]*>(.*?)</\1>", RegexOptions.Singleline)
        Return WebUtility.HtmlDecode(element.Groups(2).Value).Trim()
    End Function

    ''' <summary>The grid's data rows, each as the text of its cells (a text box's value for its cell).</summary>
    Public Function GridRows() As List(Of String())
        Dim rows As New List(Of String())
        Dim grid As Match = Regex.Match(Html, "<table[^>]* id=""gvStoreitem"".*?</table>", RegexOptions.Singleline)
        For Each row As Match In Regex.Matches(grid.Value, "<tr[^>]*>(.*?)</tr>", RegexOptions.Singleline)
            Dim cells As MatchCollection = Regex.Matches(row.Groups(1).Value, "<td[^>]*>(.*?)</td>", RegexOptions.Singleline)
            If cells.Count = 0 Then Continue For
            rows.Add(cells.Select(Function(cell) CellText(cell.Groups(1).Value)).ToArray())
        Next
        Return rows
    End Function

    Private Shared Function CellText(ByVal cell As String) As String
        Dim box As Match = Regex.Match(cell, "<input[^>]*type=""text""[^>]*>")
        If box.Success Then
            Return Attribute(box.Value, "value") & If(box.Value.Contains("disabled"), " (disabled)", "")
        End If
        Return WebUtility.HtmlDecode(Regex.Replace(cell, "<[^>]*>", "")).Trim()
    End Function

    ''' <summary>The input fields that the browser would post: named, not buttons, not disabled.</summary>
    Private ReadOnly Property Fields As Dictionary(Of String, String)
        Get
            Dim result As New Dictionary(Of String, String)
            For Each input As Match In Regex.Matches(Html, "<input[^>]*>")
                Dim name As String = Attribute(input.Value, "name")
                Dim type As String = Attribute(input.Value, "type")
                If name = "" OrElse type = "button" OrElse type = "submit" OrElse input.Value.Contains("disabled=""disabled""") Then Continue For
                result(name) = Attribute(input.Value, "value")
            Next
            For Each field In hidden
                result(field.Key) = field.Value
            Next
            Return result
        End Get
    End Property

    Private Shared Function Attribute(ByVal tag As String, ByVal name As String) As String
        Return WebUtility.HtmlDecode(Regex.Match(tag, "\s" & name & "=""([^""]*)""").Groups(1).Value)
    End Function

    ' A partial postback's answer: length|type|id|content| again and again.
    Private Sub ReadDelta(ByVal delta As String)
        Dim position As Integer = 0
        Scripts = ""
        While position < delta.Length
            Dim parts As String() = delta.Substring(position).Split("|"c, 4)
            Dim length As Integer = Integer.Parse(parts(0))
            Dim content As String = parts(3).Substring(0, length)
            Select Case parts(1)
                Case "updatePanel" : panel = content
                Case "hiddenField" : hidden(parts(2)) = content
                Case "scriptStartupBlock" : Scripts &= content
                Case "error" : Throw New InvalidOperationException(content)
            End Select
            position += parts(0).Length + parts(1).Length + parts(2).Length + 3 + length + 1
        End While
    End Sub

    Private Function Send(ByVal request As HttpRequestMessage) As String
        Dim response As HttpResponseMessage = client.Send(request)
        Dim body As String = response.Content.ReadAsStringAsync().Result
        If Not response.IsSuccessStatusCode Then
            Throw New InvalidOperationException($"{CInt(response.StatusCode)}: {body}")
        End If
        Return body
    End Function

End Class
