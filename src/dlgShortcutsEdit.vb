' Edits one shortcut row in a borderless dialog. AddEditRecord loads the caller's row onto the
' form, copies it into the scratch row _thisRow and shows the form modally. When Close is pressed,
' ValidateInput writes the fields into _thisRow and checks them through gApp.ValidateInput, and
' the dialog returns OK only when no messages come back. Only then are the scratch values copied
' back to the caller's row. Picking a file or folder refreshes the path, status and name fields
' through ShowFileStatus, and dragging btnMove moves the window.
Imports System.Data
Imports System.ComponentModel
Partial Class dlgShortcutsEdit

    Private _isLoaded As Boolean = False
    Private _myAppName As String = My.Application.Info.AssemblyName
    ''' <summary>
    ''' Copy of the navigation list passed to AddEditRecord.
    ''' </summary>
    Private _navList As String() = Nothing
    ''' <summary>
    ''' True when the loaded row has an empty File_Path; this chooses the "Add" or "Edit" caption.
    ''' </summary>
    Private _isNewRecord As Boolean = False
    ''' <summary>
    ''' Scratch row from the caller's table, made by NewRow and never added to it. Form edits land
    ''' here, so Cancel leaves the caller's row untouched.
    ''' </summary>
    Private _thisRow As DataRow = Nothing

    ''' <summary>
    ''' Drag state: set while the left button is held on btnMove, with the press point in button
    ''' coordinates.
    ''' </summary>
    Private _blnMoving As Boolean = False
    Private _mouseX As Integer
    Private _mouseY As Integer

    ''' <summary>
    ''' Returns True only when the dialog closes with OK after validation. In that case dRow
    ''' receives the edited values; otherwise it keeps its original values.
    ''' </summary>
    Friend Function AddEditRecord(ByRef dRow As DataRow, navList As List(Of String), catList As List(Of String)) As Boolean
        Dim result As Boolean = False
        Dim _processName As String = ""
        Dim _retries As Integer = 0

        Try
            Me.Hide()

            ' --- Specify Window Style ---
            Me.DoubleBuffered = True
            Me.StartPosition = FormStartPosition.Manual
            Me.FormBorderStyle = Windows.Forms.FormBorderStyle.None
            Me.BackColor = Color.FromArgb(190, 190, 190)
            ' Using the back colour as the transparency key makes the form's uncovered background
            ' transparent.
            Me.TransparencyKey = Color.FromArgb(190, 190, 190)
            Me.ShowInTaskbar = True
            LocateMe(Me, False, "", False, False)

            ' -- Set up the Lookup Lists
            ReDim _navList(navList.Count - 1)
            ' _navList was sized with an upper bound of Count - 1, so three items fill indices 0
            ' to 2 in order.
            navList.CopyTo(_navList)
            ' Only single-line text boxes placed directly in pnlFlds get the Enter handler;
            ' multiline boxes keep Enter for new lines.
            For Each ctrl As Object In Me.pnlFlds.Controls
                If (TypeOf ctrl Is TextBox) Then
                    Dim txt As TextBox = CType(ctrl, TextBox)
                    If txt.Multiline = False Then
                        AddHandler txt.KeyPress, AddressOf Control_KeyPress
                    End If
                End If
            Next

            ' -- Set Form Data
            If Not dRow Is Nothing Then
                ShowRowOnForm(dRow)
            End If
            ' A row from the same table has the same columns, so the ItemArray copy lines up field
            ' for field.
            _thisRow = dRow.Table.NewRow()
            _thisRow.ItemArray = dRow.ItemArray

            _isLoaded = True
            ' Blocks until a button sets DialogResult: OK after validation passes, or Cancel.
            If Me.ShowDialog() = DialogResult.OK Then
                dRow.ItemArray = _thisRow.ItemArray
                result = True
            End If

        Catch ex As Exception
            ' Any exception is logged, and the function returns False.
            WriteToLog(ex, True, "")

        End Try


        Return result
    End Function

    Private Sub Control_KeyPress(sender As Object, e As Windows.Forms.KeyPressEventArgs)
        On Error Resume Next
        ' Swallows Enter and moves focus forward to the next tab stop in the same parent, wrapping
        ' at the end.
        If Asc(e.KeyChar) = 13 Or Asc(e.KeyChar) = Keys.Enter Then
            e.Handled = True
            sender.Parent.SelectNextControl(sender, True, True, False, True)
        End If
    End Sub

    Private Sub fMain_Closing(sender As Object, e As CancelEventArgs) Handles Me.Closing
        On Error Resume Next
        ' Saves the window position as the dialog closes, pairing with LocateMe in AddEditRecord.
        LocateMeSave(Me, "")
    End Sub
    Private Sub btnCancel_Click(sender As Object, e As EventArgs) Handles btnCancel.Click
        On Error Resume Next
        Me.DialogResult = DialogResult.Cancel
    End Sub
    Private Sub btnClose_Click(sender As Object, e As EventArgs) Handles btnClose.Click
        ' On failed validation DialogResult stays unset, so the dialog remains open for
        ' correction.
        If ValidateInput() Then
            Me.DialogResult = DialogResult.OK
        End If
    End Sub
    Private Sub picHelp_Click(sender As Object, e As EventArgs) Handles picHelp.Click
        On Error Resume Next
        ShowHelpTopic(Me.Name)
    End Sub
    Private Sub btnFile_Click(sender As Object, e As EventArgs) Handles btnFile.Click
        SelectFileOrFolder(True)
    End Sub
    Private Sub btnFolder_Click(sender As Object, e As EventArgs) Handles btnFolder.Click
        SelectFileOrFolder(False)
    End Sub
    Private Sub SelectFileOrFolder(selectFile As Boolean)
        Dim filePath As String = File_Path.Text
        Dim newPath As String = ""
        Try
            If selectFile Then
                newPath = ShowOpenDialog("Select A File", "*.*", filePath, False)
            Else
                newPath = ShowOpenFolder("Select A Folder", filePath)
            End If
            ' An empty result means nothing was picked, and the field is left as it was.
            If newPath.Length > 0 Then
                File_Path.Text = newPath
                ShowFileStatus(True)
            End If
        Catch ex As Exception
            WriteToLog(ex, True, "")

        End Try
    End Sub
    ''' <summary>
    ''' A path ending in a backslash is treated as a folder, and any other path as a file. The
    ''' existence check sets the status label and colour, and "Yes"/"No" in File_Status and
    ''' Is_Folder. With an empty path nothing on the form changes.
    ''' </summary>
    Private Sub ShowFileStatus(Optional updateFileName As Boolean = True)
        Dim filePath As String = File_Path.Text
        Dim _status As String = "No File or Folder Selected"
        Dim _color As Color = Color.MediumBlue
        Dim _existsYN As String = "No"
        Dim _isFolderYn As String = "No"

        Try
            If filePath.Length > 0 Then
                If filePath.EndsWith("\") Then
                    _isFolderYn = "Yes"
                    If IO.Directory.Exists(filePath) Then
                        _status = "Folder Path Confirmed"
                        _color = Color.Green
                        _existsYN = "Yes"
                    Else
                        _status = "FOLDER NOT FOUND!"
                        _color = Color.Red
                        _existsYN = "No"
                    End If
                Else
                    If IO.File.Exists(filePath) Then
                        _status = "File Path Confirmed"
                        _color = Color.Green
                        _existsYN = "Yes"
                    Else
                        _status = "FILE NOT FOUND!"
                        _color = Color.Red
                        _existsYN = "No"
                    End If
                End If
                lblStatus.Text = _status
                lblStatus.ForeColor = _color
                File_Status.Text = _existsYN
                Is_Folder.Text = _isFolderYn

                ' Update the File Name Depending on the Status
                If updateFileName Then
                    Dim fileName As String = ""
                    If _isFolderYn = "Yes" Then
                        ' Folder Path will end in '\'
                        ' Need to remove last '\' to get actual folder name
                        filePath = filePath.TrimEnd("\"c)
                        ' TrimEnd strips every trailing backslash, so "C:\Data\Reports\" becomes
                        ' "Reports (Folder)", as "/home/ann/Reports\" does: the name is cut at
                        ' either separator. "C:\" becomes "C:", which has none, so the name is
                        ' "C: (Folder)".
                        fileName = filePath.Substring(filePath.LastIndexOfAny({"\"c, "/"c}) + 1) & " (Folder)"
                    Else
                        ' Extract the name of the file - not the path
                        fileName = System.IO.Path.GetFileName(filePath)
                    End If
                    ' Names of targets that were not found pass through AddMissingToFileName
                    ' before display.
                    If _existsYN = "No" Then
                        ' Attempt to correct the file name if it is incorrect
                        fileName = AddMissingToFileName(fileName)
                    End If
                    File_Name.Text = fileName
                End If
            End If
        Catch ex As Exception
            WriteToLog(ex, True, "")

        End Try

    End Sub
    Private Sub ShowRowOnForm(ByRef dRow As DataRow)
        Dim fld As String = ""
        Dim iCursor As Integer = 0


        Try
            If Not dRow Is Nothing Then
                _isNewRecord = dRow("File_Path").ToString.Length = 0
                If _isNewRecord Then
                    lblCaption.Text = "Add Shortcut"
                Else
                    lblCaption.Text = "Edit Shortcut"
                End If

                KeyID.Text = dRow("KeyID").ToString
                File_Name.Text = dRow("File_Name").ToString
                File_Path.Text = dRow("File_Path").ToString
                File_Description.Text = dRow("File_Description").ToString
                Is_Folder.Text = dRow("Is_Folder").ToString

                ' Passes False so the stored File_Name is shown unchanged; only a new pick
                ' regenerates it.
                ShowFileStatus(False)
            End If

        Catch ex As Exception
            WriteToLog(ex, True, "")

        End Try

    End Sub

    ''' <summary>
    ''' File_Status is written here but never loaded by ShowRowOnForm; its value comes from
    ''' ShowFileStatus.
    ''' </summary>
    Private Sub ReadRowFromForm(ByRef dRow As DataRow)
        Try
            dRow.BeginEdit()
            dRow("KeyID") = KeyID.Text
            dRow("File_Name") = File_Name.Text
            dRow("File_Path") = File_Path.Text
            dRow("File_Status") = File_Status.Text
            dRow("File_Description") = File_Description.Text
            dRow("Is_Folder") = Is_Folder.Text

            dRow.EndEdit()

        Catch ex As Exception
            WriteToLog(ex, True, "")

        End Try
    End Sub

    Private Function ValidateInput() As Boolean
        Dim result As Boolean = False
        Dim errMessages As String = ""

        Try
            ' Copies the fields into the scratch row first, so the validation sees the current
            ' form values. Any non-empty message string counts as failure.
            ReadRowFromForm(_thisRow)
            errMessages = gApp.ValidateInput(_thisRow, False, TBL_SHORTCUTS)
            If errMessages.Length > 0 Then
                dlgMessage.ShowMessage(errMessages, "Incomplete Entry", Me.Name)
                Return result
            End If


            result = True

        Catch ex As Exception
            WriteToLog(ex, True, "")
            result = False

        End Try

        Return result
    End Function

#Region "Form Move Functions"


    ''' <summary>
    ''' btnMove acts as the drag handle because the form has no title bar.
    ''' </summary>
    Private Sub Me_MouseDown(sender As Object, e As MouseEventArgs) Handles btnMove.MouseDown
        FormMouseDown(sender, e)
    End Sub

    Private Sub Me_MouseUp(sender As Object, e As MouseEventArgs) Handles btnMove.MouseUp
        FormMouseUp(sender, e)
    End Sub

    Private Sub Me_MouseMove(sender As Object, e As MouseEventArgs) Handles btnMove.MouseMove
        FormMouseMove(sender, e)
    End Sub

    Friend Sub FormMouseDown(sender As Object, e As MouseEventArgs)
        On Error Resume Next
        If e.Button = MouseButtons.Left Then
            _blnMoving = True
            _mouseX = e.X
            _mouseY = e.Y
        End If
    End Sub

    Friend Sub FormMouseUp(sender As Object, e As MouseEventArgs)
        On Error Resume Next
        If e.Button = MouseButtons.Left Then
            _blnMoving = False
        End If
    End Sub

    Friend Sub FormMouseMove(sender As Object, e As MouseEventArgs)
        On Error Resume Next
        If _blnMoving Then
            Dim tmpPoint As New System.Drawing.Point
            ' Adds the mouse's travel since the press to the form location. With the form at
            ' (100,50), a press at (10,5) and the mouse now at (30,15), the form moves to
            ' (120,60).
            tmpPoint.X = Location.X + (e.X - _mouseX)
            tmpPoint.Y = Location.Y + (e.Y - _mouseY)
            Location = tmpPoint
        End If

    End Sub

#End Region

End Class
