' Manages an address book of contacts on a borderless form: a sorted list box of full names sits
' over an in-memory DataTable loaded from the database table named by gApp.TBL_ADDRESSBK. OpenPage
' must run first; it checks the database and table, then calls InitializeFormData, which reloads
' _dtTbl, fills the list and _navList, and applies the saved row filter. Add, edit, delete, import
' and resave write each row to the database first and then patch _dtTbl, the list box and _navList
' so the three stay in step. FindRecordByName links a list entry back to its table row by
' Full_Name. The filter and the last selected record are kept in preferences between sessions.
Imports System.ComponentModel

Friend Class dlgAddressBk
	Inherits Form

	Private _isLoaded As Boolean = False
	Private _myAppName As String = My.Application.Info.AssemblyName

	Private _dataFilter As String = ""
	Private _dtTbl As DataTable = Nothing
	Private _navList As List(Of String) = Nothing
	Private _connString As String = ""

	Private ReadOnly _tblName As String = gApp.TBL_ADDRESSBK
	''' <summary>
	''' The field, type, format and default lists are pipe-delimited strings read by position, so
	''' entry n of each belongs to the same column; any change must keep all four lists in the same
	''' order and length.
	''' </summary>
	Private ReadOnly _fldNames As String = "KeyID|Contact_Category|Company_Name|First_Name|Middle_Name|Last_Name|Full_Name|Address|" &
		 "City_Name|State_Name|Zip_Code|Country|Full_Address|Website|Main_Email_Address|Cell_Phone|Home_Phone|Work_Phone|" &
		 "Contact_Birthday|Contact_Next_Birthday|Contact_Age|Next_Birthday_Month|Comments|IsActive"
	Private ReadOnly _fldTypes As String = "VARCHAR|VARCHAR|VARCHAR|VARCHAR|VARCHAR|VARCHAR|TEXT|VARCHAR|" &
		 "VARCHAR|VARCHAR|VARCHAR|VARCHAR|TEXT|VARCHAR|VARCHAR|VARCHAR|VARCHAR|VARCHAR|" &
		 "DATETIME|DATETIME|INT|VARCHAR|TEXT|VARCHAR"
	''' <summary>
	''' Formats are blank except for "d" (date) and "n0" (whole number) entries, which are used when
	''' records are turned into report text or labels.
	''' </summary>
	Private ReadOnly _fldFormats As String = "||||||||||||||||||d|d|n0|||"
	''' <summary>
	''' Only Contact_Category ("General") and IsActive ("Yes") have defaults; the import falls back
	''' to a default only when a matching spreadsheet column exists but its cell is empty.
	''' </summary>
	Private ReadOnly _fldDefaults As String = "|General||||||||||||||||||||||Yes"

	''' <summary>
	''' Only these columns are offered in the filter combo box; ApplyFilter and InitializeFormData
	''' convert between each name and its caption.
	''' </summary>
	Private ReadOnly _filterFields As String = "IsActive|Contact_Category|City_Name|State_Name|Country|Next_Birthday_Month"
	Private ReadOnly _keyField As String = "KeyID"
	Private ReadOnly _activeField As String = "IsActive"
	''' <summary>
	''' Full_Name is the text shown in the list box and the key used to find rows, to catch
	''' duplicates on import and to restore the last selection.
	''' </summary>
	Private ReadOnly _navField As String = "Full_Name"
	Private ReadOnly _catField As String = "Contact_Category"
	Private ReadOnly _importFile As String = "ImportContacts.xlsx"
	Private ReadOnly _importSheetName As String = "Contacts"

	Private ReadOnly _defLabelTemplate As String = "[Full_Address]"
	Private ReadOnly _reportHeader As String = "<<<   Address Book    >>>"
	Private ReadOnly _reportSort As String = "Full_Name ASC"

	''' <summary>
	''' One edit dialog is created with the form and reused for every add and edit.
	''' </summary>
	Private _editForm As New dlgAddressBkEdit

	''' <summary>
	''' Drag state for the borderless form: set on a left-button press over btnMove and cleared on
	''' its release.
	''' </summary>
	Private _blnMoving As Boolean = False
	Private _mouseX As Integer
	Private _mouseY As Integer

	''' <summary>
	''' Shows the form only after the database and address-book table have been checked; on any
	''' failure it reports the message and closes the form instead.
	''' </summary>
	Friend Sub OpenPage()
		Dim msg As String = "Unable to create or read the data storage folder; unknown error."
		Dim blnNew As Boolean = False

		Try
			' The form stays hidden while it is validated and filled, so a failed check never
			' shows a half-built window.
			Me.Hide()

			' Verify the database we need is available...
			'
			If gApp.VerifyDefaultDatabase Then
				_connString = gData.CurrentConnectionString

				' At this point, we SHOULD have read/write access. Make sure
				' the tables we need are also... there...
				'
				If gData.BDFValidateTable(_connString, _tblName, _fldNames, _fldTypes, True) Then
					msg = ""
				End If
			End If

			If msg.Length > 0 Then
				dlgMessage.ShowMessage(msg, "Data Error", Me.Name)
				Me.Close()
				Exit Try
			End If

			' Set up the form layout and controls...
			'
			Me.DoubleBuffered = True
			Me.StartPosition = FormStartPosition.Manual

			Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
			' BackColor and TransparencyKey are the same gray (190,190,190), so the bare form
			' background is drawn transparent and only the controls remain visible.
			Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(190, Byte), Integer), CType(CType(190, Byte), Integer), CType(CType(190, Byte), Integer))
			Me.TransparencyKey = System.Drawing.Color.FromArgb(CType(CType(190, Byte), Integer), CType(CType(190, Byte), Integer), CType(CType(190, Byte), Integer))

			Me.ShowInTaskbar = True

			' The saved filter is read before InitializeFormData so the first load already shows
			' the filtered list; ReadSettings runs after it because it needs the list to be
			' filled.
			_dataFilter = gPrefs.ReadSetting(_tblName, "ActiveFilter", False)
			InitializeFormData(True)
			ReadSettings()

			' Locate the form where it was last closed...
			'
			gUtils.LocateMe(Me, False, "", False, False)

			' Set before Show so the combo box wheel handler starts working only once the form is
			' fully loaded.
			_isLoaded = True

			Me.Show()
			Me.BringToFront()

			' With a single monitor, a position saved while a second screen was attached could be
			' off-screen, so the form is moved onto the primary screen.
			If Screen.AllScreens.Count = 1 Then
				If Not gUtils.AmIOnThePrimaryScreen(Me) Then
					Dim rec As New Rectangle
					gUtils.MoveToPrimaryScreen(rec, Me)
				End If
			End If

		Catch ex As Exception
			gLogs.WriteToLog(ex, True, "")
		End Try
	End Sub

	Private Sub picHelp_Click(sender As Object, e As EventArgs) Handles picHelp.Click
		On Error Resume Next
		gApp.ShowHelpTopic(Me.Name)
	End Sub

	Private Sub picMinimize_Click(sender As Object, e As EventArgs) Handles picMinimize.Click
		Me.WindowState = FormWindowState.Minimized
	End Sub

	''' <summary>
	''' A mouse wheel over a closed combo box would step through the filter fields; marking the
	''' event handled stops that, but the wheel still scrolls an open drop-down list.
	''' </summary>
	Private Sub ComboBoxPreventScroll(sender As Object, e As MouseEventArgs) Handles cboFilter.MouseWheel
		On Error Resume Next
		If _isLoaded Then
			Dim cbo As ComboBox = CType(sender, ComboBox)
			If Not cbo.DroppedDown Then
				Dim he As HandledMouseEventArgs = CType(e, HandledMouseEventArgs)
				he.Handled = True
			End If
		End If
	End Sub

	Private Sub btnClose_Click(sender As Object, e As EventArgs) Handles btnClose.Click
		On Error Resume Next
		Me.Close()
	End Sub

	''' <summary>
	''' The last selection and the filter are saved before the list and table are released, because
	''' SaveSettings reads lstRecords and _dataFilter.
	''' </summary>
	Private Sub fMain_Closing(sender As Object, e As CancelEventArgs) Handles Me.Closing
		On Error Resume Next
		SaveSettings()

		_dtTbl = Nothing
		_navList.Clear()
		_navList = Nothing

		_editForm = Nothing

		' Save the form location...
		'
		gUtils.LocateMeSave(Me, "")
	End Sub

	''' <summary>
	''' Rebuilds _dtTbl from the database and refills the list box and _navList, with the list box
	''' showing only rows that pass _dataFilter; reloadFilterFields is True only on first load,
	''' because rebuilding the combo box would wipe the user's current choice.
	''' </summary>
	Private Sub InitializeFormData(ByVal reloadFilterFields As Boolean)
		Dim i As Integer = 0

		Try
			' Clear the list box...
			'
			With lstRecords
				.Items.Clear()
				.Sorted = True
			End With

			' Enable the import feature if Excel is available...
			'
			btnImport.Enabled = gApp.AppExcelActive

			' Clear and reload the combo box...
			'
			If reloadFilterFields Then
				With cboFilter
					.Items.Clear()
					.Sorted = True

					' Add a "null" selector...
					'
					.Items.Add("")

					' Add the FILTERABLE fields...
					'
					Dim arr() As String = _filterFields.Split("|"c)
					' IsActive is shown as "Is Active"; other fields swap underscores for spaces,
					' e.g. Next_Birthday_Month becomes "Next Birthday Month", and ApplyFilter
					' reverses this mapping.
					For i = 0 To arr.GetUpperBound(0)
						Select Case arr(i)
							Case _activeField
								.Items.Add("Is Active")
							Case Else
								.Items.Add(arr(i).Replace("_", " "))
						End Select
					Next
				End With
			End If

			' Load the data (if any)...
			'
			_navList = New List(Of String)
			' _dtTbl always holds every row; filtering runs on a separate view, so reports,
			' exports, category lists and FindRecordByName still see the full table.
			_dtTbl = gData.BDFReadData(_connString, _tblName, _fldNames, _fldTypes, False, "", "")

			If _dtTbl IsNot Nothing Then
				If _dataFilter.Length > 0 Then
					' Show the filtered field in the combo box...
					'
					If cboFilter.Text.Length = 0 Then
						' The combo caption comes from the text before "=" in the saved filter,
						' e.g. "City_Name = 'Boston'" gives "City Name"; this expects the "Field =
						' 'value'" form that ApplyFilter builds.
						Dim fltName As String = _dataFilter.Substring(0, _dataFilter.IndexOf("=")).Trim
						If fltName = _activeField Then
							fltName = "Is Active"
						Else
							fltName = fltName.Replace("_", " ")
						End If
						cboFilter.Text = fltName
					End If

					Dim dv As DataView = _dtTbl.DefaultView
					dv.RowFilter = _dataFilter
					' ToTable returns a separate table, so rows deleted below are removed only
					' from this copy and _dtTbl is left unchanged.
					Dim dtTmp As DataTable = dv.ToTable

					' Populate the listbox in reverse order...
					'
					With dtTmp
						' The loop runs from the last row to the first so a Delete that removes a
						' row does not shift the rows still to be visited; display order comes
						' from the sorted list box, but _navList keeps this reverse table order.
						For i = .Rows.Count - 1 To 0 Step -1
							Dim tmp As String = .Rows(i).Item(_navField).ToString
							If tmp.Length > 0 Then
								lstRecords.Items.Add(tmp)
								_navList.Add(tmp)
							Else
								' A row with neither a Full_Name nor a KeyID is treated as empty
								' and deleted; a row with a key but no name is kept in the table
								' but not listed.
								If .Rows(i).Item(_keyField).ToString.Length = 0 Then
									.Rows(i).Delete()
								End If
							End If
						Next
					End With

					dtTmp = Nothing
				Else
					' Populate the listbox in reverse order...
					'
					With _dtTbl
						For i = .Rows.Count - 1 To 0 Step -1
							Dim tmp As String = .Rows(i).Item(_navField).ToString
							If tmp.Length > 0 Then
								lstRecords.Items.Add(tmp)
								_navList.Add(tmp)
							Else
								If .Rows(i).Item(_keyField).ToString.Length = 0 Then
									.Rows(i).Delete()
								End If
							End If
						Next
					End With
				End If
			Else
				' A null read gets an empty table with the same columns, so later code can add
				' rows without checking for Nothing.
				_dtTbl = gData.CreateEmptyTable(_fldNames, _fldTypes, _tblName, False)
			End If

			If _dataFilter.Length > 0 Then
				' The label shows the raw filter expression with underscores turned into spaces,
				' e.g. "City Name = 'Boston'".
				lblFilter.Text = _dataFilter.Replace("_", " ")
			Else
				lblFilter.Text = "No Filter Applied"
			End If
			lblCount.Text = "Count = " & FormatNumber(lstRecords.Items.Count, 0)
		Catch ex As Exception
			gLogs.WriteToLog(ex, True, "")
		End Try
	End Sub

	''' <summary>
	''' Restores the last viewed record only if its name is in the current, possibly filtered, list;
	''' otherwise nothing is selected.
	''' </summary>
	Private Sub ReadSettings()
		Dim settingName As String = ""

		Try
			' Get the last record the user worked with and see if we can
			' set the listbox on this record...
			'
			With lstRecords
				settingName = gPrefs.ReadSetting(_tblName, "LastRecord", False)
				If settingName.Length > 0 Then
					If .Items.Contains(settingName) Then
						.SelectedItem = settingName
						.TopIndex = .SelectedIndex
					End If
				End If
			End With
		Catch ex As Exception
			gLogs.WriteToLog(ex, True, "")
		End Try
	End Sub

	''' <summary>
	''' Saves the selected name only when something is selected, so the last saved record is kept
	''' when nothing is selected; the filter is always written, and an empty string records "no
	''' filter".
	''' </summary>
	Private Sub SaveSettings()
		Dim selectedRecord As String = ""

		Try
			' Save the LAST viewed record...
			'
			With lstRecords
				If .SelectedIndex > -1 Then
					selectedRecord = .SelectedItem.ToString()
					gPrefs.SaveSetting(_tblName, "LastRecord", selectedRecord, False)
				End If
			End With

			' Save the filter...
			'
			gPrefs.SaveSetting(_tblName, "ActiveFilter", _dataFilter, False)
		Catch ex As Exception
			gLogs.WriteToLog(ex, True, "")
		End Try
	End Sub

	''' <summary>
	''' Copies the same text the report prints, built by CurrentInformation, and shows a message
	''' only when there was text to copy.
	''' </summary>
	Private Sub btnCopy_Click(sender As Object, e As EventArgs) Handles btnCopy.Click
		Dim str As String = ""

		Try
			str = CurrentInformation()

			If str.Length > 0 Then
				My.Computer.Clipboard.SetText(str)

				Beep()
				dlgMessage.ShowMessage("All data is on the Windows Clipboard.", "Data Copied!", Me.Name)
			End If
		Catch ex As Exception
			gLogs.WriteToLog(ex, True, "")
		End Try
	End Sub

	Private Sub btnPrint_Click(sender As Object, e As EventArgs) Handles btnPrint.Click
		mnuPrint.Show(btnPrint, btnPrint.Width, 0)
	End Sub

	Private Sub miReport_Click(sender As Object, e As EventArgs) Handles miReport.Click
		Me.PrintReport()
	End Sub

	Private Sub miLabels_Click(sender As Object, e As EventArgs) Handles miLabels.Click
		Me.PrintLabels()
	End Sub

	''' <summary>
	''' Prints labels for the selected record, or for the first list entry if nothing is selected;
	''' the data passed is a copy of the full table narrowed by the current filter, so printing
	''' cannot change _dtTbl.
	''' </summary>
	Private Sub PrintLabels()
		Dim dRow As DataRow = Nothing
		Dim pos As Integer = 0
		Dim rec As String = ""

		Try
			With lstRecords
				If .Items.Count > 0 Then
					If .SelectedIndex > -1 Then
						rec = .SelectedItem.ToString
					Else
						rec = .Items(0).ToString
					End If

					If rec.Length > 0 Then
						' The row comes from the unfiltered table by name, so with duplicate names
						' the first matching row is the one used.
						pos = FindRecordByName(rec)
						If pos > -1 Then
							dRow = _dtTbl.Rows(pos)
						End If
					End If

					If dRow IsNot Nothing Then
						Dim dtTmp As DataTable = _dtTbl.Copy

						If _dataFilter.Length > 0 Then
							Dim dv As DataView = dtTmp.DefaultView
							dv.RowFilter = _dataFilter
							dtTmp = dv.ToTable
						End If

						gPrintLabels.PrintLabelsFromForm(dtTmp, dRow, lstRecords.Font, _fldNames, _fldTypes, _fldFormats, _tblName, _defLabelTemplate)
						dtTmp = Nothing
					End If
				Else
					dlgMessage.ShowMessage("There are NO records to print.", "No Items in List", Me.Name)
					Exit Try
				End If
			End With
		Catch ex As Exception
			gLogs.WriteToLog(ex, True, "")
		Finally
			dRow = Nothing
		End Try
	End Sub

	Private Sub PrintReport()
		Dim str As String = ""
		Dim footer As String = ""

		Try
			str = CurrentInformation()

			If str.Length > 0 Then
				' A monospaced font keeps the columns of the text report aligned.
				Using printFont As New Font("Courier New", 9, FontStyle.Regular)
					gPrintText.PrintText(str, printFont, False, "", footer, 0, 0)
				End Using
			End If
		Catch ex As Exception
			gLogs.WriteToLog(ex, True, "")
		End Try
	End Sub

	''' <summary>
	''' Builds the text report from every row in _dtTbl, not just the filtered ones, sorted by
	''' Full_Name, and returns an empty string when there is no table, no text, or an exception
	''' occurs.
	''' </summary>
	Private Function CurrentInformation() As String
		Dim msg As String = ""
		Dim str As String = ""
		Dim boarder As String = ""
		Dim heading As String = _reportHeader

		Try
			If _dtTbl IsNot Nothing Then
				str = gUtils.ConvertDataToText(_dtTbl, _fldNames, _fldTypes, _fldFormats, 9, 0, "", True, 0, True, _reportSort)

				If str.Length > 0 Then
					' The border is a row of dashes as long as the heading; for "<<<   Address
					' Book    >>>" that is 25 dashes above and below it.
					boarder = StrDup(heading.Length, "-")
					str = boarder & vbCrLf & heading & vbCrLf & boarder & vbCrLf & vbCrLf & str & vbCrLf
				End If
			End If

			msg = str

		Catch ex As Exception
			gLogs.WriteToLog(ex, True, "")
		End Try

		Return msg
	End Function

	Private Sub btnExport_Click(sender As Object, e As EventArgs) Handles btnExport.Click
		If dlgQuestion.ShowQuestion("This utility will export all records to a separate file. Do you want to continue?", "Start Export?", Me.Name) Then
			ExportThisData()
		End If
	End Sub
	Private Sub ExportThisData()
		Dim path As String = ""
		Dim ret As Integer = 0
		Dim msg As String = ""

		Try
			If _dtTbl IsNot Nothing Then
				' path starts empty and is used in the message after the call, so the message
				' shows the path as it stands once ExportData returns, next to the record count it
				' returned.
				ret = gExcel.ExportData(_dtTbl, path, False, True, False, Me.Name)
				msg = FormatNumber(ret, 0) & " Record(s) exported to " & path & "."
			Else
				msg = "There is currently no data to export."
			End If

			dlgMessage.ShowMessage(msg, "Export Data", Me.Name)
		Catch ex As Exception
			gLogs.WriteToLog(ex, True, "")
		End Try
	End Sub

	Private Sub btnImport_Click(sender As Object, e As EventArgs) Handles btnImport.Click
		mnuImport.Show(btnImport, btnImport.Width, 0)
	End Sub

	Private Sub miImport_Click(sender As Object, e As EventArgs) Handles miImport.Click
		If dlgQuestion.ShowQuestion("This utility will import records from an Excel spreadsheet. Do you want to continue?", "Start Import?", Me.Name) Then
			ImportThisData()
		End If
	End Sub

	Private Sub miDownload_Click(sender As Object, e As EventArgs) Handles miDownload.Click
		If dlgQuestion.ShowQuestion("This utility will download the Excel Import template and save it on your Desktop.  Do you want to continue?", "Start Download?", Me.Name) Then
			DownloadExcelTemplate()
		End If
	End Sub
	Private Sub DownloadExcelTemplate()
		Dim url As String = "https://downloads.example/wp-content/uploads/Installer/" & _importFile
		' The template is saved under the import file name in the desktop folder and opened once
		' the download succeeds.
		Dim target As String = gUtils.MyDesktopFolder & _importFile

		Try
			If gUtils.DownloadFileFromWeb(url, target) Then
				gUtils.LaunchFile(target, 0, 0)
			Else
				dlgMessage.ShowMessage("Unable to find the Excel template online.  Please visit our website at https://downloads.example and click the download link in the " & _tblName.Replace("_", " ") & " section.", "File Not Found", Me.Name)
			End If
		Catch ex As Exception
			gLogs.WriteToLog(ex, True, "")
		End Try
	End Sub

	''' <summary>
	''' Imports rows from the "Contacts" sheet of a workbook the user picks; each sheet row becomes
	''' a new record with a fresh KeyID and IsActive "Yes", and is saved only if it passes
	''' validation and its Full_Name is not already in the list box or _navList.
	''' </summary>
	Private Sub ImportThisData()
		Dim path As String = ""
		Dim folder As String = gPrefs.ReadSetting(_tblName, "ImportWorkbook", False)
		Dim spreadsheet As DataTable = Nothing
		Dim loadedData As DataTable = Nothing
		Dim msg As String = ""
		Dim fldNames() As String = Nothing
		Dim fldTypes() As String = Nothing
		Dim fldCaptions() As String = Nothing
		Dim fldDefaults() As String = Nothing
		Dim totRecs As Integer = 0
		Dim row As Integer = 0
		Dim col As Integer = 0
		Dim i As Integer = 0

		Try
			' Allow the user to select the workbook to import...
			'
			path = gUtils.ShowOpenDialog("Choose Excel Workbook", "*.xlsx", folder, False)

			If path.Length > 0 Then
				' The chosen path is saved right away so the next open dialog starts from it, even
				' if the import then finds no usable data.
				gPrefs.SaveSetting(_tblName, "ImportWorkbook", path, False)

				' Make sure the target file is an Excel workbook...
				'
				spreadsheet = gExcel.ReadSpreadsheet(path, _importSheetName, 0, False)
				If spreadsheet IsNot Nothing Then
					If spreadsheet.Rows.Count > 0 Then
						' Get the spreadsheet column names...
						'
						ReDim fldCaptions(spreadsheet.Columns.Count - 1)
						For col = 0 To spreadsheet.Columns.Count - 1
							fldCaptions(col) = spreadsheet.Columns(col).ColumnName
						Next

						' Get the database field info...
						'
						fldNames = _fldNames.Split("|"c)
						fldTypes = _fldTypes.Split("|"c)
						fldDefaults = _fldDefaults.Split("|"c)

						' Create a table for the data we will import...
						'
						loadedData = gData.CreateEmptyTable(_fldNames, _fldTypes, _tblName, False)

						' Run through the spreadsheet and import the data...
						'
						For row = 0 To spreadsheet.Rows.Count - 1
							gUtils.ShowProgressBar("Record " & (row + 1).ToString & "...")

							' Rows are only built with loadedData.NewRow so they carry the table's
							' columns; each one is saved directly to the database, and the form
							' reloads from there afterward.
							Dim dRow As DataRow = loadedData.NewRow
							Dim errMsg As String

							' Run through and validate each field in the database table...
							'
							For col = 0 To fldNames.GetUpperBound(0)
								Select Case fldNames(col)
									Case _keyField
										' Every imported row gets a new unique key and is marked
										' active, whatever the spreadsheet holds in those columns.
										dRow(fldNames(col)) = gUtils.CreateUniqueID
									Case _activeField
										dRow(fldNames(col)) = "Yes"
									Case Else
										Dim ff As String = ""
										Dim dv As String = ""
										For i = 0 To fldCaptions.GetUpperBound(0)
											' Column headings match without regard to case, as
											' written, with underscores as spaces, or with
											' underscores removed; e.g. "First Name", "FirstName"
											' and "first_name" all map to First_Name, and the
											' first matching heading is used.
											If fldCaptions(i).ToLower = fldNames(col).ToLower _
													Or fldCaptions(i).ToLower = fldNames(col).ToLower.Replace("_", " ") _
													Or fldCaptions(i).ToLower = fldNames(col).ToLower.Replace("_", "") Then
												If spreadsheet.Rows(row).Item(fldCaptions(i)) IsNot Nothing Then
													If Not (spreadsheet.Rows(row).Item(fldCaptions(i)) Is DBNull.Value) Then
														ff = spreadsheet.Rows(row).Item(fldCaptions(i))
													End If
												End If
												dv = fldDefaults(col)
												Exit For
											End If
										Next
										' The default is used only when a matching column was
										' found (dv is set only then) and its cell was blank or
										' null; e.g. an empty Contact_Category cell becomes
										' "General".
										If ff.Length = 0 And dv.Length > 0 Then ff = dv

										' Now fix up the value if possible...
										'
										Select Case fldTypes(col)
											Case gData.FLDTYPE_DATE
												' A value that is not a date is stored as DBNull
												' rather than rejecting the row.
												If Not IsDate(ff) Then
													dRow(fldNames(col)) = DBNull.Value
												Else
													dRow(fldNames(col)) = CDate(ff)
												End If
											Case gData.FLDTYPE_INT
												' A non-numeric value such as "abc" or an empty cell
												' is stored as 0.
												If Not IsNumeric(ff) Then ff = "0"
												dRow(fldNames(col)) = CInt(ff)
											Case gData.FLDTYPE_BIGINT
												If Not IsNumeric(ff) Then ff = "0"
												dRow(fldNames(col)) = CLng(ff)
											Case gData.FLDTYPE_NUMERIC
												If Not IsNumeric(ff) Then ff = "0"
												dRow(fldNames(col)) = CDbl(ff)
											Case gData.FLDTYPE_VARCHAR
												' VARCHAR values are cut to their first 254
												' characters before saving.
												If ff.Length > 254 Then ff = ff.Substring(0, 254)
												dRow(fldNames(col)) = ff
											Case Else
												dRow(fldNames(col)) = ff
										End Select
								End Select
							Next

							' At this point, we should have everything we need to validate and save the record...
							'
							errMsg = gApp.ValidateInput(dRow, True, _tblName)

							If errMsg.Length = 0 Then
								Dim allowAdd As Boolean = True
								Dim recKey As String = dRow.Item(_navField).ToString

								' Duplicates are judged by Full_Name alone, which also catches
								' repeated names within the same workbook, because every saved
								' name is added to the list box.
								If lstRecords.Items.Contains(recKey) Then
									allowAdd = False
								Else
									' Check the NAV list...we may have already read the
									' data into the list...
									'
									If _navList IsNot Nothing Then
										If _navList.Contains(recKey) Then allowAdd = False
									End If
								End If

								If allowAdd Then
									Dim ret As Integer = gData.BDFSaveDataRow(dRow, _connString, _tblName, _fldNames, _fldTypes)
									' Only a positive return from the save counts as imported and
									' adds the name to the list box.
									If ret > 0 Then
										totRecs += 1

										lstRecords.Items.Add(recKey)
									End If
								End If
							End If
						Next

						gUtils.ShowProgressBar("")
						msg = FormatNumber(totRecs, 0) & " records have been imported."
					Else
						msg = "No Data imported; there are no data rows in this workbook."
					End If
				End If
			End If

			If msg.Length > 0 Then
				dlgMessage.ShowMessage(msg, "Import Finished", Me.Name)
			End If

			If totRecs > 0 Then
				' A reload after any successful save brings _dtTbl and _navList back in line with
				' the database and applies the current filter.
				InitializeFormData(False)
			End If
		Catch ex As Exception
			gLogs.WriteToLog(ex, True, "")
		Finally
			' The progress bar is called with an empty string in Finally as well, so this also
			' runs after an exception.
			gUtils.ShowProgressBar("")
			spreadsheet = Nothing
			loadedData = Nothing
			fldNames = Nothing
			fldTypes = Nothing
			fldCaptions = Nothing
			fldDefaults = Nothing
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
	''' Double-clicking passes all three flags False, which takes the same path as Edit.
	''' </summary>
	Private Sub lstRecords_DoubleClick(sender As Object, e As EventArgs) Handles lstRecords.DoubleClick
		AddEditRow(False, False, False)
	End Sub

	''' <summary>
	''' Handles add, edit and delete for the list box entry; exactly one flag is expected to be True
	''' for add or delete, and all False means edit. New and edited rows go through the edit dialog
	''' and are saved before _dtTbl, the list box and _navList are updated.
	''' </summary>
	Private Sub AddEditRow(ByVal isNewRecord As Boolean, ByVal isEditing As Boolean, ByVal isDeleting As Boolean)
		Dim currentRecord As String = ""
		Dim pos As Integer = -1
		Dim dRow As DataRow = Nothing

		Try
			If _dtTbl IsNot Nothing Then
				If isNewRecord Then
					' Create a blank row and set a few required values...
					'
					dRow = _dtTbl.NewRow()
					' A new row gets its unique key and active flag here; the category last used
					' on save is filled in as the default.
					dRow.Item(_keyField) = gUtils.CreateUniqueID
					dRow.Item(_activeField) = "Yes"

					If _catField.Length > 0 Then
						Dim catValue As String = gPrefs.ReadSetting(_tblName, "SelectedCategory", False)
						If catValue.Length > 0 Then
							dRow.Item(_catField) = catValue
						End If
					End If
				Else
					With lstRecords
						If .SelectedIndex > -1 Then
							currentRecord = .SelectedItem.ToString
							' pos must point at the row in _dtTbl, because both the delete and the
							' edit write-back index _dtTbl.Rows(pos).
							pos = FindRecordByName(currentRecord)
							If pos > -1 Then
								dRow = _dtTbl.Rows(pos)
							End If
						End If
					End With
				End If

				If dRow IsNot Nothing Then
					If isDeleting Then
						Dim key As String = _dtTbl.Rows(pos).Item(_keyField).ToString
						If key.Length > 0 Then
							If dlgQuestion.ShowQuestion("Are you sure you want to delete this record?", "Delete?", Me.Name) Then
								' The database delete happens first; the list entry, table row and
								' _navList entry are removed only if it reports at least one row
								' affected.
								Dim ret As Integer = gData.BDFDeleteByQueryOrKey(_connString, _tblName, "", key, False)
								If ret > 0 Then
									lstRecords.Items.Remove(currentRecord)
									_dtTbl.Rows(pos).Delete()
									If _navList.Contains(currentRecord) Then
										_navList.Remove(currentRecord)
									End If
								End If
							End If
						End If

					Else
						Dim recordOld As String = dRow.Item(_navField).ToString
						Dim contactCats As List(Of String) = New List(Of String)

						If _catField.Length > 0 Then
							' Get just the category names into a collection...
							'
							For Each rw As DataRow In _dtTbl.Rows
								Dim tmp As String = rw.Item(_catField).ToString
								If tmp.Length > 0 Then
									If Not contactCats.Contains(tmp) Then contactCats.Add(tmp)
								End If
							Next
						End If

						' For an edit, dRow is the live row from _dtTbl, so changes made in the
						' dialog are already in the table; a new row is added to _dtTbl only after
						' the dialog accepts it and the save returns 0 or more.
						If _editForm.AddEditRecord(dRow, _navList, contactCats) Then
							Dim ret As Integer = gData.BDFSaveDataRow(dRow, _connString, _tblName, _fldNames, _fldTypes)
							If ret > -1 Then
								currentRecord = dRow.Item(_navField).ToString

								If isNewRecord Then
									_dtTbl.Rows.Add(dRow)
									lstRecords.Items.Add(currentRecord)

									_navList.Add(currentRecord)
								Else
									' Copy the data values from the edited row to the updated row in the table...
									'
									Dim fldNames() As String = _fldNames.Split("|"c)
									Dim col As Integer = 0

									' Field values are written back inside BeginEdit/EndEdit so
									' the row is updated as a single change.
									_dtTbl.Rows(pos).BeginEdit()
									For col = 0 To fldNames.GetUpperBound(0)
										_dtTbl.Rows(pos).Item(fldNames(col)) = dRow.Item(fldNames(col))
									Next
									If isNewRecord Then
										_dtTbl.Rows(pos).Item(_activeField) = "Yes"
									End If
									_dtTbl.Rows(pos).EndEdit()

									fldNames = Nothing

									' Update the NAV and listbox lists...
									'
									If recordOld <> currentRecord Then
										For col = 0 To _navList.Count - 1
											If _navList(col) = recordOld Then
												_navList(col) = currentRecord
												Exit For
											End If
										Next
										With lstRecords
											For col = 0 To .Items.Count - 1
												If .Items(col).ToString = recordOld Then
													.Items(col) = currentRecord
													Exit For
												End If
											Next
										End With
									End If
								End If

								' Turning Sorted off and on again forces the list box to re-sort,
								' moving an added or renamed entry into alphabetical order before
								' it is selected.
								lstRecords.Sorted = False
								lstRecords.Sorted = True

								lstRecords.SelectedItem = currentRecord
								gUtils.ListboxEnsureVisible(lstRecords, lstRecords.SelectedIndex)

								' The category of the record just saved becomes the default for
								' the next new record.
								gPrefs.SaveSetting(_tblName, "SelectedCategory", dRow.Item(_catField).ToString, False)
							End If
						End If

						contactCats = Nothing
					End If
				End If
			End If
		Catch ex As Exception
			gLogs.WriteToLog(ex, True, "")
		End Try
	End Sub

	''' <summary>
	''' Returns the index in _dtTbl of the first row whose Full_Name equals linkName exactly
	''' (case-sensitive), or -1 when there is none, there is no table, or an exception occurs.
	''' </summary>
	Private Function FindRecordByName(ByVal linkName As String) As Integer
		Dim pos As Integer = -1
		Dim i As Integer = 0

		Try
			If _dtTbl IsNot Nothing Then
				For i = 0 To _dtTbl.Rows.Count - 1
					If _dtTbl.Rows(i).Item(_navField).ToString = linkName Then
						pos = i
						Exit For
					End If
				Next
			End If
		Catch ex As Exception
			gLogs.WriteToLog(ex, True, "")
			pos = -1
		End Try

		Return pos
	End Function

	Private Sub cboFilter_DropDownClosed(sender As Object, e As EventArgs) Handles cboFilter.DropDownClosed
		ApplyFilter()
	End Sub

	''' <summary>
	''' Turns the combo box choice into a DataView RowFilter of the form "Field = 'value'", saves
	''' the last value used for each field, and reloads the list; an empty combo clears the filter.
	''' </summary>
	Private Sub ApplyFilter()
		Dim flt As String = cboFilter.Text
		Dim hdr As String = ""
		Dim msg As String = ""
		Dim setting As String = ""
		Dim value As String = ""

		Try
			If flt.Length > 0 Then
				hdr = "Filter Records by " & flt

				If flt = "Is Active" Then
					flt = _activeField
				Else
					' Captions are turned back into field names, e.g. "Next Birthday Month"
					' becomes Next_Birthday_Month.
					flt = flt.Replace(" ", "_")
				End If

				Select Case flt
					Case _activeField
						msg = "Enter Yes or No"
						setting = gPrefs.ReadSetting(_tblName, "FilterIsActive", False)
						If setting.Length = 0 Then setting = "Yes"
						value = dlgInput.ShowInputBox(msg, hdr, Me.Name, setting, "")
						' Any casing of yes or no in this list is stored in proper case, giving
						' "IsActive = 'Yes'" or "IsActive = 'No'"; an empty answer leaves without
						' reloading, and any other answer keeps the old filter but still reloads.
						Select Case value
							Case "Yes", "No", "YES", "NO", "yes", "no"
								setting = StrConv(value, VbStrConv.ProperCase)
								gPrefs.SaveSetting(_tblName, "FilterIsActive", setting, False)
								_dataFilter = "IsActive = '" & setting & "'"
							Case ""
								Exit Try
						End Select
					Case Else
						If flt.Length > 0 Then
							msg = "Select a value from the list:"

							' Build a list of available items for this field...
							'
							Dim fltField As String = flt.Replace(" ", "_")
							Dim items As New List(Of String)
							For Each dr As DataRow In _dtTbl.Rows
								Dim val As String = dr.Item(fltField).ToString
								If val.Length > 0 Then
									If Not items.Contains(val) Then items.Add(val)
								End If
							Next

							' The value last chosen for this field is read from a key such as
							' "FilterCity_Name" and shown as the initial selection.
							setting = gPrefs.ReadSetting(_tblName, "Filter" & flt.Replace(" ", ""), False)
							items.Sort()
							' The code reads the chosen value from setting once the list closes;
							' an empty choice exits without reloading.
							If dlgList.ShowList(setting, items, Me.Name, msg) Then
								If setting.Length > 0 Then
									gPrefs.SaveSetting(_tblName, "Filter" & flt.Replace(" ", ""), setting, False)
									' Single quotes are doubled so values like O'Brien form a
									' valid RowFilter literal: City_Name = 'O''Brien'.
									_dataFilter = fltField & " = '" & setting.Replace("'", "''") & "'"
								Else
									Exit Try
								End If
							End If
						End If
				End Select
			Else
				_dataFilter = ""
			End If

			InitializeFormData(False)
		Catch ex As Exception
			gLogs.WriteToLog(ex, True, "")
		End Try
	End Sub

	''' <summary>
	''' The form has no border, so dragging btnMove is the only way to move it; these handlers pass
	''' the events to the shared Form* methods.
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
	''' The form moves by how far the pointer has traveled from the press point: pressed at (10,5)
	''' and now at (15,8), it shifts by (5,3); since the form moves under the pointer, the offset
	''' resets on each move.
	''' </summary>
	Friend Sub FormMouseMove(sender As Object, e As MouseEventArgs)
		On Error Resume Next
		If _blnMoving = True Then
			Dim pnt As New Point
			pnt.X = Me.Location.X + (e.X - _mouseX)
			pnt.Y = Me.Location.Y + (e.Y - _mouseY)
			Me.Location = pnt
		End If
	End Sub

	Private Sub btnRefresh_Click(sender As Object, e As EventArgs) Handles btnRefresh.Click
		If dlgQuestion.ShowQuestion("This utility will refresh all calculated fields (Full Address, etc.)... Do you want to run it?", "Resave Contacts?", Me.Name) Then
			ResaveContacts()
		End If
	End Sub

	''' <summary>
	''' Validates and saves every row of _dtTbl in turn so values derived from other fields are
	''' rebuilt; rows that fail validation are skipped, and the form reloads only if at least one
	''' save returned a positive count.
	''' </summary>
	Private Sub ResaveContacts()
		Dim i As Integer = 0
		Dim totSaved As Integer = 0

		Try
			If _dtTbl IsNot Nothing Then
				For i = 0 To _dtTbl.Rows.Count - 1
					gUtils.ShowProgressBar("Updating " & (i + 1).ToString & "...")

					Dim msg As String = gApp.ValidateInput(_dtTbl.Rows(i), True, _tblName)

					If msg.Length = 0 Then
						Dim ret As Integer = gData.BDFSaveDataRow(_dtTbl.Rows(i), _connString, _tblName, _fldNames, _fldTypes)
						If ret > 0 Then totSaved += 1
					End If
				Next
				gUtils.ShowProgressBar("")

				If totSaved > 0 Then
					Beep()
					InitializeFormData(False)
				End If
			End If
		Catch ex As Exception
			gLogs.WriteToLog(ex, True, "")
		Finally
			' Called with an empty string in Finally as well, so this runs even if a row throws
			' partway through.
			gUtils.ShowProgressBar("")
		End Try
	End Sub
End Class
