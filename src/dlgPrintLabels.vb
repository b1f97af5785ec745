' Runs a borderless, modal dialog for laying out and printing mailing labels and price tags from a
' table's field list and an optional current record, and hands the choices back to the caller in
' an object array. ShowPrintOptions stores the passed field lists, loads the last settings saved
' under the table name, and shows the form. The five label textboxes make up the template: field
' names picked from a combo are added as bracketed placeholders, and UpdatePreview fills them from
' the current row on each edit. The Preview and Print buttons validate and capture the results,
' and the Closing handlers save the layout and window position before ShowDialog returns.
Imports System.ComponentModel
Imports System.Drawing.Printing
Imports gUtils

Friend Class dlgPrintLabels

    Private _keyFld As String = "KeyID"
    ''' <summary>
    ''' Set by the Preview or Print button just before validation, and returned in slot 1 so the
    ''' caller knows whether to preview or print directly.
    ''' </summary>
    Private _showPreview As Boolean = True
    Private _tableName As String = ""
    ''' <summary>
    ''' Parallel arrays split from the pipe-delimited lists passed to ShowPrintOptions;
    ''' UpdatePreview uses _typs(i) as the type of the field named _flds(i).
    ''' </summary>
    Private _flds() As String = Nothing
    Private _typs() As String = Nothing
    Private _fmts() As String = Nothing
    ''' <summary>
    ''' Pipe-wrapped list of internal fields that are left out of the field combo; a name is tested
    ''' as "|name|", so "KeyID" is excluded but a field such as "Key" is not.
    ''' </summary>
    Private _sysFlds As String = "|KeyID|"
    Private _curRow As DataRow = Nothing
    Private _hasSingleRow As Boolean = False

    Private _prtSettings As New PrinterSettings
    Private _pgSettings As New PageSettings
    ''' <summary>
    ''' Key under which LocateMe finds the saved screen position of this form.
    ''' </summary>
    Private _locateKey As String = Me.Name
    ''' <summary>
    ''' Pipe-delimited label types for cboLblType; FillLabelNumbers matches these names in lower
    ''' case to pick the sheet size, so the two lists must stay in step.
    ''' </summary>
    Private _allLabelTypes As String = "Mailing|" & "Price Tags|" & "Return Address (80)|" & "Return Address (60)|" & "Shipping (10)|" & "Shipping (6)"

    'label printing
    Private _defLabelTemplate As String = ""
    ''' <summary>
    ''' Index (0 to 4) of the label textbox that last got focus; the field combo adds its
    ''' placeholder to that box.
    ''' </summary>
    Private _selectedTxt As Integer = 0
    ''' <summary>
    ''' While True, TextChanged on the label boxes skips the preview refresh, so clearing five boxes
    ''' refreshes once instead of five times.
    ''' </summary>
    Private _isClearingText As Boolean = False

    'returned values
    Private _finalLabelTemplate As String = ""

    ''' <summary>
    ''' Values captured by ValidateInput and copied into returnParams slots 3 to 9 after the dialog
    ''' closes with OK.
    ''' </summary>
    Private _labelNoCopies As Integer = 0
    Private _labelType As String = "Mailing"
    Private _firstLabelIndex As Integer = 1
    Private _labelFont As Font = Nothing
    Private _labelForeColor As Integer = Color.Black.ToArgb
    Private _labelUnique As Boolean = False
    Private _labelCurRecord As Boolean = False

    ''' <summary>
    ''' Drag state for moving the borderless form: the flag is set on left button down, and the
    ''' offsets are where the button was pressed.
    ''' </summary>
    Private _blnMoving As Boolean = False
    Private _mouseX As Integer
    Private _mouseY As Integer


    ''' <summary>
    ''' Both accessors guarantee a non-null object: the getter creates one on demand and the setter
    ''' replaces Nothing with a new instance.
    ''' </summary>
    Friend Property CurrentPrinterSettings() As PrinterSettings
        Get
            'If needed, create new
            If _prtSettings Is Nothing Then _prtSettings = New PrinterSettings
            Return _prtSettings
        End Get
        Set(ByVal value As PrinterSettings)
            _prtSettings = value
            'if passed empty, create new
            If _prtSettings Is Nothing Then _prtSettings = New PrinterSettings
        End Set
    End Property
    Friend Property CurrentPageSettings() As PageSettings
        Get
            'If needed, create new
            If _pgSettings Is Nothing Then _pgSettings = New PageSettings
            Return _pgSettings

        End Get
        Set(ByVal value As PageSettings)
            _pgSettings = value
            'if passed empty, create new
            If _pgSettings Is Nothing Then _pgSettings = New PageSettings
        End Set
    End Property
    ''' <summary>
    ''' Returns True only when the dialog closed with OK, which happens only after the Preview or
    ''' Print button passes ValidateInput. On True, returnParams is reallocated (ByRef, so the
    ''' caller sees the new array) as: 0 margins string, 1 preview flag, 2 template, 3 copies, 4
    ''' label type, 5 first label index, 6 font, 7 color ARGB, 8 unique flag, 9 current record flag.
    ''' On cancel or an exception it stays unchanged and False is returned.
    ''' </summary>
    Friend Function ShowPrintOptions(ByRef curRow As DataRow, ByRef returnParams() As Object, ByVal tableName As String,
                                     ByVal fldNames As String, ByVal fldTypes As String, ByVal fldFmts As String, ByVal labelTemplate As String) As Boolean
        Dim lResult As Boolean = False
        Try
            Me.Hide()
            Me.DoubleBuffered = True
            Me.StartPosition = FormStartPosition.Manual
            Me.FormBorderStyle = FormBorderStyle.None
            ' The back color and the transparency key are the same gray, so any part of the form
            ' painted in that color is see-through and only the controls show.
            Me.BackColor = Color.FromArgb(190, 190, 190)
            Me.TransparencyKey = Color.FromArgb(190, 190, 190)

            'Save passed values
            _curRow = curRow
            _tableName = tableName
            ' Each list is split on "|" with no trimming, so names must match column names exactly
            ' for UpdatePreview to substitute values.
            _flds = fldNames.Split("|")
            _typs = fldTypes.Split("|")
            _fmts = fldFmts.Split("|")
            _defLabelTemplate = labelTemplate

            'set flags
            _hasSingleRow = (Not _curRow Is Nothing)

            'fill interface
            SetupInterface()
            'find placement for form
            LocateMe(Me, False, _locateKey, False, False)
            'show form
            If Me.ShowDialog = DialogResult.OK Then
                ' Setting DialogResult closed the form, so both Closing handlers have already
                ' saved the settings and cleared the field arrays by the time this runs.
                lResult = True
                'return values....
                ReDim returnParams(9)
                ' Building the margins string also saves it under LBLPrintMargins as a side
                ' effect.
                returnParams(0) = PrintSettingMargins()
                'Preview
                returnParams(1) = _showPreview
                'Template
                returnParams(2) = _finalLabelTemplate
                'Num copies
                returnParams(3) = _labelNoCopies
                'Label Type
                returnParams(4) = _labelType
                'starting label
                returnParams(5) = _firstLabelIndex
                returnParams(6) = _labelFont
                returnParams(7) = _labelForeColor
                returnParams(8) = _labelUnique
                returnParams(9) = _labelCurRecord
            End If

        Catch ex As Exception
            ' The True flag and empty text are passed unchanged to the shared logger; the caller
            ' then gets False.
            WriteToLog(ex, True, "")
            lResult = False
        End Try
        Return lResult
    End Function
    ''' <summary>
    ''' Restores saved margins, then fills the label controls. The margins text is
    ''' "Right|Left|Top|Bottom" in hundredths of an inch, as written by PrintSettingMargins;
    ''' "50|50|50|50" gives half-inch margins.
    ''' </summary>
    Private Sub SetupInterface()

        Dim flds() As String = Nothing
        Dim flt As String = ""

        Try
            flt = ReadSetting(_tableName, "LBLPrintMargins", False)
            If flt.Length > 0 Then
                flds = flt.Split("|")
                _pgSettings = CurrentPageSettings
                With _pgSettings
                    ' Each string converts implicitly to an integer; a non-numeric or short value
                    ' throws, the catch logs it, and SetupLabelInterface is not reached.
                    .Margins.Right = flds(0)
                    .Margins.Left = flds(1)
                    .Margins.Top = flds(2)
                    .Margins.Bottom = flds(3)
                End With
                flds = Nothing
            End If
            SetupLabelInterface()
        Catch ex As Exception
            WriteToLog(ex, True, "")
        Finally
            flds = Nothing
        End Try

    End Sub
    ''' <summary>
    ''' One of two Closing handlers; this one saves the window position for LocateMe on the next
    ''' open.
    ''' </summary>
    Private Sub fMain_Closing(ByVal sender As Object, ByVal e As CancelEventArgs) Handles Me.Closing
        On Error Resume Next

        LocateMeSave(Me, "")
    End Sub
    Private Sub btnClose_Click(sender As Object, e As EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub
    ''' <summary>
    ''' The help topic is looked up by the form's name.
    ''' </summary>
    Private Sub picHelp_Click(sender As Object, e As EventArgs) Handles picHelp.Click
        On Error Resume Next

        ShowHelpTopic(Me.Name)
    End Sub
    ''' <summary>
    ''' Runs on every close, including Close, so the last layout is kept even when nothing was
    ''' printed. Errors are ignored so the close is never blocked.
    ''' </summary>
    Private Sub dlgPrint_Closing(ByVal sender As Object, ByVal e As CancelEventArgs) Handles Me.Closing
        On Error Resume Next
        SaveLabelPrintSettings()
        _flds = Nothing
        _typs = Nothing
        _fmts = Nothing

    End Sub
    ''' <summary>
    ''' Loads every saved label setting for the current table, using built-in defaults for missing
    ''' values, and fills the combos. Nothing is loaded when the table name is empty, since all
    ''' settings are keyed by it.
    ''' </summary>
    Private Sub SetupLabelInterface()

        Dim lst As ArrayList = Nothing
        Dim typs() As String = Nothing
        Dim s As String = ""
        Dim fnt As String = ""
        Dim size As String = ""
        Dim style As String = ""

        Try

            'get last print settings
            If _tableName.Length > 0 Then
                ' A saved template wins over the one passed in; both use "|" between lines, e.g.
                ' "[Name]|[City]" fills the first two textboxes.
                s = ReadSetting(_tableName, "LabelTemplate", False)
                If s.Length = 0 Then
                    s = _defLabelTemplate
                End If
                'pad
                ParseDesignTemplate(s)
                'show preview
                UpdatePreview()
                ' The reset-to-default button is shown only when the caller supplied a default
                ' template.
                btnLblDefTemplate.Visible = _defLabelTemplate.Length > 0

                fnt = ReadSetting(_tableName, "LabelFontName", False)
                If fnt.Length = 0 Then fnt = "Arial"
                size = ReadSetting(_tableName, "LabelFontSize", False)
                If size.Length = 0 Then size = "9"
                style = ReadSetting(_tableName, "LabelFontStyle", False)
                If style.Length = 0 Then style = "0"
                'translate style number to system font style
                lblPreview.Font = TranslateFontStyle(fnt, CSng(size), style)
                ' Color is stored as the signed ARGB integer text; the default Color.Black.ToArgb
                ' is -16777216.
                s = ReadSetting(_tableName, "LabelFontColor", False)
                If s.Length = 0 Then s = Color.Black.ToArgb.ToString
                lblPreview.ForeColor = Color.FromArgb(CInt(s))
                lblPreview.ForeColor = lblPreview.ForeColor


                'label number
                s = ReadSetting(_tableName, "LabelIndex", False)
                If s.Length = 0 Then s = "1"
                If Not IsNumeric(s) Then s = "1"
                ' Set before the number list exists; FillLabelNumbers keeps this text only if it
                ' falls in the new 1..maxNo range.
                cboLblNo.Text = s
                'copy count
                s = ReadSetting(_tableName, "LabelCopyCount", False)
                If s.Length = 0 Then s = "1"
                If Not IsNumeric(s) Then s = "1"
                txtLblNum.Text = s

                ' Sorting still puts the blank entry first, since an empty string sorts before any
                ' name; choosing it adds nothing to the label.
                With cboLblFields
                    .Items.Clear()
                    .Sorted = True
                    'add blank item to beginning
                    .Items.Add("")

                    'fill combo with field names 
                    For Each fld As String In _flds
                        'prevent internal fields from being used
                        If Not _sysFlds.Contains("|" & fld & "|") Then
                            .Items.Add(fld)
                        End If
                    Next
                End With

                With cboLblType
                    .Items.Clear()
                    .Sorted = True
                    'add blank item to beginning
                    .Items.Add("")
                    typs = _allLabelTypes.Split("|")
                    For Each lType As String In typs
                        .Items.Add(lType)
                    Next
                    ' Defaults to Mailing; a stored type no longer in the list is ignored and the
                    ' combo stays as it is.
                    s = ReadSetting(_tableName, "LabelType", False)
                    If s.Length = 0 Then s = "Mailing"
                    'set saved value - item must exist in cbo or an error is thrown
                    If s.Length > 0 Then
                        If .Items.Contains(s) Then .Text = s
                    End If

                End With

                With cboLblNo
                    ' Selecting a type above raises SelectedIndexChanged, which already filled the
                    ' numbers; this fills them only when that did not happen, e.g. when no type
                    ' matched.
                    If .Items.Count <= 1 Then
                        FillLabelNumbers()
                    End If

                    'label number
                    s = ReadSetting(_tableName, "LabelStartNo", False)
                    ' The start position saved under LabelStartNo overrides the LabelIndex value
                    ' set earlier, if it is in range.
                    If s.Length = 0 Then s = "1"
                    If s.Length > 0 Then
                        If .Items.Contains(s) Then .Text = s
                    End If
                End With

                'update current record check box
                s = ReadSetting(_tableName, "LabelUseCurrent", False)
                ' Current record defaults to unchecked (anything but "1"), while LabelUnique below
                ' defaults to checked when no value is stored.
                chkCurLbl.Checked = (s = "1")
                'label unique check box
                s = ReadSetting(_tableName, "LabelUnique", False)
                If s.Length = 0 Then s = "1"
                chkLblUnique.Checked = (s = "1")


            End If

        Catch ex As Exception
            WriteToLog(ex, True, "")
        Finally
            typs = Nothing
            If Not lst Is Nothing Then
                lst.Clear()
                lst = Nothing
            End If
        End Try
    End Sub
    ''' <summary>
    ''' Preview and Print differ only in _showPreview; both close with OK only when validation
    ''' passes.
    ''' </summary>
    Private Sub btnLblPreview_Click(sender As Object, e As EventArgs) Handles btnLblPreview.Click
        _showPreview = True
        'validate
        If ValidateInput() = True Then
            Me.DialogResult = DialogResult.OK
        End If

    End Sub
    Private Sub btnLblPrint_Click(sender As Object, e As EventArgs) Handles btnLblPrint.Click
        _showPreview = False

        'validate
        If ValidateInput() = True Then
            Me.DialogResult = DialogResult.OK
        End If
    End Sub
    ''' <summary>
    ''' Checks, in order, that the template has text, a label type is chosen and the copy count is
    ''' numeric, and stops at the first failure with a message and focus on the control. Only after
    ''' all pass are the start index, font, color and flags copied into the return fields.
    ''' </summary>
    Private Function ValidateInput() As Boolean
        Dim lResult As Boolean = False

        Try
            'get template
            _finalLabelTemplate = ReadLabelTemplate()
            'validate
            If _finalLabelTemplate.Length = 0 Then
                MessageBox.Show("Please select at least one field To print or enter some text in one of the textboxes.", "No Fields/Text Selected", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Exit Function
            Else
                ' The type is stored before the blank check, so a blank type leaves _labelType
                ' empty, but the result is False anyway.
                _labelType = cboLblType.Text
                If _labelType.Length = 0 Then
                    MessageBox.Show("Please choose the Type of Label.", "No Label Type", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    cboLblType.Select()
                    Exit Function
                Else
                    'find number of copies
                    If txtLblNum.Text.Length > 0 Then
                        If IsNumeric(txtLblNum.Text) Then
                            ' The numeric text converts implicitly to an integer; "3" gives 3
                            ' copies.
                            _labelNoCopies = txtLblNum.Text
                            txtLblNum.Select()
                        Else
                            MessageBox.Show("Please enter a valid number.", "Invalid Entry", MessageBoxButtons.OK, MessageBoxIcon.Information)
                            txtLblNum.Select()
                            Exit Function
                        End If
                    Else
                        MessageBox.Show("Please choose the Starting Label position.", "Review Needed", MessageBoxButtons.OK, MessageBoxIcon.Information)
                        txtLblNum.Select()
                        Exit Function
                    End If
                End If
            End If

            'get starting label
            _firstLabelIndex = cboLblNo.Text
            'Font used for preview
            _labelFont = lblPreview.Font
            'Font color
            _labelForeColor = lblPreview.ForeColor.ToArgb

            'set unique flag
            _labelUnique = chkLblUnique.Checked
            ' If the start label text is not numeric, the conversion above throws, the catch logs
            ' it, and False is returned.
            _labelCurRecord = chkCurLbl.Checked
            'passed validation
            lResult = True
        Catch ex As Exception
            WriteToLog(ex, True, "")
        End Try

        Return lResult
    End Function
    ''' <summary>
    ''' Writes the current layout under the table name, in the formats SetupLabelInterface reads
    ''' back.
    ''' </summary>
    Friend Sub SaveLabelPrintSettings()
        Dim s As String = ""
        Dim veryLongStr As String = vbCrLf

        Try
            'save preview template
            s = ReadLabelTemplate()
            'save newlines as pipes
            s = s.Replace(veryLongStr, "|")
            ' ReadLabelTemplate joins lines with CR/LF; they are saved with "|", so lines "A" and
            ' "B" are stored as "A|B", which ParseDesignTemplate splits again.
            SaveSetting(_tableName, "LabelTemplate", s, False)
            SaveSetting(_tableName, "LabelFontName", lblPreview.Font.Name, False)
            SaveSetting(_tableName, "LabelFontSize", lblPreview.Font.Size.ToString, False)
            ' The style is stored as the enum's text, such as "Bold, Italic", not as a number.
            SaveSetting(_tableName, "LabelFontStyle", lblPreview.Font.Style.ToString, False)
            SaveSetting(_tableName, "LabelFontColor", lblPreview.ForeColor.ToArgb.ToString, False)
            ' The label number is saved under both LabelIndex and LabelStartNo; on load
            ' LabelStartNo is applied last.
            SaveSetting(_tableName, "LabelIndex", cboLblNo.Text.ToString, False)
            SaveSetting(_tableName, "LabelCopyCount", txtLblNum.Text, False)
            SaveSetting(_tableName, "LabelType", cboLblType.Text, False)
            SaveSetting(_tableName, "LabelStartNo", cboLblNo.Text, False)
            s = "0"
            If chkCurLbl.Checked Then
                s = "1"
            End If
            SaveSetting(_tableName, "LabelUseCurrent", s, False)
            s = "0"
            If chkLblUnique.Checked Then
                s = "1"
            End If
            SaveSetting(_tableName, "LabelUnique", s, False)
        Catch ex As Exception
            WriteToLog(ex, True, "")
        End Try
    End Sub

#Region "Label Printing Methods..."
    'labels
    Private Sub btnlblClearLines_Click(sender As Object, e As EventArgs) Handles btnLblClearLines.Click
        ClearLabelLines()
    End Sub
    ''' <summary>
    ''' Errors are ignored; the flag suppresses the five TextChanged refreshes, then one preview
    ''' update runs and focus returns to the first line.
    ''' </summary>
    Private Sub ClearLabelLines()
        On Error Resume Next
        _isClearingText = True
        txtLbl0.Text = ""
        txtLbl1.Text = ""
        txtLbl2.Text = ""
        txtLbl3.Text = ""
        txtLbl4.Text = ""

        UpdatePreview()
        txtLbl0.Select()
        _isClearingText = False
    End Sub
    ''' <summary>
    ''' Sets the picture, size caption and position list (1..maxNo) for the selected label type. The
    ''' Else branch covers Mailing and the blank entry: 30 positions.
    ''' </summary>
    Private Sub FillLabelNumbers()
        Dim index As Integer = 0
        Dim maxNo As Integer = 0
        Dim cbotext As String = ""
        Try
            picLblDisplay.Visible = True
            ' Compared in lower case against the names in _allLabelTypes; e.g. "Shipping (6)"
            ' gives positions 1 to 6.
            Select Case cboLblType.Text.ToLower
                Case "return address (80)"
                    maxNo = 80
                    picLblDisplay.Image = pReturn.Image
                    lblSize.Text = "W x H: 1-3/4"" x 1/2"""
                Case "return address (60)"
                    maxNo = 60
                    picLblDisplay.Image = pReturn60.Image
                    lblSize.Text = "W x H: 1-3/4"" x 2/3"""
                Case "shipping (10)"
                    maxNo = 10
                    picLblDisplay.Image = pShipping.Image
                    lblSize.Text = "W x H: 4"" x 2"""
                Case "shipping (6)"
                    maxNo = 6
                    picLblDisplay.Image = pShipping6.Image
                    lblSize.Text = "W x H: 4"" x 3-1/2"""
                Case "price tags"
                    maxNo = 50
                    picLblDisplay.Image = pPriceTags.Image
                    lblSize.Text = "W x H: 2-1/2"" x 1"""
                Case Else
                    maxNo = 30
                    picLblDisplay.Image = pAddress.Image
                    lblSize.Text = "W x H: 2-5/8"" x 1"""
            End Select
            'select combo
            With cboLblNo
                'use same value
                cbotext = .Text
                ' The current choice is saved first and restored only if it still exists;
                ' switching from Price Tags at "40" to Shipping (10) does not restore "40", since
                ' the list ends at 10.
                .Items.Clear()
                For index = 1 To maxNo
                    .Items.Add(index.ToString)
                Next
                If cbotext.Length > 0 Then
                    'set to previous
                    If .Items.Contains(cbotext) Then .Text = cbotext
                End If

            End With


        Catch ex As Exception
            WriteToLog(ex, True, "")
        End Try
    End Sub
    Private Sub cbolblType_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboLblType.SelectedIndexChanged
        'repopulate lbl number cbo
        FillLabelNumbers()
    End Sub
    ''' <summary>
    ''' Font and color picked here are applied to the preview label, which is the only place they
    ''' are kept; ValidateInput and SaveLabelPrintSettings read them from it.
    ''' </summary>
    Private Sub btnlblFont_Click(sender As Object, e As EventArgs) Handles btnLblFont.Click
        'prompt user to select font for preview and printing

        Dim dlg As New FontDialog
        Try
            With dlg
                .ShowApply = False
                .ShowColor = True
                .Font = lblPreview.Font
                .Color = lblPreview.ForeColor
                ' On Cancel the preview keeps its current font and color.
                If .ShowDialog = DialogResult.Cancel Then
                    'cancelled.....no need to reset anything
                Else
                    'return values from dialog
                    lblPreview.Font = .Font
                    lblPreview.ForeColor = .Color
                    lblPreview.ForeColor = .Color
                    lblPreview.Font = .Font
                End If
            End With
        Catch ex As Exception
            WriteToLog(ex, True, "")
        Finally
            dlg.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' Joins the five textboxes with CR/LF and removes trailing CR/LF; lines "A","B","","","" give
    ''' "A" CR/LF "B". All empty boxes give an empty string, which ValidateInput rejects.
    ''' </summary>
    Private Function ReadLabelTemplate() As String
        Dim v As String = ""
        Try
            v = txtLbl0.Text & vbCrLf
            v &= txtLbl1.Text & vbCrLf
            v &= txtLbl2.Text & vbCrLf
            v &= txtLbl3.Text & vbCrLf
            v &= txtLbl4.Text
            'trim end returns
            v = v.TrimEnd(vbCr, vbLf)
        Catch ex As Exception
            ' Logged with False here, unlike most handlers; the text built so far is still
            ' returned.
            WriteToLog(ex, False, "")
        End Try

        Return v
    End Function
    ''' <summary>
    ''' Splits a "|" template into the textboxes; parts after the fifth are ignored, and missing
    ''' parts leave those boxes as they are. An empty template changes nothing.
    ''' </summary>
    Private Sub ParseDesignTemplate(ByVal labelTemplate As String)

        Dim flds() As String = Nothing
        Dim veryLongStr As String = vbLf

        Try
            If labelTemplate.Length > 0 Then
                flds = labelTemplate.Split("|")
                ' Stray LF characters are removed so each part stays one line in its textbox.
                txtLbl0.Text = flds(0).Replace(veryLongStr, "")
                If flds.GetUpperBound(0) > 0 Then
                    txtLbl1.Text = flds(1).Replace(veryLongStr, "")
                    If flds.GetUpperBound(0) > 1 Then
                        txtLbl2.Text = flds(2).Replace(veryLongStr, "")
                        If flds.GetUpperBound(0) > 2 Then
                            txtLbl3.Text = flds(3).Replace(veryLongStr, "")
                            If flds.GetUpperBound(0) > 3 Then
                                txtLbl4.Text = flds(4).Replace(veryLongStr, "")
                            End If
                        End If
                    End If
                End If
            End If
        Catch ex As Exception
            WriteToLog(ex, True, "")
        Finally
            flds = Nothing
        End Try

    End Sub

    ''' <summary>
    ''' Reloads the caller's default template over the current lines; boxes beyond its last part
    ''' keep their text.
    ''' </summary>
    Private Sub btnlblDefTemplate_Click(sender As Object, e As EventArgs) Handles btnLblDefTemplate.Click
        Try
            'reparse original
            ParseDesignTemplate(_defLabelTemplate)
        Catch ex As Exception
            WriteToLog(ex, True, "")
        End Try
    End Sub

    'Textboxes
    Private Sub txtLbl0_Enter(sender As Object, e As EventArgs) Handles txtLbl0.Enter
        ' Each Enter handler records which line the field combo should add to.
        _selectedTxt = 0
    End Sub
    Private Sub txtLbl1_Enter(sender As Object, e As EventArgs) Handles txtLbl1.Enter
        _selectedTxt = 1
    End Sub
    Private Sub txtLbl2_Enter(sender As Object, e As EventArgs) Handles txtLbl2.Enter
        _selectedTxt = 2
    End Sub
    Private Sub txtLbl3_Enter(sender As Object, e As EventArgs) Handles txtLbl3.Enter
        _selectedTxt = 3
    End Sub
    Private Sub txtLbl4_Enter(sender As Object, e As EventArgs) Handles txtLbl4.Enter
        _selectedTxt = 4
    End Sub
    Private Sub cboCalFields_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboLblFields.SelectedIndexChanged
        Dim txt As String = cboLblFields.Text
        Dim txtCtrl As New TextBox
        Try
            If txt.Length > 0 Then
                Select Case _selectedTxt
                    Case 0
                        txtCtrl = txtLbl0
                    Case 1
                        txtCtrl = txtLbl1
                    Case 2
                        txtCtrl = txtLbl2
                    Case 3
                        txtCtrl = txtLbl3
                    Case 4
                        txtCtrl = txtLbl4
                    Case Else
                        Exit Sub
                End Select
                'use brackets to indicate value should come from table
                With txtCtrl
                    .Text &= "[" & txt & "]"
                End With
            End If
        Catch ex As Exception
            WriteToLog(ex, True, "")
        End Try
    End Sub
    ''' <summary>
    ''' All five textboxes share this handler so any edit refreshes the preview.
    ''' </summary>
    Private Sub UserChangedText(sender As Object, e As EventArgs) Handles txtLbl0.TextChanged, txtLbl1.TextChanged, txtLbl2.TextChanged, txtLbl3.TextChanged,
        txtLbl4.TextChanged

        Try
            'if not clearing all....
            If _isClearingText = False Then UpdatePreview()
        Catch ex As Exception
            WriteToLog(ex, True, "")
        End Try
    End Sub
    ''' <summary>
    ''' Builds the preview from the five lines and, when a current row exists, replaces each
    ''' "[Field]" whose name matches a column with that row's value, formatted by its type.
    ''' Placeholders with no matching column stay as typed.
    ''' </summary>
    Private Sub UpdatePreview()
        Dim v As String = ""
        Dim crLf As String = vbCrLf
        Dim i As Integer = 0
        Dim j As Integer = 0

        Try
            v &= txtLbl0.Text & crLf
            v &= txtLbl1.Text & crLf
            v &= txtLbl2.Text & crLf
            v &= txtLbl3.Text & crLf
            v &= txtLbl4.Text

            'check for variables
            If _typs Is Nothing Then
                ' Makes sure the type array exists with a slot for each field index, so _typs(i)
                ' below can be read.
                ReDim _typs(_flds.GetUpperBound(0))
            End If
            If Not _curRow Is Nothing Then
                ' Outer loop over the row's columns and inner loop over the field list: a
                ' placeholder is replaced only when the field name is also a column name.
                For j = 0 To _curRow.Table.Columns.Count - 1
                    Dim fldName As String = _curRow.Table.Columns(j).ColumnName
                    'replace any variables with values
                    For i = 0 To _flds.GetUpperBound(0)
                        If _flds(i) = fldName Then
                            If Not _curRow.Item(_flds(i)) Is Nothing Then
                                Dim s As String = _curRow.Item(_flds(i)).ToString
                                If s.Length > 0 Then
                                    ' Empty values skip formatting and simply remove the
                                    ' placeholder.
                                    s = gPrintLabels.FormatValueForReplacement(s, _typs(i))
                                End If
                                ' Replace handles every occurrence, so a field used on two lines
                                ' is filled on both. Afterwards a pair of CR/LF is collapsed to
                                ' one, so lines "A","","B" show as "A" then "B" with no blank
                                ' line.
                                v = v.Replace("[" & _flds(i) & "]", s)
                            End If
                        End If
                    Next
                Next
            End If
            'remove double crlfs
            v = v.Replace(vbCrLf & vbCrLf, vbCrLf)
            'trim end returns
            v = v.TrimEnd(vbCr)
            'update preview
            lblPreview.Text = v.TrimEnd(vbCr)
        Catch ex As Exception
            WriteToLog(ex, True, "")
        End Try

    End Sub
#End Region

    Private Sub btnPrtrSetup_Click(sender As Object, e As EventArgs) Handles btnPrtrSetup.Click
        ShowPrintSetupDialog()
    End Sub
    ''' <summary>
    ''' On OK the chosen printer settings replace the stored ones and the page is set back to
    ''' portrait.
    ''' </summary>
    Private Sub ShowPrintSetupDialog()
        'show printer setup dialog

        'Result: Shows dialog

        Dim dlg As New PrintDialog
        Try
            With dlg
                .PrinterSettings = _prtSettings
                If .ShowDialog = DialogResult.OK Then
                    _prtSettings = dlg.PrinterSettings
                    _pgSettings.Landscape = False
                End If
            End With
        Catch ex As Exception
            WriteToLog(ex, True, "")
        Finally
            dlg = Nothing
        End Try
    End Sub
    Private Sub btnPageSettings_Click(sender As Object, e As EventArgs) Handles btnPageSettings.Click
        ShowPageSettings()
    End Sub
    ''' <summary>
    ''' Copies the current page margins into the printer's default page settings and forces
    ''' portrait, then shows the setup dialog with the page settings and keeps what it returns.
    ''' </summary>
    Private Sub ShowPageSettings()
        'config printer settings for printing
        Try
            'we are printing a label...turn off margins
            With _prtSettings.DefaultPageSettings.Margins
                .Top = _pgSettings.Margins.Top
                .Bottom = _pgSettings.Margins.Bottom
                .Left = _pgSettings.Margins.Left
                .Right = _pgSettings.Margins.Right
            End With
            With _pgSettings
                .PaperSize = _pgSettings.PaperSize
                .PaperSource = _pgSettings.PaperSource
                .Landscape = False
            End With
            _pgSettings = ShowPageSetupDialog(_pgSettings)
        Catch ex As Exception
            WriteToLog(ex, False, "")
        End Try
    End Sub
    ''' <summary>
    ''' Formats the margins as "Right|Left|Top|Bottom", e.g. "25|25|50|50", and saves them for
    ''' SetupInterface. If the page settings are Nothing an empty string is returned and nothing is
    ''' saved.
    ''' </summary>
    Private Function PrintSettingMargins() As String
        Dim result As String = ""
        Try
            If Not _pgSettings Is Nothing Then
                result = _pgSettings.Margins.Right.ToString & "|" & _pgSettings.Margins.Left.ToString & "|" & _pgSettings.Margins.Top.ToString &
                    "|" & _pgSettings.Margins.Bottom.ToString
                SaveSetting(_tableName, "LBLPrintMargins", result, False)
            End If
        Catch ex As Exception
            ' On any error the fixed half-inch default is returned.
            result = "50|50|50|50"
        End Try
        Return result
    End Function


#Region "Move form methods..."
    ''' <summary>
    ''' The form has no border, so btnMove acts as the drag handle and forwards its mouse events.
    ''' </summary>
    Private Sub Me_MouseDown(ByVal sender As Object, ByVal e As MouseEventArgs) Handles btnMove.MouseDown
        Me.FormMouseDown(sender, e)
    End Sub
    Private Sub Me_MouseUp(ByVal sender As Object, ByVal e As MouseEventArgs) Handles btnMove.MouseUp
        Me.FormMouseUp(sender, e)
    End Sub
    Private Sub Me_MouseMove(ByVal sender As Object, ByVal e As MouseEventArgs) Handles btnMove.MouseMove
        Me.FormMouseMove(sender, e)
    End Sub
    Friend Sub FormMouseDown(ByVal sender As Object, ByVal e As MouseEventArgs)
        On Error Resume Next
        If e.Button = MouseButtons.Left Then
            _blnMoving = True
            _mouseX = e.X
            _mouseY = e.Y
        End If
    End Sub
    Friend Sub FormMouseUp(ByVal sender As Object, ByVal e As MouseEventArgs)
        On Error Resume Next
        If e.Button = MouseButtons.Left Then
            _blnMoving = False
        End If
    End Sub
    ''' <summary>
    ''' Mouse coordinates are relative to the handle, which moves with the form, so each event
    ''' shifts the form by the distance from the press point: pressed at (10,5) and now at (30,12)
    ''' moves it by (20,7).
    ''' </summary>
    Friend Sub FormMouseMove(ByVal sender As Object, ByVal e As MouseEventArgs)
        On Error Resume Next
        If _blnMoving Then
            Dim pt As Point
            pt = New Point
            pt.X = CInt(Me.Location.X) + (e.X - _mouseX)
            pt.Y = CInt(Me.Location.Y) + (e.Y - _mouseY)
            Me.Location = pt
        End If
    End Sub
#End Region
End Class
