''' <summary>
''' Shows a modal, borderless message box that reopens where it was last left for the calling form
''' and can be dragged by btnMove. ShowMessage sets the look and text, restores the position under
''' _locateKey, then blocks in ShowDialog. Closing saves the position under that same key. The three
''' btnMove mouse handlers share _blnMoving and the grab offset.
''' </summary>
Friend Class dlgMessage
#Region " START UP "

    ''' <summary>
    ''' The key the position is read and saved under. A non-empty thisFormName changes it to that
    ''' name plus "-Message", so each caller keeps its own spot.
    ''' </summary>
    Private _locateKey As String = Me.Name
    Private _blnMoving As Boolean = False
    Private _mouseX As Integer
    Private _mouseY As Integer

#End Region
#Region " MESSAGE BOX "

    Friend Sub ShowMessage(ByVal userMessage As String, ByVal messageTitle As String, ByVal thisFormName As String)
        Try
            ' A check run twice by one action (a box's LostFocus, then a button's Click) asks
            ' again while its message is open: that message is already on screen.
            If Me.Modal Then Exit Sub
            Me.Hide()

            Me.DoubleBuffered = True
            StartPosition = FormStartPosition.Manual
            FormBorderStyle = FormBorderStyle.None
            BackColor = Color.FromArgb(CType(190, Byte), CType(190, Byte), CType(190, Byte))
            ' Because TransparencyKey matches BackColor, the form's background is not drawn and
            ' only its controls show.
            TransparencyKey = Color.FromArgb(CType(190, Byte), CType(190, Byte), CType(190, Byte))

            If thisFormName.Length > 0 Then _locateKey = (thisFormName & "-Message")

            lblTitle.Text = messageTitle
            lblMessage.Text = userMessage

            LocateMe(Me, False, _locateKey, False, False)
            ShowDialog()

        Catch ex As Exception
            ' A failure is only logged, with the message text, and no message is shown.
            WriteToLog(ex, False, userMessage)
        End Try

    End Sub

    Private Sub Me_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.Closing
        On Error Resume Next
        LocateMeSave(Me, _locateKey)
    End Sub

#End Region
#Region "Buttons"

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        On Error Resume Next
        ' Setting DialogResult closes the modal form, and ShowDialog in ShowMessage then returns.
        DialogResult = DialogResult.OK
    End Sub

#End Region
#Region " MAKE ME MOVEABLE"

    Private Sub Me_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles btnMove.MouseDown
        On Error Resume Next
        If e.Button = Windows.Forms.MouseButtons.Left Then
            _blnMoving = True
            _mouseX = e.X
            _mouseY = e.Y
        End If
    End Sub

    Private Sub Me_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles btnMove.MouseUp
        On Error Resume Next
        If e.Button = Windows.Forms.MouseButtons.Left Then _blnMoving = False
    End Sub

    Private Sub Me_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles btnMove.MouseMove
        On Error Resume Next
        ' For example, pressing at X=10 and moving to X=15 shifts the form 5 right, which keeps
        ' the grab point under the pointer.
        If _blnMoving Then Me.Location = New Point(Me.Location.X + (e.X - _mouseX), Me.Location.Y + (e.Y - _mouseY))
    End Sub

#End Region

End Class
