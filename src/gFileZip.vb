' Wraps System.IO.Compression's ZipFile in helpers that zip a single file or a folder and unzip an
' archive to a single file or a folder. Each shows a wait cursor while it runs and restores the
' default cursor in Finally. Exceptions are caught, logged through gLogs.WriteToLog and reported
' as a False result instead of being thrown. The single-file operations work through a temporary
' directory: CompressFile copies the file into one and zips that directory, while UncompressFile
' extracts into one through UncompressFolder and copies its first file out.
Imports System.IO
Imports System.IO.Compression

Friend NotInheritable Class gFileZip

    Friend Shared Function CompressFile(filePath As String, targetFilePath As String) As Boolean
        Dim tempDirectory As String = gUtils.GetTempDirectory()
        Dim tempDirName As String = gUtils.CreateUniqueID()
        Dim isOK = True
        Dim tempCreated = False

        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor
        System.Windows.Forms.Cursor.Show()

        Try
            ' When source and target differ only in letter case or not at all, nothing is done and
            ' the result stays True.
            If filePath.ToLower() <> targetFilePath.ToLower() Then
                ' CreateFromDirectory and File.Copy both throw if the target already exists, so it
                ' is deleted first, with a pause after each attempt; a delete that throws goes
                ' straight to Catch.
                Do While System.IO.File.Exists(targetFilePath) = True
                    System.IO.File.Delete(targetFilePath)
                    gUtils.WaitASec(2)
                Loop

                ' The staging folder is named from the first 10 characters of the unique ID, so
                ' that ID must be at least 10 characters long. tempCreated is set before the
                ' folder is made so that Finally removes it even if a later step fails.
                tempDirectory += tempDirName.Substring(0, 10) & "\"
                tempCreated = True
                If Not Directory.Exists(tempDirectory) Then Directory.CreateDirectory(tempDirectory)
                If Directory.Exists(tempDirectory) Then
                    Dim fileName As String = System.IO.Path.GetFileName(filePath)
                    System.IO.File.Copy(filePath, tempDirectory & fileName)
                End If

                ' An input that already ends in .zip is copied as-is instead of being zipped
                ' again; the staged copy goes unused but is still deleted.
                If filePath.ToLower().EndsWith(".zip") Then
                    System.IO.File.Copy(filePath, targetFilePath)
                Else
                    ' The archive holds only the staged file, so its single entry is the bare file
                    ' name with no folder path.
                    ZipFile.CreateFromDirectory(tempDirectory, targetFilePath)
                End If

                If Not System.IO.File.Exists(targetFilePath) Then
                    isOK = False
                End If
            End If
        Catch ex As Exception
            isOK = False
            gLogs.WriteToLog(ex, True, "CompressFile:" & vbCrLf & "FILE: " & filePath & vbCrLf & "TARGET: " & targetFilePath & vbCrLf & ex.Message & vbCrLf & ex.ToString())
        Finally
            If tempCreated Then DeleteTempFolder(tempDirectory)
            System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
        End Try

        Return isOK
    End Function

    Friend Shared Function UncompressFile(sourceZipFile As String, targetFilePath As String) As Boolean
        Dim isOK = True
        Dim tempFolderPath As String = gUtils.CreateTempDirectoryFolder()
        Dim targetDirectory As String = Path.GetDirectoryName(targetFilePath) & "\"

        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor
        System.Windows.Forms.Cursor.Show()

        Try
            ' A target ending in a backslash is treated as a folder: nothing happens and True is
            ' returned.
            If Not targetFilePath.EndsWith("\") Then
                If System.IO.File.Exists(targetFilePath) Then System.IO.File.Delete(targetFilePath)
                UncompressFolder(sourceZipFile, tempFolderPath)

                If Directory.Exists(tempFolderPath) Then
                    ' Only the first top-level file found by GetFiles is copied; other files and
                    ' subfolders are ignored. An empty archive leaves no target, which gives False
                    ' below.
                    Dim filesList() As String = Directory.GetFiles(tempFolderPath)
                    If filesList IsNot Nothing Then
                        If filesList.Length > 0 Then File.Copy(filesList(0), targetFilePath)
                        filesList = Nothing
                    End If
                End If

                If Not System.IO.File.Exists(targetFilePath) Then
                    isOK = False
                End If
            End If
        Catch ex As Exception
            isOK = False
            gLogs.WriteToLog(ex, True, "UncompressFile:" & vbCrLf & "ZIPFILE: " & sourceZipFile & vbCrLf & "TARGET: " & targetFilePath & vbCrLf & ex.Message & vbCrLf & ex.ToString())
        Finally
            DeleteTempFolder(tempFolderPath)
            System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
        End Try

        Return isOK
    End Function

    Friend Shared Function CompressFolder(sourceFolder As String, zipFileName As String) As Boolean
        Dim isOK = True

        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor
        System.Windows.Forms.Cursor.Show()

        Try
            ' This is the same delete-and-wait loop as in CompressFile, because
            ' CreateFromDirectory will not overwrite an existing archive.
            Do While System.IO.File.Exists(zipFileName) = True
                System.IO.File.Delete(zipFileName)
                gUtils.WaitASec(2)
            Loop

            ' A missing source folder writes nothing, and the check below then returns False
            ' instead of raising an error.
            If System.IO.Directory.Exists(sourceFolder) Then System.IO.Compression.ZipFile.CreateFromDirectory(sourceFolder, zipFileName)

            If Not System.IO.File.Exists(zipFileName) Then
                isOK = False
            End If
        Catch ex As Exception
            isOK = False
            gLogs.WriteToLog(ex, True, "CompressFolder:" & vbCrLf & "FOLDER: " & sourceFolder & vbCrLf & "TARGET: " & zipFileName & vbCrLf & ex.Message & vbCrLf & ex.ToString())
        Finally
            System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
        End Try

        Return isOK
    End Function

    Friend Shared Function UncompressFolder(sourceZipFile As String, ByVal targetFolder As String) As Boolean
        Dim isOK = False

        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor
        System.Windows.Forms.Cursor.Show()

        Try
            ' ExtractToDirectory throws if an extracted file already exists in targetFolder, which
            ' ends in Catch with False.
            System.IO.Compression.ZipFile.ExtractToDirectory(sourceZipFile, targetFolder)

            isOK = (Directory.Exists(targetFolder))
        Catch ex As Exception
            isOK = False
            gLogs.WriteToLog(ex, True, "Unzip Folder:" & vbCrLf & "FILE: " & sourceZipFile & vbCrLf & "TARGET: " & targetFolder & vbCrLf & ex.Message & vbCrLf & ex.ToString())
        Finally
            System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
        End Try

        Return isOK
    End Function

    Private Shared Sub DeleteTempFolder(folderPath As String)
        Try
            ' The delete is recursive, and any error is swallowed so that cleanup in Finally
            ' cannot replace the caller's result or throw.
            If Not String.IsNullOrEmpty(folderPath) AndAlso Directory.Exists(folderPath) Then Directory.Delete(folderPath, True)
        Catch
        End Try
    End Sub
End Class
