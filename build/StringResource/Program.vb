Imports System.IO
Imports System.Text

''' <summary>
''' Builds the page's string resource from its markup: the literal HTML that the compiled page
''' class (src/ASP/StoreIssue.aspx.designer.vb) writes with WriteUTF8ResourceString and
''' CreateResourceBasedLiteralControl, each slice at the offset and size that class reads, padded
''' with spaces. Writes it as a Win32 resource file (type 0xEBB, name 101, language 0).
''' Usage: StringResource page.aspx output.res
''' </summary>
Module Program

    ' Each slice in the order of the markup: where it starts (after the last of the marks, found
    ' in turn), where it ends (before the mark), and the offset and size the page class reads.
    Private ReadOnly Slices As (StartMarks As String(), EndMark As String, Offset As Integer, Size As Integer)() = {
        ({"<link href=""../css/EMRPatientRecord.css"" rel=""stylesheet"" type=""text/css"" />"}, "<link href=""../jqueryui/", 0, 349),
        ({"<link href=""../CSS/OPStyle.css"" rel=""stylesheet"" type=""text/css"" />"}, "<%=Session(""HoCode"")%>", 349, 3182),
        ({"<%=Session(""HoCode"")%>", "<%=Session(""HoCode"")%>"}, "<%=Session(""HoCode"")%>", 3531, 1142),
        ({"<%=Session(""HoCode"")%>"}, "<%=Session(""HoCode"")%>", 4673, 319),
        ({"<%=Session(""HoCode"")%>"}, "<%=Session(""StoreCounter"")%>", 4992, 4086),
        ({"<%=Session(""StoreCounter"")%>"}, "</head>", 9078, 12682),
        ({"</head>"}, "<form id=""form1""", 23824, 341),
        ({"<ContentTemplate>"}, "<label id=""lblissueno""", 21760, 411),
        ({"id=""txtissuedby""", "</div>"}, "<input type=""text"" name=""txtbarcode""", 22171, 452),
        ({"id=""btnsearch""", "/>"}, "<asp:TextBox runat=""server"" ID=""txtissudate""", 22623, 561),
        ({"id=""btnshow""", "/>"}, "<input type=""button"" id=""btnView""", 23184, 321),
        ({"id=""btnView""", "/>"}, "<asp:Button ID=""btCancel""", 23505, 319)}

    Private Const TotalSize As Integer = 24165

    Function Main(ByVal args As String()) As Integer
        Dim markup As String = File.ReadAllText(args(0), Encoding.UTF8)
        ' Server-side comments are not part of what is served.
        markup = Text.RegularExpressions.Regex.Replace(markup, "<%--.*?--%>", "", Text.RegularExpressions.RegexOptions.Singleline)
        Dim resource(TotalSize - 1) As Byte
        Dim position As Integer = 0
        For Each slice In Slices
            For Each mark As String In slice.StartMarks
                position = markup.IndexOf(mark, position, StringComparison.Ordinal) + mark.Length
            Next
            Dim finish As Integer = markup.IndexOf(slice.EndMark, position, StringComparison.Ordinal)
            Dim text As String = markup.Substring(position, finish - position)
            Dim padding As Integer = slice.Size - Encoding.UTF8.GetByteCount(text)
            If padding < 0 Then
                Console.Error.WriteLine($"{args(0)}: the markup at offset {slice.Offset} is {-padding} bytes over its size {slice.Size}")
                Return 1
            End If
            ' Spaces go after the slice's last line break, where they only indent the next line.
            text = text.Insert(text.LastIndexOf(vbLf) + 1, New String(" "c, padding))
            Encoding.UTF8.GetBytes(text).CopyTo(resource, slice.Offset)
            position = finish
        Next
        WriteResourceFile(args(1), resource)
        Return 0
    End Function

    ' A .res file: an empty entry, then one entry whose 32-byte header names type and name by number.
    Private Sub WriteResourceFile(ByVal path As String, ByVal data As Byte())
        Using writer As New BinaryWriter(File.Create(path))
            WriteEntryHeader(writer, 0, 0, 0)
            WriteEntryHeader(writer, data.Length, &HEBB, 101)
            writer.Write(data)
            writer.Write(New Byte((4 - data.Length Mod 4) Mod 4 - 1) {})
        End Using
    End Sub

    Private Sub WriteEntryHeader(ByVal writer As BinaryWriter, ByVal dataSize As Integer, ByVal type As UShort, ByVal name As UShort)
        writer.Write(dataSize)
        writer.Write(32)
        writer.Write(&HFFFFUS) : writer.Write(type)
        writer.Write(&HFFFFUS) : writer.Write(name)
        writer.Write(0)           ' data version
        writer.Write(0US)         ' memory flags
        writer.Write(0US)         ' language
        writer.Write(0)           ' version
        writer.Write(0)           ' characteristics
    End Sub

End Module
