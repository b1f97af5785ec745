Imports System.Drawing.Printing

''' <summary>
''' Prints a table's rows as labels: one label per row, laid out on the chosen sheet from the
''' chosen start position, through the print preview or straight to the printer.
''' </summary>
Friend NotInheritable Class gPrintLabels

    Private Const KEY_FIELD As String = "KeyID"

    ' The labels being printed, Nothing for a skipped position, and the sheet grid.
    Private Shared _labelTexts As List(Of String)
    Private Shared _labelFont As Font
    Private Shared _labelBrush As Brush
    Private Shared _columns As Integer
    Private Shared _rows As Integer
    Private Shared _nextLabel As Integer

    ''' <summary>
    ''' Shows dlgPrintLabels for the table, then previews or prints the labels it asks for.
    ''' </summary>
    Friend Shared Sub PrintLabelsFromForm(ByVal dataTable As DataTable, ByVal currentRow As DataRow, ByVal defaultFont As Font,
                                          ByVal fieldNames As String, ByVal fieldTypes As String, ByVal fieldFormats As String,
                                          ByVal tableName As String, ByVal defaultTemplate As String)
        Dim params() As Object = Nothing
        Try
            If Not dlgPrintLabels.ShowPrintOptions(currentRow, params, tableName, fieldNames, fieldTypes, fieldFormats, defaultTemplate) Then Exit Sub

            ' The order is the one ShowPrintOptions fills: margins, preview flag, template, copies,
            ' type, start index, font, colour, unique flag, current-record flag.
            Dim margins() As String = CStr(params(0)).Split("|"c)
            Dim template As String = CStr(params(2))
            Dim copies As Integer = Math.Max(CInt(params(3)), 1)
            Dim uniqueOnly As Boolean = CBool(params(8))
            Dim currentOnly As Boolean = CBool(params(9))
            _labelFont = If(CType(params(6), Font), defaultFont)
            _labelBrush = New SolidBrush(Color.FromArgb(CInt(params(7))))

            Dim names() As String = fieldNames.Split("|"c)
            Dim types() As String = fieldTypes.Split("|"c)
            Dim currentKey As String = ""
            If currentRow IsNot Nothing Then currentKey = currentRow(KEY_FIELD).ToString

            _labelTexts = New List(Of String)
            For Each dataRow As DataRow In dataTable.Rows
                If dataRow.RowState = DataRowState.Deleted Then Continue For
                If currentOnly AndAlso dataRow(KEY_FIELD).ToString <> currentKey Then Continue For
                Dim labelText As String = template
                For i As Integer = 0 To names.GetUpperBound(0)
                    If dataTable.Columns.Contains(names(i)) Then
                        labelText = labelText.Replace("[" & names(i) & "]", FormatValueForReplacement(dataRow(names(i)).ToString, types(i)))
                    End If
                Next
                ' Lines left empty by blank fields are dropped, as in the dialog's preview.
                labelText = String.Join(vbCrLf, labelText.Split({vbCrLf}, StringSplitOptions.RemoveEmptyEntries))
                If uniqueOnly AndAlso _labelTexts.Contains(labelText) Then Continue For
                For c As Integer = 1 To copies
                    _labelTexts.Add(labelText)
                Next
            Next

            ' The start position skips the labels already used on the first sheet.
            Dim startIndex As Integer = Math.Max(CInt(params(5)), 1)
            For i As Integer = 2 To startIndex
                _labelTexts.Insert(0, Nothing)
            Next

            SetSheetLayout(CStr(params(4)))
            Dim labelDocument As New PrintDocument
            labelDocument.DocumentName = tableName & " Labels"
            With labelDocument.DefaultPageSettings.Margins
                .Right = CInt(margins(0))
                .Left = CInt(margins(1))
                .Top = CInt(margins(2))
                .Bottom = CInt(margins(3))
            End With
            AddHandler labelDocument.BeginPrint, Sub(sender As Object, e As PrintEventArgs) _nextLabel = 0
            AddHandler labelDocument.PrintPage, AddressOf PrintLabelPage

            If CBool(params(1)) Then
                Dim preview As New dlgPrintPreview
                preview.Document = labelDocument
                preview.OpenPage()
            Else
                labelDocument.Print()
            End If

        Catch ex As Exception
            WriteToLog(ex, True, tableName)
        End Try
    End Sub

    ''' <summary>
    ''' The columns and rows of each label type's sheet; the sizes dlgPrintLabels shows fit them on
    ''' a letter page.
    ''' </summary>
    Private Shared Sub SetSheetLayout(ByVal labelType As String)
        Select Case labelType.ToLower
            Case "return address (80)" : _columns = 4 : _rows = 20
            Case "return address (60)" : _columns = 4 : _rows = 15
            Case "shipping (10)" : _columns = 2 : _rows = 5
            Case "shipping (6)" : _columns = 2 : _rows = 3
            Case "price tags" : _columns = 5 : _rows = 10
            Case Else : _columns = 3 : _rows = 10
        End Select
    End Sub

    ''' <summary>
    ''' Fills one sheet: the margin bounds are split into the sheet's grid, row by row.
    ''' </summary>
    Private Shared Sub PrintLabelPage(ByVal sender As Object, ByVal e As PrintPageEventArgs)
        Dim bounds As Rectangle = e.MarginBounds
        Dim cellWidth As Single = CSng(bounds.Width / _columns)
        Dim cellHeight As Single = CSng(bounds.Height / _rows)
        Dim fontScale As Single = CtrlRTFI.ScalePrinterPage(e.Graphics)
        Dim labelFont As New Font(_labelFont.FontFamily, _labelFont.SizeInPoints * fontScale, _labelFont.Style)
        ' Mono's printer also clips a layout rectangle at 0.72 of its place, so there it is not clipped.
        Dim labelFormat As New StringFormat
        If fontScale <> 1 Then labelFormat.FormatFlags = StringFormatFlags.NoClip

        For position As Integer = 0 To (_columns * _rows) - 1
            If _nextLabel >= _labelTexts.Count Then Exit For
            Dim labelText As String = _labelTexts(_nextLabel)
            _nextLabel += 1
            If labelText Is Nothing Then Continue For
            Dim cell As New RectangleF(bounds.Left + (position Mod _columns) * cellWidth + 8,
                                       bounds.Top + (position \ _columns) * cellHeight + 4, cellWidth - 16, cellHeight - 8)
            e.Graphics.DrawString(labelText, labelFont, _labelBrush, cell, labelFormat)
        Next
        labelFont.Dispose()
        e.HasMorePages = _nextLabel < _labelTexts.Count
    End Sub

    ''' <summary>
    ''' The text that stands for one field value in a label: dates as short dates, numbers in their
    ''' display format, everything else as it is.
    ''' </summary>
    Friend Shared Function FormatValueForReplacement(ByVal fieldValue As String, ByVal fieldType As String) As String
        If fieldValue.Length = 0 Then Return ""
        Dim fmt As String = gUtils.TranslateCustomTypeToSystem(fieldType, True)
        Select Case fieldType.ToUpper
            Case gData.FLDTYPE_DATE
                If IsDate(fieldValue) Then Return CDate(fieldValue).ToString(fmt)
            Case gData.FLDTYPE_INT, gData.FLDTYPE_BIGINT, gData.FLDTYPE_NUMERIC
                If IsNumeric(fieldValue) Then Return CDbl(fieldValue).ToString(fmt)
        End Select
        Return fieldValue
    End Function

End Class
