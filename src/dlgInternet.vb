' Shows a borderless window that lists saved internet links from one database table. It lets the
' user add, edit, delete, open, print, export and copy them, and keeps a per-table last record and
' active-only filter between sessions. OpenPage validates the table. InitializeFormData then loads
' every row into _dtTbl and fills lstRecords and _navList with link names, and ReadSettings
' restores the selection. Each record action goes through AddEditRow, which maps the selected list
' name back to a row with FindRecordByName. Passwords are held encrypted in the table and
' decrypted only for the clipboard or export, and _myTimer and the closing handler clear the
' clipboard while it still holds _lastPwd.
Imports System.IO
Imports System.ComponentModel
Imports System.Data
Friend Class dlgInternet
    ''' <summary>
    ''' Stays False until OpenPage has finished loading, so chkActive_CheckedChanged ignores the
    ''' Checked change that OpenPage itself makes before the list exists.
    ''' </summary>
    Private _isLoaded As Boolean = False
    Private _myAppName As String = My.Application.Info.AssemblyName
    ''' <summary>
    ''' Plain text of the last password put on the clipboard. The timer tick and the closing handler
    ''' clear the clipboard only while it still equals this value, so text the user copies later is
    ''' left alone.
    ''' </summary>
    Private _lastPwd As String = ""
    ''' <summary>
    ''' Created in OpenPage with a 30000 ms (30 second) interval. It starts disabled and is enabled
    ''' only when a password is copied.
    ''' </summary>
    Private WithEvents _myTimer As Timer = Nothing
    ''' <summary>
    ''' Holds every row of the table, whatever the filter. List positions do not line up with its
    ''' rows, so rows are always found by name.
    ''' </summary>
    Private _dtTbl As DataTable = Nothing
    ''' <summary>
    ''' Link names of the listed rows, in load order rather than sorted. It is passed to the edit
    ''' form with each add or edit.
    ''' </summary>
    Private _navList As List(Of String) = Nothing
    Private _connString As String = ""
    ''' <summary>
    ''' DataView RowFilter expression. When empty, all rows are listed; otherwise chkActive sets it
    ''' to IsActive = 'Yes'. It is saved under ActiveFilter on close.
    ''' </summary>
    Private _dataFilter As String = ""
    Private _tblName As String = gApp.TBL_INTERNET
    ''' <summary>
    ''' The field, type, format and default strings are parallel pipe lists of seven entries each,
    ''' matched by position. Splitting _fldFormats gives url at index 3 (Link_URL) and pwd at index
    ''' 6 (Link_Login_Password), and _fldDefaults gives Yes at index 1 (IsActive). Adding a field
    ''' means adding an entry at the same position in each list.
    ''' </summary>
    Private _fldNames As String = "KeyID|IsActive|Link_Name|Link_URL|Link_Description|Link_Login_Name|Link_Login_Password"
    Private _fldTypes As String = "VARCHAR|VARCHAR|VARCHAR|VARCHAR|TEXT|VARCHAR|VARCHAR"
    Private _fldFormats As String = "|||url|||pwd"
    Private _fldDefaults As String = "|Yes|||||"
    Private _filterFields As String = ""
    Private _keyField As String = "KeyID"
    Private _activeField As String = "IsActive"
    ''' <summary>
    ''' Link names are the lookup key between lstRecords, _navList and _dtTbl, so two rows with the
    ''' same name resolve to the first one.
    ''' </summary>
    Private _navField As String = "Link_Name"
    Private _catField As String = ""
    Private _importFile As String = ""
    Private _importSheetName As String = ""
    ''' <summary>
    ''' The bracketed names must match entries of _fldNames. The three pipe-separated parts are
    ''' passed with the field lists to gPrintLabels.
    ''' </summary>
    Private _defLabelTemplate As String = "[Link_Name]|[Link_URL]|Login: [Link_Login_Name]"
    Private _reportHeader As String = "<<<  Internet Links    >>>"
    Private _reportSort As String = "Link_Name ASC"
    ''' <summary>
    ''' One edit dialog instance is reused for every add and edit while this form is open.
    ''' </summary>
    Private _editForm As dlgInternetEdit = New dlgInternetEdit()
    ''' <summary>
    ''' Drag state for moving the borderless form by btnMove. _mouseX and _mouseY hold the press
    ''' point relative to btnMove.
    ''' </summary>
    Private _blnMoving As Boolean = False
    Private _mouseX As Integer
    Private _mouseY As Integer
    '
    Friend Sub OpenPage()
        ' Cleared only when both the default database check and the table validation succeed. Any
        ' message left here stops the load.
        Dim strMsg As String = "Unable to create or read the data storage folder; unknown error."
        '
        Try
            Me.Hide()
            If (gApp.VerifyDefaultDatabase) Then
                _connString = gData.CurrentConnectionString
                If (gData.BDFValidateTable(_connString, _tblName, _fldNames, _fldTypes, True)) Then strMsg = ""
            End If
            If (strMsg.Length > 0) Then
                dlgMessage.ShowMessage(strMsg, "Data Error", Me.Name)
                Me.Close()
                Exit Sub
            End If
            DoubleBuffered = True
            Me.StartPosition = FormStartPosition.Manual
            Me.FormBorderStyle = FormBorderStyle.None
            Me.BackColor = Color.FromArgb(190, 190, 190)
            ' Setting the transparency key to the back color makes WinForms draw the form
            ' background as transparent, so only the controls show.
            Me.TransparencyKey = Color.FromArgb(190, 190, 190)
            Me.ShowInTaskbar = True
            _dataFilter = gPrefs.ReadSetting(_tblName, "ActiveFilter", False)
            ' This raises CheckedChanged, which does nothing yet because _isLoaded is still False.
            chkActive.Checked = _dataFilter.Length > 0
            _myTimer = New Timer()
            With _myTimer
                .Interval = 30000
                .Enabled = False
            End With
            '
            InitializeFormData()
            ReadSettings()
            gUtils.LocateMe(Me, False, "", False, False)
            _isLoaded = True
            Me.Show()
            Me.BringToFront()
            ' With a single monitor, a saved position from another screen could leave the window
            ' out of view, so it is moved to the primary screen.
            If (Screen.AllScreens.Count = 1) Then
                If (Not gUtils.AmIOnThePrimaryScreen(Me)) Then
                    Dim rect As Rectangle = Nothing
                    gUtils.MoveToPrimaryScreen(rect, Me)
                End If
            End If
        Catch ex As Exception
            gLogs.WriteToLog(ex, True, "")
        End Try
    End Sub
    '
    Private Sub picHelp_Click(sender As Object, e As EventArgs) Handles picHelp.Click
        On Error Resume Next
        gApp.ShowHelpTopic(Me.Name)
    End Sub
    '
    Private Sub picMinimize_Click(sender As Object, e As EventArgs) Handles picMinimize.Click
        WindowState = FormWindowState.Minimized
    End Sub
    '
    Private Sub btnClose_Click(sender As System.Object, e As System.EventArgs) Handles btnClose.Click
        On Error Resume Next
        Me.Close()
    End Sub
    '
    Private Sub fMain_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.Closing
        On Error Resume Next
        Dim strTmp As String = ""
        '
        SaveSettings()
        _dtTbl = Nothing
        _navList.Clear()
        _navList = Nothing
        _editForm = Nothing
        ' The clipboard is cleared only if it still holds the last password put there by Copy Pwd or Open.
        ' On Error Resume Next covers clipboard failures here.
        strTmp = Clipboard.GetText()
        If (strTmp.Length > 0) Then
            If (strTmp = _lastPwd) Then
                Clipboard.Clear()
            End If
        End If
        _myTimer.Stop()
        _myTimer.Dispose()
        _myTimer = Nothing
        gUtils.LocateMeSave(Me, "")
    End Sub
    '
    Private Sub InitializeFormData()
        Dim intCnt As Integer = 0
        '
        Try
            With lstRecords
                .Items.Clear()
                .Sorted = True
            End With
            _navList = New List(Of String)
            '
            _dtTbl = gData.BDFReadData(_connString, _tblName, _fldNames, _fldTypes, False, "", "")
            If (_dtTbl IsNot Nothing) Then
                If (_dataFilter.Length > 0) Then
                    Dim dv As DataView = _dtTbl.DefaultView
                    dv.RowFilter = _dataFilter
                    ' ToTable makes a separate table, so deletions in this copy leave _dtTbl
                    ' unchanged.
                    Dim tmp As DataTable = dv.ToTable()
                    With tmp
                        ' Walking backward keeps the indexes of rows not yet visited stable when a
                        ' row is deleted during the loop.
                        For intCnt = .Rows.Count - 1 To 0 Step -1
                            Dim strName As String = .Rows(intCnt).Item(_navField).ToString
                            ' Rows without a name are not listed. Such a row is also deleted when
                            ' its key is empty as well; a row with a key but no name stays in the
                            ' table, out of sight.
                            If (strName.Length > 0) Then
                                lstRecords.Items.Add(strName)
                                _navList.Add(strName)
                            Else
                                If (.Rows(intCnt).Item(_keyField).ToString.Length = 0) Then
                                    .Rows(intCnt).Delete()
                                End If
                            End If
                        Next
                    End With
                Else
                    With _dtTbl
                        ' Same pass as the filtered branch, except that nameless, keyless rows are
                        ' deleted in _dtTbl itself. FindRecordByName then skips them by their
                        ' Deleted state.
                        For intCnt = .Rows.Count - 1 To 0 Step -1
                            Dim strName As String = .Rows(intCnt).Item(_navField).ToString
                            If (strName.Length > 0) Then
                                lstRecords.Items.Add(strName)
                                _navList.Add(strName)
                            Else
                                If (.Rows(intCnt).Item(_keyField).ToString.Length = 0) Then
                                    .Rows(intCnt).Delete()
                                End If
                            End If
                        Next
                    End With
                End If
            Else
                ' When the read returns nothing, an empty table with the same columns is used, so
                ' add, export and print still have a table to work on.
                _dtTbl = gData.CreateEmptyTable(_fldNames, _fldTypes, _tblName, False)
            End If
            ShowSelectedLogin()
            ' Keeps the check box in step with the filter. When called from CheckedChanged the
            ' value already matches, so no further event follows.
            chkActive.Checked = _dataFilter.Length > 0
            ' The count reflects the listed names, not all rows of _dtTbl.
            lblCount.Text = "Count = " & FormatNumber(lstRecords.Items.Count, 0)
        Catch ex As Exception
            gLogs.WriteToLog(ex, True, "")
        End Try
    End Sub
    '
    Private Sub ReadSettings()
        Dim strLast As String = ""
        '
        Try
            With lstRecords
                strLast = gPrefs.ReadSetting(_tblName, "LastRecord", False)
                If (strLast.Length > 0) Then
                    If (.Items.Contains(strLast)) Then
                        .SelectedItem = strLast
                        ' Scrolls so the restored item is the top visible row.
                        .TopIndex = .SelectedIndex
                    End If
                End If
            End With
            ShowSelectedLogin()
        Catch ex As Exception
            gLogs.WriteToLog(ex, True, "")
        End Try
    End Sub
    '
    Private Sub SaveSettings()
        Dim strLast As String = ""
        '
        Try
            With lstRecords
                If (.SelectedIndex > -1) Then
                    strLast = .SelectedItem.ToString()
                    gPrefs.SaveSetting(_tblName, "LastRecord", strLast, False)
                End If
            End With
            gPrefs.SaveSetting(_tblName, "ActiveFilter", _dataFilter, False)
        Catch ex As Exception
            gLogs.WriteToLog(ex, True, "")
        End Try
    End Sub
    '
    '=============================================================================
    '   FUNCTION    : btnCopy_Click
    '   DESCRIPTION : This procedure handles the click event of the "Copy" button.
    '     It copies all current information to the Windows clipboard.
    '   PARAMETERS  : None
    '   RETURNS     : None
    '-----------------------------------------------------------------------------
    Private Sub btnCopy_Click(sender As System.Object, e As System.EventArgs) Handles btnCopy.Click
        Dim strText As String = ""
        '
        Try
            strText = CurrentInformation()
            ' Nothing is copied or shown when CurrentInformation returns an empty string, as it
            ' does when the table is missing or the conversion yields no text.
            If (strText.Length > 0) Then
                My.Computer.Clipboard.SetText(strText)
                Beep()
                dlgMessage.ShowMessage("All data is on the Windows Clipboard.", "Data Copied!", Me.Name)
            End If
        Catch ex As Exception
            gLogs.WriteToLog(ex, True, "")
        End Try
    End Sub

    '=============================================================================
    '   FUNCTION    : btnPrint_Click
    '   DESCRIPTION : This procedure handles the click event of the "Print" button.
    '     It shows the printing options menu (mnuPrint).
    '   PARAMETERS  : None
    '   RETURNS     : None
    '-----------------------------------------------------------------------------
    Private Sub btnPrint_Click(sender As Object, e As EventArgs) Handles btnPrint.Click
        ' The menu opens at the right edge of the button, level with its top.
        mnuPrint.Show(btnPrint, btnPrint.Width, 0)
    End Sub
    '
    Private Sub miReport_Click(sender As Object, e As EventArgs) Handles miReport.Click
        PrintReport()
    End Sub
    '
    Private Sub miLabels_Click(sender As Object, e As EventArgs) Handles miLabels.Click
        PrintLabels()
    End Sub

    '=============================================================================
    '   FUNCTION    : PrintLabels
    '   DESCRIPTION : This procedure print mailing labels, but on this screen it just
    '     prints the current record.
    ' 
    '   PARAMETERS  : None
    '   RETURNS     : None
    '-----------------------------------------------------------------------------
    Private Sub PrintLabels()
        Dim drw As DataRow = Nothing
        Dim intIdx As Integer = 0
        Dim strName As String = ""
        '
        Try
            With lstRecords
                If (.Items.Count > 0) Then
                    If (.SelectedIndex > -1) Then
                        strName = .SelectedItem.ToString()
                    ElseIf (.Items.Count > 0) Then
                        strName = .Items(0).ToString()
                    End If
                    If (strName.Length > 0) Then
                        intIdx = FindRecordByName(strName)
                        If (intIdx > -1) Then
                            drw = _dtTbl.Rows(intIdx)
                        End If
                    End If
                    If (drw IsNot Nothing) Then
                        ' The copy is filtered so that the label printer gets the listed rows
                        ' without changing the default view of _dtTbl.
                        Dim dt As DataTable = _dtTbl.Copy()
                        If (_dataFilter.Length > 0) Then
                            Dim dv As DataView = dt.DefaultView
                            dv.RowFilter = _dataFilter
                            dt = dv.ToTable()
                        End If
                        gPrintLabels.PrintLabelsFromForm(dt, drw, .Font, _fldNames, _fldTypes, _fldFormats, _tblName, _defLabelTemplate)
                        dt = Nothing
                    End If
                Else
                    dlgMessage.ShowMessage("There are NO records to print.", "No Items in List", Me.Name)
                    Exit Sub
                End If
            End With
        Catch ex As Exception
            gLogs.WriteToLog(ex, True, "")
        Finally
            drw = Nothing
        End Try
    End Sub

    '=============================================================================
    '   FUNCTION    : PrintReport
    '   DESCRIPTION : This procedure prints the current information as a text
    '     report in a fixed-width font.
    ' 
    '   PARAMETERS  : None
    '   RETURNS     : None
    '-----------------------------------------------------------------------------
    Private Sub PrintReport()
        Dim strText As String = ""
        Dim strPrinter As String = ""
        '
        Try
            strText = CurrentInformation()
            If (strText.Length > 0) Then
                Using fnt As Font = New Font("Courier New", 9, FontStyle.Regular)
                    gPrintText.PrintText(strText, fnt, False, "", strPrinter, 0, 0)
                End Using
            End If
        Catch ex As Exception
            gLogs.WriteToLog(ex, True, "")
        End Try
    End Sub

    '=============================================================================
    '   FUNCTION    : CurrentInformation
    '   DESCRIPTION : This function collects the information of all records and
    '     formats it into a string.  It uses the report header in the
    '     '_reportHeader' variable and puts a line of dashes, the same length as
    '     the header, over and under it.  It is used to copy the information to
    '     the Windows Clipboard, or to print the information on this screen.
    ' 
    '   PARAMETERS  : None
    '   RETURNS     : The formatted text.
    '-----------------------------------------------------------------------------
    Private Function CurrentInformation() As String
        Dim strRet As String = ""
        Dim strData As String = ""
        Dim strHdr As String = ""
        Dim strLine As String = ""
        Dim strReportHdr As String = _reportHeader
        '
        Try
            If (_dtTbl IsNot Nothing) Then
                ' Converts all rows of _dtTbl, not just the listed ones, sorted by _reportSort.
                ' The format list marks Link_Login_Password as pwd.
                strData = gUtils.ConvertDataToText(_dtTbl, _fldNames, _fldTypes, _fldFormats, 9.0!, 0, "", True, 0, True, _reportSort)
                If (strData.Length > 0) Then
                    ' The current header has 26 characters, so each dash line is 26 dashes. The
                    ' result is a dash line, the header, a dash line, a blank line, the data and a
                    ' closing line break.
                    strLine = StrDup(strReportHdr.Length, "-")
                    strData = strLine & vbCrLf & strReportHdr & vbCrLf & strLine & vbCrLf & vbCrLf & strData & vbCrLf
                End If
            End If
            strRet = strData
        Catch ex As Exception
            gLogs.WriteToLog(ex, True, "")
        End Try
        Return strRet
    End Function

    Private Sub btnExport_Click(sender As Object, e As EventArgs) Handles btnExport.Click
        ' The export runs only after the user confirms.
        If (dlgQuestion.ShowQuestion("This utility will export all records to a separate file. Do you want to continue?", "Start Export?", Me.Name)) Then
            ExportThisData()
        End If
    End Sub
    '
    Private Sub ExportThisData()
        Dim strName As String = ""
        Dim intRecs As Integer = 0
        Dim strMsg As String = ""
        '
        Try
            If (_dtTbl IsNot Nothing) Then
                Dim dt As DataTable = _dtTbl.Copy()
                With dt
                    For intCnt As Integer = 0 To .Rows.Count - 1
                        ' Nothing and DBNull values are both skipped, and empty strings are not
                        ' decrypted.
                        If (.Rows(intCnt).Item("Link_Login_Password") IsNot Nothing) Then
                            If (.Rows(intCnt).Item("Link_Login_Password") IsNot DBNull.Value) Then
                                Dim strPwd As String = .Rows(intCnt).Item("Link_Login_Password").ToString()
                                If (strPwd.Length > 0) Then
                                    .Rows(intCnt).BeginEdit()
                                    .Rows(intCnt).Item("Link_Login_Password") = gPrefs.UnencryptText(strPwd)
                                    .Rows(intCnt).EndEdit()
                                End If
                            End If
                        End If
                    Next
                End With
                intRecs = gExcel.ExportData(dt, strName, False, False, False, "")
                ' The message shows the count returned by ExportData and strName as it stands
                ' after the call.
                strMsg = FormatNumber(intRecs, 0) & " Record(s) exported to " & strName & "."
                dt = Nothing
            Else
                strMsg = "There is currently no data to export."
            End If
            dlgMessage.ShowMessage(strMsg, "Export Data", Me.Name)
        Catch ex As Exception
            gLogs.WriteToLog(ex, True, "")
        End Try
    End Sub

    '=============================================================================
    '   FUNCTION    : btnAdd_Click
    '   DESCRIPTION : This procedure handles the click event of the "Add" button.
    '     It does a quick initialization of the "Add" flag and then call the actual
    '     processing function to collect information and add a new record.
    '   PARAMETERS  : None
    '   RETURNS     : None
    '-----------------------------------------------------------------------------
    Private Sub btnAdd_Click(sender As Object, e As EventArgs) Handles btnAdd.Click
        ' The six flags are, in order, new, edit, delete, open, copy URL and copy password. Each
        ' handler sets exactly one of them.
        AddEditRow(True, False, False, False, False, False)
    End Sub

    '=============================================================================
    '   FUNCTION    : btnEdit_Click
    '   DESCRIPTION : This procedure handles the click event of the "Edit" button.
    '     It does a quick initialization of the "Edit" flag and then call the actual
    '     processing function to collect information and edit the current record.
    '   PARAMETERS  : None
    '   RETURNS     : None
    '-----------------------------------------------------------------------------
    Private Sub btnEdit_Click(sender As Object, e As EventArgs) Handles btnEdit.Click
        AddEditRow(False, True, False, False, False, False)
    End Sub

    '=============================================================================
    '   FUNCTION    : btnDelete_Click
    '   DESCRIPTION : This procedure handles the click event of the "Delete" button.
    '   PARAMETERS  : None
    '   RETURNS     : None
    '-----------------------------------------------------------------------------
    Private Sub btnDelete_Click(sender As Object, e As EventArgs) Handles btnDelete.Click
        AddEditRow(False, False, True, False, False, False)
    End Sub
    '
    Private Sub lstRecords_DoubleClick(sender As Object, e As EventArgs) Handles lstRecords.DoubleClick
        ' A double-click opens the link; it does not open the editor.
        AddEditRow(False, False, False, True, False, False)
    End Sub
    '
    Private Sub btnCopyPwd_Click(sender As Object, e As EventArgs) Handles btnCopyPwd.Click
        AddEditRow(False, False, False, False, False, True)
    End Sub
    '
    Private Sub btnCopyURL_Click(sender As Object, e As EventArgs) Handles btnCopyURL.Click
        AddEditRow(False, False, False, False, True, False)
    End Sub
    '
    Private Sub lstLinks_Click(sender As Object, e As EventArgs) Handles lstRecords.Click
        ' Refreshes the login label for the item just clicked.
        ShowSelectedLogin()
    End Sub
    '
    '=============================================================================
    '   FUNCTION    : AddEditRow
    '   DESCRIPTION : This procedure will add, edit or delete the current record,
    '     or open its link or copy its link or password to the clipboard.
    '     The AddEdit form is called, the current data is displayed, and the
    '     changes to the record are saved back to the current data record.
    '     This procedure also makes sure that the listbox is updated, plus the
    '     navigation list.
    '   PARAMETERS  : Flags that select the action to take.
    '   RETURNS     : None
    '-----------------------------------------------------------------------------
    Private Sub AddEditRow(ByVal isNewRecord As Boolean, ByVal isEditing As Boolean, ByVal isDeleting As Boolean, ByVal isOpening As Boolean, ByVal copyURLToClipboard As Boolean, ByVal copyPwdToClipboard As Boolean)
        Dim strName As String = ""
        Dim intIdx As Integer = -1
        Dim drw As DataRow = Nothing
        '
        Try
            If (_dtTbl IsNot Nothing) Then
                If (isNewRecord) Then
                    ' The new row is detached. It joins _dtTbl only after the edit form accepts it
                    ' and the database save succeeds, so cancelling leaves nothing behind.
                    drw = _dtTbl.NewRow()
                    drw.Item(_keyField) = gUtils.CreateUniqueID()
                    drw.Item(_activeField) = "Yes"
                Else
                    With lstRecords
                        If (.SelectedIndex > -1) Then
                            strName = .SelectedItem.ToString()
                            intIdx = FindRecordByName(strName)
                            If (intIdx > -1) Then
                                drw = _dtTbl.Rows(intIdx)
                            End If
                        End If
                    End With
                End If
                If (drw IsNot Nothing) Then
                    If (isDeleting) Then
                        ' Deletion needs a stored key; rows with an empty key are left alone.
                        Dim strKey As String = _dtTbl.Rows(intIdx).Item(_keyField).ToString
                        If (strKey.Length > 0) Then
                            If (dlgQuestion.ShowQuestion("Are you sure you want to delete this record?", "Delete?", Me.Name)) Then
                                Dim intRows As Integer = gData.BDFDeleteByQueryOrKey(_connString, _tblName, "", strKey, False)
                                ' The list, the table and _navList change only when the database
                                ' reports at least one removed row, so all three stay in step with
                                ' storage.
                                If (intRows > 0) Then
                                    lstRecords.Items.Remove(strName)
                                    ' Row.Delete can mark the row Deleted instead of removing it,
                                    ' so later lookups must skip that state, as FindRecordByName
                                    ' does.
                                    _dtTbl.Rows(intIdx).Delete()
                                    If (_navList.Contains(strName)) Then
                                        _navList.Remove(strName)
                                    End If
                                End If
                            End If
                        End If
                        Exit Sub
                    End If
                    If (isOpening Or copyPwdToClipboard Or copyURLToClipboard) Then
                        If (intIdx > -1) Then
                            Dim strURL As String = _dtTbl.Rows(intIdx).Item("Link_URL").ToString()
                            Dim strPwd As String = _dtTbl.Rows(intIdx).Item("Link_Login_Password").ToString()
                            Dim strLogin As String = _dtTbl.Rows(intIdx).Item("Link_Login_Name").ToString
                            If (strPwd.Length > 0) Then
                                ' Passwords are stored encrypted and are decrypted only here, just
                                ' before they go on the clipboard.
                                strPwd = gPrefs.UnencryptText(strPwd)
                            End If
                            ' Opening a site also puts the password on the clipboard for pasting.
                            ' Both paths record _lastPwd, which is what the timer and the closing
                            ' handler compare against. Only the Copy Pwd path beeps.
                            If (isOpening Or copyPwdToClipboard) Then
                                If (strPwd.Length > 0) Then
                                    ' Starts the 30 second check that clears the clipboard while
                                    ' it still holds this password.
                                    _myTimer.Enabled = True
                                    Clipboard.SetText(strPwd)
                                    _lastPwd = strPwd
                                    If (copyPwdToClipboard) Then
                                        Beep()
                                    End If
                                End If
                            End If
                            If (copyURLToClipboard) Then
                                If (strURL.Length > 0) Then
                                    Clipboard.SetText(strURL)
                                    Beep()
                                End If
                            End If
                            ' Text recognised as a website opens in the browser; anything else is
                            ' launched as a file path.
                            If ((strURL.Length > 0) And isOpening) Then
                                If (gUtils.TextIsWebsite(strURL)) Then
                                    gUtils.OpenWebSite(strURL)
                                Else
                                    gUtils.LaunchFile(strURL, 0, 3)
                                End If
                            End If
                        End If
                        Exit Sub
                    End If
                    ' The name before editing is kept so that a rename can be found and replaced
                    ' in _navList and lstRecords.
                    Dim oldName As String = drw.Item(_navField).ToString()
                    Dim checkList As List(Of String) = New List(Of String)

                    ' checkList is passed empty, and _navList goes to the edit form with the
                    ' current names.
                    If (_editForm.AddEditRecord(drw, _navList, checkList)) Then
                        Dim intID As Integer = gData.BDFSaveDataRow(drw, _connString, _tblName, _fldNames, _fldTypes)
                        ' Only a save result above -1 updates the table and the list.
                        If (intID > -1) Then
                            strName = drw.Item(_navField).ToString
                            If (isNewRecord) Then
                                _dtTbl.Rows.Add(drw)
                                lstRecords.Items.Add(strName)
                                _navList.Add(strName)
                            Else
                                Dim fldArry() As String = _fldNames.Split("|")
                                Dim fldCnt As Integer = 0
                                '
                                _dtTbl.Rows(intIdx).BeginEdit()
                                ' Copies every field named in _fldNames from drw into the stored
                                ' row. BeginEdit and EndEdit make the update a single change to
                                ' the row.
                                For fldCnt = 0 To fldArry.GetUpperBound(0)
                                    _dtTbl.Rows(intIdx).Item(fldArry(fldCnt)) = drw.Item(fldArry(fldCnt))
                                Next
                                If (isNewRecord) Then
                                    _dtTbl.Rows(intIdx).Item(_activeField) = "Yes"
                                End If
                                _dtTbl.Rows(intIdx).EndEdit()
                                fldArry = Nothing
                                '
                                If (oldName <> strName) Then
                                    For intCnt As Integer = 0 To _navList.Count - 1
                                        If (_navList.Item(intCnt) = oldName) Then
                                            _navList.Item(intCnt) = strName
                                            Exit For
                                        End If
                                    Next
                                    With lstRecords
                                        For intCnt As Integer = 0 To .Items.Count - 1
                                            If (.Items.Item(intCnt).ToString() = oldName) Then
                                                .Items.Item(intCnt) = strName
                                                Exit For
                                            End If
                                        Next
                                    End With
                                End If
                            End If
                            ' Assigning a new value to an item does not re-sort a sorted ListBox.
                            ' Sorting is switched off and on so the renamed or added name is in
                            ' its correct place before it is selected.
                            lstRecords.Sorted = False
                            lstRecords.Sorted = True
                            lstRecords.SelectedItem = strName
                            gUtils.ListboxEnsureVisible(lstRecords, lstRecords.SelectedIndex)
                        End If
                    End If
                    checkList = Nothing
                End If
            End If
        Catch ex As Exception
            gLogs.WriteToLog(ex, True, "")
        Finally
            ShowSelectedLogin()
        End Try
    End Sub

    '=============================================================================
    '   FUNCTION    : FindRecordByName
    '   DESCRIPTION : This function will find the given name within our list of
    '     names.  If the name does NOT exist, a value of -1 is returned.
    '   PARAMETERS  : linkName - Name to find.
    '   RETURNS     : intIdx - Index of found item.
    '-----------------------------------------------------------------------------
    Private Function FindRecordByName(ByVal linkName As String) As Integer
        Dim intIdx As Integer = -1
        Dim intCnt As Integer = 0
        '
        Try
            If (_dtTbl IsNot Nothing) Then
                For intCnt = 0 To _dtTbl.Rows.Count - 1
                    If (_dtTbl.Rows(intCnt).RowState <> DataRowState.Deleted AndAlso _dtTbl.Rows(intCnt).Item(_navField).ToString = linkName) Then
                        intIdx = intCnt
                        Exit For
                    End If
                Next
            End If
        Catch ex As Exception
            gLogs.WriteToLog(ex, True, "")
            intIdx = -1
        End Try
        Return intIdx
    End Function

    '=============================================================================
    '   FUNCTION    : Me_MouseDown
    '   DESCRIPTION : This procedure handles local events when the user clicks down
    '     on the mouse button.  This is used to move the form.
    '   PARAMETERS  : None
    '   RETURNS     : None
    '-----------------------------------------------------------------------------
    Private Sub Me_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles btnMove.MouseDown
        ' btnMove is the drag handle for the borderless form.
        FormMouseDown(sender, e)
    End Sub

    '=============================================================================
    '   FUNCTION    : Me_MouseUp
    '   DESCRIPTION : This procedure handles local events when the user releases
    '     the mouse button.  This is used to move the form.
    '   PARAMETERS  : None
    '   RETURNS     : None
    '-----------------------------------------------------------------------------
    Private Sub Me_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles btnMove.MouseUp
        FormMouseUp(sender, e)
    End Sub

    '=============================================================================
    '   FUNCTION    : Me_MouseMove
    '   DESCRIPTION : This procedure handles local events to move the screen.
    '   PARAMETERS  : None
    '   RETURNS     : None
    '-----------------------------------------------------------------------------
    Private Sub Me_MouseMove(ByVal sender As Object, ByVal e As MouseEventArgs) Handles btnMove.MouseMove
        FormMouseMove(sender, e)
    End Sub
    ''' <summary>
    ''' A left press starts the drag and records the pointer position inside btnMove.
    ''' </summary>
    Friend Sub FormMouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        On Error Resume Next
        '
        If (e.Button = MouseButtons.Left) Then
            _blnMoving = True
            _mouseX = e.X
            _mouseY = e.Y
        End If
    End Sub
    Friend Sub FormMouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        On Error Resume Next
        '
        If (e.Button = MouseButtons.Left) Then
            _blnMoving = Not _blnMoving
        End If
    End Sub
    ''' <summary>
    ''' Moves the form by how far the pointer has travelled from the press point. Pressed at X = 10
    ''' and now at X = 25, the form shifts 15 pixels right. Because btnMove moves with the form, the
    ''' press point stays under the pointer.
    ''' </summary>
    Friend Sub FormMouseMove(ByVal sender As Object, ByVal e As MouseEventArgs)
        On Error Resume Next
        '
        If (_blnMoving) Then
            Dim pntLoc As Point = New Point
            '
            pntLoc.X = Me.Location.X + (e.X - _mouseX)
            pntLoc.Y = Me.Location.Y + (e.Y - _mouseY)
            Me.Location = pntLoc
        End If
    End Sub
    ''' <summary>
    ''' Reloads from the database with the new filter, but only after loading has finished. The
    ''' filter is saved on close and read again by OpenPage.
    ''' </summary>
    Private Sub chkActive_CheckedChanged(sender As Object, e As EventArgs) Handles chkActive.CheckedChanged
        If (_isLoaded) Then
            _dataFilter = ""
            If (chkActive.Checked) Then
                _dataFilter = "IsActive = 'Yes'"
            End If
            InitializeFormData()
        End If
    End Sub
    ''' <summary>
    ''' Runs every 30 seconds while enabled. If the clipboard still holds the copied password, it is
    ''' cleared, the timer stops and _lastPwd is emptied. If the user has copied other text, the
    ''' clipboard is kept and the timer keeps running.
    ''' </summary>
    Private Sub _myTimer_Tick(sender As Object, e As EventArgs) Handles _myTimer.Tick
        On Error Resume Next
        Dim strTmp As String = ""
        '
        _myTimer.Enabled = True
        strTmp = Clipboard.GetText()
        If (strTmp.Length > 0) Then
            If (strTmp = _lastPwd) Then
                Clipboard.Clear()
                _myTimer.Enabled = False
                _lastPwd = ""
            End If
        End If
    End Sub
    '
    Private Sub ShowSelectedLogin()
        Dim strLogin As String = ""
        Dim strName As String = ""
        Dim intIdx As Integer = 0
        '
        Try
            With lstRecords
                If (.SelectedIndex > -1) Then
                    strName = .SelectedItem.ToString()
                    intIdx = FindRecordByName(strName)
                    If (intIdx > -1) Then
                        strLogin = _dtTbl.Rows(intIdx).Item("Link_Login_Name").ToString
                    End If
                End If
            End With
            If (strLogin.Length = 0) Then
                strLogin = "No Login"
            End If
            lblLogin.Text = strLogin
        Catch ex As Exception
            gLogs.WriteToLog(ex, True, "")
        End Try
    End Sub

End Class
