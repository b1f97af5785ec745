Imports System.Drawing.Printing

''' <summary>
''' The rich text box that gPrintText lays its text out in, with page printing drawn in managed
''' code.
''' </summary>
Friend Class CtrlRTFI
    Inherits RichTextBox

    ''' <summary>
    ''' Draws the text from charFrom up to charTo inside the page's margin bounds, word-wrapped in
    ''' the font of the text at charFrom, and returns the index of the first character that did not
    ''' fit (charTo when all of it is printed).
    ''' </summary>
    Friend Function Print(ByVal charFrom As Integer, ByVal charTo As Integer, ByVal e As PrintPageEventArgs) As Integer
        Dim pageText As String = Me.Text.Substring(charFrom, Math.Max(charTo - charFrom, 0))
        If pageText.Length = 0 Then Return charTo

        Dim bounds As RectangleF = e.MarginBounds
        Dim fitted As Integer = 0
        Dim lines As Integer = 0
        Me.Select(charFrom, 0)
        Dim fontScale As Single = ScalePrinterPage(e.Graphics)
        Using textFont As New Font(Me.SelectionFont.FontFamily, Me.SelectionFont.SizeInPoints * fontScale, Me.SelectionFont.Style)
            Using layout As New StringFormat(StringFormat.GenericTypographic)
                layout.FormatFlags = layout.FormatFlags Or StringFormatFlags.LineLimit
                e.Graphics.MeasureString(pageText, textFont, bounds.Size, layout, fitted, lines)
                ' A page too small for one line still moves on, so printing always ends.
                If fitted = 0 Then fitted = pageText.Length
                Using textBrush As New SolidBrush(Me.ForeColor)
                    e.Graphics.DrawString(pageText.Substring(0, fitted), textFont, textBrush, bounds, layout)
                End Using
            End Using
        End Using

        Return charFrom + fitted
    End Function

    ''' <summary>
    ''' Mono's printer Graphics (the one with no visible bounds; the preview's has the page's) puts
    ''' one unit of the page's 1/100-inch bounds on one point and sizes fonts as if a point were
    ''' 1/96 inch. Its units are scaled to hundredths of an inch here (set anew for each page, as
    ''' every page is drawn on the same Graphics), and the factor returned sizes
    ''' a font so that it prints at its own size (1 everywhere else).
    ''' </summary>
    Friend Shared Function ScalePrinterPage(ByVal g As Graphics) As Single
        If Type.GetType("Mono.Runtime") Is Nothing OrElse Not g.VisibleClipBounds.IsEmpty Then Return 1
        g.ResetTransform()
        g.ScaleTransform(0.72F, 0.72F)
        Return 72 / 96 / 0.72F
    End Function

End Class
