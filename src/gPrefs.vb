' Keeps one per-user INI preferences file and exposes read, write and delete of its keys through
' the Windows profile-string API. InitializePrefsFile must run first: it picks the user folder
' (documents folder, or the removable drive the program runs from), hands that folder to gUtils
' and gLogs, migrates an INI and logs from a versioned older folder, and creates the file if
' needed. Every read, write and delete checks _prefsFilePath, so they do nothing until a path is
' set. Values can be stored as a reversible string of three-digit character codes, and saved
' window positions can be reset to the primary screen.
Imports System.IO

Friend NotInheritable Class gPrefs
    ''' <summary>
    ''' Size in characters of the buffer ReadConfigFile fills, which caps how long a read value can
    ''' be.
    ''' </summary>
    Private Const MAX_NSIZE As Integer = 32767
    Private Const EQDELIM As String = "="

#Region " API CALLS "
    Friend Declare Function WritePrivateProfileSection Lib "kernel32" Alias "WritePrivateProfileSectionA" (
        ByVal lpAppName As String, ByVal lpString As String, ByVal lpFileName As String) As Integer

    Friend Declare Function GetPrivateProfileSection Lib "kernel32" Alias "GetPrivateProfileSectionA" (
        ByVal lpAppName As String, ByVal lpReturnedString As String, ByVal nSize As Integer, ByVal lpFileName As String) As Integer
#End Region

    ''' <summary>
    ''' Section that InitializePrefsFile writes the "Created" key into.
    ''' </summary>
    Private Shared _sectionKey As String = "UserPrefs"
    Private Shared _prefsFilePath As String = ""
    ''' <summary>
    ''' Folder name used on a removable drive in place of gApp.AppTitle.
    ''' </summary>
    Private Shared _myAppName As String = My.Application.Info.AssemblyName


    Friend Shared Sub InitializePrefsFile()
        Dim runUser As String = Environment.UserName
        Dim runFolder As String = My.Application.Info.DirectoryPath
        Dim userPath As String = gUtils.MyDocumentsFolder()

        Try
            _prefsFilePath = ""


            ' The title is appended straight onto whatever MyDocumentsFolder returns, so the
            ' folder always ends with a backslash.
            userPath &= gApp.AppTitle & "\"

            'If the user is running on an External Drive, keep data files on the external drive.
            If gUtils.IsDriveRemoveable(runFolder) Then
                ' The first three characters of the run folder are its root, e.g. "E:\", so the
                ' data folder becomes "E:\" plus the assembly name plus "\".
                Dim driveLetter As String = runFolder.Substring(0, 3)
                userPath = driveLetter & _myAppName & "\"
            End If

            If Not Directory.Exists(userPath) Then
                'Create folder if not there.
                Directory.CreateDirectory(userPath)
            End If
            'Must set the global value of user's location before using many of the main functions, including manual backup/restore and generating repost files.
            gUtils.UserFolder = userPath

            'Add error log path.
            gLogs.LogFilePath = userPath & runUser & ".txt"

            ' The INI and the log share the user's login name and the same folder, differing only
            ' in extension.
            _prefsFilePath = userPath & runUser & ".ini"
            If Not File.Exists(_prefsFilePath) Then
                'First need to check for person's ini and log files in other folder locations.
                Dim checkFolder As String = gApp.AppTitle & " v" & My.Application.Info.Version.Major.ToString & "\"
                ' The versioned folder name is, for example, "Notes v2\" for title "Notes" and
                ' major version 2. Migration runs only when the new path does not already contain
                ' that folder name, so a folder is never copied onto itself.
                If Not _prefsFilePath.ToLower.Contains(checkFolder.ToLower) Then
                    Dim oldUserFolder As String = gUtils.MyDocumentsFolder() & checkFolder
                    If Directory.Exists(oldUserFolder) Then
                        'Check for ini file and, if so, copy over to new location.
                        Dim oldIniFile As String = oldUserFolder & runUser & ".ini"
                        If File.Exists(oldIniFile) Then
                            If oldIniFile.ToLower <> _prefsFilePath.ToLower Then
                                ' Overwrites any INI at the new path; this branch is reached only
                                ' when none existed.
                                File.Copy(oldIniFile, _prefsFilePath, True)
                                'Copy log file(s) as well.
                                Dim txtFiles As String() = Directory.GetFiles(oldUserFolder, "*.txt")
                                If txtFiles IsNot Nothing Then
                                    For Each entry As String In txtFiles
                                        ' oldIniFile is reused here to hold each log's bare file
                                        ' name.
                                        oldIniFile = Path.GetFileName(entry)
                                        File.Copy(entry, userPath & oldIniFile, True)
                                    Next
                                    txtFiles = Nothing
                                End If
                                'Delete old folder and contents
                                If File.Exists(_prefsFilePath) Then
                                    'Verifies that things copied first
                                    gUtils.DeleteDirectoryContents(oldUserFolder)
                                    ' The old folder is emptied and removed only after the new INI
                                    ' is confirmed to exist, so a failed copy leaves the old data
                                    ' in place.
                                    gUtils.DeleteFolder(oldUserFolder)
                                End If
                            End If
                        End If
                    End If
                End If
            End If

            ' Covers both a first run and a migration that found nothing. SaveSetting works here
            ' because _prefsFilePath was set at 211.
            If Not File.Exists(_prefsFilePath) Then
                'Create a default prefs file with a creation date.
                SaveSetting(_sectionKey, "Created", Date.Today.ToShortDateString & " " & Date.Now.ToShortTimeString)
            End If

        Catch ex As Exception
            gLogs.WriteToLog(ex, True)
        End Try

    End Sub

    ''' <summary>
    ''' Setting a non-empty path also creates its folder, so a later first write has a directory to
    ''' land in.
    ''' </summary>
    Public Shared Property PrefsFilePath() As String
        Get
            Return _prefsFilePath
        End Get

        Set(ByVal Value As String)
            _prefsFilePath = Value
            If _prefsFilePath.Length > 0 Then
                Dim dirPath As String = Path.GetDirectoryName(_prefsFilePath)
                dirPath = gUtils.CheckSeparator(dirPath)
                If Not Directory.Exists(dirPath) Then
                    Directory.CreateDirectory(dirPath)
                End If
            End If
        End Set
    End Property

    Friend Shared Sub ClearPrefsFilePath()
        On Error Resume Next

        ' With the path empty, ReadSetting returns "" and SaveSetting returns False without
        ' touching any file.
        _prefsFilePath = ""

    End Sub

    Friend Shared Function ResetWindowsToPrimaryScreen() As Boolean
        Dim success As Boolean = False
        Dim vLines As String() = Nothing
        ' Every window except the main one is placed just right of the main window, e.g. width 800
        ' gives Left=815.
        Dim leftPos As Integer = fMain.Width + 15
        Dim vMain As Boolean = False

        Try
            If File.Exists(_prefsFilePath) Then
                If dlgQuestion.ShowQuestion("Do you want to move all beans (forms) to the Primary screen?" & vbCrLf & vbCrLf _
                        & "NOTE:  This will close all open beans EXCEPT the Main Menu and Preferences.", "Reset Locations?", "") Then

                    If Not gUtils.AmIOnThePrimaryScreen(fMain) Then gUtils.MoveToPrimaryScreen(New Rectangle, fMain)
                    If Not gUtils.AmIOnThePrimaryScreen(dlgPrefs) Then gUtils.MoveToPrimaryScreen(New Rectangle, dlgPrefs)

                    ' Walks backwards because closing a form removes it from OpenForms, which
                    ' would shift the indexes still to be visited.
                    For nIndex As Integer = My.Application.OpenForms.Count - 1 To 0 Step -1
                        Select Case My.Application.OpenForms.Item(nIndex).Name
                            Case "fMain", "dlgPrefs"
                                'do nothing
                            Case Else
                                My.Application.OpenForms.Item(nIndex).Close()
                        End Select
                    Next

                    ' Rewrites the INI as plain text rather than through the profile API, so every
                    ' section is covered in one pass.
                    vLines = File.ReadAllLines(_prefsFilePath)
                    If vLines IsNot Nothing Then
                        Dim nPos As Integer
                        For nPos = 0 To vLines.GetUpperBound(0)
                            Dim sLine As String = vLines(nPos)
                            ' vMain marks that the next "Left=" line belongs to the main window's
                            ' section.
                            If sLine = "[fMain]" Then vMain = True
                            ' Every "Top=" line in any section becomes 5, whatever section it is
                            ' in.
                            If sLine.StartsWith("Top=") Then
                                sLine = "Top=5"
                            ElseIf sLine.StartsWith("Left=") Then
                                If vMain = True Then
                                    sLine = "Left=10"
                                    ' Only the first "Left=" after the [fMain] header gets 10;
                                    ' later ones fall back to leftPos.
                                    vMain = False
                                Else
                                    sLine = "Left=" & leftPos.ToString
                                End If
                            End If
                            vLines(nPos) = sLine
                        Next
                        File.WriteAllLines(_prefsFilePath, vLines)
                        success = True
                    End If
                End If
            End If

        Catch ex As Exception
            ' Any exception, including a failed read or write, is reported only through the False
            ' result and is not logged.
            success = False
        Finally
            vLines = Nothing
        End Try

        Return success

    End Function

    Friend Shared Function PrimaryScreenCenter(ByRef leftPos As Integer, ByRef topPos As Integer) As Boolean
        Dim success As Boolean = False
        Dim vScreens As Screen()
        Dim wArea As Rectangle = New Rectangle()

        Try
            vScreens = Screen.AllScreens
            For Each Scrn As Screen In vScreens
                If Scrn.Primary Then
                    wArea = Scrn.WorkingArea
                    ' Half the working area's width and height, e.g. 1920 by 1040 gives 960 and
                    ' 520. The area's own X and Y offset is not added.
                    leftPos = CInt((wArea.Width / 2))
                    topPos = CInt((wArea.Height / 2))
                    ' If no screen reports Primary, the ByRef values are left as the caller passed
                    ' them and False is returned.
                    success = True
                    Exit For
                End If
            Next

        Catch ex As Exception
            gLogs.WriteToLog(ex, True)
            success = False
        Finally
            vScreens = Nothing
            wArea = New Rectangle
        End Try

        Return success

    End Function

    Friend Shared Function ReadSetting(ByVal section As String, ByVal keyValue As String, Optional ByVal decryptValue As Boolean = False) As String
        Dim value As String = ""

        Try
            If _prefsFilePath.Length > 0 Then
                value = ReadConfigFile(_prefsFilePath, section, keyValue)
            End If

            ' Only non-empty values are decoded, and only when the caller asks for it.
            If value.Length > 0 And decryptValue Then value = UnencryptText(value)

        Catch ex As Exception
            gLogs.WriteToLog(ex, False)
        End Try

        Return value

    End Function

    Private Shared Function ReadConfigFile(ByVal configFilePath As String, ByVal section As String, ByVal keyValue As String) As String
        Dim value As String = Space(MAX_NSIZE)

        Try
            Dim returnCode As Integer
            ' A missing key yields the empty default, so the returned count is 0 and the result is
            ' "". Otherwise the count trims the buffer of trailing spaces.
            returnCode = GetPrivateProfileString(section, keyValue, "", value, value.Length, configFilePath)
            value = value.Substring(0, returnCode)

        Catch ex As Exception
            gLogs.WriteToLog(ex, False)
            value = ""
        End Try

        Return value

    End Function

    ''' <summary>
    ''' Returns False when no path is set, the write fails, or an exception occurs.
    ''' </summary>
    Friend Shared Function SaveSetting(ByVal section As String, ByVal keyValue As String, ByVal valueToSave As String, Optional ByVal encryptValue As Boolean = False) As Boolean
        Dim success As Boolean = False

        Try

            If _prefsFilePath.Length > 0 Then
                If encryptValue Then
                    valueToSave = EncryptText(valueToSave)
                End If
                success = WriteConfigFile(_prefsFilePath, section, keyValue, valueToSave)
            End If

        Catch ex As Exception
            gLogs.WriteToLog(ex, False)
        End Try

        Return success

    End Function

    ''' <summary>Writes to a given .ini format file.</summary>
    ''' <param name="configFilePath">Absolute path of the .ini file.</param>
    ''' <param name="section">Section name to write the key value string to.</param>
    ''' <param name="keyValue">Key value to write.</param>
    ''' <param name="valueToSave">Value to be written.</param>
    ''' <returns>TRUE = success, FALSE = failure.</returns>
    Private Shared Function WriteConfigFile(ByVal configFilePath As String, ByVal section As String, ByVal keyValue As String, ByVal valueToSave As String) As Boolean
        Dim success As Boolean = True

        Try
            ' A return of 0 from the profile API means failure. The user sees a dialog instead of
            ' an exception.
            Dim returnCode As Integer = WritePrivateProfileString(section, keyValue, valueToSave, configFilePath)

            If returnCode = 0 Then
                dlgMessage.ShowMessage("An error occurred trying to write to the configuration file called '" & configFilePath & "'.", "Error", "fMain")
                success = False
            End If

        Catch ex As Exception
            gLogs.WriteToLog(ex, False)
            success = False
        End Try

        Return success

    End Function

    Friend Shared Sub DeleteSetting(ByVal section As String, ByVal keyValue As String)
        Try

            If _prefsFilePath.Length > 0 Then
                ' Passes Nothing as the value, which the Windows profile API treats as removing
                ' the key rather than writing an empty one.
                SaveSetting(section, keyValue, vbNullString)
            End If

        Catch ex As Exception
            gLogs.WriteToLog(ex, False)
        End Try

    End Sub

    Friend Shared Function EncryptText(ByVal originalValue As String) As String

        Dim prefsValue As String = originalValue

        Try
            ' A value that already passes IsEncrypted is returned unchanged, so encoding twice
            ' does not nest.
            If Not IsEncrypted(prefsValue) Then
                prefsValue = ScrambleText(prefsValue)
            End If

        Catch ex As Exception
            prefsValue = originalValue
            gLogs.WriteErrorLog("EncryptText:" & vbCrLf & ex.Message & vbCrLf & ex.ToString)
        End Try

        Return prefsValue

    End Function

    Friend Shared Function UnencryptText(ByVal originalValue As String) As String

        Dim prefsValue As String = originalValue

        Try
            ' The empty-string check matters because IsEncrypted reports "" as encoded.
            If prefsValue.Length > 0 Then
                If IsEncrypted(prefsValue) Then
                    prefsValue = UnscrambleText(prefsValue)
                End If
            End If

        Catch ex As Exception
            prefsValue = originalValue
            gLogs.WriteErrorLog("UnencryptText:" & vbCrLf & ex.Message & vbCrLf & ex.ToString)
        End Try

        Return prefsValue

    End Function

    ''' <summary>
    ''' Tests only the shape of the text. "890560" (length 6; segments "890" and "560") passes. So
    ''' does any digits-only text whose length is a multiple of three, such as "123", and so does
    ''' "".
    ''' </summary>
    Friend Shared Function IsEncrypted(ByVal valueText As String) As Boolean

        Dim valueSegment As String = ""
        Dim isValid As Boolean = True
        Dim pos As Integer = 0
        Dim slength As Integer = valueText.Length

        Try
            'Return True if the string length is divisible by 3 AND
            'each segment is numeric.
            If slength Mod 3 = 0 Then
                ' "Step 2 + 1" is a step of 3, so each Mid reads one three-character segment
                ' starting at positions 1, 4, 7 and so on.
                For pos = 1 To valueText.Length Step 2 + 1
                    valueSegment = Mid(valueText, pos, 3)
                    If Not IsNumeric(valueSegment) Then
                        isValid = False
                        Exit For
                    End If
                Next
            Else
                isValid = False
            End If

        Catch ex As Exception
            isValid = False
            gLogs.WriteErrorLog("IsEncrypted:" & vbCrLf & ex.Message & vbCrLf & ex.ToString)
        End Try

        Return isValid

    End Function

    ''' <summary>
    ''' Turns each character into its three-digit Asc code and reverses the whole string. "Ab" gives
    ''' 65 and 98, which become "065098" and then "890560". On error the input is returned
    ''' unchanged.
    ''' </summary>
    Private Shared Function ScrambleText(ByVal valueText As String) As String

        Dim result As String = ""
        Dim passedText As String = valueText
        Dim textSegment As String = ""
        Dim codedValue As String = ""
        Dim charCode As Integer = 0
        Dim pos As Integer = 0

        Try
            For pos = 1 To valueText.Length
                textSegment = Mid$(valueText, pos, 1)
                charCode = Asc(CChar(textSegment))
                codedValue = charCode.ToString
                ' These two lines together zero-pad codes to three digits: 7 becomes "007" and 65
                ' becomes "065".
                If codedValue.Length = 1 Then codedValue = "0" & codedValue
                If codedValue.Length = 2 Then codedValue = "0" & codedValue
                result &= codedValue
            Next

            result = StrReverse(result)

        Catch ex As Exception
            result = passedText
            gLogs.WriteErrorLog("ScrambleText:" & vbCrLf & ex.Message & vbCrLf & ex.ToString)
        End Try

        Return result

    End Function

    ''' <summary>
    ''' Reverses the text and reads three-digit codes back into characters. "890560" becomes
    ''' "065098", then 65 and 98, then "Ab". Text shorter than three characters returns "".
    ''' </summary>
    Private Shared Function UnscrambleText(ByVal valueText As String) As String

        Dim result As String = ""
        Dim passedText As String = valueText
        Dim textSegment As String = ""
        Dim codedValue As String = ""
        Dim charCode As Integer = 0
        Dim pos As Integer = 0

        Try
            If valueText.Length > 2 Then
                valueText = StrReverse(valueText)

                For pos = 1 To valueText.Length Step 2 + 1
                    textSegment = Mid$(valueText, pos, 3)
                    ' A segment containing anything but digits makes CInt throw, and the catch
                    ' then returns the original text.
                    charCode = CInt(textSegment)
                    ' Codes of 256 or more are skipped and produce no character in the result.
                    If charCode < 256 Then
                        codedValue = Chr(charCode)
                        result &= codedValue
                    End If
                Next
            End If

        Catch ex As Exception
            result = passedText
            gLogs.WriteErrorLog("UnscrambleText:" & vbCrLf & ex.Message & vbCrLf & ex.ToString)
        End Try

        Return result

    End Function

End Class
