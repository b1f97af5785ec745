Option Explicit On 

Imports System.Runtime.InteropServices

Friend NotInheritable Class gIniFiles

    Private Shared _prefsFilePath As String = ""

    Friend Shared Property PrefsFilePath As String
        Get
            Return _prefsFilePath
        End Get
        Set(value As String)
            _prefsFilePath = value
            ' An empty path just clears the setting without touching the disk. A null value throws
            ' here. A non-empty path gets its folder created if it is missing.
            If _prefsFilePath.Length > 0 Then
                Dim prefsDirectory As String = System.IO.Path.GetDirectoryName(_prefsFilePath)
                If Not prefsDirectory.EndsWith("\") Then prefsDirectory += "\"
                If Not System.IO.Directory.Exists(prefsDirectory) Then System.IO.Directory.CreateDirectory(prefsDirectory)
            End If
        End Set
    End Property

    Friend Shared Sub ClearPrefsFilePath()
        On Error Resume Next
        _prefsFilePath = ""
    End Sub

#Region "INI Class Code Settings"

    ''' <summary>
    ''' Read buffer size. Longer values come back truncated.
    ''' </summary>
    Private Const MAX_NSIZE As Integer = 32767
    Private Const EQDELIM As String = "="

#End Region

#Region "External Functions"

    Friend Declare Ansi Function WritePrivateProfileSection Lib "kernel32" _
    Alias "WritePrivateProfileSectionA" (ByVal lpAppName As String, _
        ByVal lpString As String, ByVal lpFileName As String) As Integer

    Friend Declare Ansi Function GetPrivateProfileSection Lib "kernel32" _
    Alias "GetPrivateProfileSectionA" (ByVal lpAppName As String, _
        ByVal lpReturnedString As String, ByVal nSize As Integer, _
        ByVal lpFileName As String) As Integer

#End Region

#Region "Read Config File Settings"

    ''' <summary>
    ''' Returns an empty string when no prefs path is set, the same result as a missing key.
    ''' </summary>
    Friend Shared Function ReadSetting(section As String, keyValue As String) As String
        Dim value As String = ""

        If _prefsFilePath.Length > 0 Then
            'Read value from User's AppData
            value = ReadConfigFile(_prefsFilePath, section, keyValue)
        End If

        Return value
    End Function

    ''' <summary>
    ''' Reads a setting value from an INI configuration file.
    ''' </summary>
    ''' <param name="configFilePath">The path to the configuration file.</param>
    ''' <param name="section">The name of the section to be read from the config file.</param>
    ''' <param name="keyValue">The name of the setting to be read.</param>
    ''' <returns>The retrieved setting as a string.</returns>
    Private Shared Function ReadConfigFile(ByVal configFilePath As String, ByVal section As String,
        ByVal keyValue As String) As String
        ' GetPrivateProfileString fills this variable. Its length of spaces sets the room it has,
        ' up to MAX_NSIZE characters.
        Dim tmpValue As String = Space(MAX_NSIZE)
        Try
            '-----------------------------------------------------
            ' Read value from the config file
            '-----------------------------------------------------
            Dim cbValue As Integer
            ' The result counts the characters copied, without the terminating null. A missing key
            ' yields the empty default and 0.
            cbValue = GetPrivateProfileString(section, keyValue, "", tmpValue, _
                                              tmpValue.Length, configFilePath)
            ' This drops the unused padding. For example, a stored value "blue" returns 4, leaving
            ' "blue".
            tmpValue = tmpValue.Substring(0, cbValue)

        Catch ex As Exception
            ' Read errors are shown in a dialog, not logged, and an empty string is returned.
            ShowErrorMessage(ex.Message & Environment.NewLine & ex.ToString)
            tmpValue = ""
        End Try
        Return tmpValue
    End Function

#End Region

#Region "Save Config File Settings"

    ''' <summary>
    ''' Returns False without writing when no prefs path is set.
    ''' </summary>
    Friend Shared Function SaveSetting(section As String, keyValue As String, valueToSave As String) As Boolean
        Dim result As Boolean = False

        If _prefsFilePath.Length > 0 Then
            'Write to User's AppData
            result = WriteConfigFile(_prefsFilePath, section, keyValue, valueToSave)
        End If

        Return result
    End Function

    ''' <summary>
    ''' Saves a setting value into an INI configuration file.
    ''' </summary>
    ''' <param name="configFilePath">The path to the configuration file.</param>
    ''' <param name="section">The name of the section to store the setting. If doesn't exist, will be created</param>
    ''' <param name="keyValue">The name of the key to store. If doesn't exist, will be created</param>
    ''' <param name="valueToSave">The value to save.</param>
    ''' <returns>Boolean</returns>
    Private Shared Function WriteConfigFile(ByVal configFilePath As String,
                                            ByVal section As String,
                                            ByVal keyValue As String,
                                            ByVal valueToSave As String) As Boolean
        Dim result As Boolean = True

        Try
            '-----------------------------------------------------
            ' Write the value to the config file
            '-----------------------------------------------------
            Dim lResult As Integer
            ' The API creates the section and key as needed. A null key removes the whole section,
            ' a null value removes the key, and 0 means failure.
            lResult = WritePrivateProfileString(section, keyValue, _
                                                valueToSave, configFilePath)
            If lResult = 0 Then
                ShowErrorMessage("An error occurred trying to write to the " & _
                                 "configuration file called '" & configFilePath & "'.")
                result = False
            End If

        Catch ex As Exception
            ShowErrorMessage(ex.Message & Environment.NewLine & ex.ToString)
            result = False
        End Try

        Return result
    End Function

#End Region

#Region "Helper Functions"

    Private Shared Sub ShowErrorMessage(ByVal strMessage As String)
        dlgMessage.ShowMessage(strMessage, "Error", "")
    End Sub

#End Region

End Class
