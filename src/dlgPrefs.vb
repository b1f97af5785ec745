Imports System.ComponentModel
Imports System.IO

''' <summary>
''' Borderless preferences dialog. ShowSettings fills a checklist from the caller's arrays, gates it
''' behind the Internet Links password check in AllowEditor, and writes the checked items back;
''' closing with OK also saves the password through fMain_Closing.
''' </summary>
Friend Class dlgPrefs
    Private _myAppName As String = My.Application.Info.AssemblyName   ' The name of this software

    ''' <summary>
    ''' These hold the decrypted Internet Links password and the account name that set it.
    ''' AllowEditor overwrites both each time it runs.
    ''' </summary>
    Private _linkPassword As String = ""
    Private _linkUser As String = ""

    ''' <summary>
    ''' Returns True only when AllowEditor allows editing and the user closes with OK. In that case
    ''' userSettings is replaced by a new array of the checked items. On every other path, including
    ''' an exception that gets logged, userSettings is left as passed in and False is returned.
    ''' </summary>
    Friend Function ShowSettings(ByRef allSettings() As String, ByRef userSettings() As String) As Boolean
        Dim lReturn As Boolean = False
        Dim X As Int32 = 0

        Try

            ' ShowDialog throws on a form that is already visible, so the form is hidden before it
            ' is shown modally.
            Me.Hide()

            Me.DoubleBuffered = True
            Me.StartPosition = FormStartPosition.Manual
            Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
            ' BackColor matches TransparencyKey, so the form's own background is see-through and
            ' only its controls are drawn.
            Me.BackColor = Color.FromArgb(190, 190, 190)
            Me.TransparencyKey = Color.FromArgb(190, 190, 190)

            ' AllowEditor may show its own prompts. When it returns False, the checklist is never
            ' shown and the result stays False.
            If Me.AllowEditor = True Then
                With Me.lstOpts
                    .Items.Clear()
                    ' With Sorted on, item indexes follow sorted order rather than allSettings
                    ' order. That is why the check pass loops over .Items instead of reusing X
                    ' from allSettings.
                    .Sorted = True
                    .CheckOnClick = True

                    For X = 0 To allSettings.GetUpperBound(0)
                        .Items.Add(allSettings(X))
                    Next

                    For X = 0 To .Items.Count - 1
                        ' This is an exact, case-sensitive match against the caller's array.
                        ' "Clock" in userSettings checks the item "Clock" but not "clock".
                        If userSettings.Contains(.Items(X).ToString) Then
                            .SetItemChecked(X, True)
                        Else
                            .SetItemChecked(X, False)
                        End If
                    Next
                End With

                ' StartPosition is Manual, so the form keeps whatever location is applied here
                ' before ShowDialog.
                LocateMe(Me, False, "", False, False)

                If Me.ShowDialog = DialogResult.OK Then
                    With Me.lstOpts
                        ' With no items checked this becomes ReDim userSettings(-1), a zero-length
                        ' array. The caller gets an empty array, not Nothing.
                        ReDim userSettings(.CheckedItems.Count - 1)
                        For X = 0 To .CheckedItems.Count - 1
                            userSettings(X) = .CheckedItems(X).ToString
                        Next
                    End With
                    lReturn = True
                End If
            End If

        Catch ex As Exception
            WriteToLog(ex, True, "")
        End Try
        Return lReturn
    End Function

    ''' <summary>
    ''' Returns True when no password is stored. When one is stored, a different Windows user is
    ''' refused with a message. The matching user is prompted and allowed only on an exact match,
    ''' and a blank answer is refused without a message. An exception is logged and returns whatever
    ''' lReturn held at that point.
    ''' </summary>
    Private Function AllowEditor() As Boolean
        Dim lReturn As Boolean = True

        Try
            ' Check the Internet Links password
            _linkPassword = gPrefs.ReadSetting("NetBIOS", "WinBios", False)
            _linkUser = gPrefs.ReadSetting("NetBIOS", "UserBios", False)

            ' An empty stored password means no lock: the text box is left untouched and True is
            ' returned.
            If _linkPassword.Length > 0 Then
                _linkPassword = gPrefs.UnencryptText(_linkPassword)

                ' The owner sees the current password masked and can edit it; picPwd toggles the
                ' mask.
                Me.txtLinkPwd.Text = _linkPassword
                Me.txtLinkPwd.PasswordChar = "*"
                Me.picPwd.Enabled = True

                ' The user name is decrypted only when one was stored. An empty stored name never
                ' equals a non-empty Windows user name, so access is then refused.
                If _linkUser.Length > 0 Then _linkUser = gPrefs.UnencryptText(_linkUser)

                ' Both sides are lowered first, so "ADMIN" and "admin" count as the same user.
                If _linkUser.ToLower <> Environment.UserName.ToLower Then
                    ' The box is locked and its shortcuts are disabled so the masked value cannot
                    ' be edited or copied out.
                    Me.txtLinkPwd.ReadOnly = True
                    Me.txtLinkPwd.ShortcutsEnabled = False
                    Me.picPwd.Enabled = False

                    lReturn = False

                    dlgMessage.ShowMessage("You are not the person who set the Internet Links password.", "Access Denied", Me.Name)
                Else

                    Dim sAnswer As String = dlgInput.ShowInputBox("Enter the Internet Links Password", "Password Required", Me.Name, "", "")
                    If sAnswer.Length > 0 Then
                        ' Ordinary string comparison, so the entered password must match case
                        ' exactly.
                        If sAnswer <> _linkPassword Then
                            dlgMessage.ShowMessage(sAnswer & " is NOT the correct password for Internet Links.", "Incorrect Password", Me.Name)

                            lReturn = False
                            ' This jumps straight to the Return below with lReturn already False.
                            GoTo HandleExit
                        End If
                    Else
                        lReturn = False
                    End If
                End If
            End If

        Catch ex As Exception
            WriteToLog(ex, True, "")

        End Try
HandleExit:
        Return lReturn
    End Function


    ''' <summary>
    ''' Flips the mask. A null PasswordChar shows the text plainly; "*" hides it again.
    ''' </summary>
    Private Sub picPwd_Click(sender As Object, e As EventArgs) Handles picPwd.Click
        On Error Resume Next

        With Me.txtLinkPwd
            If .PasswordChar = "*" Then
                .PasswordChar = vbNullChar
            Else
                .PasswordChar = "*"
            End If
        End With

    End Sub

    ''' <summary>
    ''' Replaces the default MdiParent.FormClosing Sub. This one performs "Preferences" functions
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    Private Sub fMain_Closing(ByVal sender As Object, ByVal e As CancelEventArgs) Handles Me.Closing
        On Error Resume Next

        Dim aTemp As String = ""

        ' Save the Internet Links password, unless the dialog was cancelled
        If Me.DialogResult = DialogResult.OK Then
            ' Only OK closes persist anything. The trimmed text is encrypted and saved, and an
            ' empty box saves an empty value, which removes the lock on the next AllowEditor call.
            aTemp = Me.txtLinkPwd.Text.Trim

            If aTemp.Length > 0 Then
                aTemp = gPrefs.EncryptText(aTemp)
            End If
            gPrefs.SaveSetting("NetBIOS", "WinBios", aTemp, False)

            ' The owner is recorded only when a password was saved. It stores the current Windows
            ' user that AllowEditor later compares against, and an empty password leaves the old
            ' stored user in place.
            If aTemp.Length > 0 Then
                aTemp = Environment.UserName
                aTemp = gPrefs.EncryptText(aTemp)
                gPrefs.SaveSetting("NetBIOS", "UserBios", aTemp, False)
            End If
        End If

        ' Runs on every close, OK or Cancel, after any password save.
        LocateMeSave(Me, "")

    End Sub

    Private Sub btnReset_Click(sender As Object, e As EventArgs) Handles btnReset.Click
        On Error Resume Next
        ' The message appears only when ResetWindowsToPrimaryScreen reports True.
        If gPrefs.ResetWindowsToPrimaryScreen Then
            dlgMessage.ShowMessage("All beans will re-open on the Primary screen, in the same location." & vbNewLine & vbNewLine & "Feel free to rearrange them in any location on your available monitors again.", "Updated!", Me.Name)
        End If
    End Sub

    Private Sub picHelp_Click(sender As Object, e As EventArgs) Handles picHelp.Click
        On Error Resume Next
        gApp.ShowHelpTopic(Me.Name)
    End Sub

    Private Sub btnCancel_Click(sender As Object, e As EventArgs) Handles btnCancel.Click
        On Error Resume Next
        ' Setting DialogResult closes the modal dialog. Cancel makes fMain_Closing skip the
        ' password save and ShowSettings skip copying the checks.
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
    End Sub

    Private Sub btnClose_Click(sender As Object, e As EventArgs) Handles btnClose.Click
        ' OK closes the dialog and makes both the password save and the checklist copy-back
        ' happen.
        Me.DialogResult = Windows.Forms.DialogResult.OK
    End Sub

    Private Sub btnBackup_Click(sender As Object, e As EventArgs) Handles btnBackup.Click
        Me.BackupData()
    End Sub

    ''' <summary>
    ''' Asks for confirmation, then offers a save path that defaults to the last backup location and
    ''' a date-stamped name. It remembers the chosen path, then zips the user data folder into it.
    ''' </summary>
    Private Sub BackupData()
        Dim aFolder As String = UserFolderPath()

        Try
            If dlgQuestion.ShowQuestion("This utility will compress your current JellyBean data into a standard Windows 'ZIP' file." & vbNewLine & vbNewLine & "You can copy this backup file to another system or external drive to ensure your data is safe." & vbNewLine & vbNewLine & "Do you want to continue?", "Backup Data Now?", Me.Name) Then
                Dim defSet As String = gPrefs.ReadSetting(gApp.AppTitle, "LastBackup", False)
                ' Month and day are padded to two digits, so month 3 and day 5 give the suffix
                ' 0305 after the four-digit year.
                Dim defName As String = "JellyBeans_" & Date.Today.Year.ToString & Date.Today.Month.ToString.PadLeft(2, "0"c) & Date.Today.Day.ToString.PadLeft(2, "0"c)
                Dim aFile As String = ShowSaveDialog("Save .ZIP File As...", "*.zip", defSet, defName, True, "")

                If aFile.Length > 0 Then
                    ' The path is remembered before compression, so it is kept even if
                    ' CompressFolder fails.
                    gPrefs.SaveSetting(gApp.AppTitle, "LastBackup", aFile, False)

                    Dim aResults As String = "Your JellyBean data has been successfully zipped to " & aFile & "."
                    Dim aCaption As String = "Backup Complete!"

                    ' The message starts as success and is replaced only when CompressFolder
                    ' returns False.
                    If gFileZip.CompressFolder(aFolder, aFile) = False Then
                        aResults = "Unable to write the data to '" & aFile & "'."
                        aCaption = "Unknown Error"
                    End If
                    dlgMessage.ShowMessage(aResults, aCaption, Me.Name)
                End If
            End If
        Catch ex As Exception
            WriteToLog(ex, True, "")
        End Try

    End Sub

    Private Sub btnRestore_Click(sender As Object, e As EventArgs) Handles btnRestore.Click
        Me.RestoreData()
    End Sub

    ''' <summary>
    ''' Picks a zip and confirms, then copies the current data folder to a stamped sibling folder
    ''' and deletes the original. It then unzips into the original path; if that fails, the copy is
    ''' put back.
    ''' </summary>
    Private Sub RestoreData()
        Dim aFolder As String = UserFolderPath()
        Dim defSet As String = gPrefs.ReadSetting(gApp.AppTitle, "LastBackup", False)
        Dim aFile As String = ShowOpenDialog("Restore .ZIP File As...", "*.zip", defSet, False)

        Try
            If aFile.Length > 0 Then    ' They picked a file to restore
                If dlgQuestion.ShowQuestion("This utility will restore the files in the selected .ZIP file. Your current data will be saved in a folder with a unique number." & vbNewLine & vbNewLine & "Do you want to continue?", "Restore Data Now?", Me.Name) Then
                    If aFile.Length > 0 Then
                        Dim aResults As String = "Your JellyBean data has been successfully restored from " & aFile & "."
                        Dim aCaption As String = "Restore Complete!"
                        Dim aMove As String = aFolder.TrimEnd("\"c)
                        ' The OLE Automation date is trimmed to its first nine characters with the
                        ' dot made a dash, so a value such as 12345.6789 gives a folder ending
                        ' "_12345-678\".
                        aMove &= "_" & Date.Now.ToOADate.ToString.Substring(0, 9).Replace(".", "-") & "\"

                        ' Save a copy of the current folder
                        My.Computer.FileSystem.CopyDirectory(aFolder, aMove, True)

                        ' The original folder is deleted only after its copy is confirmed to
                        ' exist.
                        If Directory.Exists(aMove) = True Then
                            Call DeleteDirectoryContents(aFolder)
                            Call DeleteFolder(aFolder)
                        End If

                        ' Do the restore
                        If gFileZip.UncompressFolder(aFile, aFolder) = False Then
                            aResults = "Unable to write the restore data from '" & aFile & "'."
                            aCaption = "Unknown Error"

                            ' Restore the backup
                            My.Computer.FileSystem.CopyDirectory(aMove, aFolder, True)
                            If Directory.Exists(aFolder) = True Then
                                Call DeleteDirectoryContents(aMove)
                                Call DeleteFolder(aMove)
                            End If
                        End If

                        dlgMessage.ShowMessage(aResults, aCaption, Me.Name)
                    End If
                End If
            End If
        Catch ex As Exception
            WriteToLog(ex, True, "")
        End Try

    End Sub

    Private Sub btnUpdates_Click(sender As Object, e As EventArgs) Handles btnUpdates.Click
        Try
            If dlgQuestion.ShowQuestion("Do you want to check for an updated version of JellyBeans?", "Anything New Out There?", Me.Name) Then
                Me.CheckNextVersion()
            End If
        Catch ex As Exception
            WriteToLog(ex, True, "")
        End Try
    End Sub

    ''' <summary>
    ''' Downloads the installer zip into the temp directory and extracts it beside itself with an
    ''' .exe extension. It then compares that file's last write time with the running executable's.
    ''' When the download is newer and the user agrees, it stores the path in gApp.UpdaterPath and
    ''' closes the main form; this dialog does not run the file itself.
    ''' </summary>
    Private Sub CheckNextVersion()
        Dim aMe As String = My.Application.Info.DirectoryPath & "\" & My.Application.Info.AssemblyName & ".exe"
        Dim aServer As String = "https://downloads.example/wp-content/uploads/Installer/"
        Dim aFile As String = "JellyBeans_Installer.zip"
        Dim aFolder As String = gUtils.GetTempDirectory()
        Dim aLocal As String = ""
        Dim aURL As String = ""
        Dim aExe As String = ""

        Try
            aURL = aServer & aFile

            If aFolder.Length > 0 Then
                ' The file name is appended directly, so GetTempDirectory's result must already
                ' end with a path separator.
                aLocal = aFolder & aFile

                If gUtils.DownloadFileFromWeb(aServer & aFile, aLocal) = True Then
                    ' Swaps only the last extension, e.g. "Installer.zip" becomes "Installer.exe"
                    ' in the same folder.
                    aExe = aLocal.Substring(0, aLocal.LastIndexOf("."))
                    aExe &= ".exe"
                    gFileZip.UncompressFile(aLocal, aExe)

                    ' If extraction produced no file, nothing is shown to the user.
                    If File.Exists(aExe) = True Then        ' We need to compare dates to see which is the newest.
                        Dim aServerInfo As FileInfo = New FileInfo(aExe)
                        Dim aServerDate As Date = aServerInfo.LastWriteTime
                        Dim aMeInfo As FileInfo = New FileInfo(aMe)
                        Dim aMeDate As Date = aMeInfo.LastWriteTime

                        aServerInfo = Nothing
                        aMeInfo = Nothing

                        ' Only a strictly later write time counts as newer; equal times are
                        ' reported as already up to date.
                        If aServerDate > aMeDate Then
                            If dlgQuestion.ShowQuestion("There's a newer version of JellyBeans available!  Do you want to install it now?", "Update?", Me.Name) Then
                                gApp.UpdaterPath = aExe

                                fMain.Close()
                            End If
                        Else
                            dlgMessage.ShowMessage("You already have the latest version!", "No Update Needed", Me.Name)
                        End If
                    End If
                Else
                    ' No Internet Connection, or site is down...
                    dlgMessage.ShowMessage("There is no Update available.", "Update Not Found", Me.Name)
                End If
            End If
        Catch ex As Exception
            WriteToLog(ex, True, "")
        End Try

    End Sub

    ''' <summary>
    ''' Dragging is wired only to btnMove, which acts as the handle for the borderless form.
    ''' </summary>
    Private Sub Me_MouseDown(sender As Object, e As MouseEventArgs) Handles btnMove.MouseDown
        Me.FormMouseDown(sender, e)
    End Sub

    Private Sub Me_MouseUp(sender As Object, e As MouseEventArgs) Handles btnMove.MouseUp
        Me.FormMouseUp(sender, e)
    End Sub

    Private Sub Me_MouseMove(sender As Object, e As MouseEventArgs) Handles btnMove.MouseMove
        Me.FormMouseMove(sender, e)
    End Sub

    ''' <summary>
    ''' Drag state: set on a left-button press, cleared on release, with the press point recorded
    ''' relative to btnMove.
    ''' </summary>
    Private _blnMoving As Boolean = False
    Private _mouseX As Int32
    Private _mouseY As Int32

    Friend Sub FormMouseDown(sender As Object, e As MouseEventArgs)
        On Error Resume Next
        If e.Button = Windows.Forms.MouseButtons.Left Then
            _blnMoving = True
            _mouseX = e.X
            _mouseY = e.Y
        End If

    End Sub

    Friend Sub FormMouseUp(sender As Object, e As MouseEventArgs)
        On Error Resume Next
        If e.Button = Windows.Forms.MouseButtons.Left Then
            _blnMoving = False
        End If

    End Sub

    Friend Sub FormMouseMove(sender As Object, e As MouseEventArgs)
        On Error Resume Next
        Dim aPos As New Point

        If _blnMoving = True Then
            With aPos
                ' The offset from the grab point moves the form. Grabbed at (10,5) and now at
                ' (14,3), the form shifts by (+4,-2), which keeps the pointer over the same spot
                ' on the handle.
                .X = (Me.Location.X + (e.X - _mouseX))
                .Y = (Me.Location.Y + (e.Y - _mouseY))
            End With
            Me.Location = aPos
        End If

    End Sub

End Class
