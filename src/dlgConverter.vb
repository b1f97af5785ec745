''' <summary>
''' Converts a number between units of one measurement kind and can copy or print the entry as a
''' short text report; it also converts image files and lets the user drag the borderless window.
''' ShowConverter styles the form and calls InitializeConverters, which fills the type list, wires
''' Enter-to-next-field handling and restores the saved entries before the form is shown. Picking a
''' type refills the From and To unit lists from pipe-delimited constants. Convert, or leaving the
''' number box, looks up a fixed factor for the From/To pair and writes the result. Closing saves
''' the five field values and the window position. ReadSettings must restore the type before its
''' units, because a type change refills those lists and clears the number and result.
''' </summary>
Friend Class dlgConverter

    ''' <summary>
    ''' Set to True by ShowConverter once setup has finished, just before the form is made visible.
    ''' </summary>
    Private _isLoaded As Boolean = False
    Private _myAppName As String = My.Application.Info.AssemblyName
    ''' <summary>
    ''' Starts as Length and is replaced in InitializeConverters by the ConverterTypeOption setting
    ''' when that setting is not empty.
    ''' </summary>
    Private _lastType As String = "Length"

    ''' <summary>
    ''' Pipe-separated list of conversion kinds shown in cboType. Each entry must match, ignoring
    ''' case, a Case label in UpdateMeasurementValues and in CalculateConversion. Weight is the one
    ''' whose unit list is named differently: it maps to MASS_VALUES.
    ''' </summary>
    Private Const CONVERSION_TYPES As String = "Length|" & _
        "Weight|" & _
        "Volume|" & _
        "Speed|" & _
        "Power|" & _
        "Temperature|" & _
        "Area"
    ''' <summary>
    ''' Unit lists for each kind, split on the pipe into cboFrom and cboTo. CalculateConversion
    ''' compares the lower-cased selection with its Case labels, so renaming an entry here without
    ''' renaming the matching labels makes that unit produce -1 or 0 instead of a result.
    ''' </summary>
    Private Const LENGTH_VALUES As String = "Kilometer(s)|" & _
        "Meter(s)|" & _
        "Decimeter(s)|" & _
        "Centimeter(s)|" & _
        "Millimeter(s)|" & _
        "Statute Mile(s)|" & _
        "Yard(s)|" & _
        "Feet|" & _
        "Inches"
    Private Const AREA_VALUES As String = "Hectares|" & _
        "Acres|" & _
        "Square Rods"
    Private Const MASS_VALUES As String = "Kilogram(s)|" & _
        "Gram(s)|" & _
        "Milligram(s)|" & _
        "Metric Tonne(s)|" & _
        "Short Ton(s)|" & _
        "Pound(s)|" & _
        "Ounce(s)"
    Private Const VOLUME_VALUES As String = "Liter(s)|" & _
        "Milliliter(s)|" & _
        "Cubic Centimeter(s)|" & _
        "Cubic Decimeter(s)|" & _
        "Quart(s)|" & _
        "Pint(s)|" & _
        "Gallon(s)|" & _
        "Cup(s)|" & _
        "Cubic Feet|" & _
        "Fluid Ounce(s)|" & _
        "Cubic Inch(es)"
    Private Const SPEED_VALUES As String = "Kilometers/Hour|" & _
        "Miles/Hour|" & _
        "Meters/Hour|" & _
        "Meters/Second|" & _
        "Feet/Hour|" & _
        "Knots/Hour"
    Private Const POWER_VALUES As String = "Horsepower|" & _
        "Watts|" & _
        "Kilowatts|" & _
        "Joules/Second"
    Private Const TEMPERATURE_VALUES As String = "Degrees Centigrade|" & _
        "Degrees Fahrenheit"

    ''' <summary>
    ''' Holds the list separator; the Char conversions in this class take its first character, so it
    ''' must stay a single pipe to match the constants above.
    ''' </summary>
    Private _delimPipe As String = "|"

    ''' <summary>
    ''' Entry point for showing the converter. Setup runs while the form is hidden so the user never
    ''' sees it half-built, and any exception is logged instead of being raised to the caller.
    ''' </summary>
    Friend Sub ShowConverter()
        Dim blnClear As Boolean = False
        Try
            ' Hiding first makes a repeated call restyle and refill an already visible form
            ' without flicker.
            Me.Hide()

            Me.DoubleBuffered = True

            Me.StartPosition = FormStartPosition.Manual
            Me.FormBorderStyle = FormBorderStyle.None
            ' The back colour equals the transparency key, so every area painted in exactly this
            ' grey becomes see-through, which leaves only the controls visible on the borderless
            ' form.
            Me.BackColor = Color.FromArgb(190, 190, 190)
            Me.TransparencyKey = Color.FromArgb(190, 190, 190)
            Me.ShowInTaskbar = True

            ' Runs before LocateMe and Show, so the lists and the restored values are in place
            ' when the form first appears.
            Call Me.InitializeConverters()

            ' Places the form before it is shown; the closing handler calls LocateMeSave with the
            ' same empty key.
            gUtils.LocateMe(Me, False, "", False, False)

            _isLoaded = True
            Me.Show()
            Me.BringToFront()

            ' Applies only when exactly one monitor is attached: a window left on a screen that is
            ' no longer present is pulled back onto the primary one.
            If Screen.AllScreens.Count = 1 Then
                If Not gUtils.AmIOnThePrimaryScreen(Me) Then
                    gUtils.MoveToPrimaryScreen(New Rectangle, Me)
                End If
            End If

        Catch ex As Exception
            gLogs.WriteToLog(ex, True, "")
        End Try
    End Sub

    ''' <summary>
    ''' The custom minimize image stands in for the system button, since the borderless style
    ''' removes the caption bar.
    ''' </summary>
    Private Sub picMinimize_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles picMinimize.Click
        Me.WindowState = FormWindowState.Minimized
    End Sub

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        ' Errors are ignored so a failure while closing cannot keep the window open.
        On Error Resume Next
        Me.Close()
    End Sub

    ''' <summary>
    ''' Saves the field values and the window position on every close, whatever triggered it. On
    ''' Error Resume Next lets the position still be saved if SaveSettings throws, and it keeps the
    ''' close from being blocked.
    ''' </summary>
    Private Sub fMain_Closing(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
        On Error Resume Next
        Call Me.SaveSettings()
        Call gUtils.LocateMeSave(Me, "")
    End Sub

    ''' <summary>
    ''' Fills cboType, hooks Enter-key navigation onto the input controls, and then restores the
    ''' saved entries; that restore has to come after the list is filled, because ReadSettings only
    ''' accepts a saved type that is already in the list.
    ''' </summary>
    Private Sub InitializeConverters()
        Dim strValue As String = ""
        Try

            ' Reads a key that SaveSettings does not write, and stores the value only in
            ' _lastType; the visible type comes from the cboType key in ReadSettings.
            strValue = gPrefs.ReadSetting("Converter", "ConverterTypeOption", False)
            If strValue.Length > 0 Then _lastType = strValue

            With Me.cboType
                .Items.Clear()
                ' The blank item lets the type be shown as empty. With Sorted on, the blank sorts
                ' first, followed by the kinds in alphabetical order: blank, Area, Length, Power,
                ' Speed, Temperature, Volume, Weight.
                .Items.Add("")
                .Sorted = True
                Dim strValues As String() = CONVERSION_TYPES.Split(CType(_delimPipe, Char))
                Dim intCnt As Integer
                Dim intUBound As Integer = strValues.GetUpperBound(0)
                For intCnt = 0 To intUBound
                    .Items.Add(strValues(intCnt))
                Next
                strValues = Nothing
            End With

            ' Only direct children of tPnlConvert are visited, so a text box or combo nested in
            ' another container inside the panel gets no Enter handling.
            For Each C As Object In Me.tPnlConvert.Controls
                If TypeOf C Is TextBox Then
                    Dim txt As TextBox = CType(C, TextBox)
                    AddHandler txt.KeyPress, AddressOf Control_KeyPress
                ElseIf TypeOf C Is ComboBox Then
                    Dim cbo As ComboBox = CType(C, ComboBox)
                    AddHandler cbo.KeyPress, AddressOf Control_KeyPress
                End If
            Next

            Call Me.ReadSettings()

        Catch ex As Exception
            gLogs.WriteToLog(ex, True, "")
        End Try
    End Sub

    ''' <summary>
    ''' Turns Enter into a move to the next tab stop inside the same parent. Keys.Enter and
    ''' Keys.Return are both 13, so either test matches a carriage return. Marking the key handled
    ''' stops the default beep or newline. The SelectNextControl call is late bound on the Object
    ''' sender, and any failure is ignored.
    ''' </summary>
    Private Sub Control_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
        On Error Resume Next
        If e.KeyChar = Chr(Keys.Enter) Or e.KeyChar = Chr(Keys.Return) Then
            e.Handled = True
            sender.Parent.SelectNextControl(sender, True, True, False, True)
        End If
    End Sub

    Private Sub picHelp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles picHelp.Click
        On Error Resume Next
        Call gApp.ShowHelpTopic(Me.Name)
    End Sub

    ''' <summary>
    ''' Restores the last saved field values from the Converter section, using each control's Name
    ''' as the key. The order matters: setting cboType.Text fires UpdateMeasurementValues, which
    ''' fills the unit lists and clears the number and result. Only after that can the saved From
    ''' and To pass the Items.Contains check and the number and result survive. Values not in the
    ''' list, or not numeric, are skipped and leave the field as it is.
    ''' </summary>
    Private Sub ReadSettings()
        Dim strValue As String = ""
        Try
            With Me.cboType
                strValue = gPrefs.ReadSetting("Converter", .Name, False)
                If strValue.Length > 0 Then
                    If .Items.Contains(strValue) Then .Text = strValue
                End If
            End With

            With Me.cboFrom
                strValue = gPrefs.ReadSetting("Converter", .Name, False)
                If strValue.Length > 0 Then
                    If .Items.Contains(strValue) Then .Text = strValue
                End If
            End With

            With Me.cboTo
                strValue = gPrefs.ReadSetting("Converter", .Name, False)
                If strValue.Length > 0 Then
                    If .Items.Contains(strValue) Then .Text = strValue
                End If
            End With

            With Me.txtNumber
                strValue = gPrefs.ReadSetting("Converter", .Name, False)
                If strValue.Length > 0 Then
                    ' A saved number that no longer parses, for example one typed under a
                    ' different number format, is ignored so the box is never filled with text
                    ' CalculateConversion would reject.
                    If IsNumeric(strValue) Then .Text = strValue
                End If
            End With

            With Me.txtResults
                strValue = gPrefs.ReadSetting("Converter", .Name, False)
                If strValue.Length > 0 Then
                    If IsNumeric(strValue) Then .Text = strValue
                End If
            End With
        Catch ex As Exception
            gLogs.WriteToLog(ex, True, "")
        End Try
    End Sub

    ''' <summary>
    ''' Writes the current text of the same five controls under the same keys that ReadSettings
    ''' reads, including empty text. An empty saved value is then skipped on the next restore.
    ''' </summary>
    Private Sub SaveSettings()
        Try
            With Me.cboType
                gPrefs.SaveSetting("Converter", .Name, .Text, False)
            End With

            With Me.cboFrom
                gPrefs.SaveSetting("Converter", .Name, .Text, False)
            End With

            With Me.cboTo
                gPrefs.SaveSetting("Converter", .Name, .Text, False)
            End With

            With Me.txtNumber
                gPrefs.SaveSetting("Converter", .Name, .Text, False)
            End With

            With Me.txtResults
                gPrefs.SaveSetting("Converter", .Name, .Text, False)
            End With
        Catch ex As Exception
            gLogs.WriteToLog(ex, True, "")
        End Try
    End Sub

    ''' <summary>
    ''' Copies the report from CurrentInformation to the clipboard, beeps and confirms.
    ''' CurrentInformation returns an empty string only after it has logged an exception, and in
    ''' that case nothing is copied or shown.
    ''' </summary>
    Private Sub btnCopy_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCopy.Click
        Dim strInfo As String = ""
        Try
            strInfo = Me.CurrentInformation()
            If strInfo.Length > 0 Then
                My.Computer.Clipboard.SetText(strInfo)
                Beep()
                dlgMessage.ShowMessage("This information is on the Windows Clipboard.", "Data Copied!", Me.Name)
            End If
        Catch ex As Exception
            gLogs.WriteToLog(ex, True, "")
        End Try
    End Sub

    Private Sub btnPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPrint.Click
        Dim strInfo As String = ""
        Dim strTitle As String = "Measurement Converter"
        Try
            strInfo = Me.CurrentInformation()
            If strInfo.Length > 0 Then
                ' A fixed-pitch font keeps the padded labels of the report aligned when printed.
                ' The Using block disposes the font once PrintText returns.
                Using R As New System.Drawing.Font("Courier New", 9, FontStyle.Regular)
                    Call gPrintText.PrintText(strInfo, R, False, "", strTitle, 0, 0)
                End Using
            End If
        Catch ex As Exception
            gLogs.WriteToLog(ex, True, "")
        End Try
    End Sub

    ''' <summary>
    ''' Builds a plain-text report of the five fields. Every label is padded to 23 characters so the
    ''' values start in one column. The title is framed by dash lines at least 34 characters long,
    ''' the title's own length, and the report closes with a line of equals signs of the same
    ''' length. Returns an empty string if an exception is logged.
    ''' </summary>
    Private Function CurrentInformation() As String
        Dim strParts() As String = Nothing
        Dim strReturnValue As String = ""
        Dim strOutput As String = ""
        Dim strLine As String = ""
        Dim intLongest As Integer = 0
        Try
            strLine = StrDup("<<<   Measurement Conversion   >>>".Length, "-")

            ' Each label is space-padded to the same width. For example, "             RESULTS:  "
            ' is 13 spaces, the 8-character word and 2 spaces, which is 23 in total, so the values
            ' line up under each other.
            strParts = "    Measurement Type:  |        Convert From:  |          Convert To:  | Current Measurement:  |             RESULTS:  ".Split(CChar("|"))
            strParts(0) &= Me.cboType.Text
            strParts(1) &= Me.cboFrom.Text
            strParts(2) &= Me.cboTo.Text
            strParts(3) &= Me.txtNumber.Text
            strParts(4) &= Me.txtResults.Text

            strOutput = ""
            Dim intCnt As Integer = 0
            Dim intUBound As Integer = strParts.GetUpperBound(0)
            For intCnt = 0 To intUBound
                strOutput &= strParts(intCnt) & vbNewLine
                ' Tracks the longest label-plus-value line so the rules can be widened to fit it.
                If strParts(intCnt).Length > intLongest Then intLongest = strParts(intCnt).Length
            Next

            ' Adds three characters of margin. For example, a result of "12345.678" gives 23 + 9 =
            ' 32, then 35, which exceeds the 34-character title, so both rules become 35 dashes; a
            ' short value keeps them at 34.
            intLongest += 3
            If intLongest > strLine.Length Then strLine = StrDup(intLongest, "-")

            strOutput = strLine & vbNewLine & "<<<   Measurement Conversion   >>>" & vbNewLine & strLine & vbNewLine & vbNewLine & strOutput & vbNewLine
            ' The same width is reused for the closing rule with equals signs, so the top and
            ' bottom rules match.
            strLine = strLine.Replace("-", "=")
            strOutput &= strLine & vbNewLine

            strReturnValue = strOutput

        Catch ex As Exception
            gLogs.WriteToLog(ex, True, "")
        Finally
            strParts = Nothing
        End Try
        Return strReturnValue
    End Function

    Private Sub btnClear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClear.Click
        Call Me.ClearFields()
    End Sub

    ''' <summary>
    ''' Empties every text box and combo whose name starts with txt or cbo, including cboType.
    ''' Clearing the type fires UpdateMeasurementValues with an empty type, and that handler then
    ''' does nothing, so the unit lists keep their items.
    ''' </summary>
    Private Sub ClearFields()
        Try
            For Each C As Control In Me.tPnlConvert.Controls
                If C.Name.StartsWith("txt") Or C.Name.StartsWith("cbo") Then
                    C.Text = ""
                End If
            Next

        Catch ex As Exception
            gLogs.WriteToLog(ex, True, "")
        End Try
    End Sub

    ''' <summary>
    ''' Gives the three combos a first-letter jump. A printable ASCII key selects the next item
    ''' after the current one whose text starts with that letter, wrapping to the start. Control
    ''' keys and codes above 127 pass through untouched, so Enter still reaches Control_KeyPress.
    ''' Printable keys are always consumed, so they never type into the box, even when no item
    ''' matches.
    ''' </summary>
    Private Sub cboType_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cboType.KeyPress, cboFrom.KeyPress, cboTo.KeyPress
        Dim cbo As ComboBox = CType(sender, ComboBox)
        Dim intSelected As Integer = cbo.SelectedIndex
        Dim intKeyCode As Integer = Asc(e.KeyChar)
        Dim strCaracter As String = e.KeyChar.ToString.ToLower
        Dim blnFound As Boolean = False
        Dim intCnt As Integer = 0
        Try

            Select Case intKeyCode
                Case Is < 32, Is > 127
                Case Else

                    e.Handled = True

                    With cbo
                        ' Searches from just after the current item to the end. For example, in
                        ' the weight list with Kilogram(s) selected at index 0, pressing "m" skips
                        ' Gram(s) and stops at Milligram(s) at index 2.
                        For intCnt = intSelected + 1 To .Items.Count - 1
                            If .Items.Item(intCnt).ToString.ToLower.StartsWith(strCaracter) Then
                                .Text = .Items.Item(intCnt).ToString
                                blnFound = True
                                Exit For
                            End If
                        Next

                        If blnFound = False Then
                            ' The wrap-around pass covers the start of the list up to the current
                            ' item, so the current item is found last. When nothing is selected
                            ' the index is -1: the first loop has already scanned the whole list
                            ' and this loop runs zero times.
                            For intCnt = 0 To intSelected
                                If .Items.Item(intCnt).ToString.ToLower.StartsWith(strCaracter) Then
                                    .Text = .Items.Item(intCnt).ToString
                                    blnFound = True
                                    Exit For
                                End If
                            Next
                        End If

                        ' Selecting the text leaves the chosen entry highlighted, ready to be
                        ' replaced by the next key.
                        If blnFound Then .SelectAll()
                    End With
            End Select

        Catch ex As Exception
            gLogs.WriteToLog(ex, True, "")
        End Try
    End Sub

    ''' <summary>
    ''' Runs whenever cboType's text or selection changes (Mono raises no TextChanged when an item is
    ''' picked from the list), including when settings are restored. It rebuilds both
    ''' unit lists and clears the number and result, so a stale result never sits beside new units.
    ''' </summary>
    Private Sub UpdateMeasurementValues(ByVal sender As Object, ByVal e As EventArgs) Handles cboType.TextChanged, cboType.SelectedIndexChanged
        ' The combo's current text is used rather than its selected item, so typed text and
        ' restored settings go through the same path as a pick from the list.
        Dim strType As String = cboType.Text
        Dim arrParts As String() = Nothing
        Dim strValue As String = ""
        Dim intCnt As Integer = 0
        Try
            ' An empty type, from the blank item or from ClearFields, leaves the lists and fields
            ' as they are.
            If strType.Length > 0 Then

                ' Matching ignores case. Typed text that names no known kind leaves strValue
                ' empty, so the old unit lists stay, but the selections, number and result below
                ' are still cleared.
                Select Case strType.ToLower
                    Case "length"
                        strValue = LENGTH_VALUES
                    Case "area"
                        strValue = AREA_VALUES
                    Case "weight"
                        strValue = MASS_VALUES
                    Case "volume"
                        strValue = VOLUME_VALUES
                    Case "speed"
                        strValue = SPEED_VALUES
                    Case "power"
                        strValue = POWER_VALUES
                    Case "temperature"
                        strValue = TEMPERATURE_VALUES
                    Case Else
                        strValue = ""
                End Select

                If strValue.Length > 0 Then
                    arrParts = Split(strValue, CType(_delimPipe, Char))
                    intCnt = 0
                    ' Both lists are cleared and filled with the same units in the same order, so
                    ' every From/To pair, including a unit to itself, can be chosen.
                    Me.cboFrom.Items.Clear()
                    Me.cboTo.Items.Clear()
                    Dim intUBound As Integer = arrParts.GetUpperBound(0)
                    For intCnt = 0 To intUBound
                        Me.cboFrom.Items.Add(arrParts(intCnt))
                        Me.cboTo.Items.Add(arrParts(intCnt))
                    Next
                End If
                ' Clearing the From and To text forces a fresh choice after every type change; a
                ' saved From or To therefore has to be set after the type, as ReadSettings does.
                Me.cboFrom.Text = ""
                Me.cboTo.Text = ""

                Me.txtNumber.Text = ""
                Me.txtResults.Text = ""

            End If
        Catch ex As Exception
            gLogs.WriteToLog(ex, True, "")
        Finally
            arrParts = Nothing
        End Try
    End Sub

    ''' <summary>
    ''' Validates the inputs and computes the result. It runs from the Convert button and also
    ''' whenever focus leaves txtNumber, so tabbing out of the number box with a field still empty
    ''' shows the matching prompt. The first missing or bad input shows a message, focuses that
    ''' control and exits, leaving txtResults unchanged.
    ''' </summary>
    Private Sub CalculateConversion(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnConvert.Click, txtNumber.LostFocus
        Dim strType As String = ""
        Dim dblNum As Double = 0.0#
        Dim dblValue As Double = 0.0#
        Dim strFrom As String = ""
        Dim strTo As String = ""
        Dim strUnitType As String = ""
        Try
            strType = cboType.Text.ToLower
            If Len(strType) = 0 Then
                dlgMessage.ShowMessage("Please select the type of Conversion.", "More Info Required", Me.Name)
                cboType.Select()
                Exit Sub
            End If

            strFrom = cboFrom.Text.Trim
            If strFrom.Length = 0 Then
                dlgMessage.ShowMessage("Please select the source type.", "More Info Required", Me.Name)
                cboFrom.Select()
                Exit Sub
            End If

            strTo = cboTo.Text.Trim
            If strTo.Length = 0 Then
                dlgMessage.ShowMessage("Please select the target type.", "More Info Required", Me.Name)
                cboTo.Select()
                Exit Sub
            End If

            ' IsNumeric and Double.Parse both follow the current culture, so text that passes the
            ' check is expected to parse here; blank or whitespace-only text gets its own message.
            If txtNumber.Text.Trim.Length > 0 Then
                If Not IsNumeric(txtNumber.Text) Then
                    dlgMessage.ShowMessage("Please enter a valid number to convert.", "More Info Required", Me.Name)
                    txtNumber.Select()
                    Exit Sub
                Else
                    dblNum = Double.Parse(txtNumber.Text)
                End If
            Else
                dlgMessage.ShowMessage("Please enter a number to convert.", "More Info Required", Me.Name)
                txtNumber.Select()
                Exit Sub
            End If

            ' Three nested Selects, by kind, then source unit, then target unit, each on
            ' lower-cased text. The input is multiplied or divided by a fixed factor. For example,
            ' 5 Statute Mile(s) to Kilometer(s) gives 5 * 1.60934 = 8.0467. A target unit with no
            ' Case in the chosen source block gives -1. An unknown kind leaves the initial 0.
            Select Case strType
                Case "length"
                    Select Case strFrom.ToLower
                        Case "kilometer(s)"
                            Select Case strTo.ToLower
                                Case "kilometer(s)" : dblValue = dblNum
                                Case "meter(s)" : dblValue = dblNum * 1000.0#
                                Case "decimeter(s)" : dblValue = dblNum * 10000.0#
                                Case "centimeter(s)" : dblValue = dblNum * 100000.0#
                                Case "millimeter(s)" : dblValue = dblNum * 1000000.0#
                                ' Factors from kilometres are rounded constants rather than
                                ' derived from the exact inch, so for example 1 km gives 0.6214
                                ' miles, while going back with 1.60934 does not return exactly 1.
                                Case "statute mile(s)" : dblValue = dblNum * 0.6214
                                Case "yard(s)" : dblValue = dblNum * 1093.6
                                Case "feet" : dblValue = dblNum * 3280.8
                                Case "inches" : dblValue = dblNum * 39370.0#
                                Case Else : dblValue = -1
                            End Select
                        Case "meter(s)"
                            Select Case strTo.ToLower
                                Case "kilometer(s)" : dblValue = dblNum / 1000
                                Case "meter(s)" : dblValue = dblNum
                                Case "decimeter(s)" : dblValue = dblNum * 10
                                Case "centimeter(s)" : dblValue = dblNum * 100
                                Case "millimeter(s)" : dblValue = dblNum * 1000
                                Case "statute mile(s)" : dblValue = dblNum * 0.0006214
                                Case "yard(s)" : dblValue = dblNum * 1.0936
                                Case "feet" : dblValue = dblNum * 3.2808
                                Case "inches" : dblValue = dblNum * 39.37
                                Case Else : dblValue = -1
                            End Select
                        Case "decimeter(s)"
                            Select Case strTo.ToLower
                                Case "kilometer(s)" : dblValue = dblNum / 10000
                                Case "meter(s)" : dblValue = dblNum / 10
                                Case "decimeter(s)" : dblValue = dblNum
                                Case "centimeter(s)" : dblValue = dblNum * 10
                                Case "millimeter(s)" : dblValue = dblNum * 100
                                Case "statute mile(s)" : dblValue = dblNum * 0.00006214
                                Case "yard(s)" : dblValue = dblNum * 0.10936
                                Case "feet" : dblValue = dblNum * 0.32808
                                Case "inches" : dblValue = dblNum * 3.937
                                Case Else : dblValue = -1
                            End Select
                        Case "centimeter(s)"
                            Select Case strTo.ToLower
                                Case "kilometer(s)" : dblValue = dblNum / 100000
                                Case "meter(s)" : dblValue = dblNum / 100
                                Case "decimeter(s)" : dblValue = dblNum / 10
                                Case "centimeter(s)" : dblValue = dblNum
                                Case "millimeter(s)" : dblValue = dblNum * 10
                                Case "statute mile(s)" : dblValue = dblNum * 0.000006214
                                Case "yard(s)" : dblValue = dblNum * 0.010936
                                Case "feet" : dblValue = dblNum * 0.032808
                                Case "inches" : dblValue = dblNum * 0.3937
                                Case Else : dblValue = -1
                            End Select
                        Case "millimeter(s)"
                            Select Case strTo.ToLower
                                Case "kilometer(s)" : dblValue = dblNum / 1000000
                                Case "meter(s)" : dblValue = dblNum / 1000
                                Case "decimeter(s)" : dblValue = dblNum / 100
                                Case "centimeter(s)" : dblValue = dblNum / 10
                                Case "millimeter(s)" : dblValue = dblNum
                                Case "statute mile(s)" : dblValue = dblNum * 0.0000006214
                                Case "yard(s)" : dblValue = dblNum * 0.0010936
                                Case "feet" : dblValue = dblNum * 0.0032808
                                Case "inches" : dblValue = dblNum * 0.03937
                                Case Else : dblValue = -1
                            End Select
                        Case "statute mile(s)"
                            Select Case strTo.ToLower
                                Case "kilometer(s)" : dblValue = dblNum * 1.60934
                                Case "meter(s)" : dblValue = dblNum * 1609.34
                                Case "decimeter(s)" : dblValue = dblNum * 16093.44
                                Case "centimeter(s)" : dblValue = dblNum * 160934.4
                                Case "millimeter(s)" : dblValue = dblNum * 1609344.0#
                                Case "statute mile(s)" : dblValue = dblNum
                                Case "yard(s)" : dblValue = dblNum * 1760
                                Case "feet" : dblValue = dblNum * 5280
                                Case "inches" : dblValue = dblNum * 63360
                                Case Else : dblValue = -1
                            End Select
                        Case "yard(s)"
                            Select Case strTo.ToLower
                                Case "kilometer(s)" : dblValue = dblNum * 0.0009144
                                Case "meter(s)" : dblValue = dblNum * 0.9144
                                Case "decimeter(s)" : dblValue = dblNum * 9.144
                                Case "centimeter(s)" : dblValue = dblNum * 91.44
                                Case "millimeter(s)" : dblValue = dblNum * 914.4
                                Case "statute mile(s)" : dblValue = dblNum / 1760
                                Case "yard(s)" : dblValue = dblNum
                                Case "feet" : dblValue = dblNum * 3
                                Case "inches" : dblValue = dblNum * 36
                                Case Else : dblValue = -1
                            End Select
                        Case "feet"
                            Select Case strTo.ToLower
                                Case "kilometer(s)" : dblValue = dblNum * 0.0003048
                                Case "meter(s)" : dblValue = dblNum * 0.3048
                                Case "decimeter(s)" : dblValue = dblNum * 3.048
                                Case "centimeter(s)" : dblValue = dblNum * 30.48
                                Case "millimeter(s)" : dblValue = dblNum * 304.8
                                Case "statute mile(s)" : dblValue = dblNum / 5280
                                Case "yard(s)" : dblValue = dblNum / 3
                                Case "feet" : dblValue = dblNum
                                Case "inches" : dblValue = dblNum * 12
                                Case Else : dblValue = -1
                            End Select
                        Case "inches"
                            Select Case strTo.ToLower
                                Case "kilometer(s)" : dblValue = dblNum * 0.0000254
                                Case "meter(s)" : dblValue = dblNum * 0.0254
                                Case "decimeter(s)" : dblValue = dblNum * 0.254
                                Case "centimeter(s)" : dblValue = dblNum * 2.54
                                Case "millimeter(s)" : dblValue = dblNum * 25.4
                                Case "statute mile(s)" : dblValue = dblNum / 63360
                                Case "yard(s)" : dblValue = dblNum / 36
                                Case "feet" : dblValue = dblNum / 12
                                Case "inches" : dblValue = dblNum
                                Case Else : dblValue = -1
                            End Select
                        ' In the length and area blocks an unrecognised source unit gives -1; the
                        ' weight, volume, speed, power and temperature blocks have no such branch,
                        ' so an unrecognised source there leaves 0.
                        Case Else
                            dblValue = -1
                    End Select

                Case "area"
                    Select Case strFrom.ToLower
                        Case "hectares"
                            Select Case strTo.ToLower
                                Case "hectares" : dblValue = dblNum
                                ' For example, 10 hectares to acres gives 10 * 2.47 = 24.7, and
                                ' 24.7 acres back to hectares gives 24.7 * 0.4047 = 9.99609.
                                Case "acres" : dblValue = dblNum * 2.47
                                Case "square rods" : dblValue = dblNum * 395.2
                                Case Else : dblValue = -1
                            End Select
                        Case "acres"
                            Select Case strTo.ToLower
                                Case "hectares" : dblValue = dblNum * 0.4047
                                Case "acres" : dblValue = dblNum
                                Case "square rods" : dblValue = dblNum * 160
                                Case Else : dblValue = -1
                            End Select
                        Case "square rods"
                            Select Case strTo.ToLower
                                Case "hectares" : dblValue = dblNum * 0.002529375
                                Case "acres" : dblValue = dblNum * 0.00625
                                Case "square rods" : dblValue = dblNum
                                Case Else : dblValue = -1
                            End Select
                        Case Else
                            dblValue = -1
                    End Select

                ' The weight kind uses the entries of MASS_VALUES. For example, 3 Pound(s) to
                ' Ounce(s) gives 3 * 16 = 48.
                Case "weight"
                    Select Case strFrom.ToLower
                        Case "kilogram(s)"
                            Select Case strTo.ToLower
                                Case "kilogram(s)" : dblValue = dblNum
                                Case "gram(s)" : dblValue = dblNum * 1000.0#
                                Case "milligram(s)" : dblValue = dblNum * 1000000.0#
                                Case "metric tonne(s)" : dblValue = dblNum * 0.001
                                Case "short ton(s)" : dblValue = dblNum * 0.001102
                                Case "pound(s)" : dblValue = dblNum * 2.2046
                                Case "ounce(s)" : dblValue = dblNum * 35.2736
                                Case Else : dblValue = -1
                            End Select
                        Case "gram(s)"
                            Select Case strTo.ToLower
                                Case "kilogram(s)" : dblValue = dblNum / 1000
                                Case "gram(s)" : dblValue = dblNum
                                Case "milligram(s)" : dblValue = dblNum * 1000
                                Case "metric tonne(s)" : dblValue = dblNum * 0.000001
                                Case "short ton(s)" : dblValue = dblNum * 0.000001102
                                Case "pound(s)" : dblValue = dblNum * 0.0022046
                                Case "ounce(s)" : dblValue = dblNum * 0.0352736
                                Case Else : dblValue = -1
                            End Select
                        Case "milligram(s)"
                            Select Case strTo.ToLower
                                Case "kilogram(s)" : dblValue = dblNum / 1000000
                                Case "gram(s)" : dblValue = dblNum / 1000
                                Case "milligram(s)" : dblValue = dblNum
                                Case "metric tonne(s)" : dblValue = dblNum * 0.000000001
                                Case "short ton(s)" : dblValue = dblNum * 0.000000001102
                                Case "pound(s)" : dblValue = dblNum * 0.0000022046
                                Case "ounce(s)" : dblValue = dblNum * 0.0000352736
                                Case Else : dblValue = -1
                            End Select
                        Case "metric tonne(s)"
                            Select Case strTo.ToLower
                                Case "kilogram(s)" : dblValue = dblNum * 1000.0#
                                Case "gram(s)" : dblValue = dblNum * 1000000.0#
                                Case "milligram(s)" : dblValue = dblNum * 1000000000.0#
                                Case "metric tonne(s)" : dblValue = dblNum
                                Case "short ton(s)" : dblValue = dblNum * 1.102
                                Case "pound(s)" : dblValue = dblNum * 2204
                                Case "ounce(s)" : dblValue = dblNum * 35264
                                Case Else : dblValue = -1
                            End Select
                        Case "short ton(s)"
                            Select Case strTo.ToLower
                                Case "kilogram(s)" : dblValue = dblNum * 907.44
                                Case "gram(s)" : dblValue = dblNum * 907440.0#
                                Case "milligram(s)" : dblValue = dblNum * 907440000.0#
                                Case "metric tonne(s)" : dblValue = dblNum * 0.90744
                                Case "short ton(s)" : dblValue = dblNum
                                Case "pound(s)" : dblValue = dblNum * 2000
                                Case "ounce(s)" : dblValue = dblNum * 32000
                                Case Else : dblValue = -1
                            End Select
                        Case "pound(s)"
                            Select Case strTo.ToLower
                                Case "kilogram(s)" : dblValue = dblNum * 0.4536
                                Case "gram(s)" : dblValue = dblNum * 453.6
                                Case "milligram(s)" : dblValue = dblNum * 453600
                                Case "metric tonne(s)" : dblValue = dblNum * 0.0004537
                                Case "short ton(s)" : dblValue = dblNum * 0.0005
                                Case "pound(s)" : dblValue = dblNum
                                Case "ounce(s)" : dblValue = dblNum * 16
                                Case Else : dblValue = -1
                            End Select
                        Case "ounce(s)"
                            Select Case strTo.ToLower
                                Case "kilogram(s)" : dblValue = dblNum * 0.02835
                                Case "gram(s)" : dblValue = dblNum * 28.35
                                Case "milligram(s)" : dblValue = dblNum * 28350
                                Case "metric tonne(s)" : dblValue = dblNum * 0.00002836
                                Case "short ton(s)" : dblValue = dblNum * 0.00003125
                                Case "pound(s)" : dblValue = dblNum / 16
                                Case "ounce(s)" : dblValue = dblNum
                                Case Else : dblValue = -1
                            End Select
                    End Select

                Case "volume"
                    Select Case strFrom.ToLower
                        ' Liter(s) and Cubic Decimeter(s) share one branch, and so do
                        ' Milliliter(s) and Cubic Centimeter(s), so converting between the two
                        ' names of a pair returns the input unchanged. For example, 2 liters to
                        ' cubic decimeters gives 2.
                        Case "liter(s)", "cubic decimeter(s)"
                            Select Case strTo.ToLower
                                Case "liter(s)", "cubic decimeter(s)" : dblValue = dblNum
                                Case "milliliter(s)", "cubic centimeter(s)" : dblValue = dblNum * 1000.0#
                                Case "quart(s)" : dblValue = dblNum * 1.057
                                Case "pint(s)" : dblValue = dblNum * 2.112
                                Case "gallon(s)" : dblValue = dblNum * 0.2642
                                Case "cup(s)" : dblValue = dblNum * 4.224
                                Case "cubic feet" : dblValue = dblNum * 0.0353
                                Case "fluid ounce(s)" : dblValue = dblNum * 33.792
                                Case "cubic inch(es)" : dblValue = dblNum * 60.9
                                Case Else : dblValue = -1
                            End Select
                        Case "milliliter(s)", "cubic centimeter(s)"
                            Select Case strTo.ToLower
                                Case "liter(s)", "cubic decimeter(s)" : dblValue = dblNum * 0.001
                                Case "milliliter(s)", "cubic centimeter(s)" : dblValue = dblNum
                                Case "quart(s)" : dblValue = dblNum * 0.001057
                                Case "pint(s)" : dblValue = dblNum * 0.002112
                                Case "gallon(s)" : dblValue = dblNum * 0.0002642
                                Case "cup(s)" : dblValue = dblNum * 0.004224
                                Case "cubic feet" : dblValue = dblNum * 0.0000353
                                Case "fluid ounce(s)" : dblValue = dblNum * 0.033792
                                Case "cubic inch(es)" : dblValue = dblNum * 0.0609
                                Case Else : dblValue = -1
                            End Select
                        Case "quart(s)"
                            Select Case strTo.ToLower
                                Case "liter(s)", "cubic decimeter(s)" : dblValue = dblNum * 0.9464
                                Case "milliliter(s)", "cubic centimeter(s)" : dblValue = dblNum * 946.4
                                Case "quart(s)" : dblValue = dblNum
                                Case "pint(s)" : dblValue = dblNum * 2
                                ' US customary steps are exact ratios: a gallon is 4 quarts, 8
                                ' pints and 16 cups. For example, 6 quarts to gallons gives 6 / 4
                                ' = 1.5.
                                Case "gallon(s)" : dblValue = dblNum / 4
                                Case "cup(s)" : dblValue = dblNum * 4
                                Case "cubic feet" : dblValue = dblNum * 0.0334
                                Case "fluid ounce(s)" : dblValue = dblNum * 32
                                Case "cubic inch(es)" : dblValue = dblNum * 57.6
                                Case Else : dblValue = -1
                            End Select
                        Case "pint(s)"
                            Select Case strTo.ToLower
                                Case "liter(s)", "cubic decimeter(s)" : dblValue = dblNum * 0.473
                                Case "milliliter(s)", "cubic centimeter(s)" : dblValue = dblNum * 473
                                Case "quart(s)" : dblValue = dblNum / 2
                                Case "pint(s)" : dblValue = dblNum
                                Case "gallon(s)" : dblValue = dblNum / 8
                                Case "cup(s)" : dblValue = dblNum * 2
                                Case "cubic feet" : dblValue = dblNum * 0.0167
                                Case "fluid ounce(s)" : dblValue = dblNum * 16
                                Case "cubic inch(es)" : dblValue = dblNum * 28.8
                                Case Else : dblValue = -1
                            End Select
                        Case "gallon(s)"
                            Select Case strTo.ToLower
                                Case "liter(s)", "cubic decimeter(s)" : dblValue = dblNum * 3.785
                                Case "milliliter(s)", "cubic centimeter(s)" : dblValue = dblNum * 3785
                                Case "quart(s)" : dblValue = dblNum * 4
                                Case "pint(s)" : dblValue = dblNum * 8
                                Case "gallon(s)" : dblValue = dblNum
                                Case "cup(s)" : dblValue = dblNum * 16
                                Case "cubic feet" : dblValue = dblNum * 0.1337
                                Case "fluid ounce(s)" : dblValue = dblNum * 128
                                Case "cubic inch(es)" : dblValue = dblNum * 230.6
                                Case Else : dblValue = -1
                            End Select
                        Case "cup(s)"
                            Select Case strTo.ToLower
                                Case "liter(s)", "cubic decimeter(s)" : dblValue = dblNum * 0.2366
                                Case "milliliter(s)", "cubic centimeter(s)" : dblValue = dblNum * 236.6
                                Case "quart(s)" : dblValue = dblNum / 4
                                Case "pint(s)" : dblValue = dblNum / 2
                                Case "gallon(s)" : dblValue = dblNum / 16
                                Case "cup(s)" : dblValue = dblNum
                                Case "cubic feet" : dblValue = dblNum * 0.00835
                                Case "fluid ounce(s)" : dblValue = dblNum * 8
                                Case "cubic inch(es)" : dblValue = dblNum * 14.42
                                Case Else : dblValue = -1
                            End Select
                        Case "cubic feet"
                            Select Case strTo.ToLower
                                Case "liter(s)", "cubic decimeter(s)" : dblValue = dblNum * 28.32
                                Case "milliliter(s)", "cubic centimeter(s)" : dblValue = dblNum * 28320
                                Case "quart(s)" : dblValue = dblNum * 29.91
                                Case "pint(s)" : dblValue = dblNum * 59.83
                                Case "gallon(s)" : dblValue = dblNum * 7.478
                                Case "cup(s)" : dblValue = dblNum * 119.7
                                Case "cubic feet" : dblValue = dblNum
                                Case "fluid ounce(s)" : dblValue = dblNum * 957.5
                                Case "cubic inch(es)" : dblValue = dblNum * 1728
                                Case Else : dblValue = -1
                            End Select
                        Case "fluid ounce(s)"
                            Select Case strTo.ToLower
                                Case "liter(s)", "cubic decimeter(s)" : dblValue = dblNum * 0.0295
                                Case "milliliter(s)", "cubic centimeter(s)" : dblValue = dblNum * 29.5
                                Case "quart(s)" : dblValue = dblNum * 0.03125
                                Case "pint(s)" : dblValue = dblNum * 0.0625
                                Case "gallon(s)" : dblValue = dblNum * 0.0078125
                                Case "cup(s)" : dblValue = dblNum * 0.125
                                Case "cubic feet" : dblValue = dblNum * 0.00104
                                Case "fluid ounce(s)" : dblValue = dblNum
                                Case "cubic inch(es)" : dblValue = dblNum * 1.775
                                Case Else : dblValue = -1
                            End Select
                        Case "cubic inch(es)"
                            Select Case strTo.ToLower
                                Case "liter(s)", "cubic decimeter(s)" : dblValue = dblNum * 0.0162
                                Case "milliliter(s)", "cubic centimeter(s)" : dblValue = dblNum * 16.2
                                Case "quart(s)" : dblValue = dblNum * 0.0173
                                Case "pint(s)" : dblValue = dblNum * 0.0346
                                Case "gallon(s)" : dblValue = dblNum * 0.0043
                                Case "cup(s)" : dblValue = dblNum * 0.0692
                                Case "cubic feet" : dblValue = dblNum * 0.000578
                                Case "fluid ounce(s)" : dblValue = dblNum * 0.553
                                Case "cubic inch(es)" : dblValue = dblNum
                                Case Else : dblValue = -1
                            End Select
                    End Select

                ' The meters/hour, meters/second and feet/hour blocks have no Knots/Hour case, so
                ' those pairs give -1.
                Case "speed"
                    Select Case strFrom.ToLower
                        Case "kilometers/hour"
                            Select Case strTo.ToLower
                                Case "kilometers/hour" : dblValue = dblNum
                                Case "miles/hour" : dblValue = dblNum * 0.6214
                                Case "meters/hour" : dblValue = dblNum * 1000.0#
                                ' For example, 90 km/h to meters/second gives 90 * 0.277 = 24.93.
                                Case "meters/second" : dblValue = dblNum * 0.277
                                Case "feet/hour" : dblValue = dblNum * 3280.0#
                                Case "knots/hour" : dblValue = dblNum * 0.539957
                                Case Else : dblValue = -1
                            End Select
                        Case "miles/hour"
                            Select Case strTo.ToLower
                                Case "kilometers/hour" : dblValue = dblNum * 1.609
                                Case "miles/hour" : dblValue = dblNum
                                Case "meters/hour" : dblValue = dblNum * 1609.0#
                                Case "meters/second" : dblValue = dblNum * 0.447
                                Case "feet/hour" : dblValue = dblNum * 5280.0#
                                Case "knots/hour" : dblValue = dblNum * 0.869
                                Case Else : dblValue = -1
                            End Select
                        Case "meters/hour"
                            Select Case strTo.ToLower
                                Case "kilometers/hour" : dblValue = dblNum * 0.001
                                Case "miles/hour" : dblValue = dblNum * 0.0006214
                                Case "meters/hour" : dblValue = dblNum
                                Case "meters/second" : dblValue = dblNum * 0.000277
                                Case "feet/hour" : dblValue = dblNum * 3.28
                                Case Else : dblValue = -1
                            End Select
                        Case "meters/second"
                            Select Case strTo.ToLower
                                Case "kilometers/hour" : dblValue = dblNum * 3.6
                                Case "miles/hour" : dblValue = dblNum * 2.237
                                Case "meters/hour" : dblValue = dblNum * 3600.0#
                                Case "meters/second" : dblValue = dblNum
                                Case "feet/hour" : dblValue = dblNum * 11842.0#
                                Case Else : dblValue = -1
                            End Select
                        Case "feet/hour"
                            Select Case strTo.ToLower
                                Case "kilometers/hour" : dblValue = dblNum * 0.000305
                                Case "miles/hour" : dblValue = dblNum * 0.000189
                                Case "meters/hour" : dblValue = dblNum * 0.305
                                Case "meters/second" : dblValue = dblNum * 0.0000847
                                Case "feet/hour" : dblValue = dblNum
                                Case Else : dblValue = -1
                            End Select
                        Case "knots/hour"
                            Select Case strTo.ToLower
                                Case "kilometers/hour" : dblValue = dblNum * 1.852
                                Case "miles/hour" : dblValue = dblNum * 1.15078
                                Case "meters/hour" : dblValue = dblNum * 1852.00428
                                Case "meters/second" : dblValue = dblNum * 0.51445
                                Case "feet/hour" : dblValue = dblNum * 6076.11738
                                Case "knots/hour" : dblValue = dblNum
                                Case Else : dblValue = -1
                            End Select
                    End Select

                ' Watts and Joules/Second are treated as the same unit in both directions. For
                ' example, 2 horsepower to watts gives 2 * 746 = 1492, and 1492 joules/second to
                ' watts gives 1492.
                Case "power"
                    Select Case strFrom.ToLower
                        Case "horsepower"
                            Select Case strTo.ToLower
                                Case "horsepower" : dblValue = dblNum
                                Case "kilowatts" : dblValue = dblNum * 0.746
                                Case "watts", "joules/second" : dblValue = dblNum * 746
                                Case Else : dblValue = -1
                            End Select
                        Case "watts", "joules/second"
                            Select Case strTo.ToLower
                                Case "horsepower" : dblValue = dblNum * 0.00134
                                Case "watts", "joules/second" : dblValue = dblNum
                                Case "kilowatts" : dblValue = dblNum * 0.001
                                Case Else : dblValue = -1
                            End Select
                        Case "kilowatts"
                            Select Case strTo.ToLower
                                Case "horsepower" : dblValue = dblNum * 1.341
                                Case "watts", "joules/second" : dblValue = dblNum * 1000.0#
                                Case "kilowatts" : dblValue = dblNum
                                Case Else : dblValue = -1
                            End Select
                    End Select

                ' These are the only conversions with an offset rather than a pure factor. 100
                ' degrees centigrade gives 100 * 1.8 + 32 = 212, and 212 degrees Fahrenheit gives
                ' (212 - 32) / 1.8 = 100.
                Case "temperature"
                    Select Case strFrom.ToLower
                        Case "degrees centigrade"
                            Select Case strTo.ToLower
                                Case "degrees centigrade" : dblValue = dblNum
                                Case "degrees fahrenheit" : dblValue = (dblNum * 1.8) + 32.0#
                                Case Else : dblValue = -1
                            End Select
                        Case "degrees fahrenheit"
                            Select Case strTo.ToLower
                                Case "degrees centigrade" : dblValue = (dblNum - 32.0#) / 1.8
                                Case "degrees fahrenheit" : dblValue = dblNum
                                Case Else : dblValue = -1
                            End Select
                    End Select

                Case Else

            End Select

            ' The value is written with Double.ToString, in general format under the current
            ' culture; the -1 and 0 results described above are written the same way as real
            ' results.
            Me.txtResults.Text = dblValue.ToString

        Catch ex As Exception
            gLogs.WriteToLog(ex, True, "")
        End Try
    End Sub

    ' ************************************************************************************************

    Private Sub btnImage_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnImage.Click
        Dim strFile As String = ""
        Dim strNew As String = ""
        ' Passing an empty source name and no format makes ConvertImageFormat ask for both files
        ' and pick the format from the save name's extension; the Boolean result and the returned
        ' name are not used here.
        Call ConvertImageFormat(strFile, Nothing, strNew)
    End Sub

    ''' <summary>
    ''' Loads an image and saves it in another format. The source file comes from the argument or an
    ''' open dialog. The target name comes from the ByRef argument or a save dialog, and the chosen
    ''' name is written back to the caller. The format comes from the argument or the target
    ''' extension. Returns True only when the target file exists after saving. Cancelling either
    ''' dialog returns False without a message, and an exception is logged and also returns False.
    ''' </summary>
    Private Function ConvertImageFormat( _
            ByVal fileName As String, _
            ByVal newFormat As System.Drawing.Imaging.ImageFormat, _
            ByRef newFilename As String, _
            Optional ByVal defaultSaveAsTypeExt As String = "", _
            Optional ByVal showMessage As Boolean = True) As Boolean

        Dim blnGoodImage As Boolean = False
        Dim strFilter As String = "Bitmap Image Files (*.bmp)|*.bmp|" & _
            "JPG Image Files (*.jpg)|*.jpg|" & _
            "GIF Image Files (*.gif)|*.gif|" & _
            "PNG Image Files (*.png)|*.png|" & _
            "TIFF Image Files (*.tiff)|*.tiff|" & _
            "WMF Image Files (*.wmf)|*.wmf"

        Try

            If fileName.Length = 0 Then
                fileName = gUtils.ShowOpenDialog("Select Image File", strFilter, "", False)
                If fileName.Length = 0 Then Exit Function
            End If

            ' When the caller supplies the target name, any existing file there is deleted before
            ' saving; a name picked through the save dialog is left as it is.
            If newFilename.Length = 0 Then
                newFilename = gUtils.ShowSaveDialog("Save Image File As...", strFilter, _
                                        IO.Path.GetFullPath(fileName), _
                                            fileName, True, defaultSaveAsTypeExt)
                If newFilename.Length = 0 Then
                    Exit Function
                End If
            Else
                If IO.File.Exists(newFilename) Then
                    IO.File.Delete(newFilename)
                End If
            End If

            ' ********************************************************

            If newFormat Is Nothing Then

                Dim strExt As String = IO.Path.GetExtension(newFilename)
                strExt = strExt.Replace(".", "")

                Select Case strExt.ToLower
                    Case "bmp" : newFormat = System.Drawing.Imaging.ImageFormat.Bmp
                    Case "jpg" : newFormat = System.Drawing.Imaging.ImageFormat.Jpeg
                    Case "gif" : newFormat = System.Drawing.Imaging.ImageFormat.Gif
                    Case "png" : newFormat = System.Drawing.Imaging.ImageFormat.Png
                    Case "ico" : newFormat = System.Drawing.Imaging.ImageFormat.Icon
                    Case "tiff" : newFormat = System.Drawing.Imaging.ImageFormat.Tiff
                    Case "wmf" : newFormat = System.Drawing.Imaging.ImageFormat.Wmf
                    Case Else : newFormat = System.Drawing.Imaging.ImageFormat.Bmp
                End Select

            End If

            ' ********************************************************

            If Not newFormat Is Nothing Then

                ' Image.FromFile keeps the source file open until Dispose, which is why the image
                ' is disposed right after the save.
                Dim thisImage As System.Drawing.Image = System.Drawing.Image.FromFile(fileName)
                thisImage.Save(newFilename, newFormat)
                thisImage.Dispose()
                thisImage = Nothing

                ' Success is judged by the target file existing after Save, not by the absence of
                ' an exception alone.
                blnGoodImage = IO.File.Exists(newFilename)
            End If
            If blnGoodImage And showMessage Then
                dlgMessage.ShowMessage("The image has been successfully converted.", "Image Converted", Me.Name)
            End If

        Catch ex As Exception
            blnGoodImage = False
            Call gLogs.WriteErrorLog("ConvertImageFormat: " & vbCrLf & ex.Message, ex.ToString, False)
        End Try

        Return blnGoodImage
    End Function

#Region "Code so the form can be moved"

    ''' <summary>
    ''' Drag state shared by the three mouse handlers: the flag is on while the left button is held
    ''' on btnMove, and the two integers record where inside btnMove the press began.
    ''' </summary>
    Private _blnMoving As Boolean = False
    Private _mouseX, _mouseY As Integer

    ''' <summary>
    ''' These handlers forward btnMove's mouse events to the Friend drag routines below, which do
    ''' the actual work.
    ''' </summary>
    Private Sub Me_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles btnMove.MouseDown
        Call FormMouseDown(sender, e)
    End Sub

    Private Sub Me_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles btnMove.MouseUp
        Call FormMouseUp(sender, e)
    End Sub

    Private Sub Me_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles btnMove.MouseMove
        Call FormMouseMove(sender, e)
    End Sub

    ''' <summary>
    ''' Starts a drag on a left press only and records the press point, which is relative to the
    ''' control that raised the event.
    ''' </summary>
    Friend Sub FormMouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        On Error Resume Next
        If e.Button = Windows.Forms.MouseButtons.Left Then
            _blnMoving = True
            _mouseX = e.X
            _mouseY = e.Y
        End If
    End Sub

    ''' <summary>
    ''' Ends the drag when the left button is released; other buttons leave a drag running.
    ''' </summary>
    Friend Sub FormMouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        On Error Resume Next
        If e.Button = Windows.Forms.MouseButtons.Left Then
            _blnMoving = False
        End If
    End Sub

    ''' <summary>
    ''' Shifts the form by how far the pointer has moved from the press point. For example, a press
    ''' at (10, 5) and a move to (14, 8) moves the form by (4, 3). Because btnMove moves with the
    ''' form, the next event is measured from the new position, so the offset stays correct
    ''' throughout the drag.
    ''' </summary>
    Friend Sub FormMouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        On Error Resume Next
        If _blnMoving Then
            Dim pntPoint As New Point
            pntPoint.X = Me.Location.X + (e.X - _mouseX)
            pntPoint.Y = Me.Location.Y + (e.Y - _mouseY)
            Me.Location = pntPoint
        End If
    End Sub

#End Region

End Class
