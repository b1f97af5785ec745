''' <summary>
''' Edits one link record in a borderless modal dialog: AddEditRecord shows the caller's row on the
''' form, copies it into a detached working row and opens the dialog. On Close, ValidateInput writes
''' the fields into that working row and checks it, and after OK its values are copied back into the
''' caller's row; Cancel leaves the caller's row unchanged. The password is decrypted through gPrefs
''' for display and encrypted again when written back. Dragging btnMove moves the window using the
''' mouse offset stored at button press.
''' </summary>
Friend Class dlgInternetEdit

    Private _isLoaded As Boolean = False

    Private _myAppName As String = My.Application.Info.AssemblyName

    Private _navList() As String = Nothing
    Private _isNewRecord As Boolean = False
    ''' <summary>
    ''' Working copy created by NewRow, so it is never added to the table; edits reach the caller's
    ''' row only through the OK branch of AddEditRecord.
    ''' </summary>
    Private _thisRow As DataRow = Nothing

    ''' <summary>
    ''' Returns True only when the dialog closes with OK; any exception is logged and the result
    ''' stays False.
    ''' </summary>
    Friend Function AddEditRecord(ByRef dRow As DataRow, navList As List(Of String), catList As List(Of String)) As Boolean
        ' Edit an existing Link row in a window or create a new row with default values for editing and saving
        Dim retVal As Boolean = False
        Dim errMsg As String = ""
        Dim idx As Integer = 0

        Try

            Me.Hide()
            Me.DoubleBuffered = True
            StartPosition = FormStartPosition.Manual
            FormBorderStyle = FormBorderStyle.None
            ' Making BackColor equal to TransparencyKey renders the form's own background
            ' invisible, so only its controls show.
            Me.BackColor = Color.FromArgb(190, 190, 190)
            Me.TransparencyKey = Color.FromArgb(190, 190, 190)
            ShowInTaskbar = True

            gUtils.LocateMe(Me, False, "", False, False)

            ' Upper bound Count - 1 gives exactly Count slots, so CopyTo fits; an empty list gives
            ' a zero-length array.
            ReDim _navList(navList.Count - 1)
            navList.CopyTo(_navList)

            ' Add event handler to trap RETURN key during data entry
            For Each c As Object In pnlFlds.Controls
                If TypeOf (c) Is TextBox Then
                    Dim t As TextBox = c
                    ' Multiline boxes are skipped so Enter still inserts line breaks there.
                    If Not t.Multiline Then
                        AddHandler t.KeyPress, AddressOf Control_KeyPress
                    End If
                End If
            Next

            ' Link up the data source for this form to the data row passed in
            If dRow IsNot Nothing Then
                ShowRowOnForm(dRow)
            End If
            ' Create a new row that has the same data as the one passed in
            ' We will use "thisRow" for all Edit/Save/Delete operations for this dialog form
            _thisRow = dRow.Table.NewRow
            _thisRow.ItemArray = dRow.ItemArray
            _isLoaded = True

            Select Case ShowDialog()
                Case DialogResult.OK
                    ' Save changes data row passed in with changes in this dialog
                    dRow.ItemArray = _thisRow.ItemArray
                    retVal = True
                Case Else
                    ' Don't save, just cancel the form
            End Select

        Catch ex As Exception
            gLogs.WriteToLog(ex, True, "")
        End Try

        Return retVal
    End Function

    Private Sub Control_KeyPress(ByVal sender As Object,
                                 ByVal e As System.Windows.Forms.KeyPressEventArgs)
        ' Allow user to press the Enter key to go to next field (i.e., Tab)
        On Error Resume Next
        ' Keys.Return and Keys.Enter share the value 13, so both tests match a carriage return.
        If e.KeyChar = ChrW(Keys.Return) Or e.KeyChar = ChrW(Keys.Enter) Then
            e.Handled = True
            ' Acts like Tab: forward, tab stops only, no nested containers, and wraps to the first
            ' field after the last.
            sender.Parent.SelectNextControl(sender, True, True, False, True)
        End If
    End Sub

    Private Sub fMain_Closing(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles Me.Closing
        On Error Resume Next
        ' Clears any generated password left on the clipboard by CreatePassword.
        Clipboard.Clear()
        gUtils.LocateMeSave(Me, "")
    End Sub

    Private Sub btnCancel_Click(sender As Object, e As System.EventArgs) Handles btnCancel.Click
        On Error Resume Next
        Me.DialogResult = DialogResult.Cancel
    End Sub

    Private Sub btnClose_Click(sender As Object, e As System.EventArgs) Handles btnClose.Click
        ' DialogResult is set only on success, so invalid input keeps the dialog open.
        If Me.ValidateInput Then
            Me.DialogResult = DialogResult.OK
        End If
    End Sub

    Private Sub picHelp_Click(sender As Object, e As System.EventArgs) Handles picHelp.Click
        On Error Resume Next
        gApp.ShowHelpTopic(Me.Name)
    End Sub

    Private Sub btnPwd_Click(sender As System.Object, e As System.EventArgs) Handles btnPwd.Click
        CreatePassword()
    End Sub

    Private Sub CreatePassword()
        Dim MAX_PWD_LEN As Integer = 20
        Try

            ' If the generator returns more than 20 characters, the next lines cut it to 20 before
            ' showing and copying it.
            Dim _newPwd As String = gUtils.CreateRandomPassword(MAX_PWD_LEN, True)
            If _newPwd.Length > 0 Then
                If _newPwd.Length > MAX_PWD_LEN Then _newPwd = _newPwd.Substring(0, MAX_PWD_LEN)
                Me.Link_Login_Password.Text = _newPwd
                Clipboard.SetText(_newPwd)
            End If

        Catch ex As Exception
            gLogs.WriteToLog(ex, True, "")
        End Try
    End Sub

    Private Sub ShowRowOnForm(ByRef dRow As DataRow)
        Dim errMsg As String = ""
        Dim idx As Integer = 0

        Try

            If dRow IsNot Nothing Then
                ' Populate the dialog with the info to be edited for this row
                _isNewRecord = (dRow("Link_Name").ToString.Length = 0)
                If _isNewRecord Then
                    lblCaption.Text = "Add Link"
                Else
                    lblCaption.Text = "Edit Link"
                End If

                ' Get all values
                KeyID.Text = dRow("KeyID").ToString
                ' The flag is stored as the text "Yes" or "No"; any other value shows unchecked.
                IsActive.Checked = (dRow("IsActive").ToString = "Yes")
                Link_Name.Text = dRow("Link_Name").ToString
                Link_URL.Text = dRow("Link_URL").ToString
                Link_Description.Text = dRow("Link_Description").ToString
                ' errMsg is reused as a scratch string; an empty password is shown as is, without
                ' decrypting.
                errMsg = dRow("Link_Login_Password").ToString
                If errMsg.Length > 0 Then
                    ' Text is encrypted, so unencrypt it
                    errMsg = gPrefs.UnencryptText(errMsg)
                End If
                Link_Login_Password.Text = errMsg
                Link_Login_Name.Text = dRow("Link_Login_Name").ToString

            End If

        Catch ex As Exception
            gLogs.WriteToLog(ex, False, "")
            ' Rethrows after logging so AddEditRecord's handler ends the call before the dialog is
            ' shown.
            Throw
        End Try
    End Sub

    Private Sub ReadRowFromForm(ByRef dRow As DataRow)
        Dim errMsg As String = ""

        Try
            ' Copy the values on the dialog into this row
            dRow.BeginEdit()

            dRow("KeyID") = KeyID.Text
            errMsg = "No"
            If IsActive.Checked Then
                errMsg = "Yes"
            End If
            dRow("IsActive") = errMsg
            dRow("Link_Name") = Link_Name.Text
            dRow("Link_URL") = Link_URL.Text
            dRow("Link_Description") = Link_Description.Text
            dRow("Link_Login_Name") = Link_Login_Name.Text
            errMsg = Link_Login_Password.Text
            ' An empty password is saved as an empty string, not encrypted.
            If errMsg.Length > 0 Then
                ' Encrypt before save
                errMsg = gPrefs.EncryptText(errMsg)
            End If
            dRow("Link_Login_Password") = errMsg

            dRow.EndEdit()

        Catch ex As Exception
            gLogs.WriteToLog(ex, False, "")
            Throw
        End Try
    End Sub

    Private Function ValidateInput() As Boolean
        Dim errMsg As String = ""

        Try
            Me.ReadRowFromForm(_thisRow)
            ' An empty message means the working row passed validation for the internet table.
            errMsg = gApp.ValidateInput(_thisRow, False, gApp.TBL_INTERNET)
            If errMsg.Length > 0 Then
                dlgMessage.ShowMessage(errMsg, "Incomplete Entry", Me.Name)
                ' Leaving here returns the default False, so btnClose does not set OK.
                Exit Function
            End If

            Return True

        Catch ex As Exception
            gLogs.WriteToLog(ex, True, "")
            Return False
        End Try

    End Function

    Private Sub Me_MouseDown(sender As System.Object, e As System.Windows.Forms.MouseEventArgs) Handles btnMove.MouseDown
        FormMouseDown(sender, e)
    End Sub
    Private Sub Me_MouseUp(sender As System.Object, e As System.Windows.Forms.MouseEventArgs) Handles btnMove.MouseUp
        FormMouseUp(sender, e)
    End Sub
    Private Sub Me_MouseMove(sender As System.Object, e As System.Windows.Forms.MouseEventArgs) Handles btnMove.MouseMove
        FormMouseMove(sender, e)
    End Sub

    Private _blnMoving As Boolean = False
    Private _mouseX As Integer
    Private _mouseY As Integer
    ''' <summary>
    ''' Stores where the left button was pressed inside btnMove; FormMouseMove uses this as the drag
    ''' anchor.
    ''' </summary>
    Friend Sub FormMouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        On Error Resume Next
        If e.Button = Windows.Forms.MouseButtons.Left Then
            _blnMoving = True
            _mouseX = e.X
            _mouseY = e.Y
        End If
    End Sub
    Friend Sub FormMouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        On Error Resume Next
        If e.Button = Windows.Forms.MouseButtons.Left Then
            _blnMoving = False
        End If
    End Sub
    Friend Sub FormMouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        On Error Resume Next
        If _blnMoving Then
            Dim newLoc As New System.Drawing.Point
            ' btnMove moves with the form, so e.X minus the anchor is the drag distance: pressed
            ' at X=10, moved to X=25, the form shifts 15 pixels right.
            newLoc.X = Me.Location.X + (e.X - _mouseX)
            newLoc.Y = Me.Location.Y + (e.Y - _mouseY)
            Me.Location = newLoc
        End If
    End Sub

End Class
