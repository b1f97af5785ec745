' Keeps named folder-sync projects as rows in a database table and copies files between each
' project's linked folder pairs. ShowBackupUtils checks the table, loads project names into the
' Project_Name combo box and restores the last project. ShowSelectedProject unpacks a row into the
' three option check boxes and the lstSync checked list, and AddEditRow packs them back and saves
' through gData. The _isChanged flag is set by every edit handler and cleared after loads and
' saves; it drives the Save button and the save prompt shown on project switch and close.
' RunSyncFolders validates the checked pairs, then calls SyncFolderToFolder once per chosen
' direction, which walks the source tree through ReadAllSubFolders and copies new or newer files.
Imports System
Imports System.Data
Imports System.IO

''' <summary>
''' Borderless form, opened through ShowBackupUtils so its data is set up before it shows, and
''' dragged by btnMove.
''' </summary>
Friend Class dlgBackup

#Region "Variable Declaration"
    Private _myAppName As String = My.Application.Info.AssemblyName
    ''' <summary>
    ''' Stays False until ShowBackupUtils has filled the form, so the mouse-wheel guard leaves the
    ''' combo box alone during setup.
    ''' </summary>
    Private _isLoaded As Boolean = False
    Private _isRunning As Boolean = False
    Private _isClosing As Boolean = False

    ''' <summary>
    ''' Settings section under which the last opened project name is stored and read through gPrefs.
    ''' </summary>
    Private _section As String = "Backup-Sync"
    ''' <summary>
    ''' Joins the link lines inside Mapping_Info. ShowSelectedProject turns each occurrence into a
    ''' pipe before splitting, so a stored value 'A &lt;&lt;--&gt;&gt;  B###^$^###X=C
    ''' &lt;&lt;--&gt;&gt;  D' loads as two lines, the second one checked.
    ''' </summary>
    Private _lineDelim As String = "###^$^###"

    ''' <summary>
    ''' In-memory copy of the project table. Every lookup, duplicate check and edit works on these
    ''' rows, and saves write single rows back through gData.
    ''' </summary>
    Private _dtTbl As DataTable = Nothing
    Private _connString As String = ""

    ''' <summary>
    ''' The pipe lists below run in parallel: the n-th name pairs with the n-th type, six columns in
    ''' all. Mapping_Info is TEXT because it holds the whole joined link list.
    ''' </summary>
    Private _tblName As String = gApp.TBL_BACKUP
    Private _fldNames As String = "KeyID|Project_Name|Source_to_Target|Target_to_Source|Copy_New_Files|Mapping_Info"
    Private _fldTypes As String = "VARCHAR|VARCHAR|VARCHAR|VARCHAR|VARCHAR|TEXT"
    Private _fldFormats As String = "|||||"

    Private Const _delimPipe As String = "|"
    ''' <summary>
    ''' Separator between the two folders of a link line. ReadFolderNamesFromItem splits on it, and
    ''' the lines built in this form place it with extra spaces on both sides.
    ''' </summary>
    Private Const _syncTag As String = " <<-->> "

    ''' <summary>
    ''' True once the user edits the options or links of the shown project. It is cleared after a
    ''' load, a save, a rename or a declined save prompt.
    ''' </summary>
    Private _isChanged As Boolean = False
    Private _syncRan As Boolean = False
    ''' <summary>
    ''' Name of the project whose data the controls show. CheckChangedProject saves pending edits
    ''' under this name even after the combo box text has moved on.
    ''' </summary>
    Private _lastProject As String = ""

    ''' <summary>
    ''' Copies of the two direction boxes, updated only by their CheckedChanged handlers.
    ''' RunSyncFolders reads these fields, not the boxes.
    ''' </summary>
    Private _syncSrcToTarget As Boolean = False
    Private _syncTargetToSrc As Boolean = False

#End Region

#Region "Form Methods"
    ''' <summary>
    ''' Entry point. The form stays hidden until the table is validated and the controls are filled.
    ''' err starts non-empty and is cleared only when both the default database check and the table
    ''' validation pass; in any other case the message is shown and the form closes.
    ''' </summary>
    Friend Sub ShowBackupUtils()
        Dim err As String = "Unable to create or read the data storage folder; unknown error."

        Try
            Hide()

            If gApp.VerifyDefaultDatabase Then
                _connString = gData.CurrentConnectionString
                If gData.BDFValidateTable(_connString, _tblName, _fldNames, _fldTypes, True) Then err = ""
            End If

            If err.Length > 0 Then
                dlgMessage.ShowMessage(err, "Data Error", Me.Name)
                Me.Close()
                Exit Sub
            End If

            ' Background and transparency key share one colour, so any part of the borderless form
            ' not covered by a control is drawn see-through.
            DoubleBuffered = True
            StartPosition = FormStartPosition.Manual
            FormBorderStyle = Windows.Forms.FormBorderStyle.None
            BackColor = Color.FromArgb(190, 190, 190)
            TransparencyKey = Color.FromArgb(190, 190, 190)
            ShowInTaskbar = True

            ' Order matters: projects must be in the combo box before ReadSettings runs, because
            ' it restores the last project only if that name is present.
            ShowProgress("")
            InitializeProjects()
            ReadSettings()

            gUtils.LocateMe(Me, False, "", False, False)

            ' Set before Show so the wheel guard is active as soon as the user can interact with
            ' the form.
            _isLoaded = True

            Show()
            BringToFront()
            ' With a single monitor, the form is moved onto the primary screen whenever gUtils
            ' reports that it sits elsewhere.
            If Screen.AllScreens.Count = 1 Then If Not gUtils.AmIOnThePrimaryScreen(Me) Then gUtils.MoveToPrimaryScreen(Nothing, Me)

        Catch ex As Exception
            gLogs.WriteToLog(ex, True, "")
        End Try
    End Sub

    ''' <summary>
    ''' Loads the table and lists each distinct non-empty project name. The combo box is sorted, so
    ''' the blank entry sorts to index 0; the delete code relies on index 1 being the first real
    ''' project.
    ''' </summary>
    Private Sub InitializeProjects()
        Dim fieldNames() As String = _fldNames.Split(_delimPipe)
        Dim i As Integer = 0

        Try
            With Project_Name
                .Items.Clear()
                .Sorted = True
                .Items.Add("") ' used as a signal that no item is selected
            End With

            ' get data table
            _dtTbl = gData.BDFReadData(_connString, _tblName, _fldNames, _fldTypes, False, "", "")

            ' When reading returns Nothing, an empty table with the same columns is built, so
            ' later code can add rows to _dtTbl without a null check.
            If _dtTbl IsNot Nothing Then
                With _dtTbl
                    For i = 0 To .Rows.Count - 1
                        Dim projectName As String = .Rows(i)("Project_Name").ToString

                        If projectName.Length > 0 Then
                            ' A name repeated across rows appears once in the list, and
                            ' FindRecordByName then reaches only the first of those rows.
                            If Not Project_Name.Items.Contains(projectName) Then Project_Name.Items.Add(projectName)
                        End If
                    Next
                End With
            Else
                _dtTbl = gData.CreateEmptyTable(_fldNames, _fldTypes, _tblName, False)
            End If

        Catch ex As Exception
            gLogs.WriteToLog(ex, True, "")
        End Try
    End Sub

    ''' <summary>
    ''' Restores the project shown last time. A saved name that is no longer in the list becomes
    ''' blank, and ShowSelectedProject then clears lstSync.
    ''' </summary>
    Private Sub ReadSettings()
        On Error Resume Next
        Dim value As String = ""

        ' Get Project name from last opening
        value = gPrefs.ReadSetting(_section, "LastSyncProject", False)
        If value.Length > 0 Then
            If Not Project_Name.Items.Contains(value) Then
                value = ""
            End If
        End If

        _lastProject = value
        Project_Name.Text = _lastProject
        ShowSelectedProject()
    End Sub

    ''' <summary>
    ''' Saves any edits still pending without asking, then stores the last project name. An empty
    ''' name leaves the previously saved setting untouched.
    ''' </summary>
    Private Sub SaveSettings()
        On Error Resume Next
        Dim value As String = ""

        If _isChanged Then AddEditRow(False, True, False)

        If _lastProject.Length > 0 Then
            gPrefs.SaveSetting(_section, "LastSyncProject", _lastProject, False)
        End If
    End Sub

    Private Sub ShowProgress(ByVal message As String)
        ' Errors from the progress display are ignored, so a status update never interrupts a load
        ' or a sync.
        On Error Resume Next

        gUtils.ShowProgressBar(message)
    End Sub

    ''' <summary>
    ''' Without this guard, a wheel turn would change Project_Name.Text without raising
    ''' DropDownClosed, so neither the save prompt nor ShowSelectedProject would run. While the list
    ''' is dropped down, the wheel works normally.
    ''' </summary>
    Private Sub ComboBoxPreventScroll(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles Project_Name.MouseWheel
        On Error Resume Next

        If _isLoaded Then
            Dim cb As System.Windows.Forms.ComboBox = CType(sender, System.Windows.Forms.ComboBox)

            If Not cb.DroppedDown Then
                ' WinForms passes HandledMouseEventArgs for wheel events; setting Handled stops
                ' the combo box from changing its selection.
                CType(e, System.Windows.Forms.HandledMouseEventArgs).Handled = True
            End If
        End If
    End Sub

    Private Sub picMinimize_Click(sender As System.Object, e As System.EventArgs) Handles picMinimize.Click
        Me.WindowState = FormWindowState.Minimized
    End Sub

    Private Sub picHelp_Click(sender As Object, e As EventArgs) Handles picHelp.Click
        On Error Resume Next

        gApp.ShowHelpTopic(Me.Name)
    End Sub

    Private Sub btnClose_Click(sender As System.Object, e As System.EventArgs) Handles btnClose.Click
        On Error Resume Next

        Me.Close()
    End Sub

    ''' <summary>
    ''' Closing order: save the window position, offer to save edits, then either cancel the close
    ''' or store settings. The close is cancelled when btnClose is disabled, which RunSyncFolders
    ''' does while copying.
    ''' </summary>
    Private Sub fMain_Closing(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles Me.Closing
        On Error Resume Next
        _isClosing = True

        gUtils.LocateMeSave(Me, "")

        CheckChangedProject()

        If btnClose.Enabled = False Then
            e.Cancel = True
        Else
            SaveSettings()
        End If
    End Sub

    ''' <summary>
    ''' Prompts only when edits are pending and a project is loaded. AddEditRow saves whichever
    ''' project Project_Name.Text names, so the text is switched to _lastProject for the save and
    ''' restored afterwards. When called from DropDownClosed, the text already holds the newly
    ''' picked project. Declining clears _isChanged, so the edits are not saved.
    ''' </summary>
    Private Sub CheckChangedProject()
        Try
            If _isChanged And _lastProject.Length > 0 Then
                If dlgQuestion.ShowQuestion("Do you want to save the changes to '" & _lastProject & "'?", "Save Sync Project Changes?", Me.Name) Then
                    Dim s As String = Project_Name.Text

                    Project_Name.Text = _lastProject
                    AddEditRow(False, True, False)
                    Project_Name.Text = s
                Else
                    _isChanged = False
                End If
            End If
        Catch ex As Exception
            gLogs.WriteToLog(ex, True, "")
        End Try
    End Sub

    ''' <summary>
    ''' Each of these three buttons picks one AddEditRow mode by setting exactly one of its flags.
    ''' </summary>
    Private Sub btnNew_Click(sender As System.Object, e As System.EventArgs) Handles btnNew.Click
        AddEditRow(True, False, False)
    End Sub

    Private Sub btnSave_Click(sender As System.Object, e As System.EventArgs) Handles btnSave.Click
        AddEditRow(False, True, False)
    End Sub

    Private Sub btnDelete_Click(sender As System.Object, e As System.EventArgs) Handles btnDelete.Click
        AddEditRow(False, False, True)
    End Sub

    ''' <summary>
    ''' Renames the shown project in its table row and in the database, then updates the matching
    ''' combo box entry in place. A case-only change such as 'proj' to 'Proj' skips the duplicate
    ''' check, which would otherwise match the project's own row. The combo box is updated only when
    ''' the save reports at least one row.
    ''' </summary>
    Private Sub btnRename_Click(sender As Object, e As EventArgs) Handles btnRename.Click
        Dim currentName As String = Project_Name.Text
        Dim i As Integer = 0

        Try
            If currentName.Length > 0 Then
                Dim newName As String = dlgInput.ShowInputBox("Enter A New Project Name", "Rename Project", Me.Name, currentName, "")

                If newName.Length > 0 Then
                    If newName <> currentName Then
                        If newName.ToLower = currentName.ToLower OrElse Not IsProjectDuplicate(newName, True) Then
                            Dim pos As Integer = FindRecordByName(currentName)

                            If pos > -1 Then
                                _dtTbl.Rows(pos).BeginEdit()
                                _dtTbl.Rows(pos).Item("Project_Name") = newName
                                _dtTbl.Rows(pos).EndEdit()

                                Dim recsSaved As Integer = gData.BDFSaveDataRow(_dtTbl.Rows(pos), _connString, _tblName, _fldNames, _fldTypes)

                                If recsSaved > 0 Then
                                    With Project_Name
                                        For i = 0 To .Items.Count - 1
                                            If .Items(i).ToString = currentName Then
                                                .Items(i) = newName
                                                .Text = newName

                                                Exit For
                                            End If
                                        Next
                                    End With

                                    _isChanged = False
                                End If
                            End If
                        End If
                    End If
                End If
            End If

        Catch ex As Exception
            gLogs.WriteToLog(ex, True, "")
        End Try
    End Sub

    ''' <summary>
    ''' Keeps asking until the name is unique or empty, and each retry pre-fills the rejected name
    ''' so the user can edit it. IsProjectDuplicate shows its own warning before each retry. An
    ''' exception ends the loop with an empty name, which AddEditRow treats as no new project.
    ''' </summary>
    Private Function CreateNewProject() As String
        Dim oldName As String = ""
        Dim newName As String = dlgInput.ShowInputBox("Enter A Unique Project Name", "Add A New Project", Me.Name, oldName, "")
        Dim i As Integer = 0

        Do
            Try
                If newName.Length > 0 Then
                    If IsProjectDuplicate(newName, True) Then
                        oldName = newName
                        newName = dlgInput.ShowInputBox("Enter A Unique Project Name", "Add A New Project", Me.Name, oldName, "")
                        Continue Do
                    End If
                End If

            Catch ex As Exception
                gLogs.WriteToLog(ex, True, "")
                newName = ""
            End Try

            ' Reached on a unique name, an empty name or after an exception; only the duplicate
            ' branch loops again, through Continue Do.
            Exit Do
        Loop

        Return newName
    End Function

    ''' <summary>
    ''' Case-insensitive match against the table rows, not the combo box, so 'Home' and 'HOME'
    ''' clash. Returns False when the table is missing or the scan throws.
    ''' </summary>
    Private Function IsProjectDuplicate(ByVal projectName As String, ByVal showMessage As Boolean) As Boolean
        Dim isDuplicate As Boolean = False

        Try
            If _dtTbl IsNot Nothing Then
                For i As Integer = 0 To _dtTbl.Rows.Count - 1
                    Dim existingName As String = _dtTbl.Rows(i)("Project_Name").ToString.ToLower

                    If existingName = projectName.ToLower Then
                        If showMessage Then dlgMessage.ShowMessage(projectName & " is already in the list... please enter a unique name for a this project.", "Duplicate!", Me.Name)

                        isDuplicate = True

                        Exit For
                    End If
                Next
            End If

        Catch ex As Exception
            gLogs.WriteToLog(ex, True, "")
        End Try

        Return isDuplicate
    End Function

    ''' <summary>
    ''' Shared worker for new, save and delete. New builds a detached row with a fresh KeyID and a
    ''' unique name; the other modes find the row by the combo box text. Delete removes the database
    ''' record first, then the table row and the list entry. Save packs the check boxes as
    ''' 'Yes'/'No' and the link lines into Mapping_Info, then writes the row through gData. A new
    ''' row joins _dtTbl and the combo box only after the save returns zero or more.
    ''' </summary>
    Private Sub AddEditRow(ByVal isNewRecord As Boolean, ByVal isSaving As Boolean, ByVal isDeleting As Boolean)
        Dim projectName As String = ""
        Dim projectInfo As String = ""
        Dim rowIDx As Integer = -1
        Dim r As DataRow = Nothing

        Dim recsSaved As Integer = 0

        Dim i As Integer = 0

        Try
            If _dtTbl IsNot Nothing Then
                ' create a new record
                If isNewRecord Then
                    projectName = CreateNewProject()

                    If projectName.Length > 0 Then
                        r = _dtTbl.NewRow

                        r.Item("KeyID") = gUtils.CreateUniqueID
                        r.Item("Project_Name") = projectName

                        ' A new project starts with no links. Its three options take whatever the
                        ' check boxes show at that moment, since they are read below.
                        lstSync.Items.Clear()
                    End If
                Else
                    With Project_Name
                        If .Text.Length > 0 Then
                            projectName = .Text
                            rowIDx = FindRecordByName(projectName)

                            If rowIDx > -1 Then
                                r = _dtTbl.Rows(rowIDx)
                            End If
                        End If
                    End With
                End If

                If r IsNot Nothing Then
                    If isDeleting Then
                        ' rowIDx is set here because btnDelete calls with isNewRecord False, so
                        ' the row came from the lookup branch.
                        Dim recKey As String = _dtTbl.Rows(rowIDx).Item("KeyID").ToString

                        If recKey.Length > 0 Then
                            If dlgQuestion.ShowQuestion("Are you sure you want to delete this record?", "Delete?", Me.Name) Then
                                ' The database delete comes first. The table row, combo entry and
                                ' links are removed only when at least one record was deleted.
                                Dim recsDeleted As Integer = gData.BDFDeleteByQueryOrKey(_connString, _tblName, "", recKey, False)

                                If recsDeleted > 0 Then
                                    Project_Name.Items.Remove(projectName)
                                    lstSync.Items.Clear()

                                    _dtTbl.Rows.RemoveAt(rowIDx)

                                    ' Index 0 is the blank entry, so index 1 is the first
                                    ' remaining project in sorted order. When only the blank entry
                                    ' is left, no project is loaded.
                                    If Project_Name.Items.Count > 1 Then
                                        projectName = Project_Name.Items(1).ToString

                                        _isChanged = False
                                        _lastProject = projectName

                                        Project_Name.Text = projectName
                                        ShowSelectedProject()
                                    End If
                                End If
                            End If
                        End If

                        ' A delete never falls through to the save below, whatever the answer to
                        ' the prompt.
                        Exit Sub
                    End If

                    ' Only a row already in the table gets BeginEdit/EndEdit; a detached new row
                    ' is written directly.
                    If Not isNewRecord Then r.BeginEdit()

                    projectInfo = "No"
                    If Source_to_Target.Checked Then projectInfo = "Yes"
                    r.Item("Source_to_Target") = projectInfo

                    projectInfo = "No"
                    If Target_to_Source.Checked Then projectInfo = "Yes"
                    r.Item("Target_to_Source") = projectInfo

                    projectInfo = "No"
                    If Copy_New_Files.Checked Then projectInfo = "Yes"
                    r.Item("Copy_New_Files") = projectInfo

                    ' Link lines are joined with _lineDelim, and checked lines get an 'X=' prefix.
                    ' For example, two links with the first checked give 'X=line1###^$^###line2'.
                    projectInfo = ""

                    With lstSync
                        If .Items.Count > 0 Then
                            For i = 0 To .Items.Count - 1
                                Dim item As String = .Items(i).ToString

                                ' Check state is looked up by text, so two identical lines share
                                ' one state.
                                If .CheckedItems.Contains(item) Then item = "X=" & item

                                If projectInfo.Length > 0 Then
                                    projectInfo = projectInfo & _lineDelim & item
                                Else
                                    projectInfo = item
                                End If
                            Next
                        End If
                    End With

                    r.Item("Mapping_Info") = projectInfo

                    If Not isNewRecord Then r.EndEdit()

                    ' save the record
                    recsSaved = gData.BDFSaveDataRow(r, _connString, _tblName, _fldNames, _fldTypes)

                    ' Zero rows saved still counts as success here; only a negative count leaves
                    ' the form state unchanged.
                    If recsSaved > -1 Then
                        projectName = r.Item("Project_Name").ToString
                        KeyID.Text = r.Item("KeyID").ToString

                        If isNewRecord Then
                            _dtTbl.Rows.Add(r)

                            Project_Name.Items.Add(projectName)
                        Else
                            ' Every column named in _fldNames is copied from r into the table row
                            ' at rowIDx.
                            Dim fieldNames() As String = _fldNames.Split(_delimPipe)
                            Dim fieldPos As Integer = 0

                            _dtTbl.Rows(rowIDx).BeginEdit()

                            For fieldPos = 0 To fieldNames.GetUpperBound(0)
                                _dtTbl.Rows(rowIDx).Item(fieldNames(fieldPos)) = r.Item(fieldNames(fieldPos))
                            Next

                            _dtTbl.Rows(rowIDx).EndEdit()
                        End If

                        ' After a successful save, the saved project becomes the current one, and
                        ' EnableSyncButtons disables Save because _isChanged is now False.
                        _isChanged = False
                        _lastProject = projectName

                        Project_Name.Text = projectName

                        EnableSyncButtons()
                    End If
                End If
            End If

        Catch ex As Exception
            gLogs.WriteToLog(ex, True, "")
        End Try
    End Sub

    ''' <summary>
    ''' Returns the index of the first row whose Project_Name matches exactly, case included.
    ''' Returns -1 when none matches, the table is missing or the scan throws. Callers index
    ''' _dtTbl.Rows with the result only after checking for -1.
    ''' </summary>
    Private Function FindRecordByName(ByVal projectName As String) As Integer
        Dim projPos As Integer = -1
        Dim index As Integer = 0

        Try
            If _dtTbl IsNot Nothing Then
                For index = 0 To _dtTbl.Rows.Count - 1
                    If _dtTbl.Rows(index).Item("Project_Name").ToString = projectName Then
                        projPos = index

                        Exit For
                    End If
                Next
            End If

        Catch ex As Exception
            gLogs.WriteToLog(ex, True, "")
            projPos = -1
        End Try

        Return projPos
    End Function

    ''' <summary>
    ''' Order matters: pending edits are saved under the old project before ShowSelectedProject
    ''' overwrites the controls with the newly chosen one.
    ''' </summary>
    Private Sub Project_Name_DropDownClosed(sender As Object, e As System.EventArgs) Handles Project_Name.DropDownClosed
        On Error Resume Next

        CheckChangedProject()

        ShowSelectedProject()
    End Sub

    ''' <summary>
    ''' Fills the controls from the row named by the combo box text. Link lines are split on
    ''' _lineDelim and trimmed; an 'X=' prefix is stripped and sets the check, and each line is
    ''' added once. The list is then re-aligned into columns. Setting the check boxes raises their
    ''' CheckedChanged handlers, which set _isChanged, so the flag is reset at the end to make a
    ''' fresh load count as unchanged.
    ''' </summary>
    Private Sub ShowSelectedProject()
        Dim r As DataRow = Nothing
        Dim projectName As String = ""
        Dim mappingInfo As String = ""
        Dim rowIDx As Integer = 0
        Dim Items() As String = Nothing
        Dim i As Integer = 0

        Try
            With Project_Name
                If .Text.Length > 0 Then
                    projectName = .Text

                    rowIDx = FindRecordByName(projectName)

                    If rowIDx > -1 Then
                        r = _dtTbl.Rows(rowIDx)
                    End If
                    If r IsNot Nothing Then
                        KeyID.Text = r.Item("KeyID").ToString

                        mappingInfo = r.Item("Source_to_Target").ToString
                        Source_to_Target.Checked = (mappingInfo = "Yes")

                        mappingInfo = r.Item("Target_to_Source").ToString
                        Target_to_Source.Checked = (mappingInfo = "Yes")

                        mappingInfo = r.Item("Copy_New_Files").ToString
                        Copy_New_Files.Checked = (mappingInfo = "Yes")

                        mappingInfo = r.Item("Mapping_Info").ToString

                        With lstSync
                            .Items.Clear()
                            ' Unsorted, so the stored order of links is kept; MoveItemUpOrDown and
                            ' the sync run both work by position.
                            .Sorted = False
                            .CheckOnClick = True

                            If mappingInfo.Length > 0 Then
                                mappingInfo = mappingInfo.Replace(_lineDelim, "|")

                                ' Windows paths cannot contain a pipe character, so splitting on
                                ' it after the swap does not cut a folder path.
                                Items = mappingInfo.Split("|")

                                For i = 0 To Items.GetUpperBound(0)
                                    Dim newItem As String = Items(i).Trim
                                    Dim itemToCheck As Boolean = False

                                    If newItem.StartsWith("X=") Then
                                        itemToCheck = True
                                        newItem = newItem.Substring(2)
                                    End If

                                    ' A line repeated in the stored text is added only the first
                                    ' time, with that copy's check state.
                                    If Not .Items.Contains(newItem) Then .Items.Add(newItem, itemToCheck)
                                Next

                                Items = Nothing
                            End If

                            SyncListSeparateColumns()

                            btnStart.Enabled = (.CheckedItems.Count > 0)
                        End With

                        _lastProject = projectName
                    End If
                Else
                    ' A blank selection clears the links but leaves the check boxes and KeyID as
                    ' they were.
                    lstSync.Items.Clear()
                End If
            End With

            _isChanged = False

            EnableSyncButtons()

        Catch ex As Exception
            gLogs.WriteToLog(ex, False, "")
        End Try
    End Sub

#End Region

#Region "Sync Direction"
    ''' <summary>
    ''' Keeps the direction flag read by RunSyncFolders in step with the box. Any change, including
    ''' one made by ShowSelectedProject, marks the project as edited until that method resets the
    ''' flag.
    ''' </summary>
    Private Sub chkSource_CheckedChanged(sender As Object, e As EventArgs) Handles Source_to_Target.CheckedChanged
        _syncSrcToTarget = Source_to_Target.Checked
        _isChanged = True
        EnableSyncButtons()
    End Sub

    Private Sub chkTarget_CheckedChanged(sender As Object, e As EventArgs) Handles Target_to_Source.CheckedChanged
        _syncTargetToSrc = Target_to_Source.Checked
        _isChanged = True
        EnableSyncButtons()
    End Sub

    ''' <summary>
    ''' SyncFolderToFolder reads Copy_New_Files directly, so only the edit flag needs updating here.
    ''' </summary>
    Private Sub Copy_New_Files_CheckedChanged(sender As Object, e As EventArgs) Handles Copy_New_Files.CheckedChanged
        _isChanged = True
        EnableSyncButtons()
    End Sub

#End Region

#Region "Top List"
    ''' <summary>
    ''' Any mouse release on the list counts as an edit, since with CheckOnClick a click may toggle
    ''' a check. A click that changes nothing still enables Save.
    ''' </summary>
    Private Sub lstSync_MouseUp(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles lstSync.MouseUp
        On Error Resume Next

        _isChanged = True
        EnableSyncButtons()
    End Sub

    Private Sub btnAllSync_Click(sender As System.Object, e As System.EventArgs) Handles btnAllSync.Click
        On Error Resume Next

        SelectItems(True)
        _isChanged = True
        EnableSyncButtons()
    End Sub

    Private Sub btnNoneSync_Click(sender As System.Object, e As System.EventArgs) Handles btnNoneSync.Click
        On Error Resume Next

        SelectItems(False)
        _isChanged = True
        EnableSyncButtons()
    End Sub

    ''' <summary>
    ''' Sets every link's check to the same value; callers then mark the project as edited.
    ''' </summary>
    Private Sub SelectItems(ByVal selectAll As Boolean)
        On Error Resume Next
        Dim i As Integer = 0

        With lstSync
            For i = 0 To .Items.Count - 1
                .SetItemChecked(i, selectAll)
            Next
        End With
    End Sub

    ''' <summary>
    ''' Reads the folders of the selected line. With no selection, the ByRef arguments keep what the
    ''' caller passed in.
    ''' </summary>
    Private Sub ReadFolderNamesFromItem(ByRef folder1 As String, ByRef folder2 As String)
        On Error Resume Next

        With lstSync
            If .SelectedIndex > -1 Then
                Dim item As String = .Items(.SelectedIndex).ToString

                ReadFolderNamesFromItem(folder1, folder2, item)
            End If
        End With
    End Sub

    ''' <summary>
    ''' Splits a link line at the first _syncTag. folder1 is the trimmed text before the tag;
    ''' folder2 starts one character past the tag's end and is then trimmed. This suits the lines
    ''' built here, which carry at least two spaces after the arrows. Both folders get a trailing
    ''' backslash, so 'C:\a  &lt;&lt;--&gt;&gt;  D:\b' gives 'C:\a\' and 'D:\b\'. A line without the
    ''' tag yields folder1 only.
    ''' </summary>
    Private Sub ReadFolderNamesFromItem(ByRef folder1 As String, ByRef folder2 As String, ByVal listItem As String)
        On Error Resume Next

        If listItem.Length > 0 Then
            If listItem.Contains(_syncTag) Then
                folder1 = listItem.Substring(0, listItem.IndexOf(_syncTag)).Trim
                folder2 = listItem.Substring(listItem.IndexOf(_syncTag) + _syncTag.Length + 1).Trim
            Else
                folder1 = listItem
                folder2 = ""
            End If

            If folder1.Length > 0 And Not folder1.EndsWith("\") Then folder1 = folder1 & "\"
            If folder2.Length > 0 And Not folder2.EndsWith("\") Then folder2 = folder2 & "\"
        End If
    End Sub

    ''' <summary>
    ''' Rebuilds every line so the arrows line up: each first folder is padded to the longest first
    ''' folder plus two. For example, first folders 'C:\a\' (5 chars) and 'C:\long\' (8) give a
    ''' width of 10, so 'C:\a\' gets five trailing spaces. Checks are captured by text before the
    ''' clear and re-applied by position. An empty list, or one whose first folders are all empty,
    ''' is left as it is.
    ''' </summary>
    Private Sub SyncListSeparateColumns()
        On Error Resume Next
        Dim maxLen As Integer = 0
        Dim folderList1 As New ArrayList
        Dim folderList2 As New ArrayList
        Dim folderCheck As New ArrayList
        Dim i As Integer = 0

        With lstSync
            For i = 0 To .Items.Count - 1
                Dim item As String = .Items(i).ToString
                Dim folder1 As String = ""
                Dim folder2 As String = ""

                ReadFolderNamesFromItem(folder1, folder2, item)

                If folder1.Length > maxLen Then maxLen = folder1.Length

                folderList1.Add(folder1)
                folderList2.Add(folder2)

                If .CheckedItems.Contains(item) Then
                    folderCheck.Add(True)
                Else
                    folderCheck.Add(False)
                End If
            Next

            If maxLen > 0 Then
                maxLen = maxLen + 2
                .Items.Clear()

                For i = 0 To folderList1.Count - 1
                    ' The separator written here has four spaces after the arrows, which the extra
                    ' skipped character and Trim in ReadFolderNamesFromItem absorb.
                    .Items.Add((folderList1(i).ToString.PadRight(maxLen, " ")) & " <<-->>    " & folderList2(i).ToString, folderCheck(i))

                Next
            End If
        End With

        folderList1.Clear()
        folderList2.Clear()
    End Sub

    ''' <summary>
    ''' Remove, Up, Down, Start and Delete follow whether any link exists; Save follows only
    ''' _isChanged.
    ''' </summary>
    Private Sub EnableSyncButtons()
        On Error Resume Next
        Dim itemExists As Boolean = (lstSync.Items.Count > 0)

        btnRemove.Enabled = itemExists
        btnUp.Enabled = itemExists
        btnDown.Enabled = itemExists
        btnStart.Enabled = itemExists
        btnSave.Enabled = _isChanged
        btnDelete.Enabled = itemExists
    End Sub

    ''' <summary>
    ''' A double-click edits the selected line in place through AddEditLinks.
    ''' </summary>
    Private Sub lstSync_DoubleClick(sender As Object, e As System.EventArgs) Handles lstSync.DoubleClick
        On Error Resume Next

        With lstSync
            If .SelectedIndex > -1 Then
                Dim idx As Integer = .SelectedIndex
                Dim item As String = .Items(idx).ToString

                AddEditLinks(item, idx)
            End If
        End With
    End Sub

    Private Sub btnAddLink_Click(sender As System.Object, e As System.EventArgs) Handles btnAdd.Click
        AddEditLinks("", -1)
    End Sub

    ''' <summary>
    ''' Opens the folder picker, pre-filled from an existing line or blank for a new link (index
    ''' -1). When the dialog returns True, the ByRef folders hold the chosen paths: an edited line
    ''' replaces its entry, and a new one is added checked. The list is then re-aligned and marked
    ''' as edited.
    ''' </summary>
    Private Sub AddEditLinks(ByVal currentItem As String, ByVal currentIdx As Integer)
        On Error Resume Next
        Dim folder1 As String = ""
        Dim folder2 As String = ""

        If currentItem.Length > 0 Then
            ReadFolderNamesFromItem(folder1, folder2, currentItem)
        End If

        If dlgFolders.ShowFolders(folder1, folder2, False, False) Then
            With lstSync
                ' The two-space separator here is temporary; SyncListSeparateColumns rewrites
                ' every line right after.
                Dim source As String = folder1 & "  <<-->>  " & folder2

                If currentIdx > -1 Then
                    .Items(currentIdx) = source
                Else
                    .Items.Add(source, True)
                End If

                SyncListSeparateColumns()

                btnStart.Enabled = (.CheckedItems.Count > 0)
            End With

            _isChanged = True
            EnableSyncButtons()
        End If
    End Sub

    ''' <summary>
    ''' Removal asks for confirmation, then Start is re-evaluated from the remaining checked links.
    ''' </summary>
    Private Sub btnRemove_Click(sender As System.Object, e As System.EventArgs) Handles btnRemove.Click
        With lstSync
            If .SelectedIndex > -1 Then
                If MsgBox("Do you want to remove the selected linked folders from the list?", MsgBoxStyle.YesNo, "Remove Folder Links?") = MsgBoxResult.Yes Then
                    .Items.RemoveAt(.SelectedIndex)

                    _isChanged = True
                End If
            End If

            btnStart.Enabled = (.CheckedItems.Count > 0)
        End With
    End Sub

#End Region

#Region "Bottom List"
    Private Sub btnStart_Click(sender As System.Object, e As System.EventArgs) Handles btnStart.Click
        RunSyncFolders()
    End Sub

    ''' <summary>
    ''' Runs each checked link once ValidateInput passes. For each link, copies made from the first
    ''' folder to the second count as target files, and copies made the other way count as source
    ''' files. A pass whose SyncFolderToFolder returns False adds nothing to the totals. btnClose
    ''' stays disabled throughout so the Closing handler cancels any close attempt, and Finally
    ''' re-enables it even after an error.
    ''' </summary>
    Private Sub RunSyncFolders()
        Dim targASyncIndex As New ArrayList
        Dim targBSyncIndex As New ArrayList

        Dim srcNewCount As Integer = 0
        Dim targNewCount As Integer = 0
        Dim srcUpdateCount As Integer = 0
        Dim targUpdateCount As Integer = 0

        Dim i As Integer = 0

        Me.Cursor = Cursors.WaitCursor
        btnClose.Enabled = False

        Try
            If ValidateInput() Then
                With lstSync
                    For i = 0 To .CheckedItems.Count - 1

                        ' Each folder list is rebuilt per link, so folders found for one pair
                        ' never carry into the next.
                        targASyncIndex.Clear()
                        targBSyncIndex.Clear()

                        Dim item As String = .CheckedItems(i).ToString
                        Dim folder1 As String = ""
                        Dim folder2 As String = ""

                        ReadFolderNamesFromItem(folder1, folder2, item)

                        ' A line missing either folder is skipped; ValidateInput has already
                        ' rejected such lines among the checked items.
                        If folder1.Length > 0 And folder2.Length > 0 Then
                            If _syncSrcToTarget Then
                                Dim srcUpdated As Integer = 0
                                Dim targUpdated As Integer = 0

                                ' The first ByRef counter of SyncFolderToFolder counts overwritten
                                ' files and the second counts new files, so here srcUpdated means
                                ' updated and targUpdated means new.
                                If SyncFolderToFolder(targASyncIndex, srcUpdated, targUpdated, folder1, folder2) Then
                                    targUpdateCount = targUpdateCount + srcUpdated
                                    targNewCount = targNewCount + targUpdated
                                End If
                            End If

                            If _syncTargetToSrc Then
                                Dim srcUpdated As Integer = 0
                                Dim targUpdated As Integer = 0

                                ' Reverse pass: folder2 is the source, so its new and updated
                                ' counts go to the source totals.
                                If SyncFolderToFolder(targBSyncIndex, srcUpdated, targUpdated, folder2, folder1) Then
                                    srcUpdateCount = srcUpdateCount + srcUpdated
                                    srcNewCount = srcNewCount + targUpdated
                                End If
                            End If
                        End If
                    Next
                End With

                Dim lf As String = Environment.NewLine
                Dim msg As String = "New Source Files = " & srcNewCount.ToString & lf &
                    "Updated Source Files = " & srcUpdateCount.ToString & lf &
                    "New Target Files = " & targNewCount.ToString & lf &
                    "Updated Target Files = " & targUpdateCount.ToString

                ShowProgress("")

                dlgMessage.ShowMessage(msg, "Synchronization Complete!", Me.Name)
            End If
        Catch ex As Exception
            gLogs.WriteToLog(ex, True, "")
        Finally
            Me.Cursor = Cursors.Default
            ShowProgress("")
            btnClose.Enabled = True

            targASyncIndex = Nothing
            targBSyncIndex = Nothing
        End Try
    End Sub


    ''' <summary>
    ''' One-way copy from srcRoot to targRoot. Every folder under srcRoot is listed first. Each file
    ''' is then mapped to the target by replacing srcRoot in its path with targRoot, and target
    ''' folders are created as needed. A missing target file is copied only when Copy_New_Files is
    ''' checked; an existing one is overwritten only when the source's last write time is later. Any
    ''' exception stops the pass and returns False, and counts already added stay in the ByRef
    ''' arguments.
    ''' </summary>
    Private Function SyncFolderToFolder(ByRef srcList As ArrayList, ByRef updateTargFile As Integer,
                                        ByRef newTargFile As Integer, ByVal srcRoot As String, ByVal targRoot As String) As Boolean
        Dim isSynced As Boolean = True
        Dim copyNewFile As Boolean = Copy_New_Files.Checked
        Dim projectExe As String = My.Application.Info.AssemblyName.ToLower
        Dim i As Integer = 0

        Try
            If ReadAllSubFolders(srcList, srcRoot, srcRoot) Then
                For i = 0 To srcList.Count - 1
                    ShowProgress("Checking " & srcRoot & " Files..." & (i + 1).ToString & "...")

                    Dim srcFiles() As String = Directory.GetFiles(srcList(i).ToString)

                    If srcFiles IsNot Nothing Then
                        ' For example, with srcRoot 'C:\a\' and targRoot 'D:\b\', 'C:\a\sub\'
                        ' becomes 'D:\b\sub\'. Every occurrence of srcRoot is replaced, not just
                        ' the leading one.
                        Dim targDir As String = srcList(i).replace(srcRoot, targRoot)

                        If Not Directory.Exists(targDir) Then Directory.CreateDirectory(targDir)

                        For j As Integer = 0 To srcFiles.GetUpperBound(0)
                            If srcFiles(j).Length > 0 Then
                                Dim fileExt As String   ' just the file extension
                                ' The running program's own executable is never copied; the full
                                ' paths are compared case-insensitively.
                                Dim exePath As String = My.Application.Info.DirectoryPath & "\" & My.Application.Info.AssemblyName & ".exe"

                                If srcFiles(j).ToLower <> exePath.ToLower Then
                                    fileExt = System.IO.Path.GetExtension(srcFiles(j))

                                    ' Files with the .vsidx extension are skipped in both copy
                                    ' cases.
                                    If fileExt.ToLower <> ".vsidx" Then
                                        Dim targFile As String = srcFiles(j).Replace(srcRoot, targRoot)

                                        If Not System.IO.File.Exists(targFile) And copyNewFile Then
                                            ' Repeats the copy until the target file is seen or
                                            ' one minute has passed since the first attempt. An
                                            ' exception from File.Copy leaves the loop and ends
                                            ' the whole pass through the Catch.
                                            Dim waitTilThis As Date = DateAdd(DateInterval.Minute, 1, Date.Now)

                                            Do
                                                System.IO.File.Copy(srcFiles(j), targFile)

                                                If System.IO.File.Exists(targFile) Or Date.Now > waitTilThis Then
                                                    Exit Do
                                                End If
                                            Loop

                                            newTargFile = newTargFile + 1
                                        ElseIf System.IO.File.Exists(targFile) Then
                                            Dim srcStamp As DateTime = System.IO.File.GetLastWriteTime(srcFiles(j))
                                            Dim targStamp As DateTime = System.IO.File.GetLastWriteTime(targFile)

                                            ' Only a strictly newer source overwrites; an equal or
                                            ' older timestamp leaves the target alone and is not
                                            ' counted.
                                            If srcStamp > targStamp Then
                                                Dim waitTilThis As Date = DateAdd(DateInterval.Minute, 1, Date.Now)

                                                Do
                                                    System.IO.File.Copy(srcFiles(j), targFile, True)

                                                    If System.IO.File.Exists(targFile) Or Date.Now > waitTilThis Then
                                                        Exit Do
                                                    End If
                                                Loop

                                                updateTargFile = updateTargFile + 1
                                            End If
                                        End If
                                    End If
                                End If
                            End If
                        Next

                        srcFiles = Nothing
                    End If
                Next
            End If

        Catch ex As Exception
            gLogs.WriteToLog(ex, True, "")
            isSynced = False
        End Try

        Return isSynced
    End Function

    ''' <summary>
    ''' Root folder named in the progress text while ReadAllSubFolders recurses. It carries over
    ''' between runs and is replaced when a new root does not start with it.
    ''' </summary>
    Private _parentDir As String


    ''' <summary>
    ''' Depth-first walk that adds startDirectory and every folder beneath it to dirList, each with
    ''' a trailing backslash. A folder whose subfolders cannot be listed is left out together with
    ''' everything below it. Returns False only when this level throws; a failure deeper down is
    ''' logged by the recursive call.
    ''' </summary>
    Private Function ReadAllSubFolders(ByRef dirList As ArrayList, ByVal startDirectory As String, ByVal parentDirectory As String) As Boolean
        Dim isRead As Boolean = True
        Dim i, j As Integer

        Try
            If _parentDir Is Nothing Then
                _parentDir = parentDirectory
            Else
                ' For example, with _parentDir 'C:\a\', a recursive call for 'C:\a\sub\' keeps it,
                ' while a new run rooted at 'D:\b\' replaces it.
                If Not parentDirectory.StartsWith(_parentDir) Then _parentDir = parentDirectory
            End If

            Dim newDir As String = CheckSeparator(startDirectory)

            If Not DirectoryIsCorrupt(newDir) Then
                If Directory.Exists(newDir) Then
                    ' On recursion, the parent has already added this folder, so the Contains
                    ' check keeps it from being listed twice.
                    If Not dirList.Contains(newDir) Then dirList.Add(newDir)

                    Dim subDirs() As String = Directory.GetDirectories(newDir)

                    For j = 0 To subDirs.GetUpperBound(0)
                        ShowProgress(_parentDir & ": Reading Folders..." & (j + 1).ToString & "...")

                        If Not dirList.Contains(subDirs(j).ToString) Then

                            subDirs(j) = CheckSeparator(subDirs(j))

                            dirList.Add(subDirs(j).ToString)

                            ' The parent passes _parentDir rather than the subfolder, so the
                            ' progress text keeps naming the root being synced.
                            ReadAllSubFolders(dirList, subDirs(j).ToString, _parentDir)
                        End If
                    Next
                End If
            End If

        Catch ex As Exception
            isRead = False
            gLogs.WriteToLog(ex, True, "")
        End Try

        Return isRead
    End Function
    ''' <summary>
    ''' Reports a folder as unreadable when listing its subfolders throws, for example on denied
    ''' access. A folder that does not exist is not counted as unreadable.
    ''' </summary>
    Private Function DirectoryIsCorrupt(ByVal dirPath As String) As Boolean
        Dim isCorrupt As Boolean = False

        Try
            If Directory.Exists(dirPath) Then
                Dim dirTemp() As String

                dirTemp = Directory.GetDirectories(dirPath)
                dirTemp = Nothing
            End If
        Catch ex As Exception
            isCorrupt = True
        End Try

        Return isCorrupt
    End Function

    ' Add a trailing backslash to the folder path if needed.
    Private Function CheckSeparator(ByVal dirPath As String) As String
        If Not dirPath.EndsWith("\") Then dirPath = dirPath & "\"

        Return dirPath
    End Function

    ''' <summary>
    ''' Every checked line must name two existing folders, and the first failure shows one message
    ''' and returns False. At least one sync direction must then be ticked. For example, a checked
    ''' line whose second folder was deleted stops at the second check, with that path in the
    ''' message. Unchecked lines are not examined.
    ''' </summary>
    Private Function ValidateInput() As Boolean
        Dim isValid As Boolean = False
        Dim message As String = ""
        Dim i As Integer = 0

        Try
            With lstSync
                For i = 0 To .CheckedItems.Count - 1
                    Dim item As String = .CheckedItems(i).ToString

                    If item.Length > 0 Then
                        Dim folder1 As String = ""
                        Dim folder2 As String = ""

                        ReadFolderNamesFromItem(folder1, folder2, item)

                        ' message is never reset, but every non-empty value returns at once, so it
                        ' is empty whenever the loop continues.
                        If folder1.Length > 0 Then
                            If Not Directory.Exists(folder1) Then
                                message = "The directory, '" & folder1 & "', is not a valid path."
                            End If
                        Else
                            message = "Please select a directory."
                        End If

                        If message.Length > 0 Then
                            dlgMessage.ShowMessage(message, "Invalid Entries", Me.Name)

                            Return isValid
                        End If

                        If folder2.Length > 0 Then
                            If Not Directory.Exists(folder2) Then
                                message = "The directory, '" & folder2 & "', is not a valid path."
                            End If
                        Else
                            message = "Please select a directory."
                        End If

                        If message.Length > 0 Then
                            dlgMessage.ShowMessage(message, "Invalid Entries", Me.Name)

                            Return isValid
                        End If
                    End If
                Next
            End With

            If Not Source_to_Target.Checked And Not Target_to_Source.Checked Then
                message = "Please choose either or both Sync directions."
                dlgMessage.ShowMessage(message, "No Direction Selected", Me.Name)
            Else
                isValid = True
            End If

        Catch ex As Exception
            gLogs.WriteToLog(ex, True, "")
            isValid = False
        End Try

        Return isValid
    End Function

    Private Sub btnUp_Click(sender As System.Object, e As System.EventArgs) Handles btnUp.Click
        MoveItemUpOrDown(True)
    End Sub

    Private Sub btnDown_Click(sender As System.Object, e As System.EventArgs) Handles btnDown.Click
        MoveItemUpOrDown(False)
    End Sub

    ''' <summary>
    ''' Swaps the selected line with its neighbour, carries both check states across, and moves the
    ''' selection with the line so repeated clicks keep moving it. The top line cannot move up and
    ''' the bottom line cannot move down. Order matters because it is saved into Mapping_Info and is
    ''' the order in which RunSyncFolders processes checked links.
    ''' </summary>
    Private Sub MoveItemUpOrDown(ByVal moveUp As Boolean)
        Dim curVal As String = ""
        Dim prevVal As String = ""

        Try
            With lstSync
                Dim idx As Integer = .SelectedIndex

                If moveUp Then
                    If idx > 0 Then
                        curVal = .Items(idx).ToString
                        prevVal = .Items(idx - 1).ToString
                        ' The check states are read before the swap: a list may keep a line's
                        ' check with its index or with its text.
                        Dim curChecked As Boolean = .GetItemChecked(idx)
                        Dim prevChecked As Boolean = .GetItemChecked(idx - 1)

                        .Items(idx) = prevVal
                        .Items(idx - 1) = curVal

                        .SetItemChecked(idx, prevChecked)
                        .SetItemChecked(idx - 1, curChecked)

                        .SelectedIndex = idx - 1
                    End If
                Else
                    If idx < .Items.Count - 1 Then
                        curVal = .Items(idx).ToString
                        prevVal = .Items(idx + 1).ToString
                        ' The check states are read before the swap: a list may keep a line's
                        ' check with its index or with its text.
                        Dim curChecked As Boolean = .GetItemChecked(idx)
                        Dim prevChecked As Boolean = .GetItemChecked(idx + 1)

                        .Items(idx) = prevVal
                        .Items(idx + 1) = curVal

                        .SetItemChecked(idx, prevChecked)
                        .SetItemChecked(idx + 1, curChecked)

                        .SelectedIndex = idx + 1
                    End If
                End If
            End With

        Catch ex As Exception
            gLogs.WriteToLog(ex, True, "")
        End Try
    End Sub

#End Region

#Region "Form Movement"
    ''' <summary>
    ''' Drag state for the borderless form; the stored coordinates are the press point within
    ''' btnMove.
    ''' </summary>
    Private _blnMoving As Boolean = False
    Private _mouseX As Integer
    Private _mouseY As Integer

    Private Sub Me_MouseDown(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles btnMove.MouseDown
        FormMouseDown(sender, e)
    End Sub

    ' Moves the form.
    Friend Overloads Sub FormMouseDown(sender As Object, e As System.Windows.Forms.MouseEventArgs)
        On Error Resume Next

        ' Only the left button starts a drag, and the press point is kept so the form moves by the
        ' distance the cursor travels.
        If e.Button = Windows.Forms.MouseButtons.Left Then
            _blnMoving = True
            _mouseX = e.X
            _mouseY = e.Y
        End If
    End Sub

    Private Sub Me_MouseUp(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles btnMove.MouseUp
        FormMouseUp(sender, e)
    End Sub

    ' MouseMove/Up events.
    Friend Overloads Sub FormMouseUp(sender As Object, e As System.Windows.Forms.MouseEventArgs)
        On Error Resume Next

        If e.Button = Windows.Forms.MouseButtons.Left Then
            _blnMoving = False
        End If
    End Sub

    Private Sub Me_MouseMove(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles btnMove.MouseMove
        FormMouseMove(sender, e)
    End Sub

    ''' <summary>
    ''' e.X and e.Y are relative to btnMove, which moves with the form, so the offset from the press
    ''' point is the step to apply. For example, a press at (10,5) with the pointer now at (30,8)
    ''' shifts the form 20 right and 3 down. After the move, the pointer is again at (10,5) on the
    ''' button.
    ''' </summary>
    Friend Overloads Sub FormMouseMove(sender As Object, e As System.Windows.Forms.MouseEventArgs)
        On Error Resume Next
        Dim curLoc As New System.Drawing.Point

        If _blnMoving Then
            curLoc.X = Me.Location.X + (e.X - _mouseX)
            curLoc.Y = Me.Location.Y + (e.Y - _mouseY)
            Me.Location = curLoc
        End If
    End Sub
#End Region

End Class
