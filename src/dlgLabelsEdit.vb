''' <summary>
''' A modal, borderless dialog for adding or editing one label record held in a DataRow.
''' AddEditRecord fills the category list and the fields from the caller's row, then hands the user
''' a detached copy of that row to edit. On OK, ValidateInput has already written the form into that
''' copy through ReadRowFromForm, and the copy's values go back into the caller's row. Cancel or an
''' error leaves the caller's row unchanged. The form has no title bar, so the mouse handlers on
''' btnMove let the user drag the window.
''' </summary>
Friend Class dlgLabelsEdit
    Friend Function AddEditRecord(ByRef dRow As DataRow, ByVal navList As List(Of String), _
                            ByVal categoryList As List(Of String)) As Boolean
        Dim blnSuccess As Boolean = False
        Dim strMsg As String = ""
        Dim intCount As Integer = 0
        Try
            ' ShowDialog throws if the form is already visible, so the form is hidden before it is
            ' set up and shown modally.
            Me.Hide()
            Me.DoubleBuffered = True
            Me.StartPosition = FormStartPosition.Manual
            Me.FormBorderStyle = Windows.Forms.FormBorderStyle.None
            Me.BackColor = Color.FromArgb(190, 190, 190)
            ' With TransparencyKey equal to BackColor, any area painted in that grey is drawn
            ' see-through, so only the controls appear.
            Me.TransparencyKey = Color.FromArgb(190, 190, 190)
            gUtils.LocateMe(Me, False, "", False, False)

            ' For an empty navList the bounds are 0 To -1, which gives a zero-length array rather
            ' than an error.
            ReDim _navList(0 To navList.Count - 1)
            navList.CopyTo(_navList)
            SetupInterface(categoryList)

            If dRow IsNot Nothing Then
                ' A row whose Label_Name is empty counts as new. For example, "" gives the caption
                ' "Add Label", and "Return Address" gives "Edit Label".
                _isNewRecord = dRow.Item("Label_Name").ToString.Length = 0
                If _isNewRecord Then
                    lblCaption.Text = "Add Label"
                Else
                    lblCaption.Text = "Edit Label"
                End If

                ShowRowOnForm(dRow)

            End If

            ' The copy comes from the same table, so it has the same columns, but it is not added
            ' to the table. Edits stay out of the caller's row until OK.
            _thisRow = dRow.Table.NewRow
            _thisRow.ItemArray = dRow.ItemArray

            _isLoaded = True

            ' Only btnClose_Click sets OK, and it does so only after validation has filled
            ' _thisRow. Copying ItemArray back therefore moves every field at once, and any other
            ' result returns False.
            If Me.ShowDialog = Windows.Forms.DialogResult.OK Then
                dRow.ItemArray = _thisRow.ItemArray
                blnSuccess = True
            End If

        Catch ex As Exception
            gLogs.WriteToLog(ex, True, "")
        End Try

        Return blnSuccess

    End Function
    Private Sub SetupInterface(ByRef categoryList As List(Of String))
        Dim stateList As ArrayList = gUtils.GenerateStateList(False)

        Dim tBox As System.Windows.Forms.TextBox
        Dim cBox As System.Windows.Forms.ComboBox

        Try

            ' Because the list is sorted, the blank entry added first stays at the top and acts as
            ' "no category".
            With Label_Category
                .Sorted = True
                .Items.Clear()
                .Items.Add("")
                If categoryList IsNot Nothing Then
                    For Each strCategory As String In categoryList
                        .Items.Add(strCategory)
                    Next
                End If
            End With

            categoryList = Nothing

            ' Only direct children of pnlFlds are wired. Multiline text boxes are skipped so Enter
            ' still starts a new line in them.
            For Each ctl As Object In pnlFlds.Controls
                If TypeOf (ctl) Is System.Windows.Forms.TextBox Then
                    tBox = CType(ctl, System.Windows.Forms.TextBox)
                    If Not tBox.Multiline Then
                        AddHandler tBox.KeyPress, AddressOf Control_KeyPress
                    End If
                ElseIf TypeOf (ctl) Is System.Windows.Forms.ComboBox Then
                    cBox = CType(ctl, System.Windows.Forms.ComboBox)
                    AddHandler cBox.KeyPress, AddressOf Control_KeyPress
                End If
            Next

        Catch ex As Exception
            gLogs.WriteToLog(ex, False, "")
        End Try

    End Sub
    Private Sub Control_KeyPress(sender As Object, e As KeyPressEventArgs)
        On Error Resume Next

        ' Keys.Return and Keys.Enter are both 13, so either test matches a carriage return.
        ' Marking the key handled stops the keystroke from being processed further, and focus then
        ' moves forward through tab stops, wrapping at the end.
        If e.KeyChar = ChrW(Keys.Return) Or e.KeyChar = ChrW(Keys.Enter) Then
            e.Handled = True
            sender.Parent.SelectNextControl(sender, True, True, False, True)
        End If

    End Sub
    Private Sub ShowRowOnForm(ByRef dRow As DataRow)
        Dim strText As String = ""
        Dim intAns As Integer = 0

        Try
            KeyID.Text = dRow.Item("KeyID").ToString

            strText = dRow.Item("Label_Category").ToString
            ' A category stored in the row but missing from the list is added first, so the combo
            ' can display it.
            If Not Label_Category.Items.Contains(strText) Then
                Label_Category.Items.Add(strText)
            End If
            Label_Category.Text = strText

            strText = dRow.Item("IsActive").ToString
            ' The row stores IsActive as the text "Yes" or "No", and any other value leaves the
            ' box unchecked.
            IsActive.Checked = strText = "Yes"
            Label_Name.Text = dRow.Item("Label_Name").ToString

            Line_1.Text = dRow.Item("Line_1").ToString
            Line_2.Text = dRow.Item("Line_2").ToString
            Line_3.Text = dRow.Item("Line_3").ToString
            Line_4.Text = dRow.Item("Line_4").ToString
            Line_5.Text = dRow.Item("Line_5").ToString

            Comments.Text = dRow.Item("Comments").ToString

        Catch ex As Exception
            gLogs.WriteToLog(ex, True, "")
        End Try

    End Sub
    Private Sub ReadRowFromForm(ByRef dRow As DataRow)
        Dim strText As String = ""
        Dim intAns As Integer = 0

        Try
            ' BeginEdit and EndEdit group the writes into one edit on the row. Here that row is
            ' normally the detached copy held in _thisRow.
            dRow.BeginEdit()
            dRow("KeyID") = KeyID.Text

            strText = "No"
            If IsActive.Checked Then strText = "Yes"
            dRow("IsActive") = strText

            dRow.Item("Label_Category") = Label_Category.Text
            dRow.Item("Label_Name") = Label_Name.Text

            dRow.Item("Line_1") = Line_1.Text
            dRow.Item("Line_2") = Line_2.Text
            dRow.Item("Line_3") = Line_3.Text
            dRow.Item("Line_4") = Line_4.Text
            dRow.Item("Line_5") = Line_5.Text

            dRow.Item("Comments") = Comments.Text

            dRow.EndEdit()

        Catch ex As Exception
            gLogs.WriteToLog(ex, True, "")
        End Try

    End Sub
    Private Sub fMain_Closing(sender As Object, e As System.ComponentModel.CancelEventArgs) _
                            Handles Me.Closing
        On Error Resume Next

        ' Saves the window position when the dialog closes, to pair with the LocateMe call made
        ' before it is shown.
        gUtils.LocateMeSave(Me, "")

    End Sub
    Private Sub btnCancel_Click(sender As Object, e As EventArgs) Handles btnCancel.Click
        On Error Resume Next

        Me.DialogResult = Windows.Forms.DialogResult.Cancel

    End Sub
    Private Sub btnClose_Click(sender As Object, e As EventArgs) Handles btnClose.Click

        ' Setting DialogResult closes the modal form. If validation fails, the dialog stays open
        ' with the user's entries intact.
        If ValidateInput() Then Me.DialogResult = Windows.Forms.DialogResult.OK

    End Sub
    Private Sub btnCategory_Click(sender As Object, e As EventArgs) Handles btnCategory.Click
        On Error Resume Next
        Dim strText As String

        strText = dlgInput.ShowInputBox("Add A New Category", "Add Category", Me.Name, "", "")
        ' An empty reply adds nothing, and a name already in the list is neither added again nor
        ' selected.
        If strText.Length > 0 Then
            If Not Label_Category.Items.Contains(strText) Then
                Label_Category.Items.Add(strText)
                Label_Category.Text = strText
            End If
        End If

    End Sub
    Private Sub picHelp_Click(sender As Object, e As EventArgs) Handles picHelp.Click
        On Error Resume Next

        gApp.ShowHelpTopic(Me.Name)

    End Sub
    Private Function ValidateInput() As Boolean
        Dim blnSuccess As Boolean = False
        Dim strMsg As String = ""

        Try
            ' The form is copied into the working row before it is checked. The row therefore
            ' holds the user's entries even when validation fails, but they reach the caller only
            ' on OK.
            ReadRowFromForm(_thisRow)

            strMsg = gApp.ValidateInput(_thisRow, False, gApp.TBL_LABELS)
            ' A non-empty message means the record failed validation. Exit Try then skips setting
            ' success, so the dialog stays open.
            If strMsg.Length > 0 Then
                dlgMessage.ShowMessage(strMsg, "Incomplete Entry", Me.Name)
                Exit Try
            End If

            blnSuccess = True

        Catch ex As Exception
            gLogs.WriteToLog(ex, True, "")
            blnSuccess = False
        End Try

        Return blnSuccess

    End Function
    Private Sub Me_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles btnMove.MouseDown
        Me.FormMouseDown(sender, e)
    End Sub
    Private Sub Me_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles btnMove.MouseUp
        Me.FormMouseUp(sender, e)
    End Sub
    Private Sub Me_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles btnMove.MouseMove
        Me.FormMouseMove(sender, e)
    End Sub
    ''' <summary>
    ''' The grab point is stored relative to btnMove, which moves with the form, so later deltas
    ''' give the drag distance directly.
    ''' </summary>
    Friend Overloads Sub FormMouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        On Error Resume Next

        If (e.Button = System.Windows.Forms.MouseButtons.Left) Then
            Me._blnMoving = True
            Me._mouseX = e.X
            Me._mouseY = e.Y
        End If

    End Sub
    Friend Overloads Sub FormMouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        On Error Resume Next

        If (e.Button = System.Windows.Forms.MouseButtons.Left) Then
            Me._blnMoving = False
        End If

    End Sub
    Friend Overloads Sub FormMouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        On Error Resume Next

        Dim j As System.Drawing.Point
        If (Me._blnMoving = True) Then
            j = New System.Drawing.Point
            ' If the user grabs at X=10 and the mouse reports X=25, the form shifts 15 pixels
            ' right. The button moves with it, so the next event again reads about 10.
            j.X = (Me.Location.X + (e.X - Me._mouseX))
            j.Y = (Me.Location.Y + (e.Y - Me._mouseY))
            Me.Location = j
        End If

    End Sub

    Private _isLoaded As Boolean = False
    Private _myAppName As String = My.Application.Info.AssemblyName
    Private _navList() As String = Nothing
    Private _isNewRecord As Boolean = False
    ''' <summary>
    ''' The working copy the dialog edits; it is created in AddEditRecord before ShowDialog and read
    ''' by ValidateInput.
    ''' </summary>
    Private _thisRow As DataRow = Nothing
    Private _blnMoving As Boolean = False
    Private _mouseX As Integer
    Private _mouseY As Integer
End Class
