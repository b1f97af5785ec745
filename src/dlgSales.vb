Imports System.ComponentModel
Imports System.IO

Friend Class dlgSales
	''' <summary>
	''' Set True only at the end of ShowProductSales, after the list is filled and settings are
	''' restored; the combo-box wheel handler ignores events until then.
	''' </summary>
	Private _isLoaded As Boolean = False
	' Processing Info
    Private _myAppName As String = My.Application.Info.AssemblyName
    ''' <summary>
    ''' Row filter in DataView syntax, such as "State_Name = 'TX'"; empty means all rows.
    ''' InitializeFormData takes the field name from the text before the first "=", so every filter
    ''' built on this form keeps the "Field = 'value'" shape.
    ''' </summary>
    Private _dataFilter As String = ""
    Private _senderAddress As String = ""
    Private _productName As String = ""
    Private _productVersion As String = ""
    ''' <summary>
    ''' Setting used as the template message's identifier; each new order row stores it in
    ''' Email_Template, and SendProductKeys passes that stored value to SendSelectedMessage as the
    ''' Outlook item ID.
    ''' </summary>
    Private _emailTemplate As String = ""
    ''' <summary>
    ''' Passed to gLicense.GenerateKeyCodeByName for each new order row and also stored on the row
    ''' as Key_Code_Generator.
    ''' </summary>
    Private _keyGenerator As String = ""
    Private _incomingFolder As String = ""
    Private _processedFolder As String = ""
    Private _licenseSentFolder As String = ""
    ''' <summary>
    ''' When True, SendProductKeys sends messages straight away instead of displaying them, unless a
    ''' debugger is attached.
    ''' </summary>
    Private _autoSendKeys As Boolean = False
    ' Table Info
    Private _sectionKey As String = "SalesSettings"
    ''' <summary>
    ''' In-memory copy of the sales table. Rows are located by index through FindRecordByName, and
    ''' every call to InitializeFormData replaces this table, so an index taken before a reload no
    ''' longer points at the same row.
    ''' </summary>
    Private _dtTbl As DataTable = Nothing
    ''' <summary>
    ''' Mirrors the navigation values shown in lstRecords (the SalesBeans_ID of each listed row); it
    ''' is passed to the edit dialog and kept in step on add, rename and delete.
    ''' </summary>
    Private _navList As List(Of String) = Nothing
    Private _connString As String = ""
    Private _tblName As String = gApp.TBL_SALES
    ''' <summary>
    ''' Pipe-delimited list of 40 column names. _fldTypes, _fldFormats and _fldDefaults are read by
    ''' position against it, so adding or reordering a column means editing all four strings at the
    ''' same position.
    ''' </summary>
    Private _fldNames As String = "KeyID|IsActive|License_Key_Sent|Product_Name|Product_Version|" &
                                  "First_Name|Middle_Name|Last_Name|Company_Name|Address|City_Name|State_Name|" &
                                  "Zip_Code|Main_Email_Address|Cell_Phone|Home_Phone|Work_Phone|License_Key|Outlook_Msg_KeyID|" &
                                  "Merchant_Transaction_ID|Transaction_Date|Product_Qty|Product_Price|Merchant_Fee|" &
                                  "Sales_Tax|Total_Order|Net_Order|Email_Template|Full_Address|Key_Code_Generator|" &
                                  "Transaction_Quarter|Transaction_Year|Transaction_Year_Month|Comments|Country|" &
                                  "Full_Name|Website|SalesBeans_ID|Merchant_Name|Fee_Formula"
    ''' <summary>
    ''' One SQL type per column, in the same order as _fldNames; for example the 19th entry, TEXT,
    ''' belongs to Outlook_Msg_KeyID and the 21st, DATETIME, to Transaction_Date.
    ''' </summary>
    Private _fldTypes As String = "VARCHAR|VARCHAR|VARCHAR|VARCHAR|VARCHAR|" &
                                  "VARCHAR|VARCHAR|VARCHAR|VARCHAR|VARCHAR|VARCHAR|VARCHAR|" &
                                  "VARCHAR|VARCHAR|VARCHAR|VARCHAR|VARCHAR|VARCHAR|TEXT|VARCHAR|" &
                                  "DATETIME|INT|NUMERIC|NUMERIC|NUMERIC|NUMERIC|NUMERIC|" &
                                  "TEXT|TEXT|VARCHAR|VARCHAR|VARCHAR|VARCHAR|TEXT|VARCHAR|" &
                                  "TEXT|VARCHAR|VARCHAR|VARCHAR|VARCHAR"
    ''' <summary>
    ''' Per-column display formats passed to the text and label printers: "dt" at Transaction_Date,
    ''' "n0" at Product_Qty and "n2" at the money columns that follow; an empty entry means no
    ''' formatting.
    ''' </summary>
    Private _fldFormats As String = "sys|sys|||||||||||||||||||dt|n0|n2|n2|n2|n2|n2|||||||||||||"
    ''' <summary>
    ''' Per-column defaults by position: IsActive "Yes", License_Key_Sent "No", and the last two
    ''' entries, for Merchant_Name and Fee_Formula, are taken from gApp when the form is
    ''' constructed.
    ''' </summary>
    Private _fldDefaults As String = "|Yes|No||||||||||||||||||||||||||||||||||||" & gApp.SalesDefaultMerchant() & "|" &
                                     gApp.SalesDefaultFormula()
    ''' <summary>
    ''' Only these columns appear in cboFilter. Each is shown with underscores turned into spaces
    ''' (IsActive as "Is Active"), and ApplyFilter turns the text back, so these names must not
    ''' contain spaces.
    ''' </summary>
    Private _filterFields As String = "IsActive|Product_Name|City_Name|State_Name|Country|License_Key_Sent|Merchant_Name|Transaction_Quarter|Transaction_Year|Transaction_Year_Month"
    Private _keyField As String = "KeyID"
    Private _activeField As String = "IsActive"
    ''' <summary>
    ''' Column whose value becomes the list-box text and the lookup key for FindRecordByName; a row
    ''' with an empty value here is left out of the list.
    ''' </summary>
    Private _navField As String = "SalesBeans_ID"
    ''' <summary>
    ''' Category column; its distinct values feed the edit dialog, and the value saved after the
    ''' last add or edit becomes the default for the next new record.
    ''' </summary>
    Private _catField As String = "Product_Name"
    ' Data Import
    Private _importFile As String = "ImportSales.xlsx"
    Private _importSheetName As String = "Sales"
	' Label / Report Printing Info
	Private _defLabelTemplate As String = "[Full_Address]"
	''' <summary>
	''' Framed in CurrentInformation by dash lines of equal length, 26 characters for this text.
	''' </summary>
	Private _reportHeader As String = "<<<   Sales Journal    >>>"
	Private _reportSort As String = "Full_Address ASC"
	' Dialogs
	Private _editForm As dlgSalesEdit = New dlgSalesEdit
	''' <summary>
	''' Declared WithEvents so the Tick handler follows whichever instance is assigned; ReadSettings
	''' creates a new timer on every call.
	''' </summary>
	Private WithEvents _myTimer As Timer = Nothing
	''' <summary>
	''' Set while SearchOrders runs, so a timer tick that arrives during a search does not start a
	''' second search.
	''' </summary>
	Private _isChecking As Boolean = False
	' Local Variables to Allow Form to Be Moved when Borderless
    Private _blnMoving As Boolean = False
    ''' <summary>
    ''' Drag state for btnMove: _blnMoving is True between left-button down and up, and
    ''' _mouseX/_mouseY hold the press point in the button's own coordinates.
    ''' </summary>
    Private _mouseX As Integer
    Private _mouseY As Integer

	' SHOW THE FORM
    Friend Sub ShowProductSales()
        ' Starts out as an error so that any failed validation step below leaves it set; only a
        ' successful table check clears it.
        Dim errMsg As String = "Unable to create or read the data storage folder; unknown error."
        Dim newDatabase As Boolean = False

        Try
            Me.Hide()
            ' Validate the Database Folder and Data Table
            If gApp.VerifyDefaultDatabase() Then
                _connString = gData.CurrentConnectionString
                ' The table is checked against this form's column names and types; only a True
                ' result clears the error message.
                If gData.BDFValidateTable(_connString, _tblName, _fldNames, _fldTypes, True) Then
                    errMsg = ""
                End If
            End If
            If errMsg.Length > 0 Then
                dlgMessage.ShowMessage(errMsg, "Data Error", Me.Name)
                Me.Close()
                Exit Sub
            End If
            ' Setting Formatting
            Me.DoubleBuffered = True
            Me.StartPosition = FormStartPosition.Manual
            Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
            Me.BackColor = Color.FromArgb(190, 190, 190)
            ' Making TransparencyKey equal to BackColor lets every pixel painted in that grey show
            ' through, so only the controls and differently coloured artwork remain visible.
            Me.TransparencyKey = Color.FromArgb(190, 190, 190)

            ' Must be read before InitializeFormData, which applies this filter and derives the
            ' combo text from it.
            _dataFilter = gPrefs.ReadSetting(_tblName, "ActiveFilter")
            ' The list is filled before ReadSettings runs, because ReadSettings reselects the last
            ' sale from the list items.
            InitializeFormData(True)
            ReadSettings()
            gUtils.LocateMe(Me)
            _isLoaded = True

            Me.Show()
            Me.BringToFront()

            ' If there is only one monitor make sure we are on it
            If Screen.AllScreens.Count = 1 Then
                ' With a single monitor, a position restored by LocateMe that is not on the
                ' primary screen is moved onto it.
                If Not gUtils.AmIOnThePrimaryScreen(Me) Then
                    Dim retRect As New Rectangle
                    gUtils.MoveToPrimaryScreen(retRect, Me)
                End If
            End If
        Catch ex As Exception
            gLogs.WriteToLog(ex)
        End Try
    End Sub

    Private Sub picHelp_Click(sender As Object, e As EventArgs) Handles picHelp.Click
        On Error Resume Next
        gApp.ShowHelpTopic(Me.Name)
    End Sub

    Private Sub picMinimize_Click(sender As Object, e As EventArgs) Handles picMinimize.Click
        Me.WindowState = FormWindowState.Minimized
    End Sub

    Private Sub btnClose_Click(sender As Object, e As EventArgs) Handles btnClose.Click
        On Error Resume Next
        Me.Close()
    End Sub

    ''' <summary>
    ''' WinForms passes HandledMouseEventArgs for MouseWheel. Setting Handled stops the wheel from
    ''' changing a closed combo's selection, a change that would bypass DropDownClosed and so never
    ''' apply a filter.
    ''' </summary>
    Private Sub ComboBoxPreventScroll(sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles cboFilter.MouseWheel
        On Error Resume Next
        ' Handle the MouseWheel event and prevent the combo box from being scrolled.
        If _isLoaded Then
            With CType(sender, ComboBox)
                If Not .DroppedDown Then
                    CType(e, HandledMouseEventArgs).Handled = True
                End If
            End With
        End If
    End Sub

    ''' <summary>
    ''' Stops the timer first so that no tick can start SearchOrders during shutdown, then saves the
    ''' selection, filter and timer minutes before releasing the table and list.
    ''' </summary>
    Private Sub fMain_Closing(sender As Object, e As CancelEventArgs) Handles Me.Closing
        On Error Resume Next
        _myTimer.Enabled = False

        SaveSettings()
        _dtTbl = Nothing
        _navList.Clear()
        _navList = Nothing
        gUtils.LocateMeSave(Me)
    End Sub

    ''' <summary>
    ''' Reloads the table from storage and rebuilds lstRecords and _navList from it, applying
    ''' _dataFilter when one is set. Passing reloadFilterFields as True also rebuilds cboFilter's
    ''' field list, which only the first load needs.
    ''' </summary>
    Private Sub InitializeFormData(ByVal reloadFilterFields As Boolean)
        Dim intX As Integer = 0

        Try
            With lstRecords
                .Items.Clear()
                ' The list is sorted, so item order is unrelated to row order; going from list
                ' text back to a row always goes through FindRecordByName.
                .Sorted = True
            End With
            If reloadFilterFields Then
                With cboFilter
                    .Items.Clear()
                    .Sorted = True
                    ' The empty first entry lets the user choose no filter; ApplyFilter treats
                    ' empty combo text as clearing the filter.
                    .Items.Add("")
                    For Each myFld As String In _filterFields.Split("|"c)
                        Select Case myFld
                            Case _activeField
                                .Items.Add("Is Active")
                            Case Else
                                .Items.Add(myFld.Replace("_", " "))
                        End Select
                    Next
                End With
            End If
            _navList = New List(Of String)
            _dtTbl = gData.BDFReadData(_connString, _tblName, _fldNames, _fldTypes)
            If _dtTbl IsNot Nothing Then
                ' When a filter is set and the combo is empty, the field name is taken from the
                ' text before the first "=": "State_Name = 'TX'" gives "State_Name", shown as
                ' "State Name". A filter without "=" makes IndexOf return -1, so Substring throws
                ' and the rest of the load is skipped and logged.
                If _dataFilter.Length > 0 Then
                    ' Grab the field from the first part of the Data Filter
                    If cboFilter.Text.Length = 0 Then
                        ' if there is no filter selected, use the field in the filter variable
                        Dim fText As String = _dataFilter.Substring(0, _dataFilter.IndexOf("=")).Trim
                        Select Case fText
                            Case _activeField
                                fText = "Is Active"
                            Case Else
                                fText = fText.Replace("_", " ")
                        End Select
                        cboFilter.Text = fText
                    End If
                    ' ToTable copies the filtered rows into a new table, so _dtTbl itself keeps
                    ' every row and only the list shows the filtered subset.
                    Dim msgView As DataView = _dtTbl.DefaultView
                    msgView.RowFilter = _dataFilter
                    Dim myTable As DataTable = msgView.ToTable
                    With myTable
                        ' Runs from the last row to the first, so a Delete that removes a row
                        ' outright does not shift the rows not yet visited.
                        For intX = .Rows.Count - 1 To 0 Step -1
                            Dim navText As String = .Rows(intX).Item(_navField).ToString
                            If navText.Length > 0 Then
                                lstRecords.Items.Add(navText)
                                _navList.Add(navText)
                            Else
                                ' A row with neither a navigation value nor a key is deleted; a
                                ' row that has a key but no navigation value stays in the table
                                ' but is not listed. In the filtered branch this acts on the
                                ' ToTable copy.
                                If .Rows(intX)(_keyField).ToString.Length = 0 Then
                                    .Rows(intX).Delete()
                                End If
                            End If
                        Next
                    End With
                Else
                    With _dtTbl
                        For intX = .Rows.Count - 1 To 0 Step -1
                            Dim navText As String = .Rows(intX).Item(_navField).ToString
                            If navText.Length > 0 Then
                                lstRecords.Items.Add(navText)
                                _navList.Add(navText)
                            Else
                                If .Rows(intX)(_keyField).ToString.Length = 0 Then
                                    .Rows(intX).Delete()
                                End If
                            End If
                        Next
                    End With
                End If
            Else
                ' When nothing is read, an empty table with the same schema is created, so later
                ' code that checks _dtTbl for Nothing still finds a table.
                _dtTbl = gData.CreateEmptyTable(_fldNames, _fldTypes, _tblName)
            End If
            If _dataFilter.Length > 0 Then
                lblFilter.Text = _dataFilter.Replace("_", " ")
            Else
                lblFilter.Text = "No Filter Applied"
            End If
            ' Counts list items, that is, rows with a navigation value that passed the filter, not
            ' all table rows.
            lblCount.Text = "Count = " & FormatNumber(lstRecords.Items.Count, 0)
        Catch ex As Exception
            gLogs.WriteToLog(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Rebuilds the timer and loads the sales settings, each falling back to a default when empty.
    ''' Passing readPrefsOnly as True skips reselecting the last sale, as happens after the settings
    ''' dialog closes.
    ''' </summary>
    Private Sub ReadSettings(Optional ByVal readPrefsOnly As Boolean = False)
        Dim stgVal As String = ""

        Try
            ' Initialize the timer - Disable it for now
            picTimer.Visible = False
            ' A fresh timer on each call; assigning the WithEvents field moves the Tick handler to
            ' it, and it stays disabled until ShowTimerStatus enables it.
            _myTimer = New Timer
            With _myTimer
                ' When enabled, run the check process every minute
                .Interval = 60000
                .Enabled = False
            End With
            If readPrefsOnly = False Then
                With lstRecords
                    stgVal = gPrefs.ReadSetting(_tblName, "LastSale")
                    If stgVal.Length > 0 Then
                        ' The saved sale is selected only if it is still in the list, for instance
                        ' not excluded by the active filter; setting TopIndex scrolls it to the
                        ' top.
                        If .Items.Contains(stgVal) Then
                            .SelectedItem = stgVal
                            .TopIndex = .SelectedIndex
                        End If
                    End If
                End With
            End If
            stgVal = gPrefs.ReadSetting(_sectionKey, "SalesAutoSendKeys")
            If stgVal.Length = 0 Then stgVal = "0"
            ' Only the exact text "1" turns automatic sending on.
            _autoSendKeys = (stgVal = "1")
            stgVal = gPrefs.ReadSetting(_sectionKey, "SalesTimerMinutes")
            If stgVal.Length = 0 Then stgVal = "2"
            txtTimer.Text = stgVal
            ' Converts minutes to milliseconds: the default "2" gives 120000. A non-numeric value
            ' makes CInt throw, so the settings below keep their earlier values and the error is
            ' logged.
            _myTimer.Interval = (60000 * CInt(stgVal))
            stgVal = gPrefs.ReadSetting(_sectionKey, "SalesProductName")
            If stgVal.Length = 0 Then stgVal = gApp.AppTitle
            _productName = stgVal
            ' The Key Generator
            stgVal = gPrefs.ReadSetting(_sectionKey, "SalesKeyGenerator")
            If stgVal.Length = 0 Then stgVal = gApp.AppLicenseKey
            _keyGenerator = stgVal
            ' The Product Version
            stgVal = gPrefs.ReadSetting(_sectionKey, "SalesProductVersion")
            If stgVal.Length = 0 Then stgVal = gUtils.VersionBuild(True)
            _productVersion = stgVal
            ' The Sender's Email Address to Be Processed
            _senderAddress = gPrefs.ReadSetting(_sectionKey, "SalesSenderAddress")
            ' The Email Template to Use for Sending Information to the Customer
            _emailTemplate = gPrefs.ReadSetting(_sectionKey, "SalesEmailTemplate")
            ' The Outlook Folder Where Orders Arrive  -- Check Status = "In-box"
            _incomingFolder = gPrefs.ReadSetting(_sectionKey, "SalesIncomingFolder")
            ' The Outlook Folder to Move Orders to After Processing -- Check Status = "Already Processed"
            _processedFolder = gPrefs.ReadSetting(_sectionKey, "SalesProcessedFolder")
            ' The Outlook Folder to Move Orders to After Sending the Product Key -- Check Status = "License_Sent"
            _licenseSentFolder = gPrefs.ReadSetting(_sectionKey, "SalesLicenseSentFolder")
        Catch ex As Exception
            gLogs.WriteToLog(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Saves only what this form changes (last selected sale, active filter, timer minutes); the
    ''' other sales settings are read here but written elsewhere.
    ''' </summary>
    Private Sub SaveSettings()
        Dim stgVal As String = ""

        Try
            With lstRecords
                If .SelectedIndex > -1 Then
                    stgVal = .SelectedItem.ToString
                    gPrefs.SaveSetting(_tblName, "LastSale", stgVal)
                End If
            End With
            ' Save the active filter
            gPrefs.SaveSetting(_tblName, "ActiveFilter", _dataFilter)
            ' Save Timer Settings
            stgVal = CStr(txtTimer.Text)
            ' An empty box is saved as "2", the same default ReadSettings uses.
            If stgVal.Length = 0 Then stgVal = "2"
            gPrefs.SaveSetting(_sectionKey, "SalesTimerMinutes", stgVal)
        Catch ex As Exception
            gLogs.WriteToLog(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Copies the same text that PrintReport prints; nothing happens when CurrentInformation
    ''' returns an empty string.
    ''' </summary>
    Private Sub btnCopy_Click(sender As Object, e As EventArgs) Handles btnCopy.Click
        Dim tmpVal As String = ""

        Try
            tmpVal = CurrentInformation()
            If tmpVal.Length > 0 Then
                My.Computer.Clipboard.SetText(tmpVal)
                Beep()
                dlgMessage.ShowMessage("All data is on the Windows Clipboard.", "Data Copied!", Me.Name)
            End If
        Catch ex As Exception
            gLogs.WriteToLog(ex)
        End Try
    End Sub

    Private Sub btnPrint_Click(sender As Object, e As EventArgs) Handles btnPrint.Click
        ' Opens the print menu at the button's right edge.
        mnuPrint.Show(btnPrint, btnPrint.Width, 0)
    End Sub

    Private Sub miReport_Click(sender As Object, e As EventArgs) Handles miReport.Click
        PrintReport()
    End Sub

    Private Sub miLabels_Click(sender As Object, e As EventArgs) Handles miLabels.Click
        PrintLabels()
    End Sub

    ''' <summary>
    ''' Prints labels for the selected list row, or for the first list row when none is selected.
    ''' The row is found by its navigation value, and nothing prints if no row matches.
    ''' </summary>
    Private Sub PrintLabels()
		Dim dRow As DataRow = Nothing
        Dim recNo As Integer = 0
        Dim fName As String = ""

        Try
            With lstRecords
                If .Items.Count > 0 Then
                    If .SelectedIndex > -1 Then
                        fName = .SelectedItem.ToString
                    Else
                        If .Items.Count > 0 Then fName = .Items(0).ToString
                    End If
                    If fName.Length > 0 Then
                        recNo = FindRecordByName(fName)
                        If recNo > -1 Then
                            dRow = _dtTbl.Rows(recNo)
                        End If
                    End If
					' The whole table, the chosen row and the schema strings go to the label
					' printer together with _defLabelTemplate, whose [Full_Address] token names a
					' column.
					If dRow IsNot Nothing Then
						gPrintLabels.PrintLabelsFromForm(_dtTbl, dRow, .Font, _fldNames, _fldTypes, _fldFormats, _tblName, _defLabelTemplate)
					End If
                Else
                    dlgMessage.ShowMessage("There are NO records to print.", "No Items in List", Me.Name)
                    Exit Sub
                End If
            End With

        Catch ex As Exception
            gLogs.WriteToLog(ex)
        Finally
            dRow = Nothing
        End Try
    End Sub

    ''' <summary>
    ''' Prints the CurrentInformation text in Courier New so its columns line up in a fixed-width
    ''' font; hdrVal stays empty.
    ''' </summary>
    Private Sub PrintReport()
        Dim tmpVal As String = ""
        Dim hdrVal As String = ""

        Try
            tmpVal = CurrentInformation()
            If tmpVal.Length > 0 Then
                Using printFont As New Font("Courier New", 9, FontStyle.Regular)
                    gPrintText.PrintText(tmpVal, printFont, False, "", hdrVal)
                End Using
            End If
        Catch ex As Exception
            gLogs.WriteToLog(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Formats every row of _dtTbl, not only the filtered list, as text through
    ''' gUtils.ConvertDataToText, sorted by _reportSort, then frames it with the report header.
    ''' Returns an empty string when there is no table, no text or an error.
    ''' </summary>
    Private Function CurrentInformation() As String
        Dim retString As String = ""
        Dim tmpVal As String = ""
        Dim lineVal As String = ""
        Dim tmpHeader As String = _reportHeader

        Try
            If _dtTbl IsNot Nothing Then
                tmpVal = gUtils.ConvertDataToText(_dtTbl, _fldNames, _fldTypes, _fldFormats, 9, 0, "", True, 0, True, _reportSort)
                If tmpVal.Length > 0 Then
                    ' A dash line as long as the header is placed above and below it: 26 dashes
                    ' for the default header.
                    lineVal = StrDup(tmpHeader.Length, "-")
                    tmpVal = lineVal & vbNewLine & tmpHeader & vbNewLine & lineVal & vbNewLine & vbNewLine & tmpVal & vbNewLine
                End If
            End If
            retString = tmpVal
        Catch ex As Exception
            gLogs.WriteToLog(ex)
        End Try

        Return retString
    End Function

    Private Sub btnExport_Click(sender As Object, e As EventArgs) Handles btnExport.Click
        ' The export covers every row of _dtTbl regardless of the active filter.
        If dlgQuestion.ShowQuestion("This utility will export all records to a separate file. Do you want to continue?", "Start Export?", Me.Name) Then
            ExportThisData()
        End If
    End Sub

    Private Sub ExportThisData()
        Dim myFile As String = ""
        Dim recCount As Integer = 0
        Dim msgText As String = ""

        Try
            If _dtTbl IsNot Nothing Then
                ' myFile is passed in empty and used afterwards in the message text.
                recCount = gExcel.ExportData(_dtTbl, myFile, False, True, False, Me.Name)
                msgText = FormatNumber(recCount, 0) & " Record(s) exported to " & myFile & "."
            Else
                msgText = "There is currently no data to export."
            End If
            dlgMessage.ShowMessage(msgText, "Export Data", Me.Name)
        Catch ex As Exception
            gLogs.WriteToLog(ex)
        End Try
    End Sub

    Private Sub btnAdd_Click(sender As Object, e As EventArgs) Handles btnAdd.Click
        AddEditRow(True, False, False)
    End Sub

    Private Sub btnEdit_Click(sender As Object, e As EventArgs) Handles btnEdit.Click
        AddEditRow(False, True, False)
    End Sub

    Private Sub btnDelete_Click(sender As Object, e As EventArgs) Handles btnDelete.Click
        AddEditRow(False, False, True)
    End Sub

    ''' <summary>
    ''' Double-clicking opens the selected record just as Edit does: AddEditRow with all flags False
    ''' takes the same existing-row path.
    ''' </summary>
    Private Sub lstSales_DoubleClick(sender As Object, e As EventArgs) Handles lstRecords.DoubleClick
        AddEditRow(False, False, False)
    End Sub

    ''' <summary>
    ''' Handles add, edit and delete in one routine. It first gets a row (a new one, or the selected
    ''' one through FindRecordByName), then either deletes it from storage and the in-memory lists,
    ''' or opens _editForm, saves the row and brings _dtTbl, lstRecords and _navList into line.
    ''' Nothing happens without a table or, for edit and delete, without a selected matching row.
    ''' </summary>
    Private Sub AddEditRow(ByVal isNewRecord As Boolean, ByVal isEditing As Boolean, ByVal isDeleting As Boolean)
        Dim lbName As String = ""
        Dim tmpName As String = ""
        Dim tmpVal As String = ""
        Dim recNo As Integer = -1
        Dim dRow As DataRow = Nothing

        Try
            If _dtTbl IsNot Nothing Then
                If isNewRecord Then
                    dRow = _dtTbl.NewRow
                    ' A new row gets a fresh key, is marked active and takes the category saved
                    ' after the last successful add or edit.
                    dRow(_keyField) = gUtils.CreateUniqueID
                    dRow(_activeField) = "Yes"
                    If _catField.Length > 0 Then
                        tmpVal = gPrefs.ReadSetting(_tblName, "SelectedCategory")
                        If tmpVal.Length > 0 Then dRow(_catField) = tmpVal
                    End If
                Else
                    With lstRecords
                        If .SelectedIndex > -1 Then
                            lbName = .SelectedItem.ToString
                            recNo = FindRecordByName(lbName)
                            If recNo > -1 Then
                                dRow = _dtTbl.Rows(recNo)
                            End If
                        End If
                    End With
                End If
                If dRow IsNot Nothing Then
                    If isDeleting Then
                        ' recNo is set only on the edit/delete path, so a delete always refers to
                        ' the selected row found above.
                        tmpVal = _dtTbl.Rows(recNo)(_keyField).ToString
                        If tmpVal.Length > 0 Then
                            If dlgQuestion.ShowQuestion("Are you sure you want to delete this record?", "Delete?", Me.Name) Then
                                ' Storage is deleted first; the list, the table and _navList
                                ' change only when at least one stored row was removed, so a
                                ' failed delete leaves the screen as it was.
                                Dim delCnt = gData.BDFDeleteByQueryOrKey(_connString, _tblName, "", tmpVal)
                                If delCnt > 0 Then
                                    lstRecords.Items.Remove(lbName)
                                    _dtTbl.Rows.RemoveAt(recNo)
                                    If _navList.Contains(lbName) Then
                                        _navList.Remove(lbName)
                                    End If
                                End If
                            End If
                        End If
                    Else
                        tmpName = dRow(_navField).ToString
                        ' Collects the distinct non-empty categories across all rows for the edit
                        ' dialog; rows holding "A", "", "A" and "B" give the list "A", "B".
                        Dim catList As New List(Of String)
                        If _catField.Length > 0 Then
                            For Each nRow As DataRow In _dtTbl.Rows
                                Dim catItem As String = nRow(_catField).ToString
                                If catItem.Length > 0 Then
                                    If Not catList.Contains(catItem) Then
                                        catList.Add(catItem)
                                    End If
                                End If
                            Next
                        End If
                        ' Saving happens only when the dialog returns True. A return of 0 from
                        ' BDFSaveDataRow still counts as saved, since only values below 0 are
                        ' treated as failure.
                        If _editForm.AddEditRecord(dRow, _navList, catList) Then
                            Dim changeCnt As Integer = gData.BDFSaveDataRow(dRow, _connString, _tblName, _fldNames, _fldTypes)
                            If changeCnt > -1 Then
                                lbName = dRow.Item(_navField).ToString
                                If isNewRecord Then
                                    ' A new row is added to the table only after it has been
                                    ' stored, so cancelling the dialog leaves no trace.
                                    _dtTbl.Rows.Add(dRow)
                                    lstRecords.Items.Add(lbName)
                                    _navList.Add(lbName)
                                Else
                                    ' Copies every column by name from dRow into the table row,
                                    ' inside BeginEdit/EndEdit.
                                    Dim fldList() As String = _fldNames.Split("|"c)
                                    Dim fldCnt As Integer = 0
                                    _dtTbl.Rows(recNo).BeginEdit()
                                    For fldCnt = 0 To fldList.GetUpperBound(0)
                                        _dtTbl.Rows(recNo).Item(fldList(fldCnt)) = dRow.Item(fldList(fldCnt))
                                    Next
                                    If isNewRecord Then
                                        _dtTbl.Rows(recNo).Item(_activeField) = "Yes"
                                    End If
                                    _dtTbl.Rows(recNo).EndEdit()
                                    fldList = Nothing
                                    ' When the navigation value changed, the first matching entry
                                    ' in _navList and in lstRecords is renamed in place to the new
                                    ' value.
                                    If tmpName <> lbName Then
                                        For fldCnt = 0 To _navList.Count - 1
                                            If _navList(fldCnt) = tmpName Then
                                                _navList.Item(fldCnt) = lbName
                                                Exit For
                                            End If
                                        Next
                                        With lstRecords
                                            For fldCnt = 0 To .Items.Count - 1
                                                If .Items.Item(fldCnt).ToString = tmpName Then
                                                    .Items.Item(fldCnt) = lbName
                                                    Exit For
                                                End If
                                            Next
                                        End With
                                    End If
                                End If
                                With lstRecords
                                    ' Turning Sorted off and on again makes the ListBox re-sort
                                    ' after an item was added or renamed; the saved row is then
                                    ' selected and scrolled into view.
                                    .Sorted = False
                                    .Sorted = True
                                    .SelectedItem = lbName
                                    gUtils.ListboxEnsureVisible(lstRecords, .SelectedIndex)
                                End With
                                ' Remembers this row's category as the default for the next new
                                ' record.
                                gPrefs.SaveSetting(_tblName, "SelectedCategory", dRow(_catField).ToString)
                            End If
                        End If
                        catList = Nothing
                    End If
                End If
            End If
        Catch ex As Exception
            gLogs.WriteToLog(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Searches _dtTbl linearly for the first row whose SalesBeans_ID equals the text exactly
    ''' (case-sensitive) and returns its index. Returns -1 when there is no match, no table, or an
    ''' error. With duplicate values only the first row is ever reached.
    ''' </summary>
    Private Function FindRecordByName(ByVal linkName As String) As Integer
        Dim recNo As Integer = -1
        Dim cntVal As Integer = 0

        Try
            If _dtTbl IsNot Nothing Then
                With _dtTbl
                    For cntVal = 0 To .Rows.Count - 1
                        If .Rows(cntVal)("SalesBeans_ID").ToString = linkName Then
                            recNo = cntVal
                            Exit For
                        End If
                    Next
                End With
            End If
        Catch ex As Exception
            gLogs.WriteToLog(ex)
            recNo = -1
        End Try

        Return recNo
    End Function

    ''' <summary>
    ''' The filter is applied whenever the combo's list closes, even when the same item is picked
    ''' again.
    ''' </summary>
    Private Sub cboFilter_DropDownClosed(sender As Object, e As EventArgs) Handles cboFilter.DropDownClosed
        ApplyFilter()
    End Sub

    ''' <summary>
    ''' Turns the combo's display text back into a column name, asks for a value and builds
    ''' _dataFilter as "Column = 'value'", then reloads the list. Empty combo text clears the
    ''' filter; cancelling the value prompt returns without reloading.
    ''' </summary>
    Private Sub ApplyFilter()
        Dim fldName As String = cboFilter.Text
        Dim filterDescription As String = ""
        Dim dlgText As String = ""
        Dim filterValue As String = ""
        Dim fltValue As String = ""

        Try
            ' OK, now we need to get the filter
            If fldName.Length > 0 Then
                ' If there is a filter selected, show it
                filterDescription = "Filter Records by " & fldName
                ' convert fldName back to proper underscore representation
                If fldName = "Is Active" Then
                    fldName = _activeField
                Else
                    ' "License Key Sent" becomes "License_Key_Sent"; this round trip depends on
                    ' the column names containing no spaces.
                    fldName = fldName.Replace(" ", "_")
                End If
                Select Case fldName
                    Case _activeField
                        dlgText = "Enter Yes or No"
                        filterValue = gPrefs.ReadSetting(_tblName, "FilterIsActive")
                        If filterValue.Length = 0 Then filterValue = "Yes"
                        fltValue = dlgInput.ShowInputBox(dlgText, filterDescription, Me.Name, filterValue)
                        Select Case fltValue
                            ' Only these six spellings are accepted; StrConv with vbProperCase
                            ' turns "YES" into "Yes", the form in which the values are stored.
                            Case "Yes", "No", "YES", "NO", "yes", "no"
                                ' A valid entry - apply the filter
                                filterValue = StrConv(fltValue, vbProperCase)
                                gPrefs.SaveSetting(_tblName, "FilterIsActive", filterValue)
                                _dataFilter = "IsActive = '" & filterValue & "'"
                            Case ""
                                ' cancel the filter
                                Exit Sub
                            ' Any other text leaves _dataFilter unchanged, but the list is still
                            ' reloaded below.
                            Case Else
                                ' This is NOT a valid entry - keep the current filter
                        End Select
                    Case Else
                        If fldName.Length > 0 Then
                            dlgText = "Select a value from the list:"
                            Dim tFld As String = fldName.Replace(" ", "_")
                            ' Now, load the list
                            Dim tmpList = New List(Of String)
                            ' The choices are the distinct non-empty values of the column across
                            ' all rows, sorted. The last chosen value is saved per column under a
                            ' key such as "FilterState_Name".
                            For Each nRow As DataRow In _dtTbl.Rows
                                Dim fldValue As String = nRow.Item(tFld).ToString
                                If fldValue.Length > 0 Then
                                    If Not tmpList.Contains(fldValue) Then tmpList.Add(fldValue)
                                End If
                            Next
                            filterValue = gPrefs.ReadSetting(_tblName, "Filter" & fldName.Replace(" ", ""))
                            tmpList.Sort()
                            If dlgList.ShowList(filterValue, tmpList, Me.Name, dlgText) Then
                                If filterValue.Length > 0 Then
                                    gPrefs.SaveSetting(_tblName, "Filter" & fldName.Replace(" ", ""), filterValue)
                                    ' Single quotes are doubled for DataView syntax, so a city
                                    ' value Ab'c gives City_Name = 'Ab''c'.
                                    _dataFilter = tFld & " = '" & filterValue.Replace("'", "''") & "'"
                                Else
                                    ' cancel the filter
                                    Exit Sub
                                End If
                            End If
                        End If
                End Select
            Else
                ' Empty combo text clears the filter.
                _dataFilter = ""
            End If
            InitializeFormData(False)
        Catch ex As Exception
            gLogs.WriteToLog(ex)
        End Try
    End Sub

    ''' <summary>
    ''' The move button is the drag handle for the borderless form; its mouse events are passed to
    ''' the FormMouse routines below.
    ''' </summary>
    Private Sub Me_MouseDown(sender As Object, e As MouseEventArgs) Handles btnMove.MouseDown
        FormMouseDown(sender, e)
    End Sub

    Private Sub Me_MouseUp(sender As Object, e As MouseEventArgs) Handles btnMove.MouseUp
        FormMouseUp(sender, e)
    End Sub

    Private Sub Me_MouseMove(sender As Object, e As MouseEventArgs) Handles btnMove.MouseMove
        FormMouseMove(sender, e)
    End Sub

    ''' <summary>
    ''' Records the press point; only the left button starts a drag.
    ''' </summary>
    Friend Sub FormMouseDown(sender As Object, e As MouseEventArgs)
        On Error Resume Next
        ' Handle moving borderless form by depressing left mouse button
        ' And moving the form.
        If e.Button = MouseButtons.Left Then
            _blnMoving = True
            _mouseX = e.X
            _mouseY = e.Y
        End If
    End Sub

    Friend Sub FormMouseUp(sender As Object, e As MouseEventArgs)
        On Error Resume Next
        If e.Button = System.Windows.Forms.MouseButtons.Left Then
            _blnMoving = False
        End If
    End Sub

    ''' <summary>
    ''' Moves the form by the pointer's offset from the press point. Because the handle moves with
    ''' the form, e.X/e.Y stay near that point: pressed at (10,5) and moved to (14,8), the form
    ''' shifts by (4,3).
    ''' </summary>
    Friend Sub FormMouseMove(sender As Object, e As MouseEventArgs)
        On Error Resume Next
        If _blnMoving Then
            Dim tmpLoc As New Point
            tmpLoc.X = Me.Location.X + (e.X - _mouseX)
            tmpLoc.Y = Me.Location.Y + (e.Y - _mouseY)
            Me.Location = tmpLoc
        End If
    End Sub

    Private Sub btnRefresh_Click(sender As Object, e As EventArgs) Handles btnRefresh.Click
        If dlgQuestion.ShowQuestion("This utility will refresh all calculated fields (Full Address, etc.)... Do you want to run it?", "Resave Contacts?", Me.Name) Then
            ResaveSales()
        End If
    End Sub

    ''' <summary>
    ''' Runs every row through gApp.ValidateInput (with True) and saves it back, showing progress
    ''' per row. The list is reloaded only if at least one save reported changes; the text
    ''' ValidateInput returns is not used here.
    ''' </summary>
    Private Sub ResaveSales()
        Dim intX As Integer = 0
        Dim intY As Integer = 0
        Dim retVal As String = ""
        Dim chgCnt As Integer = 0

        Try

            If _dtTbl IsNot Nothing Then
                For intX = 0 To _dtTbl.Rows.Count - 1
                    gUtils.ShowProgressBar("Updating " & (intX + 1).ToString & "...")
                    retVal = gApp.ValidateInput(_dtTbl.Rows(intX), True, _tblName)
                    intY = gData.BDFSaveDataRow(_dtTbl.Rows(intX), _connString, _tblName, _fldNames, _fldTypes)
                    If intY > 0 Then
                        chgCnt += 1
                    End If
                Next
                gUtils.ShowProgressBar("")
                If chgCnt > 0 Then
                    InitializeFormData(False)
                End If
            End If
        Catch ex As Exception
            gLogs.WriteToLog(ex)
        Finally
            ' The Finally block clears the progress bar even when a row throws.
            gUtils.ShowProgressBar("")
        End Try
    End Sub

    ''' <summary>
    ''' MouseUp fires after the click has toggled Checked, so runTimer holds the new state. Checking
    ''' the box with incomplete settings unchecks it again. With valid settings one search runs at
    ''' once, whether the timer was just started or stopped; stopping then shows the rows whose key
    ''' has not been sent.
    ''' </summary>
    Private Sub chkTimer_MouseUp(sender As Object, e As MouseEventArgs) Handles chkTimer.MouseUp
        On Error Resume Next
        Dim runTimer = chkTimer.Checked

        If runTimer Then
            If Not ValidateSettings() Then
                chkTimer.Checked = False
                runTimer = False
            End If
        End If
        ShowTimerStatus(runTimer)
        If ValidateSettings() Then
            SearchOrders(False)
        End If
        If Not runTimer Then
            ' Stopping the timer switches the list to orders still waiting for their license key.
            _dataFilter = "License_Key_Sent = 'No'"
            lblFilter.Text = _dataFilter
            cboFilter.Text = "License Key Sent"
            InitializeFormData(False)
        End If
    End Sub

    ''' <summary>
    ''' Shows a monitoring notice while the timer runs; otherwise shows the current filter text, as
    ''' InitializeFormData does.
    ''' </summary>
    Private Sub ShowFilterStatus(timerIsRunning As Boolean)
        On Error Resume Next
        If timerIsRunning Then
            lblFilter.Text = "Monitoring Sales; Uncheck 'Enable Timer' to Stop."
        Else
            If _dataFilter.Length > 0 Then
                lblFilter.Text = _dataFilter.Replace("_", " ")
            Else
                lblFilter.Text = "No Filter Applied"
            End If
        End If
    End Sub

    ''' <summary>
    ''' A manual check shows its messages; the list switches to rows with unsent keys only when
    ''' SearchOrders reports processed orders.
    ''' </summary>
    Private Sub btnCheckSales_Click(sender As Object, e As EventArgs) Handles btnCheckSales.Click
        On Error Resume Next
        If ValidateSettings() Then
            If SearchOrders(True) Then
                _dataFilter = "License_Key_Sent = 'No'"
                lblFilter.Text = _dataFilter
                cboFilter.Text = "License Key Sent"
                InitializeFormData(False)
            End If
        End If
    End Sub

    Private Sub btnSendKeys_Click(sender As Object, e As EventArgs) Handles btnSendKeys.Click
        On Error Resume Next
        ' When at least one key was sent, the filter is cleared so the list shows all rows,
        ' including those just marked as sent.
        If SendProductKeys(True) Then
            cboFilter.Text = ""
            _dataFilter = ""
            InitializeFormData(False)
        End If
    End Sub

    Private Sub btnSettings_Click(sender As Object, e As EventArgs) Handles btnSettings.Click
        On Error Resume Next
        ' Reloads the settings without reselecting the last sale; ReadSettings also replaces the
        ' timer with a new, disabled one.
        If dlgSalesSettings.ShowSalesSettings Then
            ReadSettings(True)
        End If
    End Sub

    ''' <summary>
    ''' Checks the eight settings needed to read orders and send keys. Every empty one is listed in
    ''' a single message, and the result is True only when none is empty.
    ''' </summary>
    Private Function ValidateSettings() As Boolean
        Dim retVal As Boolean = False
        Dim errList = New List(Of String)
        Dim errMsg As String = ""
        Dim cntVal As Integer = 0

        Try
            If _emailTemplate.Length = 0 Then
                errList.Add("   -- Email Template")
            End If
            If _incomingFolder.Length = 0 Then
                errList.Add("   -- Incoming Outlook Folder")
            End If
            If _processedFolder.Length = 0 Then
                errList.Add("   -- Processed Outlook Folder")
            End If
            If _licenseSentFolder.Length = 0 Then
                errList.Add("   -- License Sent Outlook Folder")
            End If
            If _senderAddress.Length = 0 Then
                errList.Add("   -- Merchant Email Address")
            End If
            If _productName.Length = 0 Then
                errList.Add("   -- Product Name")
            End If
            If _productVersion.Length = 0 Then
                errList.Add("   -- Product Version")
            End If
            If _keyGenerator.Length = 0 Then
                errList.Add("   -- Key Code Generator (Text)")
            End If
            If errList.Count > 0 Then
                errMsg = "One or more Sales Settings are incomplete:" & vbNewLine
                For cntVal = 0 To errList.Count - 1
                    errMsg &= errList.Item(cntVal) & vbNewLine
                Next
                errMsg &= vbNewLine & "Click the 'Sales Settings' button to update the missing values."
                dlgMessage.ShowMessage(errMsg, "Missing Settings", Me.Name)
            Else
                retVal = True
            End If
        Catch ex As Exception
            gLogs.WriteToLog(ex, False)
        Finally
            errList = Nothing
        End Try

        Return retVal
    End Function

    ''' <summary>
    ''' Applies the timer state to the whole form. While the timer runs, the minutes box, the
    ''' filter, the list and each form control whose name starts with "btn" (except btnMove) are
    ''' disabled, so records cannot be changed during automatic checks.
    ''' </summary>
    Private Sub ShowTimerStatus(runTimer As Boolean)
        On Error Resume Next
        ' The interval is taken from the box when the timer starts: "5" gives 300000 ms.
        If runTimer Then _myTimer.Interval = (60000 * CInt(txtTimer.Text))
        _myTimer.Enabled = runTimer
        txtTimer.Enabled = Not runTimer
        cboFilter.Enabled = Not runTimer
        lstRecords.Enabled = Not runTimer
        picTimer.Visible = runTimer
        ' Singular label for a one-minute interval.
        If txtTimer.Text = "1" Then lblTimer.Text = "Minute"
        ShowFilterStatus(runTimer)
        ' The 'Enable Timer' checkbox is NOT a button
        ' So let's just disable all other buttons....
        For Each mControl As Control In Me.Controls
            ' Only direct children of the form are visited; buttons inside container controls are
            ' not affected.
            If mControl.Name.StartsWith("btn") Then
                Select Case mControl.Name
                    Case "btnMove"
                        ' nothing to do - let the user move the form.
                    Case Else
                        mControl.Enabled = Not runTimer
                End Select
            End If
        Next
    End Sub

    ''' <summary>
    ''' Each tick rechecks the settings and searches, unless a search is already running.
    ''' </summary>
    Private Sub _myTimer_Tick(sender As Object, e As EventArgs) Handles _myTimer.Tick
        On Error Resume Next
        If _isChecking = False Then
            If ValidateSettings() Then
                SearchOrders(False)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Reads order messages from the incoming folder, parses each into a new sales row with a
    ''' generated license key and saves it. It then moves every handled message to the processed
    ''' folder and rewrites Outlook_Msg_KeyID on the new rows. Returns True only when at least one
    ''' row received that update; showMsg decides whether results and errors are shown.
    ''' </summary>
    Private Function SearchOrders(showMsg As Boolean) As Boolean
        Dim retVal As Boolean = False
        Dim retData As DataTable = Nothing
        Dim keyList = New List(Of String)
        Dim msgList = New List(Of String)
        Dim m_Subject As String = ""
        Dim readCnt As Integer = 0
        Dim moveCnt As Integer = 0
        Dim retMsg As String = ""
        Dim rowCnt As Integer = 0
        Dim chgCnt As Integer = 0

        Try
            _isChecking = True
            ' Passes the sender address and the incoming folder to the search; each returned row
            ' supplies Email_Message and Outlook_KeyID.
            retData = gOutlook.SearchOutlook("", _senderAddress, "", "", "", showMsg, True, _incomingFolder, True)
            If retData IsNot Nothing Then
                If retData.Rows.Count > 0 Then
                    For rowCnt = 0 To retData.Rows.Count - 1
                        ' The first row is the last in the list
                        Dim msgBody As String = retData.Rows(rowCnt)("Email_Message").ToString
                        If msgBody.Length > 0 Then
                            Dim msgKey As String = retData.Rows(rowCnt)("Outlook_KeyID").ToString
                            ' Use the Outlook ID to ensure only ONE new record is processed
                            If Not msgList.Contains(msgKey) Then
                                ' Duplicate IDs in one result are processed once. msgList and
                                ' keyList are appended together here, so entry n of each belongs
                                ' to the same message even when parsing fails later.
                                msgList.Add(msgKey)
                                Dim validatedOK As Boolean = True
                                Dim sRow As DataRow = _dtTbl.NewRow
                                ' Create New Record Values
                                sRow("KeyID") = gUtils.CreateUniqueID()
                                keyList.Add(sRow("KeyID").ToString) ' Save the key for later use
                                sRow("IsActive") = "Yes"
                                sRow("License_Key_Sent") = "No"
                                sRow("Outlook_Msg_KeyID") = msgKey   ' Save the key for later use
                                ' ReadEmailInvoice fills the row from the message text; a False
                                ' result keeps this row from being saved, but its message is still
                                ' moved below.
                                validatedOK = ReadEmailInvoice(sRow, msgBody, showMsg)
                                If validatedOK Then
                                    sRow("Product_Version") = _productVersion
                                    sRow("Key_Code_Generator") = _keyGenerator
                                    sRow("Email_Template") = _emailTemplate
                                    ' A license key is generated from the configured generator for
                                    ' every parsed order.
                                    sRow("License_Key") = gLicense.GenerateKeyCodeByName(_keyGenerator)
                                    Dim validMsg As String = gApp.ValidateInput(sRow, False, _tblName)
                                    ' Validation problems are logged with the message ID, customer
                                    ' name and SalesBeans ID, but the row is saved anyway.
                                    If validMsg.Length > 0 Then
                                        gLogs.WriteErrorLog(validMsg, "Outlook Message: " & sRow("Outlook_Msg_KeyID").ToString & vbNewLine & "Customer Name: " & sRow("Full_Name").ToString & vbNewLine & "SalesBeans ID: " & sRow("SalesBeans_ID").ToString, False)
                                    End If
                                    ' Each save that reports changed rows increments moveCnt,
                                    ' which feeds the count in the result message.
                                    chgCnt = gData.BDFSaveDataRow(sRow, _connString, _tblName, _fldNames, _fldTypes)
                                    If chgCnt > 0 Then
                                        moveCnt += 1
                                    End If
                                End If
                                If moveCnt > 0 Then
                                    retMsg = FormatNumber(moveCnt, 0) & " Orders read from " & _incomingFolder & "."
                                End If
                            End If
                        End If
                    Next
                    ' Every listed message is moved, including those whose row was not saved;
                    ' moveCnt is then reused to hold the number moved.
                    If msgList.Count > 0 Then

                        ' Now, move all listed orders to the "Already Processed" folder
                        moveCnt = gOutlook.MoveItemsToFolder(msgList, _processedFolder, True)
                        If moveCnt > 0 Then    ' We moved Items
                            ' Re-reads only rows with unsent keys, then matches each new key to
                            ' the message at the same index (keyList(2) with msgList(2)) and
                            ' writes the message ID again. A key that matches no row, or several
                            ' rows, is skipped.
                            Dim cData As DataTable = gData.BDFReadData(_connString, _tblName, _fldNames, _fldTypes, False, "License_Key_Sent = 'No'")
                            If cData IsNot Nothing Then
                                For rowCnt = 0 To keyList.Count - 1
                                    Dim lKey As String = keyList.Item(rowCnt)
                                    Dim fRows() As DataRow = cData.Select("KeyID = '" & lKey & "'")
                                    If fRows IsNot Nothing Then
                                        If fRows.Length = 1 Then
                                            fRows(0).BeginEdit()
                                            fRows(0)("Outlook_Msg_KeyID") = msgList.Item(rowCnt)
                                            fRows(0).EndEdit()
                                            moveCnt = gData.BDFSaveDataRow(fRows(0), _connString, _tblName, _fldNames, _fldTypes)
                                            If moveCnt > 0 Then
                                                readCnt += 1
                                            End If
                                        End If
                                    End If
                                Next
                                cData = Nothing
                            End If
                        End If
                    End If
                Else
                    retMsg = "No Outlook Email Messages found in folder " & _incomingFolder & "."
                    retVal = True
                End If
            Else
                retMsg = "Unable to read data from Outlook Email Messages."
            End If
            ' The result text is logged and shown only for manual checks; timer runs stay silent.
            If retMsg.Length > 0 And showMsg Then
                If readCnt > 0 Then    ' We moved Items
                    retMsg &= vbNewLine & vbNewLine & FormatNumber(readCnt, 0) & " Orders processed."
                End If
                gLogs.WriteErrorLog("Search Orders Results: " & retMsg, "", showMsg)
            End If
            ' Replaces the earlier True set for an empty folder: the result reflects only rows
            ' updated after the move.
            retVal = readCnt > 0
        Catch ex As Exception
            gLogs.WriteToLog(ex, showMsg)
        Finally
            retData = Nothing
            msgList = Nothing
            keyList = Nothing
            ' Cleared in Finally, so an exception never leaves the timer blocked.
            _isChecking = False
        End Try

        Return retVal
    End Function

    ''' <summary>
    ''' Parses the plain text of an order message line by line. A keyword line (matched
    ''' case-insensitively) says which of the following lines hold the values, and the loop index
    ''' skips past the lines it consumes. Returns False only for an empty message or an exception; a
    ''' message with no keywords still returns True with most of the row left empty.
    ''' </summary>
    Private Function ReadEmailInvoice(ByRef nRow As DataRow, ByVal msgText As String, ByVal showMsg As Boolean) As Boolean
        Dim retVal As Boolean = True
        Dim lines() As String = Nothing
        Dim readVal As String = ""
        Dim phonetic As String = ""
        Dim stgVal As String = ""
        Dim lineCnt As Integer = 0

        Try
            ' CType of vbNewLine to Char takes its first character, a carriage return, so the text
            ' is split on CR. The LF that follows each CR stays at the start of the next piece and
            ' is removed by Trim and Replace.
            If msgText.Length > 0 Then
                ' Convert the processing Strings into a list of lines
                lines = msgText.Split(CType(vbNewLine, Char))
                ' Step through the list, identifying where to get the information
                For lineCnt = 0 To lines.GetUpperBound(0)
                    Dim lineData As String = lines(lineCnt).Trim
                    If lineData.Length > 0 Then
                        If lineData.StartsWith(vbLf) Then
                            lineData = lineData.Replace(vbLf, "").Trim
                        End If
                        ' Five trailing spaces ensure IndexOf(" ") finds a space even on a
                        ' one-word line such as "Total", so the amount parsing never gets -1 and
                        ' "Total" alone yields an empty, non-numeric value.
                        lineData &= "     "
                        ' Cases are tested in order and the first match wins; the tests use
                        ' StartsWith, so any line beginning with "tax" or "total" matches those
                        ' cases.
                        Select Case True
                            Case lineData.ToLower.StartsWith("transaction id")  ' Transaction ID found, get the value
                                ' Next line has the transaction ID
                                lineCnt += 1
                                ' The lookahead reads lines(lineCnt) directly. A keyword on the
                                ' last line pushes the index past the end of the array; the
                                ' exception is logged and the message is reported as failed.
                                readVal = lines(lineCnt).Trim
                                nRow("Merchant_Transaction_ID") = readVal.Replace(vbLf, "").Trim
                            Case lineData.ToLower.StartsWith("transaction date")
                                ' Next line has the transaction date
                                lineCnt += 1
                                readVal = lines(lineCnt).Trim
                                phonetic = readVal.Replace(vbLf, "").Trim
                                If phonetic.Length > 0 Then
                                    If IsDate(phonetic) Then
                                        nRow("Transaction_Date") = CDate(phonetic)
                                    End If
                                End If
                            Case lineData.ToLower.StartsWith("buyer")
                                ' Next line has the contact name
                                ' 2nd line has the main email address
                                ' Next line has the cell phone number
                                lineCnt += 2
                                ' The buyer block runs name, email, phone. The name line is
                                ' skipped; the email is kept only if it contains "@", and the
                                ' phone only if removing the dashes leaves a number, as with
                                ' "555-123-4567".
                                readVal = lines(lineCnt).Trim
                                phonetic = readVal.Replace(vbLf, "").Trim
                                If phonetic.Contains("@") Then
                                    nRow("Main_Email_Address") = phonetic
                                End If
                                lineCnt += 1
                                readVal = lines(lineCnt).Trim
                                phonetic = readVal.Replace(vbLf, "").Trim
                                If phonetic.Contains("-") Then
                                    Dim testVal As String = phonetic.Replace("-", "")
                                    If IsNumeric(testVal) Then
                                        nRow("Cell_Phone") = phonetic
                                    End If
                                End If
                            Case lineData.ToLower.StartsWith("shipping address")
                                ' Next line has the contact name
                                lineCnt += 1
                                readVal = lines(lineCnt).Trim
                                Dim fullName As String = readVal.Replace(vbLf, "").Trim
                                Dim parseName() As String = Nothing
                                If fullName.Length > 0 Then
                                    ' Names are split on single spaces. One word becomes
                                    ' Company_Name or Last_Name depending on gUtils.IsCompanyName;
                                    ' two words become first and last; three become first, middle
                                    ' and last; four or more set no name column.
                                    parseName = fullName.Split(CType(" ", Char))
                                    If parseName.Length = 1 Then
                                        If gUtils.IsCompanyName(parseName(0)) Then
                                            nRow("Company_Name") = parseName(0)
                                        Else
                                            nRow("Last_Name") = parseName(0)
                                        End If
                                    ElseIf parseName.Length = 2 Then
                                        nRow("First_Name") = parseName(0)
                                        nRow("Last_Name") = parseName(1)
                                    ElseIf parseName.Length = 3 Then
                                        nRow("First_Name") = parseName(0)
                                        nRow("Middle_Name") = parseName(1)
                                        nRow("Last_Name") = parseName(2)
                                    End If
                                    parseName = Nothing
                                End If
                                ' Next line has the address
                                lineCnt += 1
                                readVal = lines(lineCnt).Trim
                                phonetic = readVal.Replace(vbLf, "").Trim
                                nRow("Address") = StrConv(phonetic, vbProperCase)
                                ' Next line has city/[county]/st/zip
                                lineCnt += 1
                                readVal = lines(lineCnt).Trim
                                phonetic = readVal.Replace(vbLf, "").Trim
                                ' City, state and zip are taken by position from the space-split
                                ' line, and any further words are ignored: "Springfield, IL 62701"
                                ' gives City_Name "Springfield", State_Name "IL" and Zip_Code
                                ' "62701". A state longer than two characters goes through
                                ' gUtils.StateNameAlternate.
                                Dim addrArray() As String = phonetic.Split(CType(" ", Char))
                                If addrArray.Length >= 3 Then
                                    ' Ignore county...
                                    addrArray(0) = addrArray(0).TrimEnd(CType(",", Char))
                                    addrArray(0) = StrConv(addrArray(0), vbProperCase)
                                    nRow("City_Name") = addrArray(0).TrimEnd(CType(",", Char))
                                    If addrArray(1).Length > 2 Then
                                        addrArray(1) = gUtils.StateNameAlternate(addrArray(1), True)
                                    End If
                                    nRow("State_Name") = addrArray(1)
                                    nRow("Zip_Code") = addrArray(2)
                                End If
                                addrArray = Nothing
                                ' Next line has the country
                                lineCnt += 1
                                readVal = lines(lineCnt).Trim
                                phonetic = readVal.Replace(vbLf, "").Trim
                                ' "united states" in any letter case is stored as "USA"; other
                                ' countries are kept as written.
                                If phonetic.ToLower = "united states" Then
                                    phonetic = "USA"
                                End If
                                nRow("Country") = phonetic
                            Case lineData.ToLower.StartsWith("description")
                                ' Next line has the product description
                                lineCnt += 1
                                readVal = lines(lineCnt).Trim
                                phonetic = readVal.Replace(vbLf, "").Trim
                                ' Product Name = Set up in Sales Settings
                                If phonetic.Contains(" ") Then
                                    ' The product name is the first word of the description line;
                                    ' when the line has no space and the column is still empty,
                                    ' the configured product name is used instead.
                                    nRow("Product_Name") = phonetic.Substring(0, phonetic.IndexOf(" "))
                                End If
                                If nRow("Product_Name").ToString.Length = 0 Then
                                    nRow("Product_Name") = _productName
                                End If
                            ' The amount is everything after the first space: "Subtotal $19.99
                            ' USD" becomes "19.99" once "$" and "USD" are removed, which sets
                            ' Product_Price to 19.99 and Product_Qty to 1. Non-numeric text leaves
                            ' both unset.
                            Case lineData.ToLower.StartsWith("subtotal")
                                ' same line has the number and amount
                                phonetic = lineData.Substring(lineData.IndexOf(" ") + 1)
                                phonetic = phonetic.Replace("$", "")
                                phonetic = phonetic.Replace("USD", "").Trim
                                If IsNumeric(phonetic) Then
                                    nRow("Product_Price") = CDbl(phonetic)
                                    nRow("Product_Qty") = 1
                                End If
                            Case lineData.ToLower.StartsWith("tax")
                                ' same line has the number and amount
                                phonetic = lineData.Substring(lineData.IndexOf(" ") + 1)
                                phonetic = phonetic.Replace("$", "")
                                phonetic = phonetic.Replace("USD", "").Trim
                                If IsNumeric(phonetic) Then nRow("Sales_Tax") = CDbl(phonetic)
                            Case lineData.ToLower.StartsWith("total")
                                ' same line has the number and amount
                                phonetic = lineData.Substring(lineData.IndexOf(" ") + 1)
                                phonetic = phonetic.Replace("$", "")
                                phonetic = phonetic.Replace("USD", "").Trim
                                If IsNumeric(phonetic) Then nRow("Total_Order") = CDbl(phonetic)
                            Case Else
                                ' Nothing doing
                        End Select
                    End If
                Next
            Else
                stgVal = "There was no information in the Email Message text."
                retVal = False
            End If
            ' stgVal is set only for an empty message.
            If stgVal.Length > 0 Then
                gLogs.WriteErrorLog("ReamEmailInvoice Errors: " & stgVal, "", showMsg)
            End If
        Catch ex As Exception
            gLogs.WriteToLog(ex, showMsg)
            retVal = False
        Finally
            lines = Nothing
        End Try

        Return retVal
    End Function

    ''' <summary>
    ''' Sends the license message for every active row with License_Key_Sent "No" and an email
    ''' address, using that row's stored template, version and key. Each message created marks its
    ''' row "Yes" and saves it. Returns True when at least one message was created.
    ''' </summary>
    Private Function SendProductKeys(showMsg As Boolean) As Boolean
        Dim retVal As Boolean = False
        Dim retMsg As String = ""
        Dim goodSendCnt As Integer = 0
        Dim goodSaveCnt As Integer = 0
        Dim retData As DataTable = Nothing
        Dim buyerEmail As String = ""
        Dim productKey As String = ""
        Dim iSubject As String = ""
        Dim emailTemplate As String = ""   ' From Sales Settings  - Sent in ORDER TABLE 
        Dim productVersion As String = ""
        ' Messages are displayed for review unless automatic sending is on; while a debugger is
        ' attached they are always displayed and never sent.
        Dim canDisplay As Boolean = Not _autoSendKeys Or Diagnostics.Debugger.IsAttached
        Dim readFilter As String = ""
        Dim cntVal As Integer = 0
        Dim retMailKey As Integer = 0

        Try
            readFilter = "License_Key_Sent = 'No' AND IsActive = 'Yes'"
            retData = gData.BDFReadData(_connString, _tblName, _fldNames, _fldTypes, False, readFilter)
            If retData IsNot Nothing Then
                If retData.Rows.Count > 0 Then
                    For cntVal = 0 To retData.Rows.Count - 1
                        ' The first row is the last in the list
                        buyerEmail = retData.Rows(cntVal)("Main_Email_Address").ToString
                        If buyerEmail.Length > 0 Then
                            productKey = retData.Rows(cntVal)("License_Key").ToString
                            productVersion = retData.Rows(cntVal)("Product_Version").ToString
                            ' Add the starting value, version, date, end value
                            iSubject = retData.Rows(cntVal)("Product_Name").ToString & " License Key and Support Info (JB25)"
                            emailTemplate = retData.Rows(cntVal)("Email_Template").ToString
                            ' Email_Template is passed as the Outlook item ID of the template
                            ' message; inside SendSelectedMessage the subject built above is
                            ' replaced by the template's own subject.
                            retMailKey = SendSelectedMessage(buyerEmail, productKey, iSubject, productVersion, canDisplay, emailTemplate)
                            If retMailKey > 0 Then
                                goodSendCnt += 1 ' We processed records
                                retData.Rows(cntVal).BeginEdit()
                                retData.Rows(cntVal)("License_Key_Sent") = "Yes"   ' Use ACTUAL Name here, NOT constant
                                retData.Rows(cntVal).EndEdit()
                                retMailKey = gData.BDFSaveDataRow(retData.Rows(cntVal), _connString, _tblName, _fldNames, _fldTypes)
                                If retMailKey > 0 Then
                                    goodSaveCnt += 1 ' We processed records
                                End If
                            End If
                        End If
                    Next
                    ' Equal counts, including zero when no row had an email address, produce the
                    ' success text; otherwise the text reports how many sends were not recorded.
                    If goodSendCnt = goodSaveCnt Then
                        retMsg = FormatNumber(goodSaveCnt, 0) & " Customers have been sent the Product Key and the Sales record updated (License Is Sent = 'Yes')."
                    ElseIf goodSendCnt > goodSaveCnt Then
                        retMsg = FormatNumber(goodSendCnt, 0) & " Customers have been sent the Product Key, but only " &
                                 FormatNumber(goodSaveCnt, 0) & " Sales records were marked 'License Is Sent (=Yes)."
                    End If
                Else
                    retMsg = "No new Sales orders were found."
                End If
            Else
                retMsg = "Unable to read Sales Orders table."
            End If
            If retMsg.Length > 0 And showMsg Then
                dlgMessage.ShowMessage(retMsg, "Send Product Keys Done!", Me.Name)
            End If
            retVal = goodSendCnt > 0
        Catch ex As Exception
            gLogs.WriteToLog(ex, showMsg)
            retVal = False
        Finally
            retData = Nothing
        End Try

        Return retVal
    End Function

    ''' <summary>
    ''' Uses the Outlook Object to Create an Email Message from a Template Message
    ''' </summary>
    ''' <param name="emailAddress">The Email Address to Send the Message To</param>
    ''' <param name="keyCode">The Actual Key to Insert into the Message</param>
    ''' <param name="emailSubject">The Subject Line</param>
    ''' <param name="versionNo">The Version to Insert into the Message</param>
    ''' <param name="displayMessage">If TRUE, the message is displayed onscreen, else it is sent. - Default = True for Testing</param>
    ''' <param name="mailItemID">The Outlook ID of the Template Message</param>
    ''' <returns>The Number of Messages Created</returns>
    Private Function SendSelectedMessage(emailAddress As String, keyCode As String, emailSubject As String, versionNo As String, Optional displayMessage As Boolean = True, Optional mailItemID As String = "") As Integer
        ' With On Error Resume Next a failing COM call does not stop the routine; execution
        ' continues with the next line, and Err.Number is checked right after GetObject.
        On Error Resume Next
        Dim ID As Integer = 0
        Dim alreadyOpen As Boolean = False

        ' GetObject with no path attaches to a running Outlook instance; error 429 means none was
        ' found, so a new instance is created.
        Dim appOutlook As Object = GetObject(, "Outlook.Application")

        ' Is Outlook running?
        If Err.Number = 429 Then
            ' No? Try to start the application
            appOutlook = CreateObject("Outlook.application")
            ' We open the app, so we have to close it
            alreadyOpen = True
        End If
        If appOutlook Is Nothing Then
            ' We can't start Outlook, leave the routine now
            Exit Function
        End If
        Dim myFolder As Object, mySelection As Object
        Dim NewMail As Object
        Dim mailItem As Object = Nothing
        Dim attachedFile As Object
        Dim msgCnt As Integer = 0
        Dim lbVal As String

        ' The template is looked up by its entry ID through the MAPI namespace. When no ID is
        ' given or the lookup fails, the first item selected in the active Outlook explorer is
        ' used instead.
        If mailItemID.Length > 0 Then
            ' use Namespace.GetItemFromID
            Dim myNamespace As Object = Nothing
            myNamespace = appOutlook.GetNamespace("MAPI")
            mailItem = myNamespace.GetItemFromID(mailItemID)
        End If
        If mailItem Is Nothing Then
            If appOutlook.ActiveExplorer Is Nothing = False Then
                myFolder = appOutlook.ActiveExplorer
                mySelection = myFolder.Selection
                If mySelection.Count > 0 Then
                    mailItem = mySelection.Item(1)
                End If
            End If
        End If
        If mailItem IsNot Nothing Then
            lbVal = emailAddress
            If lbVal.Length > 0 Then

                ' Build a MailItem and send to default email address
                NewMail = appOutlook.CreateItem(0)
                NewMail.To = lbVal
                emailSubject = mailItem.Subject
                NewMail.Subject = emailSubject
                NewMail.SendFrom = mailItem.SendFrom
                Dim txtSend As String
                Dim htmlSend As String
                ' Each attachment is saved to a temporary folder and attached from there; a file
                ' already present there under the same name is neither saved again nor attached.
                If mailItem.Attachments.Count > 0 Then
                    ' We have one or more Attachments
                    Dim tmpDir As String = gUtils.CreateTempDirectoryFolder
                    For Each attachedFile In mailItem.Attachments
                        If attachedFile IsNot Nothing Then
                            ' Save each attached file and add it to the new message
                            Dim attachName As String = attachedFile.FileName
                            Dim saveFile As String = tmpDir & Path.GetFileName(attachName)
                            If saveFile.Length > 0 Then
                                If Not File.Exists(saveFile) Then
                                    attachedFile.SaveAsFile(saveFile)
                                    If File.Exists(saveFile) Then
                                        NewMail.attachments.add(saveFile)
                                    End If
                                End If
                            End If
                        End If
                    Next
                End If

                ' Format the Plain text with the Keys and save it in a String
                ' Before creating the inspector
                txtSend = ""
                htmlSend = ""

                appOutlook = mailItem.GetInspector()
                ' Grab current Text
                txtSend = mailItem.Body
                htmlSend = mailItem.htmlbody
                ' A template without an HTML body falls back to the plain text for both body
                ' forms.
                If htmlSend Is Nothing Then htmlSend = txtSend

                ' Find && replace @Version
                If htmlSend.Contains("@VERSION") And htmlSend.Length > 0 Then
                    ' @VERSION and @KEYCODE are replaced in both the HTML and plain bodies,
                    ' matched case-sensitively; an empty key leaves @KEYCODE in place.
                    htmlSend = htmlSend.Replace("@VERSION", versionNo)
                End If
                ' Find && replace @KeyCode
                If htmlSend.Contains("@KEYCODE") Then
                    If keyCode.Length > 0 Then
                        htmlSend = htmlSend.Replace("@KEYCODE", keyCode)
                    End If
                End If
                If txtSend.Contains("@VERSION") And txtSend.Length > 0 Then
                    txtSend = txtSend.Replace("@VERSION", versionNo)
                End If
                ' Find && replace @KeyCode
                If txtSend.Contains("@KEYCODE") Then
                    If keyCode.Length > 0 Then
                        txtSend = txtSend.Replace("@KEYCODE", keyCode)
                    End If
                End If

                NewMail.Body = txtSend
                NewMail.HTMLBody = htmlSend

                ' Counted before Display or Send, so the result is 1 whenever a recipient and a
                ' template item exist, and 0 otherwise.
                msgCnt += 1
                ' Display leaves the message open for the user to send; Send sends it immediately.
                If displayMessage Then
                    NewMail.Display()
                    alreadyOpen = False
                Else
                    NewMail.Send()
                End If
            End If

        End If
        ID = msgCnt

        ' Reset the objects
        mySelection = Nothing
        mailItem = Nothing
        If alreadyOpen = True Then
            appOutlook = Nothing
        End If

        Return ID
    End Function
End Class
