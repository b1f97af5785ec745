''' <summary>
''' Hosts a borderless, partly transparent window that loads Outlook messages into a grid, filters
''' them, and lets the user read, copy or print their text. ShowEmailMessages builds the form in a
''' fixed order: combo items first, then saved settings, then the grid. Messages arrive as a
''' DataTable in _dtTbl, either from the Outlook selection (LoadMessages) or from a text search
''' (btnTextSearch). LoadDataIntoGrid filters that table through its DefaultView and shows only the
''' Email_Message column. Row height, selection color and filter choices are shared through fields,
''' saved on closing, and read back on the next ShowEmailMessages.
''' </summary>
Friend Class dlgOutlook
    ''' <summary>
    ''' Holds the table last returned by CreateDataTableFromOutlook or SearchOutlook;
    ''' LoadDataIntoGrid filters its DefaultView, and btnClear sets it to Nothing to empty the grid.
    ''' </summary>
    Private _dtTbl As DataTable = Nothing
    Private _wordWrapOn As Boolean = False
    ''' <summary>
    ''' Fixed height applied to every row, or -1 for auto-sized rows; miRowHtAuto switches between
    ''' the two, and ResetRowHeight treats any value of zero or less as auto.
    ''' </summary>
    Private _defaultRowHt As Integer = 130

    ''' <summary>
    ''' Index of the row last entered, set by RowEnter; the row height menu items do nothing while
    ''' it is still -1.
    ''' </summary>
    Private _currentRow As Integer = -1 '2019-04-01 ADDED
    Private _currentCol As Integer = -1 '2019-04-01 ADDED

    Private _selectionBackClr As Color = Color.LightGreen    'Default selection color
    Private _selectionForeClr As Color = Color.Black
    Private _sectionKey As String = "OutlookPrefs"
    ''' <summary>
    ''' Nothing in this class reads or writes this flag.
    ''' </summary>
    Private _isClosing As Boolean = False
    Private _isLoaded As Boolean = False
    ''' <summary>
    ''' Mirrors chkFullMsg and is passed to both the Outlook load and the text search.
    ''' </summary>
    Private _includeEmailChain As Boolean = False
    Private _myApp As String = My.Application.Info.AssemblyName    'returns "JELLYBEANS"
    ''' <summary>
    ''' A one-shot filter: when not empty, LoadDataIntoGrid uses it instead of the dropdowns and
    ''' then resets it, so the next reload goes back to the dropdown filter.
    ''' </summary>
    Private _textSearchFilter As String = ""
    Friend Sub ShowEmailMessages()
        'SUB:   Monitor specific content in an Outlook folder, load folder emails into a datagridview.
        Try
            ' The form is hidden while it is rebuilt, so the user never sees the layout change
            ' part way.
            Me.Hide()
            Me.DoubleBuffered = True
            Me.StartPosition = FormStartPosition.Manual
            Me.FormBorderStyle = FormBorderStyle.None
            Me.BackColor = Color.FromArgb(190, 190, 190)
            ' TransparencyKey matches BackColor, so the form's own background is drawn see-through
            ' and only its controls show. With no border, the form can only be dragged through
            ' btnMove.
            Me.TransparencyKey = Color.FromArgb(190, 190, 190)
            Me.ShowInTaskbar = True
            ShowMessage("")
            ' SetupInterface must run before ReadSettings, because ReadSettings only restores an
            ' Importance or Operator value that is already in the combo's item list. SetupDataGrid
            ' runs afterwards so that it picks up the selection color ReadSettings loaded.
            SetupInterface()
            Call ReadSettings()
            SetupDataGrid()
            Call LocateMe(Me, False, "", False, False)
            ' Setting this before Show lets ComboBoxPreventScroll start blocking the mouse wheel
            ' on the combos.
            _isLoaded = True
            Me.Show()
            Me.BringToFront()
            ' On a single-monitor system, a saved position that falls off the primary screen is
            ' moved back onto it.
            If Screen.AllScreens.Count = 1 Then
                If AmIOnThePrimaryScreen(Me) = False Then
                    Call MoveToPrimaryScreen(Nothing, Me)
                End If
            End If
        Catch ex As Exception
            WriteErrorLog(ex.Message, ex.ToString, False)
        End Try
    End Sub
    ''' <summary>
    ''' Fills both filter combos with a leading empty entry. An empty Importance means no importance
    ''' filter, and an empty operator means the date box is ignored.
    ''' </summary>
    Private Sub SetupInterface()
        Try
            ShowScrollTextbox(False)
            With cboImportance
                .Items.Clear()
                .Sorted = False
                .Items.Add("")
                .Items.Add("Normal")
                .Items.Add("High")
                .Items.Add("Low")
            End With
            With cboOps
                .Items.Clear()
                .Sorted = False
                .Items.Add("")
                .Items.Add("=")
                .Items.Add(">")
                .Items.Add(">=")
                .Items.Add("<")
                .Items.Add("<=")
            End With
        Catch ex As Exception
            WriteErrorLog(ex.Message, ex.ToString, False)
        End Try
    End Sub
    Private Sub picMinimize_Click(sender As Object, e As EventArgs) Handles picMinimize.Click
        Me.WindowState = FormWindowState.Minimized
    End Sub
    ''' <summary>
    ''' The wheel changes a closed combo's value only when the event is left unhandled. Marking the
    ''' HandledMouseEventArgs as handled stops this, but only while the list is not dropped down and
    ''' only after the form has loaded.
    ''' </summary>
    Private Sub ComboBoxPreventScroll(sender As Object, e As MouseEventArgs) Handles cboImportance.MouseWheel, cboOps.MouseWheel
        'SUB:   Prevent scrollwheel from changing combobox values
        On Error Resume Next
        If _isLoaded = True Then
            Dim eLocal = DirectCast(sender, ComboBox)
            If Not eLocal.DroppedDown Then
                Dim eHandled = DirectCast(e, HandledMouseEventArgs)
                eHandled.Handled = True
            End If
        End If
    End Sub
    Private Sub btnClose_Click(sender As Object, e As EventArgs) Handles btnClose.Click
        On Error Resume Next
        Me.Close()
    End Sub
    ''' <summary>
    ''' Settings and the window position are saved every time the form closes, so the next
    ''' ShowEmailMessages restores them.
    ''' </summary>
    Private Sub fMain_Closing(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles Me.Closing
        'FUNC: Triggered prior to closing. If [Cancel = True] we do NOT close.
        On Error Resume Next
        Call SaveSettings()
        'Save the position of the form
        Call LocateMeSave(Me, "")
    End Sub
    Private Sub picHelp_Click(sender As Object, e As EventArgs) Handles picHelp.Click
        On Error Resume Next
        ShowHelpTopic(Me.Name)
    End Sub
    Private Sub miScroll_Click(sender As Object, e As EventArgs) Handles miScroll.Click
        Call ShowScrollTextbox(True)
    End Sub
    ''' <summary>
    ''' Copies the message shown in the scroll textbox; an empty box leaves the Clipboard unchanged
    ''' and gives no beep.
    ''' </summary>
    Private Sub miCopyText_Click(sender As Object, e As EventArgs) Handles miCopyText.Click
        'SUB:   Copy the contents of a textbox to the Clipboard
        On Error Resume Next
        Dim sTxtContents As String
        mnuTextBox.Close()
        sTxtContents = txtScroll.Text
        If sTxtContents.Length > 0 Then
            Clipboard.SetText(sTxtContents)
            Beep()
        End If
    End Sub
    ''' <summary>
    ''' Toggles between two layouts. Hidden, the textbox is emptied and parked as a small box to the
    ''' right of the grid. Shown, it covers the grid exactly and holds the Email_Message text of the
    ''' first selected row.
    ''' </summary>
    Private Sub ShowScrollTextbox(showIt As Boolean)
        '-- Take the contents of the current email message,
        '   and display it in a textbox that can be scrolled.
        On Error Resume Next
        Dim sMessage As String = ""
        Dim i As Integer = 0
        With DataGridView1
            If showIt = False Then
                txtScroll.Visible = False
                txtScroll.Text = ""
                txtScroll.Top = .Top
                txtScroll.Left = .Left + .Width + 10
                txtScroll.Height = 38
                txtScroll.Width = 76
                miScroll.Visible = True
                lblHelpScroll.Visible = False
                lblHelp.Visible = True
            Else
                If .Rows.Count > 0 Then
                    'Are we in ROW mode or CELL mode?
                    'LookUp is controlled by row selection code.
                    i = 0
                    If .SelectedRows IsNot Nothing Then
                        If .SelectedRows.Count > 0 Then
                            ' When no row is selected, the index stays 0, so the first row's
                            ' message is shown.
                            i = .SelectedRows(0).Index 'Gets the leftmost SELECTED row.
                        End If
                    End If
                    If i > -1 Then
                        sMessage = .Rows(i).Cells("Email_Message").Value.ToString
                    End If
                End If
                If sMessage.Length > 0 Then
                    txtScroll.Text = sMessage
                    txtScroll.Top = .Top
                    txtScroll.Left = .Left
                    txtScroll.Height = .Height
                    txtScroll.Width = .Width
                    miScroll.Visible = False
                    lblHelpScroll.Visible = True
                    lblHelp.Visible = False
                    txtScroll.Visible = True
                Else
                    ' With no message to show, the textbox falls back to the hidden layout instead
                    ' of covering the grid with an empty box.
                    Call ShowScrollTextbox(False)
                End If
            End If
        End With
    End Sub
    ''' <summary>
    ''' Double-clicking the overlay returns to the grid.
    ''' </summary>
    Private Sub txtScroll_DoubleClick(sender As Object, e As EventArgs) Handles txtScroll.DoubleClick
        On Error Resume Next
        Call ShowScrollTextbox(False)
    End Sub
    Private Sub txtScroll_MouseUp(sender As Object, e As MouseEventArgs) Handles txtScroll.MouseUp
        On Error Resume Next
        If e.Button = MouseButtons.Right Then
            mnuTextBox.Show(txtScroll, e.X, e.Y)
        End If
    End Sub
    ''' <summary>
    ''' Called once from ShowEmailMessages. A second call would attach the DoubleClick and MouseUp
    ''' handlers again, and each event would then run twice.
    ''' </summary>
    Private Sub SetupDataGrid()
        Try
            'Make sure that the dataGridView is DOUBLE BUFFERED
            Dim dgType = DataGridView1.GetType()
            ' DoubleBuffered is a protected property, so it is set through reflection to reduce
            ' flicker when the grid repaints its wrapped rows.
            Dim pi = dgType.GetProperty("DoubleBuffered", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic)
            pi.SetValue(DataGridView1, True, Nothing)
            With DataGridView1
                .Anchor = AnchorStyles.Bottom Or AnchorStyles.Right Or AnchorStyles.Left Or AnchorStyles.Top
                .Visible = True
                .ReadOnly = True
                .ShowCellToolTips = False
                .EnableHeadersVisualStyles = False
                .DataBindings.DefaultDataSourceUpdateMode = DataSourceUpdateMode.Never
                .VirtualMode = True
                .AllowUserToAddRows = False
                .AllowUserToDeleteRows = False
                .AllowUserToOrderColumns = False
                .AllowUserToResizeColumns = True
                .AllowUserToResizeRows = True
                .AutoGenerateColumns = True
                .CellBorderStyle = DataGridViewCellBorderStyle.Sunken
                .ClipboardCopyMode = DataGridViewClipboardCopyMode.EnableAlwaysIncludeHeaderText
                .ScrollBars = ScrollBars.Both
                .SelectionMode = DataGridViewSelectionMode.FullRowSelect
                .EditMode = DataGridViewEditMode.EditProgrammatically
                .MultiSelect = True
                .Enabled = True
                .ColumnHeadersVisible = True
                .RowHeadersVisible = False      'Turns off beginning "carat" column.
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
                ' These handlers are attached here instead of with Handles; DoubleClick opens a
                ' message and MouseUp shows the column menu.
                AddHandler .DoubleClick, AddressOf DataGridViewDoubleClick
                AddHandler .MouseUp, AddressOf DataGridViewMouseUp
                .BackgroundColor = Color.Silver
                .Visible = True
            End With
        Catch ex As Exception
            WriteErrorLog(ex.Message, ex.ToString, False)
        End Try
    End Sub
    ''' <summary>
    ''' Reads the hidden Outlook_KeyID cell of the current row and passes it to OpenMailItem,
    ''' together with the "select open message" checkbox. Rows with an empty key are skipped.
    ''' </summary>
    Friend Sub DataGridViewDoubleClick(sender As Object, e As EventArgs)
        'FUNC:  Open the selected message on Double-Click
        Dim bHasLoan As Boolean = False
        Dim sID As String = ""
        Dim bSelect As Boolean = chkSelect.Checked
        Try
            With DataGridView1
                If .CurrentCell IsNot Nothing Then
                    Dim i As Integer = .CurrentCell.RowIndex
                    If i > -1 Then
                        sID = .Rows(i).Cells("Outlook_KeyID").Value.ToString
                        If sID.Length > 0 Then
                            OpenMailItem(sID, bSelect)
                        End If
                    End If
                End If
            End With
        Catch ex As Exception
            WriteErrorLog(ex.Message, ex.ToString, False)
        End Try
    End Sub
    ''' <summary>
    ''' A right-click shows the row and column menu only when the grid has rows; on an empty grid it
    ''' just beeps.
    ''' </summary>
    Friend Sub DataGridViewMouseUp(sender As Object, e As MouseEventArgs)
        'SUB:   Process the mouse button click event when done in the data grid.
        Try
            If e.Button = MouseButtons.Right Then
                If DataGridView1.Rows.Count > 0 Then
                    mnuCols.Show(DataGridView1, e.X, e.Y)
                Else
                    Beep()
                End If
            End If
        Catch ex As Exception
            WriteErrorLog(ex.Message, ex.ToString, False)
        End Try
    End Sub
    ''' <summary>
    ''' Chooses the fixed row height used when auto height is turned off. It takes the saved
    ''' RowHeightCustom value, defaulting to 100, but never more than the current height of the
    ''' first row. For example, with a saved 150 and a first row 90 high, the height becomes 90.
    ''' </summary>
    Private Sub DisableAutoRowHeight()
        On Error Resume Next
        Dim sSize As String = ReadSetting(_sectionKey, "RowHeightCustom", False)
        If sSize.Length = 0 Then
            sSize = "100"
        End If
        With DataGridView1
            If .DataSource IsNot Nothing Then
                If .Rows.Count > 0 Then
                    If CInt(sSize) > .Rows(0).Height Then
                        sSize = .Rows(0).Height.ToString
                    End If
                End If
            End If
        End With
        ' The chosen height is stored in the field so that later reloads and VisibleChanged
        ' reapply it.
        _defaultRowHt = CInt(sSize)
        Call ResetRowHeight(_defaultRowHt)
    End Sub
    ''' <summary>
    ''' Row heights are reapplied each time the form becomes visible, because the grid's height,
    ''' which ResetRowHeight uses as a limit, may have changed while it was hidden.
    ''' </summary>
    Private Sub dlgOutlook_VisibleChanged(sender As Object, e As EventArgs) Handles Me.VisibleChanged
        If Me.Visible Then
            ResetRowHeight(_defaultRowHt)
        End If
    End Sub
    ''' <summary>
    ''' Handling DataError and cancelling it keeps the grid from showing its default error dialog
    ''' for values it cannot display.
    ''' </summary>
    Private Sub DataGridView1_DataError(sender As Object, e As DataGridViewDataErrorEventArgs) Handles DataGridView1.DataError
        On Error Resume Next
        e.Cancel = True
    End Sub
    Private Sub DataGridView1_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridView1.CellClick
        _currentCol = e.ColumnIndex
    End Sub
    Private Sub DataGridView1_RowEnter(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridView1.RowEnter
        _currentRow = e.RowIndex
    End Sub
    ''' <summary>
    ''' Uses the current row's height, which the user may have dragged by hand, as the new fixed
    ''' height for all rows, and saves it as RowHeightCustom.
    ''' </summary>
    Private Sub miRowHt_Click(sender As Object, e As EventArgs) Handles miRowHt.Click
        mnuCols.Close()
        If _currentRow > -1 Then
            _defaultRowHt = DataGridView1.Rows(_currentRow).Height
            SaveSetting(_sectionKey, "RowHeightCustom", _defaultRowHt.ToString, False)
            ResetRowHeight(_defaultRowHt)
        End If
    End Sub
    ''' <summary>
    ''' A value of -1 means auto height is on. In that case a fixed height is restored through
    ''' DisableAutoRowHeight; otherwise the field is set to -1 and rows are auto-sized.
    ''' </summary>
    Private Sub miRowHtAuto_Click(sender As Object, e As EventArgs) Handles miRowHtAuto.Click
        'SUB:   Toggle the Row Height between Auto or fixed.
        mnuCols.Close()
        If _currentRow > -1 Then
            If _defaultRowHt = -1 Then
                'Locate the lowest row ht possible & disable auto-row setting.
                Call DisableAutoRowHeight()
            Else
                _defaultRowHt = -1
                ResetRowHeight(_defaultRowHt)
            End If
        End If
    End Sub
    ''' <summary>
    ''' A positive height is applied to every row; zero or less turns on AllCells auto-sizing
    ''' instead.
    ''' </summary>
    Private Sub ResetRowHeight(rowHeight As Integer)
        'SUB:   Reset the default row height
        Try
            With DataGridView1
                If rowHeight > 0 Then
                    .AutoSizeRowsMode = DataGridViewAutoSizeRowsMode.None
                    ' A row taller than the visible area under the headers is cut to half that
                    ' area. For example, with a grid 400 high and headers 30 high, the area is
                    ' 370, so a requested 500 becomes 185.
                    If rowHeight > (.Height - .ColumnHeadersHeight) Then
                        rowHeight = CInt((.Height - .ColumnHeadersHeight) / 2)
                    End If
                    For i = 0 To .Rows.Count - 1
                        Dim row As DataGridViewRow = .Rows(i)
                        row.Height = rowHeight
                    Next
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
    ''' <summary>
    ''' Each value is read from the OutlookPrefs section. Flags are stored as "1" or "0", matching
    ''' what SaveSettings writes.
    ''' </summary>
    Private Sub ReadSettings()
        'SUB:   Read screen settings from the ini file
        Dim sTmp As String = ""
        Try
            '-- Get the Grid Details
            _selectionBackClr = Color.LightBlue
            sTmp = ReadSetting(_sectionKey, "SelectionBackColor", False)
            If sTmp.Length > 0 Then
                _selectionBackClr = Color.FromArgb(CInt(sTmp))
            End If
            sTmp = ReadSetting(_sectionKey, "IncludeEmailChain", False)
            _includeEmailChain = (sTmp = "1")
            chkFullMsg.Checked = _includeEmailChain
            sTmp = ReadSetting(_sectionKey, "SelectOpenMessage", False)
            ' A missing SelectOpenMessage setting counts as "1", so the checkbox starts checked.
            If sTmp.Length = 0 Then
                sTmp = "1"
            End If
            chkSelect.Checked = (sTmp = "1")
            With cboImportance
                sTmp = ReadSetting(_sectionKey, "Importance", False)
                If sTmp.Length > 0 Then
                    If .Items.Contains(sTmp) Then
                        .Text = sTmp
                    End If
                End If
            End With
            With cboOps
                sTmp = ReadSetting(_sectionKey, "Operators", False)
                If sTmp.Length > 0 Then
                    If .Items.Contains(sTmp) Then
                        .Text = sTmp
                    End If
                End If
            End With
        Catch ex As Exception
            WriteErrorLog(ex.Message, ex.ToString, False)
        End Try
    End Sub
    Private Sub chkFullMsg_CheckedChanged(sender As Object, e As EventArgs) Handles chkFullMsg.CheckedChanged
        _includeEmailChain = chkFullMsg.Checked
    End Sub
    ''' <summary>
    ''' Writes the keys that ReadSettings reads. The selection color goes out as its ARGB integer,
    ''' so Color.FromArgb can rebuild it.
    ''' </summary>
    Private Sub SaveSettings()
        'SUB:   Save screen settings to the ini file
        Dim sTmp As String = ""
        Try
            sTmp = _selectionBackClr.ToArgb.ToString
            SaveSetting(_sectionKey, "SelectionBackColor", sTmp, False)
            sTmp = "0"
            If chkFullMsg.Checked Then
                sTmp = "1"
            End If
            SaveSetting(_sectionKey, "IncludeEmailChain", sTmp, False)
            sTmp = "0"
            If chkSelect.Checked Then
                sTmp = "1"
            End If
            SaveSetting(_sectionKey, "SelectOpenMessage", sTmp, False)
            sTmp = cboImportance.Text
            SaveSetting(_sectionKey, "Importance", sTmp, False)
            sTmp = cboOps.Text
            SaveSetting(_sectionKey, "Operators", sTmp, False)
        Catch ex As Exception
            WriteErrorLog(ex.Message, ex.ToString, False)
        End Try
    End Sub
    ''' <summary>
    ''' Loads the messages currently selected in Outlook. The last two arguments are passed as True,
    ''' and the email chain flag comes from chkFullMsg. A Nothing result leaves the grid as it was.
    ''' </summary>
    Private Sub LoadMessages()
        'FUNC: Loads the selected Outlook Messages from the designated folder into our datagridview
        Dim bEmailCC As Boolean = False
        Dim bEmailTo As Boolean = True
        Dim sNewName As String = ""
        Try
            Call ShowScrollTextbox(False)
            Call ShowProgressBar(True)
            _dtTbl = CreateDataTableFromOutlook(_includeEmailChain, bEmailCC, True, True)
            If _dtTbl IsNot Nothing Then
                LoadDataIntoGrid()
                ShowMessage("Messages Selected in Outlook")
            End If
        Catch ex As Exception
            WriteErrorLog(ex.Message, ex.ToString, False)
        Finally
            ShowProgressBar(False)
        End Try
    End Sub
    ''' <summary>
    ''' Builds a DataView RowFilter from either the one-shot text filter or the dropdowns, binds the
    ''' view, and shows only Email_Message. The Finally block always restores _isLoaded, the row
    ''' count and the cursor, even after an error.
    ''' </summary>
    Private Sub LoadDataIntoGrid()
        'SUB:   Loads the Datatable into the cbo grid.
        Dim sDropList As String = "|Sender_Email_Address|Subject_Text|"
        Dim sFilter As String = ""
        Dim sValue As String = ""
        Dim i As Integer = 0
        Try
            Call ShowProgressBar(True)
            ' While this is False, ComboBoxPreventScroll lets the mouse wheel change the combos.
            _isLoaded = False
            '-- Apply any filters
            If _textSearchFilter.Length = 0 Then
                '   No text search - Use Dropdowns.
                sValue = cboImportance.Text
                If sValue.Length > 0 Then
                    ' For example, choosing High gives the filter Importance_Tag = 'High'. The
                    ' value is placed directly inside the quotes.
                    sFilter = "Importance_Tag = '" & sValue & "'"
                End If
                sValue = txtDate.Text
                If sValue.Length > 0 Then
                    If IsDate(sValue) Then
                        Dim sOP As String = cboOps.Text
                        If sOP.Length > 0 Then
                            ' The date is used only when it parses and an operator is chosen. It
                            ' is rewritten in the short date format, then joined with AND to any
                            ' importance filter, for example Importance_Tag = 'High' AND Full_Date
                            ' >= 'the date'.
                            sValue = CType(sValue, Date).ToShortDateString
                            If sFilter.Length > 0 Then
                                sFilter &= " AND Full_Date " & sOP & " '" & sValue & "'"
                            Else
                                sFilter = "Full_Date " & sOP & " '" & sValue & "'"
                            End If
                        End If
                    End If
                End If
            Else
                '   Use the text searchfilter instead of the dropdowns.
                sFilter = _textSearchFilter
                _textSearchFilter = ""  '-- Reset
            End If
            With DataGridView1
                ' Email_Message is made 95% of the grid's width, leaving room for the vertical
                ' scrollbar.
                Dim iWidth As Integer = CInt(.Width * 0.95)
                If _dtTbl IsNot Nothing Then
                    Dim dv As DataView = _dtTbl.DefaultView
                    ' Setting RowFilter on the DefaultView filters the shared table in place. An
                    ' empty string removes any earlier filter.
                    dv.RowFilter = sFilter
                    .DataSource = dv
                End If
                .DefaultCellStyle.WrapMode = DataGridViewTriState.False
                .SuspendLayout()
                .ScrollBars = ScrollBars.None
                '-- Setup the column headers
                For i = 0 To .Columns.Count - 1
                    Dim sCol As String = .Columns(i).Name
                    ' Every other column, including Outlook_KeyID, stays bound but hidden, so the
                    ' double-click handler can still read the key.
                    Select Case sCol
                        Case "Email_Message"
                            .Columns(sCol).Visible = True
                            .Columns(sCol).HeaderText = sCol.Replace("_", " ")
                            .Columns(sCol).SortMode = DataGridViewColumnSortMode.Automatic
                            .Columns(sCol).DefaultCellStyle.Alignment = DataGridViewContentAlignment.TopLeft
                            .Columns(sCol).CellTemplate.Style.ForeColor = Color.Black
                            .Columns(sCol).AutoSizeMode = DataGridViewAutoSizeColumnMode.None
                            .Columns(sCol).Width = iWidth
                            .Columns(sCol).Visible = True
                        Case Else
                            .Columns(sCol).Visible = False
                    End Select
                Next
                .ScrollBars = ScrollBars.Both
                .CellBorderStyle = DataGridViewCellBorderStyle.RaisedHorizontal
                .ResumeLayout()
                .Refresh()
                '-- Wrap the data
                .DefaultCellStyle.WrapMode = DataGridViewTriState.True  'Word wrap is on.
                Call ResetRowHeight(_defaultRowHt)
            End With
        Catch ex As Exception
            WriteErrorLog(ex.Message, ex.ToString, False)
        Finally
            _isLoaded = True
            ShowRowCount()
            ShowProgressBar(False)
        End Try
    End Sub
    Private Sub btnSelMsgs_Click(sender As Object, e As EventArgs) Handles btnSelMsgs.Click
        '-- Select the messages AND the file. Then load the screen
        Call LoadMessages()
    End Sub
    ''' <summary>
    ''' An empty string hides the label instead of leaving a blank strip.
    ''' </summary>
    Private Sub ShowMessage(messageText As String)
        'SUB:   Show or clear any incoming message
        On Error Resume Next
        If messageText.Length > 0 Then
            lblSearchText.Text = messageText
            lblSearchText.Visible = True
        Else
            lblSearchText.Text = ""
            lblSearchText.Visible = False
        End If
    End Sub
    ''' <summary>
    ''' Only the cursor changes; there is no separate progress control.
    ''' </summary>
    Private Sub ShowProgressBar(runIt As Boolean)
        'SUB:   Show or hide progress indicator
        If runIt Then
            Me.Cursor = Cursors.WaitCursor   'Arrow with hourglass
        Else
            Me.Cursor = Cursors.Default
        End If
    End Sub
    Private Sub ShowRowCount()
        'SUB:   Displays the # rows in the grid
        On Error Resume Next
        Dim sCount As String = DataGridView1.Rows.Count.ToString
        ' FormatNumber with zero decimals adds digit grouping for the current culture, so 1234
        ' appears as 1,234 where the group separator is a comma.
        lblCount.Text = "Messages Found = " & FormatNumber(sCount, 0)
    End Sub
    Private Sub txtDate_DoubleClick(sender As Object, e As EventArgs) Handles txtDate.DoubleClick
        Dim dtPicked As String = ""
        If dtPicked.Length > 0 Then
            txtDate.Text = CType(dtPicked, Date).ToShortDateString
        End If
        Me.SelectNextControl(txtDate, True, True, False, False)
    End Sub
    ''' <summary>
    ''' The operator combo keeps its value, but the date box is cleared, so no date filter applies.
    ''' With _dtTbl set to Nothing, LoadDataIntoGrid binds nothing and the count shows zero.
    ''' </summary>
    Private Sub btnClear_Click(sender As Object, e As EventArgs) Handles btnClear.Click
        Call ClearFilters()
        _dtTbl = Nothing
        DataGridView1.DataSource = Nothing
        Call LoadDataIntoGrid()
    End Sub
    Private Sub ClearFilters()
        'SUB: Clear any selected criteria.
        On Error Resume Next
        Call ShowScrollTextbox(False)
        cboImportance.Text = ""
        txtDate.Text = ""
        ShowMessage("")
    End Sub
    ''' <summary>
    ''' This also runs whenever the date box loses focus, so editing the date re-filters the grid
    ''' without a button.
    ''' </summary>
    Private Sub cboImportance_DropDownClosed(sender As Object, e As EventArgs) Handles cboImportance.DropDownClosed, txtDate.LostFocus
        'SUB:   User has made a change to the combobox - run the search.
        Call LoadDataIntoGrid()
    End Sub
    ''' <summary>
    ''' The new color is applied to the grid at once but is saved only by SaveSettings when the form
    ''' closes.
    ''' </summary>
    Private Sub miSelColor_Click(sender As Object, e As EventArgs) Handles miSelColor.Click
        '-- Edit the Grid selection color
        Dim sBackClr As Color = _selectionBackClr
        sBackClr = ShowColorDialog(sBackClr, True)
        _selectionBackClr = sBackClr
        DataGridView1.DefaultCellStyle.SelectionBackColor = _selectionBackClr
        DataGridView1.Refresh()
    End Sub
    ''' <summary>
    ''' Copies the full Email_Message text of the row holding the current cell, which can differ
    ''' from the other selected rows.
    ''' </summary>
    Private Sub miCopyMsg_Click(sender As Object, e As EventArgs) Handles miCopyMsg.Click
        '-- Copy the current email to the clipboard
        Dim sMsg As String = ""
        Try
            With DataGridView1
                If .CurrentCell IsNot Nothing Then
                    Dim i As Integer = .CurrentCell.RowIndex
                    If i > -1 Then
                        sMsg = .Rows(i).Cells("Email_Message").Value.ToString
                        If sMsg.Length > 0 Then
                            My.Computer.Clipboard.SetText(sMsg)
                            Beep()
                        End If
                    End If
                End If
            End With
        Catch ex As Exception
            WriteToLog(ex, True, "")
        End Try
    End Sub
    ''' <summary>
    ''' Runs a text search through SearchOutlook, replacing _dtTbl, and remembers the search text
    ''' for the next prompt. An empty answer cancels without changing the grid.
    ''' </summary>
    Private Sub btnTextSearchFldr_Click(sender As Object, e As EventArgs) Handles btnTextSearch.Click
        '-- Do a text search in the folder
        Try
            Call ShowScrollTextbox(False)
            Call ShowMessage("New Search")
            Dim sText As String = ReadSetting(_sectionKey, "LastSearchTextGrid", False)
            sText = dlgInput.ShowInputBox("Enter the text to search for (NOT Case-Sensitive):", "Text Search", Me.Name, sText, "")
            If sText.Length > 0 Then
                Call ShowProgressBar(True)
                ' The label text is built like a filter expression, but it is only displayed and
                ' is never applied to the DataView.
                Dim sFilter As String = "Search Text = '" & sText & "'"
                Call ShowMessage(sFilter)
                Dim sImportance As String = cboImportance.Text
                Dim sSubject As String = ""
                Dim sEmailAddr As String = ""
                '-- do we have a date filter?
                Dim sDate As String = txtDate.Text
                ' The operator and date are sent as one string joined by a pipe, such as ">=|"
                ' followed by the date. A date with no operator is sent unchanged.
                If sDate.Length > 0 And cboOps.Text.Length > 0 Then
                    sDate = cboOps.Text & "|" & sDate
                End If
                '-- Search
                _dtTbl = SearchOutlook(sText, sEmailAddr, sSubject, sImportance, sDate, True, _includeEmailChain, "", False)
                If _dtTbl IsNot Nothing Then
                    If _dtTbl.Rows.Count = 0 Then
                        sFilter = "No Emails found with '" & sText & "'"
                    End If
                    ' The search path is read from the application's own settings section, not
                    ' from OutlookPrefs.
                    Dim sPath As String = ReadSetting(_myApp, "OutlookSearchPath", False)
                    If sPath.Length > 0 Then
                        sFilter &= " in " & sPath
                    End If
                    Call ShowMessage(sFilter)
                    Call LoadDataIntoGrid()
                End If
                SaveSetting(_sectionKey, "LastSearchTextGrid", sText, False)
            End If
        Catch ex As Exception
            WriteErrorLog(ex.Message, ex.ToString, False)
            ShowProgressBar(False)
        End Try
    End Sub
    ''' <summary>
    ''' Despite its name, this function does not touch the Clipboard. It returns every row's
    ''' message, trimmed, with each one followed by a separator of two blank lines, 30 dashes and
    ''' two blank lines. Any error gives an empty string, so callers do nothing.
    ''' </summary>
    Private Function CopyEmailsToClipboard() As String
        'FUNC: Copies the contents of the grid into a single string
        Dim sList As String = ""
        Dim sHdr As String = vbCrLf & vbCrLf & StrDup(30, "-") & vbCrLf & vbCrLf
        Dim i As Integer = 0
        Try
            Call ShowScrollTextbox(False)
            With DataGridView1
                If .Rows.Count > 0 Then
                    For i = 0 To .Rows.Count - 1
                        Dim sMsg = .Rows(i).Cells("Email_Message").Value.ToString
                        If sMsg.Length > 0 Then
                            ' Trim also removes line feeds and other whitespace, so one pass
                            ' normally ends the loop. Messages that are blank after trimming are
                            ' left out.
                            Do While sMsg.EndsWith(vbCrLf)
                                sMsg = sMsg.TrimEnd(vbCr)
                                sMsg = sMsg.Trim()
                            Loop
                            If sMsg.Length > 0 Then
                                sList &= sMsg & sHdr
                            End If
                        End If
                    Next
                End If
            End With
        Catch ex As Exception
            WriteToLog(ex, True, "")
            sList = ""
        End Try
        Return sList
    End Function
    ''' <summary>
    ''' Builds the header placed before copied or printed messages: a bar of "=" signs, the search
    ''' label, the email chain state, the row count label, and a closing bar.
    ''' </summary>
    Private Function ConcatenateSearchCriteria() As String
        'SUB:   Concatenate the current search settings.
        Dim sCriteria As String = ""
        Dim sSearchText As String = lblSearchText.Text
        Dim sCount As String = lblCount.Text
        Dim iLen As Integer = 0
        Try
            If sSearchText.Length = 0 Then
                sSearchText = "Selected Messages Only"
            End If
            iLen = sSearchText.Length
            ' The bar length follows the label but stays between 24 and 80. For example, the
            ' default "Selected Messages Only" has 22 characters, so it gets a 24-character bar.
            If iLen > 80 Then
                iLen = 80
            ElseIf iLen < 24 Then
                iLen = 24
            End If
            Dim sHdr As String = StrDup(iLen, "=") & vbCrLf
            sHdr &= sSearchText & vbCrLf
            If chkFullMsg.Checked Then
                sHdr &= "Includes Email Chain" & vbCrLf
            Else
                sHdr &= "No Email Chain" & vbCrLf
            End If
            sHdr &= lblCount.Text & vbCrLf
            sCriteria = sHdr & StrDup(iLen, "=") & vbCrLf & vbCrLf
        Catch ex As Exception
            WriteToLog(ex, True, "")
        End Try
        Return sCriteria
    End Function
    ''' <summary>
    ''' Nothing is copied when no message has text; otherwise the criteria header comes first.
    ''' </summary>
    Private Sub btnCopy_Click(sender As Object, e As EventArgs) Handles btnCopy.Click
        'SUB:   Copy the contents of all messages to the clipboard
        Dim sList As String = CopyEmailsToClipboard()
        Try
            If sList.Length > 0 Then
                Dim sCriteria As String = ConcatenateSearchCriteria()
                If sCriteria.Length > 0 Then
                    sList = sCriteria & sList
                End If
                My.Computer.Clipboard.SetText(sList)
                Beep()
            End If
        Catch ex As Exception
            WriteToLog(ex, True, "")
        End Try
    End Sub
    ''' <summary>
    ''' Builds the same text as btnCopy, but sends it to PrintText in monospaced Courier New, so the
    ''' "=" and "-" bars print with even widths.
    ''' </summary>
    Private Sub btnPrint_Click(sender As Object, e As EventArgs) Handles btnPrint.Click
        'SUB:   Print the contents of the email list.
        Dim sList As String = CopyEmailsToClipboard()
        Dim sFileName As String = "Outlook_Messages"
        Try
            If sList.Length > 0 Then
                Dim sCriteria As String = ConcatenateSearchCriteria()
                If sCriteria.Length > 0 Then
                    sList = sCriteria & sList
                End If
                Using ftr As New Font("Courier New", 9, FontStyle.Regular)
                    Call PrintText(sList, ftr, False, "", sFileName, 0, 0)
                End Using
            End If
        Catch ex As Exception
            WriteToLog(ex, True, "")
        End Try
    End Sub
    ''' <summary>
    ''' btnMove is the drag handle for the borderless form; its three mouse events drive the move
    ''' logic below.
    ''' </summary>
    Private Sub Me_MouseDown(sender As Object, e As MouseEventArgs) Handles btnMove.MouseDown
        Call FormMouseDown(sender, e)
    End Sub
    Private Sub Me_MouseUp(sender As Object, e As MouseEventArgs) Handles btnMove.MouseUp
        Call FormMouseUp(sender, e)
    End Sub
    Private Sub Me_MouseMove(sender As Object, e As MouseEventArgs) Handles btnMove.MouseMove
        Call FormMouseMove(sender, e)
    End Sub
    ''' <summary>
    ''' Drag state: whether the left button is down on btnMove, and where it was pressed within the
    ''' button.
    ''' </summary>
    Private _blnMoving As Boolean = False
    Private _mouseX As Integer
    Private _mouseY As Integer
    Friend Sub FormMouseDown(sender As Object, e As MouseEventArgs)
        On Error Resume Next
        If e.Button = MouseButtons.Left Then
            _blnMoving = True
            _mouseX = e.X
            _mouseY = e.Y
        End If
    End Sub
    Friend Sub FormMouseUp(sender As Object, e As MouseEventArgs)
        On Error Resume Next
        If e.Button = MouseButtons.Left Then
            _blnMoving = False
        End If
    End Sub
    ''' <summary>
    ''' Each move shifts the form by the pointer's offset from the press point. For example,
    ''' pressing at (10,10) and moving to (25,12) moves the form 15 right and 2 down, and the
    ''' pointer stays on the same spot of the handle.
    ''' </summary>
    Friend Sub FormMouseMove(sender As Object, e As MouseEventArgs)
        On Error Resume Next
        If _blnMoving Then
            Dim tmpPoint As New Point
            tmpPoint.X = Me.Location.X + (e.X - _mouseX)
            tmpPoint.Y = Me.Location.Y + (e.Y - _mouseY)
            Me.Location = tmpPoint
        End If
    End Sub
End Class
