Imports System.Drawing.Printing
Imports System.Reflection
Imports UglyToad.PdfPig

Public Class PrintingTests
    Inherits ProgramTest

    ''' <summary>Prints the control's text page by page, as objPrintText does, into a preview.</summary>
    Private Shared Function PrintPages(ByVal textBox As CtrlRTFI) As List(Of Integer)
        ' Each page's start position is recorded, and the final position is added after Print. The
        ' last entry is therefore where printing stopped, and there is one entry more than there
        ' are pages.
        Dim pageStarts As New List(Of Integer)
        Dim position As Integer = 0
        ' PreviewPrintController renders the pages in memory, so no printer is needed.
        Dim document As New PrintDocument With {.PrintController = New PreviewPrintController}
        AddHandler document.PrintPage, Sub(sender, e)
                                           pageStarts.Add(position)
                                           ' Print returns the position after the last character
                                           ' that fit on this page. The loop keeps asking for
                                           ' pages until that position reaches TextLength.
                                           position = textBox.Print(position, textBox.TextLength, e)
                                           e.HasMorePages = position < textBox.TextLength
                                       End Sub
        document.Print()
        pageStarts.Add(position)
        Return pageStarts
    End Function

    <Fact>
    Public Sub LongTextRunsOverPagesAndEndsAtItsLastCharacter()
        Dim textBox As New CtrlRTFI With {.Font = New Font("Arial", 12)}
        textBox.Text = String.Join(vbLf, Enumerable.Range(1, 200).Select(Function(i) "Line " & i.ToString))
        Dim starts As List(Of Integer) = PrintPages(textBox)
        ' More than 3 entries means at least 3 pages. The entries must strictly grow so that every
        ' page prints something and the loop cannot repeat a page.
        Assert.True(starts.Count > 3)
        Assert.Equal(textBox.TextLength, starts.Last)
        Assert.True(starts.Zip(starts.Skip(1), Function(a, b) b > a).All(Function(grew) grew))
    End Sub

    ''' <summary>Prints on the default printer, the PDF printer, and opens the PDF it writes.</summary>
    Private Shared Function PrintToPdf(ByVal document As PrintDocument) As PdfDocument
        ' The user's home directory is the sixth ":"-separated field of that user's /etc/passwd
        ' line; the PDF printer writes its files into the PDF folder under it.
        Dim home As String = File.ReadAllLines("/etc/passwd").Select(Function(l) l.Split(":"c)).First(Function(f) f(0) = Environment.UserName)(5)
        Dim folder As String = Path.Combine(home, "PDF")
        Directory.CreateDirectory(folder)
        ' Files already in the folder are remembered, so that only a file that appears after this
        ' print is taken as its output.
        Dim earlier As New HashSet(Of String)(Directory.GetFiles(folder))
        ' StandardPrintController sends the job to the default printer without showing a progress
        ' window.
        document.PrintController = New StandardPrintController
        document.Print()
        ' Polls every 500 ms for up to 60 seconds. A file that cannot be opened yet is retried on
        ' the next pass.
        For tries As Integer = 1 To 120
            Threading.Thread.Sleep(500)
            Dim printed As String = Directory.GetFiles(folder, "*.pdf").FirstOrDefault(Function(f) Not earlier.Contains(f))
            If printed IsNot Nothing Then
                Try
                    Return PdfDocument.Open(File.ReadAllBytes(printed))
                Catch ex As Exception
                    ' Still being written.
                End Try
            End If
        Next
        Throw New TimeoutException("The PDF printer wrote no file.")
    End Function

    <Fact>
    Public Sub PrintedReportHoldsEveryLineInsideTheMarginsInTheReportsFont()
        Dim report As New Windows.Forms.RichTextBox With {.Font = New Font("Courier New", 10)}
        report.Text = String.Join(vbLf, Enumerable.Range(1, 120).Select(Function(i) "Line " & i.ToString("000") & " of the report"))
        ' Margins of 100 hundredths of an inch are 72 points, so every word must lie at least 71.5
        ' points from each edge of the page.
        Dim printer As New objPrintText With {.PrintSettings = "100|100|100|100"}
        printer.RichTextData = report.Rtf
        Dim document As PrintDocument = CType(GetType(objPrintText).GetProperty("PrintDocument1", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(printer), PrintDocument)

        Using pdf As PdfDocument = PrintToPdf(document)
            Dim lines As Integer = 0
            For Each page In pdf.GetPages
                For Each word In page.GetWords
                    Assert.InRange(word.BoundingBox.Left, 71.5, page.Width - 71.5)
                    Assert.InRange(word.BoundingBox.Bottom, 71.5, page.Height - 71.5)
                Next
                For Each lineStart In page.GetWords.Where(Function(w) w.Text = "Line")
                    lines += 1
                    ' Courier New 10 is monospaced, about 6 points a character: "Line " and "001 " take
                    ' the same room a character.
                    Dim row = page.GetWords.Where(Function(w) Math.Abs(w.BoundingBox.Bottom - lineStart.BoundingBox.Bottom) < 1).Select(Function(w) w.BoundingBox.Left).OrderBy(Function(x) x).ToArray
                    ' row(0), row(1) and row(2) are the left edges of "Line", the number and "of".
                    ' The first gap spans 5 characters and the second 4, so both per-character
                    ' widths must agree within 0.1 point.
                    Assert.InRange((row(1) - row(0)) / 5, 5.5, 6.2)
                    Assert.InRange((row(2) - row(1)) / 4 - (row(1) - row(0)) / 5, -0.1, 0.1)
                Next
            Next
            ' All 120 lines must appear across the pages, none lost at a page break.
            Assert.Equal(120, lines)
        End Using
    End Sub

    <Fact>
    Public Sub ReportTextIsMadeWithoutAPageWidthAndWithABarePercentFormat()
        Dim table As DataTable = gData.CreateEmptyTable("KeyID|Last_Name|Tax_Rate", "VARCHAR|VARCHAR|NUMERIC", "Rates")
        table.Rows.Add("K1", "Lee", 0.125)
        Dim answer As Windows.Forms.Timer = AnswerDialogs(Function(shown) Windows.Forms.DialogResult.OK)
        ' The third format field "p" is a bare percent format, so 0.125 must come out as
        ' "12.5000%".
        Dim report As String = gUtils.ConvertDataToText(table, "KeyID|Last_Name|Tax_Rate", "VARCHAR|VARCHAR|NUMERIC", "||p", 11, 0)
        answer.Stop()
        Assert.Contains("Lee", report)
        Assert.Contains("12.5000%", report)
    End Sub

    <Fact>
    Public Sub LabelsPrintWholeAtTheSheetsPositions()
        ' gPrintLabels keeps its print state in private Shared fields. They are set directly here:
        ' three labels, 3 columns by 10 rows, starting at the first label.
        Dim field As Func(Of String, FieldInfo) = Function(name) GetType(gPrintLabels).GetField(name, BindingFlags.NonPublic Or BindingFlags.Static)
        field("_labelTexts").SetValue(Nothing, New List(Of String) From {
            "Alice Smith" & vbCrLf & "Springfield, WA 98101" & vbCrLf & "alice@example.com",
            "Bob Jones" & vbCrLf & "Portland, OR 97201" & vbCrLf & "bob@example.com",
            "Carol Brown" & vbCrLf & "Boise, ID 83701" & vbCrLf & "carol@example.com"})
        field("_labelFont").SetValue(Nothing, New Font("Arial", 9))
        field("_labelBrush").SetValue(Nothing, Brushes.Black)
        field("_columns").SetValue(Nothing, 3)
        field("_rows").SetValue(Nothing, 10)
        field("_nextLabel").SetValue(Nothing, 0)
        Dim document As New PrintDocument
        document.DefaultPageSettings.Margins = New Margins(100, 100, 100, 100)
        AddHandler document.PrintPage, Sub(sender, e) GetType(gPrintLabels).GetMethod("PrintLabelPage", BindingFlags.NonPublic Or BindingFlags.Static).Invoke(Nothing, {sender, e})

        Using pdf As PdfDocument = PrintToPdf(document)
            Dim page = pdf.GetPage(1)
            ' page.Width is in points; /0.72 turns it into hundredths of an inch. Minus 200 for
            ' the two margins, divided by 3 columns, gives the cell width. For a 612-point page
            ' that is (850 - 200)/3 ≈ 216.7.
            Dim cellWidth As Double = (page.Width / 0.72 - 200) / 3
            For Each label In {"Alice 98101 alice@example.com", "Bob 97201 bob@example.com", "Carol 83701 carol@example.com"}.Select(Function(words, column) New With {.words = words.Split(" "c), column})
                ' Each line is whole; the name and the e-mail start the label's lines at its column.
                Dim found = label.words.Select(Function(text) page.GetWords.Single(Function(w) w.Text = text)).ToArray
                For Each lineStart In {found(0), found(2)}
                    ' The expected left edge is converted back to points with *0.72 and allows 3
                    ' points to the left and 1 to the right.
                    Assert.InRange(lineStart.BoundingBox.Left, (108 + label.column * cellWidth) * 0.72 - 3, (108 + label.column * cellWidth) * 0.72 + 1)
                Next
            Next
        End Using
    End Sub

    <Fact>
    Public Sub ClearedLabelTemplateIsEmpty()
        Assert.Equal("", CallPrivate(New dlgPrintLabels, "ReadLabelTemplate"))
    End Sub

    <Fact>
    Public Sub StoredMarginsAreReadInTheOrderTheyAreWritten()
        ' Stored as "10|90|20|30": the first value must read back as MarginRight and the second as
        ' MarginLeft. PrintSettings must return the same string, which is deleted afterwards.
        gPrefs.SaveSetting("PageSettings", "PrintMargins", "10|90|20|30")
        Dim printer As New objPrintText
        Assert.Equal(10, printer.MarginRight)
        Assert.Equal(90, printer.MarginLeft)
        Assert.Equal("10|90|20|30", printer.PrintSettings)
        gPrefs.DeleteSetting("PageSettings", "PrintMargins")
    End Sub

    <Fact>
    Public Sub LabelValuesAreFormattedByFieldType()
        ' The expected results: a date loses its time and is padded to MM/dd/yyyy, a number gets a
        ' thousands separator and two decimals, text is unchanged and an empty value stays empty.
        Assert.Equal("03/04/2026", gPrintLabels.FormatValueForReplacement("3/4/2026 10:00 AM", "DATETIME"))
        Assert.Equal("1,234.50", gPrintLabels.FormatValueForReplacement("1234.5", "NUMERIC"))
        Assert.Equal("Main St", gPrintLabels.FormatValueForReplacement("Main St", "VARCHAR"))
        Assert.Equal("", gPrintLabels.FormatValueForReplacement("", "INT"))
    End Sub

End Class
