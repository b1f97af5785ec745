' Hosts a borderless, partly transparent admin window whose list of utilities comes from a
' pipe-separated string in gApp.AdminUtilities, and double-clicking an item runs the matching
' routine. Those routines copy and code-sign executables, swap the active data folder, zip and
' back up code folders, count code lines, make unique IDs, check license codes and scramble text.
' Results are shown through dlgMessage and often placed on the clipboard, and errors go to gLogs.
' The form's position is restored by gUtils.LocateMe when shown and saved on closing. Dragging
' works through three mouse handlers on btnMove that share the moving flag and the grab offset.
Imports System.ComponentModel
Imports System.IO

Friend Class dlgAdmin

#Region "Properties"

    Private _isLoaded As Boolean = False
    Private ReadOnly _myAppName As String = My.Application.Info.AssemblyName
    ''' <summary>
    ''' The form name doubles as the settings section, so every value read or saved through gPrefs
    ''' in this form (last zip paths, copy sources and targets) is grouped under it.
    ''' </summary>
    Private ReadOnly _locateKey As String = Me.Name
    ''' <summary>
    ''' True only between a left-button press and release on btnMove; while it is set, mouse moves
    ''' reposition the form.
    ''' </summary>
    Private _blnMoving As Boolean = False
    ''' <summary>
    ''' Grab point of the pointer relative to btnMove, recorded on mouse-down and used as the fixed
    ''' offset while dragging.
    ''' </summary>
    Private _mouseX As Integer
    Private _mouseY As Integer

#End Region

#Region " Load & Locate"
  
    ''' <summary>
    ''' Hides the form while its look and position are changed, so it is not seen in its old state
    ''' before LocateMe moves it.
    ''' </summary>
    Friend Sub ShowInfo()
        Try
            Me.Hide()
            Me.DoubleBuffered = True
            Me.StartPosition = FormStartPosition.Manual
            Me.FormBorderStyle = Windows.Forms.FormBorderStyle.None
            ' BackColor equals TransparencyKey, so every pixel of the form's own background is
            ' drawn see-through and only the controls remain visible.
            Me.BackColor = Color.FromArgb(190, 190, 190)
            Me.TransparencyKey = Color.FromArgb(190, 190, 190)

            ' The list is filled before the form is located and shown, so it appears already
            ' populated.
            InitializeUtils()

            Call gUtils.LocateMe(Me, False, "", False, False)
            _isLoaded = True
            Me.Show()
            Me.BringToFront()

            ' With a single monitor a position saved on a now-missing screen would leave the form
            ' out of sight, so it is pulled back onto the primary screen.
            If Screen.AllScreens.Count = 1 Then
                If gUtils.AmIOnThePrimaryScreen(Me) = False Then
                    Call gUtils.MoveToPrimaryScreen(Nothing, Me)
                End If
            End If

        Catch ex As Exception
            gLogs.WriteToLog(ex, True, "")
        End Try


    End Sub
 
    ''' <summary>
    ''' On Error Resume Next means a failure while saving the location never stops the form from
    ''' closing.
    ''' </summary>
    Private Sub fMain_Closing(ByVal sender As Object, ByVal e As CancelEventArgs) Handles Me.Closing
        On Error Resume Next
        Call gUtils.LocateMeSave(Me, "")
    End Sub

#End Region

#Region "User Events & InitializeDataSet"

    Private Sub picHelp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles picHelp.Click
        On Error Resume Next
        Call gApp.ShowHelpTopic(Me.Name)
    End Sub

    Private Sub picMinimize_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles picMinimize.Click
        Me.WindowState = FormWindowState.Minimized
    End Sub

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        On Error Resume Next
        Close()
    End Sub

    ''' <summary>
    ''' Splits the admin utility string on "|" and loads each piece as one list item; an empty
    ''' string gives a single empty item.
    ''' </summary>
    Private Sub InitializeUtils()
        Dim utlArr() As String
        Dim i As Integer = 0

        utlArr = gApp.AdminUtilities.Split("|"c)
        Try
            With lstUtils
                .Items.Clear()
                ' Sorted is set before adding, so items show alphabetically, and entries starting
                ' with a digit (the "1." to "5." items) sort ahead of those starting with a
                ' letter.
                .Sorted = True
                For i = 0 To utlArr.GetUpperBound(0)
                    .Items.Add(utlArr(i))
                Next
            End With
        Catch ex As Exception
            gLogs.WriteToLog(ex, True, "")
        Finally
            utlArr = Nothing
        End Try

    End Sub

    ''' <summary>
    ''' Runs a utility by comparing the selected item's exact text to the Case labels, so each entry
    ''' in the admin utility string must match one label character for character; anything else
    ''' falls to Case Else and does nothing.
    ''' </summary>
    Private Sub lstUtils_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles lstUtils.DoubleClick
        Try
            With lstUtils
                If .SelectedIndex > -1 Then
                    Dim selectedUtl As String = .SelectedItem.ToString
                    Select Case selectedUtl
                        ' The numbered Case labels need their numeric prefixes, since the list
                        ' shows the same text that is matched here.
                        Case "1. Copy JellyBeans To App Folder (In VS)"
                            Call CopyJellyBeansEXE()
                        Case "2. Code-Sign JellyBeans (In VS)"
                            Call dlgCodeSign.OpenCodeSigner("C:\!Data\All_Apps\JellyBeans.exe")
                        Case "3. Switch Data Folders"
                            Call SwitchDataFolders()
                        Case "4. Backup: Zip & Copy Folders (Close All Apps)"
                            Call BackupCopyFolders()
                        Case "5. Backup: Run Sync Utilities (Close All Apps)"
                            ' The backup dialog and the sales dialog take over, so this form
                            ' closes right after either one is opened.
                            Call dlgBackup.ShowBackupUtils()
                            Me.Close()
                        Case "Count Code Lines"
                            Call CountCodeLines()
                        Case "Create Key IDs"
                            Call CreateKeyIDs()
                        Case "JellyBeans Sales"
                            Call dlgSales.ShowProductSales()
                            Me.Close()
                        Case "License Code: Create List"
                            Call gLicense.GenerateKeyCodes(gApp.AppLicenseKey, True)
                        Case "License Code: Validate"
                            ' Asks for the title first, with the license key as the default text;
                            ' leaving either prompt empty cancels without checking anything.
                            Dim appTitle As String
                            Dim keyCode As String
                            appTitle = dlgInput.ShowInputBox("Enter Application Title:", "Application Name", Me.Name, gApp.AppLicenseKey, "")
                            If appTitle.Length > 0 Then
                                keyCode = dlgInput.ShowInputBox("Enter License Key Code:", "Enter Value", Me.Name, "", "")
                                If keyCode.Length > 0 Then
                                    Dim valOK As Boolean
                                    Dim msg As String = "This keycode has been successfully validated."
                                    valOK = gLicense.ValidateKeyCode(keyCode, appTitle)
                                    If valOK = False Then
                                        msg = "This keycode is not VALID for " & appTitle & "."
                                    End If
                                    dlgMessage.ShowMessage(msg, "Key Code Results", Me.Name)
                                End If
                            End If

                        Case "Selvizo: Copy App to Folder"
                            Call CopySelvizoEXE()
                        Case "Selvizo: Sign GameTrax"
                            Call dlgCodeSign.OpenCodeSigner("C:\!Data\All_Apps\GameTrax.exe")
                        Case "Scramble Text"
                            ' An empty result from EncryptText counts as failure, so the clipboard
                            ' is set only when there is text to put on it and the error caption is
                            ' kept otherwise.
                            Dim txtInput As String = dlgInput.ShowInputBox("Enter the text to SCRAMBLE", "Enter Text", Me.Name, "", "")
                            If txtInput.Length > 0 Then
                                Dim newText As String = gPrefs.EncryptText(txtInput)
                                Dim msg As String = "Unable to scramble " & txtInput & "."
                                Dim cap As String = "Unknown Error"
                                If newText.Length > 0 Then
                                    cap = "Results:"
                                    msg = txtInput & " = " & vbCrLf & newText & vbCrLf & vbCrLf & "This is on the Clipboard"
                                    Clipboard.SetText(newText)
                                End If
                                dlgMessage.ShowMessage(msg, cap, Me.Name)
                            End If

                        Case "Unscramble Text"
                            ' Mirrors the scramble case with UnencryptText; both cases declare
                            ' their own locals, which each Case block scopes separately.
                            Dim txtInput As String = dlgInput.ShowInputBox("Enter the text to UN-SCRAMBLE", "Enter Text", Me.Name, "", "")
                            If txtInput.Length > 0 Then
                                Dim newText As String = gPrefs.UnencryptText(txtInput)
                                Dim msg As String = "Unable to unscramble " & txtInput & "."
                                Dim cap As String = "Unknown Error"
                                If newText.Length > 0 Then
                                    cap = "Results:"
                                    msg = txtInput & " = " & vbCrLf & newText & vbCrLf & vbCrLf & "This is on the Clipboard"
                                    Clipboard.SetText(newText)
                                End If
                                dlgMessage.ShowMessage(msg, cap, Me.Name)
                            End If
                        Case "Zip Folder"
                            Call ZipUnzipFolder(True)
                        Case "UnZip Folder"
                            Call ZipUnzipFolder(False)
                        Case "Export Internet Links to Text File"
                            Call gApp.ExportInternetLinks()
                        Case Else
                            Exit Sub
                    End Select 'selectedutil

                End If
            End With 'lstUtils
        Catch ex As Exception
            gLogs.WriteToLog(ex, True, "")
        End Try

    End Sub

    ''' <summary>
    ''' Finds which data set is active from a marker file in the data folder: BIZData.txt means
    ''' business data, DemoData.txt means demo data. The other set lives in a sibling folder named
    ''' by replacing the "\_Data\" segment, so a path ending "\_Data\" maps to "\_Data - Biz\" or
    ''' "\_Data - Demo\". With neither marker present, or the user saying no, nothing changes.
    ''' </summary>
    Private Sub SwitchDataFolders()
        ' switch which DATA folder is active
        Dim dataFolder As String = gData.CurrentConnectionString
        Dim curFilePath As String = ""
        Dim bizLoc As String = dataFolder.Replace("\_Data\", "\_Data - Biz\")
        Dim demoLoc As String = dataFolder.Replace("\_Data\", "\_Data - Demo\")
        Dim msg As String = ""
        Dim errMsg As String = ""
        ' Set only when business data is active; it then picks the demo folder as the copy source
        ' and the business folder as the place to keep the outgoing data, and when False the roles
        ' are reversed.
        Dim doSwitch As Boolean = False

        Try
            '1. what is currently active?
            curFilePath = dataFolder & "BIZData.txt"
            If File.Exists(curFilePath) Then '>>we are using BIZData
                If Directory.Exists(demoLoc) Then
                    msg = "The BUSINESS data is currently active.  Do you want to switch to the DEMO data?"
                    doSwitch = True
                Else
                    errMsg = "The Demo folder was not found."
                End If
            Else
                '2.  see if bizLoc exists
                curFilePath = dataFolder & "DemoData.txt"
                If File.Exists(curFilePath) Then
                    If Directory.Exists(bizLoc) Then
                        msg = "The DEMO data is currently active.  Do you want to switch to the BUSINESS data?"
                    Else
                        errMsg = "The Business folder was not found."
                    End If
                End If
            End If

            ' A missing target folder stops the switch before any file is touched.
            If errMsg.Length > 0 Then
                dlgMessage.ShowMessage(errMsg, "Switch Cancelled", Me.Name)
                Exit Sub
            End If

            If msg.Length > 0 Then
                If dlgQuestion.ShowQuestion(msg, "Continue?", Me.Name) = True Then

                    '3. copy dataFolder To a new temp folder name
                    Dim tempName As String = dataFolder.TrimEnd("\"c)
                    ' Builds the backup folder name next to the data folder: the trailing
                    ' backslash is removed and "_" plus the first 10 characters of a unique ID is
                    ' appended, so a folder ending "\_Data\" becomes one ending "\_Data_" plus
                    ' those 10 characters and a backslash.
                    tempName &= "_" & gUtils.CreateUniqueID.Substring(0, 10) & "\"
                    My.Computer.FileSystem.CopyDirectory(dataFolder, tempName, True)
                    ' The data folder is emptied only after the backup copy is confirmed to exist,
                    ' so the current data always has a copy before deletion.
                    If Directory.Exists(tempName) = True Then
                        '4. delete DataFolder contents
                        gUtils.DeleteDirectoryContents(dataFolder)

                        '5. copy the bizloc or demoloc to dataFolder
                        If doSwitch = True Then
                            My.Computer.FileSystem.CopyDirectory(demoLoc, dataFolder, True)
                        Else
                            My.Computer.FileSystem.CopyDirectory(bizLoc, dataFolder, True)
                        End If

                        '6. if successful, store the previous data in the other folder
                        msg = "The Switch seems to have failed!  Your previous data is here: " & tempName & "."
                        ' The switch counts as done only if the refreshed data folder holds at
                        ' least one subfolder; otherwise the message points the user to the backup
                        ' folder, which is then left in place.
                        Dim fldArr() As String = Directory.GetDirectories(dataFolder)
                        If fldArr IsNot Nothing Then
                            If fldArr.Length > 0 Then
                                msg = "Switch is Complete!"
                                If doSwitch = True Then
                                    ' The outgoing data replaces the contents of the sibling
                                    ' folder it belongs to, so both sets stay available for the
                                    ' next switch.
                                    gUtils.DeleteDirectoryContents(bizLoc)
                                    My.Computer.FileSystem.CopyDirectory(tempName, bizLoc, True)
                                Else
                                    gUtils.DeleteDirectoryContents(demoLoc)
                                    My.Computer.FileSystem.CopyDirectory(tempName, demoLoc, True)
                                End If

                                '7. delete the tempName folder
                                gUtils.DeleteDirectoryContents(tempName)
                                If Directory.Exists(tempName) Then
                                    Directory.Delete(tempName)
                                End If
                            End If
                        End If
                        fldArr = Nothing
                        dlgMessage.ShowMessage(msg, "Done Switching", Me.Name)
                    End If
                End If
            End If

        Catch ex As Exception
            gLogs.WriteToLog(ex, True, "")
        End Try
    End Sub

    ''' <summary>
    ''' Prompts for a count with "50" as the default, makes that many unique IDs and puts them on
    ''' the clipboard, one per line.
    ''' </summary>
    Private Sub CreateKeyIDs()
        Dim numID As String = dlgInput.ShowInputBox("Enter the number of Keys to create:", "Create Unique IDs", Me.Name, "50", "")
        Try
            If numID.Length > 0 Then
                Dim nbr As Integer
                If Integer.TryParse(numID, nbr) Then
                    Dim i As Integer = 0
                    Dim IDs As String = ""
                    For i = 0 To nbr - 1
                        Dim uID As String = gUtils.CreateUniqueID
                        ' An empty ID is skipped rather than added as a blank line, so the
                        ' clipboard can hold fewer lines than the count asked for.
                        If uID.Length > 0 Then
                            IDs &= uID & Environment.NewLine
                        End If
                    Next
                    My.Computer.Clipboard.SetText(IDs)
                    dlgMessage.ShowMessage("The IDs have been copied to the clipboard.", numID & " IDs Created", Me.Name)
                Else
                    dlgMessage.ShowMessage("Please enter a valid number!", "Not A Number", Me.Name)
                    ' On non-numeric input the method calls itself to ask again; leaving the
                    ' prompt empty then ends the chain.
                    Call CreateKeyIDs()
                End If
            End If
        Catch ex As Exception
            gLogs.WriteErrorLog("CreateKeyIDs:" & vbCrLf & ex.Message, ex.ToString, True)
        End Try
    End Sub

    ''' <summary>
    ''' The two path variables swap roles by mode: when zipping, srcPath is the folder and targPath
    ''' is the zip file; when unzipping, targPath is the zip file and srcPath is the destination
    ''' folder. Because of this, LastZipFile always stores a zip path and LastZipFolder always
    ''' stores a folder.
    ''' </summary>
    Private Sub ZipUnzipFolder(ByVal zipIt As Boolean)
        Dim srcPath As String = ""
        Dim targPath As String = ""
        Dim lastFolderPath As String = gPrefs.ReadSetting(_locateKey, "LastZipFolder", False)
        Dim lastFilePath As String = gPrefs.ReadSetting(_locateKey, "LastZipFile", False)
        Dim msg As String = ""


        Try
            If zipIt = True Then 'zip the folder
                srcPath = gUtils.ShowOpenFolder("Choose the folder to Zip.", lastFolderPath)
                If srcPath.Length > 0 Then
                    targPath = gUtils.ShowSaveDialog("Choose where to save the Zip file.", ".zip", "", lastFilePath, True, "")
                    If targPath.Length > 0 Then
                        ' The caution text is set before the call and replaced only on a True
                        ' result, so a False return still shows a message.
                        msg = "Please check the folder; an error may have occurred."
                        If gFileZip.CompressFolder(srcPath, targPath) = True Then
                            msg = "The folder was successfully zipped."
                        End If
                    End If
                End If
            Else 'unzip the folder
                targPath = gUtils.ShowOpenDialog("Choose the file to unzip.", ".zip", lastFilePath, False)
                If targPath.Length > 0 Then
                    srcPath = gUtils.ShowOpenFolder("Choose where to UnZip the File.", lastFolderPath)
                    If srcPath.Length > 0 Then
                        msg = "Please check the folder; an error may have occurred."
                        If gFileZip.UncompressFolder(targPath, srcPath) = True Then
                            msg = "The folder was successfully unzipped."
                        End If
                    End If
                End If
            End If

            ' msg is filled only after both choices were made, so cancelling either dialog saves
            ' no settings and shows nothing.
            If msg.Length > 0 Then
                gPrefs.SaveSetting(_locateKey, "LastZipFile", targPath, False)
                gPrefs.SaveSetting(_locateKey, "LastZipFolder", srcPath, False)
                dlgMessage.ShowMessage(msg, "Done", Me.Name)
            End If

        Catch ex As Exception
            gLogs.WriteToLog(ex, True, "")
        End Try

    End Sub

    ''' <summary>
    ''' Copies an executable to two target folders. The source comes from a saved setting and
    ''' defaults to the running assembly's own .exe, and the first target from another setting with
    ''' a fixed default. The second target is tried only after the first copy succeeds. Each path is
    ''' saved back only once it has worked.
    ''' </summary>
    Private Sub CopyJellyBeansEXE()
        Dim srcPath As String = ""
        Dim targPath As String = ""
        Dim msg As String = ""

        Try
            srcPath = gPrefs.ReadSetting(_locateKey, "CopyJBSourceFile", False)
            If srcPath.Length = 0 Then
                srcPath = My.Application.Info.DirectoryPath & "\" & My.Application.Info.AssemblyName & ".exe"
            End If

            ' A missing source file ends the method before any setting is saved, so a bad path is
            ' not kept as the next default.
            If srcPath.Length > 0 Then
                If Not File.Exists(srcPath) Then
                    dlgMessage.ShowMessage("Source Path: " & srcPath & " Not FOUND", "No Source", Me.Name)
                    Exit Sub
                End If
            End If
            gPrefs.SaveSetting(_locateKey, "CopyJBSourceFile", srcPath, False)

            targPath = gPrefs.ReadSetting(_locateKey, "CopyJBTargetFolder", False)
            If targPath.Length = 0 Then
                targPath = "C:\!Data\All_Apps\"
            End If

            msg = "Copy Failed:" & vbCrLf & vbCrLf & targPath
            If CopyExeToAppFolder(srcPath, targPath) = True Then
                gPrefs.SaveSetting(_locateKey, "CopyJBTargetFolder", targPath, False)
                msg = "Copy Complete:" & vbCrLf & targPath

                targPath = gPrefs.ReadSetting(_locateKey, "CopyJBTargetFolder2", False)
                If targPath.Length = 0 Then
                    targPath = "C:\!Data\All_Apps\JellyBeans\"
                End If
                ' The second target is emptied, or created if absent, before copying, so it ends
                ' up holding only the new copy.
                If Directory.Exists(targPath) Then
                    gUtils.DeleteDirectoryContents(targPath)
                Else
                    Directory.CreateDirectory(targPath)
                End If

                ' Success at the second target adds its path under the "Copy Complete" list;
                ' failure adds a separate "Copy Failed" block to the same message.
                If CopyExeToAppFolder(srcPath, targPath) = True Then
                    gPrefs.SaveSetting(_locateKey, "CopyJBTargetFolder2", targPath, False)
                    msg &= vbCrLf & targPath
                Else
                    msg &= vbCrLf & vbCrLf & "Copy Failed:" & vbCrLf & targPath
                End If
            End If
            If msg.Length > 0 Then
                dlgMessage.ShowMessage(msg, "Copy Results:", Me.Name)
            End If
        Catch ex As Exception
            gLogs.WriteToLog(ex, True, "")
        End Try
    End Sub

    ''' <summary>
    ''' Like CopyJellyBeansEXE, but the source is picked in an open dialog that starts from the last
    ''' file chosen, and only one target folder is used.
    ''' </summary>
    Private Sub CopySelvizoEXE()
        Dim srcPath As String = ""
        Dim targPath As String = ""
        Dim msg As String = ""

        Try
            Dim lastFile As String = gPrefs.ReadSetting(_locateKey, "CopySelvizoSrcFile", False)
            srcPath = gUtils.ShowOpenDialog("Choose Selvizo EXE File", "*.exe", lastFile, False)
            ' An empty path means the dialog was cancelled, so the method leaves before the
            ' existence check.
            If srcPath.Length = 0 Then Exit Sub
            If srcPath.Length > 0 Then
                If Not File.Exists(srcPath) Then
                    dlgMessage.ShowMessage("Source Path: " & srcPath & " Not FOUND", "No Source", Me.Name)
                    Exit Sub
                End If
            End If
            gPrefs.SaveSetting(_locateKey, "CopySelvizoSrcFile", srcPath, False)

            targPath = gPrefs.ReadSetting(_locateKey, "CopySelvizoTargetFolder", False)
            If targPath.Length = 0 Then
                targPath = "C:\!Data\All_Apps\"
            End If

            msg = "Copy Failed:" & vbCrLf & vbCrLf & targPath
            If CopyExeToAppFolder(srcPath, targPath) = True Then
                msg = "Copy Complete:" & vbCrLf & vbCrLf & targPath & Path.GetFileName(srcPath)
                gPrefs.SaveSetting(_locateKey, "CopySelvizoTargetFolder", targPath, False)
            End If
            If msg.Length > 0 Then
                dlgMessage.ShowMessage(msg, "Copy Results:", Me.Name)
            End If

        Catch ex As Exception
            gLogs.WriteToLog(ex, True, "")
        End Try
    End Sub

    ''' <summary>
    ''' Copies one file by running PowerShell's Copy-Item in a hidden process and returns True only
    ''' when stderr was empty and the file then exists at targPath joined with the source file name.
    ''' That join adds no separator, so targPath must end with a backslash. The copy is skipped and
    ''' False returned when dlgFolders.ShowFolders returns False.
    ''' </summary>
    Private Function CopyExeToAppFolder(ByRef srcPath As String, ByRef targPath As String) As Boolean
        Dim bOK As Boolean = False
        Dim procCmd As New Process
        Dim cmd As String = ""
        Dim outMsg As String = ""
        Dim errMsg As String = ""
        Dim msg As String = ""

        Try
            If dlgFolders.ShowFolders(srcPath, targPath, True, False) = False Then
                Exit Try
            End If

            'Quote the paths literally for PowerShell in order to support paths containing spaces.
            Dim srcArg As String = "'" & srcPath.Replace("'", "''") & "'"
            Dim targArg As String = "'" & targPath.Replace("'", "''") & "'"

            ' The whole command is wrapped in double quotes so powershell.exe receives it as one
            ' command string.
            cmd = """Copy-Item -LiteralPath " & srcArg & " -Destination " & targArg & " -Force"""
            procCmd.StartInfo.FileName = "powershell.exe"
            procCmd.StartInfo.Arguments = cmd
            procCmd.StartInfo.RedirectStandardOutput = True
            procCmd.StartInfo.RedirectStandardError = True
            ' Redirecting the output streams requires UseShellExecute to be False.
            procCmd.StartInfo.UseShellExecute = False
            procCmd.StartInfo.CreateNoWindow = True
            ' procCmd is replaced by the started process, so the Finally block disposes the
            ' running process object.
            procCmd = Process.Start(procCmd.StartInfo)
            procCmd.WaitForExit()

            outMsg = procCmd.StandardOutput.ReadToEnd
            errMsg = procCmd.StandardError.ReadToEnd

            If outMsg.Length > 0 Then
                msg = outMsg
            End If
            ' Any stderr text is shown and counts as failure even if the file did arrive; only
            ' when stderr is empty is the target file checked.
            If errMsg.Length > 0 Then
                msg = "Error: " & errMsg
                dlgMessage.ShowMessage(msg, "Copy Ended", Me.Name)
            Else
                Dim fname As String = Path.GetFileName(srcPath)
                If File.Exists(targPath & fname) Then
                    bOK = True
                End If

            End If
        Catch ex As Exception
            gLogs.WriteToLog(ex, True, "")
        Finally
            If procCmd IsNot Nothing Then procCmd.Dispose()
        End Try

        Return bOK

    End Function

    ''' <summary>
    ''' Asks for a folder, collects it and its subfolders through ReadDirectoryAndSubFolders, and
    ''' adds up code and comment lines over all of them into one running total. The summary goes to
    ''' both the clipboard and a message; cancelling the folder dialog does nothing.
    ''' </summary>
    Private Sub CountCodeLines()
        Dim folderPath As String = gUtils.ShowOpenFolder("Open Folder", "")
        Dim files() As String = Nothing
        Dim dirArr As New ArrayList
        Dim codeCount As Integer = 0
        Dim cmtCount As Integer = 0
        Dim totCount As Integer = 0

        Dim ctr As Integer = 0

        Try
            If folderPath.Length > 0 Then
                If gUtils.ReadDirectoryAndSubFolders(dirArr, folderPath, True) = True Then
                    For ctr = 0 To dirArr.Count - 1
                        If dirArr(ctr).ToString.Length > 0 Then
                            files = Directory.GetFiles(dirArr(ctr).ToString)
                            ' The counters are passed ByRef, so each folder's lines are added to
                            ' the totals kept from earlier folders rather than replacing them.
                            CountFileLines(files, codeCount, cmtCount)
                        End If
                    Next 'ctr
                End If

                totCount = codeCount + cmtCount

                Dim msg As String = "Total Lines of Code" & vbCrLf & _
                    "The results are " & vbCrLf & _
                    "Code Lines  " & FormatNumber(codeCount, 0) & vbCrLf & _
                    "Comment Lines  " & FormatNumber(cmtCount, 0) & vbCrLf & _
                    "Total Lines  " & FormatNumber(totCount, 0)
                Clipboard.SetText(msg)
                dlgMessage.ShowMessage(msg & vbCrLf & vbCrLf & "This information Is on the Clipboard.", "Results", Me.Name)

            End If

        Catch ex As Exception
            gLogs.WriteErrorLog("CountCodeLines" & vbCrLf & ex.Message, ex.ToString, True)
        Finally
            files = Nothing
        End Try

    End Sub

    ''' <summary>
    ''' Counts only files whose extension, compared in lower case, is one of the six listed. A line
    ''' is trimmed first: a blank line is not counted, a line starting with an apostrophe counts as
    ''' a comment, and any other line counts as code. For example "   ' note" counts as a comment,
    ''' while "x = 1 ' note" counts as code.
    ''' </summary>
    Private Sub CountFileLines(ByRef files() As String, _
                               ByRef codeCtr As Integer, _
                               ByRef cmtCtr As Integer)
        Dim scanArr() As String = Nothing
        Dim fileType As String = ""
        Dim lineCount As Integer = 0
        Dim anIndex As Integer = 0
        Dim ctr As Integer = 0

        Try
            If files IsNot Nothing Then
                For anIndex = 0 To files.GetUpperBound(0)
                    fileType = Path.GetExtension(files(anIndex))
                    Select Case fileType.ToLower
                        Case ".resx", ".vb", ".bas", ".frm", ".frx", ".cls"
                            'already set
                        Case Else
                            Continue For 'skip to the next file
                    End Select

                    scanArr = File.ReadAllLines(files(anIndex))
                    If scanArr IsNot Nothing Then
                        For ctr = 0 To scanArr.GetUpperBound(0)
                            scanArr(ctr) = scanArr(ctr).Trim
                            If scanArr(ctr).Length > 0 Then
                                If scanArr(ctr).Substring(0, 1) = "'" Then
                                    cmtCtr += 1
                                Else
                                    codeCtr += 1
                                End If
                                lineCount = cmtCtr + codeCtr
                            End If
                        Next 'ctr
                    End If
                Next
            End If

        Catch ex As Exception
            gLogs.WriteErrorLog("CountFileLines:" & vbCrLf & ex.Message, ex.ToString, True)
        Finally
            files = Nothing
            scanArr = Nothing
        End Try
    End Sub

    ''' <summary>
    ''' Zips two fixed code folders into zip files, copies those to a backup folder, then moves them
    ''' into an archive folder with a _MMDDYYYY date and a letter added to the name. Month and day
    ''' are zero-padded to two digits.
    ''' </summary>
    Private Sub BackupCopyFolders()
        Dim alphaArr() As String = "a|b|c|d|e|f|g|h|i|j|k|l|m|n|o|p|q|r|s|t|u|v|w|x|y|z".Split("|"c)
        Dim backupFolder As String = "C:\Users\MelveTor\OneDrive\!Backups\"
        Dim zFolder As String = "C:\!Data\zBackups\"

        Dim src1 As String = "C:\!Data\!JellyBeans\"
        Dim src2 As String = "C:\!Data\_JellyBeans\"

        Dim file1 As String = "C:\!Data\!JellyBeans.zip"
        Dim file2 As String = "C:\!Data\_JellyBeans.zip"
        Dim todayString As String = "_" & Date.Today.Month.ToString.PadLeft(2, "0"c) & Date.Today.Day.ToString.PadLeft(2, "0"c) & Date.Today.Year.ToString
        Dim errMsg As String = ""
        Dim i As Integer = 0


        Try

            ' 2. DELETE ZIP FILES IF THEY EXIST, then zip the code folders
            If File.Exists(file1) Then File.Delete(file1)
            If File.Exists(file2) Then File.Delete(file2)
            If gFileZip.CompressFolder(src1, file1) = False Then
                errMsg = "Zipping " & src1 & " to " & file1 & " may have failed."
            Else
                ' The second folder is zipped only if the first succeeded, and either failure ends
                ' the method before anything is copied or moved.
                If gFileZip.CompressFolder(src2, file2) = False Then
                    errMsg = "Zipping " & src2 & " to " & file2 & " may have failed."
                End If
            End If
            If errMsg.Length > 0 Then
                dlgMessage.ShowMessage(errMsg, "Error", Me.Name)
                Exit Sub
            End If
            If File.Exists(file1) Then
                File.Copy(file1, backupFolder & Path.GetFileName(file1), True)
            End If
            If File.Exists(file2) Then
                File.Copy(file2, backupFolder & Path.GetFileName(file2), True)
            End If

            ' 3. MOVE THE file1 & 2 to the zFolder with their MMDDYYYY appended
            '>>a.  file renames with date & letter
            Dim fileName As String = Path.GetFileNameWithoutExtension(file1)
            ' Starts at suffix "a" and steps to the next letter while a file with that name
            ' exists, so if the "a" and "b" names are taken for today, the file is saved with "c".
            Dim uCode As String = "a"
            Dim tFile As String = zFolder & fileName & todayString & uCode
            While File.Exists(tFile & ".zip")
                For i = 0 To alphaArr.GetUpperBound(0)
                    If alphaArr(i) = uCode Then
                        uCode = alphaArr(i + 1)
                        tFile = zFolder & fileName & todayString & uCode
                        Exit For
                    End If
                Next
            End While
            tFile &= ".zip" 'for this full zip name
            File.Move(file1, tFile)
            If File.Exists(tFile) = False Then
                errMsg = tFile & " did NOT get copied to the zBackup folder."
            End If
            '>>>b. REPEAT step a with file2
            fileName = Path.GetFileNameWithoutExtension(file2)
            uCode = "a"
            tFile = zFolder & fileName & todayString & uCode
            While File.Exists(tFile & ".zip")
                For i = 0 To alphaArr.GetUpperBound(0)
                    If alphaArr(i) = uCode Then
                        uCode = alphaArr(i + 1)
                        tFile = zFolder & fileName & todayString & uCode
                        Exit For
                    End If
                Next
            End While
            tFile &= ".zip" 'for this full zip name
            File.Move(file2, tFile)
            If File.Exists(tFile) = False Then
                ' Failure notes for the two moves are joined on separate lines, and the completion
                ' text is used only when neither move failed.
                If errMsg.Length > 0 Then
                    errMsg &= vbCrLf & tFile & " did NOT get copied to the zBackup folder."
                Else
                    errMsg = tFile & " did NOT get copied to the zBackup folder."
                End If
            End If

            If errMsg.Length = 0 Then
                errMsg = "Backup & Copy Code Folders Complete!"
            End If
            dlgMessage.ShowMessage(errMsg, "BackupCopy Utility Ended", Me.Name)
        Catch ex As Exception
            gLogs.WriteToLog(ex, True, "")
        Finally
            alphaArr = Nothing
        End Try

    End Sub

#End Region

#Region "Form Line, Help & Move Code"

    ''' <summary>
    ''' The drag handlers are wired to btnMove rather than the form, so with no border the form is
    ''' moved by dragging that control.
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

    Friend Sub FormMouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        On Error Resume Next
        ' Only the left button starts a drag, and the press point inside btnMove is kept as the
        ' grab offset.
        If e.Button = Windows.Forms.MouseButtons.Left Then
            _blnMoving = True
            _mouseX = e.X
            _mouseY = e.Y
        End If
    End Sub

    Friend Sub FormMouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        On Error Resume Next
        If e.Button = Windows.Forms.MouseButtons.Left Then _blnMoving = False
    End Sub

    ''' <summary>
    ''' Moves the form by the pointer's offset from the grab point. Because btnMove moves with the
    ''' form, the offset drops back to zero after each step: grabbing at (10,20) and moving to
    ''' (15,18) shifts the form by (+5,-2).
    ''' </summary>
    Friend Sub FormMouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        On Error Resume Next
        If _blnMoving = True Then
            Dim newLoc As Point = New Point
            newLoc.X = Me.Location.X + (e.X - _mouseX)
            newLoc.Y = Me.Location.Y + (e.Y - _mouseY)
            Me.Location = newLoc
        End If
    End Sub

#End Region

End Class
