''' <summary>
''' Excel automation: finds Excel, exports a table to a workbook and reads a sheet into a table.
''' </summary>
Friend NotInheritable Class gExcel

    Friend Shared Function ExcelExists() As Boolean
        On Error Resume Next
        ExcelExists = False
        Dim objExcel As Object = Nothing

        ' GetObject throws when Excel is not running. Resume Next leaves objExcel as Nothing, and
        ' Excel is then created. Only an Excel created here is quit; the user's own stays open.
        objExcel = GetObject(, "Excel.Application")
        Dim wasRunning As Boolean = Not objExcel Is Nothing
        If objExcel Is Nothing Then objExcel = CreateObject("Excel.Application")
        If Not objExcel Is Nothing Then ExcelExists = True

        If Not objExcel Is Nothing Then
            If Not wasRunning Then objExcel.Quit()
            Runtime.InteropServices.Marshal.ReleaseComObject(objExcel)
            GC.Collect()
        End If

    End Function

    ''' <summary>
    ''' Writes the table's rows, under a header row of its column names, to the first sheet of a new
    ''' workbook and returns the count written. The path is asked for when askForPath is True;
    ''' otherwise an empty path becomes the table's name in the temp folder (useTempFolder) or in
    ''' the user folder. The path written is handed back.
    ''' </summary>
    Friend Shared Function ExportData(ByVal dataTable As DataTable, ByRef filePath As String, ByVal showExcel As Boolean,
                                      ByVal askForPath As Boolean, ByVal useTempFolder As Boolean, ByVal formName As String) As Integer
        Dim rowCount As Integer = 0
        Dim appExcel As Object = Nothing

        Try
            If askForPath Then
                filePath = gUtils.ShowSaveDialog("Export To Excel", "xlsx", filePath, dataTable.TableName & ".xlsx")
                If filePath.Length = 0 Then Return 0
            ElseIf filePath.Length = 0 Then
                If useTempFolder Then
                    filePath = gUtils.CreateTempDirTempFile("xlsx", dataTable.TableName)
                Else
                    filePath = gUtils.UserFolderPath() & dataTable.TableName & ".xlsx"
                End If
            End If

            appExcel = CreateObject("Excel.Application")
            appExcel.DisplayAlerts = False
            appExcel.Visible = showExcel
            Dim objBook As Object = appExcel.Workbooks.Add()
            Dim objSheet As Object = objBook.Worksheets(1)
            objSheet.Name = dataTable.TableName

            For col As Integer = 0 To dataTable.Columns.Count - 1
                objSheet.Cells(1, col + 1).Value = dataTable.Columns(col).ColumnName
            Next
            For Each dataRow As DataRow In dataTable.Rows
                If dataRow.RowState <> DataRowState.Deleted Then
                    rowCount += 1
                    For col As Integer = 0 To dataTable.Columns.Count - 1
                        If Not IsDBNull(dataRow(col)) Then objSheet.Cells(rowCount + 1, col + 1).Value = dataRow(col)
                    Next
                End If
            Next

            objBook.SaveAs(filePath)
            objBook.Close(SaveChanges:=False)

        Catch ex As Exception
            gLogs.WriteToLog(ex, True, filePath)
            rowCount = 0
        Finally
            If appExcel IsNot Nothing Then appExcel.Quit()
        End Try

        Return rowCount
    End Function

    ''' <summary>
    ''' Reads a sheet, by name or else by its 0-based position, into a table whose column names come
    ''' from the sheet's first row. Returns Nothing when the workbook or sheet cannot be read.
    ''' </summary>
    Friend Shared Function ReadSpreadsheet(ByVal filePath As String, ByVal sheetName As String, ByVal sheetIndex As Integer, ByVal showMessage As Boolean) As DataTable
        Dim result As DataTable = Nothing
        Dim appExcel As Object = Nothing

        Try
            appExcel = CreateObject("Excel.Application")
            appExcel.DisplayAlerts = False
            Dim objBook As Object = appExcel.Workbooks.Open(filePath)
            Dim objSheet As Object
            If sheetName.Length > 0 Then
                objSheet = objBook.Worksheets(sheetName)
            Else
                objSheet = objBook.Worksheets(sheetIndex + 1)
            End If

            result = New DataTable(objSheet.Name)
            Dim rngUse As Object = objSheet.UsedRange
            If rngUse IsNot Nothing Then
                Dim cellRange(,) As Object = rngUse.Value(10)
                For col As Integer = 0 To cellRange.GetUpperBound(1)
                    result.Columns.Add(If(cellRange(0, col), "Column" & (col + 1).ToString).ToString)
                Next
                For row As Integer = 1 To cellRange.GetUpperBound(0)
                    Dim newRow As DataRow = result.NewRow
                    For col As Integer = 0 To cellRange.GetUpperBound(1)
                        newRow(col) = If(cellRange(row, col), "").ToString
                    Next
                    result.Rows.Add(newRow)
                Next
            End If
            objBook.Close(SaveChanges:=False)

        Catch ex As Exception
            gLogs.WriteToLog(ex, showMessage, filePath)
            result = Nothing
        Finally
            If appExcel IsNot Nothing Then appExcel.Quit()
        End Try

        Return result
    End Function

End Class
