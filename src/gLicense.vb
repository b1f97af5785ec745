Imports Microsoft.Win32

Friend NotInheritable Class gLicense

#Region " License Member Variables "

    ''' <summary>
    ''' Stored marker for a registered install. ValidateLicense compares the decrypted registry
    ''' value with it, and PromptUserToEnterProductKey writes it after a key is accepted.
    ''' </summary>
    Private Const _appRegistered As String = "{555601070321E3378V668942348751336}" 'License Key
    ''' <summary>
    ''' Stored marker for a revoked license. It is checked before any other case, so a matching
    ''' value always denies use and reports the license as expired.
    ''' </summary>
    Private Const _appCancelled As String = "{555601070321E3373V667346271751336}" 'License Key
    Private Shared _myName As String = "gAppLicense."

    ''' <summary>
    ''' Subkey under HKEY_CURRENT_USER where the license value is read and written. WriteRegistry
    ''' creates it on first use if it is missing.
    ''' </summary>
    Friend Shared _defaultPath As String = "Software\Sample Vendor\"

    ''' <summary>
    ''' Filled only when ValidateLicense runs with showMessages False, so the caller can show the
    ''' text itself.
    ''' </summary>
    Friend Shared LicenseResultsMessage As String = ""
    ''' <summary>
    ''' Reset to 0 on every ValidateLicense call and set only while a trial is still running.
    ''' </summary>
    Friend Shared TrialDaysRemaining As Integer = 0

    Private Shared _registrationChecked As Boolean = False
    Private Shared _registrationIsValid As Boolean = False
    ''' <summary>
    ''' When False, RegisterLicense skips the registry check and reports a full, unexpired version.
    ''' </summary>
    Friend Shared _licenseRequired As Boolean = True
    ''' <summary>
    ''' This field and _isExpiredVersion are passed ByRef into ValidateLicense by RegisterLicense.
    ''' That is how the read-only properties come to reflect the latest check.
    ''' </summary>
    Private Shared _isTrialVersion As Boolean = True
    Private Shared _isExpiredVersion As Boolean = False
    ''' <summary>
    ''' Trial length in days, used when the trial record is first created.
    ''' </summary>
    Private Shared _defaultLicenseDays As Integer = 30
    Private Shared _defaultProductMsg As String = ""

#End Region 'Member Variables

#Region " License Security Functions "

    ''' -----------------------------------------------------------------------------
    ''' <summary>
    ''' Reads the registry to determine if this is a valid version of JellyBeans.
    ''' </summary>
    ''' -----------------------------------------------------------------------------
    Friend Shared Function ValidateLicense(ByRef IsEvalVersion As Boolean, ByRef IsExpiredVersion As Boolean, _
                                           ByVal licenseName As String, ByVal numOfDays As Integer, ByVal productMsg As String, _
                                           Optional ByVal showMessages As Boolean = True) _
                                           As Boolean

        Dim isOK As Boolean = True
        Dim msg As String = ""
        ' The license name is encrypted to form the registry value name. The stored value is also
        ' read back through gPrefs.UnencryptText when it is not empty.
        Dim iLicenseName As String = gPrefs.EncryptText(licenseName)

        Dim saveValuesToRegistry As Boolean = False

        Dim retAppPath As String = ""      'Return value
        Dim appTitle As String = gApp.AppTitle 'Application Name

        'If Not currently registered or is an eval not expired, ask more questions... else just continue
        IsEvalVersion = False
        IsExpiredVersion = False
        TrialDaysRemaining = 0
        LicenseResultsMessage = ""
        Try

            retAppPath = ReadRegistry(gLicense._defaultPath, iLicenseName, "")
            ' ReadRegistry returns "" when the key or value is missing, so there is nothing to
            ' decrypt.
            If (retAppPath.Length > 0) Then
                retAppPath = gPrefs.UnencryptText(retAppPath)
            End If

            If retAppPath = _appCancelled Then
                'if license revoked, display message and deny user permission to use
                msg = "The license for " & appTitle & " has been cancelled... you do not have permission to use this application at this time."
                If (showMessages) Then
                    dlgMessage.ShowMessage(msg, "Access Denied", "")
                End If
                isOK = False
                IsExpiredVersion = True
                Exit Try

            ElseIf retAppPath.Length < 32 And retAppPath.Contains("|") Then
                'Eval period; CreateData|LastUsedDate|ExpiredDate
                'This is implemented as the record is not empty or doesn't contain an encrypted, random string
                Dim va() As String = retAppPath.Split(CChar("|"))
                ' A trial record needs at least three fields: create date, last used date and
                ' expiry date, each an OLE Automation day number.
                If (va.GetUpperBound(0) > 1) Then
                    ' Each field becomes a Double through implicit string conversion. A
                    ' non-numeric field throws, which lands in the Catch and returns False.
                    Dim createDate As Double = va(0)
                    Dim lastUsedDate As Double = va(1)
                    Dim expiredDate As Double = va(2)
                    ' Date.Today has no time part, so its OADate is a whole day number and
                    ' compares exactly with the stored dates.
                    Dim todayDate As Double = Date.Today.ToOADate
                    ' If today is earlier than the last recorded use, the clock was set back, so
                    ' the trial is treated as expired.
                    If todayDate >= lastUsedDate Then
                        ' On the expiry day itself the user is still in evaluation, but the
                        ' last-used date is not updated.
                        If (todayDate = expiredDate) Then
                            msg = "Today is the last evaluation day for " & appTitle & "."
                            IsEvalVersion = True
                        ElseIf (todayDate < expiredDate) Then
                            ' For example, with create 45000, expiry 45030 and today 45010, the
                            ' last-used field is rewritten to 45010 and 20 days remain. On the
                            ' creation day itself nothing is rewritten.
                            If todayDate <> createDate Then
                                retAppPath = CreateUpdateDateKey(retAppPath, numOfDays)
                                saveValuesToRegistry = True
                            End If
                            IsEvalVersion = True
                            Dim daysRemaining As Integer = CInt(expiredDate - todayDate)
                            TrialDaysRemaining = daysRemaining
                            msg = "You have " & daysRemaining.ToString & " days remaining for evaluating " & appTitle & ". " & productMsg & System.Environment.NewLine & _
                               "Or, if you've already purchased " & appTitle & ", you can enter the License Key displayed on your License Agreement."
                        Else
                            ' Today is past the expiry date.
                            IsExpiredVersion = True
                            msg = "This evaluation version of " & appTitle & " has expired."
                        End If
                    Else
                        msg = "The evaluation period for " & appTitle & " has been cancelled as it appears the system date has been changed."
                        IsExpiredVersion = True
                    End If
                End If
                va = Nothing
            ElseIf retAppPath = _appRegistered Then
                'Validated application key
                Exit Try
            Else
                ' An empty value means first run, so a new trial record is created starting today.
                If (retAppPath = "") Then
                    'New registration
                    retAppPath = CreateUpdateDateKey("", numOfDays)
                    saveValuesToRegistry = True
                    msg = "You have " & numOfDays.ToString & " days remaining for evaluating " & appTitle & ". " & productMsg & System.Environment.NewLine & _
                       "Or, if you've already purchased " & appTitle & ", you can enter the License Key displayed on your License Agreement."
                    TrialDaysRemaining = numOfDays
                    IsEvalVersion = True
                End If
            End If

            ' The new or updated trial record is persisted under the encrypted name. A failed
            ' write makes the call return False.
            If (saveValuesToRegistry = True) Then
                If (WriteRegistry(_defaultPath, iLicenseName, retAppPath) = False) Then
                    dlgMessage.ShowMessage("ValidateLicense: Unable to register licensing information. " & productMsg, "Error", "fMain")
                    isOK = False
                End If
            End If

            ' Any message set above (trial, last day, expired, clock change or cancelled) offers
            ' key entry when messages are shown. A successful registration clears both eval flags.
            If msg.Length > 0 And showMessages = True Then
                ' The plain license name is used to check the typed key, while the encrypted name
                ' is the registry value that receives the registered marker.
                If PromptUserToEnterProductKey(_defaultPath, licenseName, appTitle, _
                   msg & " Do you have a license key to enter at this time?", iLicenseName) = True Then
                    dlgMessage.ShowMessage("You have successfully registered this product!", "Registration Complete", "fMain")
                    IsEvalVersion = False
                    IsExpiredVersion = False
                End If
            End If

        Catch ex As Exception
            ' Any exception, including bad date fields, returns False and logs the encrypted name.
            isOK = False
            gLogs.WriteToLog(ex, showMessages, "ValidateLicense:" _
                       & vbCrLf & "(LIC: " & iLicenseName & ")")
        End Try

        If showMessages = False Then
            LicenseResultsMessage = msg
        End If

        Return isOK
    End Function

    ''' -----------------------------------------------------------------------------
    ''' <summary>
    ''' Adds days to a key that is in the form of CreateData|LastUsedDate|ExpiredDate as:
    ''' CreateData|LastUsedDate|ExpiredDate 
    ''' </summary>
    ''' -----------------------------------------------------------------------------
    Private Shared Function CreateUpdateDateKey(ByVal lastKey As String, ByVal numOfDays As Integer) As String
        'What this does is create a key of CreateData|LastUsedDate|ExpiredDate as:
        'CreateData|LastUsedDate|ExpiredDate 
        'If createData is not there, create it, else assume the date is already in 0 position
        Dim createDate As String = Date.Today.ToOADate.ToString
        ' Stays "" if an existing key has fewer than three fields.
        Dim result As String = ""
        Try
            ' For a new key with today as 45000 and 30 days, the result is "45000|45000|45030".
            If lastKey.Length = 0 Then
                Dim expiredDate As String = DateAdd(DateInterval.Day, numOfDays, Date.Today).ToOADate.ToString
                result = createDate & "|" & createDate & "|" & expiredDate
            Else
                Dim va() As String = lastKey.Split(CChar("|"))
                If (va.GetUpperBound(0) > 1) Then
                    ' Only the last-used field is replaced with today; the create and expiry dates
                    ' are kept.
                    va(1) = createDate
                    result = String.Join("|", va)
                End If
                va = Nothing
            End If
        Catch ex As Exception
            ' On failure the caller gets the old key back unchanged.
            result = lastKey
            gLogs.WriteToLog(ex, True, "")
        End Try
        Return result
    End Function

    ''' <summary>
    ''' Loops until the user enters a key that ValidateKeyCode accepts or leaves the input empty.
    ''' The accepted key is returned through licenseKey.
    ''' </summary>
    Private Shared Function AskUserForLicenseKey(ByRef licenseKey As String, ByVal licenseName As String) As Boolean
        Dim result As Boolean = True
        Dim tempValue As String = ""
        Dim msg As String = ""

        Try
            While True
                ' The previous entry is offered again so the user can correct a mistyped key.
                tempValue = dlgInput.ShowInputBox("Please enter the product registration key exactly as it's displayed on your license agreement.", _
                          "Enter Product Registration Key", tempValue, "", "")
                ' An empty entry is taken as cancel and ends the loop with False.
                If tempValue.Length <= 0 Then
                    result = False
                    Exit While
                End If
                'Product key validated here
                If ValidateKeyCode(tempValue, licenseName) = True Then
                    Exit While
                Else
                    dlgMessage.ShowMessage("This is an incorrect keycode; please enter the product registration key exactly as it's displayed on your license agreement.", "Incorrect Keycode", "fMain")
                End If

            End While
            ' The outcome is logged only when something was entered.
            If tempValue.Length > 0 Then
                If result = True Then
                    msg = "User Successfully Registered Product"
                    licenseKey = tempValue
                Else
                    msg = "User Failed Registering Product"
                End If
                gLogs.WriteToLog(Nothing, True, msg)
            End If
        Catch ex As Exception
            gLogs.WriteToLog(ex, True, "")
        End Try
        Return result

    End Function

    ''' <summary>
    ''' Asks a yes/no question, then collects a key. Only after a valid key does it write the
    ''' registered marker under regKey; the typed key itself is not stored.
    ''' </summary>
    Friend Shared Function PromptUserToEnterProductKey(ByVal registryPath As String, ByVal licenseName As String, ByVal appTitle As String, _
                                                       ByVal userPrompt As String, ByVal regKey As String) As Boolean
        Dim result As Boolean = False
        Dim licenseKey As String = ""

        Try
            If dlgQuestion.ShowQuestion(userPrompt, "Register " & appTitle & "?", "fMain") = True Then
                If AskUserForLicenseKey(licenseKey, licenseName) = True Then
                    ' The return value is the registry write's success.
                    result = WriteRegistry(registryPath, regKey, _appRegistered)
                End If
            End If

        Catch ex As Exception
            gLogs.WriteToLog(ex, True, "PromptUserToEnterProductKey:" _
                       & vbCrLf & "(APP: " & appTitle & ")")
            result = False
        End Try
        Return result

    End Function

    Friend Shared ReadOnly Property IsTrialVersion() As Boolean
        Get
            Return _isTrialVersion
        End Get
    End Property

    Friend Shared ReadOnly Property IsExpiredVersion() As Boolean
        Get
            Return _isExpiredVersion
        End Get
    End Property

    ''' <summary>
    ''' Entry point for the startup license check. Exceptions are logged without a message and
    ''' return False.
    ''' </summary>
    Friend Shared Function RegisterLicense() As Boolean
        Dim result As Boolean = False
        Try
            If _licenseRequired = True Then
                result = ValidateLicense(_isTrialVersion, _isExpiredVersion, gApp.AppLicenseKey, _defaultLicenseDays, _defaultProductMsg)
            Else
                result = True
                _isTrialVersion = False
                _isExpiredVersion = False
            End If
        Catch ex As Exception
            gLogs.WriteToLog(ex, False, "")
        End Try
        Return result
    End Function

    ''' <summary>
    ''' Builds a batch of key codes for one application name and copies them to the clipboard, one
    ''' "NAME&lt;tab&gt;code" line each.
    ''' </summary>
    Friend Shared Function GenerateKeyCodes(ByVal defAppName As String, Optional ByVal showSuccessMsg As Boolean = True) As Boolean
        Dim result As Boolean = True
        Dim amt As Integer = 0
        Dim appName As String = ""
        Dim uniqueID As String = ""
        Dim s As String = ""
        Dim itIsSaved As Boolean = False
        Dim kca() As String = Nothing
        Dim x As Integer = 0

        Try
            appName = dlgInput.ShowInputBox("Please enter the name of the application", "Enter Application Name", _
                                            "", defAppName, "")
            If (appName.Length > 0) Then
                ' The name is normalized the same way GenerateKeyCodeByName and ValidateKeyCode
                ' do, so codes match at validation time.
                appName = appName.Replace(" ", "")
                appName = appName.ToUpper
                While True
                    uniqueID = dlgInput.ShowInputBox("How many key codes do you want?", "Key Codes", "", "30", gData.FLDTYPE_INT)
                    If (uniqueID.Length > 0) Then

                        ' A non-numeric count shows an error and asks again. A numeric count,
                        ' valid or not, ends the loop after one pass.
                        If IsNumeric(uniqueID) Then
                            amt = Integer.Parse(uniqueID)
                            If (amt > 0) Then
                                ReDim kca(amt - 1)
                                For x = 0 To amt - 1
                                    uniqueID = GenerateKeyCodeByName(appName)
                                    If uniqueID.Length > 0 Then
                                        kca(x) = uniqueID
                                    Else

                                        ' GenerateKeyCodeByName returns "" when its self-check
                                        ' fails. Decrementing x makes the For loop retry the same
                                        ' slot.
                                        x = x - 1
                                    End If
                                Next x
                                For x = 0 To kca.GetUpperBound(0)
                                    kca(x) = appName & vbTab & kca(x)
                                Next x

                                ' Lines are joined with newlines so the clipboard text pastes as
                                ' two tab-separated columns.
                                uniqueID = String.Join(System.Environment.NewLine, kca)
                                My.Computer.Clipboard.SetText(uniqueID)
                                If showSuccessMsg = True Then
                                    dlgMessage.ShowMessage("The keycodes have been copied to the Windows Clipboard.", "FYI", "fMain")
                                End If

                            Else
                                dlgMessage.ShowMessage("GenerateKeyCodes: " & uniqueID & " is not a valid number.", "Error", "fMain")
                            End If
                            Exit While
                        Else
                            dlgMessage.ShowMessage("GenerateKeyCodes: " & uniqueID & " is not a valid number.", "Error", "fMain")
                        End If
                    Else
                        ' An empty count answer is taken as cancel.
                        Exit While
                    End If
                End While
            End If
        Catch ex As Exception
            gLogs.WriteToLog(ex, True, "GenerateKeyCodes:" _
                       & vbCrLf & "(APP: " & appName & ")")
            result = False
        Finally
            kca = Nothing
        End Try
        Return result
    End Function

    ''' <summary>
    ''' Replaces a product name inside markup with a generated key. For example,
    ''' "&lt;td&gt;basicApp&lt;/td&gt;" gives pre "&lt;td&gt;", name "basicApp", post "&lt;/td&gt;",
    ''' and the result is "&lt;td&gt;" plus the key plus "&lt;/td&gt;". Input without "basic"
    ''' returns "".
    ''' </summary>
    Friend Shared Function GenerateKeyCodeByNameFromHTML(ByVal appName As String) As String
        Dim result As String = ""
        Dim pre As String = ""
        Dim name As String = ""
        Dim post As String = ""
        Try
            If appName.Contains("basic") = True Then
                pre = appName.Substring(0, appName.IndexOf("basic"))

                name = appName.Replace(pre, "")
                ' The name runs from "basic" up to the next "<". If there is no "<", Substring
                ' throws and the result is "".
                name = name.Substring(0, name.IndexOf("<"))

                post = appName.Replace(pre & name, "")
                Dim tempName As String = GenerateKeyCodeByName(name)
                If tempName.Length > 0 Then
                    result = pre & tempName & post
                End If
            End If
        Catch ex As Exception
            gLogs.WriteToLog(ex, False, "")
        End Try
        Return result
    End Function

    ''' <summary>
    ''' Builds a 35-character code, dashed into groups, in which the decimal character code of each
    ''' letter of appName appears somewhere, as ValidateKeyCode later requires.
    ''' </summary>
    Friend Shared Function GenerateKeyCodeByName(ByVal appName As String) As String
        'This function uses an algorithm to generate a unique key based
        'on the product name.
        Dim result As String = ""
        Dim keyCodeArray() As String = Nothing
        Dim charValues() As String = Nothing
        Dim chars As String = ""
        Dim OK As Boolean = False
        Dim x As Integer = 0
        Dim y As Integer = 0

        ' There are 16 two-character slots, filled from the first 32 characters of a unique ID.
        ReDim keyCodeArray(15)
        ReDim charValues(15)

        Try
            appName = appName.ToUpper ' - remove issues due to case
            appName = appName.Replace("-", "") 'remove dashes from appName
            appName = appName.Replace(" ", "") 'remove spaces from appName

            ' The ID must be at least 32 characters long, or the Substring calls below throw and
            ' the result is "".
            result = gUtils.CreateUniqueID()

            Dim timeStr As String = Now.ToOADate.ToString
            ' The first fractional digit of the current time picks one of three scrambles: swap
            ' the two halves, move the last 12 characters to the front, or reverse the ID.
            timeStr = timeStr.Substring(timeStr.IndexOf(".") + 1, 1)
            Select Case True
                Case CInt(timeStr) < 5
                    result = result.Substring(16, 16) & result.Substring(0, 16)
                Case CInt(timeStr) > 8
                    result = result.Substring(20, 12) & result.Substring(0, 20)
                Case Else

                    result = StrReverse(result)
            End Select

            For x = 0 To keyCodeArray.GetUpperBound(0)
                ' Each slot takes the next two characters, so all 16 slots use up 32 characters.
                keyCodeArray(x) = Left(result, 2)
                result = Right(result, Len(result) - 2)
                charValues(x) = ""
            Next x

            'Now, insert the keyCode into code array using a conversion of name to code
            For x = 1 To appName.Length
                chars = Mid(appName, x, 1)
                ' Each letter becomes its character code as text, for example "A" becomes "65".
                chars = Asc(chars)
                OK = False
                For y = 0 To keyCodeArray.GetUpperBound(0)
                    ' If a slot already holds that code, the slot is marked as used as it is.
                    If keyCodeArray(y) = chars Then
                        OK = True
                        charValues(y) = chars
                        Exit For
                    End If
                Next y
                If OK = False Then
                    'Find next empty spot
                    For y = 0 To keyCodeArray.GetUpperBound(0)
                        ' Otherwise the code takes the first slot whose text isn't numeric and
                        ' isn't used yet.
                        If IsNumeric(keyCodeArray(y)) = False Then
                            If charValues(y) = "" Then
                                keyCodeArray(y) = chars
                                charValues(y) = chars
                                OK = True
                                Exit For
                            End If
                        End If
                    Next y
                End If

                ' If no slot is free, the arrays grow by one to hold the code.
                If OK = False Then
                    y = keyCodeArray.Length
                    ReDim Preserve keyCodeArray(y)
                    ReDim Preserve charValues(y)
                    keyCodeArray(y) = chars
                    charValues(y) = chars
                End If
            Next x

            OK = False
            'Next, alternate inserting random numbers in place of keyCodes that have not been used
            For y = 0 To charValues.GetUpperBound(0)
                If charValues(y) = "" Then
                    timeStr = Now.ToOADate.ToString.Replace(".", "")
                    If OK Then
                        charValues(y) = timeStr.Substring(timeStr.Length - 3, 2)
                    Else
                        charValues(y) = timeStr.Substring(timeStr.Length - 4, 2)
                    End If
                    OK = Not OK
                End If
            Next y

            'Next, assemble the characters in the array back into a string for display
            result = ""
            ' Slots are joined in reverse order, and a value already contained in the text is
            ' skipped. A dash goes in at lengths 8, 17, 26 and 35.
            For y = charValues.GetUpperBound(0) To 0 Step -1
                If charValues(y).Length > 0 Then
                    If result.Contains(charValues(y)) = False Then
                        Select Case result.Length
                            Case 8, 17, 26, 35
                                result = result & "-" & charValues(y)
                            Case Else
                                result = result & charValues(y)
                        End Select
                    End If
                End If
            Next y

            ' Short results are padded with single time digits up to 35 characters, with a dash
            ' inserted at 26. Longer results are left as they are.
            If result.Length < 35 Then
                While result.Length <> 35
                    Dim padChar As String = ""
                    If OK Then
                        padChar = timeStr.Substring(timeStr.Length - 3, 1)
                    Else
                        padChar = timeStr.Substring(timeStr.Length - 4, 1)
                    End If
                    OK = Not OK

                    Select Case result.Length
                        Case 26
                            result = result & "-" & padChar
                        Case Else
                            result = result & padChar
                    End Select
                End While
            End If

            'Finally, verify that all of the characters in appName are represented in Result
            If ValidateKeyCode(result, appName) = False Then
                result = ""
            End If
        Catch ex As Exception
            result = ""
            gLogs.WriteToLog(ex, True, "GenerateKeyCodeByName:" _
                       & vbCrLf & "(APP: " & appName & ")")
        Finally
            keyCodeArray = Nothing
            charValues = Nothing
        End Try
        Return result
    End Function

    ''' <summary>
    ''' Dashes and case are ignored. Every character of appName must appear in the key as its
    ''' decimal character code. For example, "AB" requires both "65" and "66" somewhere in the key,
    ''' and an empty name always passes.
    ''' </summary>
    Friend Shared Function ValidateKeyCode(ByVal keyCode As String, ByVal appName As String) As Boolean
        Dim result As Boolean = True
        Dim chars As String = ""
        Dim x As Integer = 0

        Try
            keyCode = keyCode.Replace("-", "") 'remove dashes from keyCode
            appName = appName.ToUpper() 'remove match errors due to case
            appName = appName.Replace("-", "") 'remove dashes from appName
            appName = appName.Replace(" ", "") 'remove spaces from appName
            keyCode = keyCode.ToUpper() 'remove match errors due to case

            For x = 1 To appName.Length
                chars = Mid(appName, x, 1)
                chars = Asc(chars)
                If InStr(keyCode, chars) = 0 Then
                    result = False
                    Exit For
                End If
            Next x
        Catch ex As Exception
            gLogs.WriteToLog(ex, False, "")
        End Try
        Return result
    End Function

#End Region 'License Security Functions

#Region " Registry Functions "

    ''' <summary>
    ''' Every registry function here works under the current user's hive.
    ''' </summary>
    Private Shared ReadOnly Property HKeyCurrentUser() As RegistryKey
        Get
            Return Registry.CurrentUser
        End Get
    End Property

    Private Shared ReadOnly Property HKeyLocalMachine() As RegistryKey
        Get
            Return Registry.LocalMachine
        End Get
    End Property

    Private Shared ReadOnly Property HKeyClassesRoot() As RegistryKey
        Get
            Return Registry.ClassesRoot
        End Get
    End Property

    ''' <summary>
    ''' Writes a value to a key
    ''' </summary>
    Friend Shared Function WriteRegistry(ByVal registryPath As String, ByVal keyValue As String, ByVal regValue As String) As Boolean
        Dim result As Boolean = False
        Try
            ' The key is opened writable and created if missing, and the value is stored as a
            ' string.
            Dim registryKey As Microsoft.Win32.RegistryKey = HKeyCurrentUser.OpenSubKey(registryPath, True)
            If registryKey Is Nothing Then registryKey = HKeyCurrentUser.CreateSubKey(registryPath)
            registryKey.SetValue(keyValue, regValue)
            result = True
        Catch ex As Exception
            gLogs.WriteToLog(ex, True, "WriteRegistry:" _
                       & vbCrLf & "(KEY: " & keyValue _
                       & "; VAL: " & regValue & ")")
            result = False
        End Try
        Return result
    End Function

    ''' <summary>
    ''' Returns a value for a key if it exists
    ''' </summary>
    Friend Shared Function ReadRegistry(ByVal registryPath As String, ByVal keyValue As String, _
                                        Optional ByVal defaultValue As String = "") As String
        ' A missing key or value yields "". defaultValue is returned only when an exception
        ' occurs.
        Dim result As String = ""
        Dim objKey As Object = Nothing
        Try
            Dim registryKey As RegistryKey = HKeyCurrentUser.OpenSubKey(registryPath, True)
            If Not registryKey Is Nothing Then
                objKey = registryKey.GetValue(keyValue)
                If Not objKey Is Nothing Then
                    result = objKey.ToString()
                End If
            End If
        Catch ex As Exception
            gLogs.WriteToLog(ex, True, "ReadRegistry:" _
                       & vbCrLf & "(KEY: " & keyValue _
                       & "; VAL: " & defaultValue & ")")
            result = defaultValue
        End Try
        Return result

    End Function

    ''' <summary>
    ''' Deletes a registry entry
    ''' </summary>
    Friend Shared Function DeleteRegistrySection(ByVal registryPath As String) As Boolean
        Dim result As Boolean = True
        Try
            ' Removes the whole subtree. Any failure, including a missing key, returns False.
            HKeyCurrentUser.DeleteSubKeyTree(registryPath)
        Catch ex As Exception
            result = False
        End Try
        Return result
    End Function

#End Region 'Registry Functions

End Class
