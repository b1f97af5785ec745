Option Explicit On
Option Strict On
Option Infer Off
Imports System.IO

''' <summary>All methods needed to deal with error log file.</summary>
Friend NotInheritable Class gLogs
  ''' <summary>
  ''' Size limit for archiving, 1024 * 1024 * 10 = 10,485,760 bytes. A log only gets archived once
  ''' it is strictly larger than this.
  ''' </summary>
  Private Const MAX_LOG_SIZE As Integer = 1024 * 1024 * 10        '10 megabytes
    Private Shared _logFilePath As String = ""
    Private Shared _nLine As String = Environment.NewLine
    Private Shared _break As String = StrDup(50, "-"c)
    Private Shared _appNamespace As String = ""

  ''' <summary>Create new error log file if it doesn't exist.</summary>
  Friend Shared Sub InitializeLogFile()
    Try
      'Only build the log file path if it is not already set.
      If _logFilePath.Length = 0 Then
        ' This line only runs when LogFilePath was not set earlier (InitializePrefsFile sets it).
        ' The log then goes in the prefs file's folder and is named after the Windows user.
        Dim sFolder As String = Path.GetDirectoryName(gPrefs.PrefsFilePath) & "\"
        _logFilePath = sFolder & Environment.UserName & ".txt"
      End If
      If Not File.Exists(_logFilePath) Then
        ' File.AppendAllText creates the file, so this first entry is what brings the log into
        ' existence.
        WriteErrorLog("Log File Created")
      Else
        Dim logInfo As New FileInfo(_logFilePath)
        If logInfo.Length > MAX_LOG_SIZE Then
          ' An empty archive name skips archiving, and the oversized log keeps growing.
          Dim sArchive As String = gUtils.FileNameArchive(_logFilePath)
          If sArchive.Length > 0 Then
                        ' The copy is made before the delete, so if the copy throws, the current
                        ' log is kept.
                        File.Copy(_logFilePath, sArchive)
                        File.Delete(_logFilePath)
                        WriteErrorLog("Log File Created")
                    End If
        End If
      End If
    Catch ex As Exception
      ' Failures are written into the same log and also shown to the user.
      WriteToLog(ex, True)
    End Try
  End Sub

  Friend Shared Property LogFilePath() As String
        Get
            Return _logFilePath
        End Get
        Set
            _logFilePath = Value
        End Set
    End Property

  ''' <summary>Write complete error details to log file.</summary>
  ''' <param name="ex">The error exception.</param>
  ''' <param name="showErrorMessage">True = display error message to user.</param>
  ''' <param name="additionalInfo">Add any extra information.</param>
    Friend Shared Sub WriteToLog(ByRef ex As Exception, Optional ByVal showErrorMessage As Boolean = False, Optional ByVal additionalInfo As String = "")
        ' Logging must never throw back into the caller, so any failing statement is skipped.
        On Error Resume Next
        Dim errMessage As String = ""
        Dim errSource As String = ""

        If ex IsNot Nothing Then
            errMessage = ex.Message
            ' A database truncation error is replaced by a plain message for the user. The source,
            ' code location and additionalInfo are not added in that case.
            If errMessage.ToLower.Contains("string or binary data would be truncated") Then
                errMessage = "You are attempting to save this record where the text in one or more fields is too long." & vbCrLf & vbCrLf & "Please review your entries and adjust the text as needed."
            Else
                errSource = ErrorCallingFunction(ex)
                If errSource.Length > 0 Then
                    errMessage &= vbCrLf & vbCrLf & "Code Source: " & errSource
                End If
                If additionalInfo.Length > 0 Then
                    errMessage &= vbCrLf & "NOTE: " & additionalInfo
                End If
                ' Resulting shape is "Source: Message", a blank line, "Code Source: X [Ln: n]",
                ' then "NOTE: info".
                errMessage = ex.Source & ": " & errMessage
            End If
        Else
            If additionalInfo.Length > 0 Then
                errMessage = additionalInfo
            End If
            ' With no exception the dialog is always shown. If additionalInfo is also empty,
            ' nothing is written or shown.
            showErrorMessage = True
        End If

        If errMessage.Length > 0 Then WriteErrorLog(errMessage, , showErrorMessage)

    End Sub

  ''' <summary>Value used in the log file to indicate the function the error
  ''' occurred in.</summary>
  ''' <param name="errObj">The error object.</param>
  ''' <returns>Function name.</returns>
  Private Shared Function ErrorCallingFunction(ByRef errObj As Exception) As String
    ' A failing step, such as a trace that is Nothing or an index past the end, is skipped and
    ' leaves whatever name was found so far.
    On Error Resume Next

    Dim functionName As String = ""
    Dim words() As String = Nothing

    If Not errObj Is Nothing Then
      words = errObj.StackTrace.ToString.Split(" "c)
      If Not words Is Nothing Then
        Dim nPos As Integer = 0
        ' This scans backwards, so the last "at" in the trace wins. That is the outermost frame
        ' the trace reaches, meaning the method where the exception was caught.
        For nPos = (words.Length - 1) To 0 Step -1
          If words(nPos).ToLower = "at" Then
            functionName = words(nPos + 1)
            If functionName.Contains("(") Then
              functionName = functionName.Substring(0, functionName.IndexOf("("))
            End If
            If functionName.StartsWith(_appNamespace) Then
              functionName = functionName.Replace(_appNamespace, "")
            End If
            Exit For
          End If
        Next

        nPos = words.GetUpperBound(0) - 1
        If words(nPos).EndsWith(":line") And IsNumeric(words(nPos + 1)) Then
          functionName &= " [Ln: " & words(nPos + 1) & "]"
        End If
      End If
    End If
        words = Nothing

        Return functionName
    End Function

  ''' <summary>Append the log file with the given information.</summary>
  ''' <param name="userMessage">Message to log for user.</param>
  ''' <param name="techMessage">More technical description of the error.</param>
  ''' <param name="showErrorMessage">True = display error message to user.</param>
    Friend Shared Sub WriteErrorLog(ByVal userMessage As String, Optional ByVal techMessage As String = "", _
                                    Optional ByVal showErrorMessage As Boolean = False)
        On Error Resume Next

        Dim sFileName As String = LogFilePath
        Dim sDateAndTime As String = Date.Now.ToShortDateString & " " & Date.Now.ToShortTimeString

    Dim sMessage As String = userMessage
    If techMessage.Length > 0 Then sMessage &= vbCrLf & techMessage

        ' Each entry is "date time message", then a line of 50 dashes as a separator.
        File.AppendAllText(_logFilePath, sDateAndTime & " " & sMessage & _nLine & _break & _nLine)

        ' Under a debugger every logged message is shown, whatever the caller asked for. The
        ' dialog shows userMessage only, never techMessage.
        If Debugger.IsAttached Then showErrorMessage = True
        If showErrorMessage Then
            dlgMessage.ShowMessage(userMessage, "More Information", "fMain")
        End If

    End Sub

  ''' <summary>Opens the error log in the default Text Editor.</summary>
  Friend Shared Sub LogFileView()
    Dim sFileName As String = LogFilePath
    Dim prs As New Process

    Try
      If File.Exists(_logFilePath) Then
        prs.StartInfo.FileName = sFileName
        ' Shell execute opens the .txt with whatever program Windows associates with it.
        prs.StartInfo.UseShellExecute = True
        prs.StartInfo.WindowStyle = ProcessWindowStyle.Normal
        prs.Start()
      End If
    Catch ex As Exception
      WriteToLog(ex, True)
    Finally
      prs.Dispose()
    End Try
  End Sub
End Class
