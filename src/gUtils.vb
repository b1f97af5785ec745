Option Explicit On
Option Infer Off

Imports VB = Microsoft.VisualBasic.Strings
Imports IO = System.IO

''' <summary>
''' Every member is Shared, so the class is used through its name and never instanced;
''' NotInheritable keeps it from being extended.
''' </summary>
Friend NotInheritable Class gUtils

#Region "Constants"
    ''' <summary>
    ''' Each filter constant is a "description|pattern" pair in the form the common dialogs' Filter
    ''' property expects; GetFilterFromExtensions joins chosen pairs with another pipe, so the
    ''' result keeps alternating descriptions and patterns.
    ''' </summary>
    Private Const _filterAllFiles As String = "All Files (*.*)|*.*"
    Private Const _filterPDF As String = "PDF Documents (*.pdf)|*.pdf"
    Private Const _filterWord As String = "Word Documents (*.doc)|*.doc"
    Private Const _filterWord2010 As String = "Word 2007 - 2010 Documents (*.docx)|*.docx"
    Private Const _filterExcel As String = "Excel Spreadsheets (*.xls)|*.xls"
    ''' <summary>
    ''' This constant holds two pairs, so asking for "xlsx" adds both the .xlsx and the .xlsm
    ''' entries to a filter.
    ''' </summary>
    Private Const _filterExcel2010 As String = "Excel 2007-2010 Spreadsheets (*.xlsx)|*.xlsx|Excel Macro-Enabled Workbooks (*.xlsm)|*.xlsm"
    Private Const _filterAccess As String = "Access Databases (*.mdb)|*.mdb"
    Private Const _filterAccess7 As String = "Access 2007/2010 Database (*.accdb)|*.accdb"
    Private Const _filterSQLCE As String = "SQL Compact Edition Databases (*.sdf)|*.sdf"
    Private Const _filterDBF As String = "DBF Files (*.dbf)|*.dbf"
    Private Const _filterBDF As String = "Basic Database Files (*.bdf)|*.bdf"
    Private Const _filterText As String = "Text Files (*.txt)|*.txt"
    Private Const _filterTSV As String = "Tab Separated Values (*.tsv)|*.tsv"
    Private Const _filterCSV As String = "Comma Separated Values (*.csv)|*.csv"
    Private Const _filterXML As String = "XML Documents (*.xml)|*.xml"
    Private Const _filterRTF As String = "Rich Text Documents (*.rtf)|*.rtf"
    Private Const _filterINI As String = "Configuration Files (*.ini)|*.ini"
    Private Const _filterBAK As String = "Backup Files (*.bak)|*.bak"
    Private Const _filterBMP As String = "Bitmap Image Files (*.bmp)|*.bmp"
    Private Const _filterJPG As String = "JPG Image Files (*.jpg)|*.jpg"
    Private Const _filterGIF As String = "GIF Image Files (*.gif)|*.gif"
    Private Const _filterPNG As String = "PNG Image Files (*.png)|*.png"
    Private Const _filterTIFF As String = "TIFF Image Files (*.tiff)|*.tiff"
    Private Const _filterWMF As String = "WMF Image Files (*.wmf)|*.wmf"
    Private Const _filterICON As String = "ICON Image Files (*.ico)|*.ico"
    Private Const _filterZIP As String = "ZIP Files (*.zip)|*.zip"
    ''' <summary>
    ''' Ready-made filter strings with seven image pairs; the conversion variant below is the same
    ''' list without the icon entry.
    ''' </summary>
    Friend Const AllImageExtensions As String = _
        _filterBMP + "|" + _filterJPG + "|" + _filterGIF + "|" + _
        _filterPNG + "|" + _filterICON + "|" + _filterTIFF + "|" + _filterWMF
    Friend Const AllImageExtensionsForConversion As String = _
        _filterBMP + "|" + _filterJPG + "|" + _filterGIF + "|" + _
        _filterPNG + "|" + _filterTIFF + "|" + _filterWMF

#End Region

#Region "Global Variables"
    Private Shared _myName As String = "gUtils."
    Private Shared _sectionKey As String = "General"
    Private Shared _appNamespace As String = "ixroLix"
    ''' <summary>
    ''' Separator for extension lists, filter strings, multi-file results and the state-name lists;
    ''' every split in this class uses its single character.
    ''' </summary>
    Private Shared _delimPipe As String = "|"
    ''' <summary>
    ''' Relative to UserFolderPath; the trailing backslash lets GetTempDirectory and its callers
    ''' append names directly.
    ''' </summary>
    Private Shared _defaultTempFolder As String = "_temp\"
    Private Shared _defaultTempFileExt As String = ".tmp"
    Private Shared _userFolder As String = ""
    ''' <summary>
    ''' The major break follows a section title (newline, 60 "=" signs, newline); the minor break
    ''' closes a section with 60 dashes and three line ends, leaving two blank lines before the next
    ''' title.
    ''' </summary>
    Private Shared _breakMajor As String = vbNewLine & VB.StrDup(60, "=") & vbNewLine
    Private Shared _breakMinor As String = VB.StrDup(60, "-") & vbNewLine & vbNewLine & vbNewLine
    ''' <summary>
    ''' Report labels are padded to 30 characters, so every value in ReadSystemInfo starts in column
    ''' 31 whatever the label length.
    ''' </summary>
    Private Shared _padSpace As Integer = 30
    ''' <summary>
    ''' Dividing twice by 1024 turns bytes into megabytes: 17,179,869,184 bytes / 1024 = 16,777,216,
    ''' then / 1024 = 16,384 MB.
    ''' </summary>
    Private Shared _byteDiv As Long = 1024
    ''' <summary>
    ''' The short and full lists are parallel: both hold 52 entries in the same order, so index i in
    ''' one names the same place as index i in the other, which StateNameAlternate relies on.
    ''' Editing one list means editing the other at the same position.
    ''' </summary>
    Private Shared _statesNameShort As String = "AL|AK|AZ|AR|CA|CO|CT|DE|FL|GA|HI|ID|IL|IN|IA|KS|KY|LA|ME|MD|MA|MI|MN|MS|MO|MT|NE|NV|NH|NJ|NM|NY|NC|ND|OH|OK|OR|PA|PR|RI|SC|SD|TN|TX|UT|VT|VA|WA|WV|WI|WY|DC"
    Private Shared _statesNameFull As String = "Alabama|Alaska|Arizona|Arkansas|California|Colorado|Connecticut|Delaware|Florida|Georgia|Hawaii|Idaho|Illinois|Indiana|Iowa|Kansas|Kentucky|Louisiana|Maine|Maryland|Massachusetts|Michigan|Minnesota|Mississippi|Missouri|Montana|Nebraska|Nevada|New Hampshire|New Jersey|New Mexico|New York|North Carolina|North Dakota|Ohio|Oklahoma|Oregon|Pennsylvania|Puerto Rico|Rhode Island|South Carolina|South Dakota|Tennessee|Texas|Utah|Vermont|Virginia|Washington|West Virginia|Wisconsin|Wyoming|Washington DC"
    ''' <summary>
    ''' Type tags used by the translation functions below; they are Shared fields rather than
    ''' constants, and ArrangeTableIntoText and ConvertDataToText compare against gData's tags
    ''' instead of these.
    ''' </summary>
    Friend Shared FLDTYPE_INT As String = "INT"
    Friend Shared FLDTYPE_BIGINT As String = "BIGINT"
    Friend Shared FLDTYPE_NUMERIC As String = "NUMERIC"
    Friend Shared FLDTYPE_DATE As String = "DATETIME"
    Friend Shared FLDTYPE_IMAGE As String = "IMAGE"
    Friend Shared FLDTYPE_MEMO As String = "TEXT"
    Friend Shared FLDTYPE_VARCHAR As String = "VARCHAR"
#End Region

#Region "Show Dialogs"

    ''' <summary>
    ''' Show Open Dialog and returns the selected file path
    ''' </summary>
    ''' <param name="userPrompt"></param>
    ''' <param name="fileExtensions"></param>
    ''' <param name="currentPath"></param>
    ''' <param name="allowSelectMultiple"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Friend Shared Function ShowOpenDialog(Optional ByVal userPrompt As String = "Open File" _
                                          , Optional ByVal fileExtensions As String = "*.*" _
                                          , Optional ByVal currentPath As String = "" _
                                          , Optional ByVal allowSelectMultiple As Boolean = False) As String

        ' Returns the chosen file path, several paths joined with "|" when allowSelectMultiple is
        ' True, or "" on cancel or failure. The dialog object is disposed in the Finally block on
        ' every path out.
        Dim fDlg As OpenFileDialog = New OpenFileDialog()
        Dim fileSelected As String = ""
        Dim fileExt As String = ""
        ' Static, so the count survives between calls. After an exception the method calls itself
        ' again; the third consecutive failure stops the recursion, and the count goes back to
        ' zero at the end of a call, so the next user action starts fresh.
        Static retryNum As Integer = 0

        Try

            'set path and file type variables
            If currentPath.Length > 4 And currentPath.Contains(".") Then
                fileExt = IO.Path.GetExtension(currentPath)
                If fileExt.Substring(0, 1) = "." Then fileExt = fileExt.TrimStart(CChar(".")) _
                    Else currentPath += "*.*"
                fileExt = fileExtensions 'allow for multiple file types
            Else
                fileExt = fileExtensions
                ' Only the first extension keys the memory: "csv|txt" gives "csv" and ".pdf" gives
                ' "pdf" once the dot is removed, so the lookup is "lastpathopen-csv" or
                ' "lastpathopen-pdf".
                If fileExtensions.Contains(_delimPipe) Then fileExt = fileExtensions.Substring(0, fileExtensions.IndexOf(CChar(_delimPipe)))
                fileExt = fileExt.Replace(".", "")
                ' GetEnvironmentVariable returns Nothing when the variable was never set in this
                ' process, which the next test turns into "".
                currentPath = System.Environment.GetEnvironmentVariable("lastpathopen-" + fileExt)
            End If

            If currentPath Is Nothing Then currentPath = ""
            If userPrompt.Length = 0 Then userPrompt = "Open File"
            With fDlg
                .FileName = ""
                ' Only the directory part is used, so a remembered full file path such as
                ' "C:\Data\a.csv" opens the dialog in "C:\Data".
                If currentPath.Length > 0 Then .InitialDirectory = IO.Path.GetDirectoryName(currentPath)
                .Title = userPrompt
                If fileExtensions.Length > 0 Then
                    If fileExtensions.Contains(_delimPipe) Then
                        ' The default extension is the first listed one, the same entry that keyed
                        ' the remembered path.
                        .DefaultExt = fileExtensions.Substring(0, fileExtensions.IndexOf(CChar(_delimPipe)))
                    Else
                        .DefaultExt = fileExtensions
                    End If
                    ' GetFilterFromExtensions turns the list into dialog filter pairs; an empty
                    ' list instead gets the all-files filter below.
                    .Filter = GetFilterFromExtensions(fileExtensions)
                Else
                    .DefaultExt = ".*"
                    .Filter = _filterAllFiles
                End If
                .Multiselect = allowSelectMultiple
                ' Only OK produces a result; Cancel or closing the dialog leaves fileSelected as
                ' "".
                If .ShowDialog = Windows.Forms.DialogResult.OK Then
                    If allowSelectMultiple Then
                        If .FileNames IsNot Nothing Then
                            If .FileNames.Length > 0 Then
                                Dim sAry As String() = .FileNames
                                ' Callers that enable multi-select must split the result on "|"; a
                                ' single selection contains no pipe.
                                If sAry IsNot Nothing Then fileSelected = String.Join("|", sAry)
                                sAry = Nothing
                            End If
                        End If
                    Else
                        fileSelected = .FileName
                    End If
                End If
            End With

            If fileSelected.Length > 0 Then
                ' The last three characters key the memory, so choosing "C:\Data\report.pdf"
                ' stores the full path under "lastpathopen-pdf", which ShowSaveDialog also falls
                ' back to. SetEnvironmentVariable with no target changes only this process, so
                ' nothing is remembered across runs.
                fileExt = VB.Right(fileSelected, 3)
                Environment.SetEnvironmentVariable("lastpathopen-" + fileExt, fileSelected)
            End If

        Catch ex As Exception
            fileSelected = ""
            gLogs.WriteToLog(ex, True, "")
            ' Each failure is logged with a message shown, then retried with currentPath cleared,
            ' which sends the retry through the remembered-path branch.
            retryNum += 1
            If retryNum < 3 Then
                fileSelected = ShowOpenDialog(userPrompt, fileExtensions, "", allowSelectMultiple)
            End If
        Finally
            fDlg.Dispose()
        End Try

        If fileSelected Is Nothing Then fileSelected = "" Else retryNum = 0
        Return fileSelected

    End Function

    ''' <summary>
    ''' True only for a non-empty path naming an existing file; a Nothing path throws on Length and
    ''' the handler turns that into False.
    ''' </summary>
    Private Shared Function IsValidFile(ByVal filePath As String) As Boolean
        Dim ret As Boolean = False
        Try
            If filePath.Length > 0 Then
                If IO.File.Exists(filePath) Then ret = True
            End If
        Catch ex As Exception
            ret = False
        End Try
        Return ret
    End Function

    ''' <summary>
    ''' Show Save Dialog and returns the new file path
    ''' </summary>
    ''' <param name="userPrompt"></param>
    ''' <param name="fileExtensions"></param>
    ''' <param name="currentPath">Pass path ONLY if a new file name is needed; otherwise, pass the existing file name</param>
    ''' <param name="promptToOverwrite"></param>
    ''' <param name="defaultSaveAsTypeExt"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Friend Shared Function ShowSaveDialog(Optional ByVal userPrompt As String = "Save File As" _
                                          , Optional ByVal fileExtensions As String = "*.*" _
                                          , Optional ByVal currentPath As String = "" _
                                          , Optional ByVal saveFileName As String = "" _
                                          , Optional ByVal promptToOverwrite As Boolean = True _
                                          , Optional ByVal defaultSaveAsTypeExt As String = "") As String
        ' Returns the full path the user chose, or "" on cancel or error; the file itself is not
        ' created, and with promptToOverwrite the dialog asks before an existing name is accepted.
        ' The dialog is disposed in the Finally block.
        Dim fDlg As SaveFileDialog = New SaveFileDialog()
        Dim lastSaveAsFormat As String = ""
        Dim fileIdx As Integer = 0

        ' When a current path is given and no default type, its last four characters decide:
        ' "C:\Out\list.csv" yields ".csv", so the format is "csv" and the path stays as the
        ' starting file name; a folder such as "C:\Out\" has no dot there and becomes
        ' "C:\Out\*.*", so the dialog starts in "C:\Out" with "*.*" in the name box.
        If currentPath.Length > 0 And defaultSaveAsTypeExt.Length = 0 Then
            lastSaveAsFormat = VB.Right(currentPath, 4)
            If lastSaveAsFormat.Substring(0, 1) = "." Then lastSaveAsFormat = lastSaveAsFormat.TrimStart(CChar(".")) _
                Else currentPath += "*.*"
        Else
            ' Without a usable current path the format is the given default type, or else the
            ' first listed extension without dots, and the starting path is the one last saved for
            ' that format.
            If defaultSaveAsTypeExt.Length = 0 Then
                lastSaveAsFormat = fileExtensions
                If fileExtensions.Contains(_delimPipe) Then lastSaveAsFormat = fileExtensions.Substring(0, fileExtensions.IndexOf(CChar(_delimPipe)))
                lastSaveAsFormat = lastSaveAsFormat.Replace(".", "")
            Else
                lastSaveAsFormat = defaultSaveAsTypeExt
            End If
            currentPath = System.Environment.GetEnvironmentVariable("lastpathsave-" + lastSaveAsFormat)
            ' Both lookups use the same three-character key the dialogs write, so "csv" tries
            ' "lastpathsave-csv" and then "lastpathopen-csv"; if neither exists currentPath stays
            ' Nothing and the initial directory is left to the dialog.
            If currentPath Is Nothing Then
                currentPath = System.Environment.GetEnvironmentVariable("lastpathopen-" + lastSaveAsFormat)
            End If
        End If

        Dim fileSelected As String = ""
        If userPrompt.Length = 0 Then userPrompt = "Save File As..."
        Try
            With fDlg
                .FileName = currentPath
                If currentPath IsNot Nothing Then .InitialDirectory = IO.Path.GetDirectoryName(currentPath)
                .Title = userPrompt
                .OverwritePrompt = promptToOverwrite
                .Filter = GetFilterFromExtensions(fileExtensions)
                .DefaultExt = lastSaveAsFormat
                ' IndexOf and LastIndexOf differ only when the list holds at least two pipes, that
                ' is three or more extensions; then the filter index is set to the position of the
                ' first entry containing the format, so "csv" in "pdf|csv|txt" gives position 1.
                If Not fileExtensions.IndexOf(_delimPipe) = fileExtensions.LastIndexOf(_delimPipe) Then
                    Dim sAry As String() = fileExtensions.Split(CChar(_delimPipe))
                    Dim UB As Integer = sAry.GetUpperBound(0)
                    fileIdx = 0
                    Do While fileIdx <= UB
                        If sAry(fileIdx).Contains(lastSaveAsFormat) Then
                            .FilterIndex = fileIdx
                            Exit Do
                        End If
                        fileIdx += 1
                    Loop
                    sAry = Nothing
                End If
                If .ShowDialog = Windows.Forms.DialogResult.OK Then fileSelected = .FileName
            End With

            If fileSelected.Length > 0 Then
                ' Same three-character key as the open dialog, so the next save of that type
                ' starts from this file.
                lastSaveAsFormat = VB.Right(fileSelected, 3)
                Environment.SetEnvironmentVariable("lastpathsave-" + lastSaveAsFormat, fileSelected)
            End If

        Catch ex As Exception
            fileSelected = ""
            gLogs.WriteToLog(ex, True, "")
        Finally
            fDlg.Dispose()
        End Try

        If fileSelected Is Nothing Then fileSelected = ""
        Return fileSelected

    End Function

    ''' <summary>
    ''' Show Browse Folder Dialog and return selected folder path
    ''' </summary>
    ''' <param name="userPrompt"></param>
    ''' <param name="currentPath"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Friend Shared Function ShowOpenFolder(Optional ByVal userPrompt As String = "Open Folder" _
                                          , Optional ByVal currentPath As String = "") As String
        ' Returns the chosen folder with a trailing backslash, "" on cancel, or the starting path
        ' if the dialog throws.
        Dim fDlg As New System.Windows.Forms.FolderBrowserDialog
        If currentPath.Length > 0 Then
            ' A given folder that no longer exists, like an empty argument, falls back to the
            ' folder chosen last in this process, which is Nothing if none was chosen yet.
            If Not IO.Directory.Exists(currentPath) Then currentPath = Environment.GetEnvironmentVariable("lastpath")
        Else
            currentPath = Environment.GetEnvironmentVariable("lastpath")
        End If
        Dim fileSelected As String = currentPath
        Try
            With fDlg
                .ShowNewFolderButton = True
                .SelectedPath = currentPath
                If .ShowDialog = Windows.Forms.DialogResult.OK Then
                    fileSelected = fDlg.SelectedPath
                    ' The trailing backslash lets callers append a file name directly;
                    ' CheckSeparator applies the same rule elsewhere.
                    If Not fileSelected.EndsWith("\") Then fileSelected += "\"
                Else
                    fileSelected = ""
                End If
            End With

            If fileSelected Is Nothing Then fileSelected = ""
            ' Only a real choice updates "lastpath"; cancel leaves the previous memory in place.
            If fileSelected.Length > 0 Then Environment.SetEnvironmentVariable("lastpath", fileSelected)

        Catch ex As Exception
            fileSelected = currentPath
            gLogs.WriteToLog(ex, True, "")
        Finally
            fDlg.Dispose()
        End Try

        Return fileSelected

    End Function

    ''' <summary>
    ''' Returns the picked color on OK and currentColor otherwise, including when the dialog throws;
    ''' FullOpen controls whether the custom-color panel starts expanded.
    ''' </summary>
    Friend Shared Function ShowColorDialog(ByVal currentColor As Color _
                                           , Optional ByVal showFullDialog As Boolean = True) As Color
        Dim fDlg As New ColorDialog 'create new instance of color dialog
        Dim selColor As Color = currentColor
        Try
            With fDlg
                .AllowFullOpen = True
                .FullOpen = showFullDialog
                .AnyColor = True
                .Color = currentColor
                If .ShowDialog = Windows.Forms.DialogResult.OK Then selColor = .Color
            End With
        Catch ex As Exception
            gLogs.WriteToLog(ex, True, "")
        Finally
            fDlg.Dispose()
        End Try
        Return selColor
    End Function

    ''' <summary>
    ''' Applies the chosen font and color straight to the given text box and reports True only when
    ''' OK was pressed.
    ''' </summary>
    Friend Shared Function ShowFontDialog(ByVal txtBox As Windows.Forms.TextBox) As Boolean
        Dim fDlg As FontDialog = New FontDialog()
        Dim retState As Boolean = False
        Try
            With fDlg
                .ShowColor = True
                .Font = txtBox.Font
                .Color = txtBox.ForeColor
                If .ShowDialog = DialogResult.OK Then
                    txtBox.Font = .Font
                    txtBox.ForeColor = .Color
                    retState = True
                Else
                    ' txtBox is ByVal, so cancelling clears only this copy; the caller's text box
                    ' is kept and False is returned.
                    txtBox = Nothing
                End If
            End With
        Catch ex As Exception
            retState = False
            gLogs.WriteToLog(ex, True, "")
        Finally
            fDlg.Dispose()
        End Try

        Return retState

    End Function

    ''' <summary>
    ''' Builds a Font from a style name matched case-insensitively against fixed combinations
    ''' written in the order bold, italic, underline, strikeout with ", " between them: "Bold,
    ''' Italic" gives Bold Or Italic, while "Italic, Bold" or an unknown name gives Regular. An
    ''' exception inside the Try, for example a Nothing style name, yields 9-point Arial Regular and
    ''' is logged without a message.
    ''' </summary>
    Friend Shared Function TranslateFontStyle(ByVal fontName As String _
                                              , ByVal fontSize As Single _
                                              , ByVal fontStyleName As String) As Font
        ' This Regular font is built before the Try, so a failure constructing it reaches the
        ' caller rather than the Arial result.
        Dim fntNewFont As Font = New Font(fontName, fontSize, FontStyle.Regular)
        Try
            fontStyleName = fontStyleName.ToLower
            Select Case fontStyleName
                Case "regular"
                    Dim newFont As Font = New Font(fontName, fontSize, FontStyle.Regular)
                    fntNewFont = newFont
                Case "underline"
                    Dim newFont As Font = New Font(fontName, fontSize, FontStyle.Underline)
                    fntNewFont = newFont
                Case "strikeout"
                    Dim newFont As Font = New Font(fontName, fontSize, FontStyle.Strikeout)
                    fntNewFont = newFont
                Case "underline, strikeout"
                    Dim newFont As Font = New Font(fontName, fontSize, FontStyle.Strikeout Or FontStyle.Underline)
                    fntNewFont = newFont
                Case "italic"
                    Dim newFont As Font = New Font(fontName, fontSize, FontStyle.Italic)
                    fntNewFont = newFont
                Case "italic, underline"
                    Dim newFont As Font = New Font(fontName, fontSize, FontStyle.Italic Or FontStyle.Underline)
                    fntNewFont = newFont
                Case "italic, strikeout"
                    Dim newFont As Font = New Font(fontName, fontSize, FontStyle.Italic Or FontStyle.Strikeout)
                    fntNewFont = newFont
                Case "italic, underline, strikeout"
                    Dim newFont As Font = New Font(fontName, fontSize, FontStyle.Italic Or FontStyle.Underline Or FontStyle.Strikeout)
                    fntNewFont = newFont
                Case "bold"
                    Dim newFont As Font = New Font(fontName, fontSize, FontStyle.Bold)
                    fntNewFont = newFont
                Case "bold, underline"
                    Dim newFont As Font = New Font(fontName, fontSize, FontStyle.Bold Or FontStyle.Underline)
                    fntNewFont = newFont
                Case "bold, strikeout"
                    Dim newFont As Font = New Font(fontName, fontSize, FontStyle.Bold Or FontStyle.Strikeout)
                    fntNewFont = newFont
                Case "bold, underline, strikeout"
                    Dim newFont As Font = New Font(fontName, fontSize, FontStyle.Bold Or FontStyle.Underline Or FontStyle.Strikeout)
                    fntNewFont = newFont
                Case "bold, italic"
                    Dim newFont As Font = New Font(fontName, fontSize, FontStyle.Bold Or FontStyle.Italic)
                    fntNewFont = newFont
                Case "bold, italic, underline"
                    Dim newFont As Font = New Font(fontName, fontSize, FontStyle.Bold Or FontStyle.Italic Or FontStyle.Underline)
                    fntNewFont = newFont
                Case "bold, italic, strikeout"
                    Dim newFont As Font = New Font(fontName, fontSize, FontStyle.Bold Or FontStyle.Italic Or FontStyle.Strikeout)
                    fntNewFont = newFont
                Case "bold, italic, underline, strikeout"
                    Dim newFont As Font = New Font(fontName, fontSize, FontStyle.Bold Or FontStyle.Italic Or FontStyle.Underline Or FontStyle.Strikeout)
                    fntNewFont = newFont
                Case Else
                    Dim newFont As Font = New Font(fontName, fontSize, FontStyle.Regular)
                    fntNewFont = newFont
            End Select
        Catch ex As Exception
            fntNewFont = New Font("Arial", 9, FontStyle.Regular)
            gLogs.WriteErrorLog("TranlateFontStyle: " & vbNewLine & ex.Message, ex.ToString, False)
        End Try

        Return fntNewFont

    End Function

    ''' <summary>
    ''' Converts a pipe-separated extension list into a dialog filter: "*" and "." are stripped and
    ''' the rest matched case-insensitively, so "*.csv", ".csv" and "CSV" all select the same pair.
    ''' For example "csv|txt" gives "Comma Separated Values (*.csv)|*.csv|Text Files (*.txt)|*.txt".
    ''' Unknown extensions are dropped, so a list of only unknown ones returns "".
    ''' </summary>
    Private Shared Function GetFilterFromExtensions(ByVal fileExtensions As String) As String
        Dim sAry As String() = Nothing
        Dim filterText As String = ""
        Dim tempFilter As String = ""
        Dim fileIdx As Integer = 0
        Try
            If fileExtensions.Length > 0 Then
                'set to array and exclude pipe
                sAry = fileExtensions.Split(CChar(_delimPipe))
                Dim UB As Integer = sAry.GetUpperBound(0)
                fileIdx = 0
                Do While fileIdx <= UB
                    tempFilter = ""
                    ' Removing "*" and "." leaves "" for the all-files pattern "*.*", which the
                    ' empty case below handles.
                    Dim fileExt As String = sAry(fileIdx).Replace("*", "")
                    fileExt = fileExt.Replace(".", "")
                    Select Case fileExt.ToLower
                        Case "pdf" ' ".pdf"
                            tempFilter = _filterPDF
                        Case "doc"
                            tempFilter = _filterWord
                        Case "docx"
                            tempFilter = _filterWord2010
                        Case "xls" ' ".xls"
                            tempFilter = _filterExcel
                        Case "xlsx" ' ".xlsx"
                            tempFilter = _filterExcel2010
                        Case "mdb" ' ".mdb"
                            tempFilter = _filterAccess
                        Case "accdb"
                            tempFilter = _filterAccess7
                        Case "sdf" ' ".sdf"
                            tempFilter = _filterSQLCE
                        Case "txt"
                            tempFilter = _filterText
                        Case "tsv"
                            tempFilter = _filterTSV
                        Case "csv"
                            tempFilter = _filterCSV
                        Case "dbf" ' ".dbf"
                            tempFilter = _filterDBF
                        Case "bdf" ' ".bdf"
                            tempFilter = _filterBDF
                        Case "xml"
                            tempFilter = _filterXML
                        Case "rtf"
                            tempFilter = _filterRTF
                        Case "ini" ' ".ini"
                            tempFilter = _filterINI
                        Case "bak" ' ".bak"
                            tempFilter = _filterBAK
                        Case "bmp" ' ".bmp"
                            tempFilter = _filterBMP
                        Case "jpg" ' ".jpg"
                            tempFilter = _filterJPG
                        Case "gif" ' ".gif"
                            tempFilter = _filterGIF
                        Case "png" ' ".png"
                            tempFilter = _filterPNG
                        Case "tiff" ' ".tiff"
                            tempFilter = _filterTIFF
                        Case "wmf" ' ".wmf"
                            tempFilter = _filterWMF
                        Case "ico" ' ".ico"
                            tempFilter = _filterICON
                        Case "zip"
                            tempFilter = _filterZIP
                        ' An empty entry discards every pair collected so far and returns only the
                        ' all-files filter, so "pdf|*.*" yields just "All Files (*.*)|*.*".
                        Case ""
                            filterText = _filterAllFiles
                            Exit Do
                        Case Else
                            tempFilter = ""
                    End Select

                    ' The first pair starts the string; later pairs are joined with a pipe so the
                    ' description-pattern alternation holds.
                    If tempFilter.Length > 0 Then
                        If filterText.Length > 0 Then filterText += _delimPipe + tempFilter _
                            Else filterText = tempFilter
                    End If

                    fileIdx += +1
                Loop

            Else
                ' An empty list, and any exception below, both produce the all-files filter.
                filterText = _filterAllFiles
            End If

        Catch ex As Exception
            filterText = _filterAllFiles
            gLogs.WriteToLog(ex, True, "")
        End Try
        Return filterText
    End Function


    ''' <summary>
    ''' Returns the dialog's PageSettings when OK is pressed and the settings passed in otherwise,
    ''' including when the dialog throws.
    ''' </summary>
    Friend Shared Function ShowPageSetupDialog(ByVal currentSettings As System.Drawing.Printing.PageSettings) As Drawing.Printing.PageSettings
        Dim newSettings As Drawing.Printing.PageSettings = currentSettings
        Dim fDlg As PageSetupDialog = New PageSetupDialog
        Try
            With fDlg
                .PageSettings = newSettings
                If .ShowDialog = Windows.Forms.DialogResult.OK Then
                    newSettings = fDlg.PageSettings
                End If
            End With
        Catch ex As Exception
            gLogs.WriteToLog(ex, True, "")
        Finally
            fDlg = Nothing
        End Try
        Return newSettings
    End Function


    ''' <summary>
    ''' Holds a folder path set by other code; UserFolderPath and the temp functions in this class
    ''' do not read it.
    ''' </summary>
    Friend Shared Property UserFolder() As String
        Get
            Return _userFolder
        End Get
        Set(ByVal vNewValue As String)
            _userFolder = vNewValue
        End Set
    End Property


#End Region

#Region "Folder and File Functions"

    ''' <summary>
    ''' Returns the profile's Desktop folder with a trailing backslash, creating it if missing; if
    ''' that throws, a path under C:\Users built from the user name is returned instead, without
    ''' checking it exists.
    ''' </summary>
    Friend Shared Function MyDesktopFolder() As String
        Dim thisFolder As String = System.Environment.GetFolderPath(Environment.SpecialFolder.UserProfile) + "\Desktop\"
        Try
            If Not IO.Directory.Exists(thisFolder) Then IO.Directory.CreateDirectory(thisFolder)

        Catch ex As Exception
            thisFolder = "C:\Users\" + Environment.UserName + "\Desktop\"
        Finally
            If Not thisFolder.EndsWith("\") Then thisFolder += "\"
        End Try
        Return thisFolder
    End Function

    ''' <summary>
    ''' Works like MyDesktopFolder for Documents, then writes and deletes a Test.txt file to prove
    ''' the folder can be written. That test runs in the Finally block outside any handler, so a
    ''' folder that cannot be written makes the method throw to its caller.
    ''' </summary>
    Friend Shared Function MyDocumentsFolder() As String
        Dim thisFolder As String = System.Environment.GetFolderPath(Environment.SpecialFolder.UserProfile) + "\Documents\"

        Try
            If Not IO.Directory.Exists(thisFolder) Then IO.Directory.CreateDirectory(thisFolder)

        Catch ex As Exception
            thisFolder = "C:\Users\" + Environment.UserName + "\Documents\"
        Finally
            If Not thisFolder.EndsWith("\") Then thisFolder += "\"

            'TEST THIS FOLDER TO REALLY BE WITHIN USER ACCOUNT
            Dim testPath As String = thisFolder + "Test.txt"
            IO.File.WriteAllText(testPath, "Test")
            If IO.File.Exists(testPath) Then IO.File.Delete(testPath)

        End Try
        Return thisFolder
    End Function

    ''' <summary>
    ''' Names a work folder inside the temp directory with the first ten hex characters of a new
    ''' unique ID, giving 16^10 (about 1.1 trillion) possible names, so separate jobs can each have
    ''' their own folder.
    ''' </summary>
    Friend Shared Function CreateTempDirectoryFolder() As String

        'created a unique folder to allow work with parallel files like PDF, PNG and JPG 
        Dim uID As String = CreateUniqueID()
        Dim retPath As String = GetTempDirectory() + uID.Substring(0, 10)
        Do While IO.Directory.Exists(retPath) = False
            'folder does not exist so create
            If Not IO.Directory.Exists(retPath) Then
                IO.Directory.CreateDirectory(retPath)
                Exit Do
            End If
            uID = CreateUniqueID()
            retPath = GetTempDirectory() + uID.Substring(0, 10) + "\"
        Loop
        Return retPath

    End Function

    ''' <summary>
    ''' Gives only a fresh ten-character name from a new unique ID; nothing is created and no check
    ''' is made against existing folders.
    ''' </summary>
    Friend Shared Function TempFolderName() As String

        'created a unique folder to allow work with parallel files like PDF, PNG and JPG 
        Dim uID As String = CreateUniqueID()
        Return uID.Substring(0, 10)

    End Function

    ''' <summary>
    ''' Returns UserFolderPath plus "_temp\", creating the folder on first use;
    ''' Directory.CreateDirectory also creates the application folder above it. A creation failure
    ''' is logged with a message and the path is still returned.
    ''' </summary>
    Friend Shared Function GetTempDirectory() As String
        Dim tempDir As String = UserFolderPath() + _defaultTempFolder
        Try
            If Not IO.Directory.Exists(tempDir) Then IO.Directory.CreateDirectory(tempDir)
            If Not tempDir.EndsWith("\") Then tempDir += "\"
        Catch ex As Exception
            gLogs.WriteToLog(ex, True, "")
        End Try
        Return tempDir
    End Function

    ''' <summary>
    ''' Returns a path inside the temp folder, or a named subfolder of it, for a file that does not
    ''' exist yet; the file itself is not created, so two calls before either file is written can
    ''' return the same path.
    ''' </summary>
    Friend Shared Function CreateTempDirTempFile(Optional ByVal fileExt As String = "" _
                                                 , Optional ByVal fileName As String = "" _
                                                 , Optional ByVal subFolderName As String = "") As String
        Dim retFile As String = ""
        Dim ExtDir As String = GetTempDirectory()
        Dim fNumber As Integer = 0
        Try
            ' The subfolder is created if needed, together with the temp folder above it.
            If subFolderName.Length > 0 Then ExtDir += subFolderName + "\"
            If Not IO.Directory.Exists(ExtDir) Then IO.Directory.CreateDirectory(ExtDir)

            If fileExt.Length > 0 Then
                ' Extensions are normalized to start with a dot, so "csv" and ".csv" behave alike.
                If Not fileExt.StartsWith(".") Then fileExt = "." + fileExt
            End If
            ' Without a name, eight hex characters of a new ID are used, and the extension
            ' defaults to ".tmp" if none was given; a given name with no extension gets none.
            If fileName.Length = 0 Then
                Dim uID As String = CreateUniqueID()
                If fileExt.Length = 0 Then fileExt = _defaultTempFileExt
                fileName = uID.Substring(0, 8)
            Else
                ' A full path such as "C:\In\data.csv" is cut to "data", so only its base name is
                ' reused in the temp folder.
                If fileName.Contains(":\") Then fileName = IO.Path.GetFileNameWithoutExtension(fileName)
            End If
            ' A name already ending in the extension, compared case-insensitively, does not get it
            ' twice: "DATA.CSV" with ".csv" stays "DATA.CSV".
            If fileName.ToLower.EndsWith(fileExt.ToLower) Then
                retFile = ExtDir + fileName
            Else
                retFile = ExtDir + fileName + fileExt
            End If

            ' Collisions are resolved by numbering: for name "report" and ".csv", if "report.csv"
            ' exists then "report_1.csv", "report_2.csv" and so on are tried until one is free.
            Do While IO.File.Exists(retFile) = True
                fNumber += 1
                retFile = ExtDir + fileName + "_" + fNumber.ToString + fileExt
            Loop


        Catch ex As Exception
            gLogs.WriteToLog(ex, True, "")
        End Try
        Return retFile

    End Function


    ''' <summary>
    ''' Returns the folder holding the running program with a trailing backslash; with On Error
    ''' Resume Next a failure leaves the function's value as last assigned, possibly Nothing.
    ''' </summary>
    Friend Shared Function ApplicationPath() As String
        On Error Resume Next
        ApplicationPath = My.Application.Info.DirectoryPath
        If Not ApplicationPath.EndsWith("\") Then ApplicationPath += "\"
    End Function

    ''' <summary>
    ''' Unlike MyDesktopFolder, this asks the system for the desktop directory and neither creates
    ''' it nor checks it exists.
    ''' </summary>
    Friend Shared Function DesktopFolderPath() As String
        Dim thisFolder As String = System.Environment.GetFolderPath(Environment.SpecialFolder.DesktopDirectory) + "\"
        Return thisFolder
    End Function

    ''' <summary>
    ''' Writes "tmp.txt" in the folder and reports whether it then exists; any exception, such as
    ''' access denied or a missing folder, gives False.
    ''' </summary>
    Friend Shared Function PathIsWriteable(ByVal thisDirectory As String) As Boolean
        'To decide whether you have write access to the specified folder, this code tries to create a file in the specified folder. If the file cannot be created, the procedure returns FALSE.
        Dim retVal As Boolean = False
        Dim strTestFile As String = "tmp.txt"

        Try
            If Not thisDirectory.EndsWith("\") Then
                strTestFile = thisDirectory + "\" + strTestFile
            Else
                strTestFile = thisDirectory + strTestFile
            End If
            If Not IO.File.Exists(strTestFile) Then IO.File.WriteAllText(strTestFile, "-----------")

            retVal = IO.File.Exists(strTestFile)

        Catch ex As Exception
            retVal = False
        End Try

        Return retVal

    End Function

    ''' <summary>
    ''' Deletes files left in the temp folder and empties its subfolders, keeping .bmp files unless
    ''' deleteBMPFiles is True. Files go through DeleteTempFile, so files with a "~$" companion are
    ''' kept. A subfolder that has subfolders of its own is cleaned by a recursive call; one that
    ''' has none is removed once it holds no files. On Error Resume Next skips any statement that
    ''' fails, so locked files and folders are passed over silently.
    ''' </summary>
    Friend Shared Sub CleanupTempFiles(Optional ByVal otherFolder As String = "", Optional ByVal deleteBMPFiles As Boolean = False)
        On Error Resume Next
        Dim tempDir As String = GetTempDirectory()
        Dim aryFiles As String() = IO.Directory.GetFiles(tempDir)
        Dim fNumber As Integer = 0
        If otherFolder.Length > 0 Then
            If IO.Directory.Exists(otherFolder) Then
                tempDir = otherFolder
            End If
        End If

        If aryFiles.Length > 0 Then
            Dim UB As Integer = aryFiles.GetUpperBound(0)
            fNumber = 0
            Do While fNumber <= UB
                If aryFiles(fNumber).Length > 0 Then
                    ' Not binds tighter than Or, so this reads (not a .bmp) Or deleteBMPFiles:
                    ' names are lowercased first, so ".BMP" files are kept too while the flag is
                    ' False.
                    If Not aryFiles(fNumber).ToLower.EndsWith(".bmp") Or deleteBMPFiles Then
                        DeleteTempFile(aryFiles(fNumber))
                    End If
                End If
                fNumber += 1
            Loop
        End If

        Dim subNumber As Integer = 0
        Dim subFolders As String() = IO.Directory.GetDirectories(tempDir)
        If subFolders IsNot Nothing Then
            Dim UB As Integer = subFolders.GetUpperBound(0)
            subNumber = 0
            Do While subNumber <= UB

                ' Each subfolder's own files are handled here, before any folders nested inside
                ' it.
                aryFiles = IO.Directory.GetFiles(subFolders.GetValue(subNumber).ToString)
                If aryFiles IsNot Nothing Then
                    Dim UBf As Integer = aryFiles.GetUpperBound(0)
                    fNumber = 0
                    Do While fNumber <= UBf
                        If Not aryFiles(fNumber).ToLower.EndsWith(".bmp") Or deleteBMPFiles Then
                            DeleteTempFile(aryFiles(fNumber))
                        End If
                        fNumber += 1
                    Loop
                End If

                'RECURSIVE CALL
                Dim notCalled As Boolean = True
                Dim sfolds() As String = IO.Directory.GetDirectories(subFolders(subNumber))
                If sfolds IsNot Nothing Then
                    If sfolds.Length > 0 Then
                        ' The recursive call passes False for deleteBMPFiles, so .bmp files in
                        ' nested folders are kept whatever the caller asked.
                        CleanupTempFiles(subFolders(subNumber), False)
                        notCalled = False
                    End If
                End If

                If notCalled Then
                    ' Directory.Delete without the recursive flag removes only an empty folder;
                    ' any kept .bmp or in-use file leaves the folder in place.
                    If IO.Directory.Exists(subFolders(subNumber)) = True Then
                        Dim testArray As String() = IO.Directory.GetFiles(subFolders.GetValue(subNumber).ToString)
                        If testArray Is Nothing Then
                            IO.Directory.Delete(subFolders(subNumber)) ' - remove folder
                        Else
                            If testArray.Length = 0 Then
                                IO.Directory.Delete(subFolders(subNumber)) ' - remove folder
                            End If
                        End If
                    End If
                End If
                subNumber += 1
            Loop
        End If
        aryFiles = Nothing

    End Sub

    ''' <summary>
    ''' Deletes a file unless its name starts with "~$" or a companion named "~$" plus the same name
    ''' sits beside it: for "C:\T\a.docx" the check is for "C:\T\~$a.docx". Both cases leave the
    ''' file untouched, and errors are ignored.
    ''' </summary>
    Private Shared Sub DeleteTempFile(ByVal fileName As String)
        On Error Resume Next
        If IO.File.Exists(fileName) Then
            Dim tmpFile As String = IO.Path.GetFileName(fileName)
            If Not tmpFile.StartsWith("~$") Then
                tmpFile = fileName.Replace(tmpFile, "~$" + tmpFile)
                If Not IO.File.Exists(tmpFile) Then IO.File.Delete(fileName)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Returns the first unused numbered sibling of a path: for "C:\Logs\app.log" it tries
    ''' "C:\Logs\app_1.log", then "app_2.log" and so on. The path passed in is not itself checked,
    ''' nothing is renamed or copied, and an exception gives "".
    ''' </summary>
    Friend Shared Function FileNameArchive(ByVal origFilePath As String) As String
        Dim tmpPath As String = origFilePath
        Dim tmpExt As String = IO.Path.GetExtension(origFilePath)
        Dim tmpRec As String = origFilePath.Substring(0, origFilePath.Length - tmpExt.Length)
        Dim newName As String = ""
        Dim fNumber As Integer = 1
        Try
            newName = tmpRec + "_" + "1" + tmpExt
            Do Until Not IO.File.Exists(newName)
                fNumber += 1
                newName = tmpRec + "_" + fNumber.ToString + tmpExt
            Loop
            tmpPath = newName
        Catch ex As Exception
            gLogs.WriteToLog(ex, False, "")
            tmpPath = ""
        End Try
        Return tmpPath
    End Function

    ''' <summary>
    ''' Deletes files in dirPath except those ending ".dat" or ".bmp" in any case, then empties and
    ''' deletes each subfolder. Because DeleteFolder removes a folder recursively, the .dat and .bmp
    ''' exceptions hold only for files directly inside dirPath. An exception at one level stops that
    ''' level's pass and is logged without a message box.
    ''' </summary>
    Friend Shared Sub DeleteDirectoryContents(ByVal dirPath As String)
        Dim allFiles As String() = Nothing
        Dim thisFile As String = ""
        Dim thisDir As String = ""
        Dim fNumber As Integer = 0
        Try
            If dirPath.Length > 0 Then
                If IO.Directory.Exists(dirPath) Then
                    allFiles = IO.Directory.GetFiles(dirPath)
                    If allFiles IsNot Nothing Then
                        Dim UBf As Integer = allFiles.GetUpperBound(0)
                        fNumber = 0
                        Do While fNumber <= UBf
                            thisFile = allFiles(fNumber).ToLower
                            If thisFile.Length > 0 Then
                                If Not thisFile.EndsWith(".dat") Then
                                    If Not thisFile.EndsWith(".bmp") Then
                                        IO.File.Delete(allFiles(fNumber))
                                    End If
                                End If
                            End If
                            fNumber += 1
                        Loop
                    End If

                    allFiles = IO.Directory.GetDirectories(dirPath)
                    If allFiles IsNot Nothing Then
                        Dim UBf As Integer = allFiles.GetUpperBound(0)
                        fNumber = 0
                        Do While fNumber <= UBf
                            If allFiles(fNumber) IsNot Nothing Then
                                thisDir = allFiles(fNumber).ToString
                                If thisDir.Length > 0 Then
                                    DeleteDirectoryContents(thisDir)
                                    DeleteFolder(thisDir)
                                End If
                            End If
                            fNumber += 1
                        Loop
                    End If

                End If

            End If
        Catch ex As Exception
            gLogs.WriteErrorLog("DeleteDirectoryContents Error (PTH: " + dirPath + ")" _
                          & vbNewLine + ex.Message, ex.ToString, False)
        Finally
            allFiles = Nothing
        End Try
    End Sub

    ''' <summary>
    ''' Deletes the folder and everything under it; On Error Resume Next swallows failures such as a
    ''' missing folder or a locked file.
    ''' </summary>
    Friend Shared Sub DeleteFolder(ByVal strPath As String)

        On Error Resume Next
        Dim objPath As New IO.DirectoryInfo(strPath)
        objPath.Delete(True)

    End Sub

    ''' <summary>
    ''' Lists every file under a chosen folder in a table and opens the exported result. The flow
    ''' is: optional yes/no question, folder picker, ReadDirectoryAndSubFolders for the folder tree,
    ''' a distinct sorted list of file paths, a seven-column DataTable, gExcel.ExportData, then
    ''' LaunchFile on the output. Declining the question or cancelling the picker ends the method
    ''' quietly.
    ''' </summary>
    Friend Shared Sub ReadFileInfoInFolder(Optional ByVal showMessages As Boolean = True)

        Dim startFolder As String = ""
        Dim strAry As String() = Nothing
        Dim dataCollection As ArrayList = New ArrayList
        Dim fileCollection As ArrayList = New ArrayList
        Dim cntr As Integer = 0
        Dim filCntr As Integer = 0

        Try
            If showMessages Then
                Dim userMessage As String = "This utility reads file names and folders within a folder you select, including" _
                    & vbNewLine + vbNewLine + "     -- File Size" _
                    & vbNewLine + "     -- Date Created" _
                    & vbNewLine + "     -- Date Last Modified " _
                    & vbNewLine + "     -- Date Last Accessed." _
                    & vbNewLine + vbNewLine + "Do you want to proceed?"
                If dlgQuestion.ShowQuestion(userMessage, "Create File Information Report?", "fMain") = False Then Exit Sub
            End If

            startFolder = ShowOpenFolder("Open Folder", "")

            If startFolder.Length > 0 Then
                Dim scAC As String = startFolder

                fileCollection.Clear()
                ' dataCollection starts empty, so it receives the chosen folder followed by every
                ' folder beneath it, each with a trailing backslash.
                If ReadDirectoryAndSubFolders(dataCollection, startFolder, True) = True Then
                    cntr = 0
                    Do While cntr <= dataCollection.Count - 1
                        If dataCollection.Item(cntr).ToString.Length > 0 Then
                            strAry = IO.Directory.GetFiles(dataCollection.Item(cntr).ToString)
                            If strAry IsNot Nothing Then
                                Dim UBf As Integer = strAry.GetUpperBound(0)
                                filCntr = 0
                                Do While filCntr <= UBf
                                    If strAry(filCntr).Length > 0 Then
                                        ' ArrayList.Contains is a linear scan, so removing
                                        ' duplicates here costs time proportional to the square of
                                        ' the file count on large trees.
                                        If Not fileCollection.Contains(strAry(filCntr)) Then fileCollection.Add(strAry(filCntr))
                                    End If
                                    filCntr += 1
                                Loop
                            End If
                        End If
                        cntr += 1
                    Loop

                    If fileCollection.Count > 0 Then
                        ' Sorting full paths groups files by folder; ArrayList.Sort uses the
                        ' default comparer, which compares strings by the current culture.
                        fileCollection.Sort()

                        ' Names and types are parallel arrays: the first and fourth columns are
                        ' INT and the rest VARCHAR, so dates are stored as already formatted text.
                        Dim flds As String() = "Item_No|Folder_Name|File_Name|File_Size|Date_Created|Date_Last_Modified|Date_Last_Accessed".Split(CChar("|"))
                        Dim typs As String() = "INT|VARCHAR|VARCHAR|INT|VARCHAR|VARCHAR|VARCHAR".Split(CChar("|"))
                        Dim dtable As DataTable = gData.CreateEmptyTable(flds, typs, "FileInfo", False)
                        If dtable IsNot Nothing Then

                            cntr = 0
                            Do While cntr <= fileCollection.Count - 1
                                Dim nr As DataRow = dtable.NewRow
                                ' Item numbers start at 1 and follow the sorted order.
                                nr("Item_No") = cntr + 1
                                Dim dirName As String = IO.Path.GetDirectoryName(fileCollection.Item(cntr))
                                nr("Folder_Name") = dirName
                                nr("File_Name") = IO.Path.GetFileName(fileCollection.Item(cntr))

                                Dim fInfo As IO.FileInfo = New IO.FileInfo(fileCollection.Item(cntr).ToString)
                                ' File size in bytes; a file deleted since the scan throws when
                                ' FileInfo reads it, which ends the report through the handler.
                                nr("File_Size") = fInfo.Length
                                ' Each timestamp is written as the current culture's short date, a
                                ' space, and short time.
                                nr("Date_Created") = fInfo.CreationTime.ToShortDateString + " " + fInfo.CreationTime.ToShortTimeString
                                nr("Date_Last_Modified") = fInfo.LastWriteTime.ToShortDateString + " " + fInfo.LastWriteTime.ToShortTimeString
                                nr("Date_Last_Accessed") = fInfo.LastAccessTime.ToShortDateString + " " + fInfo.LastAccessTime.ToShortTimeString

                                dtable.Rows.Add(nr)
                                cntr += 1
                            Loop


                            'using this to send to excel
                            Dim outputFile As String = ""
                            Dim cntEx As Integer = 0
                            ' The report counts as produced only when the export returns a
                            ' positive count and outputFile then names an existing file; only then
                            ' is it logged and opened.
                            cntEx = gExcel.ExportData(dtable, outputFile, False, False, True, "")
                            If cntEx > 0 And IO.File.Exists(outputFile) Then
                                gLogs.WriteErrorLog(cntEx.ToString + " items exported for selected search criteria", "", False)

                                LaunchFile(outputFile, 0, 0)
                            End If

                        End If

                    End If
                End If
            End If

        Catch ex As Exception
            gLogs.WriteErrorLog("ReadFileInfoInFolder" _
                          & vbNewLine + ex.Message, ex.ToString, showMessages)
        Finally
            ' The Finally block clears both lists whether or not the report succeeded.
            strAry = Nothing
            dataCollection.Clear()
            fileCollection.Clear()
        End Try

    End Sub

    ''' <summary>
    ''' Collects startDirectory and, when searchSubFolders is True, every folder beneath it into
    ''' dirList, each normalized with a trailing backslash so the Contains checks compare like with
    ''' like. The walk is depth first: a child is added, then its whole subtree, then the next
    ''' child. A nested call that fails logs with a message and returns False, but its caller
    ''' ignores that value and goes on with the next folder.
    ''' </summary>
    Friend Shared Function ReadDirectoryAndSubFolders(ByRef dirList As ArrayList _
                                                     , ByVal startDirectory As String _
                                                     , ByVal searchSubFolders As Boolean) As Boolean
        Dim retState As Boolean = True
        Dim strDir As String = ""
        Dim folderNum As Integer = 0
        Dim i As Integer = 0

        Try
            strDir = CheckSeparator(startDirectory)
            If IO.Directory.Exists(strDir) Then
                ' The recursive call finds its start folder already added by the parent and skips
                ' it, so each folder appears once.
                If Not dirList.Contains(strDir) Then dirList.Add(strDir)
                If searchSubFolders Then
                    Dim arrayOfDirs() As String = IO.Directory.GetDirectories(strDir)
                    Dim UB As Integer = arrayOfDirs.GetUpperBound(0)
                    i = 0
                    Do While i <= UB
                        strDir = CheckSeparator(arrayOfDirs(i))
                        If Not dirList.Contains(strDir) Then
                            dirList.Add(strDir)
                            ReadDirectoryAndSubFolders(dirList, strDir, searchSubFolders)
                        End If
                        i += 1
                    Loop
                End If
            End If
        Catch ex As Exception
            retState = False
            gLogs.WriteErrorLog("ReadDirectoryAndSubFolders Failed" _
                          & vbNewLine + ex.Message, ex.ToString, True)
        End Try
        Return retState

    End Function


#End Region

#Region "Location"
    'Set and save location on registry, so that app opens in same location as last time
    Friend Shared Sub LocateMe(ByRef fDlg As System.Windows.Forms.Form _
        , Optional ByVal showMe As Boolean = True _
        , Optional ByVal altKey As String = "" _
        , Optional ByVal maximizeByDefault As Boolean = False _
        , Optional ByVal openOnPrimaryScreen As Boolean = False)
        ' Restores a form's saved size and position from gPrefs under the form's name or altKey,
        ' keeping them inside the working area. Missing values keep the form's current size and
        ' centre it; when showMe is True the form is hidden while it moves and shown afterwards.
        Dim dlgName As String = fDlg.Name
        Dim X As Integer = fDlg.Left 'this is to handle when not found in registry; this also happens when open on different computers
        Dim Y As Integer = fDlg.Top 'this is to handle when not found in registry
        Dim H As Integer = fDlg.Height 'this is to handle when not found in registry
        Dim W As Integer = fDlg.Width 'this is to handle when not found in registry
        Dim strData As String = ""
        Try

            If altKey.Length > 0 Then dlgName = altKey
            If showMe Then fDlg.Hide()

            fDlg.WindowState = FormWindowState.Normal
            ' Only border styles whose names contain "Sizable", namely Sizable and
            ' SizableToolWindow, have their size restored; fixed forms keep their designed size.
            If fDlg.FormBorderStyle.ToString.Contains("Sizable") Then
                'read height from registry
                strData = gPrefs.ReadSetting(dlgName, "Height", False)
                If strData.Length > 0 Then
                    If IsNumeric(strData) Then
                        ' A stored value must be numeric and positive to replace the current size;
                        ' anything else keeps it.
                        If CInt(strData) > 0 Then H = CInt(strData)
                    End If
                End If

                strData = gPrefs.ReadSetting(dlgName, "Width", False)
                If strData.Length > 0 Then
                    If IsNumeric(strData) Then
                        If CInt(strData) > 0 Then W = CInt(strData)
                    End If
                End If

                ' My.Computer.Screen is the primary screen, so a size saved on a larger monitor is
                ' cut to the primary working area; MinimumSize is applied afterwards and wins if
                ' the two conflict.
                If H > My.Computer.Screen.WorkingArea.Height Then H = My.Computer.Screen.WorkingArea.Height
                If W > My.Computer.Screen.WorkingArea.Width Then W = My.Computer.Screen.WorkingArea.Width

                'obey the form MinSize property
                If fDlg.MinimumSize.Height > 0 Then
                    If H < fDlg.MinimumSize.Height Then H = fDlg.MinimumSize.Height
                End If
                If fDlg.MinimumSize.Width > 0 Then
                    If W < fDlg.MinimumSize.Width Then W = fDlg.MinimumSize.Width
                End If

                'set size here -- maximize? after initialize components and load routine
                fDlg.Size = New Size(W, H)
            End If

            'set position and check that it falls within working area
            Dim wkArea As Rectangle = New Rectangle

            'Open on Primary Screen Option
            If openOnPrimaryScreen Then
                'open on primary screen
                Dim screens As Screen()
                ' The form first jumps to the primary screen's corner; the position worked out
                ' below then replaces that location.
                screens = Screen.AllScreens
                For Each srn As Screen In screens
                    If srn.Primary Then
                        wkArea = srn.WorkingArea
                        fDlg.Location = wkArea.Location
                        Exit For
                    End If
                Next
                screens = Nothing

            Else
                'open on same screen where saved
                wkArea = My.Computer.Screen.WorkingArea
            End If

            'Y Position 
            strData = gPrefs.ReadSetting(dlgName, "Top", False)
            ' A stored Top of zero or more is used as is; a negative or missing one centres the
            ' form vertically. Example: working height 1040 and H of 600 give (1040 - 600) / 2 =
            ' 220; CInt rounds halves to even, so 441 / 2 = 220.5 also gives 220.
            If strData.Length > 0 Then
                If IsNumeric(strData) Then
                    If CInt(strData) >= 0 Then
                        Y = CInt(strData)
                    Else
                        Y = CInt((wkArea.Height - H) / 2)
                    End If
                    ' A window whose bottom would pass the working area is lifted to end 10 pixels
                    ' above it, using the form's height after the resize.
                    If Y + fDlg.Height > wkArea.Height Then Y = wkArea.Height - fDlg.Height - 10
                End If

            Else
                Y = CInt((wkArea.Height - H) / 2)
            End If
            ' A negative result, from a form taller than the working area, is clamped to the top
            ' edge.
            If Y < 0 Then Y = 0

            'X Position 
            strData = gPrefs.ReadSetting(dlgName, "Left", False)
            ' Left follows the same rules as Top, but there is no check against the right edge.
            If strData.Length > 0 Then
                If IsNumeric(strData) Then
                    If CInt(strData) >= 0 Then
                        X = CInt(strData)
                    Else
                        X = CInt((wkArea.Width - W) / 2)
                    End If
                End If
            Else
                X = CInt((wkArea.Width - W) / 2)
            End If

            fDlg.Location = New Point(X, Y)
            If showMe Then fDlg.Show()

        Catch ex As Exception
            gLogs.WriteToLog(ex, False, "")
        End Try
    End Sub

    'Save location on registry so that app opens in same location as last time
    Friend Shared Sub LocateMeSave(ByRef fDlg As System.Windows.Forms.Form _
        , Optional ByVal altKey As String = "")
        ' Saves the form's placement under the form name or altKey; use the same key later passed
        ' to LocateMe.
        Dim dlgName As String = fDlg.Name
        Try
            If altKey.Length > 0 Then dlgName = altKey

            ' Only coordinates above zero are saved, so a form at the screen edge or on a monitor
            ' placed left of or above the primary keeps its previous stored value.
            If fDlg.Top > 0 Then gPrefs.SaveSetting(dlgName, "Top", fDlg.Top.ToString, False)
            If fDlg.Left > 0 Then gPrefs.SaveSetting(dlgName, "Left", fDlg.Left.ToString, False)

            If fDlg.FormBorderStyle.ToString.Contains("Sizable") Then
                Dim isMax As String = "0"
                ' Maximized and minimized both count as "1", and then Height and Width are not
                ' saved, so the last normal size survives; LocateMe reads neither the Maximize nor
                ' the Splitter value.
                If fDlg.WindowState = FormWindowState.Maximized Or fDlg.WindowState = FormWindowState.Minimized Then
                    isMax = "1"
                End If
                gPrefs.SaveSetting(dlgName, "Maximize", isMax, False)

                If isMax = "0" Then
                    gPrefs.SaveSetting(dlgName, "Height", fDlg.Height.ToString, False)
                    gPrefs.SaveSetting(dlgName, "Width", fDlg.Width.ToString, False)
                End If
            End If

            ' Finds the first control named "SplitContainer1" anywhere in the form, searching
            ' nested containers; a control of that name that is not a SplitContainer makes CType
            ' throw, and the handler logs it without a message.
            Dim splitF() As System.Windows.Forms.Control = fDlg.Controls.Find("SplitContainer1", True)
            If splitF IsNot Nothing Then
                If splitF.Length > 0 Then
                    Dim splitContainer As SplitContainer = CType(splitF(0), SplitContainer)
                    If splitContainer IsNot Nothing Then
                        gPrefs.SaveSetting(dlgName, "Splitter", splitContainer.SplitterDistance.ToString, False)
                    End If
                End If
            End If

        Catch ex As Exception
            gLogs.WriteToLog(ex, False, "")
        End Try
    End Sub

    ''' <summary>
    ''' Sets workRec to the primary screen's working area. A form named "fMain" goes to its top-left
    ''' corner; any other form is centred from the working area's width and height: 1920 x 1040 with
    ''' an 800 x 600 form gives x = 960 - 400 = 560 and y = 520 - 300 = 220.
    ''' </summary>
    Friend Shared Sub MoveToPrimaryScreen(ByRef workRec As Rectangle, ByRef thisForm As Form)
        Dim screens As Screen()
        Dim x As Integer = 0
        Dim y As Integer = 0
        Try
            screens = Screen.AllScreens
            For Each srn As Screen In screens
                If srn.Primary Then
                    workRec = srn.WorkingArea
                    If thisForm.Name = "fMain" Then
                        thisForm.Location = workRec.Location
                    Else
                        x = CInt(workRec.Width / 2 - thisForm.Width / 2)
                        y = CInt(workRec.Height / 2 - thisForm.Height / 2)
                        thisForm.Location = New Point(x, y)
                    End If
                    Exit For
                End If
            Next
        Catch ex As Exception
            gLogs.WriteToLog(ex, True, "")
        Finally
            screens = Nothing
        End Try
    End Sub

    ''' <summary>
    ''' Moves the form to the top-left of the first non-primary screen in Screen.AllScreens order
    ''' and sets workRec to its working area; with a single monitor neither changes.
    ''' </summary>
    Friend Shared Sub MoveToNonPrimaryScreen(ByRef workRec As Rectangle, ByRef thisForm As Form)
        Dim screens As Screen()
        Try
            screens = Screen.AllScreens
            For Each srn As Screen In screens
                If Not srn.Primary Then
                    workRec = srn.WorkingArea
                    thisForm.Location = workRec.Location
                    Exit For
                End If
            Next
        Catch ex As Exception
            gLogs.WriteToLog(ex, True, "")
        Finally
            screens = Nothing
        End Try
    End Sub

    ''' <summary>
    ''' True when the form's top-left corner falls within the primary working area's bounds as
    ''' tested here; the form's size is not considered, so a form that hangs off an edge still
    ''' counts.
    ''' </summary>
    Friend Shared Function AmIOnThePrimaryScreen(ByRef thisForm As Form) As Boolean
        Dim retState As Boolean = False
        Dim screens As Screen()
        Dim workRec As Rectangle = New Rectangle
        Try
            screens = Screen.AllScreens
            For Each srn As Screen In screens
                If srn.Primary Then
                    workRec = srn.WorkingArea
                    If thisForm.Location.X >= workRec.Location.X And thisForm.Location.X <= workRec.Width _
                    And thisForm.Location.Y >= workRec.Location.Y And thisForm.Location.Y <= workRec.Height Then
                        retState = True
                        Exit For
                    End If
                End If
            Next
        Catch ex As Exception
            gLogs.WriteToLog(ex, True, "")
        Finally
            screens = Nothing
        End Try
        Return retState
    End Function

#End Region

#Region "Web"
    ''' <summary>
    ''' Downloads a URL to a local path, deleting any existing file first so success can be judged
    ''' by whether the file now exists. An empty URL returns True without downloading, and
    ''' exceptions return False without being logged.
    ''' </summary>
    Friend Shared Function DownloadFileFromWeb(ByVal webFilePath As String, ByVal localFilePath As String) As Boolean
        Dim retState As Boolean = True
        Try
            If webFilePath.Length > 0 Then
                If IO.File.Exists(localFilePath) Then IO.File.Delete(localFilePath)
                My.Computer.Network.DownloadFile(webFilePath, localFilePath)
                retState = IO.File.Exists(localFilePath)
            End If
        Catch ex As Exception
            retState = False
        End Try
        Return retState

    End Function

    ''' <summary>
    ''' Reads a shortcut file's target through the WScript.Shell COM object with late binding;
    ''' CreateShortcut opens the shortcut object without saving it, and TargetPath gives its target.
    ''' Errors are logged without a message and return "".
    ''' </summary>
    Friend Shared Function URLFromPath(ByVal filePath As String) As String
        Dim urlPath As String = ""
        Dim wshShell As Object = CreateObject("WScript.Shell")
        Dim urlLink As Object = Nothing
        Try
            If filePath.Length > 0 Then
                If wshShell IsNot Nothing Then
                    urlLink = wshShell.CreateShortcut(filePath)
                    urlPath = urlLink.TargetPath
                End If
            End If

        Catch ex As Exception
            gLogs.WriteToLog(ex, False, "")
        Finally
            wshShell = Nothing
            urlLink = Nothing
        End Try

        Return urlPath

    End Function

    ''' <summary>
    ''' Opens a website in the default browser
    ''' Examples:
    ''' - www.google.com
    ''' - ftp://foo.com
    ''' </summary>
    ''' <param name="webUrl">Url to be opened</param>
    ''' <remarks></remarks>
    Friend Shared Sub OpenWebSite(ByVal webUrl As String)
        Try
            If webUrl.Length > 0 Then
                If Not webUrl.ToLower.StartsWith("http") Then
                    If Not webUrl.ToLower.StartsWith("ftp") Then
                        webUrl = "http://" & webUrl
                    End If
                End If

                If Environment.OSVersion.Platform = PlatformID.Unix Then
                    ' Mono cannot open an address through the shell; xdg-open hands it to the
                    ' system's browser.
                    System.Diagnostics.Process.Start("xdg-open", Chr(34) & webUrl & Chr(34))
                Else
                    ' Process.Start with an address hands it to the shell, which opens the default
                    ' browser; failures are logged with a message.
                    System.Diagnostics.Process.Start(webUrl)
                End If
            End If
        Catch ex As Exception
            gLogs.WriteToLog(ex, True, "")
        End Try
    End Sub

#End Region

#Region "Other Utilities"

    Friend Shared Function TextIsWebsite(ByVal thisText As String) As Boolean
        Dim retVal As Boolean = False
        Try
            thisText = thisText.ToLower
            'TEXT IS WEBSITE
            If thisText.StartsWith("https://") _
                            Or thisText.StartsWith("http://") _
                            Or thisText.StartsWith("ftp://") _
                            Or thisText.Contains("www.") _
                            Then
                retVal = True
            End If
        Catch ex As Exception
            retVal = False
            gLogs.WriteToLog(ex, True, "")
        End Try
        Return retVal
    End Function

    ''' <summary>
    ''' Returns 32 uppercase hex characters of a new GUID without dashes; callers here take 8- or
    ''' 10-character prefixes as short unique names.
    ''' </summary>
    Friend Shared Function CreateUniqueID() As String
        Dim thisGUID As String = System.Guid.NewGuid.ToString.ToUpper()
        Return thisGUID.Replace("-", "")
    End Function

    ''' <summary>
    ''' Returns the per-user work folder: the application title as a subfolder of Documents, or of
    ''' the program's own folder when that sits on a removable drive, ending in a backslash. The
    ''' folder is not created here; GetTempDirectory's CreateDirectory call creates it along with
    ''' "_temp".
    ''' </summary>
    Friend Shared Function UserFolderPath() As String
        On Error Resume Next
        UserFolderPath = ""
        Dim appName As String = My.Application.Info.Title

        If IsDriveRemoveable(My.Application.Info.DirectoryPath) Then
            'if running on a flash drive or thumb drive
            UserFolderPath = My.Application.Info.DirectoryPath + "\" + appName + "\"
        Else
            UserFolderPath = Environment.GetFolderPath(Environment.SpecialFolder.Personal) + "\" + appName + "\"
        End If

    End Function

    ''' <summary>
    ''' Finds the first drive whose name starts with the same letter as the path,
    ''' case-insensitively, and reports whether it is removable; no match, for instance a network
    ''' path starting with "\\", gives False. An empty path means the program's folder.
    ''' </summary>
    Friend Shared Function IsDriveRemoveable(ByVal useThisPath As String) As Boolean
        Dim bolRetVal As Boolean = False
        If useThisPath.Length = 0 Then useThisPath = My.Application.Info.DirectoryPath
        Dim origLetter As String = useThisPath.Substring(0, 1).ToUpper
        Dim allDrives As IO.DriveInfo() = IO.DriveInfo.GetDrives()
        For Each d As IO.DriveInfo In allDrives
            Dim testLetter As String = d.Name.ToString.ToUpper
            testLetter = testLetter.Substring(0, 1)
            If origLetter = testLetter.ToUpper Then
                If d.DriveType = IO.DriveType.Removable Then bolRetVal = True
                Exit For
            End If
        Next
        Return bolRetVal
    End Function

    Friend Shared Sub WriteSystemInfoToFile(ByVal showMessages As Boolean _
                                            , Optional ByVal readApplicationList As Boolean = True)

        ' Writes ReadSystemInfo's report to SystemInfo.txt on the desktop, replacing any earlier
        ' one, and opens it; with showMessages the user is asked first and can decline.
        Dim outputFile As String = Environment.GetFolderPath(Environment.SpecialFolder.Desktop) + "\SystemInfo.txt"

        Try

            If showMessages Then
                Dim userMessage As String = "This utility will write the results of scanning your System Information to a text file on your desktop." _
                    + vbNewLine + vbNewLine + "This information can be helpful when troubleshooting an issue or resolving hardware problems." _
                    + vbNewLine + vbNewLine + "Do you want to proceed?"
                If dlgQuestion.ShowQuestion(userMessage, "Create System Report?", "fMain") = False Then Exit Sub
            End If

            ' A new Linux account may have no desktop folder yet.
            IO.Directory.CreateDirectory(Environment.GetFolderPath(Environment.SpecialFolder.Desktop))
            If IO.File.Exists(outputFile) Then IO.File.Delete(outputFile)
            ' ReadSystemInfo returns error text rather than "" when it fails, so a file is still
            ' written and opened in that case.
            Dim sysinfo As String = ReadSystemInfo(showMessages, readApplicationList)

            If sysinfo.Length > 0 Then
                ' The old file was deleted above, so appending creates a fresh file holding only
                ' this report.
                IO.File.AppendAllText(outputFile, sysinfo)
                If IO.File.Exists(outputFile) Then
                    LaunchFile(outputFile, 0, 0)
                End If
            End If


        Catch ex As Exception
            gLogs.WriteToLog(ex, True, "")
        End Try

    End Sub

    ''' <summary>
    ''' Builds the plain-text system report section by section: header, memory, drives, other
    ''' hardware, user and, optionally, installed programs. Each section is a title, _breakMajor,
    ''' padded label lines and _breakMinor. Progress messages go to the main form and are cleared in
    ''' the Finally block; any exception replaces the whole report with the error text.
    ''' </summary>
    Private Shared Function ReadSystemInfo(ByVal showMessages As Boolean _
                                           , Optional ByVal readApplicationList As Boolean = True) As String
        Dim retVal As String = ""
        Dim osPlatform As Boolean = False
        Dim plaform As String = "64 Bit"
        Dim scrWidth As Integer = My.Computer.Screen.Bounds.Size.Width
        Dim scrHeight As Integer = My.Computer.Screen.Bounds.Size.Height
        Dim strDetail As String = ""
        Dim intMem As ULong = 0
        Dim lngVal As Long = 0
        Dim intCtr As Integer = 0

        Try
            ' IntPtr.Size is 4 in a 32-bit process, so this reports the process bitness, which on
            ' a 64-bit system can still be "32 Bit".
            If IntPtr.Size = 4 Then plaform = "32 Bit"
            ShowProgressBar("Gathering System Information...")

            retVal = "System Information" + vbNewLine + DateTime.Now.ToString & vbNewLine
            retVal += "Generated By:  " + gApp.AppTitle + _breakMajor
            retVal += "Computer Name:".PadRight(_padSpace, CChar(" ")) + My.Computer.Name + vbNewLine
            retVal += "OS Name:".PadRight(_padSpace, CChar(" ")) + My.Computer.Info.OSFullName + vbNewLine
            retVal += "OS Platform:".PadRight(_padSpace, CChar(" ")) + My.Computer.Info.OSPlatform + vbNewLine
            retVal += "OS Version:".PadRight(_padSpace, CChar(" ")) + My.Computer.Info.OSVersion + vbNewLine
            retVal += "Culture/Language:".PadRight(_padSpace, CChar(" ")) + My.Computer.Info.InstalledUICulture.DisplayName + vbNewLine
            retVal += "System:".PadRight(_padSpace, CChar(" ")) + plaform + vbNewLine
            retVal += _breakMinor

            '---------------------------------------------------------
            'memory info
            strDetail = "Memory Information" + _breakMajor
            ' CULng rounds each division to the nearest whole number, halves to even, so a
            ' megabyte figure can differ by one from plain truncation.
            intMem = CULng(My.Computer.Info.TotalPhysicalMemory / _byteDiv)
            intMem = CULng(intMem / _byteDiv)
            strDetail += "Physical Memory:".PadRight(_padSpace, CChar(" ")) + FormatNumber(intMem, 0) + " MB" + vbNewLine
            intMem = CULng(My.Computer.Info.AvailablePhysicalMemory / _byteDiv)
            intMem = CULng(intMem / _byteDiv)
            strDetail += "Available Physical Memory:".PadRight(_padSpace, CChar(" ")) + FormatNumber(intMem, 0) + " MB" + vbNewLine
            intMem = CULng(My.Computer.Info.TotalVirtualMemory / _byteDiv)
            intMem = CULng(intMem / _byteDiv)
            strDetail += "Virtual Memory:".PadRight(_padSpace, CChar(" ")) + FormatNumber(intMem, 0) + " MB" + vbNewLine
            intMem = CULng(My.Computer.Info.AvailableVirtualMemory / _byteDiv)
            intMem = CULng(intMem / _byteDiv)
            strDetail += "Available Virtual Memory:".PadRight(_padSpace, CChar(" ")) + FormatNumber(intMem, 0) + " MB" + vbNewLine
            retVal += strDetail + _breakMinor

            '---------------------------------------------------------
            'drive info
            ShowProgressBar("Reading Drive Information...")
            strDetail = "Drive Information" + _breakMajor
            For Each drive As IO.DriveInfo In IO.DriveInfo.GetDrives()
                ' Drives that are not ready, such as an empty card reader, are skipped, since
                ' their size and label properties would throw.
                If drive.IsReady = True Then
                    strDetail += "Volume Label:".PadRight(_padSpace, CChar(" ")) + drive.VolumeLabel.ToString() + vbNewLine
                    ' The "Drive Name" line shows the file system format, such as NTFS, not the
                    ' drive letter.
                    strDetail += "Drive Name:".PadRight(_padSpace, CChar(" ")) + drive.DriveFormat.ToString() + vbNewLine
                    strDetail += "Drive Type:".PadRight(_padSpace, CChar(" ")) + drive.DriveType.ToString() + vbNewLine
                    lngVal = drive.TotalSize
                    lngVal = CLng(lngVal / _byteDiv)
                    lngVal = CLng(lngVal / _byteDiv)
                    strDetail += "Total Size:".PadRight(_padSpace, CChar(" ")) + FormatNumber(lngVal, 0) + " MB" + vbNewLine
                    lngVal = drive.AvailableFreeSpace
                    lngVal = CLng(lngVal / _byteDiv)
                    lngVal = CLng(lngVal / _byteDiv)
                    strDetail += "Free Space:".PadRight(_padSpace, CChar(" ")) + FormatNumber(lngVal, 0) + " MB" + vbNewLine
                End If
            Next
            retVal += strDetail + _breakMinor

            '---------------------------------------------------------
            'other hardware
            ShowProgressBar("Reading Other Hardware Information...")
            strDetail = "Other Hardware Information" + _breakMajor
            strDetail += "Processor Count:".PadRight(_padSpace, CChar(" ")) + Environment.ProcessorCount.ToString + vbNewLine
            strDetail += "Screen Resolution:".PadRight(_padSpace, CChar(" ")) + scrWidth.ToString + " x " + scrHeight.ToString + vbNewLine
            strDetail += "Mouse Info:".PadRight(_padSpace, CChar(" "))

            Dim tmpMouse As String = "No Wheel"
            If My.Computer.Mouse.WheelExists Then tmpMouse = "Has Wheel"
            If My.Computer.Mouse.ButtonsSwapped Then tmpMouse += "; Right/Left Buttons Are Swapped"
            strDetail += tmpMouse + vbNewLine

            tmpMouse = ""
            ' Each serial port goes on its own line indented with "  -- "; with none, the single
            ' line "Not Available" is written instead.
            For intCtr = 0 To My.Computer.Ports.SerialPortNames.Count - 1
                tmpMouse += "  -- " + My.Computer.Ports.SerialPortNames.Item(intCtr).ToString + vbNewLine
            Next
            If tmpMouse.Length > 0 Then
                tmpMouse = "Serial Ports:" + vbNewLine + tmpMouse
                strDetail += tmpMouse + vbNewLine
            Else
                strDetail += "Serial Ports:".PadRight(_padSpace, CChar(" ")) + "Not Available" + vbNewLine
            End If
            retVal += strDetail + _breakMinor

            '---------------------------------------------------------
            'user info
            ShowProgressBar("Reading User Information...")
            strDetail = "Current User Information" + _breakMajor
            strDetail += "User Name:".PadRight(_padSpace, CChar(" ")) + Environment.UserName + vbNewLine
            strDetail += "Domain Name:".PadRight(_padSpace, CChar(" ")) + Environment.UserDomainName + vbNewLine
            strDetail += "Machine Name:".PadRight(_padSpace, CChar(" ")) + Environment.MachineName + vbNewLine
            retVal += strDetail + _breakMinor

            ' readApplicationList lets callers leave out the slow scan of program folders.
            If readApplicationList Then
                '---------------------------------------------------------
                'installed applications
                retVal += InstalledApplications() + _breakMinor
            End If

        Catch ex As Exception
            retVal = "ReadSystemInfo:" & vbNewLine & ex.Message & vbNewLine & ex.ToString
        Finally
            ShowProgressBar("")
        End Try

        Return retVal

    End Function

    ''' <summary>
    ''' Lists .exe files found under the top-level folders of Program Files and, if present, of the
    ''' fixed "C:\Program Files (x86)\" path, skipping folders whose files cannot be listed. The
    ''' paths are merged without duplicates, sorted and written one per line under an "Applications"
    ''' title. An exception replaces the list with error text.
    ''' </summary>
    Private Shared Function InstalledApplications() As String
        Dim retStr As String = Environment.GetFolderPath(Environment.SpecialFolder.ProgramFiles)
        Dim collectionEXE As ArrayList = New ArrayList
        Dim tmpStr As String = ""
        Dim strAry As String()

        Try
            ShowProgressBar("Reading Installed Applications...")
            tmpStr = "Applications" + _breakMajor
            ' retStr first holds the Program Files path, then is reused for the second folder.
            strAry = If(IO.Directory.Exists(retStr), IO.Directory.GetDirectories(retStr), Nothing)
            If strAry IsNot Nothing Then
                For Each str As String In strAry
                    If HasAccess(str) Then
                        ShowProgressBar("Reading .Exes in " + str + "...")
                        Dim tempAry As ArrayList = ReadEXEFromFolder(str)
                        If tempAry.Count > 0 Then
                            For Each tStr As String In tempAry
                                If Not collectionEXE.Contains(tStr) Then collectionEXE.Add(tStr)
                            Next
                        End If
                    End If
                Next
            End If

            retStr = "C:\Program Files (x86)\"
            If IO.Directory.Exists(retStr) Then
                strAry = IO.Directory.GetDirectories(retStr)
                If strAry IsNot Nothing Then
                    For Each str As String In strAry
                        If HasAccess(str) Then
                            ShowProgressBar("Reading Exes in " + str + "...")
                            Dim tempAry As ArrayList = ReadEXEFromFolder(str)
                            If tempAry.Count > 0 Then
                                For Each tStr As String In tempAry
                                    If Not collectionEXE.Contains(tStr) Then collectionEXE.Add(tStr)
                                Next
                            End If
                        End If
                    Next
                End If
            End If

            collectionEXE.Sort()

            For Each str As String In collectionEXE
                tmpStr += str + vbNewLine
            Next
            tmpStr += vbNewLine

        Catch ex As Exception
            tmpStr = "InstalledApplications:" & vbNewLine & ex.Message & vbNewLine & ex.ToString
        End Try

        Return tmpStr

    End Function

    ''' <summary>
    ''' Returns every path ending ".exe" in a folder and, recursively, in each subfolder whose files
    ''' can be listed. The match is case-sensitive, so ".EXE" is not included; an exception is
    ''' logged with a message and the list gathered so far is returned.
    ''' </summary>
    Private Shared Function ReadEXEFromFolder(ByVal folderPath As String) As ArrayList
        Dim [paramArray] As ArrayList = New ArrayList
        Try
            If IO.Directory.Exists(folderPath) Then
                Dim collection As String() = IO.Directory.GetFiles(folderPath)
                For Each tStr As String In collection
                    If tStr.EndsWith(".exe") Then [paramArray].Add(tStr)
                Next
                collection = IO.Directory.GetDirectories(folderPath)
                If collection IsNot Nothing Then
                    For Each tStr As String In collection
                        If tStr.Length > 0 Then
                            If HasAccess(tStr) Then
                                Dim fArray As ArrayList = ReadEXEFromFolder(tStr)
                                If fArray.Count > 0 Then
                                    For Each fStr As String In fArray
                                        [paramArray].Add(fStr)
                                    Next
                                End If
                            End If
                        End If
                    Next
                End If
            End If
        Catch ex As Exception
            gLogs.WriteToLog(ex, True, "")
        End Try
        Return [paramArray]
    End Function

    ''' <summary>
    ''' True when the folder's files can be listed; it tests listing only, not reading or writing
    ''' files.
    ''' </summary>
    Private Shared Function HasAccess(ByVal folderPath As String) As Boolean
        Dim retVal As Boolean = True
        Dim strary As String() = Nothing
        Try
            strary = IO.Directory.GetFiles(folderPath)
        Catch ex As Exception
            retVal = False
        Finally
            strary = Nothing
        End Try
        Return retVal
    End Function


    ''' <summary>
    ''' Turns a DataTable into the fixed-width text of ArrangeTableIntoText after sorting it.
    ''' allFlds, allTyps and allFrmts are pipe lists of equal length, matched by position. Setting
    ''' Sort on the table's DefaultView changes the caller's own view, which stays sorted after the
    ''' call. Failures are logged with a message and return "".
    ''' </summary>
    Friend Shared Function ConvertDataToText(ByRef dtTable As DataTable _
                                                                   , ByVal allFlds As String _
                                                                   , ByVal allTyps As String _
                                                                   , ByVal allFrmts As String _
                                                                   , ByVal fontSize As Single _
                                                                   , ByVal pageOrientation As Integer _
                                                                   , Optional ByVal reportTitle As String = "" _
                                                                   , Optional ByVal addSpacing As Boolean = True _
                                                                   , Optional ByVal adjustedMaxCharsPerLine As Integer = 0 _
                                                                   , Optional ByVal showPasswords As Boolean = False _
                                                                   , Optional ByVal sortText As String = "") As String
        Dim reportText As String = ""
        Dim dtView As DataView = Nothing
        Dim ary As String() = allFlds.Split(CChar(_delimPipe))
        Dim typs As String() = allTyps.Split(CChar(_delimPipe))
        Dim frmts As String() = allFrmts.Split(CChar(_delimPipe))
        Dim cntr As Integer = 0

        Try
            ' Without a sort, every VARCHAR field is sorted ascending in field order: fields
            ' "Name|Age|City" with types "VARCHAR|INT|VARCHAR" give "Name ASC, City ASC", Trim
            ' removing the final space and TrimEnd the comma. With no VARCHAR field the sort stays
            ' "" and rows keep their order.
            If sortText.Length = 0 Then
                'create default sort by varchars only 
                Dim UB As Integer = ary.GetUpperBound(0)
                cntr = 0
                Do While cntr <= UB
                    Dim tmpType As String = typs(cntr)
                    If tmpType = gData.FLDTYPE_VARCHAR Then
                        sortText += ary(cntr) + " ASC, "
                    End If
                    cntr += 1
                Loop
                If sortText.Length > 0 Then
                    sortText = sortText.Trim
                    sortText = sortText.TrimEnd(CChar(","))
                End If
            End If

            dtView = dtTable.DefaultView
            dtView.Sort = sortText
            ' ToTable copies the rows in view order, so the formatter sees them sorted.
            Dim table As DataTable = dtView.ToTable
            reportText = ArrangeTableIntoText(table, ary, typs, frmts, fontSize, pageOrientation, addSpacing, adjustedMaxCharsPerLine, reportTitle, showPasswords)

        Catch ex As Exception
            gLogs.WriteErrorLog("ConvertDataToText:" & vbNewLine & ex.Message, ex.ToString, True)

        Finally
            ary = Nothing
            typs = Nothing
            frmts = Nothing
            dtView = Nothing
        End Try

        Return reportText

    End Function

    ''' <summary>
    ''' Lays out each row as label lines: labels are field names with underscores as spaces and a
    ''' colon, padded to the longest name plus three, with values after them. Rows are separated by
    ''' a dashed line as wide as the page and, with addSpacing, a blank line; a title, if any, is
    ''' framed by lines of "=". Fields whose name contains "keyid" in any case, or whose format is
    ''' "rtf", are left out.
    ''' </summary>
    Friend Shared Function ArrangeTableIntoText(ByRef dtTable As DataTable _
                                                                      , ByVal flds() As String _
                                                                      , ByVal typs() As String _
                                                                      , ByVal frmts() As String _
                                                                      , ByVal fontSize As Single _
                                                                      , ByVal pageOrientation As Integer _
                                                                      , Optional ByVal addSpacing As Boolean = True _
                                                                      , Optional ByVal adjustedMaxCharsPerLine As Integer = 0 _
                                                                      , Optional ByVal reportTitle As String = "" _
                                                                      , Optional ByVal showPasswords As Boolean = False) As String


        Dim maxCharsPerLine As Integer = CalculateMaxCharsPerLine(fontSize, pageOrientation) - 2
        ' With no page width (no printer, or a font size other than 8, 9 or 10) the line is 76
        ' characters wide: 6.5 inches at 10 points, less the two.
        If maxCharsPerLine < 1 Then maxCharsPerLine = 76
        ' A caller-supplied width can only narrow the line, never widen it past the page.
        If adjustedMaxCharsPerLine > 0 Then
            If adjustedMaxCharsPerLine < maxCharsPerLine Then
                maxCharsPerLine = adjustedMaxCharsPerLine
            End If
        End If

        ' middle is the row separator and topbottom the title frame, both exactly maxCharsPerLine
        ' characters.
        Dim middle As String = VB.StrDup(maxCharsPerLine, "-")
        Dim topbottom As String = middle.Replace("-", "=")
        Dim retText As String = ""
        Dim eachRec As String = ""
        Dim maxNameWidth As Integer = 0
        Dim x As Integer = 0
        Dim y As Integer = 0
        Dim lineNum As Integer = 0

        Try
            If reportTitle.Length > 0 Then
                'if there is a title, use it
                retText = topbottom + vbNewLine + reportTitle + vbNewLine + topbottom + vbNewLine
                If addSpacing Then retText += vbNewLine
            End If

            For x = 0 To flds.GetUpperBound(0)
                If flds(x).Length > maxNameWidth Then maxNameWidth = flds(x).Length
            Next
            ' With fields "Name" and "Home_Phone" the widest is 10, so labels pad to 13 and every
            ' value starts in column 14.
            maxNameWidth += 3 'allow for colon and two spaces

            With dtTable
                For y = 0 To .Rows.Count - 1
                    eachRec = ""
                    For x = 0 To flds.GetUpperBound(0)
                        Dim fld As String = flds(x)
                        If Not fld.ToLower.Contains("keyid") And Not frmts(x) = "rtf" Then
                            Dim fldVal As String = .Rows(y).Item(fld).ToString()
                            If fldVal.Length > 0 Then
                                Select Case typs(x)
                                    Case gData.FLDTYPE_DATE
                                        ' Dates use the short date format; FormatNumber adds group
                                        ' separators, with two decimals for NUMERIC and none for
                                        ' INT and BIGINT.
                                        fldVal = VB.Format(fldVal, "Short Date")
                                    Case gData.FLDTYPE_NUMERIC
                                        ' A format starting with "p" shows a percent with the
                                        ' digits after "p" as decimals, four by default: "p2"
                                        ' turns 0.125 into "12.50%".
                                        If frmts(x).StartsWith("p") Then
                                            Dim desimals As Integer
                                            If Not Integer.TryParse(frmts(x).Replace("p", "").Trim, desimals) Then desimals = 4
                                            fldVal = FormatPercent(fldVal, desimals)
                                        Else
                                            fldVal = FormatNumber(fldVal, 2)
                                        End If
                                    Case gData.FLDTYPE_INT, gData.FLDTYPE_BIGINT
                                        fldVal = FormatNumber(fldVal, 0)
                                    Case Else
                                        ' Formats "pwd" and "*" mark secrets: the value becomes
                                        ' one asterisk per character unless showPasswords is True,
                                        ' in which case gPrefs.UnencryptText produces the plain
                                        ' text.
                                        If frmts(x) = "pwd" Or frmts(x) = "*" Then
                                            If showPasswords Then
                                                If fldVal.Length > 0 Then fldVal = gPrefs.UnencryptText(fldVal)
                                            Else
                                                fldVal = StrDup(fldVal.Length, "*")
                                            End If
                                        End If
                                End Select
                            End If

                            fld = fld.Replace("_", " ")
                            fld += ":"

                            'MAKE SURE LINE DOES NOT HAVE ANY CHARS
                            If Not fldVal.Contains(";") And fldVal.Length - maxNameWidth > maxCharsPerLine Then
                                Dim tmpFld As String = fldVal
                                ' Chunk length leaves room for the label and two spaces: width 76
                                ' with labels of 13 gives chunks of 61.
                                Dim tmpNum As Integer = maxCharsPerLine - maxNameWidth - 2
                                fldVal = ""
                                Do While tmpFld.Length > 0
                                    If tmpFld.Length > tmpNum Then
                                        'still long
                                        fldVal += tmpFld.Substring(0, tmpNum) + ";"
                                        tmpFld = tmpFld.Replace(tmpFld.Substring(0, tmpNum), "")
                                    Else
                                        fldVal += tmpFld
                                        tmpFld = ""
                                    End If
                                Loop
                                fldVal = fldVal.TrimEnd(CChar(";"))
                            End If

                            Dim firstLine As String = fld.PadRight(maxNameWidth) + fldVal
                            Dim lineText As String = ""
                            Dim remainingText As String = ""
                            Dim adjWidth As Integer = maxCharsPerLine - maxNameWidth
                            Dim paraAry As String() = Nothing
                            Dim breaker As String = " "

                            ' Memo fields break at ";" if they contain one, otherwise at line
                            ' breaks; all other fields break at spaces.
                            If typs(x) = gData.FLDTYPE_MEMO Then
                                'FOR MEMO FLDS ONLY
                                If firstLine.Contains(";") Then
                                    breaker = ";"
                                ElseIf firstLine.Contains(vbNewLine) Then
                                    breaker = vbNewLine
                                End If
                            End If

                            ' Lines that fit and carry no break marker are written whole;
                            ' otherwise the text is split at the breaker and reassembled.
                            If firstLine.Length > maxCharsPerLine Or breaker = ";" Or breaker = vbNewLine Then
                                paraAry = firstLine.Split(CChar(breaker))
                                For lineNum = 0 To paraAry.GetUpperBound(0)
                                    Dim eachspace As String = paraAry(lineNum).Trim
                                    If remainingText.Length + eachspace.Length > maxCharsPerLine _
                                        Or (remainingText.Contains(": ") And Not eachspace.Contains(": ")) _
                                        Or (Not remainingText.Contains(": ") And Not eachspace.Contains(": ")) Then
                                        lineText = lineText & remainingText + vbNewLine
                                        ' Continuation lines start with maxNameWidth - 1 spaces,
                                        ' and the next piece is added after one more space, so
                                        ' wrapped text lines up under the value column.
                                        remainingText = VB.Space(maxNameWidth - 1)
                                    End If
                                    If remainingText.Length > 0 Then
                                        remainingText += " " + eachspace
                                    Else
                                        remainingText = eachspace
                                    End If
                                Next
                                lineText += remainingText + vbNewLine
                            Else
                                lineText = firstLine + vbNewLine
                            End If
                            paraAry = Nothing
                            eachRec += lineText
                        End If
                    Next
                    ' A row with no printable fields adds nothing, not even a separator.
                    If eachRec.Length > 0 Then
                        retText += eachRec + middle + vbNewLine
                        If addSpacing Then retText += vbNewLine
                    End If
                Next
            End With

        Catch ex As Exception
            ' Any failure discards the text built so far and shows the error.
            retText = ""
            gLogs.WriteErrorLog("ArrangeTableIntoText:" & vbNewLine & ex.Message, ex.ToString, True)
        End Try

        Return retText

    End Function

    ''' <summary>
    ''' Estimates how many Courier New characters fit across the default printer's page. Printable
    ''' area and margins are in hundredths of an inch; orientation 0 uses the width, any other value
    ''' the height. Example: 850 wide with 100 margins each side leaves 6.5 inches, and 10-point
    ''' text at 12 per inch gives 78 characters. Sizes other than 8, 9 or 10 after rounding, and any
    ''' exception, give 0.
    ''' </summary>
    Private Shared Function CalculateMaxCharsPerLine(ByVal fontSize As Single, ByVal pageOrientation As Integer) As Integer
        Dim pgSet As Printing.PageSettings = New Printing.PageSettings
        Dim inchWide As Single = 0
        Dim maxCharducks As Integer = 0
        Try
            Dim printable As RectangleF = pgSet.PrintableArea
            ' Mono reports no printable area, so the paper size stands in for it there.
            If printable.IsEmpty Then printable = New RectangleF(0, 0, pgSet.PaperSize.Width, pgSet.PaperSize.Height)
            If pageOrientation = CDbl("0") Then
                inchWide = CSng((printable.Width - pgSet.Margins.Left - pgSet.Margins.Right) / 100)
            Else
                inchWide = CSng((printable.Height - pgSet.Margins.Top - pgSet.Margins.Bottom) / 100)
            End If
            'this is based on a COURIER New font
            Select Case CInt(fontSize)
                ' CInt rounds halves to even, so 9.5 and 10.5 both count as 10 and 8.5 as 8.
                Case 10
                    maxCharducks = CInt(inchWide * 12)
                Case 9
                    maxCharducks = CInt(inchWide * 13)
                Case 8
                    maxCharducks = CInt(inchWide * 14.5)
            End Select

        Catch ex As Exception
            maxCharducks = 0
            gLogs.WriteErrorLog("CalculateMaxCharsPerLine:" & vbNewLine & ex.Message, ex.ToString, False)
        Finally
            pgSet = Nothing
        End Try

        Return maxCharducks

    End Function

    ''' <summary>
    ''' Fills a new table from a two-dimensional array laid out with field names in row 1 and data
    ''' from row 2 down, both from column 1; row 0 and column 0 are never read. Only headers naming
    ''' a column of the new table are copied, typed by their entry in flds and typs. A value that
    ''' cannot be converted, such as "abc" for an INT field, aborts the whole conversion, which is
    ''' logged with a message and returns Nothing.
    ''' </summary>
    Friend Shared Function ConvertDataArrayToTable(ByRef dataAry(,) As Object _
                                                    , ByVal flds() As String _
                                                    , ByVal typs() As String _
                                                    , ByVal tableName As String _
                                                    , Optional ByVal showMessage As Boolean = True) As DataTable
        Dim retTable As DataTable = Nothing
        Dim fldList As String = ""
        Dim typList As String = ""
        Dim yy As Integer = 0
        Dim xx As Integer = 0
        Dim fldNumber As Integer = 0

        Try
            If dataAry IsNot Nothing Then
                If flds IsNot Nothing Then
                    ' flds and typs are joined back into pipe strings for this CreateEmptyTable
                    ' call; they must be the same length and in the same order.
                    fldList = String.Join("|", flds)
                    typList = String.Join("|", typs)

                    If fldList.Length > 0 Then
                        retTable = gData.CreateEmptyTable(fldList, typList, tableName, False)
                        If retTable IsNot Nothing Then
                            yy = 2
                            Do While yy <= dataAry.GetUpperBound(0)
                                Dim nr As DataRow = retTable.NewRow
                                xx = 1
                                Do While xx <= dataAry.GetUpperBound(1)
                                    ' Each header is looked up in flds to find its type; a header
                                    ' missing there gets "" and is stored as trimmed text.
                                    If dataAry(1, xx) IsNot Nothing Then
                                        Dim fld As String = dataAry(1, xx).ToString
                                        If retTable.Columns.Contains(fld) Then
                                            Dim tmpType As String = ""
                                            Dim tmpData As Object
                                            For fldNumber = 0 To flds.GetUpperBound(0)
                                                If flds(fldNumber) = fld Then
                                                    tmpType = typs(fldNumber)
                                                    Exit For
                                                End If
                                            Next
                                            tmpData = dataAry(yy, xx)
                                            Select Case tmpType
                                                ' Numeric types turn Nothing and DBNull into 0, so
                                                ' an empty INT cell becomes 0, not null. Dates
                                                ' instead become DBNull when empty or not a date,
                                                ' and everything else becomes trimmed text, "" when
                                                ' empty.
                                                Case gData.FLDTYPE_INT
                                                    If tmpData Is Nothing Then
                                                        tmpData = 0
                                                    ElseIf tmpData Is DBNull.Value Then
                                                        tmpData = 0
                                                    End If
                                                    nr(fld) = CInt(tmpData)
                                                Case gData.FLDTYPE_BIGINT
                                                    If tmpData Is Nothing Then
                                                        tmpData = 0
                                                    ElseIf tmpData Is DBNull.Value Then
                                                        tmpData = 0
                                                    End If
                                                    nr(fld) = CLng(tmpData)
                                                Case gData.FLDTYPE_NUMERIC
                                                    If tmpData Is Nothing Then
                                                        tmpData = 0
                                                    ElseIf tmpData Is DBNull.Value Then
                                                        tmpData = 0
                                                    End If
                                                    nr(fld) = CDbl(tmpData)
                                                Case gData.FLDTYPE_DATE
                                                    If tmpData Is Nothing Then
                                                        nr(fld) = DBNull.Value
                                                    ElseIf tmpData Is DBNull.Value Then
                                                        nr(fld) = DBNull.Value
                                                    Else
                                                        If IsDate(tmpData) Then
                                                            nr(fld) = CDate(tmpData)
                                                        Else
                                                            nr(fld) = DBNull.Value
                                                        End If

                                                    End If
                                                Case Else
                                                    If tmpData Is Nothing Then
                                                        tmpData = ""
                                                    ElseIf tmpData Is DBNull.Value Then
                                                        tmpData = ""
                                                    End If
                                                    nr(fld) = tmpData.ToString.Trim
                                            End Select
                                        End If
                                    End If
                                    xx += 1
                                Loop
                                retTable.Rows.Add(nr)
                                yy += 1
                            Loop
                        End If
                    End If

                End If
            End If

        Catch ex As Exception
            retTable = Nothing
            gLogs.WriteToLog(ex, True, "")
        Finally
            flds = Nothing
            typs = Nothing
        End Try

        Return retTable

    End Function

    ''' <summary>
    ''' Returns the 52 two-letter codes, or with returnFullNames the 52 full names, in the fixed
    ''' list order; on failure the list comes back empty.
    ''' </summary>
    Friend Shared Function GenerateStateList(Optional ByVal returnFullNames As Boolean = False) As ArrayList
        Dim retAry As ArrayList = New ArrayList
        Dim sAry As String() = Nothing

        Try
            If returnFullNames Then
                sAry = _statesNameFull.Split(CChar(_delimPipe))
            Else
                sAry = _statesNameShort.Split(CChar(_delimPipe))
            End If
            For Each str As String In sAry
                retAry.Add(str)
            Next
        Catch ex As Exception
            retAry.Clear()
            gLogs.WriteToLog(ex, True, "")
        Finally
            sAry = Nothing
        End Try

        Return retAry

    End Function

    ''' <summary>
    ''' Maps between the two parallel lists by position, ignoring case: "new york" with
    ''' returnAbbrevState True gives "NY", and "ny" with False gives "New York". "Washington" maps
    ''' to "WA" and "Washington DC" to "DC"; unmatched names give "".
    ''' </summary>
    Friend Shared Function StateNameAlternate(ByVal stateName As String, ByVal returnAbbrevState As Boolean) As String
        Dim retStr As String = ""
        Dim sAryFullState As String() = _statesNameFull.Split(CChar(_delimPipe))
        Dim sAryAbbrevState As String() = _statesNameShort.Split(CChar(_delimPipe))
        Dim idNum As Integer = 0
        Try
            If returnAbbrevState = True Then
                For idNum = 0 To sAryFullState.GetUpperBound(0)
                    If sAryFullState(idNum).ToLower = stateName.ToLower Then
                        retStr = sAryAbbrevState(idNum)
                        Exit For
                    End If
                Next
            Else
                For idNum = 0 To sAryAbbrevState.GetUpperBound(0)
                    If sAryAbbrevState(idNum).ToLower = stateName.ToLower Then
                        retStr = sAryFullState(idNum)
                        Exit For
                    End If
                Next
            End If
        Catch ex As Exception
            retStr = ""
            gLogs.WriteToLog(ex, True, "")
        Finally
            sAryFullState = Nothing
            sAryAbbrevState = Nothing
        End Try
        Return retStr
    End Function

    ''' <summary>
    ''' Maps a type name, compared in upper case, to one of the custom field tags, or with
    ''' returnFormatString to a .NET format string: "n0" for INT and BIGINT, "n2" for NUMERIC, "d"
    ''' for most date names, "t" for "SQLDATETIME" and "TIME", and "" for the rest. Accepted names
    ''' include .NET type names such as "System.Int32", SqlTypes names such as "SqlInt32" and SQL
    ''' keywords; anything unrecognized, including "System.String", becomes VARCHAR. The first
    ''' matching Case wins. A Nothing argument is logged without a message and gives "".
    ''' </summary>
    Friend Shared Function TranslateSystemTypeToCustom(ByVal systemFieldType As String _
                                                       , Optional ByVal returnFormatString As Boolean = False) As String
        'all comparisons are in uppercase
        Dim retType As String = ""
        Try
            Select Case systemFieldType.ToUpper
                Case "SYSTEM.INT16", "SQLINT16" _
                    , "SYSTEM.INT32", "SYSTEM.BYTE" _
                    , "TINYINT", "SQLINT32", "SYSTEM.INT32", FLDTYPE_INT
                    retType = FLDTYPE_INT
                    If returnFormatString Then
                        retType = "n0"
                    End If

                Case "SQLINT64", "SYSTEM.INT64", "BIGINT", FLDTYPE_BIGINT
                    retType = FLDTYPE_BIGINT
                    If returnFormatString Then
                        retType = "n0"
                    End If

                Case "SQLDECIMAL", "SYSTEM.DECIMAL", "SQLMONEY", "SYSTEM.MONEY", "MONEY", FLDTYPE_NUMERIC
                    retType = FLDTYPE_NUMERIC
                    If returnFormatString Then
                        retType = "n2"
                    End If

                Case "SQLDOUBLE", "FLOAT", "SYSTEM.DOUBLE", FLDTYPE_NUMERIC
                    retType = FLDTYPE_NUMERIC
                    If returnFormatString Then
                        retType = "n2"
                    End If

                Case "SQLDATETIME", "TIME"
                    retType = FLDTYPE_DATE
                    If returnFormatString Then
                        retType = "t"
                    End If

                Case "SYSTEM.DATETIME", "SYSTEM.DATETIME", "DATE", "DATETIME", FLDTYPE_DATE
                    retType = FLDTYPE_DATE
                    If returnFormatString Then
                        retType = "d"
                    End If

                ' "TEXT" is both a SQL keyword and the value of FLDTYPE_MEMO, so a memo tag maps
                ' to itself.
                Case "SYSTEM.BINARY", "TEXT", FLDTYPE_MEMO, "SQLBINARY", "BINARY"
                    retType = FLDTYPE_MEMO
                    If returnFormatString Then
                        retType = ""
                    End If

                Case "SYSTEM.BYTE[]", "IMAGE", "VARBINARY", FLDTYPE_IMAGE
                    retType = FLDTYPE_IMAGE
                    If returnFormatString Then
                        retType = ""
                    End If

                Case Else
                    retType = FLDTYPE_VARCHAR
                    If returnFormatString Then
                        retType = ""
                    End If

            End Select
        Catch ex As Exception
            retType = ""
            gLogs.WriteToLog(ex, False, "")
        End Try
        Return retType
    End Function

    ''' <summary>
    ''' Reverse mapping from a custom tag to a .NET type name or format string; MEMO and VARCHAR
    ''' both give "SYSTEM.STRING", so a round trip through both functions turns "TEXT" into
    ''' "VARCHAR".
    ''' </summary>
    Friend Shared Function TranslateCustomTypeToSystem(ByVal customFieldType As String _
                                                       , Optional ByVal returnFormatString As Boolean = False) As String
        Dim retType As String = ""
        Try
            Select Case customFieldType.ToUpper
                Case FLDTYPE_INT
                    retType = "SYSTEM.INT32"
                    If returnFormatString Then
                        retType = "n0"
                    End If
                Case FLDTYPE_BIGINT
                    retType = "SYSTEM.INT64"
                    If returnFormatString Then
                        retType = "n0"
                    End If
                Case FLDTYPE_NUMERIC
                    retType = "SYSTEM.DOUBLE"
                    If returnFormatString Then
                        retType = "n2"
                    End If
                Case FLDTYPE_DATE
                    retType = "SYSTEM.DATETIME"
                    If returnFormatString Then
                        retType = "d"
                    End If
                Case FLDTYPE_IMAGE
                    retType = "SYSTEM.BYTE[]"
                    If returnFormatString Then
                        retType = ""
                    End If
                Case Else
                    retType = "SYSTEM.STRING"
                    If returnFormatString Then
                        retType = ""
                    End If
            End Select
        Catch ex As Exception
            retType = ""
            gLogs.WriteToLog(ex, False, "")
        End Try
        Return retType
    End Function

    ''' <summary>
    ''' Reports whether the "word.application" COM class can be reached, either by attaching to a
    ''' running instance or by creating one.
    ''' </summary>
    Friend Shared Function WordExists() As Boolean
        On Error Resume Next
        WordExists = False
        Dim objWord As Object = Nothing

        ' GetObject throws when Word is not running. Resume Next leaves objWord as Nothing, and
        ' Word is then created. Only a Word created here is quit; the user's own stays open.
        objWord = GetObject(, "word.Application")
        Dim wasRunning As Boolean = Not objWord Is Nothing
        If objWord Is Nothing Then objWord = CreateObject("word.application")
        If Not objWord Is Nothing Then WordExists = True

        If Not objWord Is Nothing Then
            If Not wasRunning Then objWord.Quit()
            ' ReleaseComObject drops this process's reference to the COM object before a full
            ' garbage collection runs.
            System.Runtime.InteropServices.Marshal.ReleaseComObject(objWord)
            GC.Collect()
        End If

    End Function

    ''' <summary>
    ''' Forwards a status message to fMain.UpdateMessage; ReadSystemInfo passes "" to clear it, and
    ''' On Error Resume Next lets calls fail quietly when the main form cannot take the message.
    ''' </summary>
    Friend Shared Sub ShowProgressBar(ByVal currentMessage As String)
        On Error Resume Next
        fMain.UpdateMessage(currentMessage)
    End Sub

    ''' <summary>
    ''' True only when the lowercased user name is one of two fixed accounts and the lowercased
    ''' domain name is one of four fixed names; Environment.UserDomainName gives the computer name
    ''' on a machine not joined to a domain.
    ''' </summary>
    Friend Shared Function IsThisMyComputer() As Boolean
        Dim retVal As Boolean = False
        Dim thisAccount As String = System.Environment.UserName.ToLower
        Dim thisComputer As String = System.Environment.UserDomainName.ToLower
        Try

            If thisAccount = "devuser1" Or thisAccount = "devuser2" Then
                If thisComputer = "devpc1" Or thisComputer = "devpc2" Or thisComputer = "devpc3" Or thisComputer = "devpc4" Then
                    retVal = True
                End If
            End If

        Catch ex As Exception
            retVal = False
        End Try

        Return retVal

    End Function

#End Region

#Region "Listbox"

    ''' <summary>
    ''' Brings the selected item into view by making it the top item when the test below passes.
    ''' Visible rows are the box height divided by the measured height of the item's text, rounded,
    ''' so 200 pixels over 15-pixel text gives 13 rows. Indexes at or past the item count and empty
    ''' item text are ignored; a negative index throws and is logged with a message.
    ''' </summary>
    Friend Shared Sub ListboxEnsureVisible(ByRef lstBox As System.Windows.Forms.ListBox _
                                           , ByVal selectedIdx As Integer)
        'ensure selected item is visible
        Try
            With lstBox
                If selectedIdx < .Items.Count Then
                    Dim thisData As String = .Items(selectedIdx).ToString
                    If thisData.Length > 0 Then
                        Dim dataSize As Size = TextRenderer.MeasureText(thisData, .Font)
                        Dim dataHeight As Integer = dataSize.Height
                        Dim fullheight As Integer = .Height
                        Dim numberOfRows As Integer = CInt(fullheight / dataHeight)
                        Dim listTopIdx As Integer = .TopIndex
                        If listTopIdx + numberOfRows > selectedIdx Or listTopIdx < selectedIdx Then
                            .TopIndex = selectedIdx
                        End If
                    End If

                End If
            End With

        Catch ex As Exception
            gLogs.WriteToLog(ex, True, "")
        End Try
    End Sub

    'verify path ends in backslash; otherwise, add it
    Friend Shared Function CheckSeparator(ByVal dirPath As String) As String
        ' A Nothing path comes back as Nothing, since the failing EndsWith is skipped by On Error
        ' Resume Next.
        On Error Resume Next
        If Not dirPath.EndsWith("\") Then dirPath += "\"
        Return dirPath
    End Function

#End Region

#Region "Version and Launch Files"

    ''' <summary>
    ''' With useFormat, Major 2, Minor 5, Build 31 reads "Release 2.05.31", the minor number padded
    ''' to two digits and the revision ignored; without it the three numbers are simply joined,
    ''' giving "2531". Failures are logged with a message and return "".
    ''' </summary>
    Friend Shared Function VersionBuild(Optional ByVal useFormat As Boolean = False) As String
        Dim retVersion As String = ""
        Dim defaultFormat As String = "Release {0}.{1:00}.{2}"
        Try

            If useFormat = True Then
                retVersion = String.Format(defaultFormat _
                                           , My.Application.Info.Version.Major _
                                           , My.Application.Info.Version.Minor _
                                           , My.Application.Info.Version.Build _
                                           , My.Application.Info.Version.Revision)
            Else
                retVersion = My.Application.Info.Version.Major.ToString _
                + My.Application.Info.Version.Minor.ToString _
                + My.Application.Info.Version.Build.ToString
            End If

        Catch ex As Exception
            gLogs.WriteToLog(ex, True, "")
        End Try
        Return retVersion
    End Function

    ''' <summary>
    ''' Starts a file through the shell and returns True unless an exception is caught. intOption 0
    ''' opens it, maximized when intWindowStyle is 3 and normally otherwise, always normally for a
    ''' folder path ending in a backslash; 10 opens it normally; 1 prints it with the "Print" verb
    ''' in a hidden window, then waits for the program to go idle and closes its main window. Other
    ''' values start the file with no verb set.
    ''' </summary>
    Friend Shared Function LaunchFile(ByVal filePath As String _
                                      , ByVal intOption As Integer _
                                      , Optional ByVal intWindowStyle As Integer = 0) As Boolean
        'LAUNCH A FILE BASED ON ITS EXTENSION -- CURRENTLY FOR DOC OR XLS ONLY
        Dim retState As Boolean = True
        Dim p As New Process
        Dim started As Boolean = False
        Try
            ' The system opens the file by its path as written, so backslashes become this
            ' system's separator.
            p.StartInfo.FileName = filePath.Replace("\"c, IO.Path.DirectorySeparatorChar)
            If intOption = 0 Then
                'For Open
                p.StartInfo.UseShellExecute = True
                If filePath.EndsWith("\") Then
                    p.StartInfo.WindowStyle = ProcessWindowStyle.Normal
                Else
                    ' Window styles other than 0 and 3 leave the style at its default.
                    If intWindowStyle = 0 Then
                        p.StartInfo.WindowStyle = ProcessWindowStyle.Normal
                    ElseIf intWindowStyle = 3 Then
                        p.StartInfo.WindowStyle = ProcessWindowStyle.Maximized
                    End If
                End If
                p.StartInfo.Verb = "Open"

            ElseIf intOption = 10 Then
                'For Print/Preview
                p.StartInfo.UseShellExecute = True
                p.StartInfo.WindowStyle = ProcessWindowStyle.Normal
                p.StartInfo.Verb = "Open"

            ElseIf intOption = 1 Then
                'For Print
                p.StartInfo.WindowStyle = ProcessWindowStyle.Hidden
                p.StartInfo.Verb = "Print"
            End If

            If p.StartInfo.UseShellExecute And Environment.OSVersion.Platform = PlatformID.Unix Then
                ' Mono cannot open a document through the shell; xdg-open opens it with the
                ' system's program.
                p.StartInfo.Arguments = Chr(34) & p.StartInfo.FileName & Chr(34)
                p.StartInfo.FileName = "xdg-open"
                p.StartInfo.UseShellExecute = False
            End If
            'VERB PROPERTIES ARE FIXED.  YOU CAN ONLY USE OPEN, PRINT, OR SAVEAS
            started = p.Start()
        Catch ex As Exception
            gLogs.WriteToLog(ex, False, "")
            retState = False
        Finally
            ' After printing, the method waits for the started program to go idle and then closes
            ' its main window. When no process was started, there is nothing to wait for.
            If intOption = 1 And started Then       'For Print
                If Not p.HasExited Then
                    p.WaitForInputIdle()
                    p.CloseMainWindow()
                    p.Close()
                End If
            End If
        End Try
        Return retState
    End Function

#End Region

#Region "Random Password"

    ''' <summary>
    ''' Builds a password of exactly passwordLength characters from the lowercase hex digits of new
    ''' GUIDs, appending more GUIDs until long enough. A digit already present becomes a symbol (0
    ''' "&gt;", 1 "&lt;", 2 "#", 3 "&amp;", 4 "!", 5 "?", 6 "%", 7 "@", 8 "/", 9 "?") unless the
    ''' previous character is already that symbol; letters alternate lower and upper case, starting
    ''' lower. Example: hex "a3b3" becomes "a3B&amp;". Length 0 gives "", and a negative length
    ''' throws and returns "" after logging.
    ''' </summary>
    Friend Shared Function CreateRandomPassword(ByVal passwordLength As Integer, Optional ByVal showMessage As Boolean = True) As String
        'create random password with specified length
        'mix numbers and characters
        'each character should be unique and different from every one around
        'each character is more likely to be lowercase than uppercase
        Dim tmpPwd As String = ""
        Dim pwdLen As Integer = passwordLength
        Dim lastSpecialChar As String = ""
        Dim sillyCounter As Boolean = False
        Dim guid As String = ""
        Dim iCntr As Integer = 0
        Dim tmpChar As String = ""

        Try
            'we need some special characters
            'make sure a special character is not repeated twice in a row

            guid = System.Guid.NewGuid.ToString
            guid = guid.Replace("-", "")
            Do While guid.Length < pwdLen
                guid += System.Guid.NewGuid.ToString.Replace("-", "")
            Loop
            ' Substring cuts the joined hex to the requested length.
            guid = guid.Substring(0, pwdLen)

            tmpPwd = ""
            For iCntr = 0 To guid.Length - 1
                tmpChar = guid.Substring(iCntr, 1)
                Select Case tmpChar
                    Case "0"
                        ' Contains checks the whole password built so far, so a digit's third and
                        ' later occurrences are also replaced.
                        If iCntr > 0 And tmpPwd.Contains(tmpChar) Then
                            If Not lastSpecialChar = ">" Then
                                tmpChar = ">"
                            End If
                        End If
                    Case "1"
                        If iCntr > 0 And tmpPwd.Contains(tmpChar) Then
                            If Not lastSpecialChar = "<" Then
                                tmpChar = "<"
                            End If
                        End If
                    Case "2"
                        If iCntr > 0 And tmpPwd.Contains(tmpChar) Then
                            If Not lastSpecialChar = "#" Then
                                tmpChar = "#"
                            End If
                        End If
                    Case "3"
                        If iCntr > 0 And tmpPwd.Contains(tmpChar) Then
                            If Not lastSpecialChar = "&" Then
                                tmpChar = "&"
                            End If
                        End If
                    Case "4"
                        If iCntr > 0 And tmpPwd.Contains(tmpChar) Then
                            If Not lastSpecialChar = "!" Then
                                tmpChar = "!"
                            End If
                        End If
                    Case "5"
                        If iCntr > 0 And tmpPwd.Contains(tmpChar) Then
                            If Not lastSpecialChar = "?" Then
                                tmpChar = "?"
                            End If
                        End If
                    Case "6"
                        If iCntr > 0 And tmpPwd.Contains(tmpChar) Then
                            If Not lastSpecialChar = "%" Then
                                tmpChar = "%"
                            End If
                        End If
                    Case "7"
                        If iCntr > 0 And tmpPwd.Contains(tmpChar) Then
                            If Not lastSpecialChar = "@" Then
                                tmpChar = "@"
                            End If
                        End If
                    Case "8"
                        If iCntr > 0 And tmpPwd.Contains(tmpChar) Then
                            If Not lastSpecialChar = "/" Then
                                tmpChar = "/"
                            End If
                        End If
                    Case "9"
                        If iCntr > 0 And tmpPwd.Contains(tmpChar) Then
                            If Not lastSpecialChar = "?" Then
                                tmpChar = "?"
                            End If
                        End If
                    Case Else
                        If Not IsNumeric(tmpChar) Then
                            'randomly set some characters to UPPERCASE
                            If sillyCounter Then tmpChar = tmpChar.ToUpper
                            sillyCounter = Not sillyCounter
                        End If
                End Select
                tmpPwd += tmpChar
                ' lastSpecialChar holds the previous character whatever it was, so a symbol is
                ' never placed right after the same symbol.
                lastSpecialChar = tmpChar
            Next

        Catch ex As Exception
            tmpPwd = ""
            gLogs.WriteErrorLog("CreateRandomPassword" _
                      & vbNewLine + ex.Message, ex.ToString, showMessage)
        End Try

        Return tmpPwd

    End Function


#End Region

#Region "Birthday and Age"

    ''' <summary>
    ''' Returns the next date, in the current culture's short format, on which the birthday's month
    ''' and day fall strictly after today; a birthday falling today gives the same day next year.
    ''' Empty or non-date text returns "", and exceptions are logged without a message.
    ''' </summary>
    Friend Shared Function NextBirthday(ByVal origBirthday As String) As String
        Dim retBirthday As String = ""
        Dim tmpDate As Date
        Try
            Dim anyDate As String = origBirthday.ToLower
            Dim tmpMonth As Integer
            Dim tmpDay As Integer
            Dim tmpYear As Integer
            retBirthday = ""
            If anyDate.Length > 0 Then
                If IsDate(anyDate) Then
                    tmpDate = DateValue(anyDate)
                    tmpMonth = tmpDate.Month
                    tmpDay = tmpDate.Day
                    tmpYear = Date.Today.Year
                    tmpDate = DateSerial(tmpYear, tmpMonth, tmpDay)
                    Do While tmpDate <= Date.Today
                        tmpDate = DateAdd(DateInterval.Year, 1, tmpDate)
                    Loop
                    retBirthday = tmpDate.ToShortDateString
                End If
            End If
        Catch ex As Exception
            retBirthday = ""
            gLogs.WriteErrorLog("NextBirthday" _
                   & vbNewLine + ex.Message, ex.ToString, False)
        End Try
        Return retBirthday
    End Function

    ''' <summary>
    ''' Returns the quarter as "1" to "4" from the month: month 8 gives "3". Empty, invalid or
    ''' failing input also gives "1".
    ''' </summary>
    Friend Shared Function QuarterByDate(ByVal thisDate As String) As String
        'calculate quarter: month 1-3 = q1, month 4-6 = q2, month 7-9 = q3, month 10-12 = q4
        Dim retQuarter As String = "1"
        Try
            If thisDate.Length > 0 Then
                If IsDate(thisDate) Then
                    Select Case CDate(thisDate).Month
                        Case 1 To 3
                            retQuarter = "1"
                        Case 4 To 6
                            retQuarter = "2"
                        Case 7 To 9
                            retQuarter = "3"
                        Case Else
                            retQuarter = "4"
                    End Select
                End If
            End If

        Catch ex As Exception
            retQuarter = "1"
        End Try
        Return retQuarter

    End Function

    ''' <summary>
    ''' Returns the age in whole years as text: DateDiff counts calendar-year boundaries, then one
    ''' is taken off when this year's birthday is still ahead. Born in October and checked in March,
    ''' when DateDiff gives 30, the age is 29. Empty or non-date text gives "0", an exception "".
    ''' </summary>
    Friend Shared Function CurrentAge(ByVal origBirthday As String) As String
        Dim retAge As String = ""
        Dim tmpDate As Date
        Try
            Dim anyDate As String = origBirthday.ToLower
            retAge = "0"
            If anyDate.Length > 0 Then
                If IsDate(anyDate) Then
                    tmpDate = DateValue(anyDate)
                    Dim tmpToday As Date = Date.Today
                    Dim intage As Integer = DateDiff(DateInterval.Year, tmpDate, tmpToday)
                    If tmpDate.Month > tmpToday.Month Then
                        intage -= 1
                    ElseIf tmpDate.Month = tmpToday.Month Then
                        If tmpDate.Day > tmpToday.Day Then
                            intage -= 1
                        End If
                    End If
                    retAge = intage.ToString
                End If
            End If
        Catch ex As Exception
            retAge = ""
            gLogs.WriteErrorLog("CurrentAge" _
                    & vbNewLine + ex.Message, ex.ToString, False)
        End Try
        Return retAge
    End Function

#End Region

#Region "Timer"

    ''' <summary>
    ''' Waits the given number of seconds while calling Application.DoEvents, so the form keeps
    ''' repainting and handling input; event handlers can run during the wait, and the loop keeps a
    ''' processor core busy. Zero or negative values return almost at once.
    ''' </summary>
    Friend Shared Sub WaitASec(ByVal secondsToWait As Integer)
        On Error Resume Next
        Dim MyTime As DateTime = DateAdd(DateInterval.Second, secondsToWait, DateTime.Now)
        Do Until DateTime.Now > MyTime
            Application.DoEvents()
        Loop
    End Sub


#End Region

#Region "Company Names"

    ''' <summary>
    ''' True when any space-separated word, upper-cased with periods removed, is one of the fixed
    ''' company suffixes or one of ORG, NA, SHOP, STORE or OUTLET: "Example Widgets Inc." matches on
    ''' "INC", and "L.L.C." on "LLC". Commas are not removed, so "Corp," does not match.
    ''' </summary>
    Friend Shared Function IsCompanyName(ByVal itemText As String) As Boolean
        Dim retCo As Boolean = False
        Try
            If itemText.Length > 0 Then
                Dim itemWords As String() = itemText.Split(CChar(" "))
                For Each str As String In itemWords
                    Dim testStr As String = str.ToUpper.Replace(".", "")
                    Select Case testStr
                        Case "INC", "INCORPORATED", "CORP", "CORPORATION", "LIMITED", "LTD" _
                            , "LLC", "PLP", "PLLC", "PLLP"
                            retCo = True
                        Case "ORG", "NA", "SHOP", "STORE", "OUTLET"
                            retCo = True
                        Case Else
                    End Select
                    If retCo Then Exit For
                Next
                itemWords = Nothing
            End If

        Catch ex As Exception
            retCo = False
            gLogs.WriteToLog(ex, True, "")
        End Try
        Return retCo
    End Function

#End Region


End Class
