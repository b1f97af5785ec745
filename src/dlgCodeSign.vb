' Provides a borderless dialog that collects a signing tool path, command-line parameters,
' certificate company name, token password and target executable, then runs the tool as a hidden
' child process and shows its output. OpenCodeSigner is the entry point: it stores the optional
' target, wires Enter-key navigation, loads saved values through ReadSettings and positions the
' form before showing it. btnSignIt_Click validates the fields, copies the password to the
' clipboard and calls RunSigner. On closing, SaveSettings writes every field back under _locateKey
' and clears the clipboard. The window is dragged by the btnMove control through the mouse
' handlers in the final region.
Option Explicit On

Imports System.ComponentModel

Partial Friend Class dlgCodeSign

    ''' <summary>
    ''' Section key shared by every preference read and write and by the saved window location.
    ''' </summary>
    Private _locateKey As String = Me.Name
    Private _isClosing As Boolean = False

    ''' <summary>
    ''' Fallback values used by ReadSettings when a stored setting is empty and restored by
    ''' btnDefaults_Click. The parameter string ends with /n, so the quoted company name that
    ''' RunSigner appends becomes its value.
    ''' </summary>
    Private _defaultSignToolPath As String = "C:\Program Files (x86)\Windows Kits\10\bin\10.0.26100.0\x86\Signtool.exe"
    Private _defaultCmdParameters As String = "sign /tr http://timestamp.sectigo.com /td sha256 /fd sha256 /n "
    Private _defaultCompany As String = "Selvizo, LLC"
    Private _defaultTokenPwd As String = "YOUR_TOKEN_PASSWORD"
    ''' <summary>
    ''' Target passed to OpenCodeSigner; when empty, ReadSettings uses the last saved target
    ''' instead.
    ''' </summary>
    Private _lastAppToSign As String = ""

    Public Sub New()
        'This call is required by the designer.
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' Prepares the form while it is hidden, so it appears only after its style, settings and
    ''' position are applied.
    ''' </summary>
    Friend Sub OpenCodeSigner(Optional applicationToSign As String = "")
        Try
            Me.Hide()
            Me.DoubleBuffered = True
            Me.StartPosition = FormStartPosition.Manual
            Me.FormBorderStyle = FormBorderStyle.None
            ' The back color and the transparency key are the same, so background pixels of that
            ' color are see-through and only the controls remain visible.
            Me.BackColor = Color.FromArgb(190, 190, 190)
            Me.TransparencyKey = Color.FromArgb(190, 190, 190)
            ' Stored before ReadSettings, which reads it to choose the target file.
            _lastAppToSign = applicationToSign

            Dim ctl As Object, txt As TextBox
            ' Only the form's direct children are scanned, so text boxes inside containers get no
            ' Enter handling.
            For Each ctl In Me.Controls
                If TypeOf (ctl) Is TextBox Then
                    txt = CType(ctl, TextBox)
                    AddHandler txt.KeyPress, AddressOf Me.Control_KeyPress
                End If
            Next

            ReadSettings()
            ' Positions the form from the location saved under _locateKey, which fMain_Closing
            ' writes back.
            gUtils.LocateMe(Me, False, _locateKey, False, False)
            Me.Show()

        Catch ex As Exception
            gLogs.WriteToLog(ex, True, "")
        End Try
    End Sub

    ''' <summary>
    ''' Each value comes from preferences and is replaced by its default when empty; for example, no
    ''' stored SignToolCompany gives the default company.
    ''' </summary>
    Private Sub ReadSettings()
        On Error Resume Next

        Dim strValue As String = gPrefs.ReadSetting(_locateKey, "SignToolPath", False)
        If strValue.Length = 0 Then strValue = _defaultSignToolPath
        Me.txtSignTool.Text = strValue

        strValue = gPrefs.ReadSetting(_locateKey, "SignToolCmdParameters", False)
        If strValue.Length = 0 Then strValue = _defaultCmdParameters
        Me.txtCmdParameters.Text = strValue

        strValue = gPrefs.ReadSetting(_locateKey, "SignToolCompany", False)
        If strValue.Length = 0 Then strValue = _defaultCompany
        Me.txtCompany.Text = strValue

        strValue = gPrefs.ReadSetting(_locateKey, "SignToolTokenPwd", False)
        If strValue.Length = 0 Then strValue = _defaultTokenPwd
        Me.txtTokenPwd.Text = strValue
        ' The password is masked after loading; btnPwd_Click toggles the mask.
        Me.txtTokenPwd.PasswordChar = "*"

        ' An explicit target from OpenCodeSigner wins over the saved one. The target has no
        ' default, so it may stay empty.
        If _lastAppToSign.Length = 0 Then
            strValue = gPrefs.ReadSetting(_locateKey, "SignToolLastApp", False)
        Else
            strValue = _lastAppToSign
        End If
        Me.txtFileToSign.Text = strValue
    End Sub

    ''' <summary>
    ''' Writes every field back under the same keys ReadSettings uses, so the next opening shows the
    ''' values as they were left. The clipboard is then emptied, removing the password that
    ''' btnSignIt_Click copied there.
    ''' </summary>
    Private Sub SaveSettings()
        On Error Resume Next
        gPrefs.SaveSetting(_locateKey, "SignToolPath", Me.txtSignTool.Text, False)
        gPrefs.SaveSetting(_locateKey, "SignToolCmdParameters", Me.txtCmdParameters.Text, False)
        gPrefs.SaveSetting(_locateKey, "SignToolCompany", Me.txtCompany.Text, False)
        gPrefs.SaveSetting(_locateKey, "SignToolTokenPwd", Me.txtTokenPwd.Text, False)
        gPrefs.SaveSetting(_locateKey, "SignToolLastApp", Me.txtFileToSign.Text, False)

        'Clear the clipboard
        Clipboard.Clear()
    End Sub

    ''' <summary>
    ''' Restores the fixed defaults but reloads the target from its saved value, since the target
    ''' has no default.
    ''' </summary>
    Private Sub btnDefaults_Click(sender As Object, e As EventArgs) Handles btnDefaults.Click
        On Error Resume Next
        Me.txtSignTool.Text = _defaultSignToolPath
        Me.txtCmdParameters.Text = _defaultCmdParameters
        Me.txtCompany.Text = _defaultCompany
        Me.txtTokenPwd.Text = _defaultTokenPwd
        Me.txtTokenPwd.PasswordChar = "*"
        Me.txtFileToSign.Text = gPrefs.ReadSetting(_locateKey, "SignToolLastApp", False)
    End Sub

    Private Sub Control_KeyPress(sender As Object, e As KeyPressEventArgs)
        On Error Resume Next

        ' Enter is swallowed and focus moves forward through tab stops, wrapping after the last
        ' one.
        If e.KeyChar = Chr(Keys.Enter) Or e.KeyChar = Chr(Keys.Enter) Then
            e.Handled = True
            sender.Parent.SelectNextControl(sender, True, True, False, True)
        End If
    End Sub

    Private Sub btnClose_Click(sender As Object, e As EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Runs on every close, including btnClose_Click, so settings are saved however the form
    ''' closes.
    ''' </summary>
    Private Sub dlgCodeSigner_Closing(sender As Object, e As CancelEventArgs) Handles MyBase.Closing
        _isClosing = True
        SaveSettings()
    End Sub

    ''' <summary>
    ''' Saves the current position under _locateKey for the next LocateMe call.
    ''' </summary>
    Private Sub fMain_Closing(ByVal sender As Object, ByVal e As CancelEventArgs) Handles Me.Closing
        On Error Resume Next
        gUtils.LocateMeSave(Me, _locateKey)
    End Sub

    ''' <summary>
    ''' Fields are checked in a fixed order and only the first empty one is reported; with both
    ''' target and tool empty, the message asks for the target.
    ''' </summary>
    Private Sub btnSignIt_Click(sender As Object, e As EventArgs) Handles btnSignIt.Click
        Dim strFileToSign As String = Me.txtFileToSign.Text
        Dim strSignTool As String = Me.txtSignTool.Text
        Dim strCmdParameters As String = Me.txtCmdParameters.Text
        Dim strCompany As String = Me.txtCompany.Text
        Dim strTokenPaswd As String = Me.txtTokenPwd.Text
        Dim strErrorMsg As String = ""
        Dim strCaption As String = "Incomplete Entries"

        Try
            If strFileToSign.Length > 0 Then
                If strSignTool.Length > 0 Then
                    If strCmdParameters.Length > 0 Then
                        If strCompany.Length > 0 Then
                            If strTokenPaswd.Length > 0 Then
                                ' The password is not passed to RunSigner; it is only placed on
                                ' the clipboard, which SaveSettings clears on close.
                                Clipboard.SetText(strTokenPaswd)
                                strErrorMsg = RunSigner(strSignTool, strCmdParameters, strCompany, strFileToSign)
                                strCaption = "Signer Results"
                            Else
                                strErrorMsg = "Please add the Token Password (will be copied to the Clipboard)."
                            End If
                        Else
                            strErrorMsg = "Please enter the Company Name as it appears on the Certificate."
                        End If
                    Else
                        strErrorMsg = "Please verify the Default command-line parameters:"
                        ' An empty parameter box is refilled with the default so the user can
                        ' check it and retry.
                        Me.txtCmdParameters.Text = _defaultCmdParameters
                    End If
                Else
                    strErrorMsg = "Please select the Signtool.exe path.  Should be here:" & vbCrLf & vbCrLf & _defaultSignToolPath
                End If
            Else
                strErrorMsg = "Please select the application .exe (or build .exe) to sign."
            End If

            ' This also shows the signer output; if the tool printed nothing, no box appears.
            If strErrorMsg.Length > 0 Then
                MessageBox.Show(strErrorMsg, strCaption, MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If

        Catch ex As Exception
            gLogs.WriteErrorLog(ex.Message, ex.ToString, True)
        End Try
    End Sub

    ''' <summary>
    ''' Returns standard output followed by any standard error, or the exception text if starting or
    ''' reading the process fails.
    ''' </summary>
    Private Function RunSigner(signToolPath As String, cmdParameters As String, companyName As String, applicationPath As String) As String
        Dim strResults As String = ""
        Dim p As New Process
        Dim strInfo As String = ""
        Dim strErr As String = ""
        Dim strOut As String = ""
        Try
            ' Embedded quotes are dropped and the value is wrapped in quotes so that spaces
            ' survive: My Co "X" becomes "My Co X".
            companyName = Chr(34) & companyName.Replace(Chr(34), "") & Chr(34)
            applicationPath = Chr(34) & applicationPath.Replace(Chr(34), "") & Chr(34)
            p.StartInfo.FileName = signToolPath
            ' With the default parameters, the arguments end with /n "company" "path", each part
            ' separated by spaces.
            p.StartInfo.Arguments = " " & cmdParameters & " " & companyName & " " & applicationPath
            ' Both streams are redirected, which requires UseShellExecute to be False;
            ' CreateNoWindow hides the console.
            p.StartInfo.RedirectStandardOutput = True
            p.StartInfo.RedirectStandardError = True
            p.StartInfo.UseShellExecute = False
            p.StartInfo.CreateNoWindow = True
            p = Process.Start(p.StartInfo)
            ' Standard error is read asynchronously while standard output is read to the end, so
            ' neither pipe can fill and stall the child while the other is being drained.
            Dim errTask As Threading.Tasks.Task(Of String) = p.StandardError.ReadToEndAsync()

            strInfo = p.StandardOutput.ReadToEnd()
            p.WaitForExit()
            strErr = errTask.Result

            ' If only error text exists, the result starts with two line breaks before "Error:".
            If strInfo.Length > 0 Then strOut = strInfo
            If strErr.Length > 0 Then strOut &= vbCrLf & vbCrLf & "Error: " & strErr

        Catch ex As Exception
            strOut = ex.ToString
        Finally
            ' The Nothing check covers Process.Start returning no process.
            If p IsNot Nothing Then p.Dispose()
        End Try

        strResults = strOut

        Return strResults
    End Function

    Private Sub btnSignTool_Click(sender As Object, e As EventArgs) Handles btnSignTool.Click
        ' The current path seeds the dialog; an empty result leaves the box unchanged.
        Dim strReturned As String = gUtils.ShowOpenDialog("Locate SignTool.exe", "*.exe", Me.txtSignTool.Text, False)
        If strReturned.Length > 0 Then txtSignTool.Text = strReturned
    End Sub

    Private Sub btnFileToSign_Click(sender As Object, e As EventArgs) Handles btnFileToSign.Click
        Dim strReturned As String = gUtils.ShowOpenDialog("Locate Application.exe", "*.exe", Me.txtFileToSign.Text, False)
        If strReturned.Length > 0 Then txtFileToSign.Text = strReturned
    End Sub

    Private Sub picMinimize_Click(sender As Object, e As EventArgs) Handles picMinimize.Click
        On Error Resume Next
        Me.WindowState = FormWindowState.Minimized
    End Sub

    Private Sub picHelp_Click(sender As Object, e As EventArgs) Handles picHelp.Click
        On Error Resume Next
        ' The help topic is chosen by the form's Name.
        gApp.ShowHelpTopic(Me.Name)
    End Sub

    Private Sub btnPwd_Click(sender As Object, e As EventArgs) Handles btnPwd.Click
        Try
            ' Setting PasswordChar to Nothing removes the mask so the password is readable;
            ' otherwise the asterisk mask is restored.
            If Me.txtTokenPwd.PasswordChar = "*" Then
                Me.txtTokenPwd.PasswordChar = Nothing
            Else
                Me.txtTokenPwd.PasswordChar = "*"
                Me.txtTokenPwd.PasswordChar = txtTokenPwd.PasswordChar

            End If
        Catch ex As Exception
            gLogs.WriteErrorLog("TogglePassword Failed:" & vbCrLf & ex.Message, ex.ToString, False)
        End Try
    End Sub

#Region "Handle a 'MoveAble' Form without using Moveable controls"

    ''' <summary>
    ''' Drag state: _mouseX and _mouseY hold the press point inside btnMove.
    ''' </summary>
    Private _blnMoving As Boolean = False
    Private _mouseX As Integer
    Private _mouseY As Integer

    Private Sub Me_MouseDown(ByVal sender As Object, ByVal e As MouseEventArgs) Handles btnMove.MouseDown
        FormMouseDown(sender, e)
    End Sub

    Private Sub Me_MouseUp(ByVal sender As Object, ByVal e As MouseEventArgs) Handles btnMove.MouseUp
        FormMouseUp(sender, e)
    End Sub

    Private Sub Me_MouseMove(ByVal sender As Object, ByVal e As MouseEventArgs) Handles btnMove.MouseMove
        FormMouseMove(sender, e)
    End Sub

    ''' <summary>
    ''' Only the left button starts a drag.
    ''' </summary>
    Friend Sub FormMouseDown(sender As Object, e As MouseEventArgs)
        On Error Resume Next
        If e.Button = MouseButtons.Left Then
            _blnMoving = True
            _mouseX = e.X
            _mouseY = e.Y
        End If
    End Sub

    ''' <summary>
    ''' Ends the drag, so later moves are ignored.
    ''' </summary>
    Friend Sub FormMouseUp(sender As Object, e As MouseEventArgs)
        On Error Resume Next
        If e.Button = MouseButtons.Left Then _blnMoving = False
    End Sub

    ''' <summary>
    ''' Shifts the form by the pointer's movement since the press. For example, a press at X 10 and
    ''' a move to X 25 moves the form 15 pixels right. Because btnMove moves with the form, the
    ''' pointer is back at 10 relative to it, and the next move is measured afresh.
    ''' </summary>
    Friend Sub FormMouseMove(sender As Object, e As MouseEventArgs)
        On Error Resume Next
        Dim tmpPoint As Drawing.Point

        If _blnMoving Then
            tmpPoint = New Drawing.Point
            tmpPoint.X = Me.Location.X + (e.X - _mouseX)
            tmpPoint.Y = Me.Location.Y + (e.Y - _mouseY)
            Me.Location = tmpPoint
        End If

    End Sub

#End Region

End Class
