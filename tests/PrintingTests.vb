Imports System.Drawing.Printing

Public Class PrintingTests
    Inherits ProgramTest

    ''' <summary>Prints the control's text page by page, as objPrintText does, into a preview.</summary>
    Private Shared Function PrintPages(ByVal textBox As CtrlRTFI) As List(Of Integer)
        Dim pageStarts As New List(Of Integer)
        Dim position As Integer = 0
        Dim document As New PrintDocument With {.PrintController = New PreviewPrintController}
        AddHandler document.PrintPage, Sub(sender, e)
                                           pageStarts.Add(position)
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
        Assert.True(starts.Count > 3)
        Assert.Equal(textBox.TextLength, starts.Last)
        Assert.True(starts.Zip(starts.Skip(1), Function(a, b) b > a).All(Function(grew) grew))
    End Sub

    <Fact>
    Public Sub StoredMarginsAreReadInTheOrderTheyAreWritten()
        gPrefs.SaveSetting("PageSettings", "PrintMargins", "10|90|20|30")
        Dim printer As New objPrintText
        Assert.Equal(10, printer.MarginRight)
        Assert.Equal(90, printer.MarginLeft)
        Assert.Equal("10|90|20|30", printer.PrintSettings)
        gPrefs.DeleteSetting("PageSettings", "PrintMargins")
    End Sub

    <Fact>
    Public Sub LabelValuesAreFormattedByFieldType()
        Assert.Equal("03/04/2026", gPrintLabels.FormatValueForReplacement("3/4/2026 10:00 AM", "DATETIME"))
        Assert.Equal("1,234.50", gPrintLabels.FormatValueForReplacement("1234.5", "NUMERIC"))
        Assert.Equal("Main St", gPrintLabels.FormatValueForReplacement("Main St", "VARCHAR"))
        Assert.Equal("", gPrintLabels.FormatValueForReplacement("", "INT"))
    End Sub

End Class
