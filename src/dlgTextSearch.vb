' Runs a text search over files for a borderless, movable WinForms window and shows each match as
' a row in a grid. InitializeTextSearch drives the search. It parses extensions from the checked
' file-type labels, collects matching files under the chosen folder, pulls plain text from each
' one (directly, or through Word or Excel automation), cuts snippets around each hit with
' ReadTextFromSection, and fills _dtTbl. LoadDataIntoGrid then binds that table to DataGridView1.
' Row height, selection color, checked types, folder, word count and the subfolder flag are shared
' through form fields and persisted under _sectionKey by ReadSettings and SaveSettings.
Imports System.ComponentModel
Imports System.IO
Imports Microsoft.VisualBasic.FileIO.FileSystem

Friend Class dlgTextSearch

    Private _wordWrapOn As Boolean = False

    ''' <summary>
    ''' Row height applied by ResetRowHeight. A value of -1 (set by the auto menu item) switches the
    ''' grid to automatic row sizing instead of a fixed height.
    ''' </summary>
    Private _defaultRowHt As Integer = 130
    ''' <summary>
    ''' Index of the last row entered, kept by RowEnter. It stays -1 until a row is entered, and the
    ''' row-height menu items do nothing while it is -1.
    ''' </summary>
    Private _currentRow As Integer = -1
    Private _currentCol As Integer = -1
    ''' <summary>
    ''' Selection back color for the grid. ReadSettings overwrites it with LightBlue or the saved
    ''' ARGB value before SetupDataGrid applies it, so this initial value is replaced when the form
    ''' is shown through ShowFileSearch.
    ''' </summary>
    Private _selectionBackClr As Color = Color.LightGreen
    Private _selectionForeClr As Color = Color.Black

    ''' <summary>
    ''' Settings section under which every ReadSetting and SaveSetting call in this form stores its
    ''' values.
    ''' </summary>
    Private _sectionKey As String = "FileTextSearch"
    Private _isClosing As Boolean = False
    Private _isLoaded As Boolean = False

    Private ReadOnly _myApp As String = My.Application.Info.AssemblyName

    Private ReadOnly _extText As String = ".txt|.csv"
    Private ReadOnly _extWord As String = ".doc|.docx|.rtf|.pdf"
    Private ReadOnly _excExcel As String = ".xls|.xlsx|.xlsm"
    ''' <summary>
    ''' Joins the three extension groups with "|", giving
    ''' ".txt|.csv|.doc|.docx|.rtf|.pdf|.xls|.xlsx|.xlsm".
    ''' </summary>
    Private ReadOnly _extAll As String = _extText & "|" & _extWord & "|" & _excExcel

    ''' <summary>
    ''' Display labels for lstTypes, separated by "|". The text inside each pair of parentheses is
    ''' what InitializeTextSearch turns into extensions. The whole label is also the value saved
    ''' under "FileTypes" and matched by ReadSettings, so changing a label breaks saved selections.
    ''' </summary>
    Friend _fileExtList As String = "Text (.txt)|Comma-Separated Values (.csv)|Word Documents (.doc, .docx)|Rich Text (.rtf)|PDF (.pdf)|Excel Workbooks (.xls, .xlsx, .xlsm)"

    Private _dtTbl As DataTable = Nothing
    ''' <summary>
    ''' Column names of the results table, parallel to _fldTypes. KeyID, File_Path and Text_Content
    ''' are referenced by name in InitializeTextSearch, LoadDataIntoGrid, the double-click handler,
    ''' miCopyPath_Click and CopyDataToClipboard.
    ''' </summary>
    Private _fldNames As String = "KeyID|File_Path|Text_Content"
    Private _fldTypes As String = "VARCHAR|VARCHAR|VARCHAR"

    Private _textSearchFilter As String = ""
    ''' <summary>
    ''' Drag state for the borderless window. FormMouseDown sets it and records the press point in
    ''' _mouseX/_mouseY, FormMouseMove uses it, and FormMouseUp clears it.
    ''' </summary>
    Private _blnMoving As Boolean = False
    Private _mouseX As Integer
    Private _mouseY As Integer

    Friend Sub ShowFileSearch()
      Try
        ' The form stays hidden while it is restyled and filled, so the user does not see
        ' intermediate layouts.
        Me.Hide()

        Me.DoubleBuffered = True
        Me.StartPosition = FormStartPosition.Manual
        Me.FormBorderStyle = FormBorderStyle.None
        Me.BackColor = Color.FromArgb(190, 190, 190)
        ' TransparencyKey matches BackColor, so any area painted in this gray becomes see-through.
        ' With no border, the window is moved only through the btnMove drag handlers.
        Me.TransparencyKey = Color.FromArgb(190, 190, 190)
        Me.ShowInTaskbar = True

        Call ShowMessage("")

        ' The order matters. ReadSettings checks items that SetupInterface has just added to
        ' lstTypes, and SetupDataGrid applies the _selectionBackClr that ReadSettings loaded.
        Call SetupInterface()
        Call ReadSettings()
        Call SetupDataGrid()

        Call LocateMe(Me, False, "", False, False)

        _isLoaded = True
        Me.Show()
        Me.BringToFront()

        ' With a single monitor, a saved position that lies off the primary screen would leave the
        ' window unreachable, so it is moved back onto the primary screen.
        If Screen.AllScreens.Count = 1 Then
          If AmIOnThePrimaryScreen(Me) = False Then
            Dim rc As Rectangle : rc = Nothing
            MoveToPrimaryScreen(rc, Me)
          End If
        End If

      Catch ex As Exception
        WriteErrorLog(ex.Message, ex.ToString, False)
      End Try

    End Sub

    ''' <summary>
    ''' Fills lstTypes from _fileExtList. Word/RTF/PDF labels are added only when gApp reports Word
    ''' active, and Excel labels only when it reports Excel active. Because the list is sorted, item
    ''' order follows the label text, not _fileExtList.
    ''' </summary>
    Private Sub SetupInterface()
      Dim fileType As String
      Dim fileTypeArr() As String = _fileExtList.Split("|")

      Try
        With lstTypes
          .Items.Clear()
          .Sorted = True
          .CheckOnClick = True
          For i As Integer = 0 To fileTypeArr.GetUpperBound(0)
            fileType = fileTypeArr(i)

            If fileType.StartsWith("Word") _
            Or fileType.StartsWith("Rich Text") _
            Or fileType.StartsWith("PDF") Then

              If gApp.AppWordActive Then .Items.Add(fileTypeArr(i))
            ElseIf fileType.StartsWith("Excel") Then

              If gApp.AppExcelActive Then .Items.Add(fileTypeArr(i))
            Else
              .Items.Add(fileTypeArr(i))
            End If
          Next i
        End With
      Catch ex As Exception
        WriteErrorLog(ex.Message, ex.ToString, False)
      Finally
        fileTypeArr = Nothing
      End Try

    End Sub

    Private Sub picMinimize_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles picMinimize.Click
      Me.WindowState = FormWindowState.Minimized
    End Sub

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
      On Error Resume Next
      Me.Close()
    End Sub

    Private Sub fMain_Closing(ByVal sender As Object, ByVal e As CancelEventArgs) Handles Me.Closing
      On Error Resume Next
      Call SaveSettings()
      Call LocateMeSave(Me, "")
    End Sub

    Private Sub picHelp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles picHelp.Click
      On Error Resume Next
      gApp.ShowHelpTopic(Me.Name)
    End Sub

#Region " SETUP DataGridView "
    ''' <summary>
    ''' Configures DataGridView1 once, as a read-only, full-row-select grid. It is called from
    ''' ShowFileSearch before any data is bound.
    ''' </summary>
    Private Sub SetupDataGrid()
      Dim prop As System.Reflection.PropertyInfo
      Dim dgvType As Type

      Try
        dgvType = DataGridView1.GetType
        ' DoubleBuffered is a non-public property of DataGridView, so it is reached by reflection
        ' to cut flicker while scrolling and resizing rows.
        prop = dgvType.GetProperty("DoubleBuffered", System.Reflection.BindingFlags.Instance Or System.Reflection.BindingFlags.NonPublic)
        prop.SetValue(DataGridView1, True, Nothing)

        With DataGridView1
          ' AnchorStyles.None is 0, so Not gives -1 with every bit set. The grid is therefore
          ' anchored to all four edges and stretches with the form.
          .Anchor = Not AnchorStyles.None

          .Visible = True

          .ReadOnly = True
          .ShowCellToolTips = False
          .EnableHeadersVisualStyles = False
          .DataBindings.DefaultDataSourceUpdateMode =
            System.Windows.Forms.DataSourceUpdateMode.Never
          .VirtualMode = True

          .AllowUserToAddRows = False
          .AllowUserToDeleteRows = False
          .AllowUserToOrderColumns = False
          .AllowUserToResizeColumns = True
          .AllowUserToResizeRows = True

          .AutoGenerateColumns = True
          .CellBorderStyle = DataGridViewCellBorderStyle.Raised
          .ClipboardCopyMode = DataGridViewClipboardCopyMode.EnableAlwaysIncludeHeaderText

          .ScrollBars = System.Windows.Forms.ScrollBars.Both
          .SelectionMode = DataGridViewSelectionMode.FullRowSelect
          .EditMode = DataGridViewEditMode.EditProgrammatically
          .MultiSelect = True
          .Enabled = True
          .ColumnHeadersVisible = True
          .RowHeadersVisible = False

          'Clear out existing grid columns
          .Columns.Clear()
          .DefaultCellStyle.WrapMode = DataGridViewTriState.False
          .DefaultCellStyle.Alignment = DataGridViewContentAlignment.TopLeft
          .ColumnHeadersDefaultCellStyle.WrapMode = DataGridViewTriState.True
          .AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.None
          .AutoSizeRowsMode = DataGridViewAutoSizeRowsMode.None

          .ColumnHeadersHeightSizeMode = DataGridViewColumnHeadersHeightSizeMode.AutoSize

          .DefaultCellStyle.Font = New Font("Arial", 9, FontStyle.Regular)
          .ColumnHeadersDefaultCellStyle.Font = New Font("Arial", 9, FontStyle.Regular)
          .DefaultCellStyle.ForeColor = Color.Black
          .DefaultCellStyle.BackColor = Color.White
          .DefaultCellStyle.SelectionBackColor = _selectionBackClr
          .DefaultCellStyle.SelectionForeColor = _selectionForeClr

          ' These handlers are attached in code rather than with Handles, so calling SetupDataGrid
          ' again would attach them a second time.
          AddHandler .DoubleClick, AddressOf DataGridViewDoubleClick
          AddHandler .MouseUp, AddressOf DataGridViewMouseUp

          .BackgroundColor = Color.Silver
          .Visible = True

        End With

      Catch ex As Exception
        WriteErrorLog(ex.Message, ex.ToString, False)
      End Try

    End Sub

#Region " DATAGRID EVENTS - doubleClick, MouseUX "
    ''' <summary>
    ''' Opens the file of the current row through LaunchFile. The path is read from the File_Path
    ''' cell, and an empty path is ignored.
    ''' </summary>
    Friend Sub DataGridViewDoubleClick(ByVal sender As Object, ByVal e As System.EventArgs)
      Dim blnEndSearch As Boolean = False
      Dim filePath As String = "'"
      Dim rowNum As Integer

      Try
        With DataGridView1
          If Not .CurrentCell Is Nothing Then
            rowNum = .CurrentCell.RowIndex
            If rowNum > -1 Then

              filePath = .Rows(rowNum).Cells.Item("File_Path").Value.ToString
              If filePath.Length > 0 Then
                LaunchFile(filePath, 0, 0)
              End If

            End If
          End If
        End With

      Catch ex As Exception
        WriteErrorLog(ex.Message, ex.ToString, False)
      End Try

    End Sub

    ''' <summary>
    ''' Binds _dtTbl, if any, to the grid and lays out its columns. Only File_Path and Text_Content
    ''' stay visible, each at half of 95% of the grid width. For an 800-pixel grid that is 760 / 2 =
    ''' 380 pixels per column. When _dtTbl is Nothing (after Clear), the grid keeps whatever data
    ''' source the caller left.
    ''' </summary>
    Private Sub LoadDataIntoGrid()
      Dim columnsToAlwaysSkip As String = "|Sender_Email_Address|Subject_Text|"
      Dim filterString As String = ""
      Dim specialNames As String = ""
      Dim gridWidth As Integer = 0
      Dim colName As String = ""
      Dim i As Integer = 0

      Try
        ShowProgressBar(True)
        ' _isLoaded is false while binding and layout run. The Finally block sets it back to true
        ' even when an error occurs.
        _isLoaded = False

        With DataGridView1

          gridWidth = CInt(.Width * 0.95)

          Dim dv As DataView
          If (_dtTbl IsNot Nothing) Then

            dv = _dtTbl.DefaultView

            ' BindingSource.Filter uses the same syntax as in the DataView.RowFilter 
            ' BindingSource.Sort uses the same syntax as in the DataView.Sort 

            dv.RowFilter = filterString
            .DataSource = dv
          End If

          .DefaultCellStyle.WrapMode = DataGridViewTriState.False
          ' Layout is suspended and scroll bars are turned off while each column is restyled, so
          ' the grid does not relayout after every property change. Both are restored after the
          ' loop.
          .SuspendLayout()
          .ScrollBars = System.Windows.Forms.ScrollBars.None

          For i = 0 To .Columns.Count - 1
            colName = .Columns(i).Name
            If (colName = "File_Path") Or (colName = "Text_Content") Then
              .Columns(colName).Visible = True
              ' The header shows the column name with underscores turned into spaces, for example
              ' "Text Content".
              .Columns(colName).HeaderText = colName.Replace("_", " ")
              .Columns(colName).SortMode = DataGridViewColumnSortMode.Automatic
              .Columns(colName).DefaultCellStyle.Alignment = DataGridViewContentAlignment.TopLeft
              .Columns(colName).CellTemplate.Style.ForeColor = Color.Black
              .Columns(colName).AutoSizeMode = DataGridViewAutoSizeColumnMode.None
              .Columns(colName).DefaultCellStyle.WrapMode = DataGridViewTriState.True
              .Columns(colName).Width = CInt(gridWidth / 2)
              .Columns(colName).Visible = True
            Else
              .Columns(colName).Visible = False
            End If
          Next

          .ScrollBars = System.Windows.Forms.ScrollBars.Both
          .ResumeLayout()
          .Refresh()
          .DefaultCellStyle.WrapMode = DataGridViewTriState.True
          ' Row heights are reapplied after binding because the rows were just created. A positive
          ' _defaultRowHt fixes every row; -1 autosizes them.
          ResetRowHeight(_defaultRowHt)

        End With

      Catch ex As Exception
        WriteErrorLog(ex.Message, ex.ToString, False)
      Finally
        _isLoaded = True
        ShowRowCount()
        ShowProgressBar(False)
      End Try

    End Sub

    ''' <summary>
    ''' Shows the mnuCols context menu at the click point on a right-click, but only when the grid
    ''' has rows. Otherwise it beeps.
    ''' </summary>
    Friend Sub DataGridViewMouseUp(sender As Object, e As MouseEventArgs)

      Try
        If (e.Button = System.Windows.Forms.MouseButtons.Right) Then

          With DataGridView1
            If (.Rows.Count > 0) Then
              mnuCols.Show(DataGridView1, e.X, e.Y)
            Else
              Beep()
            End If
          End With

        End If
      Catch ex As Exception
        WriteErrorLog(ex.Message, ex.ToString, False)
      End Try

    End Sub

    ''' <summary>
    ''' Leaves automatic row sizing by restoring a fixed height. It uses the saved "RowHeightCustom"
    ''' value (100 if none), capped by the current first-row height. For example, a saved 100 with a
    ''' first row 60 high gives 60. The result becomes _defaultRowHt and is applied to all rows.
    ''' </summary>
    Private Sub DisableAutoRowHeight()
      Dim userHt As String
      On Error Resume Next

      userHt = ReadSetting(_sectionKey, "RowHeightCustom", False)
      If (userHt.Length = 0) Then userHt = "100"

      With DataGridView1
        If (.DataSource IsNot Nothing) Then
          If (.Rows.Count > 0) Then

            If CInt(userHt) > .Rows.Item(0).Height Then
              userHt = .Rows.Item(0).Height.ToString
            End If

          End If
        End If
      End With

      _defaultRowHt = CInt(userHt)
      Call ResetRowHeight(_defaultRowHt)
    End Sub

    ''' <summary>
    ''' Reapplies the stored row height each time the form becomes visible, so rows match the
    ''' current mode after the form is shown again.
    ''' </summary>
    Private Sub dlgTextSearch_VisibleChanged(sender As Object, e As EventArgs) Handles Me.VisibleChanged

      If (Me.Visible = True) Then
        Call ResetRowHeight(_defaultRowHt)
      End If

    End Sub

    ''' <summary>
    ''' Cancels grid data errors so they do not raise the default error dialog. Cells with bad
    ''' values are simply skipped.
    ''' </summary>
    Private Sub DataGridView1_DataError(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewDataErrorEventArgs) Handles DataGridView1.DataError
      On Error Resume Next
      e.Cancel = True
    End Sub

    Private Sub DataGridView1_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView1.CellClick
      _currentCol = e.ColumnIndex
    End Sub

    Private Sub DataGridView1_RowEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView1.RowEnter
      _currentRow = e.RowIndex
    End Sub

    ''' <summary>
    ''' Makes the height of the last-entered row the new fixed height for every row and saves it
    ''' under "RowHeightCustom", which DisableAutoRowHeight reads later.
    ''' </summary>
    Private Sub miRowHt_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles miRowHt.Click
      mnuCols.Close()
      If _currentRow > -1 Then

        _defaultRowHt = DataGridView1.Rows(_currentRow).Height
        SaveSetting(_sectionKey, "RowHeightCustom", _defaultRowHt.ToString, False)

        Call ResetRowHeight(_defaultRowHt)
      End If
    End Sub

    ''' <summary>
    ''' Toggles between automatic and fixed row heights. From -1 (automatic) it goes back to a fixed
    ''' height via DisableAutoRowHeight. Otherwise it sets -1 and lets ResetRowHeight autosize all
    ''' rows.
    ''' </summary>
    Private Sub miRowHtAuto_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles miRowHtAuto.Click
      mnuCols.Close()
      If (_currentRow > -1) Then

        If (_defaultRowHt = -1) Then
          Call DisableAutoRowHeight()
        Else
          _defaultRowHt = -1
          ResetRowHeight(_defaultRowHt)
        End If

      End If
    End Sub

#Region " GRID HELPERS "
    ''' <summary>
    ''' Applies one height to every row when rowHeight is positive. Zero or negative switches the
    ''' grid to AllCells autosizing. A height taller than the space below the headers is halved to
    ''' fit, for example 300 - 30 = 270 available, so a request of 400 becomes 135.
    ''' </summary>
    Private Sub ResetRowHeight(rowHeight As Integer)
      Dim ndx As Integer

      Try

        With DataGridView1

          If (rowHeight > 0) Then

            .AutoSizeRowsMode = DataGridViewAutoSizeRowsMode.None
            If rowHeight > (.Height - .ColumnHeadersHeight) Then
              rowHeight = CInt((.Height - .ColumnHeadersHeight) / 2)
            End If

            For ndx = 0 To .Rows.Count - 1
              With .Rows(ndx)
                .Height = rowHeight
              End With
            Next ndx
          Else
            .AutoSizeRowsMode = DataGridViewAutoSizeRowsMode.AllCells
            .AutoResizeRows()
          End If

          .Refresh()

        End With

      Catch ex As Exception
        WriteErrorLog(ex.Message, ex.ToString, False)
      End Try

    End Sub

    ' ===================================================================
    ' File Text Search Form Helpers
    ' ===================================================================
    Private Sub ReadSettings()
      ' Restores the saved selection color, checked file types, top folder, snippet word count and
      ' subfolder flag. Defaults fill in for values that are missing.
      Dim userFileTypes As String = ""
      Dim userFileTypesArr() As String = Nothing
      Dim ndx As Integer = 0

      Try
        _selectionBackClr = Color.LightBlue
        userFileTypes = ReadSetting(_sectionKey, "SelectionBackColor", False)
        ' The color is stored as the integer from Color.ToArgb, which SaveSettings writes, so CInt
        ' and FromArgb round-trip it.
        If userFileTypes.Length > 0 Then _selectionBackClr = Color.FromArgb(CInt(userFileTypes))

        userFileTypes = ReadSetting(_sectionKey, "FileTypes", False)
        If userFileTypes.Length = 0 Then userFileTypes = _fileExtList

        ' Saved types are the full labels from _fileExtList. Labels for Word or Excel types are
        ' blanked when that application is not active, so they can never re-check an item.
        userFileTypesArr = userFileTypes.Split("|")

        Dim oneType As String
        For ndx = 0 To userFileTypesArr.GetUpperBound(0)
          oneType = userFileTypesArr(ndx)

          If oneType.StartsWith("Word") _
          Or oneType.StartsWith("Rich Text") _
          Or oneType.StartsWith("PDF") Then

            If gApp.AppWordActive = False Then
              userFileTypesArr(ndx) = ""
            End If

          ElseIf oneType.StartsWith("Excel") Then

            If gApp.AppExcelActive = False Then
              userFileTypesArr(ndx) = ""
            End If

          End If
        Next ndx

        With lstTypes

          Dim lbxText As String

          For ndx = 0 To .Items.Count - 1
            lbxText = .Items(ndx).ToString
            ' An item is checked only when its exact label text appears in the saved list.
            .SetItemChecked(ndx, userFileTypesArr.Contains(lbxText))
          Next ndx

        End With

        userFileTypes = ReadSetting(_sectionKey, "TopFolder", False)
        If userFileTypes.Length > 0 Then
          ' A saved folder that no longer exists is ignored, and the text box keeps its current
          ' value.
          If Directory.Exists(userFileTypes) = True Then
            txtTopFolder.Text = userFileTypes
          End If
        End If

        userFileTypes = ReadSetting(_sectionKey, "WordCount", False)
        If userFileTypes.Length = 0 Then
          userFileTypes = "5"
        ElseIf Not IsNumeric(userFileTypes) Then
          userFileTypes = "5"
        End If
        txtNum.Text = userFileTypes

        userFileTypes = ReadSetting(_sectionKey, "IncludeSubFolders", False)
        ' When nothing is saved, subfolders are included ("1").
        If userFileTypes.Length = 0 Then userFileTypes = "1"
        chkSubFolders.Checked = (userFileTypes = "1")
      Catch ex As Exception
        WriteErrorLog(ex.Message, ex.ToString, False)
      Finally
        userFileTypesArr = Nothing
      End Try
    End Sub

    ''' <summary>
    ''' Persists the same values ReadSettings reads. It is called from the Closing handler.
    ''' </summary>
    Private Sub SaveSettings()
      Dim userFileTypes As String = ""

      Try
        userFileTypes = _selectionBackClr.ToArgb.ToString
        SaveSetting(_sectionKey, "SelectionBackColor", userFileTypes, False)

        userFileTypes = ""
        With lstTypes
          For ndx As Integer = 0 To .CheckedItems.Count - 1
            Dim lbxText As String = .CheckedItems(ndx).ToString
            userFileTypes &= lbxText & "|"
          Next ndx
        End With
        ' Checked labels are written as "A|B|", and the trailing separator is removed so
        ' ReadSettings' Split yields no empty entry. For example, "Text (.txt)|PDF (.pdf)".
        userFileTypes = userFileTypes.TrimEnd("|")
        SaveSetting(_sectionKey, "FileTypes", userFileTypes, False)

        SaveSetting(_sectionKey, "WordCount", txtNum.Text, False)
        SaveSetting(_sectionKey, "TopFolder", txtTopFolder.Text, False)
        userFileTypes = "0"
        If chkSubFolders.Checked = True Then userFileTypes = "1"
        SaveSetting(_sectionKey, "IncludeSubFolders", userFileTypes, False)
      Catch ex As Exception
        WriteErrorLog(ex.Message, ex.ToString, False)
      End Try
    End Sub

    ''' <summary>
    ''' Shows the text in lblSearchText, or hides the label when the text is empty.
    ''' ConcatenateSearchCriteria later reads this label as the search description.
    ''' </summary>
    Private Sub ShowMessage(messageText As String)
      On Error Resume Next
      If (messageText.Length > 0) Then
        lblSearchText.Text = messageText
        lblSearchText.Visible = True
      Else
        lblSearchText.Text = ""
        lblSearchText.Visible = False
      End If
    End Sub

    ''' <summary>
    ''' Only swaps the form cursor between wait and default; no bar is shown.
    ''' </summary>
    Private Sub ShowProgressBar(runIt As Boolean)
      If runIt = True Then
        Me.Cursor = Cursors.WaitCursor
      Else
        Me.Cursor = Cursors.Default
      End If
    End Sub

    ''' <summary>
    ''' Shows the grid row count formatted with no decimals. For example, 1234 rows display as
    ''' "Count = 1,234" in a locale that groups thousands with commas.
    ''' </summary>
    Private Sub ShowRowCount()
      Dim numRows As String
      On Error Resume Next

      numRows = DataGridView1.Rows.Count.ToString
      lblCount.Text = "Count = " & FormatNumber(numRows, 0)

    End Sub
#End Region
#End Region

#End Region

#Region " MENU ITEMS "
    ''' <summary>
    ''' Drops the results table and the grid's data source. With _dtTbl Nothing, LoadDataIntoGrid
    ''' binds nothing and the count resets to 0.
    ''' </summary>
    Private Sub btnClear_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnClear.Click
      Call ShowMessage("")
      _dtTbl = Nothing
      DataGridView1.DataSource = Nothing
      Call LoadDataIntoGrid()
    End Sub

    ''' <summary>
    ''' Applies the color chosen in the dialog to the grid's selection background. SaveSettings
    ''' persists it when the form closes.
    ''' </summary>
    Private Sub miSelColor_Click(sender As Object, e As EventArgs) Handles miSelColor.Click
      Dim saveColor As Color
      saveColor = _selectionBackClr

      saveColor = ShowColorDialog(saveColor, True)
      _selectionBackClr = saveColor
      DataGridView1.DefaultCellStyle.SelectionBackColor = _selectionBackClr
      DataGridView1.Refresh()
    End Sub

    ''' <summary>
    ''' Copies the File_Path value of the current row to the clipboard and beeps to confirm. Empty
    ''' paths are ignored.
    ''' </summary>
    Private Sub miCopyPath_Click(sender As Object, e As EventArgs) Handles miCopyPath.Click
      Dim rowNum As Integer
      Dim filePath As String = ""

      Try
        With DataGridView1
          If Not .CurrentCell Is Nothing Then
            rowNum = .CurrentCell.RowIndex
            If rowNum > -1 Then

              filePath = .Rows(rowNum).Cells.Item("File_Path").Value.ToString
              If filePath.Length > 0 Then
                My.Computer.Clipboard.SetText(filePath)
                Beep()
              End If

            End If
          End If
        End With

      Catch ex As Exception
        WriteToLog(ex, True, "")
      End Try

    End Sub

    Private Sub btnTextSearchFldr_Click(sender As Object, e As EventArgs) Handles btnTextSearch.Click
      Call InitializeTextSearch()
    End Sub

#End Region

#Region " SEARCH FOR TEXT in FILES "
    ''' <summary>
    ''' Prompts for the search text, seeded with the last search, and runs a search only when the
    ''' user enters something. It needs a top folder and at least one checked type, and shows a
    ''' message naming whichever is missing. Results replace _dtTbl, with one row per snippet, and
    ''' are then loaded into the grid.
    ''' </summary>
    Friend Sub InitializeTextSearch()
      Dim searchText As String = ""
      Dim topfolderPath As String = ""
      Dim allFileExtArr() As String = Nothing
      Dim fileExtList As New List(Of String)
      Dim filesToSearch As New ArrayList
      Dim foundText As New List(Of String)
      Dim surroundingWords As Integer = 0
      Dim criteriaDesc As String = ""
      Dim ndx1, ndx2 As Integer

      Try
        ShowMessage("New Search")
        searchText = ReadSetting(_sectionKey, "LastSearchTextGrid", False)
        searchText = dlgInput.ShowInputBox("Enter the text to search for (NOT Case-Sensitive):", "Text Search",
                                           Me.Name, searchText, "")

        If (searchText.Length > 0) Then

          SaveSetting(_sectionKey, "LastSearchTextGrid", searchText, False)

          topfolderPath = txtTopFolder.Text
          If (topfolderPath.Length > 0) Then

            If (lstTypes.CheckedItems.Count > 0) Then
              Dim allFileExt As String = ""
              With lstTypes
                For ndx1 = 0 To .CheckedItems.Count - 1
                  allFileExt = .CheckedItems.Item(ndx1).ToString
                  ' Keeps the text after "(" and drops the trailing ")". For example, "Word
                  ' Documents (.doc, .docx)" becomes ".doc, .docx", which then splits on "," into
                  ' ".doc" and ".docx" after trimming. "Text (.txt)" becomes ".txt".
                  allFileExt = allFileExt.Substring(allFileExt.IndexOf("(") + 1)
                  allFileExt = allFileExt.TrimEnd(")")

                  If allFileExt.Contains(",") Then
                    allFileExtArr = allFileExt.Split(",")
                    For Each oneExt As String In allFileExtArr
                      oneExt = oneExt.Trim

                      If fileExtList.Contains(oneExt) = False Then
                        fileExtList.Add(oneExt.ToLower)
                      End If
                    Next
                    allFileExtArr = Nothing
                  Else

                    If fileExtList.Contains(allFileExt) = False Then
                      fileExtList.Add(allFileExt.ToLower)
                    End If

                  End If

                Next ndx1
              End With

              ' An empty or non-numeric word count is reset to 5 in the text box itself, so the
              ' corrected value is also what SaveSettings stores.
              If txtNum.Text.Length > 0 Then
                If IsNumeric(txtNum.Text) = False Then
                  txtNum.Text = "5"
                End If
              Else
                txtNum.Text = "5"
              End If
              surroundingWords = CInt(txtNum.Text)

              ShowProgressBar(True)
              criteriaDesc = "Search Text = '" & searchText & "' in " & topfolderPath
              ShowMessage(criteriaDesc)

              filesToSearch.Clear()
              filesToSearch = ReadAllFilesFromTopfolder(topfolderPath, fileExtList)

              Dim fldNames() As String = _fldNames.Split("|")
              Dim fldTypes() As String = _fldTypes.Split("|")
              ' A new table is built for every search, so earlier results are discarded even if
              ' this search finds nothing.
              _dtTbl = CreateEmptyTable(fldNames, fldTypes, "Search_Results", False)

              If (_dtTbl IsNot Nothing) Then

                If (filesToSearch.Count > 0) Then

                  filesToSearch.Sort()

                  For ndx1 = 0 To filesToSearch.Count - 1
                    ' gUtils.ShowProgressBar displays the file being read. It is cleared with an
                    ' empty string after the loop and again in Finally.
                    gUtils.ShowProgressBar("Checking " & filesToSearch.Item(ndx1) & "...")
                    foundText = SearchFileForText(filesToSearch.Item(ndx1), searchText, surroundingWords)

                    If Not (foundText Is Nothing) Then
                      If (foundText.Count > 0) Then

                        For ndx2 = 0 To foundText.Count - 1
                          Dim dr As DataRow = _dtTbl.NewRow

                          ' Each snippet gets its own row and unique KeyID, so a file with three
                          ' matches gives three rows that share the same File_Path.
                          dr("KeyID") = CreateUniqueID()
                          dr("File_Path") = filesToSearch.Item(ndx1)
                          dr("Text_Content") = foundText.Item(ndx2)

                          _dtTbl.Rows.Add(dr)
                        Next

                      End If
                    End If

                  Next
                End If
              End If

              gUtils.ShowProgressBar("")
              LoadDataIntoGrid()
              fldNames = Nothing
              fldTypes = Nothing

            Else
              dlgMessage.ShowMessage("Please select at least ONE type of file to search.",
                                     "No File Info", Me.Name)
            End If
          Else
            dlgMessage.ShowMessage("Please click the 'Browse' button and choose the folder in which " &
                                   "to start the search.", "No Folder Path Selected", Me.Name)
          End If

        End If

      Catch ex As Exception
        WriteErrorLog("InitializeTextSearch" & vbCrLf & ex.Message, ex.ToString, True)
      Finally
        gUtils.ShowProgressBar("")
        allFileExtArr = Nothing
        fileExtList = Nothing
        filesToSearch = Nothing
        foundText = Nothing
      End Try

    End Sub

    ''' <summary>
    ''' Returns the sorted, duplicate-free paths of files whose lowercased extension is in
    ''' fileExtList. The files are found in the folders that ReadDirectoryAndSubFolders lists for
    ''' folderToSearch, recursing only when chkSubFolders is checked. An empty folder path, or a
    ''' false result from ReadDirectoryAndSubFolders, returns an empty list. On an exception,
    ''' whatever was collected so far is returned unsorted.
    ''' </summary>
    Private Function ReadAllFilesFromTopfolder(ByVal folderToSearch As String,
                                               ByVal fileExtList As List(Of String)) As ArrayList
      Dim fileArr() As String = Nothing
      Dim files As New ArrayList
      Dim filesFound As New ArrayList
      Dim readSubFolders As Boolean = chkSubFolders.Checked
      Dim ndx1 As Integer = 0
      Dim ndx2 As Integer = 0

      Try
        If folderToSearch.Length > 0 Then

          filesFound.Clear()
          If ReadDirectoryAndSubFolders(files, folderToSearch, readSubFolders) Then
            For ndx1 = 0 To files.Count - 1
              If files.Item(ndx1).ToString.Length > 0 Then

                ShowProgressBar(True)
                ' Each entry in files is treated as a folder path. GetFiles lists only that
                ' folder's own files, so the folder list supplies the recursion.
                fileArr = System.IO.Directory.GetFiles(files.Item(ndx1).ToString)
                If Not fileArr Is Nothing Then
                  For ndx2 = 0 To fileArr.GetUpperBound(0)
                    If fileArr(ndx2).Length > 0 Then

                      If filesFound.Contains(fileArr(ndx2)) = False Then
                        Dim fileExt As String = Path.GetExtension(fileArr(ndx2))
                        ' The extension is lowercased before the lookup, so "REPORT.TXT" matches
                        ' ".txt". A file with no extension gives "" and is never included.
                        If fileExtList.Contains(fileExt.ToLower) Then
                          filesFound.Add(fileArr(ndx2))
                        End If
                      End If
                    End If
                  Next ndx2
                End If

              End If
            Next ndx1

            If filesFound.Count > 0 Then
              filesFound.Sort()
            End If
          End If
        End If

      Catch ex As Exception
        WriteErrorLog("ReadAllFilesFromTopfolder" & vbCrLf & ex.Message, ex.ToString, False)
      Finally
        fileArr = Nothing
        files.Clear()
        ShowProgressBar(False)
      End Try

      Return filesFound
    End Function

    ''' <summary>
    ''' Opens a text file, searches for line/paragraph(s) containing 
    ''' the textToFind and returns the entire text of the line and
    ''' specific # of words before/after the text
    ''' </summary>
    ''' <param name="fileName"></param>
    ''' <param name="textToFind"></param>
    ''' <param name="surroundingWords"></param>
    ''' <returns><List(of String) object</returns>
    Friend Function SearchFileForText(ByVal fileName As String,
                                      ByVal textToFind As String,
                                      ByVal surroundingWords As Integer) As List(Of String)
      ' Chooses the extraction by lowercased extension. Text and CSV files are read directly,
      ' Word/RTF/PDF through Word automation, and workbooks through Excel automation. Other
      ' extensions, and any exception, give an empty list.
      Dim foundText As New List(Of String)
      Dim fileText As String = ""
      Dim fileExt As String = ""
      Dim ndx1 As Integer = 0
      Dim ndx2 As Integer = 0

      Try
        If fileName.Length > 0 Then
          ShowProgressBar(True)
          fileExt = Path.GetExtension(fileName)

          Select Case fileExt.ToLower

            Case ".txt", ".csv"
              fileText = File.ReadAllText(fileName)
              If fileText.Length > 0 Then
                foundText = ReadTextFromSection(fileText, textToFind, surroundingWords, surroundingWords)
              End If

            Case ".doc", ".docx", ".rtf", ".pdf"

              fileText = ReadTextFromWordDoc(fileName, "", 0, 0)
              If fileText.Length > 0 Then
                foundText = ReadTextFromSection(fileText, textToFind, surroundingWords, surroundingWords)
              End If

            Case ".xls", ".xlsx", ".xlsm"

              Dim cellText As String
              Dim wbkText As String
              Dim spreadsheetText As List(Of String) = Nothing
              Dim sheetSearchText As List(Of String)

              spreadsheetText = ReadTextFromExcel(fileName)
              If spreadsheetText.Count > 0 Then

                For ndx1 = 0 To spreadsheetText.Count - 1
                  If spreadsheetText.Item(ndx1).Length > 0 Then
                    If spreadsheetText.Item(ndx1).Contains("|") Then

                      ' Each workbook entry has the form "Sheet|value|value". The text before the
                      ' first "|" is the sheet name, and the rest is searched. For example,
                      ' "S1|Alpha|Beta" searched for "beta" contains no space, so the whole
                      ' remainder matches and the result is "S1: Alpha|Beta".
                      cellText = spreadsheetText.Item(ndx1).Substring(0, spreadsheetText.Item(ndx1).IndexOf("|"))
                      wbkText = spreadsheetText.Item(ndx1).Substring(spreadsheetText.Item(ndx1).IndexOf("|") + 1)

                      sheetSearchText = ReadTextFromSection(wbkText, textToFind, surroundingWords, surroundingWords)
                      If Not sheetSearchText Is Nothing Then
                        If sheetSearchText.Count > 0 Then
                          For ndx2 = 0 To sheetSearchText.Count - 1
                            foundText.Add(cellText & ": " & sheetSearchText.Item(ndx2))
                          Next
                        End If
                      End If

                    End If
                  End If
                Next

              End If

            Case Else
              foundText = New List(Of String)
          End Select

        End If

      Catch ex As Exception
        ' Errors while reading one file are logged without prompting and yield no matches, so the
        ' search continues with the next file.
        foundText = New List(Of String)
        WriteToLog(ex, False, "")
        ShowProgressBar(False)
      End Try

      Return foundText
    End Function

    ''' <summary>
    ''' Searches for line/paragraph(s) containing the 
    ''' textToFind and returns the entire text of the line
    ''' and specificed # of words before/after the text
    ''' </summary>
    ''' <param name="sectionText"></param>
    ''' <returns></returns>
    Private Function ReadTextFromSection(ByVal sectionText As String,
                                         ByVal textToFind As String,
                                         Optional ByVal wordsBefore As Integer = 0,
                                         Optional ByVal wordsAfter As Integer = 0) As List(Of String)
      ' Splits the text into lines. Each word that starts a run of as many words as textToFind
      ' has, where the run contains textToFind as a substring ignoring case, yields a snippet of
      ' the run and up to wordsBefore and wordsAfter neighbours, clamped to the line. For
      ' example, a line reading a b c KEY d e f with 2 and 2 gives "b c KEY d e".
      ' Duplicate snippets are dropped.
      Dim foundText As New List(Of String)
      Dim line As String = sectionText
      Dim allWords() As String = Nothing
      Dim allLines() As String = Nothing
      Dim searchText As String = ""
      Dim lineBreak As String = ""
      Dim ndx1 As Integer = 0
      Dim ndx2 As Integer = 0
      Dim ndx3 As Integer = 0
      ' Number of space-separated words in the search text. For example, "red car" gives 2, so
      ' each window of two words is tested against it.
      Dim phraseWords As Integer = textToFind.Split(" "c).Length

      Try

        ' Only the first kind of line break found is used. Text containing any CR+LF pair is split
        ' on CR+LF alone, so a bare LF elsewhere in it stays inside a line.
        If sectionText.Contains(vbCrLf) Then    ' carriage return + linefeed pairs
          lineBreak = vbCrLf
        ElseIf sectionText.Contains(vbCr) Then  ' carriage return w/o a linefeed
          lineBreak = vbCr
        ElseIf sectionText.Contains(vbLf) Then  ' linefeed w/o a carriage return
          lineBreak = vbLf
        End If

        If lineBreak.Length > 0 Then
          allLines = sectionText.Split(New String() {lineBreak}, StringSplitOptions.None)
        Else
          ReDim allLines(0)
          allLines(0) = sectionText
        End If

        For ndx1 = 0 To allLines.GetUpperBound(0)
          If allLines(ndx1).Contains(" ") Then
            allWords = allLines(ndx1).Split((" "))
            For ndx2 = 0 To allWords.GetUpperBound(0)
              If allWords(ndx2).Length > 0 Then
                ' The comparison is a substring test, so a single-word search for "car" also
                ' matches "scarf". Near the end of a line the window shrinks to the words that
                ' remain.
                If String.Join(" ", allWords, ndx2, Math.Min(phraseWords, allWords.Length - ndx2)).ToLower.Contains(textToFind.ToLower) Then

                  Dim ndxStart As Integer = ndx2 - wordsBefore
                  Dim ndxEnd As Integer = ndx2 + phraseWords - 1 + wordsAfter
                  If ndxStart < 0 Then ndxStart = 0
                  If ndxEnd > allWords.GetUpperBound(0) Then ndxEnd = allWords.GetUpperBound(0)
                  searchText = ""

                  For ndx3 = ndxStart To ndxEnd
                    searchText &= allWords(ndx3) & " "
                  Next ndx3

                  searchText = searchText.Trim
                  If searchText.Length > 0 Then
                    If foundText.Contains(searchText) = False Then foundText.Add(searchText)
                  End If

                End If
              End If
            Next ndx2
          Else
            ' A line with no spaces is added whole whenever it contains the text. Unlike the word
            ' branch, this path does not check for duplicates.
            If allLines(ndx1).ToLower.Contains(textToFind.ToLower) Then
              foundText.Add(allLines(ndx1))
            End If
          End If
        Next ndx1

      Catch ex As Exception
        WriteToLog(ex, False, "")
        foundText = New List(Of String)
      Finally
        allWords = Nothing
        allLines = Nothing
      End Try

      Return foundText
    End Function

    ''' <summary>
    ''' Opens a text file, searches for line(s) containing 
    ''' the textToFind and returns the entire text of the
    ''' line(s)
    ''' </summary>
    ''' <param name="filePath"></param>
    ''' <param name="textToFind"></param>
    ''' <param name="additionalCharsBefore"></param>
    ''' <param name="additionalCharsAfter"></param>
    ''' <returns><List(of String) object</returns>
    Private Function ReadTextFromWordDoc(ByVal filePath As String,
                                         Optional textToFind As String = "",
                                         Optional additionalCharsBefore As Integer = 0,
                                         Optional additionalCharsAfter As Integer = 0) As String
      ' Opens the file in a hidden instance of Word, flattens its tables to space-separated text,
      ' returns the whole document text and quits Word. The last three parameters are not used.
      ' Under On Error Resume Next, any failure that prevents the document from opening leaves the
      ' result "".
      Dim fileText As String = ""
      On Error Resume Next

      Dim ndx As Integer = 0
      Dim appWrd As Object = Nothing
      appWrd = CreateObject("word.application", "")

      appWrd.Application.ScreenUpdating = False
      appWrd.application.Visible = False

      Dim objDoc As Object = Nothing
      objDoc = appWrd.Documents.Open(FileName:=filePath, ConfirmConversions:=False, ReadOnly:=False,
                                     AddToRecentFiles:=False, PasswordDocument:="", PasswordTemplate:="",
                                     Revert:=False, WritePasswordDocument:="", WritePasswordTemplate:="",
                                     Format:=0, XMLTransform:="")

      If Not objDoc Is Nothing Then
        appWrd.WindowState = 0
        ' Moves the Word window far above the visible screen while the document is processed.
        appWrd.Top = -3000
        appWrd.Application.Visible = False

        For ndx = 1 To objDoc.Tables.Count
          ' Table cells become text separated by spaces, so ReadTextFromSection can treat cell
          ' contents as ordinary words.
          objDoc.Tables(ndx).ConvertToText(" ", True)
        Next ndx

        fileText = objDoc.Content.Text
        ' Closing with False discards the table conversions, so the file on disk is not changed.
        objDoc.Close(False)
        objDoc = Nothing

        appWrd.Application.ScreenUpdating = True
        appWrd.Top = 0
        appWrd.Quit()
        If (appWrd IsNot Nothing) Then
          ' Releasing the COM reference and forcing a collection drops the .NET hold on the Word
          ' instance once Quit has been called.
          System.Runtime.InteropServices.Marshal.ReleaseComObject(appWrd)
          GC.Collect()
        End If
      End If

      Return fileText
    End Function

    ''' <summary>
    ''' Opens the workbook in a hidden Excel instance and returns one string per used-range row, in
    ''' the form "SheetName|value|value". Empty cells are skipped, and the trailing "|" is removed,
    ''' so a row with no values is just the sheet name. When Excel cannot be created, the function
    ''' returns Nothing.
    ''' </summary>
    Private Function ReadTextFromExcel(ByVal spreadsheetPath As String) As List(Of String)
      On Error Resume Next

      Dim dataRanges As New List(Of String)
      Dim cellRange(,) As Object = Nothing
      Dim appExcel As Object = Nothing
      appExcel = CreateObject("excel.application", "")

      If Not appExcel Is Nothing Then
        ' Alerts, screen updates and link-update prompts are turned off so that opening arbitrary
        ' workbooks does not block on dialogs. The same application settings are switched back on
        ' before Quit.
        appExcel.DisplayAlerts = False
        appExcel.ScreenUpdating = False
        appExcel.Visible = False
        appExcel.AskToUpdateLinks = False

        Dim objBook As Object
        Dim objSheet As Object
        Dim rngUse As Object
        Dim wbkName As String = ""
        Dim rowCnt As Integer = 0
        Dim colCnt As Integer = 0
        Dim ndx As Integer = 0

        objBook = appExcel.Workbooks.Open(spreadsheetPath)

        For ndx = 1 To objBook.Worksheets.Count

          objSheet = objBook.Worksheets(ndx)
          If Not objSheet Is Nothing Then

            wbkName = objBook.Worksheets(ndx).Name

            ' Expand all merged cells to accomodate the number of rows/cols
            ' containing the merged cells
            objSheet.UsedRange.Cells.UnMerge()

            rngUse = objSheet.UsedRange
            rngUse.Select()
            rowCnt = rngUse.Rows.Count         ' # rows used in this sheet
            colCnt = rngUse.Columns.Count      ' # cols used in this sheet

            ReDim cellRange(rowCnt, colCnt)
            cellRange = rngUse.Value(10)

            Dim oneLine As String
            Dim rowNum As Integer
            Dim colNum As Integer
            If Not cellRange Is Nothing Then
              For rowNum = 0 To cellRange.GetUpperBound(0)
                ' Every row starts with the sheet name. SearchFileForText relies on this to prefix
                ' each snippet with its sheet.
                oneLine = wbkName & "|"
                For colNum = 0 To cellRange.GetUpperBound(1)

                  If Not cellRange(rowNum, colNum) Is Nothing Then
                    oneLine &= cellRange(rowNum, colNum).ToString & "|"
                  End If

                Next
                oneLine = oneLine.Substring(0, oneLine.Length - 1)
                dataRanges.Add(oneLine)
              Next
            End If

            Erase cellRange
            cellRange = Nothing

            ' Range and sheet wrappers are released inside the loop, one sheet at a time, rather
            ' than all at the end.
            System.Runtime.InteropServices.Marshal.ReleaseComObject(rngUse)
            System.Runtime.InteropServices.Marshal.ReleaseComObject(objSheet)
            GC.Collect()

          End If

        Next ndx

        ' Closing without saving discards the UnMerge done on each sheet.
        objBook.Close(SaveChanges:=False)

        If (objBook IsNot Nothing) Then
          System.Runtime.InteropServices.Marshal.ReleaseComObject(objBook)
          GC.Collect()
        End If

        If (appExcel IsNot Nothing) Then

          appExcel.DisplayAlerts = True
          appExcel.ScreenUpdating = True
          appExcel.AskToUpdateLinks = True
          appExcel.Quit()

          System.Runtime.InteropServices.Marshal.ReleaseComObject(appExcel)
          appExcel = Nothing
          GC.Collect()

        End If

        Return dataRanges
      End If

    End Function

    ''' <summary>
    ''' Builds a text report from the grid without touching the clipboard; btnCopy_Click and
    ''' btnPrint_Click use it. Each row with both a path and a snippet becomes "FILE: path", a line
    ''' break, then the snippet, followed by a separator of a blank line, 30 dashes and a blank
    ''' line. Any error gives "".
    ''' </summary>
    Private Function CopyDataToClipboard() As String
      Dim results As String = ""
      Dim sep As String = vbCrLf & vbCrLf & StrDup(30, "-") & vbCrLf & vbCrLf
      Dim ndx As Integer = 0

      Try
        With DataGridView1

          If (.Rows.Count > 0) Then

            For ndx = 0 To .Rows.Count - 1

              Dim fileName As String = .Rows(ndx).Cells.Item("File_Path").Value.ToString
              Dim searchText As String = .Rows(ndx).Cells.Item("Text_Content").Value.ToString

              If (fileName.Length > 0) And (searchText.Length > 0) Then
                results &= "FILE: " & fileName & vbCrLf & searchText & sep
              End If

            Next
          End If

        End With
      Catch ex As Exception
        WriteToLog(ex, True, "")
        results = ""
      End Try

      Return results
    End Function

    ''' <summary>
    ''' Builds a header framed by rules of "=" as long as the search label, capped at 80. For
    ''' example, a 40-character label gets 40 "=" per rule, and a 120-character label gets 80. The
    ''' label text is followed by a line stating whether subfolders were included.
    ''' </summary>
    Private Function ConcatenateSearchCriteria() As String
      Dim fullData As String = ""
      Dim maxLen As Integer = lblSearchText.Text.Length

      Try

        If maxLen > 80 Then maxLen = 80

        Dim criteria As String = StrDup(maxLen, "=") & vbCrLf
        criteria &= lblSearchText.Text & vbCrLf

        If chkSubFolders.Checked Then
          criteria &= "Search Includes SubFolders" & vbCrLf
        Else
          criteria &= "Search DOES NOT Includes SubFolders" & vbCrLf
        End If

        fullData = criteria & StrDup(maxLen, "=") & vbCrLf & vbCrLf
      Catch ex As Exception
        WriteToLog(ex, True, "")
      End Try

      Return fullData
    End Function


    ''' <summary>
    ''' Copies the header and results to the clipboard and beeps. Nothing is copied when no row
    ''' produced report text.
    ''' </summary>
    Private Sub btnCopy_Click(sender As Object, e As EventArgs) Handles btnCopy.Click
      Dim allData As String = CopyDataToClipboard()

      Try
        If (allData.Length > 0) Then
          Dim hdrData As String = ConcatenateSearchCriteria()
          allData = hdrData & allData
          My.Computer.Clipboard.SetText(allData)
          Beep()
        End If

      Catch ex As Exception
        WriteToLog(ex, True, "")
      End Try

    End Sub

    Private Sub btnPrint_Click(sender As Object, e As EventArgs) Handles btnPrint.Click
      Dim allData As String = CopyDataToClipboard()
      Dim docTitle As String = "Search Results"

      Try

        If (allData.Length > 0) Then
          Dim hdrData As String = ConcatenateSearchCriteria()

          allData = hdrData & allData
          ' A monospaced font keeps the "=" and "-" rules the same width as the text they frame.
          ' The Using block disposes the font after PrintText returns.
          Using printFont As New Font("Courier New", 9, FontStyle.Regular)
            gPrintText.PrintText(allData, printFont, False, "", docTitle, 0, 0)
          End Using
        End If

      Catch ex As Exception
        WriteToLog(ex, True, "")
      End Try
    End Sub

    Private Sub btnBrowse_Click(sender As Object, e As EventArgs) Handles btnBrowse.Click
      On Error Resume Next
      Dim folderPath As String
      ' The current folder seeds the dialog. An empty result, such as a cancelled dialog, leaves
      ' the text box unchanged.
      folderPath = ShowOpenFolder("Select A Folder", txtTopFolder.Text)

      If (folderPath.Length > 0) Then
        txtTopFolder.Text = folderPath
      End If

    End Sub

    ''' <summary>
    ''' Dragging btnMove moves the whole window, which has no title bar of its own.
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
      If e.Button = System.Windows.Forms.MouseButtons.Left Then
        _blnMoving = True
        ' The press point is stored relative to btnMove and serves as the anchor for later moves.
        _mouseX = e.X
        _mouseY = e.Y
      End If
    End Sub
    Friend Sub FormMouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
      On Error Resume Next
      If e.Button = System.Windows.Forms.MouseButtons.Left Then
        _blnMoving = False
      End If
    End Sub
    Friend Sub FormMouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
      Dim loc As System.Drawing.Point
      On Error Resume Next
      If _blnMoving = True Then
        loc = New System.Drawing.Point
        ' The form moves by how far the pointer has drifted from the press point. For example, a
        ' press at (10, 5) followed by a move event at (25, 8) shifts the form by (15, 3). Because
        ' btnMove moves with the form, the pointer ends up over the same spot again.
        loc.X = Me.Location.X + (e.X - _mouseX)
        loc.Y = Me.Location.Y + (e.Y - _mouseY)
        Me.Location = loc
      End If
    End Sub


#End Region

End Class
