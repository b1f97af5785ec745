''' <summary>
''' A borderless modal dialog that collects a source path and a target path, each either a folder or
''' a file depending on the flags given to ShowFolders. ShowFolders stores those flags, fills both
''' text boxes, restores the saved position and shows the form modally; it copies the texts back
''' only on OK. The browse buttons and the typed text feed the two boxes, and the close button sets
''' OK only after ValidateInput passes. Since the form has no title bar, dragging btnMove moves it,
''' and every close saves the position under the same key.
''' </summary>
Friend Class dlgFolders

    ''' <summary>
    ''' Key for restoring and saving the window position, also passed to dlgMessage; it takes the
    ''' form's Name when the instance is built.
    ''' </summary>
    Private _locateKey As String = Me.Name
    ''' <summary>
    ''' When True, slot 1 uses a file picker and file wording in its title and warning; ShowFolders
    ''' is the only code that sets these flags.
    ''' </summary>
    Private _entry1IsFile As Boolean = False
    Private _entry2IsFile As Boolean = False

#Region " External Entry "
    ''' <summary>
    ''' Returns True only after a validated OK, and then folder1 and folder2 hold the trimmed box
    ''' texts; on Cancel or an exception the ByRef arguments keep their incoming values.
    ''' </summary>
    Friend Function ShowFolders(ByRef folder1 As String, ByRef folder2 As String, Optional ByVal entry1IsFile As Boolean = False, Optional ByVal entry2IsFile As Boolean = False) As Boolean

        Dim result As Boolean = False

        Try

            Me.Hide()
            Me.DoubleBuffered = True
            Me.StartPosition = Windows.Forms.FormStartPosition.Manual
            Me.FormBorderStyle = Windows.Forms.FormBorderStyle.None
            ' BackColor equals TransparencyKey, so every area painted in the form's own background
            ' shows through and only the controls appear.
            Me.BackColor = Color.FromArgb(190, 190, 190)
            Me.TransparencyKey = Color.FromArgb(190, 190, 190)
            Me._entry1IsFile = entry1IsFile
            Me._entry2IsFile = entry2IsFile

            ' The labels are changed only for file mode; folder mode keeps the designer text.
            If Me._entry1IsFile Then Me.lblTitle1.Text = "Choose Source File"
            If Me._entry2IsFile Then Me.lblTitle2.Text = "Choose Target File"

            Me.txtFolder1.Text = folder1
            Me.txtFolder2.Text = folder2

            gUtils.LocateMe(Me, False, Me._locateKey, False, False)

            ' Closing by any route other than an OK result leaves result False.
            If Me.ShowDialog() = Windows.Forms.DialogResult.OK Then
                folder1 = Me.txtFolder1.Text
                folder2 = Me.txtFolder2.Text
                result = True
            End If

        Catch ex As System.Exception
            gLogs.WriteToLog(ex, True, "")
            result = False
        End Try

        Return result
    End Function
#End Region

#Region " Button Events "
    Private Sub btnF1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnF1.Click

        On Error Resume Next

        Dim rootFolder As String = ""
        If Me._entry1IsFile Then
            rootFolder = gUtils.ShowOpenDialog("Choose SOURCE File", "", Me.txtFolder1.Text, False)
        Else
            rootFolder = gUtils.ShowOpenFolder("Choose the SOURCE Folder", Me.txtFolder1.Text)
        End If

        ' An empty return, as when the picker is cancelled, keeps whatever the box already holds.
        If rootFolder.Length > 0 Then
            Me.txtFolder1.Text = rootFolder
        End If

    End Sub

    Private Sub btnF2_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnF2.Click

        On Error Resume Next

        Dim rootFolder As String = ""
        If Me._entry2IsFile Then
            rootFolder = gUtils.ShowOpenDialog("Choose TARGET File", "", Me.txtFolder2.Text, False)
        Else
            rootFolder = gUtils.ShowOpenFolder("Choose the TARGET Folder", Me.txtFolder2.Text)
        End If

        ' As for the source box, an empty pick leaves the target text unchanged.
        If rootFolder.Length > 0 Then
            Me.txtFolder2.Text = rootFolder
        End If

    End Sub
#End Region

#Region " TextBox Events "
    Private Sub TextBox_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtFolder1.KeyPress, txtFolder2.KeyPress

        On Error Resume Next

        ' Enter is swallowed and focus moves forward to the next tab-stop control in the same
        ' parent, wrapping past the last one.
        If e.KeyChar = ChrW(Keys.Enter) Or e.KeyChar = ChrW(Keys.Enter) Then
            e.Handled = True
            sender.Parent.SelectNextControl(sender, True, True, False, True)
        End If

    End Sub
#End Region

#Region " Form Events "
    Private Sub fMain_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.Closing

        On Error Resume Next

        ' Runs on every close, OK or Cancel, so the next ShowFolders reopens where the user left
        ' the form.
        gUtils.LocateMeSave(Me, Me._locateKey)

    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click

        On Error Resume Next

        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel

    End Sub

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click

        ' If validation fails, DialogResult stays unset and the dialog remains open.
        If Me.ValidateInput() Then Me.DialogResult = System.Windows.Forms.DialogResult.OK

    End Sub
#End Region

#Region " Internal Routines "
    ''' <summary>
    ''' Checks the source box before the target box, and stops at the first empty one with a message
    ''' and focus on it. The trim is written back into the box, so "  C:\x " becomes "C:\x" and a
    ''' box of spaces counts as empty.
    ''' </summary>
    Private Function ValidateInput() As Boolean

        Dim result As Boolean = False

        Try

            Me.txtFolder1.Text = Me.txtFolder1.Text.Trim()
            If Me.txtFolder1.Text.Length = 0 Then
                If Me._entry1IsFile Then
                    dlgMessage.ShowMessage("Please select the Source file.", "No File", Me._locateKey)
                Else
                    dlgMessage.ShowMessage("Please select the Source Folder.", "No Folder", Me._locateKey)
                End If
                Me.txtFolder1.Select()
                Exit Try
            End If

            Me.txtFolder2.Text = Me.txtFolder2.Text.Trim()
            If Me.txtFolder2.Text.Length = 0 Then
                If Me._entry2IsFile Then
                    dlgMessage.ShowMessage("Please select the Target file.", "No File", Me._locateKey)
                Else
                    dlgMessage.ShowMessage("Please select the Target Folder.", "No Folder", Me._locateKey)
                End If
                Me.txtFolder2.Select()
                Exit Try
            End If

            result = True

        Catch ex As System.Exception
            result = False
        End Try

        Return result
    End Function

#End Region

#Region " Form Mover "
    ''' <summary>
    ''' Drag state: set by a left press on btnMove and cleared by a left release.
    ''' </summary>
    Private _blnMoving As Boolean = False
    Private _mouseX As Integer
    Private _mouseY As Integer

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

        On Error Resume Next

        If (e.Button = MouseButtons.Left) Then
            Me._blnMoving = True
            ' The grab point is in btnMove's client coordinates, which move along with the form.
            Me._mouseX = e.X
            Me._mouseY = e.Y
        End If

    End Sub

    Friend Sub FormMouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)

        On Error Resume Next

        If (e.Button = MouseButtons.Left) Then
            Me._blnMoving = False
        End If

    End Sub

    Friend Sub FormMouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)

        On Error Resume Next

        If Me._blnMoving Then
            Dim p As New Point()

            ' If the grab was at X=10 and the pointer is now at X=25, the form shifts right by 15,
            ' keeping the pointer at the same spot on btnMove.
            p.X = Me.Location.X + (e.X - Me._mouseX)
            p.Y = Me.Location.Y + (e.Y - Me._mouseY)
            Me.Location = p
        End If

    End Sub
#End Region

End Class
