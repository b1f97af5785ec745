' A borderless contact editor dialog that loads a DataRow into its field controls and writes the
' edits back to that row only when the user confirms. AddEditRecord prepares the form and fills
' the combo lists through SetupInterface. It then shows the row through ShowRowOnForm, keeps a
' detached working copy in _thisRow, and opens the form modally. btnClose reads the fields into
' that copy with ReadRowFromForm and checks it through gApp.ValidateInput before it allows OK.
' Birthday-derived fields are recalculated when the birthday box loses focus, and mouse events on
' btnMove drag the whole window.
Option Explicit On

Friend Class dlgAddressBkEdit

    Private _isLoaded As Boolean = False
    Private _myAppName As String = My.Application.Info.AssemblyName

    Private _navList As String() = Nothing
    Private _isNewRecord As Boolean = False

    ''' <summary>
    ''' Working copy of the caller's row; the form writes into it during validation, so the caller's
    ''' row stays unchanged until OK.
    ''' </summary>
    Private _thisRow As DataRow = Nothing

    ''' <summary>
    ''' Drag state shared by the three FormMouse handlers: set on left press, cleared on left
    ''' release, read on every move.
    ''' </summary>
    Private _blnMoving As Boolean = False
    Private _mouseX As Integer
    Private _mouseY As Integer

    Friend Function AddEditRecord(ByRef dRow As DataRow, ByVal navList As List(Of String),
                                  ByVal categoryList As List(Of String)) As Boolean
        ' this loads the interface and processes the form data
        Dim ret As Boolean = False
        Dim msg As String = ""
        Dim i As Integer = 0

        Try
            ' ShowDialog throws on a form that is already visible, so the form is hidden before
            ' being shown modally.
            Me.Hide()

            DoubleBuffered = True

            StartPosition = FormStartPosition.Manual
            FormBorderStyle = Windows.Forms.FormBorderStyle.None
            ' Using the same colour for BackColor and TransparencyKey makes the form background
            ' see-through, so with no border only the controls are drawn.
            BackColor = Color.FromArgb(190, 190, 190)
            TransparencyKey = Color.FromArgb(190, 190, 190)

            ' Places the form before it is shown; the Closing handler saves the position through
            ' LocateMeSave.
            gUtils.LocateMe(Me, False, "", False, False)

            ' ReDim to Count - 1 gives exactly Count slots; an empty list gives an empty array.
            ReDim _navList(navList.Count - 1)
            navList.CopyTo(_navList)

            Me.SetupInterface(categoryList)

            If dRow IsNot Nothing Then

                ' An empty Full_Name marks the row as new; a DBNull value also gives "" through
                ' ToString, so it counts as new too.
                _isNewRecord = (dRow.Item("Full_Name").ToString.Length = 0)
                If _isNewRecord Then
                    lblCaption.Text = "Add Contact"
                Else
                    lblCaption.Text = "Edit Contact"
                End If

                Me.ShowRowOnForm(dRow)

                ' Age and next birthday are recomputed only for existing contacts, overwriting
                ' whatever values the row had stored.
                If Not _isNewRecord Then
                    CalculateBirthdayInfo()
                End If

            End If

            ' NewRow gives a detached row with the same columns, and copying ItemArray fills it
            ' with the current values; Cancel therefore discards every edit.
            _thisRow = dRow.Table.NewRow
            _thisRow.ItemArray = dRow.ItemArray
            _isLoaded = True

            If (Me.ShowDialog = System.Windows.Forms.DialogResult.OK) Then
                ' Only after OK do the validated values reach the caller's row, which is passed
                ' ByRef.
                dRow.ItemArray = _thisRow.ItemArray
                ret = True
            End If

        Catch ex As Exception
            ' Any failure is logged and the function returns False, as on Cancel.
            WriteToLog(ex, True, "")
        End Try

        Return ret
    End Function
    
    Private Sub SetupInterface(ByRef categoryList As List(Of String))

        Dim stateList As ArrayList = gUtils.GenerateStateList(False)

        Try
            With State_Name
                ' With sorting on, the blank entry sorts first and lets the user leave the state
                ' empty.
                .Sorted = True
                .Items.Clear()
                .Items.Add("")
                If stateList IsNot Nothing Then
                    For Each item As String In stateList
                        .Items.Add(item)
                    Next
                End If
            End With
            stateList = Nothing

            With Contact_Category
                .Sorted = True
                .Items.Clear()
                .Items.Add("")
                If categoryList IsNot Nothing Then
                    For Each item As String In categoryList
                        .Items.Add(item)
                    Next
                End If
            End With
            categoryList = Nothing

            ' Only direct children of pnlFlds get Enter handling; multiline text boxes are skipped
            ' so Enter still starts a new line in them.
            For Each ctl As Control In pnlFlds.Controls
                If TypeOf (ctl) Is TextBox Then
                    Dim txtBox As TextBox = CType(ctl, TextBox)
                    If Not txtBox.Multiline Then
                        AddHandler txtBox.KeyPress, AddressOf Control_KeyPress
                    End If
                ElseIf TypeOf (ctl) Is ComboBox Then
                    Dim cbBox As ComboBox = CType(ctl, ComboBox)
                    AddHandler cbBox.KeyPress, AddressOf Control_KeyPress
                End If
            Next

        Catch ex As Exception
            WriteToLog(ex, False, "")
        End Try

    End Sub
    Private Sub Control_KeyPress(sender As Object, e As KeyPressEventArgs)
        '  acts on 'enter' in the KeyPress event of the field controls

        On Error Resume Next

        ' Keys.Enter and Keys.Return are both character 13, so either test matches the same key.
        If e.KeyChar = ChrW(Keys.Enter) Or e.KeyChar = ChrW(Keys.Return) Then
            ' Marking the key handled stops the control from processing Enter itself.
            e.Handled = True
            ' Moves focus forward in tab order among tab stops, into nested containers, and wraps
            ' from the last field back to the first.
            sender.Parent.SelectNextControl(sender, True, True, False, True)
        End If
    End Sub
    
    Private Sub ShowRowOnForm(ByRef dRow As DataRow)

        Dim fldVal As String = ""
        Dim i As Integer = 0

        Try

            KeyID.Text = dRow.Item("KeyID").ToString

            fldVal = dRow.Item("Contact_Category").ToString
            ' A stored category missing from the supplied list is added, so setting Text can show
            ' it and saving does not lose it.
            If Not Contact_Category.Items.Contains(fldVal) Then
                Contact_Category.Items.Add(fldVal)
            End If
            Contact_Category.Text = fldVal

            fldVal = dRow.Item("IsActive").ToString
            ' Only the exact text "Yes" checks the box; ReadRowFromForm writes back "Yes" or "No".
            IsActive.Checked = (fldVal = "Yes")

            Company_Name.Text = dRow.Item("Company_Name").ToString
            First_Name.Text = dRow.Item("First_Name").ToString
            Middle_Name.Text = dRow.Item("Middle_Name").ToString
            Last_Name.Text = dRow.Item("Last_Name").ToString
            Full_Name.Text = dRow.Item("Full_Name").ToString

            Address.Text = dRow.Item("Address").ToString
            City_Name.Text = dRow.Item("City_Name").ToString
            State_Name.Text = dRow.Item("State_Name").ToString
            Zip_Code.Text = dRow.Item("Zip_Code").ToString
            Country.Text = dRow.Item("Country").ToString
            Full_Address.Text = dRow.Item("Full_Address").ToString

            Website.Text = dRow.Item("Website").ToString
            Main_Email_Address.Text = dRow.Item("Main_Email_Address").ToString

            Cell_Phone.Text = dRow.Item("Cell_Phone").ToString
            Home_Phone.Text = dRow.Item("Home_Phone").ToString
            Work_Phone.Text = dRow.Item("Work_Phone").ToString

            fldVal = dRow.Item("Contact_Birthday").ToString
            ' Valid dates are reformatted to the current culture's short date form; other text is
            ' shown exactly as stored.
            If fldVal.Length > 0 Then If IsDate(fldVal) Then fldVal = CType(fldVal, Date).ToShortDateString
            Contact_Birthday.Text = fldVal

            fldVal = dRow.Item("Contact_Age").ToString
            ' A missing age is shown as "0", matching the default that ReadRowFromForm writes.
            If fldVal.Length = 0 Then fldVal = "0"
            Contact_Age.Text = fldVal

            fldVal = dRow.Item("Contact_Next_Birthday").ToString
            If fldVal.Length > 0 Then If IsDate(fldVal) Then fldVal = CType(fldVal, Date).ToShortDateString
            Contact_Next_Birthday.Text = fldVal
            Next_Birthday_Month.Text = dRow.Item("Next_Birthday_Month").ToString

            Comments.Text = dRow.Item("Comments").ToString

        Catch ex As Exception
            WriteToLog(ex, True, "")
        End Try

    End Sub
    Private Sub ReadRowFromForm(ByRef dRow As DataRow)

        Dim fldVal As String = ""
        Dim i As Integer = 0

        Try

            ' BeginEdit and EndEdit group all the column assignments into one edit of the row.
            dRow.BeginEdit()

            dRow.Item("KeyID") = KeyID.Text

            fldVal = "No"
            If IsActive.Checked Then fldVal = "Yes"
            dRow.Item("IsActive") = fldVal
            dRow.Item("Contact_Category") = Contact_Category.Text

            dRow.Item("Company_Name") = Company_Name.Text

            dRow.Item("First_Name") = First_Name.Text
            dRow.Item("Middle_Name") = Middle_Name.Text
            dRow.Item("Last_Name") = Last_Name.Text
            dRow.Item("Full_Name") = Full_Name.Text

            dRow.Item("Address") = Address.Text
            dRow.Item("City_Name") = City_Name.Text
            dRow.Item("State_Name") = State_Name.Text
            dRow.Item("Zip_Code") = Zip_Code.Text
            dRow.Item("Country") = Country.Text
            dRow.Item("Full_Address") = Full_Address.Text

            dRow.Item("Website") = Website.Text
            dRow.Item("Main_Email_Address") = Main_Email_Address.Text

            dRow.Item("Cell_Phone") = Cell_Phone.Text
            dRow.Item("Home_Phone") = Home_Phone.Text
            dRow.Item("Work_Phone") = Work_Phone.Text

            ' The date column is reset to DBNull first and set only when the text parses, so
            ' unparseable text is stored as null without any message.
            dRow.Item("Contact_Birthday") = DBNull.Value
            fldVal = Contact_Birthday.Text
            If fldVal.Length > 0 Then If IsDate(fldVal) Then dRow.Item("Contact_Birthday") = CType(fldVal, Date)

            ' Age defaults to 0, so text such as "abc" is stored as 0.
            dRow.Item("Contact_Age") = 0
            fldVal = Contact_Age.Text
            If fldVal.Length > 0 Then If IsNumeric(fldVal) Then dRow.Item("Contact_Age") = CType(fldVal, Integer)

            dRow.Item("Contact_Next_Birthday") = DBNull.Value
            fldVal = Contact_Next_Birthday.Text
            If fldVal.Length > 0 Then If IsDate(fldVal) Then dRow.Item("Contact_Next_Birthday") = CType(fldVal, Date)
            dRow.Item("Next_Birthday_Month") = Next_Birthday_Month.Text

            dRow.Item("Comments") = Comments.Text

            dRow.EndEdit()

        Catch ex As Exception
            WriteToLog(ex, True, "")
        End Try

    End Sub
    
    Private Sub fMain_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.Closing

        On Error Resume Next

        ' Stores the window position restored by LocateMe on the next open.
        gUtils.LocateMeSave(Me, "")

    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click

        On Error Resume Next

        ' Setting DialogResult on a modal form closes it, and ShowDialog returns Cancel.
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel

    End Sub
    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        ' OK is set only when validation passes; otherwise the dialog stays open after showing the
        ' message.
        If Me.ValidateInput Then
            Me.DialogResult = System.Windows.Forms.DialogResult.OK
        End If
    End Sub

    Private Sub btnCategory_Click(sender As Object, e As EventArgs) Handles btnCategory.Click

        On Error Resume Next

        Dim inputString As String = dlgInput.ShowInputBox("Add A New Category", "Add Category", Me.Name, "", "")

        If inputString.Length > 0 Then
            ' A new name is added and selected only when it is not already listed; entering an
            ' existing name changes nothing.
            If Not Contact_Category.Items.Contains(inputString) Then
                Contact_Category.Items.Add(inputString)
                Contact_Category.Text = inputString
            End If
        End If

    End Sub
    Private Sub picHelp_Click(sender As Object, e As EventArgs) Handles picHelp.Click
        On Error Resume Next
        gApp.ShowHelpTopic(Me.Name)
    End Sub
    Private Sub Main_Email_Address_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Main_Email_Address.DoubleClick

        On Error Resume Next

        Dim emailAddr As String = Main_Email_Address.Text
        If emailAddr.Length > 0 Then

            ' The double-click opens a message only when Outlook is active; otherwise it does
            ' nothing.
            If gApp.AppOutlookActive Then
                gOutlook.SendEmailMessage(emailAddr, "", "", Nothing, "", "", True, "HTML", "")
            End If

        End If

    End Sub
    Private Sub Website_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Website.DoubleClick

        On Error Resume Next

        Dim webAddr As String = Website.Text
        If webAddr.Length > 0 Then

            gUtils.OpenWebSite(webAddr)

        End If

    End Sub

    Private Sub Contact_Birthday_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Contact_Birthday.LostFocus

        ' Recomputes age and next birthday each time the user leaves the birthday field.
        CalculateBirthdayInfo()

    End Sub
    Private Sub CalculateBirthdayInfo()

        Dim birthday As String = Contact_Birthday.Text
        Dim workSt As String = ""

        Try

            ' An empty birthday clears the age and next-birthday fields instead of computing them.
            If birthday.Length > 0 Then
                workSt = gUtils.CurrentAge(birthday)
            End If
            Contact_Age.Text = workSt

            workSt = ""
            If birthday.Length > 0 Then
                workSt = gUtils.NextBirthday(birthday)
            End If
            Contact_Next_Birthday.Text = workSt

            birthday = ""
            ' The month label is built from the computed next birthday, not from the birth date.
            If workSt.Length > 0 Then
                If IsDate(workSt) Then
                    ' The label is the year, " - ", and the month padded to two digits, so March
                    ' gives the year followed by " - 03".
                    birthday = CDate(workSt).Year.ToString & " - " & CDate(workSt).Month.ToString.PadLeft(2, "0"c)
                End If
            End If
            Next_Birthday_Month.Text = birthday

        Catch ex As Exception
            gLogs.WriteToLog(ex, False, "")
        End Try

    End Sub
    
    Private Function ValidateInput() As Boolean
        Dim ret As Boolean = False
        Dim errMsg As String = ""

        Try

            ' Reads the fields into the working copy, not into the caller's row, so a failed check
            ' leaves the caller's data untouched.
            Me.ReadRowFromForm(_thisRow)

            ' A non-empty message means the entry is incomplete; an empty one means the row
            ' passed.
            errMsg = gApp.ValidateInput(_thisRow, False, gApp.TBL_ADDRESSBK)

            If errMsg.Length > 0 Then

                dlgMessage.ShowMessage(errMsg, "Incomplete Entry", Me.Name)
                ' Leaving here returns the initial False, so btnClose does not set OK.
                Exit Function

            End If

            ret = True

        Catch ex As Exception
            WriteToLog(ex, True, "")
            ' An exception during reading or validation also blocks OK.
            ret = False
        End Try

        Return ret
    End Function

    '======================================================================
    '   MOVE FORM CODE
    '======================================================================
    Private Sub Me_MouseDown(sender As Object, e As MouseEventArgs) Handles btnMove.MouseDown
        ' Only btnMove acts as the drag handle; the other controls do not move the form.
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
        If e.Button = Windows.Forms.MouseButtons.Left Then
            _blnMoving = True
            ' Stores the press point relative to btnMove; later moves are measured from it.
            _mouseX = e.X
            _mouseY = e.Y
        End If
    End Sub
    Friend Sub FormMouseUp(sender As Object, e As MouseEventArgs)
        On Error Resume Next
        If e.Button = Windows.Forms.MouseButtons.Left Then
            ' Releasing the left button ends the drag, so later moves leave the form in place.
            _blnMoving = False
        End If
    End Sub
    Friend Sub FormMouseMove(sender As Object, e As MouseEventArgs)
        On Error Resume Next
        If _blnMoving Then
            Dim point As System.Drawing.Point = New System.Drawing.Point
            ' btnMove moves with the form, so e.X - _mouseX is how far the cursor moved since the
            ' press; pressing at X=10 and moving to X=25 shifts the form 15 pixels right.
            point.X = Me.Location.X + (e.X - _mouseX)
            point.Y = Me.Location.Y + (e.Y - _mouseY)
            Me.Location = point
        End If
    End Sub

End Class
