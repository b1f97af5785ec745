Imports PdfSharp.Pdf
Imports PdfSharp.Pdf.IO

Public Class PdfMergeTests
    Inherits ProgramTest

    ''' <summary>A PDF whose pages have these widths, so the merged order can be read back.</summary>
    Private Shared Function MakePdf(ByVal folder As String, ByVal name As String, ParamArray widths() As Integer) As String
        Dim document As New PdfDocument
        For Each width As Integer In widths
            ' Each page gets the given width in points, so a page's width tells which input it
            ' came from.
            document.AddPage().Width = PdfSharp.Drawing.XUnit.FromPoint(width)
        Next
        Dim filePath As String = Path.Combine(folder, name)
        document.Save(filePath)
        Return filePath
    End Function

    Private Shared Function PageWidths(ByVal filePath As String) As Integer()
        Using document As PdfDocument = PdfReader.Open(filePath, PdfDocumentOpenMode.Import)
            ' Import mode is enough to read the pages; widths are rounded back to whole points.
            Return document.Pages.Cast(Of PdfPage).Select(Function(p) CInt(p.Width.Point)).ToArray
        End Using
    End Function

    <Fact>
    Public Sub MergeWritesEveryPageInTheListedOrder()
        Dim folder As String = NewFolder()
        Dim twoPages As String = MakePdf(folder, "two.pdf", 200, 300)
        Dim onePage As String = MakePdf(folder, "one.pdf", 400)
        Dim merged As String = Path.Combine(folder, "merged.pdf")

        ' CombineFiles takes the paths in an ArrayList, in page order.
        Assert.True(gPDFUtils.CombineFiles(New ArrayList From {twoPages, onePage}, merged))
        Assert.Equal({200, 300, 400}, PageWidths(merged))
        ' The second merge reverses the list into the same output path; three pages, not six, show
        ' the old file was replaced, not appended to.
        Assert.True(gPDFUtils.CombineFiles(New ArrayList From {onePage, twoPages}, merged))
        Assert.Equal({400, 200, 300}, PageWidths(merged))
    End Sub

End Class
