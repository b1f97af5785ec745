Imports System.Drawing.Printing

''' <summary>
''' The rich text box that gPrintText lays its text out in, with page printing drawn in managed
''' code.
''' </summary>
Friend Class CtrlRTFI
    Inherits RichTextBox

    ''' <summary>
    ''' Draws the text from charFrom up to charTo inside the page's margin bounds, word-wrapped in
    ''' the control's font, and returns the index of the first character that did not fit (charTo
    ''' when all of it is printed).
    ''' </summary>
    Friend Function Print(ByVal charFrom As Integer, ByVal charTo As Integer, ByVal e As PrintPageEventArgs) As Integer
        Dim pageText As String = Me.Text.Substring(charFrom, Math.Max(charTo - charFrom, 0))
        If pageText.Length = 0 Then Return charTo

        Dim bounds As RectangleF = e.MarginBounds
        Dim fitted As Integer = 0
        Dim lines As Integer = 0
        Using layout As New StringFormat(StringFormat.GenericTypographic)
            layout.FormatFlags = layout.FormatFlags Or StringFormatFlags.LineLimit
            e.Graphics.MeasureString(pageText, Me.Font, bounds.Size, layout, fitted, lines)
            ' A page too small for one line still moves on, so printing always ends.
            If fitted = 0 Then fitted = pageText.Length
            Using textBrush As New SolidBrush(Me.ForeColor)
                e.Graphics.DrawString(pageText.Substring(0, fitted), Me.Font, textBrush, bounds, layout)
            End Using
        End Using

        Return charFrom + fitted
    End Function

End Class
