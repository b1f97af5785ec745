Imports System.IO
Imports System.ComponentModel

''' <summary>
''' A borderless dialog that lists shortcut records by name. Each action maps the selected name back
''' to its data row.
''' </summary>
Friend Class dlgShortcuts

    'Table information
    Private _isLoaded As Boolean = False
    Private _myAppName As String = My.Application.Info.AssemblyName
    Private _dataFilter As String = ""
    Private _dtTbl As System.Data.DataTable = Nothing
    Private _navList As List(Of String) = Nothing
    Private _connString As String = ""

    ''' <summary>
    ''' These settings are pipe-delimited and parallel, one entry per field by position. _fldNames
    ''' has 6 entries, so _fldTypes needs 6 too, and "|||||" (5 pipes) splits into 6 empty entries.
    ''' </summary>
    Private _tblName As String = gApp.TBL_SHORTCUTS
    ''' <summary>
    ''' File_Path and Is_Folder are also used by literal name in AddEditRow and lstRecords_MouseUp,
    ''' so renaming them here means changing those as well.
    ''' </summary>
    Private _fldNames As String = "KeyID|File_Name|File_Path|File_Status|File_Description|Is_Folder"
    Private _fldTypes As String = "VARCHAR|VARCHAR|VARCHAR|VARCHAR|TEXT|VARCHAR"
    Private _fldFormats As String = "|||||"
    Private _fldDefaults As String = "|||||"
    Private _filterFields As String = "IsActive|Is_Folder"

    'Standard fields (fields are optional, if not used set them to vbnullstring
    Private _keyField As String = "KeyID"
    Private _activeField As String = "" 'IsActive, etc.
    ''' <summary>
    ''' Values of this field are what the list box shows and what rows are looked up by, so they
    ''' serve as each record's name.
    ''' </summary>
    Private _navField As String = "File_Name"
    Private _catField As String = ""

    'Import information
    Private _importFile As String = "" 'Full path to import file name, if any'
    Private _importSheetName As String = "" 'Excel worksheet name to read

    'Printing information
    Private _defLabelTemplate As String = "[File_Name]|[File_Path]"
    Private _reportHeader As String = "<<<   Desktop Shortcuts    >>>"
    Private _reportSort As String = "File_Name ASC"

    ''' <summary>
    ''' A single edit dialog is reused for every add and edit.
    ''' </summary>
    Private _editForm As dlgShortcutsEdit = New dlgShortcutsEdit

    'physically moving this form without a border
    Private _blnMoving As Boolean = False 'Am I currently moving the form
    Private _mouseX As Integer 'Coordinates of where the mouse was pressed
    Private _mouseY As Integer 'Ditto

#Region " Form Methods "

    Friend Sub OpenPage()
        'Purpose: Open this form and do initial setup tasks

        'Called From: fMain
        Dim strTmp As String = "Unable to create or read the data storage folder; unknown error."
        Dim blnOk As Boolean = False

        Try

            ' The form stays hidden until data and settings are loaded, and it is shown again
            ' further down.
            Me.Hide() 'hide the form until initialization is done

            'Should I be the default DB?
            If gApp.VerifyDefaultDatabase Then
                _connString = gData.CurrentConnectionString
                If gData.BDFValidateTable(_connString, _tblName, _fldNames, _fldTypes, True) Then
                    'all OK
                    strTmp = ""
                End If

            End If

            ' Any text left in strTmp means that the default database check or the table
            ' validation did not succeed.
            If strTmp.Length > 0 Then
                dlgMessage.ShowMessage(strTmp, "Data Error", Me.Name) 'Leave this message on the screen
                Me.Close()
                Exit Sub
            End If

            'Remove header
            Me.DoubleBuffered = True
            Me.StartPosition = FormStartPosition.Manual
            Me.FormBorderStyle = Windows.Forms.FormBorderStyle.None
            ' BackColor must stay equal to TransparencyKey so that plain background areas become
            ' see-through and the form takes the shape of its background image.
            Me.BackColor = Color.FromArgb(190, 190, 190)
            Me.TransparencyKey = Color.FromArgb(190, 190, 190)
            Me.ShowInTaskbar = True

            'What filter do I use to display records, if any
            _dataFilter = gPrefs.ReadSetting(_tblName, "ActiveFilter", False)

            'Load Form Data
            InitializeFormData(True)

            'User Preferences
            ReadSettings()

            'Locate Me
            gUtils.LocateMe(Me, False, "", False, False)

            _isLoaded = True 'Ready to work

            Me.Show()
            Me.BringToFront()

            ' With a single screen attached, a position off the primary screen would leave the
            ' form out of reach, so it is moved back.
            If Screen.AllScreens.Count = 1 Then
                If gUtils.AmIOnThePrimaryScreen(Me) = False Then
                    Dim rc As Rectangle = New Rectangle
                    gUtils.MoveToPrimaryScreen(rc, Me)
                End If
            End If

        Catch ex As System.Exception
            gLogs.WriteToLog(ex, True, "")
        End Try

    End Sub

    Private Sub picHelp_Click(sender As Object, e As System.EventArgs) Handles picHelp.Click
        On Error Resume Next
        'Purpose: Show the HTML help file, if it exists
        'Called From: Form.btnHelp_Click()
        gApp.ShowHelpTopic(Me.Name)
    End Sub

    Private Sub picMinimize_Click(sender As Object, e As System.EventArgs) Handles picMinimize.Click
        Me.WindowState = FormWindowState.Minimized
    End Sub

    Private Sub btnClose_Click(sender As Object, e As System.EventArgs) Handles btnClose.Click
        On Error Resume Next
        'Purpose: Close the form

        'Called From: Form.btnClose_Click() 

        Me.Close()

    End Sub

    ''' <summary>
    ''' Settings are saved first, while the selection and checkbox still hold their values. On Error
    ''' Resume Next lets teardown continue if _navList was never created.
    ''' </summary>
    Private Sub fMain_Closing(sender As Object, e As CancelEventArgs) Handles Me.Closing
        On Error Resume Next
        'Purpose: Save user preferences then unload this form

        SaveSettings()

        _dtTbl = Nothing

        _navList.Clear()
        _navList = Nothing
        _editForm = Nothing

        gUtils.LocateMeSave(Me, "")

    End Sub

#End Region

#Region "User Preferences"
    Private Sub InitializeFormData(reloadFilterFields As Boolean)
        'Called From: OpenPage()
        Dim intRow As Integer = 0

        Try

            'clear the data from the listbox and delete any entries set in the list
            'Otherwise program will place a selection close to what you selected for each Add New
            With Me.lstRecords
                ' Sorted is set so that the list displays alphabetically even though rows are
                ' added in reverse table order.
                .Items.Clear()
                .Sorted = True
            End With

            _navList = New List(Of String) 'Initialization

            _dtTbl = gData.BDFReadData(_connString, _tblName, _fldNames, _fldTypes, False, "", "")

            If _dtTbl IsNot Nothing Then

                If _dataFilter.Length > 0 Then
                    Dim dv = _dtTbl.DefaultView
                    dv.RowFilter = _dataFilter
                    Dim dtFilter As DataTable = dv.ToTable
                    With dtFilter 'Process records that we want only
                        ' The loop runs backward so that deleting a row cannot shift the index of
                        ' a row still to be visited.
                        For intRow = .Rows.Count - 1 To 0 Step -1
                            Dim strTmp = .Rows(intRow).Item(_navField).ToString
                            If strTmp.Length > 0 Then
                                lstRecords.Items.Add(strTmp)
                                _navList.Add(strTmp)
                            Else
                                ' A row with neither a name nor a key is dropped. A row with a key
                                ' but no name stays in the table and is never listed.
                                If .Rows(intRow).Item(_keyField).ToString.Length = 0 Then .Rows(intRow).Delete() 'this can occur when a blank row was added
                            End If
                        Next intRow

                    End With

                Else
                    With _dtTbl
                        For intRow = .Rows.Count - 1 To 0 Step -1
                            Dim strTmp = .Rows(intRow).Item(_navField).ToString
                            If strTmp.Length > 0 Then
                                lstRecords.Items.Add(strTmp)
                                _navList.Add(strTmp)
                            Else
                                If .Rows(intRow).Item(_keyField).ToString.Length = 0 Then .Rows(intRow).Delete() 'this can occur when a blank row was added
                            End If
                        Next intRow
                    End With

                End If

            Else
                ' A failed read still leaves an empty table with the same fields, so Add can work.
                _dtTbl = gData.CreateEmptyTable(_fldNames, _fldTypes, _tblName, False)

            End If

            'Reset Count
            lblCount.Text = "Count = " & FormatNumber(lstRecords.Items.Count, 0)

        Catch ex As System.Exception
            gLogs.WriteToLog(ex, True, "") 'Log and show
        End Try

    End Sub

#End Region
#Region " User Preferences "

    Private Sub ReadSettings()
        'Purpose: Read Last User Settings

        Dim strName As String = ""

        Try

            With Me.lstRecords
                strName = gPrefs.ReadSetting(_tblName, "LastRecord", False)
                If strName.Length > 0 Then
                    ' The saved record is restored only if that name is still in the list.
                    ' TopIndex scrolls it to the top row.
                    If .Items.Contains(strName) = True Then
                        .SelectedItem = strName
                        .TopIndex = .SelectedIndex
                    End If
                End If
            End With

            strName = gPrefs.ReadSetting(_tblName, "UseToolTips", False)
            ' A missing setting defaults to tooltips on. Values are stored as "1" or "0".
            If strName.Length = 0 Then strName = "1"

            chkToolTip.Checked = (strName = "1")

        Catch ex As System.Exception
            gLogs.WriteToLog(ex, True, "") 'Log and show

        End Try

    End Sub

    Private Sub SaveSettings()
        'Purpose: Save User Settings

        Dim strName As String = ""

        Try

            With Me.lstRecords
                ' With nothing selected, the previously saved LastRecord is kept.
                If .SelectedIndex > -1 Then
                    strName = .SelectedItem.ToString
                    gPrefs.SaveSetting(_tblName, "LastRecord", strName, False)
                End If

            End With

            strName = "0"
            If chkToolTip.Checked Then strName = "1"
            gPrefs.SaveSetting(_tblName, "UseToolTips", strName, False)

        Catch ex As System.Exception
            gLogs.WriteToLog(ex, True, "") 'Log and show

        End Try

    End Sub

#End Region
#Region "Printing"

    Private Sub btnCopy_Click(sender As Object, e As System.EventArgs) Handles btnCopy.Click
        'Purpose: Copy the current record to the clipboard

        Dim strTmp As String = ""

        Try

            strTmp = CurrentInformation()
            If strTmp.Length > 0 Then
                My.Computer.Clipboard.SetText(strTmp)
                Beep()
                dlgMessage.ShowMessage("All data is on the Windows Clipboard.", "Data Copied!", Me.Name)
            End If

        Catch ex As System.Exception
            gLogs.WriteToLog(ex, True, "") 'Log and show

        End Try

    End Sub

    Private Sub btnPrint_Click(sender As Object, e As System.EventArgs) Handles btnPrint.Click
        ' The menu opens at the right edge of the Print label.
        mnuPrint.Show(btnPrint, btnPrint.Width, 0)
    End Sub

    Private Sub miReport_Click(sender As Object, e As System.EventArgs) Handles miReport.Click
        PrintReport()
    End Sub

    Private Sub miLabels_Click(sender As Object, e As System.EventArgs) Handles miLabels.Click
        PrintLabels()
    End Sub

    Private Sub PrintLabels()
        'Purpose: Print Labels for the selected record only OR the first record in the listbox.

        'Called From: btnPrint_Click()

        Dim dr As DataRow = Nothing
        Dim intRec As Integer = 0
        Dim strName As String = ""

        Try

            With Me.lstRecords
                If .Items.Count > 0 Then
                    If .SelectedIndex > -1 Then 'use selected entry
                        strName = .SelectedItem.ToString
                    Else
                        If .Items.Count > 0 Then strName = .Items(0).ToString 'just print the first label
                    End If

                    'Now, I know what record to print
                    If strName.Length > 0 Then
                        intRec = FindRecordByName(strName)
                        If intRec > -1 Then dr = _dtTbl.Rows(intRec)
                    End If

                    If dr IsNot Nothing Then
                        'Now print this rec using precedences in the template
                        Dim dtTmp As DataTable = _dtTbl.Copy 'needs a collection of rows to print
                        If _dataFilter.Length > 0 Then
                            Dim dv = dtTmp.DefaultView
                            dv.RowFilter = _dataFilter
                            dtTmp = dv.ToTable
                        End If
                        gPrintLabels.PrintLabelsFromForm(dtTmp, dr, Me.lstRecords.Font, _fldNames, _fldTypes, _fldFormats, _tblName, _defLabelTemplate)
                        dtTmp = Nothing
                    End If

                Else
                    dlgMessage.ShowMessage("There are NO records to print.", "No Items in List", Me.Name)
                    Exit Sub
                End If

            End With

        Catch ex As System.Exception
            gLogs.WriteToLog(ex, True, "") 'Log and show

        Finally
            dr = Nothing
        End Try

    End Sub

    Private Sub PrintReport()
        'Purpose: Print report

        'Called From: btnPrint_Click() [via sub-menu_click]

        Dim strData As String = ""
        Dim strBarCodeText As String = ""

        Try

            'POPULATE Data field for printing
            strData = CurrentInformation()
            If strData.Length > 0 Then
                Using f As Font = New Font("Courier New", 9, FontStyle.Regular)
                    gPrintText.PrintText(strData, f, False, "", strBarCodeText, 0, 0)
                End Using
            End If

        Catch ex As System.Exception
            gLogs.WriteToLog(ex, True, "") 'Log and show

        End Try

    End Sub

    Private Function CurrentInformation() As String
        'Purpose: Return the current record as text

        'Called From: btnCopy_Click(); PrintReport()

        Dim strResults As String = ""
        Dim strText As String = ""
        Dim strLine As String = ""

        Dim strHead As String = _reportHeader

        Try

            If _dtTbl IsNot Nothing Then

                strText = gUtils.ConvertDataToText(_dtTbl, _fldNames, _fldTypes, _fldFormats, 9, 0, "", True, 0, True, _reportSort)

                If strText.Length > 0 Then
                    ' The rule line is as long as the header, so the 30-character default header
                    ' gets 30 dashes above and below it.
                    strLine = StrDup(strHead.Length, "-")
                    strText = strLine & vbCrLf _
                            & strHead & vbCrLf _
                            & strLine & vbCrLf & vbCrLf _
                            & strText & vbCrLf

                End If
            End If

            ' An empty string means there is no table, no text, or an error occurred. Callers test
            ' Length > 0 and then skip the copy or print.
            strResults = strText

        Catch ex As System.Exception
            gLogs.WriteToLog(ex, True, "") 'Log and show

        End Try

        Return strResults

    End Function

#End Region
#Region " Exporting "

    Private Sub btnExport_Click(sender As Object, e As System.EventArgs) Handles btnExport.Click
        'Purpose: Export all records to an Excel file

        If dlgQuestion.ShowQuestion("This utility will export all records to a separate file. Do you want to continue?", "Start Export?", Me.Name) Then
            ExportThisData()
        End If

    End Sub

    Private Sub ExportThisData()
        'Purpose: Export all records to an Excel file
        'Called From: btnExport_Click()

        Dim strFileName As String = ""
        Dim intRows As Integer = 0
        Dim strMsg As String = ""

        Try

            If _dtTbl IsNot Nothing Then
                ' The whole table is exported. _dataFilter is not applied here.
                intRows = gExcel.ExportData(_dtTbl, strFileName, False, True, False, Me.Name)
                strMsg = FormatNumber(intRows, 0) & " Record(s) exported to " & strFileName & "."
            Else
                strMsg = "There is currently no data to export."
            End If

            dlgMessage.ShowMessage(strMsg, "Export Data", Me.Name)

        Catch ex As System.Exception
            gLogs.WriteToLog(ex, True, "") 'Log and show

        End Try

    End Sub

#End Region
#Region " Add/Edit/Delete Record Button Events "

    Private Sub btnAdd_Click(sender As Object, e As System.EventArgs) Handles btnAdd.Click
        AddEditRow(True, False, False, False, False)

    End Sub

    Private Sub btnEdit_Click(sender As Object, e As System.EventArgs) Handles btnEdit.Click
        AddEditRow(False, True, False, False, False)

    End Sub

    Private Sub btnDelete_Click(sender As Object, e As System.EventArgs) Handles btnDelete.Click
        AddEditRow(False, False, True, False, False)

    End Sub

    Private Sub lstRecords_DoubleClick(sender As Object, e As System.EventArgs) Handles lstRecords.DoubleClick
        AddEditRow(False, False, False, True, False)

    End Sub

    Private Sub btnVerify_Click(sender As Object, e As System.EventArgs) Handles btnVerify.Click
        ' Marks the entries whose file or folder is gone, then shows the list again.
        gApp.VerifyFileBeans()
        InitializeFormData(False)
    End Sub

    Private Sub btnCopyPath_Click(sender As Object, e As System.EventArgs) Handles btnCopyPath.Click
        AddEditRow(False, False, False, False, True)

    End Sub

    ''' <summary>
    ''' Expects exactly one flag set. Delete is checked first, then open or copy path, and
    ''' everything else falls through to add/edit. Apart from a new record, every action needs a
    ''' selected list item that maps to a row.
    ''' </summary>
    Private Sub AddEditRow(isNewRecord As Boolean _
                         , isEditing As Boolean _
                         , isDeleting As Boolean _
                         , isOpening As Boolean _
                         , copyPathToClipboard As Boolean)
        'Called From: the Add/Edit/Delete/Copy Path buttons; lstRecords double-click
        Dim strTmp As String = ""
        Dim intRow As Integer = -1
        Dim dr As DataRow = Nothing

        Try

            If _dtTbl IsNot Nothing Then

                'I should have either nothing selected OR one selected value
                If isNewRecord Then 'NEW RECORD
                    dr = _dtTbl.NewRow()
                    ' The key is assigned before the edit dialog and the save, so the saved row
                    ' always carries its ID.
                    dr.Item(_keyField) = gUtils.CreateUniqueID 'get the new ID
                Else
                    With Me.lstRecords
                        If .SelectedIndex > -1 Then
                            strTmp = .SelectedItem.ToString
                            intRow = FindRecordByName(strTmp)
                            If intRow > -1 Then dr = _dtTbl.Rows(intRow)
                        End If
                    End With

                End If

                If dr IsNot Nothing Then
                    If isDeleting Then
                        Dim strKey As String = _dtTbl.Rows(intRow).Item(_keyField).ToString
                        If strKey.Length > 0 Then
                            If dlgQuestion.ShowQuestion("Are you sure you want to delete this record?", "Delete?", Me.Name) Then
                                ' The row leaves the list box, the table and _navList only after
                                ' storage reports at least one deleted row, so a failed delete
                                ' changes nothing on screen.
                                Dim intOK As Integer = gData.BDFDeleteByQueryOrKey(_connString, _tblName, "", strKey, False)
                                If intOK > 0 Then
                                    lstRecords.Items.Remove(strTmp)
                                    _dtTbl.Rows.RemoveAt(intRow)

                                    If _navList.Contains(strTmp) Then _navList.Remove(strTmp)
                                End If
                            End If
                        End If

                    ElseIf isOpening Or copyPathToClipboard Then
                        If intRow > -1 Then
                            Dim strPath As String = _dtTbl.Rows(intRow).Item("File_Path").ToString
                            ' Is_Folder is stored as text. Only the exact value "Yes" marks a
                            ' folder, and anything else, including empty, is treated as a file.
                            Dim blnIsFolder As Boolean = (_dtTbl.Rows(intRow).Item("Is_Folder").ToString = "Yes")

                            If copyPathToClipboard Then
                                If strPath.Length > 0 Then
                                    Clipboard.SetText(strPath)
                                    Beep()
                                End If
                                ' Copying the path returns here so the entry is never also opened.
                                Exit Sub
                            End If

                            If strPath.Length > 0 And isOpening Then
                                Dim blnFound As Boolean = False
                                Dim strAction As String = "file"

                                If blnIsFolder Then
                                    blnFound = Directory.Exists(strPath) 'check for this directory
                                    strAction = "folder"
                                Else
                                    blnFound = File.Exists(strPath) 'Check for this file

                                End If

                                If blnFound Then
                                    gUtils.LaunchFile(strPath, 0, 0)
                                Else
                                    dlgMessage.ShowMessage("This " & strAction & ", '" & strPath & "', cannot be found.", strAction & " Not Found", Me.Name)
                                End If
                            End If
                            Exit Sub
                        End If

                    Else 'add/edit record
                        ' Capture the old name before the edit dialog runs, because it is needed
                        ' afterwards to find the matching entries in _navList and the list box.
                        Dim strOldName As String = dr.Item(_navField).ToString
                        Dim strErrors As New List(Of String)
                        If _editForm.AddEditRecord(dr, _navList, strErrors) Then 'edit temp record
                            Dim intResults As Integer = gData.BDFSaveDataRow(dr, _connString, _tblName, _fldNames, _fldTypes)
                            If intResults > -1 Then 'save changes
                                strTmp = dr.Item(_navField).ToString
                                If isNewRecord Then
                                    ' A new row joins _dtTbl and the list only after the save
                                    ' reports success, so a cancelled or failed add leaves nothing
                                    ' behind.
                                    _dtTbl.Rows.Add(dr)
                                    lstRecords.Items.Add(strTmp)
                                    _navList.Add(strTmp)
                                Else ' editing existing record

                                    'Update each field
                                    Dim arrFld() As String = _fldNames.Split("|"c)
                                    Dim intFld As Integer = 0
                                    With _dtTbl

                                        .Rows(intRow).BeginEdit()
                                        For intFld = 0 To arrFld.GetUpperBound(0)
                                            .Rows(intRow).Item(arrFld(intFld)) = dr.Item(arrFld(intFld))
                                        Next intFld
                                        .Rows(intRow).EndEdit()

                                    End With
                                    arrFld = Nothing

                                    'Do I need to update the name in the list?
                                    If strOldName <> strTmp Then
                                        ' Only the first entry with the old name is replaced in
                                        ' each list.
                                        For intFld = 0 To _navList.Count - 1
                                            If _navList(intFld) = strOldName Then
                                                _navList(intFld) = strTmp
                                                Exit For
                                            End If
                                        Next

                                        With lstRecords
                                            For intFld = 0 To .Items.Count - 1
                                                If .Items.Item(intFld).ToString = strOldName Then
                                                    .Items.Item(intFld) = strTmp
                                                    Exit For
                                                End If
                                            Next
                                        End With
                                    End If

                                End If

                                'Update list display
                                lstRecords.Sorted = False 'This combination resorts the list (hack fix)
                                ' Setting Sorted back to True re-sorts every item. An entry
                                ' renamed in place, or added while the list was sorted, would
                                ' otherwise keep its old position.
                                lstRecords.Sorted = True

                                ' Selecting by text picks the first item with that text.
                                lstRecords.SelectedItem = strTmp
                                gUtils.ListboxEnsureVisible(Me.lstRecords, Me.lstRecords.SelectedIndex)

                            End If 'label added, changed, or unchanged'

                        End If ' OK clicked
                        strErrors = Nothing

                    End If

                End If

            End If

        Catch ex As System.Exception
            gLogs.WriteToLog(ex, True, "") 'Log and show

        End Try

    End Sub

#End Region
#Region " FindRecordByName "

    ''' <summary>
    ''' Returns the index in _dtTbl.Rows, not in the list box, of the first row whose name equals
    ''' linkName exactly. Returns -1 when there is no match, no table, or an error. With duplicate
    ''' names, the first row always wins.
    ''' </summary>
    Private Function FindRecordByName(ByVal linkName As String) As Integer
        'Purpose: Find the row index of the record indicated by linkName
        'Called From: AddEditRow(); PrintLabels();

        Dim intPosition As Integer = -1
        Dim intRow As Integer = 0

        Try

            If _dtTbl IsNot Nothing Then
                For intRow = 0 To _dtTbl.Rows.Count - 1
                    If _dtTbl.Rows(intRow).Item(_navField).ToString = linkName Then
                        intPosition = intRow
                        Exit For
                    End If
                Next intRow

            End If

        Catch ex As System.Exception
            gLogs.WriteToLog(ex, True, "") 'Log and show
            intPosition = -1 'reset
        End Try

        Return intPosition

    End Function

#End Region
#Region "Move the form by dragging it with the mouse"
    Private Sub Me_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles btnMove.MouseDown
        FormMouseDown(sender, e)
    End Sub
    Private Sub Me_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles btnMove.MouseUp
        FormMouseUp(sender, e)
    End Sub
    Private Sub Me_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles btnMove.MouseMove
        FormMouseMove(sender, e)
    End Sub

    Friend Sub FormMouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        'Purpose: Use this to move the form (if you hide the border) by clicking anywhere in the form
        'Called From: Me_MouseDown()

        'This is so you can move the window when running with no borders
        On Error Resume Next
        ' Only the left button starts a drag. The press point within btnMove is stored as the
        ' reference for movement.
        If e.Button = Windows.Forms.MouseButtons.Left Then
            _blnMoving = True
            _mouseX = e.X
            _mouseY = e.Y
        End If

    End Sub

    Friend Sub FormMouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        'Purpose: Use this to move the form (if you hide the border) by clicking anywhere in the form
        'Called From: Me_MouseUp()

        'This is so you can move the window when running with no borders
        On Error Resume Next
        If e.Button = Windows.Forms.MouseButtons.Left Then
            _blnMoving = False
        End If

    End Sub

    Friend Sub FormMouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        'Purpose: Use this to move the form (if you hide the border) by clicking anywhere in the form
        'Called From: Me_MouseMove()

        On Error Resume Next
        ' Moving continues until a left-button MouseUp clears the flag.
        If _blnMoving Then
            Dim pt As Point = New Point()
            ' The mouse coordinates are relative to btnMove, which travels with the form, so
            ' adding the change since the press shifts the form by the drag distance. For example,
            ' with the form at (100,50), pressed at (10,5) and the mouse now at (14,2), the new
            ' location is (104,47).
            pt.X = Me.Location.X + (e.X - _mouseX)
            pt.Y = Me.Location.Y + (e.Y - _mouseY)
            Me.Location = pt
        End If

    End Sub

    Private Sub lstRecords_MouseUp(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles lstRecords.MouseUp
        Dim strName As String = ""
        Dim intRow As Integer = 0
        Dim dr As DataRow = Nothing
        Dim strPath As String = ""

        Try

            If chkToolTip.Checked Then
                If _dtTbl IsNot Nothing Then
                    With Me.lstRecords
                        If .SelectedIndex > -1 Then
                            strName = .SelectedItem.ToString
                            intRow = FindRecordByName(strName)
                            If intRow > -1 Then
                                dr = _dtTbl.Rows(intRow)
                                If dr IsNot Nothing Then
                                    strPath = dr.Item("File_Path").ToString
                                    dr = Nothing
                                End If
                            End If

                        End If
                    End With

                    If strPath.Length > 0 Then
                        ' The full path shows below the click point for 3000 ms, only when the
                        ' checkbox is on and the path is not empty; under the pointer it would take
                        ' a double-click's second click.
                        Me.ToolTip1.Show(strPath, Me.lstRecords, e.X, e.Y + SystemInformation.CursorSize.Height, 3000)
                    End If
                End If

            End If

        Catch ex As System.Exception
            ' The second argument is False here, whereas the other handlers pass True with the
            ' note 'Log and show'.
            gLogs.WriteToLog(ex, False, "")

        End Try

    End Sub


#End Region

End Class
