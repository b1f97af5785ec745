Imports ClosedXML.Excel
Imports DocumentFormat.OpenXml
Imports DocumentFormat.OpenXml.Packaging
Imports Wp = DocumentFormat.OpenXml.Wordprocessing

Public Class TextSearchTests
    Inherits ProgramTest

    ''' <summary>
    ''' Writes the smallest Word document the search can read: a body holding one paragraph with one
    ''' run of the text.
    ''' </summary>
    Private Shared Sub WriteDocx(ByVal filePath As String, ByVal text As String)
        Using document As WordprocessingDocument = WordprocessingDocument.Create(filePath, WordprocessingDocumentType.Document)
            document.AddMainDocumentPart().Document = New Wp.Document(New Wp.Body(New Wp.Paragraph(New Wp.Run(New Wp.Text(text)))))
        End Using
    End Sub

    ''' <summary>A one-page PDF showing the text in a standard font.</summary>
    Private Shared Sub WritePdf(ByVal filePath As String, ByVal text As String)
        ' The text goes into a PDF string literal as it is, so it must not hold parentheses or
        ' backslashes. The content is drawn in Helvetica 12 at 72,720.
        Dim content As String = "BT /F1 12 Tf 72 720 Td (" & text & ") Tj ET"
        Dim objects As String() = {
            "<< /Type /Catalog /Pages 2 0 R >>",
            "<< /Type /Pages /Kids [3 0 R] /Count 1 >>",
            "<< /Type /Page /Parent 2 0 R /MediaBox [0 0 612 792] /Contents 4 0 R /Resources << /Font << /F1 5 0 R >> >> >>",
            "<< /Length " & content.Length & " >>" & vbLf & "stream" & vbLf & content & vbLf & "endstream",
            "<< /Type /Font /Subtype /Type1 /BaseFont /Helvetica >>"}
        Dim pdf As New Text.StringBuilder("%PDF-1.4" & vbLf)
        Dim offsets As New List(Of Integer)
        For i As Integer = 0 To objects.Length - 1
            ' Each object's start is recorded before it is appended. StringBuilder length equals
            ' the byte offset only because all the text is ASCII, which File.WriteAllText writes
            ' one byte per character.
            offsets.Add(pdf.Length)
            pdf.Append((i + 1).ToString & " 0 obj" & vbLf & objects(i) & vbLf & "endobj" & vbLf)
        Next
        Dim xref As Integer = pdf.Length
        ' Every xref entry is 20 bytes: a 10-digit offset, a space, a 5-digit generation, a space,
        ' "n" or "f", and a space plus LF as the two-byte line end. The free entry 0 heads the
        ' list.
        pdf.Append("xref" & vbLf & "0 " & (objects.Length + 1).ToString & vbLf & "0000000000 65535 f " & vbLf)
        For Each offset As Integer In offsets
            pdf.Append(offset.ToString("0000000000") & " 00000 n " & vbLf)
        Next
        pdf.Append("trailer << /Size " & (objects.Length + 1).ToString & " /Root 1 0 R >>" & vbLf & "startxref" & vbLf & xref.ToString & vbLf & "%%EOF")
        File.WriteAllText(filePath, pdf.ToString)
    End Sub

    Private Shared Sub WriteFiles(ByVal folder As String, ByVal name As String, ByVal text As String)
        ' The same text in six formats. The .txt has a line before it, the .csv has its spaces
        ' turned into commas, and the .xlsx has it in cell A2, not the first cell.
        File.WriteAllText(Path.Combine(folder, name & ".txt"), "first line" & vbCrLf & text)
        File.WriteAllText(Path.Combine(folder, name & ".csv"), "a,b" & vbCrLf & text.Replace(" ", ","))
        WriteDocx(Path.Combine(folder, name & ".docx"), text)
        File.WriteAllText(Path.Combine(folder, name & ".rtf"), "{\rtf1\ansi " & text & "\par}")
        WritePdf(Path.Combine(folder, name & ".pdf"), text)
        Using book As New XLWorkbook
            book.AddWorksheet("Data").Cell(2, 1).Value = text
            book.SaveAs(Path.Combine(folder, name & ".xlsx"))
        End Using
    End Sub

    <Fact>
    Public Sub SearchListsExactlyTheFilesHoldingTheWord()
        Dim folder As String = NewFolder()
        WriteFiles(folder, "with", "the quarterly budget is ready")
        WriteFiles(folder, "without", "nothing to see here")
        Assert.True(gUtils.WordExists())

        Dim search As New dlgTextSearch
        Dim types As New List(Of String) From {".txt", ".csv", ".docx", ".rtf", ".pdf", ".xlsx"}
        Dim files As ArrayList = CType(CallPrivate(search, "ReadAllFilesFromTopfolder", folder, types), ArrayList)
        ' Two names times six extensions gives 12 files, so the listing must find every file it
        ' was given the types for.
        Assert.Equal(12, files.Count)

        Dim hits As New List(Of String)
        For Each filePath As String In files
            ' Searching in upper case must still hit every "with" file and no "without" file, so
            ' the match ignores case.
            If search.SearchFileForText(filePath, "BUDGET", 1).Count > 0 Then hits.Add(Path.GetFileName(filePath))
        Next
        hits.Sort()
        Assert.Equal({"with.csv", "with.docx", "with.pdf", "with.rtf", "with.txt", "with.xlsx"}, hits.ToArray)
        ' The expected snippets hold the match with one word on either side: "budget" gives
        ' "quarterly budget is" in the .docx, and a two-word match in the .txt gives "the
        ' quarterly budget is".
        Assert.Equal({"quarterly budget is"}, search.SearchFileForText(Path.Combine(folder, "with.docx"), "budget", 1).ToArray)
        Assert.Equal({"the quarterly budget is"}, search.SearchFileForText(Path.Combine(folder, "with.txt"), "Quarterly Budget", 1).ToArray)
    End Sub

End Class
