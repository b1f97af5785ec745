' Shows a borderless, see-through window that lists label designs by name and lets the user add,
' edit, delete, filter, print, copy, export and import them. OpenPage checks the database and
' table, then InitializeFormData reads every row into _dtTbl and fills lstRecords and _navList
' with the names that pass the current _dataFilter. The edit, delete and import paths save through
' gData first and only then update _dtTbl, the list box and _navList in step. The filter string
' and last selected name are saved on close and read back on the next open. This keeps the filter
' and the selected record the same between sessions.
Imports System.Environment
Imports System.IO

''' <summary>
''' Form whose in-memory table, visible name list and name list for the editor must agree. Names act
''' as lookup keys through FindRecordByName, so each method that changes a name must update all
''' three.
''' </summary>
Friend Class dlgLabels
    ''' <summary>
    ''' Set just before the form is first shown; until then the combo wheel handler does nothing.
    ''' </summary>
    Private _isLoaded As Boolean = False
    Private _myAppName As String = My.Application.Info.AssemblyName
    Private _dataFilter As String = ""
    Private _dtTbl As DataTable = Nothing
    Private _navList As List(Of String) = Nothing
    Private _connString As String = ""
    ''' <summary>
    ''' Names the table in the database and also the section under which every setting of this form
    ''' is stored.
    ''' </summary>
    Private _tblName As String = gApp.TBL_LABELS
    ''' <summary>
    ''' Pipe-separated field list; _fldTypes, _fldFormats and _fldDefaults are split the same way
    ''' and read by the same index, so all four must keep ten entries in matching order.
    ''' </summary>
    Private _fldNames As String =
        "KeyID|Label_Category|Label_Name|Line_1|Line_2|Line_3|Line_4|Line_5|IsActive|Comments"
    Private _fldTypes As String =
        "VARCHAR|VARCHAR|VARCHAR|VARCHAR|VARCHAR|VARCHAR|VARCHAR|VARCHAR|VARCHAR|TEXT"
    Private _fldFormats As String = "|||||||||"
    ''' <summary>
    ''' Splits into ten entries, so index 1 (Label_Category) defaults to "General" and index 8
    ''' (IsActive) to "Yes"; the other entries are empty.
    ''' </summary>
    Private _fldDefaults As String = "|General|||||||Yes|"
    ''' <summary>
    ''' Columns offered in the filter combo; IsActive is shown as "Is Active" and the others with
    ''' underscores turned into spaces.
    ''' </summary>
    Private _filterFields As String = "IsActive|Label_Category"
    Private _keyField As String = "KeyID"
    Private _activeField As String = "IsActive"
    ''' <summary>
    ''' Label_Name is the text shown in the list and used to find a row, so names are expected to be
    ''' unique.
    ''' </summary>
    Private _navField As String = "Label_Name"
    Private _catField As String = "Label_Category"
    Private _importFile As String = "ImportLabels.xlsx"
    Private _importSheetName As String = "LabelDesigns"
    ''' <summary>
    ''' Label template handed to the label printer: one bracketed field name for each of the five
    ''' lines.
    ''' </summary>
    Private _defLabelTemplate As String = "[Line_1]|[Line_2]|[Line_3]|[Line_4]|[Line_5]"
    Private _reportHeader As String = "<<<   Label Maker    >>>"
    Private _reportSort As String = "Label_Category ASC, Label_Name ASC"
    ''' <summary>
    ''' One editor form is created with this form and reused for every add and edit.
    ''' </summary>
    Private _editForm As New dlgLabelsEdit

    ''' <summary>
    ''' Drag state for the borderless window: set on left-button down over btnMove and cleared on
    ''' release, with the grab point kept in _mouseX and _mouseY.
    ''' </summary>
    Private _blnMoving As Boolean = False
    Private _mouseX As Integer
    Private _mouseY As Integer

    ''' <summary>
    ''' Entry point: the form is hidden while the database and table are checked, and it closes with
    ''' a message if either check fails.
    ''' </summary>
    Friend Sub OpenPage()
        ' Stays non-empty unless both the default database and the table pass, so any failure
        ' reaches the error branch below.
        Dim strError As String = "Unable to create or read the data storage folder; unknown error."
        Dim blnLoginOK As Boolean = False

        Try
            Hide()

            If gApp.VerifyDefaultDatabase() Then
                _connString = gData.CurrentConnectionString
                If gData.BDFValidateTable(_connString, _tblName, _fldNames, _fldTypes, True) Then
                    strError = ""
                End If
            End If

            If strError.Length > 0 Then
                dlgMessage.ShowMessage(strError, "Data Error", Name)
                Me.Close()
                Exit Sub
            End If

            ' Setting BackColor equal to TransparencyKey makes the bare form surface see-through,
            ' so only the controls show; with no border, btnMove is the only way to drag it.
            DoubleBuffered = True
            StartPosition = FormStartPosition.Manual
            FormBorderStyle = Windows.Forms.FormBorderStyle.None
            BackColor = Color.FromArgb(190, 190, 190)
            TransparencyKey = Color.FromArgb(190, 190, 190)
            ShowInTaskbar = True
            ' The saved filter is loaded before the first data load so the list opens already
            ' filtered.
            _dataFilter = gPrefs.ReadSetting(_tblName, "ActiveFilter", False)

            ' True also refills the filter combo; later reloads pass False to keep the user's
            ' choice.
            InitializeFormData(True)

            ' Run after the list is filled, because the saved record can only be selected if its
            ' name is already in the list.
            ReadSettings()

            gUtils.LocateMe(Me, False, "", False, False)
            ' Marked loaded before Show so the wheel guard is active once the user can reach the
            ' combo.
            _isLoaded = True
            Show()
            BringToFront()

            ' With a single monitor, a window restored to a location saved on a screen that no
            ' longer exists is moved back to the primary screen.
            If Screen.AllScreens.Count = 1 Then
                If Not gUtils.AmIOnThePrimaryScreen(Me) Then
                    gUtils.MoveToPrimaryScreen(Nothing, Me)
                End If
            End If

        Catch ex As Exception
            gLogs.WriteToLog(ex, True, "")

        End Try
    End Sub

    Private Sub picHelp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles picHelp.Click
        On Error Resume Next
        gApp.ShowHelpTopic(Name)
    End Sub

    Private Sub picMinimize_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles picMinimize.Click
        WindowState = FormWindowState.Minimized
    End Sub

    ''' <summary>
    ''' Marks wheel events on a closed combo as handled, so scrolling the form cannot quietly change
    ''' the filter choice; an open drop-down still scrolls normally.
    ''' </summary>
    Private Sub ComboBoxPreventScroll(sender As System.Object, e As System.Windows.Forms.MouseEventArgs) Handles cboFilter.MouseWheel
        On Error Resume Next
        If _isLoaded Then
            Dim cbx As ComboBox = CType(sender, ComboBox)
            If Not cbx.DroppedDown Then
                Dim hme As HandledMouseEventArgs = CType(e, HandledMouseEventArgs)
                hme.Handled = True
            End If
        End If
    End Sub

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        On Error Resume Next
        Close()
    End Sub

    ''' <summary>
    ''' Saves the selection and filter, drops the data references and stores the window location for
    ''' the next OpenPage.
    ''' </summary>
    Private Sub fMain_Closing(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles Me.Closing
        On Error Resume Next
        SaveSettings()
        _dtTbl = Nothing
        _navList.Clear()
        _navList = Nothing
        _editForm = Nothing
        gUtils.LocateMeSave(Me, "")
    End Sub

    ''' <summary>
    ''' Rebuilds the list and _navList from the database, so callers can run it after any change
    ''' that adds rows or alters the filter.
    ''' </summary>
    Private Sub InitializeFormData(reloadFilterFields As Boolean)
        Dim intCount As Integer = 0

        Try
            With lstRecords
                .Items.Clear()
                ' The list sorts itself, so names are shown alphabetically whatever order the rows
                ' come back in.
                .Sorted = True
            End With

            ' Import stays disabled unless gApp reports Excel as available.
            btnImport.Enabled = gApp.AppExcelActive

            If reloadFilterFields Then
                With cboFilter
                    .Items.Clear()
                    .Sorted = True
                    ' The blank first entry lets the user clear the filter; ApplyFilter treats
                    ' empty text as no filter.
                    .Items.Add("")
                    With _filterFields.Split("|"c)
                        For intCount = 0 To .GetUpperBound(0)
                            Select Case .ElementAt(intCount)
                                Case _activeField
                                    cboFilter.Items.Add("Is Active")
                                Case Else
                                    cboFilter.Items.Add(.ElementAt(intCount).Replace("_", " "))
                            End Select
                        Next
                    End With
                End With
            End If

            ' A fresh _navList is built on each reload, so it only holds names that pass the
            ' current filter.
            _navList = New List(Of String)
            _dtTbl = gData.BDFReadData(_connString, _tblName, _fldNames, _fldTypes, False, "", "")
            If _dtTbl IsNot Nothing Then
                If _dataFilter.Length > 0 Then
                    ' On a first load the combo is empty, so its text is taken from the saved
                    ' filter: "Label_Category = 'General'" is cut at "=" to "Label_Category" and
                    ' shown as "Label Category".
                    If cboFilter.Text.Length = 0 Then
                        Dim strTemp As String = _dataFilter.Substring(0, _dataFilter.IndexOf("=")).Trim
                        If strTemp = _activeField Then
                            strTemp = "Is Active"
                        Else
                            strTemp = strTemp.Replace("_", " ")
                        End If

                        cboFilter.Text = strTemp
                    End If

                    With _dtTbl.DefaultView
                        ' The view filter only narrows what reaches the list; _dtTbl still holds
                        ' every row, which keeps lookups and the report complete.
                        .RowFilter = _dataFilter
                        Dim dtTmp As DataTable = .ToTable
                        With dtTmp
                            ' Loops backward so a row can be deleted without moving the rows still
                            ' to be visited.
                            For intCount = .Rows.Count - 1 To 0 Step -1
                                Dim strName As String = .Rows(intCount)(_navField).ToString
                                If strName.Length > 0 Then
                                    lstRecords.Items.Add(strName)
                                    _navList.Add(strName)
                                Else
                                    ' A row with no name is only dropped when its key is blank
                                    ' too; a keyed row with no name stays in the data but is not
                                    ' listed.
                                    If .Rows(intCount)(_keyField).ToString.Length = 0 Then
                                        .Rows(intCount).Delete()
                                    End If
                                End If
                            Next
                        End With
                    End With
                Else
                    ' No filter: the same name collection runs directly over _dtTbl, and blank
                    ' rows with no key are marked deleted there.
                    With _dtTbl
                        For intCount = .Rows.Count - 1 To 0 Step -1
                            Dim strName As String = .Rows(intCount)(_navField).ToString
                            If strName.Length > 0 Then
                                lstRecords.Items.Add(strName)
                                _navList.Add(strName)
                            Else
                                If .Rows(intCount)(_keyField).ToString.Length = 0 Then
                                    .Rows(intCount).Delete()
                                End If
                            End If
                        Next
                    End With
                End If
            Else
                'Create an empty datatable to add rows to
                _dtTbl = gData.CreateEmptyTable(_fldNames, _fldTypes, _tblName, False)
            End If

            If _dataFilter.Length > 0 Then
                ' Shows the raw filter expression with underscores as spaces, e.g. "IsActive =
                ' 'Yes'" stays "IsActive = 'Yes'" and a category filter shows as "Label Category =
                ' 'General'".
                lblFilter.Text = _dataFilter.Replace("_", " ")
            Else
                lblFilter.Text = "No Filter Applied"
            End If

            lblCount.Text = "Count = " &
                FormatNumber(lstRecords.Items.Count, 0,
                             TriState.UseDefault, TriState.UseDefault, TriState.UseDefault)

        Catch ex As Exception
            gLogs.WriteToLog(ex, True, "")

        End Try
    End Sub

    ''' <summary>
    ''' Restores the last selected name and scrolls it to the top; a name that no longer passes the
    ''' filter is ignored.
    ''' </summary>
    Private Sub ReadSettings()
        Dim strResult As String = ""

        Try
            With lstRecords
                strResult = gPrefs.ReadSetting(_tblName, "LastRecord", False)
                If strResult.Length > 0 Then
                    If .Items.Contains(strResult) Then
                        .SelectedItem = strResult
                        .TopIndex = .SelectedIndex
                    End If
                End If
            End With

        Catch ex As Exception
            gLogs.WriteToLog(ex, True, "")

        End Try
    End Sub

    ''' <summary>
    ''' Stores the selected name only when something is selected, but always stores the filter, so
    ''' clearing the filter is kept too.
    ''' </summary>
    Private Sub SaveSettings()
        Dim strResult As String = ""

        Try
            With lstRecords
                If .SelectedIndex > -1 Then
                    strResult = .SelectedItem.ToString
                    gPrefs.SaveSetting(_tblName, "LastRecord", strResult, False)

                End If
            End With
            gPrefs.SaveSetting(_tblName, "ActiveFilter", _dataFilter, False)

        Catch ex As Exception
            gLogs.WriteToLog(ex, True, "")

        End Try
    End Sub

    ''' <summary>
    ''' Copies the same text the report prints, then confirms; nothing happens when there is no
    ''' data.
    ''' </summary>
    Private Sub btnCopy_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCopy.Click
        Dim strData As String = ""

        Try
            strData = CurrentInformation()
            If strData.Length > 0 Then
                My.Computer.Clipboard.SetText(strData)
                Beep()
                dlgMessage.ShowMessage(
                    "All data is on the Windows Clipboard.", "Data Copied!", Name)
            End If

        Catch ex As Exception
            gLogs.WriteToLog(ex, True, "")

        End Try
    End Sub

    ''' <summary>
    ''' Opens the print menu at the right edge of the button so the user can pick a report or
    ''' labels.
    ''' </summary>
    Private Sub btnPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPrint.Click
        mnuPrint.Show(btnPrint, btnPrint.Width, 0)
    End Sub

    Private Sub miReport_Click(sender As Object, e As EventArgs) Handles miReport.Click
        PrintReport()
    End Sub

    Private Sub miLabels_Click(sender As Object, e As EventArgs) Handles miLabels.Click
        PrintLabels()
    End Sub

    ''' <summary>
    ''' Prints labels for the selected record, or for the first listed one if none is selected, with
    ''' the rest of the filtered data passed alongside.
    ''' </summary>
    Private Sub PrintLabels()
        Dim drPrt As DataRow = Nothing

        Dim intRow As Integer = 0
        Dim strName As String = ""

        Try
            With lstRecords
                If .Items.Count > 0 Then
                    If .SelectedIndex > -1 Then
                        strName = .SelectedItem.ToString
                    Else
                        ' Repeats the outer count check; the first item is used when nothing is
                        ' selected.
                        If .Items.Count > 0 Then
                            strName = .Items(0).ToString
                        End If
                    End If

                    If strName.Length > 0 Then
                        intRow = FindRecordByName(strName)
                        If intRow > -1 Then
                            drPrt = _dtTbl.Rows(intRow)
                        End If
                    End If

                    ' If the name cannot be found in _dtTbl no labels are printed and no message
                    ' is shown.
                    If drPrt IsNot Nothing Then
                        'Create an new table and fill it with the current filtered data
                        Dim tblPrt As DataTable = _dtTbl.Copy
                        If _dataFilter.Length > 0 Then
                            With tblPrt.DefaultView
                                .RowFilter = _dataFilter
                                tblPrt = .ToTable
                            End With
                        End If

                        With lstRecords
                            'get the font from the list
                            gPrintLabels.PrintLabelsFromForm(tblPrt, drPrt, .Font,
                                _fldNames, _fldTypes, _fldFormats, _tblName, _defLabelTemplate)
                        End With
                        tblPrt = Nothing
                    End If

                Else
                    dlgMessage.ShowMessage(
                        "There are NO records to print.", "No Items in List", Name)
                    Exit Sub
                End If
            End With

        Catch ex As Exception
            gLogs.WriteToLog(ex, True, "")

        Finally
            drPrt = Nothing

        End Try
    End Sub

    ''' <summary>
    ''' Prints the report text in Courier New 9 so the fixed-width columns from ConvertDataToText
    ''' stay lined up.
    ''' </summary>
    Private Sub PrintReport()
        Dim strPrintText As String = ""
        Dim strPrinterName As String = ""

        Try
            strPrintText = CurrentInformation()
            If strPrintText.Length > 0 Then
                Using prtFont As New Font("Courier New", 9, FontStyle.Regular)
                    gPrintText.PrintText(strPrintText, prtFont, False, "", strPrinterName, 0, 0)
                End Using
            End If

        Catch ex As Exception
            gLogs.WriteToLog(ex, True, "")

        End Try
    End Sub

    ''' <summary>
    ''' Builds the text shared by the report and the clipboard copy; it covers every row of _dtTbl,
    ''' not only the filtered ones, sorted by category and then name.
    ''' </summary>
    Private Function CurrentInformation() As String
        Dim strResult As String = ""
        Dim strData As String = ""
        Dim strLine As String = ""
        Dim strTitle As String = _reportHeader      'this is a report option

        Try
            If _dtTbl IsNot Nothing Then
                strData = gUtils.ConvertDataToText(_dtTbl, _fldNames, _fldTypes, _fldFormats,
                    9, 0, "", True, 0, True, _reportSort)
                If strData.Length > 0 Then
                    ' The header is framed by dashes matching its length: the 24-character title
                    ' gets two lines of 24 dashes.
                    strLine = StrDup(strTitle.Length, "-")
                    strData = strLine & vbNewLine & strTitle & vbNewLine & strLine & vbNewLine & vbNewLine & strData & vbNewLine
                End If
            End If

            ' An empty string comes back both when there is no data and when an error was logged;
            ' callers skip printing or copying in either case.
            strResult = strData

        Catch ex As Exception
            gLogs.WriteToLog(ex, True, "")

        End Try

        Return strResult
    End Function

    Private Sub btnExport_Click(sender As Object, e As EventArgs) Handles btnExport.Click
        If dlgQuestion.ShowQuestion("This utility will export all records to a separate file. Do you want to continue?", "Start Export?", Name) Then
            ExportThisData()
        End If
    End Sub

    ''' <summary>
    ''' Exports the whole table, ignoring the filter, and reports how many rows went out and where.
    ''' </summary>
    Private Sub ExportThisData()
        Dim strTarget As String = ""
        Dim intRows As Integer = 0
        Dim strMsg As String = ""

        Try
            If _dtTbl IsNot Nothing Then
                intRows = gExcel.ExportData(_dtTbl, strTarget, False, True, False, Name)
                ' The target path comes from strTarget after the export call has run.
                strMsg = FormatNumber(intRows, 0) & " Record(s) exported to " & strTarget & "."
            Else
                strMsg = "There is currently no data to export."
            End If
            dlgMessage.ShowMessage(strMsg, "Export Data", Name)

        Catch ex As Exception
            gLogs.WriteToLog(ex, True, "")

        End Try
    End Sub

    ''' <summary>
    ''' The import menu holds two choices: read a workbook, or download the blank template.
    ''' </summary>
    Private Sub btnImport_Click(sender As Object, e As EventArgs) Handles btnImport.Click
        mnuImport.Show(btnImport, btnImport.Width, 0)
    End Sub

    Private Sub miImport_Click(sender As Object, e As EventArgs) Handles miImport.Click
        If dlgQuestion.ShowQuestion("This utility will import records from an Excel spreadsheet. Do you want to continue?", "Start Import?", Name) Then
            ImportThisData()
        End If
    End Sub

    Private Sub miDownload_Click(sender As Object, e As EventArgs) Handles miDownload.Click
        If dlgQuestion.ShowQuestion("This utility will download the Excel Import template and save it on your Desktop.  Do you want to continue?", "Start Download?", Name) Then
            DownloadExcelTemplate()
        End If
    End Sub

    ''' <summary>
    ''' The template is saved under its own file name in the desktop folder and opened once the
    ''' download succeeds; if it fails, the user is told to fetch it by hand.
    ''' </summary>
    Private Sub DownloadExcelTemplate()
        Dim strSource As String = "https://vendor.example/wp-content/uploads/Installer/" & _importFile
        Dim strTarget As String = gUtils.MyDesktopFolder & _importFile

        Try
            If gUtils.DownloadFileFromWeb(strSource, strTarget) Then
                gUtils.LaunchFile(strTarget, 0, 0)
            Else
                dlgMessage.ShowMessage("Unable to find the Excel template online.  Please visit our website at https://vendor.example and click the download link in the " & _tblName.Replace("_", " ") & " section.", "File Not Found", Name)
            End If

        Catch ex As Exception
            gLogs.WriteToLog(ex, True, "")

        End Try
    End Sub

    ''' <summary>
    ''' Reads rows from the LabelDesigns sheet of a chosen workbook and maps them onto the table
    ''' fields. Each row is checked, names already present are refused, and the rows that pass are
    ''' saved one by one before the list is reloaded.
    ''' </summary>
    Private Sub ImportThisData()
        Dim strFile As String = ""
        ' The last chosen workbook path is reused as the starting point of the open dialog.
        Dim strStartFolder As String = gPrefs.ReadSetting(_tblName, "ImportWorkbook", False)
        Dim dtSource As DataTable = Nothing
        Dim dtTmp As DataTable = Nothing
        Dim strMsg As String = ""
        Dim arrNames() As String = Nothing
        Dim arrTypes() As String = Nothing
        Dim arrColNames() As String = Nothing
        Dim arrDefs() As String = Nothing
        Dim intCount As Integer = 0
        Dim intIndex As Integer = 0
        Dim intData As Integer = 0
        Dim intField As Integer = 0

        Try
            strFile = gUtils.ShowOpenDialog("Choose Excel Workbook", "*.xlsx", strStartFolder, False)
            If strFile.Length > 0 Then
                ' The chosen path is saved before reading, so it is remembered even if the import
                ' fails.
                gPrefs.SaveSetting(_tblName, "ImportWorkbook", strFile, False)
                dtSource = gExcel.ReadSpreadsheet(strFile, _importSheetName, 0, False)

                ' Load the fields arrays and start looping through the data 
                ' in the DataTable, keeping track of each row (record)

                If dtSource IsNot Nothing Then
                    If dtSource.Rows.Count > 0 Then
                        'load the actual column names from the Excel sheet
                        '    These might not be the same as the internal names
                        ReDim arrColNames(dtSource.Columns.Count - 1)
                        For intData = 0 To dtSource.Columns.Count - 1
                            arrColNames(intData) = dtSource.Columns(intData).ColumnName
                        Next

                        ' We have an Excel table and some data 
                        '    load the arrays with field names, types & defaults
                        arrNames = _fldNames.Split("|"c)
                        arrTypes = _fldTypes.Split("|"c)
                        arrDefs = _fldDefaults.Split("|"c)

                        'create a destination table to hold all data to insert. 
                        'This table will have all columns correctly whatever their type.
                        dtTmp = gData.CreateEmptyTable(_fldNames, _fldTypes, _tblName, False)

                        'Read each row (record) from the source table and fill all fields
                        'of the destination table
                        For intData = 0 To dtSource.Rows.Count - 1
                            ' Shows which row is being processed; it is cleared after the loop and
                            ' again in Finally in case of an error.
                            gUtils.ShowProgressBar("Record " & (intData + 1).ToString & "...")

                            'create a new row for this record
                            Dim drTmp As DataRow = dtTmp.NewRow

                            'Now deal with each column in the destination table
                            '   some columns will be filled from the Excel sheet
                            '   others will be populated with proxy values (like a unique ID)
                            '   or hard coded values
                            Dim strText As String
                            For intField = 0 To arrNames.GetUpperBound(0)

                                Select Case arrNames(intField)
                                    ' Key and active flag never come from the sheet: every
                                    ' imported row gets a new ID and is marked "Yes".
                                    Case _keyField      'set one field to a unique ID
                                        drTmp(arrNames(intField)) = gUtils.CreateUniqueID

                                    Case _activeField
                                        drTmp(arrNames(intField)) = "Yes"

                                    Case Else       'now deal with columns where all data is in the Excel sheet
                                        'first, get the corresponding column number in the excel sheet
                                        strText = ""
                                        Dim strDefault As String = ""

                                        For intCount = 0 To arrColNames.GetUpperBound(0)
                                            ' Header matching ignores case and accepts the field
                                            ' name as is, with spaces, or with no underscores:
                                            ' "Label_Name", "label name" and "LabelName" all match
                                            ' Label_Name.
                                            If (arrColNames(intCount).ToLower = arrNames(intField).ToLower) Or
                                                (arrColNames(intCount).ToLower = arrNames(intField).ToLower.Replace("_", " ")) Or
                                                (arrColNames(intCount).ToLower = arrNames(intField).ToLower.Replace("_", "")) Then
                                                If dtSource.Rows(intData)(arrColNames(intCount)) IsNot Nothing Then
                                                    If dtSource.Rows(intData)(arrColNames(intCount)) IsNot DBNull.Value Then
                                                        strText = CStr(dtSource.Rows(intData)(arrColNames(intCount)))
                                                    End If
                                                End If
                                                ' The default is only picked up when a matching
                                                ' column exists, so a blank cell under "Label
                                                ' Category" becomes "General", but a sheet with no
                                                ' such column leaves the field empty.
                                                strDefault = arrDefs(intField)
                                                Exit For
                                            End If
                                        Next

                                        ' And, not AndAlso, so both sides are evaluated, which is
                                        ' harmless here since both are plain length checks.
                                        If strText.Length = 0 And strDefault.Length > 0 Then
                                            strText = strDefault
                                        End If

                                        'Cast the data to the type declared in the arrTypes array:
                                        'invalid dates become DBNull, non-numeric numbers become 0,
                                        'and VARCHAR text is cut to 254 characters
                                        Select Case arrTypes(intField)
                                            Case gData.FLDTYPE_DATE
                                                If IsDate(strText) Then
                                                    drTmp(arrNames(intField)) = CDate(strText)
                                                Else
                                                    drTmp(arrNames(intField)) = DBNull.Value
                                                End If
                                            Case gData.FLDTYPE_INT
                                                If Not IsNumeric(strText) Then strText = "0"
                                                drTmp(arrNames(intField)) = CInt(strText)
                                            Case gData.FLDTYPE_BIGINT
                                                If Not IsNumeric(strText) Then strText = "0"
                                                drTmp(arrNames(intField)) = CLng(strText)
                                            Case gData.FLDTYPE_NUMERIC
                                                If Not IsNumeric(strText) Then strText = "0"
                                                drTmp(arrNames(intField)) = CDbl(strText)
                                            Case gData.FLDTYPE_VARCHAR
                                                ' Text is cut to its first 254 characters, so a
                                                ' 300-character cell keeps characters 1 to 254.
                                                If strText.Length > 254 Then
                                                    strText = strText.Substring(0, 254)
                                                End If
                                                drTmp(arrNames(intField)) = strText
                                            Case Else
                                                drTmp(arrNames(intField)) = strText
                                        End Select
                                End Select
                            Next

                            'validate the record before inserting it
                            Dim strError As String = gApp.ValidateInput(drTmp, True, _tblName)
                            If strError.Length = 0 Then
                                'first, make sure we don't already have a record with the proposed name
                                Dim blnAllow As Boolean = True
                                Dim strNewName As String = drTmp(_navField).ToString
                                ' Checks both the visible list and _navList; each imported name is
                                ' added to the list below, so a second row with the same name in
                                ' the sheet is refused too.
                                If lstRecords.Items.Contains(strNewName) Then
                                    blnAllow = False
                                Else
                                    If _navList IsNot Nothing Then
                                        If _navList.Contains(strNewName) Then
                                            blnAllow = False
                                        End If
                                    End If
                                End If
                                If blnAllow Then
                                    'we have valid data with a unique name
                                    'so, insert it
                                    Dim intResult As Integer = gData.BDFSaveDataRow(drTmp, _connString, _tblName, _fldNames, _fldTypes)
                                    ' Only a positive save result counts as imported, and the name
                                    ' goes into the list at once so later rows are checked against
                                    ' it.
                                    If intResult > 0 Then
                                        'the record has been imported ok, increment the counter
                                        intIndex += 1
                                        lstRecords.Items.Add(strNewName)
                                    End If
                                End If
                            End If
                        Next
                        'clear the progress display
                        gUtils.ShowProgressBar("")

                        ' The count covers only saved rows; refused or invalid rows are silently
                        ' left out of it.
                        strMsg = FormatNumber(intIndex, 0) & " records have been imported."
                    Else
                        strMsg = "No Data imported; there are no data rows in this workbook."
                    End If
                End If
            End If

            ' The message is empty when no file was chosen or the sheet could not be read, and
            ' then nothing is shown.
            If strMsg.Length > 0 Then
                dlgMessage.ShowMessage(strMsg, "Import Finished", Name)
            End If

            ' Reloads from the database only when something was saved, which also rebuilds
            ' _navList and reapplies the filter.
            If intIndex > 0 Then
                InitializeFormData(False)
            End If

        Catch ex As Exception
            'log errors
            gLogs.WriteToLog(ex, True, "")
        Finally
            gUtils.ShowProgressBar("")
            dtSource = Nothing
            dtTmp = Nothing
            arrNames = Nothing
            arrTypes = Nothing
            arrColNames = Nothing
            arrDefs = Nothing
        End Try
    End Sub

    Private Sub btnAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAdd.Click
        AddEditRow(True, False, False)
    End Sub

    Private Sub btnEdit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEdit.Click
        AddEditRow(False, True, False)
    End Sub

    Private Sub btnDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDelete.Click
        AddEditRow(False, False, True)
    End Sub

    Private Sub lstRecords_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lstRecords.DoubleClick
        ' A double-click passes no flags and takes the same edit path as the Edit button.
        AddEditRow(False, False, False)
    End Sub

    ''' <summary>
    ''' Handles add, edit and delete for one record; only one flag should be True, and all False
    ''' means edit.
    ''' </summary>
    Private Sub AddEditRow(isNewRecord As Boolean, isEditing As Boolean, isDeleting As Boolean)
        Dim strName As String = ""
        Dim intRow As Integer = -1
        Dim drEdit As DataRow = Nothing

        Try
            If _dtTbl IsNot Nothing Then
                If isNewRecord Then
                    ' A new row is not yet part of _dtTbl; it is added only after the editor
                    ' confirms and the save succeeds.
                    drEdit = _dtTbl.NewRow
                    ' Set the primary key to a unique ID
                    drEdit(_keyField) = gUtils.CreateUniqueID
                    ' Default the IsActive field to "Yes" 
                    drEdit(_activeField) = "Yes"

                    ' New records start in the category used for the last saved record.
                    If _catField.Length > 0 Then
                        Dim strCategory As String = gPrefs.ReadSetting(_tblName, "SelectedCategory", False)
                        If strCategory.Length > 0 Then
                            drEdit(_catField) = strCategory
                        End If
                    End If
                Else
                    With lstRecords
                        ' Edit and delete act on the selected name only; with nothing selected,
                        ' drEdit stays Nothing and nothing happens.
                        If .SelectedIndex > -1 Then
                            strName = .SelectedItem.ToString
                            intRow = FindRecordByName(strName)
                            If intRow > -1 Then
                                drEdit = _dtTbl.Rows(intRow)
                            End If
                        End If
                    End With
                End If

                If drEdit IsNot Nothing Then
                    If isDeleting Then
                        ' The key read here is the database key passed to the delete call below.
                        Dim strKey As String = _dtTbl.Rows(intRow)(_keyField).ToString
                        If strKey.Length > 0 Then
                            If dlgQuestion.ShowQuestion("Are you sure you want to delete this record?", "Delete?", Name) Then
                                Dim intResult As Integer = gData.BDFDeleteByQueryOrKey(_connString, _tblName, "", strKey, False)
                                ' The list, the table and _navList are updated only after the
                                ' database reports a deleted row.
                                If intResult > 0 Then
                                    'remove the item from the listbox and from the in-memory data
                                    lstRecords.Items.Remove(strName)
                                    _dtTbl.Rows.RemoveAt(intRow)
                                    If _navList.Contains(strName) Then
                                        _navList.Remove(strName)
                                    End If
                                End If
                            End If
                        End If

                    Else
                        'go edit the DataRow
                        Dim strCurrentNav As String = drEdit(_navField).ToString
                        ' Distinct non-empty categories from all rows are offered to the editor as
                        ' choices.
                        Dim lstCategories As New List(Of String)
                        If _catField.Length > 0 Then
                            For Each dr As DataRow In _dtTbl.Rows
                                Dim strValue As String = dr(_catField).ToString
                                If strValue.Length > 0 Then
                                    If Not lstCategories.Contains(strValue) Then
                                        lstCategories.Add(strValue)
                                    End If
                                End If
                            Next
                        End If
                        ' The editor gets _navList so it can check the name against existing ones,
                        ' and it returns True only when the user confirms.
                        If _editForm.AddEditRecord(drEdit, _navList, lstCategories) Then
                            Dim intResult As Integer = gData.BDFSaveDataRow(drEdit, _connString, _tblName, _fldNames, _fldTypes)
                            ' Here a save result of zero counts as success, unlike import and
                            ' delete, which need a positive result.
                            If intResult > -1 Then
                                strName = drEdit(_navField).ToString
                                If isNewRecord Then
                                    _dtTbl.Rows.Add(drEdit)
                                    lstRecords.Items.Add(strName)
                                    _navList.Add(strName)
                                Else
                                    Dim arrNames() As String = _fldNames.Split("|"c)
                                    Dim intCount As Integer = 0
                                    ' BeginEdit and EndEdit group the writes so the row's change
                                    ' events fire once, after all fields are set.
                                    _dtTbl.Rows(intRow).BeginEdit()
                                    For intCount = 0 To arrNames.GetUpperBound(0)
                                        _dtTbl.Rows(intRow)(arrNames(intCount)) = drEdit(arrNames(intCount))
                                    Next
                                    _dtTbl.Rows(intRow).EndEdit()
                                    arrNames = Nothing
                                    ' When the name changed, the old entry in both _navList and
                                    ' the list box is replaced in place, so the name stays unique
                                    ' across both.
                                    If strCurrentNav <> strName Then
                                        'the nav link has changed during this edit, update the list
                                        For intCount = 0 To _navList.Count - 1
                                            If _navList(intCount) = strCurrentNav Then
                                                _navList(intCount) = strName
                                                Exit For
                                            End If
                                        Next
                                        With lstRecords
                                            For intCount = 0 To .Items.Count - 1
                                                If .Items(intCount).ToString = strCurrentNav Then
                                                    .Items(intCount) = strName
                                                    Exit For
                                                End If
                                            Next
                                        End With
                                    End If
                                End If

                                ' Toggling Sorted makes the list re-sort after an item was
                                ' replaced or added, before the new name is selected and scrolled
                                ' into view.
                                lstRecords.Sorted = False
                                lstRecords.Sorted = True
                                lstRecords.SelectedItem = strName
                                gUtils.ListboxEnsureVisible(lstRecords, lstRecords.SelectedIndex)
                                'remember the category for the next new record
                                gPrefs.SaveSetting(_tblName, "SelectedCategory", drEdit(_catField).ToString, False)
                            End If
                        End If
                        lstCategories = Nothing
                    End If
                End If
            End If

        Catch ex As Exception
            gLogs.WriteToLog(ex, True, "")

        End Try
    End Sub

    ''' <summary>
    ''' Linear search for the first row whose name equals linkName; returns -1 when the table is
    ''' missing, nothing matches or an error was logged.
    ''' </summary>
    Private Function FindRecordByName(linkName As String) As Integer
        Dim intRow As Integer = -1
        Dim intCount As Integer = 0
        Try
            If _dtTbl IsNot Nothing Then
                For intCount = 0 To _dtTbl.Rows.Count - 1
                    If _dtTbl.Rows(intCount)(_navField).ToString = linkName Then
                        intRow = intCount
                        Exit For
                    End If
                Next
            End If

        Catch ex As Exception
            gLogs.WriteToLog(ex, True, "")
            intRow = -1

        End Try

        Return intRow
    End Function

    ''' <summary>
    ''' Filtering runs when the drop-down closes, so picking an item always asks for a value, even
    ''' if the choice did not change.
    ''' </summary>
    Private Sub cboFilter_DropDownClosed(sender As Object, e As EventArgs) Handles cboFilter.DropDownClosed
        ApplyFilter()
    End Sub

    ''' <summary>
    ''' Turns the combo choice into a DataView filter string kept in _dataFilter, then reloads the
    ''' list. An empty choice clears the filter.
    ''' </summary>
    Private Sub ApplyFilter()
        Dim strFilterField As String = cboFilter.Text
        Dim strFilter As String = ""
        Dim strMode As String = ""
        Dim strSetting As String = ""
        Dim strValue As String = ""

        Try
            If strFilterField.Length > 0 Then
                strFilter = "Filter Records by " & strFilterField
                ' Maps the shown text back to the field name: "Is Active" becomes IsActive and
                ' "Label Category" becomes Label_Category.
                If strFilterField = "Is Active" Then
                    strFilterField = _activeField
                Else
                    strFilterField = strFilterField.Replace(" ", "_")
                End If

                Select Case strFilterField
                    Case _activeField
                        strMode = "Enter Yes or No"
                        strSetting = gPrefs.ReadSetting(_tblName, "FilterIsActive", False)
                        ' The last value entered is offered again, with "Yes" on first use.
                        If strSetting.Length = 0 Then strSetting = "Yes"
                        strValue = dlgInput.ShowInputBox(strMode, strFilter, Name, strSetting, "")
                        ' Only the six listed spellings are accepted and become "Yes" or "No"; a
                        ' blank answer cancels, and any other text leaves the filter as it was
                        ' while the list still reloads.
                        Select Case strValue
                            Case "Yes", "No", "YES", "NO", "yes", "no"
                                strSetting = StrConv(strValue, VbStrConv.ProperCase)
                                gPrefs.SaveSetting(_tblName, "FilterIsActive", strSetting, False)
                                _dataFilter = "IsActive = '" & strSetting & "'"
                            Case ""
                                Exit Sub
                        End Select

                    Case Else
                        If strFilterField.Length > 0 Then
                            strMode = "Select a value from the list:"
                            Dim strHolder As String = strFilterField.Replace(" ", "_")
                            ' The choices are the distinct non-empty values of the chosen column
                            ' across all rows, not just the filtered ones.
                            Dim lstCategories As New List(Of String)
                            For Each dr As DataRow In _dtTbl.Rows
                                Dim strValue2 As String = dr(strHolder).ToString
                                If strValue2.Length > 0 Then
                                    If Not lstCategories.Contains(strValue2) Then
                                        lstCategories.Add(strValue2)
                                    End If
                                End If
                            Next
                            ' The setting key is "Filter" plus the field name, e.g.
                            ' "FilterLabel_Category", and holds the last value chosen.
                            strSetting = gPrefs.ReadSetting(_tblName, "Filter" & strFilterField.Replace(" ", ""), False)
                            lstCategories.Sort()
                            If dlgList.ShowList(strSetting, lstCategories, Name, strMode) Then
                                If strSetting.Length > 0 Then
                                    gPrefs.SaveSetting(_tblName, "Filter" & strFilterField.Replace(" ", ""), strSetting, False)
                                    ' Single quotes are doubled for the filter syntax, so a value
                                    ' Bob's becomes 'Bob''s' in the expression.
                                    _dataFilter = strHolder & " = '" & strSetting.Replace("'", "''") & "'"
                                Else
                                    Exit Sub
                                End If
                            End If
                        End If
                End Select
            Else
                _dataFilter = ""
            End If

            ' Reloads after every path that does not exit early, including a cleared filter.
            InitializeFormData(False)

        Catch ex As Exception
            gLogs.WriteToLog(ex, True, "")

        End Try
    End Sub

#Region "Form Moving Methods"
    ''' <summary>
    ''' btnMove acts as the title bar of the borderless form; its mouse events drive the drag
    ''' methods below.
    ''' </summary>
    Private Sub Me_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles btnMove.MouseDown
        FormMouseDown(sender, e)
    End Sub

    Private Sub Me_MouseUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles btnMove.MouseUp
        FormMouseUp(sender, e)
    End Sub

    Private Sub Me_MouseMove(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles btnMove.MouseMove
        FormMouseMove(sender, e)
    End Sub

    ''' <summary>
    ''' Stores where in btnMove the left button went down; this is the grab point for the drag.
    ''' </summary>
    Friend Sub FormMouseDown(sender As Object, e As MouseEventArgs)
        On Error Resume Next
        If e.Button = System.Windows.Forms.MouseButtons.Left Then
            _blnMoving = True
            _mouseX = e.X
            _mouseY = e.Y
        End If
    End Sub

    Friend Sub FormMouseUp(ByVal sender As Object, e As MouseEventArgs)
        On Error Resume Next
        If e.Button = System.Windows.Forms.MouseButtons.Left Then
            _blnMoving = False
        End If
    End Sub

    ''' <summary>
    ''' Moves the form by how far the cursor has left the grab point: pressing at X 10 and moving to
    ''' X 15 shifts the form 5 pixels right, which puts the cursor back at X 10 inside the button.
    ''' </summary>
    Friend Sub FormMouseMove(sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        On Error Resume Next
        If _blnMoving Then
            Dim pntLoc As New Point
            With pntLoc
                .X = Me.Location.X + (e.X - _mouseX)
                .Y = Me.Location.Y + (e.Y - _mouseY)
            End With

            Me.Location = pntLoc
        End If
    End Sub
#End Region

End Class
