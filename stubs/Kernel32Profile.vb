' Stand-in for the two kernel32 profile functions the preferences code calls
' (GetPrivateProfileString, WritePrivateProfileString). Mono cannot load kernel32, so these read and
' write the .ini file in managed code: [Section] lines, then key=value lines.
Imports System.IO

Friend Module Kernel32Profile

    Private Function ReadLines(ByVal fileName As String) As List(Of String)
        If File.Exists(fileName) Then Return New List(Of String)(File.ReadAllLines(fileName))
        Return New List(Of String)
    End Function

    ''' <summary>
    ''' Finds the section's header line and the line after its last entry. Returns -1 for the
    ''' header when the section is missing.
    ''' </summary>
    Private Function FindSection(ByVal lines As List(Of String), ByVal section As String, ByRef sectionEnd As Integer) As Integer
        Dim header As Integer = -1
        For i As Integer = 0 To lines.Count - 1
            Dim line As String = lines(i).Trim
            If line.StartsWith("[") And line.EndsWith("]") Then
                If header >= 0 Then
                    sectionEnd = i
                    Return header
                End If
                If String.Equals(line.Substring(1, line.Length - 2).Trim, section, StringComparison.OrdinalIgnoreCase) Then header = i
            End If
        Next
        sectionEnd = lines.Count
        Return header
    End Function

    Private Function FindKey(ByVal lines As List(Of String), ByVal header As Integer, ByVal sectionEnd As Integer, ByVal key As String) As Integer
        For i As Integer = header + 1 To sectionEnd - 1
            Dim pos As Integer = lines(i).IndexOf("="c)
            If pos > 0 AndAlso String.Equals(lines(i).Substring(0, pos).Trim, key, StringComparison.OrdinalIgnoreCase) Then Return i
        Next
        Return -1
    End Function

    ''' <summary>
    ''' Puts the key's value (or the default) in lpReturnedString, cut to nSize - 1 characters, and
    ''' returns the count of characters put there.
    ''' </summary>
    Friend Function GetPrivateProfileString(ByVal lpApplicationName As String, ByVal lpKeyName As String, ByVal lpDefault As String,
                                            ByRef lpReturnedString As String, ByVal nSize As Integer, ByVal lpFileName As String) As Integer
        Dim value As String = If(lpDefault, "")
        Dim lines As List(Of String) = ReadLines(lpFileName)
        Dim sectionEnd As Integer
        Dim header As Integer = FindSection(lines, lpApplicationName, sectionEnd)
        If header >= 0 Then
            Dim keyLine As Integer = FindKey(lines, header, sectionEnd, lpKeyName)
            If keyLine >= 0 Then value = lines(keyLine).Substring(lines(keyLine).IndexOf("="c) + 1).Trim
        End If
        If value.Length > nSize - 1 Then value = value.Substring(0, Math.Max(nSize - 1, 0))
        lpReturnedString = value
        Return value.Length
    End Function

    ''' <summary>
    ''' Writes key=value into the section, creating both as needed. A Nothing key removes the
    ''' section, a Nothing value removes the key. Returns 0 on failure.
    ''' </summary>
    Friend Function WritePrivateProfileString(ByVal lpApplicationName As String, ByVal lpKeyName As String, ByVal lpString As String, ByVal lpFileName As String) As Integer
        Try
            Dim lines As List(Of String) = ReadLines(lpFileName)
            Dim sectionEnd As Integer
            Dim header As Integer = FindSection(lines, lpApplicationName, sectionEnd)
            If lpKeyName Is Nothing Then
                If header >= 0 Then lines.RemoveRange(header, sectionEnd - header)
            Else
                If header < 0 And lpString IsNot Nothing Then
                    lines.Add("[" & lpApplicationName & "]")
                    header = lines.Count - 1
                    sectionEnd = lines.Count
                End If
                If header >= 0 Then
                    Dim keyLine As Integer = FindKey(lines, header, sectionEnd, lpKeyName)
                    If lpString Is Nothing Then
                        If keyLine >= 0 Then lines.RemoveAt(keyLine)
                    ElseIf keyLine >= 0 Then
                        lines(keyLine) = lpKeyName & "=" & lpString
                    Else
                        lines.Insert(sectionEnd, lpKeyName & "=" & lpString)
                    End If
                End If
            End If
            File.WriteAllLines(lpFileName, lines)
            Return 1
        Catch ex As Exception
            Return 0
        End Try
    End Function

End Module
