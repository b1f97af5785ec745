Imports System.IO

Friend NotInheritable Class gPDFUtils

    ''' <summary>
    ''' Combines two or more PDF Files into one
    ''' </summary>
    ''' <param name="fileList">Array containing paths of files to be combined (in order)</param>
    ''' <param name="outputFile">Output File</param>
    ''' <returns>True or false based on success</returns>
    Friend Shared Function CombineFiles(ByVal fileList As ArrayList, ByVal outputFile As String) As Boolean
        Dim result As Boolean = False
        Dim x As Stream = Nothing
        Try
            ' Removing an old output first means the final File.Exists check reflects this run.
            If File.Exists(outputFile) Then
                File.Delete(outputFile)
            End If
            x = New FileStream(outputFile, FileMode.Create, FileAccess.Write)
            Dim t As New PdfSplitterMerger(x)
            For Each s As String In fileList
                ' Paths without a ".pdf" extension are skipped silently.
                If s.ToLower.EndsWith(".pdf") Then
                    Dim pPart As New ProjectPart
                    ' Load fills MaxPage. pagesEx is left empty, so every page of each file is
                    ' added.
                    pPart.Load(s)
                    t.Add(System.IO.File.OpenRead(pPart.pathEx), pPart.Pages)
                End If
            Next
            t.Finish()
            result = File.Exists(outputFile)

        Catch ex As Exception
            result = False
            gLogs.WriteErrorLog("CombineFiles: " & vbNewLine & ex.Message, ex.ToString, True)
        Finally
            ' The output stream is closed on both success and failure.
            If x IsNot Nothing Then x.Close()
        End Try
        Return result
    End Function

End Class

#Region "ProjectPart"

''' <summary>
''' Describes one source PDF: its path, page count and an optional page selection.
''' </summary>
Friend Class ProjectPart

    Friend MaxPage As Integer = 0
    Friend pathEx As String = ""

    ''' <summary>
    ''' A one-based page list such as "1-3, 5; 9-7"; commas, spaces and semicolons all separate
    ''' entries.
    ''' </summary>
    Friend pagesEx As String = ""

    ''' <summary>
    ''' Converts the selection to zero-based indexes. "1-3,5" gives 0,1,2,4 and "9-7" gives 8,7,6.
    ''' An empty selection gives every page from 0 to MaxPage-1.
    ''' </summary>
    Friend ReadOnly Property Pages() As Integer()
        Get
            Dim pagesArr As New ArrayList
            If pagesEx Is Nothing OrElse pagesEx.Length = 0 Then
                For i As Integer = 0 To MaxPage - 1
                    pagesArr.Add(i)
                Next
            Else
                Dim strArr As String() = pagesEx.Split(New Char() {","c, " "c, ";"c}, StringSplitOptions.RemoveEmptyEntries)
                For Each s As String In strArr
                    If System.Text.RegularExpressions.Regex.IsMatch(s, "\d+-\d+") Then
                        Dim left As Integer = Integer.Parse(s.Split("-"c)(0))
                        Dim right As Integer = Integer.Parse(s.Split("-"c)(1))
                        If left > right Then
                            While left >= right
                                pagesArr.Add(left - 1)
                                left -= 1
                            End While
                        Else
                            While left <= right
                                pagesArr.Add(left - 1)
                                left += 1
                            End While
                        End If
                    Else
                        ' A non-numeric entry makes Integer.Parse throw out of the property.
                        pagesArr.Add(Integer.Parse(s) - 1)
                    End If

                Next
                strArr = Nothing
            End If

            ' ToArray with an Integer element type produces a real Integer() array, so the TryCast
            ' succeeds.
            Return TryCast(pagesArr.ToArray(GetType(Integer)), Integer())
        End Get
    End Property

    Friend Sub New()
    End Sub

    Friend Sub Load(ByVal path As String)
        Try
            ' The path is set before reading, so it is kept even if loading fails. In that case
            ' MaxPage stays 0 and an empty selection yields no pages.
            pathEx = path
            Using fs As Stream = File.OpenRead(path)
                Dim f As New PdfFile(fs)
                f.Load()
                MaxPage = f.PageCount
            End Using
        Catch ex As Exception
            gLogs.WriteToLog(ex, True, "")
        End Try
    End Sub

End Class

#End Region
