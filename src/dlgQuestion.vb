''' <summary>
''' Asks a yes/no question in a borderless, draggable dialog whose screen position is remembered for
''' each calling form. ShowQuestion sets up the form, places it with LocateMe under a key built from
''' the caller's name, and shows it modally. The Yes and No buttons set DialogResult, which closes
''' the form, and the closing handler saves the position under the same key before ShowDialog
''' returns. Dragging btnMove with the left button moves the whole form by the mouse's offset from
''' the point where it was pressed.
''' </summary>
Friend Class dlgQuestion
#Region " START UP "

    ''' <summary>
    ''' LocateMe and LocateMeSave share this key, so the position saved on closing is the one read
    ''' the next time the same caller shows the question.
    ''' </summary>
    Private _locateKey As String = Me.Name
    Private _blnMoving As Boolean = False
    Private _mouseX As Integer
    Private _mouseY As Integer

#End Region
#Region " QUESTION BOX "

    ''' <summary>
    ''' True for Yes; False for No, for closing the dialog and on an error.
    ''' </summary>
    Friend Function ShowQuestion(ByVal userQuestion As String, ByVal questionTitle As String, ByVal thisFormName As String) As Boolean
        ' Starts False, so an exception before or inside ShowDialog gives No.
        Dim result As Boolean = False
        Try
            ' ShowDialog throws if the form is already visible, so it is hidden before being
            ' reused.
            Me.Hide()

            Me.DoubleBuffered = True
            StartPosition = FormStartPosition.Manual
            FormBorderStyle = FormBorderStyle.None
            ' BackColor equals TransparencyKey, so the form's own background is drawn transparent
            ' and only its controls show.
            BackColor = Color.FromArgb(CType(190, Byte), CType(190, Byte), CType(190, Byte))
            TransparencyKey = Color.FromArgb(CType(190, Byte), CType(190, Byte), CType(190, Byte))

            ' The screen position is stored per calling form under this key. An empty name keeps
            ' the key already held.
            If thisFormName.Length > 0 Then _locateKey = (thisFormName & "-Question")

            lblTitle.Text = questionTitle
            lblQuestion.Text = userQuestion

            LocateMe(Me, False, _locateKey, False, False)
            ' Any way of closing other than btnYes, such as btnNo or a system close, returns
            ' something other than Yes and so gives False.
            result = (ShowDialog() = DialogResult.Yes)

        Catch ex As Exception
            WriteToLog(ex, False, userQuestion)
        End Try

        Return result
    End Function

    ''' <summary>
    ''' Runs on every close, including one caused by setting DialogResult, so the position is stored
    ''' before ShowQuestion returns.
    ''' </summary>
    Private Sub Me_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.Closing
        On Error Resume Next
        LocateMeSave(Me, _locateKey)
    End Sub

#End Region
#Region "Buttons"

    Private Sub btnYes_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnYes.Click
        On Error Resume Next
        ' Setting DialogResult on a modal form closes it, and this value becomes what ShowDialog
        ' returns.
        DialogResult = DialogResult.Yes
    End Sub

    Private Sub btnNo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNo.Click
        On Error Resume Next
        DialogResult = DialogResult.No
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
        ' The mouse coordinates are relative to btnMove, which moves with the form. If the button
        ' was pressed at (10,5) and a move reports (14,5), the form shifts 4 pixels right, and the
        ' grab point stays under the cursor.
        If _blnMoving Then Me.Location = New Point(Me.Location.X + (e.X - _mouseX), Me.Location.Y + (e.Y - _mouseY))
    End Sub

#End Region

End Class
