''' <summary>
''' A borderless modal prompt that collects one text value, checks it against a field type constant
''' and returns it to the caller. ShowInputBox sets up the text box for the type, passes the form
''' and a per-caller key to LocateMe, then blocks on ShowDialog until Enter, the OK button or Cancel
''' sets DialogResult. ValidateInput must pass before OK is accepted. The Closing handler hands the
''' same key to LocateMeSave. With no title bar, the move region lets the user drag the form by
''' btnMove.
''' </summary>
Friend Class dlgInput
#Region " START UP "

    Private _valueDataType As String = gData.FLDTYPE_VARCHAR
    ''' <summary>
    ''' Starts as the form's name and becomes the caller's name plus "-Input" when one is given,
    ''' e.g. "fMain" gives "fMain-Input".
    ''' </summary>
    Private _locateKey As String = Me.Name
    ''' <summary>
    ''' True only between a left press and its release on btnMove; _mouseX and _mouseY hold the
    ''' press point relative to that control.
    ''' </summary>
    Private _blnMoving As Boolean = False
    Private _mouseX As Integer
    Private _mouseY As Integer

#End Region
#Region " INPUT BOX "

    ''' <summary>
    ''' ValidateInput rejects blank text, so an empty result means the dialog was cancelled or an
    ''' exception was logged.
    ''' </summary>
    Friend Function ShowInputBox(ByVal userPrompt As String, ByVal inputTitle As String, ByVal thisFormName As String, Optional ByVal defaultValue As String = "", Optional ByVal dataType As String = "") As String
        Dim result As String = ""
        Dim intResult As Integer = 0

        Try
            Me.Hide()

            Me.DoubleBuffered = True
            StartPosition = FormStartPosition.Manual
            FormBorderStyle = FormBorderStyle.None
            ' Matching BackColor and TransparencyKey makes the form's own background see-through,
            ' leaving only its controls visible.
            BackColor = Color.FromArgb(CType(190, Byte), CType(190, Byte), CType(190, Byte))
            TransparencyKey = Color.FromArgb(CType(190, Byte), CType(190, Byte), CType(190, Byte))

            If thisFormName.Length > 0 Then _locateKey = (thisFormName & "-Input")

            lblTitle.Text = inputTitle
            lblPrompt.Text = userPrompt
            _valueDataType = dataType

            Select Case _valueDataType
                Case gData.FLDTYPE_MEMO
                    With txtValue
                        .Multiline = True
                        .WordWrap = True
                        .ScrollBars = ScrollBars.Vertical
                        ' The memo box is made taller so several wrapped lines show at once.
                        .Height = 72
                    End With
                Case Else
                    With txtValue
                        .Multiline = False
                        .ScrollBars = ScrollBars.None
                    End With

            End Select

            txtValue.Text = defaultValue

            LocateMe(Me, False, _locateKey, False, False)

            ' The text is read only after a handler sets DialogResult to OK, which happens only
            ' once ValidateInput has passed.
            If ShowDialog() = DialogResult.OK Then
                result = txtValue.Text
            End If


        Catch ex As Exception
            WriteToLog(ex, True, "")
        End Try

        Return result

    End Function

    Private Sub txtValue_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtValue.KeyUp
        On Error Resume Next
        ' Keys.Enter and Keys.Return are the same key. Plain Enter submits even in the multiline
        ' memo box, while Ctrl+Enter there does not submit.
        If (e.KeyCode = Keys.Enter Or e.KeyCode = Keys.Return) AndAlso Not (e.Control AndAlso txtValue.Multiline) Then
            If ValidateInput() Then
                DialogResult = DialogResult.OK
            End If
        End If

    End Sub

    Private Sub fMain_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.Closing
        On Error Resume Next
        ' Uses the same key that ShowInputBox passed to LocateMe.
        LocateMeSave(Me, _locateKey)
    End Sub

#End Region
#Region "Buttons"

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        On Error Resume Next
        DialogResult = DialogResult.Cancel

    End Sub

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        If ValidateInput() Then
            DialogResult = DialogResult.OK
        End If
    End Sub

    ''' <summary>
    ''' Each failed check shows a message, puts focus back in the text box and exits with result
    ''' still False, so True means every check passed.
    ''' </summary>
    Private Function ValidateInput() As Boolean
        Dim result As Boolean = False

        Try
            ' The trimmed text is written back, so the caller receives it, e.g. "  42 " is
            ' returned as "42".
            txtValue.Text = txtValue.Text.Trim

            '*** Is value blank??? ***
            If Not txtValue.Text.Length > 0 Then
                My.Forms.dlgMessage.ShowMessage(lblPrompt.Text, "No Entry", _locateKey)
                txtValue.Select()
                Exit Function
            End If

            '*** Return if correct type ***
            Select Case _valueDataType
                Case gData.FLDTYPE_BIGINT, gData.FLDTYPE_INT, gData.FLDTYPE_NUMERIC
                    ' NUMERIC accepts any IsNumeric text such as "3.5"; BIGINT and INT must also
                    ' parse as a Long, so "3.5" is refused and "42" accepted.
                    If Not IsNumeric(txtValue.Text) OrElse (_valueDataType <> gData.FLDTYPE_NUMERIC AndAlso Not Long.TryParse(txtValue.Text, Nothing)) Then
                        My.Forms.dlgMessage.ShowMessage("Please enter a Number value.", "Invalid Type", _locateKey)
                        txtValue.Select()
                        Exit Function
                    End If
                Case gData.FLDTYPE_DATE
                    If Not IsDate(txtValue.Text) Then
                        My.Forms.dlgMessage.ShowMessage("Please enter a Date in mm/dd/yyyy format.", "Invalid Type", _locateKey)
                        txtValue.Select()
                        Exit Function
                    End If
                Case gData.FLDTYPE_VARCHAR
                    ' The 255-character limit is applied after trimming.
                    If txtValue.Text.Length > 255 Then
                        My.Forms.dlgMessage.ShowMessage("Please enter a value no more than 255 characters in length.", "Too Much Text", _locateKey)
                        txtValue.Select()
                        Exit Function
                    End If
            End Select

            result = True

        Catch ex As Exception
            ' Any exception counts as failed validation, so the dialog stays open.
            result = False
        End Try

        Return result

    End Function

#End Region
#Region " MAKE ME MOVEABLE"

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
        ' Only the left button starts a drag.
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
            Dim mousePoint As New Point

            ' e.X is relative to btnMove, which moves with the form, so the offset from the press
            ' point is the drag distance, e.g. a press at 10 and a move at 25 shift the form 15
            ' pixels right.
            mousePoint.X = Me.Location.X + (e.X - _mouseX)
            mousePoint.Y = Me.Location.Y + (e.Y - _mouseY)
            Me.Location = mousePoint
        End If
    End Sub

#End Region

End Class
