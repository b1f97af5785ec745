' Runs a borderless, draggable window with four financial calculators: loan amortization, time to
' pay off a loan, monthly savings toward a goal, and future value of monthly savings. Each
' calculator sits on its own panel, and _utilType names the one that is visible. Calculation
' dispatches on _utilType to a Calculate routine that checks its fields, calls the Visual Basic
' financial functions Pmt, PPmt, NPer or FV, and then calls a matching Save routine that writes a
' plain-text report into one of the _textData fields. Copy and Print read only those report
' strings, so they stay empty until a calculation or a settings restore fills them. Field values
' and the selected calculator are saved to gPrefs under "Finance" when the form closes, and
' ShowCalculator reads them back and recalculates before the form is shown.
Imports System.ComponentModel
Friend Class dlgFinancials
    Private _isLoaded As Boolean = False
    Private _delimPipe As String = "|"
    Private _isCalculated As Boolean = False
    ''' <summary>
    ''' Holds the last report text built by each calculator's Save routine. btnCopy_Click and
    ''' btnPrint_Click pick one of these by _utilType, and ClearFields empties the one for the
    ''' active calculator. _textData holds whichever report was built most recently.
    ''' </summary>
    Private _textDataLoans As String = ""
    Private _textDataSavings As String = ""
    Private _textDataFuture As String = ""
    Private _textDataTime As String = ""
    Private _textData As String = ""
    'Loans:
    Private _dblLoanAmt As Double = 0
    Private _dblIntAmt As Double = 0
    Private _intYears As Integer = 0
    Private _intNumPayments As Integer = 0
    Private _dblPayment As Double = 0
    Private _dblTotPrincipal As Double = 0
    Private _dblTotInterest As Double = 0
    'Time
    Private _utilType As String = "Loans"
    Private _myAppName As String = My.Application.Info.AssemblyName
    ''' <summary>
    ''' Time-to-pay state. The rate is kept as an annual fraction, and months and years are Doubles
    ''' because the period count from NPer is usually not a whole number.
    ''' </summary>
    Private _timeLoanAmount As Double = 0
    Private _timeIntRate As Double = 0
    Private _timeMonthlyPymt As Double = 0
    Private _timeNumMonths As Double = 0
    Private _timeNumYears As Double = 0
    'Savings Goal
    Private _saveAmount As Double = 0
    Private _saveIntRate As Double = 0
    Private _saveNumYears As Double = 0
    Private _saveMonthlyAmt As Double = 0
    'Future Value
    Private _fvPresentValue As Double = 0
    Private _fvIntRate As Double = 0
    Private _fvNumYears As Double = 0
    Private _fvMonthlyAmt As Double = 0
    Private _fvAmount As Double = 0
    ''' <summary>
    ''' Drag state. A left-button press on btnMove sets the flag and records the cursor's offset
    ''' inside that control in _mouseX and _mouseY.
    ''' </summary>
    Private _blnMoving As Boolean = False
    Private _mouseX As Integer
    Private _mouseY As Integer
    ' ***************************************************************************************************
    ' Form Initialization & Appearance
    ' ***************************************************************************************************
    '
    '
    ' Show Calculator: Display the Calculator at its saved location
    '
    Friend Sub ShowCalculator()
        Dim returnCode As Boolean = False
        Try
            ' The form stays hidden while its appearance, contents and position are changed, and
            ' is shown once all of them are set.
            Me.Hide()
            Me.DoubleBuffered = True
            Me.StartPosition = FormStartPosition.Manual
            Me.FormBorderStyle = FormBorderStyle.None
            ' BackColor and TransparencyKey are the same gray, so any area painted only with the
            ' form background is drawn see-through. Only the panels and controls of the borderless
            ' window stay visible.
            Me.BackColor = Color.FromArgb(CType(CType(190, Byte), Integer), CType(CType(190, Byte), Integer), CType(CType(190, Byte), Integer))
            Me.TransparencyKey = Color.FromArgb(CType(CType(190, Byte), Integer), CType(CType(190, Byte), Integer), CType(CType(190, Byte), Integer))
            Me.ShowInTaskbar = True
            ' This must run before LocateMe and Show, because it restores the saved values,
            ' recalculates, and picks the visible panel.
            Me.InitializeCalculators()
            gUtils.LocateMe(Me, False, "", False, False)
            _isLoaded = True
            Me.Show()
            Me.BringToFront()
            ' When only one monitor is attached, a window that gUtils.AmIOnThePrimaryScreen
            ' reports as off the primary screen is moved onto it.
            If Screen.AllScreens.Count = 1 Then
                If gUtils.AmIOnThePrimaryScreen(Me) = False Then
                    Dim newLocation As Rectangle = New Rectangle
                    gUtils.MoveToPrimaryScreen(newLocation, Me)
                End If
            End If
        Catch ex As System.Exception
            gLogs.WriteToLog(ex, True, "")
        End Try
    End Sub

    Private Sub picMinimize_Click(sender As Object, e As EventArgs) Handles picMinimize.Click
        Me.WindowState = FormWindowState.Minimized
    End Sub
    '
    ' btnClose_Click:
    '
    Private Sub btnClose_Click(sender As Object, e As EventArgs) Handles btnClose.Click
        On Error Resume Next
        ' Closing raises fMain_Closing, which saves the field values and the window position.
        Me.Close()
    End Sub
    '
    ' Form Closing: Save form location for next time
    '
    Private Sub fMain_Closing(sender As Object, e As CancelEventArgs) Handles Me.Closing
        ' Errors are ignored so a failed save never stops the window from closing. The field
        ' settings are saved before the window location.
        On Error Resume Next
        Me.SaveSettings()
        gUtils.LocateMeSave(Me, "")
    End Sub
    '
    ' InitializeCalculators: Register Enter key handling, restore settings and show the selected calculator
    '
    Private Sub InitializeCalculators()
        Dim s As String = ""
        Try
            'Register the controls for Enter = Tab
            For Each cntrl As Object In Me.tPnlLoans.Controls
                If TypeOf (cntrl) Is TextBox Then
                    Dim txt As TextBox = CType(cntrl, TextBox)
                    AddHandler txt.KeyPress, AddressOf Control_KeyPress
                End If
            Next
            For Each cntrl As Object In Me.tPnlTime.Controls
                If TypeOf (cntrl) Is TextBox Then
                    Dim txt As TextBox = CType(cntrl, TextBox)
                    AddHandler txt.KeyPress, AddressOf Control_KeyPress
                End If
            Next
            For Each cntrl As Object In Me.tPnlSave.Controls
                If TypeOf (cntrl) Is TextBox Then
                    Dim txt As TextBox = CType(cntrl, TextBox)
                    AddHandler txt.KeyPress, AddressOf Control_KeyPress
                End If
            Next
            For Each cntrl As Object In Me.tPnlFuture.Controls
                If TypeOf (cntrl) Is TextBox Then
                    Dim txt As TextBox = CType(cntrl, TextBox)
                    AddHandler txt.KeyPress, AddressOf Control_KeyPress
                End If
            Next
            ' An empty setting keeps the default "Loans". Any other stored text becomes the
            ' selected calculator exactly as it was stored.
            s = gPrefs.ReadSetting("Finance", "MoneyBeansOption", False)
            If s.Length > 0 Then
                _utilType = s
            End If
            ' Settings are read before the panel is chosen, so restored values and rebuilt reports
            ' are already in place when the calculator appears.
            ReadSettings()
            Me.ShowSelectedCalculator()
        Catch ex As Exception
            gLogs.WriteToLog(ex, True, "")
        End Try
    End Sub
    '
    ' Control_KeyPress: Use the Enter key like Tab
    '
    Private Sub Control_KeyPress(sender As Object, e As KeyPressEventArgs)
        On Error Resume Next
        ' Keys.Return and Keys.Enter share the value 13, so either test matches the carriage
        ' return the TextBox receives. Marking the key as handled keeps the character out of the
        ' box.
        If e.KeyChar = Chr(Keys.Return) Or e.KeyChar = Chr(Keys.Enter) Then
            e.Handled = True
            ' This is a late-bound call on the sender's parent panel. It moves forward to the next
            ' tab stop among that panel's own controls and wraps past the last one. Any failure is
            ' swallowed by On Error Resume Next.
            sender.Parent.SelectNextControl(sender, True, True, False, True)
        End If
    End Sub
    '
    ' Help screen
    '
    Private Sub picHelp_Click(sender As Object, e As EventArgs) Handles picHelp.Click
        On Error Resume Next
        ' The form's Name is passed as the help topic key.
        gApp.ShowHelpTopic(Me.Name)
    End Sub

    ' *****************************************************************************************************
    ' Load & Save user Preferences
    ' *****************************************************************************************************
    Private Sub ReadSettings()
        Dim pName As String = ""
        Dim wk As String = ""
        Dim amountTextBoxes As String
        Dim noFormatTextBoxes As String
        Dim valueList() As String = Nothing
        Dim cnt As Integer = 0
        Try
            ' Both name lists serve as control names and as setting keys, and they must match the
            ' lists in SaveSettings so each value is read back into the box it came from. Amount
            ' boxes are stored as bare numbers and get currency formatting here. Boxes in the
            ' second list are restored exactly as saved.
            amountTextBoxes = "txtLoanAmt|txtTotalPymts|txtTotalInt|txtPayment|txtBalance|" _
                   & "txtSaveAmount|txtSaveMonthlyAmt|txtTimeAmount|txtTimeMonthPymt|" _
                   & "txtFVPresentValue|txtFVMonthlyAmt|txtFVAmount"
            noFormatTextBoxes = "txtIntRate|txtYears|txtMonths|txtSaveIntRate|txtSaveYears|" _
                   & "txtTimeIntRate|txtTimeMonths|txtTimeYears|txtFVIntRate|txtFVYears"
            valueList = amountTextBoxes.Split("|")
            For cnt = 0 To valueList.GetUpperBound(0)
                Dim ctls() As Control = Nothing
                ' Controls.Find also searches nested panels. A name with no match, or with more
                ' than one match, is skipped.
                ctls = Me.Controls.Find(valueList(cnt), True)
                If Not ctls Is Nothing Then
                    If ctls.Length = 1 Then
                        pName = gPrefs.ReadSetting("Finance", valueList(cnt), False)
                        If pName.Length > 0 Then
                            ' A stored amount that is not numeric is not shown, so that box keeps
                            ' whatever it held before.
                            If IsNumeric(pName) Then
                                ctls(0).Text = FormatCurrency(CDbl(pName), 2, , , )
                            End If
                        End If
                    End If
                End If
            Next
            valueList = Nothing
            valueList = noFormatTextBoxes.Split("|")
            For cnt = 0 To valueList.GetUpperBound(0)
                Dim ctls() As Control = Nothing
                ctls = Me.Controls.Find(valueList(cnt), True)
                If Not ctls Is Nothing Then
                    If ctls.Length = 1 Then
                        pName = gPrefs.ReadSetting("Finance", valueList(cnt), False)
                        If pName.Length > 0 Then
                            ctls(0).Text = pName
                        End If
                    End If
                End If
            Next
            valueList = Nothing
            ' After restoring, the loan calculator is fully recalculated. That shows a message and
            ' stops at the first missing or invalid loan field. The other three calculators only
            ' rebuild their report text from the restored boxes; their results are not computed
            ' again.
            If txtLoanAmt.Text.Length > 0 Then
                Me.CalculateLoanPayments()
            End If
            If txtTimeMonthPymt.Text.Length > 0 Then
                Me.SaveTimeToPay()
            End If
            If txtSaveYears.Text.Length > 0 Then
                Me.SaveSavingsGoal()
            End If
            If txtFVMonthlyAmt.Text.Length > 0 Then
                Me.SaveFutureValueInfo()
            End If
        Catch ex As Exception
            gLogs.WriteToLog(ex, True, "")
        End Try
    End Sub
    '
    ' SaveSettings: Save the selected calculator and the field values
    '
    Private Sub SaveSettings()
        Dim pName As String = ""
        Dim wk As String = ""
        Dim amountTextBoxes As String
        Dim noFormatTextBoxes As String
        Dim valueList() As String = Nothing
        Dim cnt As Integer = 0
        Try

            ' The selected calculator is saved first, so it is kept even if a later field save
            ' drops into the Catch.
            If _utilType.Length > 0 Then
                gPrefs.SaveSetting("Finance", "MoneyBeansOption", _utilType, False)
            End If
            amountTextBoxes = "txtLoanAmt|txtTotalPymts|txtTotalInt|txtPayment|txtBalance|" _
                   & "txtSaveAmount|txtSaveMonthlyAmt|txtTimeAmount|txtTimeMonthPymt|" _
                   & "txtFVPresentValue|txtFVMonthlyAmt|txtFVAmount"
            noFormatTextBoxes = "txtIntRate|txtYears|txtMonths|txtSaveIntRate|txtSaveYears|" _
                   & "txtTimeIntRate|txtTimeMonths|txtTimeYears|txtFVIntRate|txtFVYears"
            valueList = amountTextBoxes.Split("|")
            For cnt = 0 To valueList.GetUpperBound(0)
                Dim ctls() As Control = Nothing
                ctls = Me.Controls.Find(valueList(cnt), True)
                If Not ctls Is Nothing Then
                    If ctls.Length = 1 Then
                        ' Each box is trimmed in place, so the visible text changes too.
                        ctls(0).Text = ctls(0).Text.Trim
                        If ctls(0).Text.Length > 0 Then
                            If IsNumeric(ctls(0).Text) Then
                                ' Amounts are saved as plain numbers. CDbl turns the formatted
                                ' text back into a number, such as 1250 for "$1,250.00", so
                                ' ReadSettings can apply FormatCurrency to it again.
                                gPrefs.SaveSetting("Finance", ctls(0).Name, CDbl(ctls(0).Text).ToString, False)
                            End If
                        End If
                    End If
                End If
            Next
            valueList = Nothing
            valueList = noFormatTextBoxes.Split("|")
            For cnt = 0 To valueList.GetUpperBound(0)
                Dim ctls() As Control = Nothing
                ctls = Me.Controls.Find(valueList(cnt), True)
                If Not ctls Is Nothing Then
                    If ctls.Length = 1 Then
                        ctls(0).Text = ctls(0).Text.Trim
                        If ctls(0).Text.Length > 0 Then
                            ' Rates and period counts are saved exactly as displayed, including
                            ' any % sign or separators.
                            gPrefs.SaveSetting("Finance", ctls(0).Name, ctls(0).Text, False)
                        End If
                    End If
                End If
            Next
            valueList = Nothing
        Catch ex As Exception
            gLogs.WriteToLog(ex, True, "")
        End Try
    End Sub
    '
    ' Format All TextBox: Format and recalculate when the focus is lost
    '
    Private Sub FormatAllTExt(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtLoanAmt.LostFocus, txtYears.LostFocus, _
                                                                                txtTimeAmount.LostFocus, txtTimeMonthPymt.LostFocus, txtTimeIntRate.LostFocus, txtTimeMonths.LostFocus, _
                                                                                txtSaveAmount.LostFocus, txtSaveYears.LostFocus, txtSaveIntRate.LostFocus, _
                                                                                txtFVPresentValue.LostFocus, txtFVMonthlyAmt.LostFocus, txtFVIntRate.LostFocus, _
                                                                                txtFVAmount.LostFocus, txtIntRate.LostFocus
        Dim txt As TextBox = CType(sender, TextBox)
        Dim amt As Double = 0
        '
        ' Format based on control names:
        '     Interest rates get a %
        '     "txtTimeMonths" is an integer or one decimal
        '     Years are one decimal
        '     Remainder is Currency format
        '
        Try
            With txt
                ' Empty boxes are not reformatted, but they still go on to the recalculate or
                ' move-focus step below.
                If Not .Text.Length = 0 Then
                    Dim ss As String = .Text
                    Dim cc As String = .Name
                    Select Case cc
                        ' Rates only gain a trailing % here. The Calculate routines strip it off
                        ' before parsing, so typing 5 shows "5%", which later becomes 0.05.
                        Case "txtIntRate", "txtTimeIntRate", "txtFVIntRate", "txtSaveIntRate"
                            If Not ss.Contains("%") Then
                                ss = ss & "%"
                            End If
                        Case "txtTimeMonths"
                            If IsNumeric(ss) Then
                                ss = FormatNumber(CInt(ss), 1)
                                If CDbl(ss) Mod 1 = 0 Then
                                    ss = FormatNumber(CInt(ss), 0).ToString
                                Else
                                    ss = FormatNumber(CDbl(ss), 1).ToString
                                End If
                            End If
                        ' Year counts show one decimal, so 3 becomes "3.0".
                        Case "txtYears", "txtSaveYears"
                            If IsNumeric(ss) Then
                                ss = FormatNumber(CDbl(ss), 1)
                            End If
                        Case Else
                            ' Every other box holds an amount, so 1250 becomes currency text in
                            ' the current culture, such as "$1,250.00".
                            If IsNumeric(ss) Then
                                ss = FormatCurrency(CDbl(ss), 2, , , )
                            End If
                    End Select
                    .Text = ss
                End If
            End With
            ' Leaving loan years, the time-to-pay payment, savings years or the future-value
            ' monthly amount runs the Calculate dispatch; any other box calls SelectNextControl
            ' instead. The dispatch goes by _utilType, not by the panel the box belongs to.
            Select Case txt.Name
                Case "txtYears", "txtTimeMonthPymt", "txtSaveYears", "txtFVMonthlyAmt"
                    CalculatePayments()
                Case Else
                    txt.SelectNextControl(Nothing, True, True, False, True)
            End Select
        Catch ex As System.Exception
            gLogs.WriteToLog(ex, True, "")
        End Try

    End Sub
    ''' <summary>
    ''' Swallows the key so that neither the KeyPress event nor the character reaches the control.
    ''' </summary>
    Private Sub SuppressKeyStroke(sender As Object, e As KeyEventArgs)
        e.SuppressKeyPress = True
    End Sub
    '
    ' Copy to Clipboard
    '
    Private Sub btnCopy_Click(sender As Object, e As EventArgs) Handles btnCopy.Click
        Dim txtData As String = ""
        Try
            ' Copies the report for the selected calculator only if its Save routine has filled
            ' it. An empty report copies nothing and shows no message.
            Select Case _utilType
                Case "Loans" ' the Amortization info is on the Screen
                    txtData = _textDataLoans
                Case "Time"
                    txtData = _textDataTime
                Case "Savings"
                    txtData = _textDataSavings
                Case "Future"
                    txtData = _textDataFuture
            End Select
            If txtData.Length > 0 Then
                My.Computer.Clipboard.SetText(txtData)
                Dim wk As String = ""
                Select Case _utilType
                    Case "Loans" ' the Amortization info is on the Screen
                        wk = "The Amortization information is on the Windows Clipboard. "
                    Case "Time"
                        wk = "The Time To Pay information is on the Windows Clipboard. "
                    Case "Savings"
                        wk = "The Monthly Savings information is on the Windows Clipboard. "
                    Case "Future"
                        wk = "The Future Value information is on the Windows Clipboard. "
                End Select
                If wk.Length > 0 Then
                    wk = wk & vbNewLine & vbNewLine & "Open another application, such as Word or NotePad and Paste (Ctrl+V) the data into an open document or file."
                    dlgMessage.ShowMessage(wk, "FYI", Me.Name)
                End If
            End If
        Catch ex As System.Exception
            gLogs.WriteToLog(ex, True, "")
        End Try
    End Sub
    '
    ' Format and Print the Amortization info:
    '
    Private Sub btnPrint_Click(sender As Object, e As EventArgs) Handles btnPrint.Click
        Dim data As String = ""
        Dim bar As String = ""
        Dim rptTitle As String = ""
        Try
            Select Case _utilType
                Case "Loans" ' the Amortization info is on the Screen
                    data = _textDataLoans
                    rptTitle = "Loan Amortization"
                Case "Time"
                    data = _textDataTime
                    rptTitle = "Time To Pay Loan"
                Case "Savings"
                    data = _textDataSavings
                    rptTitle = "Savings Goal"
                Case "Future"
                    data = _textDataFuture
                    rptTitle = "Future Value"
            End Select
            If data.Length > 0 Then
                ' A monospaced font keeps the space-padded columns of the report aligned. The
                ' Using block disposes the font once PrintText returns.
                Using f As Font = New Font("Courier New", 9, FontStyle.Regular)
                    gPrintText.PrintText(data, f, False, "", rptTitle, 0, 0)
                End Using
            End If
        Catch ex As System.Exception
            gLogs.WriteToLog(ex, True, "")
        End Try
    End Sub
    '
    ' Show Requested Calculator
    '
    Private Sub btnLoans_Click(sender As Object, e As EventArgs) Handles btnLoans.Click
        ' Each calculator button changes only the selection and the visible panel. The values and
        ' reports of every panel are left as they are.
        _utilType = "Loans"
        Me.ShowSelectedCalculator()
    End Sub
    Private Sub btnSavings_Click(sender As Object, e As EventArgs) Handles btnSavings.Click
        _utilType = "Savings"
        Me.ShowSelectedCalculator()
    End Sub
    Private Sub btnTime_Click(sender As Object, e As EventArgs) Handles btnTime.Click
        _utilType = "Time"
        Me.ShowSelectedCalculator()
    End Sub
    Private Sub btnFuture_Click(sender As Object, e As EventArgs) Handles btnFuture.Click
        _utilType = "Future"
        Me.ShowSelectedCalculator()
    End Sub
    Private Sub ShowSelectedCalculator()
        Dim t As String = ""
        ' Every panel is placed at the same point, so whichever one is visible fills that area.
        Dim x As Integer = 180
        Dim y As Integer = 90
        Try
            ' All panels are hidden first. A _utilType that matches no case leaves them all hidden
            ' and sets the help text to empty.
            Me.tPnlFuture.Visible = False
            Me.tPnlLoans.Visible = False
            Me.tPnlSave.Visible = False
            Me.tPnlTime.Visible = False
            Select Case _utilType
                ' An empty selection shows the loan panel.
                Case "Loans", ""
                    t = "Use this calculator to create an amortization schedule. Click 'Print' to view and print it."
                    Me.tPnlLoans.Left = x
                    Me.tPnlLoans.Top = y
                    Me.tPnlLoans.Visible = True
                Case "Time"
                    t = "How many months will it take to pay off a loan at a fixed amount and interest rate each month."
                    Me.tPnlTime.Left = x
                    Me.tPnlTime.Top = y
                    Me.tPnlTime.Visible = True
                Case "Savings"
                    t = "How much you need to save each month to reach the goal amount in the specified number of years."
                    Me.tPnlSave.Left = x
                    Me.tPnlSave.Top = y
                    Me.tPnlSave.Visible = True
                Case "Future"
                    t = "What your monthly investments will be worth after a specified number of years & fixed interest rate."
                    Me.tPnlFuture.Left = x
                    Me.tPnlFuture.Top = y
                    Me.tPnlFuture.Visible = True
            End Select

            Me.lblHelp.Text = t
            ' Keeps the minimize button above the panel that was just shown.
            picMinimize.BringToFront()
        Catch ex As System.Exception
            gLogs.WriteToLog(ex, True, "")
        End Try
    End Sub

    Private Sub btnClear_Click(sender As Object, e As EventArgs) Handles btnClear.Click
        Me.ClearFields()
    End Sub
    Private Sub ClearFields()
        Try
            Select Case _utilType
                Case "Loans"
                    ' Only controls whose names start with "txt" are blanked, so labels keep their
                    ' captions. Clearing the report string also makes Copy and Print do nothing
                    ' for this calculator until it is calculated again.
                    For Each ctl As Control In Me.tPnlLoans.Controls
                        If ctl.Name.StartsWith("txt") Then
                            ctl.Text = ""
                        End If
                    Next
                    _textDataLoans = ""
                Case "Time"
                    For Each ctl As Control In Me.tPnlTime.Controls
                        If ctl.Name.StartsWith("txt") Then
                            ctl.Text = ""
                        End If
                    Next
                    _textDataTime = ""
                Case "Savings"
                    For Each ctl As Control In Me.tPnlSave.Controls
                        If ctl.Name.StartsWith("txt") Then
                            ctl.Text = ""
                        End If
                    Next
                    _textDataSavings = ""
                Case "Future"
                    For Each ctl As Control In Me.tPnlFuture.Controls
                        If ctl.Name.StartsWith("txt") Then
                            ctl.Text = ""
                        End If
                    Next
                    _textDataFuture = ""
                Case "All"
                    ' Calls ClearFields again once for each name in the pipe-separated list,
                    ' switching _utilType to that name each time. The list holds only "Loans", so
                    ' this clears the loan panel and leaves _utilType set to "Loans".
                    Dim wk() As String = "Loans".Split("|")
                    For Each utilType As String In wk
                        _utilType = utilType
                        Call ClearFields()
                    Next
                    wk = Nothing
            End Select
            _isCalculated = False
        Catch ex As System.Exception
            gLogs.WriteToLog(ex, True, "")
        End Try
    End Sub
    '
    ' ***************************************************************************************************
    ' Begin functional code
    ' ***************************************************************************************************
    '
    Private Sub btnCalculate_Click(sender As Object, e As EventArgs) Handles btnCalculate.Click
        Call CalculatePayments()
    End Sub
    ''' <summary>
    ''' Routes to the calculator named by _utilType. An empty or unknown name calculates nothing.
    ''' </summary>
    Private Sub CalculatePayments()
        Try
            Select Case _utilType
                Case "Loans"
                    CalculateLoanPayments()
                Case "Time"
                    CalculateTimeToPay()
                Case "Savings"
                    CalculateSavingsGoal()
                Case "Future"
                    CalculateFutureValue()
            End Select
        Catch ex As System.Exception
            gLogs.WriteToLog(ex, True, "")
        End Try
    End Sub
    '
    ' Calculate Loan Payments
    '
    Private Sub CalculateLoanPayments()
        Try
            Dim s As String = txtLoanAmt.Text.Trim
            ' Fields are checked in screen order. The first invalid one shows a message, takes the
            ' focus and ends the calculation. Fields already checked stay reformatted, and any
            ' results from an earlier calculation stay on screen.
            If Not IsNumeric(s) Then
                dlgMessage.ShowMessage("Please enter the Loan Amount.", "More Info Required", Me.Name)
                txtLoanAmt.Select()
                Exit Sub
            End If
            _dblLoanAmt = CDbl(s)
            txtLoanAmt.Text = FormatCurrency(_dblLoanAmt, 2, , , )
            s = txtIntRate.Text.Trim
            ' A % typed by the user or added by FormatAllTExt is removed before the numeric check.
            ' The rate is then made into a fraction, so 5 or "5%" becomes 0.05 and is shown back
            ' as "5.00%".
            s = Replace(s, "%", "")
            If Not IsNumeric(s) Then
                dlgMessage.ShowMessage("Please enter the Annual Interest Rate.", "More Info Required", Me.Name)
                txtIntRate.Select()
                Exit Sub
            End If
            _dblIntAmt = CDbl(s)
            _dblIntAmt = _dblIntAmt / 100
            txtIntRate.Text = FormatPercent(_dblIntAmt, 2, , , )
            s = txtYears.Text.Trim
            If Not IsNumeric(s) Then
                dlgMessage.ShowMessage("Please enter the number of years for this loan.", "More Info Required", Me.Name)
                txtYears.Select()
                Exit Sub
            End If
            ' Only whole years pass this check. For 2.5, CInt gives 2, which differs from 2.5, so
            ' it is rejected; 3 and "3.0" pass.
            If CDbl(txtYears.Text) <> CInt(txtYears.Text) Then
                dlgMessage.ShowMessage("Please enter a full year value.", "More Info Required", Me.Name)
                txtYears.Select()
                Exit Sub
            End If
            _intYears = CInt(txtYears.Text)

            _intNumPayments = _intYears * 12

            ' Pmt gets the monthly rate and a negative present value, so the payment comes out
            ' positive. For example, 10,000 at 5% over 1 year gives 12 payments of about 856.07.
            _dblPayment = Pmt(_dblIntAmt / 12, _intNumPayments, -_dblLoanAmt, 0, DueDate.EndOfPeriod)

            ' The loan amount is read again from the currency-formatted box. The totals are reset
            ' to zero before CalculateAmortization adds them up.
            _dblLoanAmt = CDbl(txtLoanAmt.Text)
            _dblTotPrincipal = 0
            _dblTotInterest = 0

            ' The result boxes are filled only when the schedule was built without an exception.
            ' The ending balance is always shown as zero.
            If Me.CalculateAmortization Then
                txtMonths.Text = FormatNumber(_intNumPayments, 0, , , )
                txtTotalPymts.Text = CStr(FormatCurrency(_dblTotPrincipal + _dblTotInterest, 2, , , ))
                txtTotalInt.Text = CStr(FormatCurrency(_dblTotInterest, 2, , , ))
                txtPayment.Text = CStr(FormatCurrency(_dblPayment, 2, , , ))
                txtBalance.Text = CStr(FormatCurrency(0, 2, , , ))
                btnClear.Enabled = True
                btnCopy.Enabled = True
            Else
                dlgMessage.ShowMessage("Unable to calculate loan payments.  Please re-enter the amounts and click 'Calculate' again.", "Unknown Error", Me.Name)
            End If

        Catch ex As System.Exception
            gLogs.WriteToLog(ex, True, "")
        End Try
    End Sub
    '
    ' Calculate Amortization for LoanPayments routine
    '
    Private Function CalculateAmortization() As Boolean
        Dim returnCode As Boolean = True
        Dim prevPrincipal As Double
        Dim prevInterest As Double

        ' Row 0 holds only the starting balance, rows 1 to N hold one payment each, and row N+1
        ' holds the totals. Columns 0 to 4 are number, payment, principal, interest and balance;
        ' the last two columns stay empty. For 12 payments the rows run from 0 to 13.
        Dim dAry(_intNumPayments + 1, 6) As Object

        Try
            dAry(0, 4) = FormatNumber(_dblLoanAmt, 2)

            Dim dblTotals As Double = _dblLoanAmt
            Dim i As Integer
            Dim dblPrincipal As Double
            Dim dblInterest As Double
            Dim dblGrandTotal As Double = 0
            _dblTotPrincipal = 0
            _dblTotInterest = 0

            ' The upper bound is N+1, so i runs over payments 1 to N.
            For i = 1 To dAry.GetUpperBound(0) - 1
                ' PPmt gives the principal part of payment i. It is rounded to cents by adding
                ' half a cent and truncating, so 123.456 becomes 123.46. Interest is the fixed
                ' payment minus that rounded principal, rounded the same way.
                dblPrincipal = PPmt(_dblIntAmt / 12, i, _intNumPayments, -_dblLoanAmt, 0, DueDate.EndOfPeriod)
                dblPrincipal = Int((dblPrincipal + 0.005) * 100) / 100
                dblInterest = _dblPayment - dblPrincipal
                dblInterest = Int((dblInterest + 0.005) * 100) / 100
                dblTotals = dblTotals - dblPrincipal
                ' Rounding can make the principal paid exceed the remaining balance near the end.
                ' The excess is taken off that payment's principal, and the balance is held at
                ' zero.
                If dblTotals < 0 Then
                    dblPrincipal = dblPrincipal - (dblTotals * -1)
                    dblTotals = 0
                End If
                _dblTotPrincipal = _dblTotPrincipal + dblPrincipal
                _dblTotInterest = _dblTotInterest + dblInterest
                dblGrandTotal = dblGrandTotal + dblPrincipal + dblInterest
                dAry(i, 0) = CStr(i)
                dAry(i, 1) = FormatNumber(_dblPayment, 2, , , )
                dAry(i, 2) = FormatNumber(dblPrincipal, 2, , , )
                dAry(i, 3) = FormatNumber(dblInterest, 2, , , )
                dAry(i, 4) = FormatNumber(dblTotals, 2, , , )
                ' The final payment's principal and interest are kept, so its payment column can
                ' show their sum instead of the fixed payment. That sum absorbs the rounding
                ' difference.
                If i = dAry.GetUpperBound(0) - 1 Then
                    prevPrincipal = dAry(i, 2)
                    prevInterest = dAry(i, 3)
                End If
            Next
            ' After the loop i equals N+1. Row N gets the adjusted final payment, and row N+1
            ' becomes the totals row.
            dAry(i - 1, 1) = FormatNumber(prevPrincipal + prevInterest, 2, , , )
            dAry(i, 0) = "TOTALS:"
            dAry(i, 1) = FormatCurrency(dblGrandTotal, 2, , , )
            dAry(i, 2) = FormatCurrency(_dblTotPrincipal, 2, , , )
            dAry(i, 3) = FormatCurrency(_dblTotInterest, 2, , , )
            ' The array is handed to SaveAmortization to build the report before Finally releases
            ' it.
            Call SaveAmortization(dAry)
            _isCalculated = True
        Catch ex As System.Exception
            returnCode = False
            gLogs.WriteToLog(ex, False, "")
        Finally
            dAry = Nothing
        End Try
        Return returnCode
    End Function
    Private Sub SaveAmortization(ByRef dAry As Object(,))
        Dim bAry() As String
        Dim aryWidth() As Integer
        Try
            ' The summary labels are padded to a common width, so the values after them line up.
            ' Each value is either text from the boxes or a module total, in the same order as the
            ' labels.
            bAry = ("         Loan Amount: |Annual Interest Rate: |     " _
                         & "Number of Years: |       Term (Months): |      " _
                         & "Total Payments: |      Total Interest: |     " _
                         & "Monthly Payment: |      Ending Balance: ").Split(_delimPipe)
            bAry(0) = bAry(0) & txtLoanAmt.Text
            bAry(1) = bAry(1) & txtIntRate.Text
            bAry(2) = bAry(2) & txtYears.Text
            bAry(3) = bAry(3) & FormatNumber(_intNumPayments, 0, , , )
            bAry(4) = bAry(4) & FormatCurrency(_dblTotPrincipal + _dblTotInterest, 2, , , )
            bAry(5) = bAry(5) & FormatCurrency(_dblTotInterest, 2, , , )
            bAry(6) = bAry(6) & FormatCurrency(_dblPayment, 2, , , )
            bAry(7) = bAry(7) & FormatCurrency(0, 2, , , )

            Dim bdr As String = String.Join(Environment.NewLine, bAry)
            ' Centres the title on a 60-column line. Half of its 21 characters is 10.5, and 30
            ' minus that is 19.5, which Space's integer parameter rounds to 20.
            bdr = Space(30 - Len("Amortization Schedule") / 2) & "Amortization Schedule" & Environment.NewLine & Environment.NewLine & bdr & Environment.NewLine
            '
            bAry = "#|Payment|Principal|Interest|Loan Balance".Split(_delimPipe)
            ' Each column starts with its header length as its width: 1, 7, 9, 8 and 12 for the
            ' five headers.
            ReDim aryWidth(bAry.GetUpperBound(0))
            '
            ' Column Header Widths:
            '
            Dim i As Integer
            For i = 0 To aryWidth.GetUpperBound(0)
                If bAry(i).Length > aryWidth(i) Then
                    aryWidth(i) = bAry(i).Length
                End If
            Next
            '
            ' Column Data Max Widths:
            '
            Dim c As Integer
            ' Each width grows to the longest text in that column across all rows, including the
            ' totals row. Empty cells are skipped.
            For i = 0 To UBound(aryWidth, 1)
                For c = 0 To UBound(dAry, 1)
                    If Not dAry(c, i) Is Nothing Then
                        If dAry(c, i).ToString.Length > aryWidth(i) Then
                            aryWidth(i) = Len(CStr(dAry(c, i)))
                        End If
                    End If
                Next
            Next
            '
            Dim j As Integer
            ' Adds a gap of four spaces to every column.
            For i = 0 To aryWidth.GetUpperBound(0)
                aryWidth(i) = aryWidth(i) + 4
            Next
            Dim ss As String = ""
            For i = 0 To bAry.GetUpperBound(0)
                j = aryWidth(i) - bAry(i).Length
                ' The number column is left-aligned with padding after it. Every other column is
                ' right-aligned with padding in front, and the data rows below follow the same
                ' rule.
                If i = 0 Then
                    ss = ss & bAry(i) & Space(j)
                Else
                    ss = ss & Space(j) & bAry(i)
                End If
            Next
            ' The rule is one character longer than the header row and is drawn in dashes above
            ' and below the headers. It is then redrawn with "=" to frame the totals.
            Dim line1 As String = Space(ss.Length + 1)
            line1 = line1.Replace(" ", "-")
            bdr = bdr + line1 & Environment.NewLine
            bdr = bdr & ss & Environment.NewLine
            bdr = bdr + line1 & Environment.NewLine
            '
            line1 = line1.Replace("-", "=")
            For c = 0 To dAry.GetUpperBound(0)
                ss = ""
                For i = 0 To aryWidth.GetUpperBound(0)
                    ' Missing cells, such as the first four columns of the starting-balance row,
                    ' are filled with spaces so the later columns stay aligned.
                    If Not dAry(c, i) Is Nothing Then
                        j = aryWidth(i) - dAry(c, i).ToString.Length
                        If i = 0 Then
                            ss = ss & dAry(c, i).ToString & Space(j)
                        Else
                            ss = ss & Space(j) & dAry(c, i).ToString
                        End If
                    Else
                        ss = ss & Space(aryWidth(i))
                    End If

                Next
                ' Only the last row, the totals row, is framed by the "=" rule above and below.
                If c < dAry.GetUpperBound(0) Then
                    bdr = bdr & ss & Environment.NewLine
                Else
                    bdr = bdr + line1 & Environment.NewLine
                    bdr = bdr & ss & Environment.NewLine
                    bdr = bdr + line1 & Environment.NewLine
                End If
            Next

            _textDataLoans = bdr
            _textData = bdr

        Catch ex As System.Exception
            dlgMessage.ShowMessage(vbNewLine & "Unable to save Loan Info.", "Error", Me.Name)
        Finally
            bAry = Nothing
            aryWidth = Nothing
        End Try
    End Sub
    '
    ' Calculate Time to Payoff Loan Routine
    '
    Private Sub CalculateTimeToPay()
        Dim s As String = ""
        Try
            s = txtTimeAmount.Text.Trim
            ' Uses the same check-and-stop order as the loan calculator. The % sign is removed
            ' from the rate and the rate is turned into a fraction.
            If s.Length = 0 Or Not IsNumeric(s) Then
                dlgMessage.ShowMessage("Please enter the Loan Amount.", "No Value", Me.Name)
                txtTimeAmount.Select()
                Exit Sub
            End If
            _timeLoanAmount = CDbl(s)
            txtTimeAmount.Text = FormatCurrency(_timeLoanAmount, 2, , , )
            s = txtTimeIntRate.Text.Trim
            s = Replace(s, "%", "")
            If s.Length = 0 Or Not IsNumeric(s) Then
                dlgMessage.ShowMessage("Please enter the Annual Interest Rate.", "No Value", Me.Name)
                txtTimeIntRate.Select()
                Exit Sub
            End If
            _timeIntRate = CDbl(s)
            _timeIntRate = _timeIntRate / 100
            txtTimeIntRate.Text = FormatPercent(_timeIntRate, 2, , , )
            s = txtTimeMonthPymt.Text.Trim
            If s.Length = 0 Or Not IsNumeric(s) Then
                dlgMessage.ShowMessage("Please enter the Month Payment Amount.", "No Value", Me.Name)
                txtTimeMonthPymt.Select()
                Exit Sub
            End If
            _timeMonthlyPymt = CDbl(s)
            txtTimeMonthPymt.Text = FormatCurrency(_timeMonthlyPymt, 2, , , )

            ' NPer gets the monthly rate, the payment as an outflow and the loan as an inflow. Any
            ' negative result is made positive.
            _timeNumMonths = NPer(_timeIntRate / 12, -_timeMonthlyPymt, _timeLoanAmount, 0, DueDate.EndOfPeriod)
            If _timeNumMonths < 0 Then
                _timeNumMonths = _timeNumMonths * -1
            End If
            ' Whole month counts show no decimals; others show one. For example, 30 months shows
            ' "30", and 30 / 12 = 2.5 years shows "2.5".
            If _timeNumMonths Mod 1 = 0 Then
                s = FormatNumber(_timeNumMonths, 0, , , ).ToString
            Else
                s = FormatNumber(_timeNumMonths, 1, , , ).ToString
            End If
            txtTimeMonths.Text = s

            _timeNumYears = _timeNumMonths / 12
            If _timeNumYears Mod 1 = 0 Then
                s = FormatNumber(_timeNumYears, 0, , , ).ToString
            Else
                s = FormatNumber(_timeNumYears, 1, , , ).ToString
            End If
            txtTimeYears.Text = s

            ' The report is rebuilt from the box texts, so it shows exactly what the user sees on
            ' screen.
            SaveTimeToPay()
        Catch ex As System.Exception
            dlgMessage.ShowMessage(vbNewLine & "Unable to calculate number of months.  Please re-enter the amounts and click 'Calculate' again.", "Error", Me.Name)
        End Try
    End Sub
    Private Sub SaveTimeToPay()
        Dim bAry() As String
        Dim hdr As String
        Dim bdr As String
        ' Values are right-aligned in a column four characters wider than the loan amount text.
        ' "$1,000.00" has 9 characters, so each value is padded to 13; a longer value is not cut.
        Dim w As Integer = txtTimeAmount.Text.Length + 4
        Try
            ' The dashed rule is as long as the title line. The same rule redrawn with "=" closes
            ' the report.
            hdr = StrDup(CStr("<<< Number Of Months To Pay Off A Loan >>>").Length, "-")
            bAry = "          Loan Amount:| Annual Interest Rate:|      Monthly Payment:|     Number of Months:|    = Number of Years:".Split("|")
            bAry(0) = bAry(0) & txtTimeAmount.Text.PadLeft(w)
            bAry(1) = bAry(1) & txtTimeIntRate.Text.PadLeft(w)
            bAry(2) = bAry(2) & txtTimeMonthPymt.Text.PadLeft(w)
            bAry(3) = bAry(3) & txtTimeMonths.Text.PadLeft(w)
            bAry(4) = bAry(4) & txtTimeYears.Text.PadLeft(w)
            bdr = ""
            Dim i As Integer = 0
            For i = 0 To bAry.GetUpperBound(0)
                bdr = bdr & bAry(i) & vbNewLine
            Next
            bdr = hdr & vbNewLine & "<<< Number Of Months To Pay Off A Loan >>>" & vbNewLine & hdr & vbNewLine & vbNewLine & bdr & vbNewLine & vbNewLine
            hdr = hdr.Replace("-", "=")
            bdr = bdr & hdr & vbNewLine
            _textDataTime = bdr
            _textData = bdr
        Catch ex As System.Exception
            dlgMessage.ShowMessage(ex.Message, "Error", Me.Name)
        Finally
            bAry = Nothing
        End Try

    End Sub
    '
    ' Calculate Current Savings to reach Needed Goal
    '
    Private Sub CalculateSavingsGoal()
        Dim s As String = ""
        Try
            s = txtSaveAmount.Text.Trim
            If s.Length = 0 Or Not IsNumeric(s) Then
                dlgMessage.ShowMessage("Please enter the Goal Amount.", "No Value", Me.Name)
                txtSaveAmount.Select()
                Exit Sub
            End If
            _saveAmount = CDbl(s)
            txtSaveAmount.Text = FormatCurrency(_saveAmount, 2, , , )
            s = txtSaveIntRate.Text.Trim
            s = Replace(s, "%", "")
            If s.Length = 0 Or Not IsNumeric(s) Then
                dlgMessage.ShowMessage("Please enter the Annual Interest Rate.", "No Value", Me.Name)
                txtSaveIntRate.Select()
                Exit Sub
            End If
            _saveIntRate = CDbl(s)
            _saveIntRate = _saveIntRate / 100
            txtSaveIntRate.Text = FormatPercent(_saveIntRate, 2, , , )
            s = txtSaveYears.Text.Trim
            If s.Length = 0 Or Not IsNumeric(s) Then
                dlgMessage.ShowMessage("Please enter the number of years to save.", "No Value", Me.Name)
                txtSaveYears.Select()
                Exit Sub
            End If
            _saveNumYears = CDbl(s)
            txtSaveYears.Text = FormatNumber(_saveNumYears, 1, , , )
            ' Pmt gets a present value of zero and the goal as the future value, which gives the
            ' monthly deposit as a negative outflow; it is made positive here. Years may be
            ' fractional, so 2.5 years is 30 periods.
            _saveMonthlyAmt = Pmt(_saveIntRate / 12, _saveNumYears * 12, 0, _saveAmount, DueDate.EndOfPeriod)
            If _saveMonthlyAmt < 0 Then
                _saveMonthlyAmt = _saveMonthlyAmt * -1
            End If
            txtSaveMonthlyAmt.Text = FormatCurrency(_saveMonthlyAmt, 2, , , ).ToString
            SaveSavingsGoal()
        Catch ex As System.Exception
            dlgMessage.ShowMessage("Unable to calculate monthly amount.  Please re-enter the amounts and click 'Calculate' again.", "Error", Me.Name)
        End Try
    End Sub
    Private Sub SaveSavingsGoal()
        Dim bAry() As String
        Dim hdr As String
        Dim bdr As String
        ' Values are padded to four characters more than the goal amount text, so they line up
        ' under the labels.
        Dim w As Integer = txtSaveAmount.Text.Length + 4
        Try
            hdr = StrDup(CStr("<<<   Monthly Savings To Reach A Goal   >>>").Length, "-")
            bAry = "             Goal Amount:|    Annual Interest Rate:| Number Of Years To Save:|   Monthly Amount Needed:".Split("|")
            bAry(0) = bAry(0) & txtSaveAmount.Text.PadLeft(w)
            bAry(1) = bAry(1) & txtSaveIntRate.Text.PadLeft(w)
            bAry(2) = bAry(2) & txtSaveYears.Text.PadLeft(w)
            bAry(3) = bAry(3) & txtSaveMonthlyAmt.Text.PadLeft(w)
            bdr = ""
            Dim i As Integer = 0
            For i = 0 To bAry.GetUpperBound(0)
                bdr = bdr & bAry(i) & vbNewLine
            Next
            bdr = hdr & vbNewLine & "<<<   Monthly Savings To Reach A Goal   >>>" & vbNewLine & hdr & vbNewLine & vbNewLine & bdr & vbNewLine & vbNewLine
            hdr = hdr.Replace("-", "=")
            bdr = bdr & hdr & vbNewLine
            _textDataSavings = bdr
            _textData = bdr
        Catch ex As System.Exception
            dlgMessage.ShowMessage(ex.Message, "Error", Me.Name)
        Finally
            bAry = Nothing
        End Try
    End Sub
    '
    ' Calculate the Future Amound Of Current Savings & Destinated Monthly Saving
    '
    Private Sub CalculateFutureValue()
        Dim s As String = ""
        Try
            s = txtFVPresentValue.Text.Trim
            If s.Length = 0 Or Not IsNumeric(s) Then
                dlgMessage.ShowMessage("Please enter the Present Value Amount.", "No Value", Me.Name)
                txtFVPresentValue.Select()
                Exit Sub
            End If
            _fvPresentValue = CDbl(s)
            txtFVPresentValue.Text = FormatCurrency(_fvPresentValue, 2, , , )
            s = txtFVIntRate.Text.Trim
            s = Replace(s, "%", "")
            If s.Length = 0 Or Not IsNumeric(s) Then
                dlgMessage.ShowMessage("Please enter the Annual Interest Rate.", "No Value", Me.Name)
                txtFVIntRate.Select()
                Exit Sub
            End If
            _fvIntRate = CDbl(s)
            _fvIntRate = _fvIntRate / 100
            txtFVIntRate.Text = FormatPercent(_fvIntRate, 2, , , )
            s = txtFVYears.Text.Trim
            If s.Length = 0 Or Not IsNumeric(s) Then
                dlgMessage.ShowMessage("Please enter the number of Years to save.", "No Value", Me.Name)
                txtFVYears.Select()
                Exit Sub
            End If
            _fvNumYears = CDbl(s)
            txtFVYears.Text = FormatNumber(_fvNumYears, 1, , , )
            s = txtFVMonthlyAmt.Text.Trim
            If s.Length = 0 Or Not IsNumeric(s) Then
                dlgMessage.ShowMessage("Please enter the month amount to save.", "No Value", Me.Name)
                txtFVMonthlyAmt.Select()
                Exit Sub
            End If
            _fvMonthlyAmt = CDbl(s)
            txtFVMonthlyAmt.Text = FormatCurrency(_fvMonthlyAmt, 2, , , )
            ' FV gets the monthly amount and the present value with the same sign, which gives a
            ' negative result; it is made positive. For example, 1.5 years is 18 monthly periods.
            _fvAmount = FV(_fvIntRate / 12, _fvNumYears * 12, _fvMonthlyAmt, _fvPresentValue, DueDate.EndOfPeriod)
            If _fvAmount < 0 Then
                _fvAmount = _fvAmount * -1
            End If
            txtFVAmount.Text = FormatCurrency(_fvAmount, 2, , , ).ToString
            SaveFutureValueInfo()
        Catch ex As System.Exception
            dlgMessage.ShowMessage("Unable to calculate future value.  Please re-enter the amounts and click 'Calculate' again.", "Error", Me.Name)
        End Try
    End Sub
    Private Sub SaveFutureValueInfo()
        Dim bAry() As String
        Dim hdr As String
        Dim bdr As String
        ' The column width here comes from the future-value result text rather than the first
        ' input, padded by four characters.
        Dim w As Integer = txtFVAmount.Text.Length + 4
        Try
            hdr = StrDup(CStr("<<<   Future Value of Monthly Savings   >>>").Length, "-")
            bAry = "        Present Value:| Annual Interest Rate:|      Number Of Years:|       Monthly Amount:|         Future Value:".Split("|")
            bAry(0) = bAry(0) & txtFVPresentValue.Text.PadLeft(w)
            bAry(1) = bAry(1) & txtFVIntRate.Text.PadLeft(w)
            bAry(2) = bAry(2) & txtFVYears.Text.PadLeft(w)
            bAry(3) = bAry(3) & txtFVMonthlyAmt.Text.PadLeft(w)
            bAry(4) = bAry(4) & txtFVAmount.Text.PadLeft(w)
            bdr = ""
            Dim i As Integer = 0
            For i = 0 To bAry.GetUpperBound(0)
                bdr = bdr & bAry(i) & vbNewLine
            Next
            bdr = hdr & vbNewLine & "<<<   Future Value of Monthly Savings   >>>" & vbNewLine & hdr & vbNewLine & vbNewLine & bdr & vbNewLine & vbNewLine
            hdr = hdr.Replace("-", "=")
            bdr = bdr & hdr & vbNewLine
            _textDataFuture = bdr
            _textData = bdr
        Catch ex As System.Exception
            dlgMessage.ShowMessage("Unable to save Future Value information.", "Error", Me.Name)
        Finally
            bAry = Nothing
        End Try

    End Sub
    '
    ' Develop ability to move window by dragging it
    '
    Private Sub Me_MouseDown(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles btnMove.MouseDown
        ' Dragging the window is driven only by the mouse events of btnMove.
        FormMouseDown(sender, e)
    End Sub
    Private Sub Me_MouseUp(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles btnMove.MouseUp
        FormMouseUp(sender, e)
    End Sub
    Private Sub Me_MouseMove(sender As Object, e As MouseEventArgs) Handles btnMove.MouseMove
        FormMouseMove(sender, e)
    End Sub
    Friend Sub FormMouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        On Error Resume Next
        If e.Button = Windows.Forms.MouseButtons.Left Then
            _blnMoving = True
            ' The cursor position inside btnMove is stored as the grab offset.
            _mouseX = e.X
            _mouseY = e.Y
        End If
    End Sub
    Friend Sub FormMouseUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        On Error Resume Next
        If e.Button = Windows.Forms.MouseButtons.Left Then
            ' Releasing the left button ends the drag, so further mouse moves leave the window
            ' where it is.
            _blnMoving = False
        End If
    End Sub
    Friend Sub FormMouseMove(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        On Error Resume Next
        If _blnMoving Then
            Dim MymousePos As New Point
            ' e.X and e.Y are relative to btnMove, which moves with the form. Shifting the form by
            ' the cursor's distance from the grab point keeps that point under the cursor.
            MymousePos.X = Me.Location.X + (e.X - _mouseX)
            MymousePos.Y = Me.Location.Y + (e.Y - _mouseY)
            Me.Location = MymousePos
            MymousePos = Nothing
        End If
    End Sub
End Class
