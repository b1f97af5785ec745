''' <summary>
''' Modal editor for a single sales record. AddEditRecord fills the controls from the caller's
''' DataRow through ShowRowOnForm and builds a detached working copy in _thisRow. It then shows the
''' form as a dialog. When the user confirms, ValidateInput uses ReadRowFromForm to pull the
''' controls back into _thisRow and checks it. Only a validated OK copies the working row's values
''' into the caller's row, so Cancel leaves the caller's data untouched. The form has no border, and
''' it is repositioned by dragging btnMove through the shared _blnMoving, _mouseX and _mouseY
''' fields.
''' </summary>
Friend Class dlgSalesEdit

    Private _isLoaded As Boolean = False
    Private _myAppName As String = My.Application.Info.AssemblyName
    Private _navList As String() = Nothing

    ''' <summary>
    ''' True when the incoming row has an empty SalesBeans_ID. It selects the "Add" caption and
    ''' skips the initial totals calculation.
    ''' </summary>
    Private _isNewRecord As Boolean = False

    ''' <summary>
    ''' Working copy that the dialog edits. It comes from Table.NewRow and is never added to the
    ''' table, so changes stay local until AddEditRecord copies its ItemArray back.
    ''' </summary>
    Private _thisRow As DataRow = Nothing

    ''' <summary>
    ''' Drag state shared by the three FormMouse handlers. The two coordinates hold the press point
    ''' relative to btnMove, and the flag is true only between a left-button press and its release.
    ''' </summary>
    Private _blnMoving As Boolean = False
    Private _mouseX As Integer
    Private _mouseY As Integer

    ''' <summary>
    ''' Returns True only when the user closes with a validated OK, and in that case dRow holds the
    ''' edited values. Cancel, closing the window, or any exception returns False with dRow
    ''' unchanged, and exceptions are logged.
    ''' </summary>
    Friend Function AddEditRecord(ByRef dRow As DataRow, navList As List(Of String), productList As List(Of String)) As Boolean

        AddEditRecord = False

        Dim sTmp As String = ""
        Dim k As Integer = 0

        Try
            ' The form stays hidden while position, style and control contents are set up, so the
            ' user never sees it half-built before ShowDialog.
            Me.Hide()

            Me.DoubleBuffered = True

            Me.StartPosition = FormStartPosition.Manual
            Me.FormBorderStyle = Windows.Forms.FormBorderStyle.None
            Me.BackColor = Color.FromArgb(190, 190, 190)
            ' Making the transparency key equal to the back colour lets every area painted in that
            ' grey show through, which gives the borderless window its shape.
            Me.TransparencyKey = Color.FromArgb(190, 190, 190)

            gUtils.LocateMe(Me, False, "", False, False)

            ' The navigation list is copied into a private array sized to match, so later changes
            ' to the caller's list do not affect it. An empty list yields a zero-length array.
            ReDim _navList(navList.Count - 1)
            navList.CopyTo(_navList)

            ' Lists must be filled before ShowRowOnForm, because that step checks
            ' Product_Name.Items to decide whether the stored product has to be added.
            SetupInterface(productList)

            '--- formats/initializes things properly...
            If Not (dRow Is Nothing) Then
                ' A DBNull or empty ID both give a zero-length string here, so either one marks
                ' the record as new.
                _isNewRecord = dRow.Item("SalesBeans_ID").ToString.Length = 0

                If _isNewRecord Then
                    lblCaption.Text = "Add Sales Item"
                Else
                    lblCaption.Text = "Edit Sales Item"
                End If

                Me.ShowRowOnForm(dRow)

                ' Existing records get their totals recomputed and reformatted straight away. New
                ' records keep whatever the row supplied.
                If Not (_isNewRecord) Then
                    CalculateTotals()
                End If

            End If

            ' NewRow gives a row with the same schema, and copying ItemArray seeds it with the
            ' caller's values. Edits then go into this copy instead of the original.
            _thisRow = dRow.Table.NewRow()
            _thisRow.ItemArray = dRow.ItemArray()

            _isLoaded = True

            If Me.ShowDialog() = Windows.Forms.DialogResult.OK Then

                ' Copying the whole ItemArray back replaces every column of the caller's row in
                ' one step, using the values ReadRowFromForm wrote during validation.
                dRow.ItemArray = Me._thisRow.ItemArray()
                AddEditRecord = True

            End If

        Catch ex As Exception
            gLogs.WriteToLog(ex, True, "")

        End Try

    End Function

    ''' <summary>
    ''' Fills the State_Name and Product_Name lists and hooks Enter-to-advance handling onto the
    ''' entry fields. Errors are logged and not re-thrown, so the dialog still opens with partly
    ''' filled lists.
    ''' </summary>
    Private Sub SetupInterface(ByRef productList As List(Of String))

        Dim stateList As ArrayList = gUtils.GenerateStateList(False)

        Try
            With State_Name
                .Sorted = True
                .Items.Clear()
                ' With Sorted on, the empty entry sorts ahead of every non-empty name, which keeps
                ' a blank choice at the top of the list.
                .Items.Add("")

                If Not stateList Is Nothing Then
                    For Each s As String In stateList
                        .Items.Add(s)
                    Next
                End If

            End With

            stateList = Nothing

            With Product_Name
                .Sorted = True
                .Items.Clear()
                .Items.Add("")

                If Not (productList Is Nothing) Then
                    For Each prod As String In productList
                        .Items.Add(prod)
                    Next
                End If
            End With

            ' This clears only AddEditRecord's parameter variable, because that method received
            ' the list ByVal. The caller's list object is not cleared.
            productList = Nothing

            ' Only the direct children of pnlFlds are visited, so controls nested inside other
            ' containers on the panel get no Enter handling.
            For Each ctl As Object In Me.pnlFlds.Controls

                If TypeOf ctl Is TextBox Then
                    With DirectCast(ctl, TextBox)
                        ' Multiline boxes are skipped so Enter still inserts a line break in them
                        ' instead of jumping to the next field.
                        If Not .Multiline Then
                            AddHandler .KeyPress, AddressOf Control_KeyPress
                        End If
                    End With
                ElseIf TypeOf ctl Is ComboBox Then
                    With DirectCast(ctl, ComboBox)
                        AddHandler .KeyPress, AddressOf Control_KeyPress
                    End With
                End If
            Next

        Catch ex As Exception
            gLogs.WriteToLog(ex, False, "")

        End Try

    End Sub

    '=================================================================================
    'Misc. code
    Private Sub Control_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs)
        'press ENTER will automatically move to the next entry box

        On Error Resume Next

        ' Keys.Enter and Keys.Return share the same key code, 13, so both tests match the same
        ' carriage-return character.
        If e.KeyChar = ChrW(Keys.Enter) Or e.KeyChar = ChrW(Keys.Return) Then
            ' Marking the key as handled stops the control from processing the carriage return
            ' itself, such as the system beep in a single-line text box.
            e.Handled = True
            ' Moves forward through tab-stop controls within the sender's own parent, without
            ' descending into nested containers, and wraps from the last field back to the first.
            sender.Parent.SelectNextControl(sender, True, True, False, True)
        End If
    End Sub
    '=================================================================================
    '=================================================================================
    'FORM FUNCTIONS
    Private Sub ShowRowOnForm(ByRef dRow As DataRow)

        ' Sub to show previously retrieved row on dlg controls

        Dim sTmp As String = ""

        ' Copies every column into its control as text. DBNull becomes an empty string, and dates
        ' and numbers are reformatted for display where they parse.
        Try
            KeyID.Text = dRow.Item("KeyID").ToString

            sTmp = dRow.Item("Product_Name").ToString
            ' A product stored on the record but missing from the supplied list is added, so the
            ' existing value still shows and can be kept.
            If Not Product_Name.Items.Contains(sTmp) Then Product_Name.Items.Add(sTmp)
            Product_Name.Text = sTmp

            sTmp = dRow.Item("IsActive").ToString
            ' Only the exact text "Yes" checks the box. Any other value, including DBNull, leaves
            ' it unchecked.
            IsActive.Checked = (sTmp = "Yes")

            sTmp = dRow.Item("License_Key_Sent").ToString
            License_Key_Sent.Checked = (sTmp = "Yes")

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

            License_Key.Text = dRow.Item("License_Key").ToString
            Outlook_Msg_KeyID.Text = dRow.Item("Outlook_Msg_KeyID").ToString
            Merchant_Transaction_ID.Text = dRow.Item("Merchant_Transaction_ID").ToString

            Merchant_Name.Text = dRow.Item("Merchant_Name").ToString
            Fee_Formula.Text = dRow.Item("Fee_Formula").ToString

            '-----------------------------------------------------------------------------------
            'DATE ITEMS
            sTmp = dRow.Item("Transaction_Date").ToString
            If sTmp.Length > 0 Then
                ' A value that parses as a date is shown as a short date in the current culture.
                ' Unparseable text is shown as stored.
                If IsDate(sTmp) Then sTmp = CDate(sTmp).ToShortDateString
            End If
            Transaction_Date.Text = sTmp

            '-----------------------------------------------------------------------------------
            'CURRENCY ITEMS
            sTmp = dRow.Item("Product_Qty").ToString
            If sTmp.Length > 0 Then
                ' Quantity is shown with no decimals. Under US settings, 1500 becomes "1,500".
                If IsNumeric(sTmp) Then sTmp = FormatNumber(sTmp, 0)
            End If
            Product_Qty.Text = sTmp

            sTmp = dRow.Item("Product_Price").ToString
            If sTmp.Length > 0 Then
                ' Money fields get two decimals. Under US settings, 1234.5 becomes "1,234.50".
                ' Non-numeric text is left as it is.
                If IsNumeric(sTmp) Then sTmp = FormatNumber(sTmp, 2)
            End If
            Product_Price.Text = sTmp

            sTmp = dRow.Item("Merchant_Fee").ToString
            If sTmp.Length > 0 Then
                If IsNumeric(sTmp) Then sTmp = FormatNumber(sTmp, 2)
            End If
            Merchant_Fee.Text = sTmp

            sTmp = dRow.Item("Sales_Tax").ToString
            If sTmp.Length > 0 Then
                If IsNumeric(sTmp) Then sTmp = FormatNumber(sTmp, 2)
            End If
            Sales_Tax.Text = sTmp

            sTmp = dRow.Item("Total_Order").ToString
            If sTmp.Length > 0 Then
                If IsNumeric(sTmp) Then sTmp = FormatNumber(sTmp, 2)
            End If
            Total_Order.Text = sTmp

            sTmp = dRow.Item("Net_Order").ToString
            If sTmp.Length > 0 Then
                If IsNumeric(sTmp) Then sTmp = FormatNumber(sTmp, 2)
            End If
            Net_Order.Text = sTmp

            '-----------------------------------------------------------------------------------
            Key_Code_Generator.Text = dRow.Item("Key_Code_Generator").ToString
            Full_Address.Text = dRow.Item("Full_Address").ToString

            Transaction_Quarter.Text = dRow.Item("Transaction_Quarter").ToString
            Transaction_Year.Text = dRow.Item("Transaction_Year").ToString
            Transaction_Year_Month.Text = dRow.Item("Transaction_Year_Month").ToString

            Comments.Text = dRow.Item("Comments").ToString

            SalesBeans_ID.Text = dRow.Item("SalesBeans_ID").ToString

        Catch ex As Exception
            gLogs.WriteToLog(ex, True, "")

        End Try
    End Sub

    ''' <summary>
    ''' Writes every control back into dRow between BeginEdit and EndEdit, so the row sees the
    ''' changes as one edit. Checkboxes are stored as "Yes"/"No", and typed fields fall back to
    ''' defaults when their text does not parse.
    ''' </summary>
    Private Sub ReadRowFromForm(ByRef dRow As DataRow)

        ' Sub to read values from controls on form into a new row

        Dim sTmp As String = ""

        Try
            ' Starting an edit before the many assignments keeps the row's column-change work
            ' pending until EndEdit.
            dRow.BeginEdit()

            dRow.Item("KeyID") = KeyID.Text

            sTmp = "No"
            If IsActive.Checked Then sTmp = "Yes"
            dRow.Item("IsActive") = sTmp

            sTmp = "No"
            If License_Key_Sent.Checked Then sTmp = "Yes"
            dRow.Item("License_Key_Sent") = sTmp

            dRow.Item("Product_Name") = Product_Name.Text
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

            dRow.Item("License_Key") = License_Key.Text

            dRow.Item("Outlook_Msg_KeyID") = Outlook_Msg_KeyID.Text
            dRow.Item("Merchant_Transaction_ID") = Merchant_Transaction_ID.Text

            dRow.Item("Merchant_Name") = Merchant_Name.Text
            dRow.Item("Fee_Formula") = Fee_Formula.Text

            '-----------------------------------------------------------------------------------
            'DATE ITEMS
            dRow.Item("Transaction_Date") = DBNull.Value
            sTmp = Transaction_Date.Text
            If sTmp.Length > 0 Then
                If IsDate(sTmp) Then dRow.Item("Transaction_Date") = CDate(sTmp)
            End If

            '-----------------------------------------------------------------------------------
            'CURRENCY ITEMS
            dRow.Item("Product_Qty") = 0
            sTmp = Product_Qty.Text
            If sTmp.Length > 0 Then
                ' IsNumeric accepts group separators, so the "1,500" produced by FormatNumber
                ' converts back to 1500.
                If IsNumeric(sTmp) Then dRow.Item("Product_Qty") = CInt(sTmp)
            End If

            dRow.Item("Product_Price") = 0
            sTmp = Product_Price.Text
            If sTmp.Length > 0 Then
                If IsNumeric(sTmp) Then dRow.Item("Product_Price") = CDbl(sTmp)
            End If

            dRow.Item("Merchant_Fee") = 0
            sTmp = Merchant_Fee.Text
            If sTmp.Length > 0 Then
                If IsNumeric(sTmp) Then dRow.Item("Merchant_Fee") = CDbl(sTmp)
            End If

            dRow.Item("Sales_Tax") = 0
            sTmp = Sales_Tax.Text
            If sTmp.Length > 0 Then
                If IsNumeric(sTmp) Then dRow.Item("Sales_Tax") = CDbl(sTmp)
            End If

            dRow.Item("Total_Order") = 0
            sTmp = Total_Order.Text
            If sTmp.Length > 0 Then
                If IsNumeric(sTmp) Then dRow.Item("Total_Order") = CDbl(sTmp)
            End If

            dRow.Item("Net_Order") = 0
            sTmp = Net_Order.Text
            If sTmp.Length > 0 Then
                If IsNumeric(sTmp) Then dRow.Item("Net_Order") = CDbl(sTmp)
            End If

            '-----------------------------------------------------------------------------------
            dRow.Item("Key_Code_Generator") = Key_Code_Generator.Text
            dRow.Item("SalesBeans_ID") = SalesBeans_ID.Text

            dRow.Item("Transaction_Quarter") = Transaction_Quarter.Text
            dRow.Item("Transaction_Year") = Transaction_Year.Text
            dRow.Item("Transaction_Year_Month") = Transaction_Year_Month.Text

            dRow.Item("Comments") = Comments.Text

            dRow.EndEdit()

        Catch ex As Exception
            gLogs.WriteToLog(ex, False, "")
            ' The exception is re-thrown after logging, so ValidateInput's handler sees the
            ' failure and the dialog does not close with OK.
            Throw

        End Try
    End Sub


    '=================================================================================
    '=================================================================================
    'CONTROL EVENTS

    Private Sub fMain_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.Closing
        'make sure ini file options get saved...

        On Error Resume Next

        ' Saves the window's position as the form closes, whatever button or action closed it.
        gUtils.LocateMeSave(Me, "")
    End Sub

    Private Sub btnCancel_Click(sender As System.Object, e As System.EventArgs) Handles btnCancel.Click
        On Error Resume Next

        ' Setting DialogResult on a modal form closes it, and ShowDialog then returns Cancel to
        ' AddEditRecord.
        Me.DialogResult = Windows.Forms.DialogResult.Cancel

    End Sub

    Private Sub btnClose_Click(sender As System.Object, e As System.EventArgs) Handles btnClose.Click

        ' OK is set only after validation passes. Otherwise the dialog stays open with the user's
        ' entries intact.
        If ValidateInput() Then
            Me.DialogResult = Windows.Forms.DialogResult.OK
        End If

    End Sub

    Private Sub btnProduct_Click(sender As System.Object, e As System.EventArgs) Handles btnProduct.Click

        On Error Resume Next

        Dim s As String = dlgInput.ShowInputBox("Add A New Product", "Add Product", Me.Name, "", "")

        If s.Length > 0 Then

            ' A new name is added and selected only if the list does not already have it. Entering
            ' an existing name leaves the current selection unchanged.
            If Not Product_Name.Items.Contains(s) Then
                Product_Name.Items.Add(s)
                Product_Name.Text = s
            End If

        End If

    End Sub

    Private Sub btnLicenseKey_Click(sender As Object, e As EventArgs) Handles btnLicenseKey.Click
        '--- GENERATE A LICENSE KEY

        On Error Resume Next

        ' A generator stored on the record takes precedence over the Sales Settings default. If both
        ' are empty, the license key is left unchanged.
        Dim s As String = Me.Key_Code_Generator.Text

        If s.Length = 0 Then
            s = gPrefs.ReadSetting("SalesSettings", "SalesKeyGenerator", False)
        End If

        If s.Length > 0 Then
            ' The generated key replaces whatever is already in the License_Key box.
            Me.License_Key.Text = gLicense.GenerateKeyCodeByName(s)
        End If

    End Sub

    Private Sub picHelp_Click(sender As Object, e As EventArgs) Handles picHelp.Click

        On Error Resume Next

        gApp.ShowHelpTopic(Me.Name)

    End Sub


    Private Sub Main_Email_Address_DoubleClick(sender As Object, e As EventArgs) Handles Main_Email_Address.DoubleClick

        '--- send an email message to the merchant

        On Error Resume Next

        Dim s As String = Main_Email_Address.Text

        If s.Length > 0 Then
            ' The address is passed to Outlook only when the application reports Outlook as
            ' active. Otherwise the double-click does nothing.
            If gApp.AppOutlookActive Then

                gOutlook.SendEmailMessage(s, "", "", Nothing, "", "", True, "HTML", "")

            End If
        End If

    End Sub

    Private Sub Website_DoubleClick(sender As Object, e As EventArgs) Handles Website.DoubleClick

        '--- open the merchant's website in the DEFAULT web browser

        On Error Resume Next

        Dim s As String = Website.Text

        If s.Length > 0 Then

            gUtils.OpenWebSite(s)

        End If
    End Sub


    Private Sub Outlook_Msg_KeyID_DoubleClick(sender As Object, e As EventArgs) Handles Outlook_Msg_KeyID.DoubleClick

        On Error Resume Next

        Dim msgID As String = Outlook_Msg_KeyID.Text

        ' An empty message ID is ignored, so nothing is opened for records that have no linked
        ' email.
        If msgID.Length > 0 Then

            gOutlook.OpenMailItem(msgID, True)

        End If

    End Sub

    Private Sub btnMsgID_Click(sender As Object, e As EventArgs) Handles btnMsgID.Click

        On Error Resume Next

        If dlgQuestion.ShowQuestion("This will update the Message Key ID with the ID of the message you currently have selected.  Do you want to continue?", "Update ID?", Me.Name) Then

            ' The field is overwritten only after the user confirms and a non-empty ID comes back.
            ' Otherwise the old ID is kept and the user is told why.
            Dim sTmp As String = gOutlook.SelectedMessageID(False)
            If sTmp.Length > 0 Then
                Outlook_Msg_KeyID.Text = sTmp
            Else
                dlgMessage.ShowMessage("No ID was found; please be sure you have the associated email selected in your Outlook view.", "No Key", Me.Name)
            End If


        End If

    End Sub


    '=================================================================================
    'Business Logic

    Private Sub Product_Qty_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles _
                    Product_Qty.LostFocus, Product_Price.LostFocus

        ' Leaving either the quantity or the price box reformats all money fields and refreshes
        ' Total_Order and Net_Order.
        CalculateTotals()
    End Sub

    ''' <summary>
    ''' Total is quantity times price. Net is total minus merchant fee and sales tax. Example: qty 3
    ''' at 19.99 gives total 59.97, and with fee 2.10 and tax 0 the net is 57.87. All six boxes are
    ''' then rewritten with formatted values.
    ''' </summary>
    Private Sub CalculateTotals()

        ' Quantity starts at 1, so a blank or non-numeric quantity box is rewritten as "1" while
        ' the total stays 0.
        Dim qty As Integer = 1
        Dim price As Double = 0
        Dim fee As Double = 0
        Dim tax As Double = 0
        Dim total As Double = 0
        Dim net As Double = 0

        Try

            '--- get values first so they are all in variables
            If Product_Qty.Text.Length > 0 Then
                If IsNumeric(Product_Qty.Text) Then
                    qty = CInt(Product_Qty.Text)

                    ' The price is read only when the quantity parsed. With a bad quantity, the
                    ' price box is reset to 0.00.
                    If Product_Price.Text.Length > 0 Then
                        If IsNumeric(Product_Price.Text) Then
                            price = CDbl(Product_Price.Text)

                            total = qty * price

                        End If
                    End If

                End If
            End If

            '-----------------------------------------------------------------------------------
            'total

            net = total

            ' Fee and tax are read only for a positive total. With a total of 0, their variables
            ' stay 0, so both boxes are reset to 0.00 and net is 0.00.
            If (total > 0) Then

                '-----------------------------------------------------------------------------------
                'get fee
                If Merchant_Fee.Text.Length > 0 Then
                    If IsNumeric(Merchant_Fee.Text) Then
                        fee = CDbl(Merchant_Fee.Text)
                        net = net - fee

                    End If
                End If

                '-----------------------------------------------------------------------------------
                'get tax

                If Sales_Tax.Text.Length > 0 Then
                    If IsNumeric(Sales_Tax.Text) Then
                        tax = CDbl(Sales_Tax.Text)
                        net = net - tax

                    End If
                End If

            End If

            '-----------------------------------------------------------------------------------
            'Now set the formatted values into the textboxes
            Product_Qty.Text = FormatNumber(qty, 0)
            Product_Price.Text = FormatNumber(price, 2)

            Merchant_Fee.Text = FormatNumber(fee, 2)
            Sales_Tax.Text = FormatNumber(tax, 2)

            Total_Order.Text = FormatNumber(total, 2)
            Net_Order.Text = FormatNumber(net, 2)

        Catch ex As Exception
            gLogs.WriteToLog(ex, False, "")

        End Try

    End Sub

    ''' <summary>
    ''' Returns True only when the form's values, written into _thisRow, pass the application's
    ''' checks for the sales table. A non-empty message means failure and is shown to the user.
    ''' </summary>
    Private Function ValidateInput() As Boolean

        '------------------------------------------------------------------------------------
        'code to see if the user left any necessary fields blank.
        'a blank Key item, if left blank, will create havoc
        'with the data.            

        ValidateInput = False

        Dim sTmp As String = ""

        '-----------------------------------------------------------------------------------
        'Validate key / required fields

        Try
            ' The form is read into the working row before validating, so the checks see what was
            ' typed. This is also what AddEditRecord later copies back on OK.
            ReadRowFromForm(_thisRow)

            ' An empty returned string means the row passed. Any text is the message listing what
            ' is incomplete.
            sTmp = gApp.ValidateInput(_thisRow, False, gApp.TBL_SALES)

            If sTmp.Length > 0 Then
                dlgMessage.ShowMessage(sTmp, "Incomplete Entry", Me.Name)
                Exit Function
            End If

            ValidateInput = True

        Catch ex As Exception
            ' An exception from ReadRowFromForm or the check lands here, and the dialog stays
            ' open.
            gLogs.WriteToLog(ex, True, "")
            ValidateInput = False

        End Try

    End Function

    '=================================================================================
    'DRAG EVENTS

    Private Sub Me_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles btnMove.MouseDown
        ' Only btnMove's mouse events drive the drag. The form has no border, so this is the way
        ' to move it.
        FormMouseDown(sender, e)
    End Sub

    Private Sub Me_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles btnMove.MouseUp
        FormMouseUp(sender, e)
    End Sub


    Private Sub Me_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles btnMove.MouseMove
        FormMouseMove(sender, e)
    End Sub

    Friend Sub FormMouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)

        '----------------------------------------------------
        'use with MouseMove and MouseUp to relocate the dialog
        'window on the screen
        '----------------------------------------------------

        On Error Resume Next

        ' Records the press point relative to btnMove. Only the left button starts a drag.
        If e.Button = Windows.Forms.MouseButtons.Left Then
            _blnMoving = True
            _mouseX = e.X
            _mouseY = e.Y
        End If

    End Sub

    Friend Sub FormMouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)

        '----------------------------------------------------
        'use with MouseMove and MouseDown to relocate the dialog
        'window on the screen
        '----------------------------------------------------

        On Error Resume Next

        If e.Button = Windows.Forms.MouseButtons.Left Then
            _blnMoving = False
        End If

    End Sub

    Friend Sub FormMouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)

        '----------------------------------------------------
        'use with MouseDown and MouseUp to relocate the dialog
        'window on the screen
        '----------------------------------------------------

        On Error Resume Next

        ' The form moves by the pointer's shift from the recorded point. Because btnMove moves
        ' with the form, the offset stays fixed. Example: pressed at (10,5) and moved to (14,2),
        ' the form shifts 4 right and 3 up.
        If _blnMoving Then
            Dim pt As New Point
            pt.X = Me.Location.X + (e.X - _mouseX)
            pt.Y = Me.Location.Y + (e.Y - _mouseY)
            Me.Location = pt
        End If

    End Sub

End Class
