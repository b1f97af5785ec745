' Edits sales settings stored under one gPrefs section in a borderless dialog. ShowSalesSettings
' styles the form, wires Enter handling on single-line text boxes, fills the fields through
' ReadSettings, restores the window position and shows the form modally. It calls SaveSettings
' only when the dialog returns OK. The buttons refill fields from application values, pick folders
' or a message ID through gOutlook, or put a generated key code on the clipboard. The three
' FormEvents handlers share mouse state to drag the window, and closing always stores its position
' under _locateKey.
Option Explicit On
Option Strict Off

Friend Class dlgSalesSettings
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Section name passed to every gPrefs read and write in this form, so changing it makes
    ''' previously stored values invisible here.
    ''' </summary>
    Private _sectionKey As String = "SalesSettings"
    ''' <summary>
    ''' Key used both by LocateMe when showing and by LocateMeSave on closing, so the window reopens
    ''' where it was left.
    ''' </summary>
    Private _locateKey As String = "dlgSalesSettings"

    Private _isClosing As Boolean = False
    ''' <summary>
    ''' Set to True only after the settings are loaded and the form is placed, just before the modal
    ''' show.
    ''' </summary>
    Private _isLoaded As Boolean = False

    Friend Function ShowSalesSettings() As Boolean
        '********************************************************************
        'Purpose: Show Settings and Save if OK was chosen
        'Inputs:  none
        'Returns: True if Ok chosen
        '********************************************************************

        Dim blnRtn As Boolean = False

        Try

            ' The form stays hidden while its style and position change, and ShowDialog is what
            ' makes it visible.
            Me.Hide()
            Me.DoubleBuffered = True
            Me.StartPosition = FormStartPosition.Manual
            Me.FormBorderStyle = Windows.Forms.FormBorderStyle.None
            ' BackColor matches TransparencyKey, so with the border removed the form's background
            ' area is drawn transparent and only its controls show.
            Me.BackColor = Color.FromArgb(190, 190, 190)
            Me.TransparencyKey = Color.FromArgb(190, 190, 190)

            ' Only direct children of the form are scanned, so a text box inside a container gets
            ' no Enter handler; multiline boxes are skipped so Enter still inserts a new line
            ' there.
            For Each ctl In Me.Controls
                If TypeOf ctl Is TextBox Then
                    Dim t As TextBox
                    t = CType(ctl, TextBox)
                    If t.Multiline = False Then
                        AddHandler t.KeyPress, AddressOf Control_KeyPress
                    End If
                End If
            Next
            ReadSettings()

            gUtils.LocateMe(Me, False, _locateKey, False, False)

            _isLoaded = True

            ' Only OK saves and returns True. Cancel, any other close, or an exception that gets
            ' logged all return False and leave the stored values unchanged.
            If Me.ShowDialog = DialogResult.OK Then
                SaveSettings()
                blnRtn = True
            End If

        Catch ex As Exception
            gLogs.WriteToLog(ex, True, "")
        End Try

        Return blnRtn

    End Function

#Region "Private"

    ''' <summary>
    ''' Enter (character 13) is marked handled and focus moves forward to the next tab stop,
    ''' wrapping at the end; the late-bound sender.Parent call compiles because Option Strict is
    ''' Off.
    ''' </summary>
    Private Sub Control_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
        On Error Resume Next
        If e.KeyChar = Chr(13) Or e.KeyChar = Chr(13) Then
            e.Handled = True
            sender.Parent.SelectNextControl(sender, True, True, False, True)
        End If

    End Sub
    ''' <summary>
    ''' Empty stored values fall back: the product name to gApp.AppTitle, the generator to
    ''' gApp.AppLicenseKey, the version to VersionBuild(True) and auto-send to "0"; the other fields
    ''' stay empty. On Error Resume Next skips any failing step and carries on.
    ''' </summary>
    Private Sub ReadSettings()
        On Error Resume Next
        Dim strSetting As String

        strSetting = gPrefs.ReadSetting(_sectionKey, "SalesProductName", False)
        If strSetting.Length = 0 Then strSetting = gApp.AppTitle
        txtProductName.Text = strSetting

        strSetting = gPrefs.ReadSetting(_sectionKey, "SalesKeyGenerator", False)
        If strSetting.Length = 0 Then strSetting = gApp.AppLicenseKey
        txtGenerator.Text = strSetting

        strSetting = gPrefs.ReadSetting(_sectionKey, "SalesProductVersion", False)
        If strSetting.Length = 0 Then strSetting = gUtils.VersionBuild(True)
        txtProductVersion.Text = strSetting

        strSetting = gPrefs.ReadSetting(_sectionKey, "SalesAutoSendKeys", False)
        If strSetting.Length = 0 Then strSetting = "0"
        ' The box is checked only for the exact text "1"; any other stored value, such as "true",
        ' shows as unchecked.
        chkSendKeys.Checked = strSetting = "1"

        strSetting = gPrefs.ReadSetting(_sectionKey, "SalesSenderAddress", False)
        txtSender.Text = strSetting

        strSetting = gPrefs.ReadSetting(_sectionKey, "SalesEmailTemplate", False)
        txtEmailTemplate.Text = strSetting

        strSetting = gPrefs.ReadSetting(_sectionKey, "SalesIncomingFolder", False)
        txtIncoming.Text = strSetting

        strSetting = gPrefs.ReadSetting(_sectionKey, "SalesProcessedFolder", False)
        txtProcessed.Text = strSetting

        strSetting = gPrefs.ReadSetting(_sectionKey, "SalesLicenseSentFolder", False)
        txtLicenseSent.Text = strSetting


    End Sub

    ''' <summary>
    ''' Every box is written as is, including empty text, so a cleared product name, generator or
    ''' version shows its fallback again the next time the form opens.
    ''' </summary>
    Private Sub SaveSettings()
        On Error Resume Next
        Dim strSetting As String

        gPrefs.SaveSetting(_sectionKey, "SalesProductName", txtProductName.Text, False)
        gPrefs.SaveSetting(_sectionKey, "SalesKeyGenerator", txtGenerator.Text, False)
        gPrefs.SaveSetting(_sectionKey, "SalesProductVersion", txtProductVersion.Text, False)
        gPrefs.SaveSetting(_sectionKey, "SalesEmailTemplate", txtEmailTemplate.Text, False)
        gPrefs.SaveSetting(_sectionKey, "SalesSenderAddress", txtSender.Text, False)
        gPrefs.SaveSetting(_sectionKey, "SalesIncomingFolder", txtIncoming.Text, False)
        gPrefs.SaveSetting(_sectionKey, "SalesProcessedFolder", txtProcessed.Text, False)
        gPrefs.SaveSetting(_sectionKey, "SalesLicenseSentFolder", txtLicenseSent.Text, False)

        ' The checkbox is stored as "1" or "0" to match the exact comparison in ReadSettings.
        strSetting = "0"
        If chkSendKeys.Checked Then strSetting = "1"
        gPrefs.SaveSetting(_sectionKey, "SalesAutoSendKeys", strSetting, False)

        Clipboard.Clear()

    End Sub

    Private Sub picHelp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles picHelp.Click
        On Error Resume Next
        gApp.ShowHelpTopic(Me.Name)

    End Sub

    ''' <summary>
    ''' Resets the first three fields to application values and rereads the template from the stored
    ''' setting, discarding unsaved edits in that box; the folders and the checkbox are left as they
    ''' are.
    ''' </summary>
    Private Sub btnDefaults_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        On Error Resume Next

        txtProductName.Text = gApp.AppTitle
        txtGenerator.Text = gApp.AppLicenseKey
        txtProductVersion.Text = gUtils.VersionBuild(True)
        txtEmailTemplate.Text = gPrefs.ReadSetting(_sectionKey, "SalesEmailTemplate", False)

    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        On Error Resume Next
        Me.DialogResult = DialogResult.Cancel

    End Sub
    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        ' Setting DialogResult on a modal form closes it, and ShowSalesSettings then saves.
        Me.DialogResult = DialogResult.OK

    End Sub
    Private Sub btnUpdate_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnUpdate.Click
        txtProductVersion.Text = gUtils.VersionBuild(True)
    End Sub
    ''' <summary>
    ''' This runs on every close, whatever the dialog result, so the position is saved even when the
    ''' settings are not.
    ''' </summary>
    Private Sub fMain_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
        On Error Resume Next

        gUtils.LocateMeSave(Me, _locateKey)

    End Sub
    Private Sub btnTemplate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnTemplate.Click
        On Error Resume Next
        Dim strID As String

        strID = gOutlook.SelectedMessageID(False)

        ' An empty ID means nothing was selected, and the existing template is kept.
        If strID.Length > 0 Then
            txtEmailTemplate.Text = strID
        End If

    End Sub

    Private Sub txtEmailTemplate_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtEmailTemplate.DoubleClick
        On Error Resume Next
        Dim strID As String

        strID = txtEmailTemplate.Text

        ' Opens the message whose ID is in the box; an empty box does nothing.
        If strID.Length > 0 Then gOutlook.OpenMailItem(strID, True)

    End Sub
    Private Sub btnKeyCode_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnKeyCode.Click
        On Error Resume Next
        Dim strName As String
        Dim strCode As String

        strName = txtGenerator.Text

        ' The code is derived from the generator text by gLicense and reaches the clipboard only
        ' when the result is not empty.
        If strName.Length > 0 Then
            strCode = gLicense.GenerateKeyCodeByName(strName)
            If strCode.Length > 0 Then
                Clipboard.SetText(strCode)
                Beep()
                dlgMessage.ShowMessage("The Key Code is on the Clipboard.", "Key Generated", Me.Name)
            End If
        Else
            dlgMessage.ShowMessage("Please add a Key Generator.", "No Generator", Me.Name)
        End If

    End Sub

    Private Sub btnIncoming_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnIncoming.Click
        Try
            Dim path As String

            ' The current text is passed as the starting folder; an empty return keeps the
            ' existing value. The two handlers below follow the same pattern.
            path = gOutlook.SelectFolderName(txtIncoming.Text)
            If path.Length > 0 Then txtIncoming.Text = path

        Catch ex As Exception
            gLogs.WriteToLog(ex, False, "")
        End Try
    End Sub

    Private Sub btnProcessed_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnProcessed.Click
        Try
            Dim path As String

            path = gOutlook.SelectFolderName(txtProcessed.Text)
            If path.Length > 0 Then txtProcessed.Text = path

        Catch ex As Exception
            gLogs.WriteToLog(ex, False, "")
        End Try
    End Sub

    Private Sub btnLicFolder_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnLicFolder.Click
        Try
            Dim path As String

            path = gOutlook.SelectFolderName(txtLicenseSent.Text)
            If path.Length > 0 Then txtLicenseSent.Text = path

        Catch ex As Exception
            gLogs.WriteToLog(ex, False, "")
        End Try
    End Sub

#End Region

#Region "FormEvents"

    ''' <summary>
    ''' Drag state shared by the three Form handlers: down records the grab point, move shifts the
    ''' form, and up ends the drag.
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
        If e.Button = Windows.Forms.MouseButtons.Left Then
            _blnMoving = True
            ' The coordinates are relative to the control that raised the event (btnMove), so they
            ' record where on it the drag began.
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
        Dim tmpPoint As Point

        If _blnMoving Then
            tmpPoint = New Point

            ' Example: grabbed at (10,5) and moved to (14,8) on the control, the form shifts by
            ' (4,3). The control moves with the form, so the next event measures against the same
            ' grab point and the form follows the cursor.
            tmpPoint.X = Me.Location.X + (e.X - _mouseX)
            tmpPoint.Y = Me.Location.Y + (e.Y - _mouseY)
            Me.Location = tmpPoint
        End If

    End Sub

#End Region

End Class
