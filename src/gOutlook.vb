' Drives a running or newly started Outlook instance through late-bound COM calls. It turns mail
' items into DataTable rows, searches folder trees, moves, opens and sends messages, and makes
' sure a named folder exists. Every reading path shares one row builder, AddMailItemRowData, which
' fills the columns named in OutlookTblFields and can pass body text through CleanupBodyText.
' Folder choice flows from ReadFolderNames, whose padded list entries SelectFolderName parses into
' a "store : path" string that SearchOutlook splits at the colon; MoveItemsToFolder splits a
' "store : folder" string the same way. No Outlook object is kept in a field: each public method
' fetches the application itself, and the only shared state is the constant strings.
Imports Microsoft.Office.Interop
Imports System.IO

''' <summary>
''' Code for dealing with Outlook - reading messages into tables, moving items, sending email messages, etc.
''' </summary>
Friend NotInheritable Class gOutlook

#Region " Properties/Variables"
	''' <summary>
	''' Lower-case names of folders left out of the folder picker, each wrapped in pipes so that a
	''' lookup of "|name|" matches whole names only. For example, "Notes" becomes "|notes|", which
	''' is found, while "Notes Archive" becomes "|notes archive|", which is not. A skipped folder
	''' also hides its subfolders, because ReadFolderNames only descends into folders it lists.
	''' </summary>
	Private Shared _skipFolders As String = _
			"|calendar|tasks|yammer root|files|externalcontacts|contacts|sync issues|rss feeds|" & _
			"quick step settings|conversation action settings|conversation history|" & _
			"journal|notes|[gmail]|sync issues (this computer only)|search folders|" & _
			"local failures (this computer only)|social activity notifications|"

	''' <summary>
	''' Column names of the table every reading method builds. The ten entries line up by position
	''' with the ten entries of OutlookTblTypes, so adding or moving a column means editing both
	''' strings the same way. AddMailItemRowData writes each column by name, and
	''' SearchFolderForItems reads some of them back for text matching.
	''' </summary>
	Friend Shared OutlookTblFields As String = _
			"KeyID|Outlook_KeyID|Full_Date|Sender_Name|" & _
			"Sender_Email_Address|Subject_Text|Importance_Tag|Received_Date|" & _
			"Email_Message|Attach_Count"

	''' <summary>
	''' Column types matching OutlookTblFields position by position: Full_Date and Received_Date
	''' take the third and eighth slots as DATETIME, Email_Message the ninth as TEXT, and
	''' Attach_Count the last as INT.
	''' </summary>
	Friend Shared OutlookTblTypes As String = _
			"VARCHAR|VARCHAR|DATETIME|VARCHAR|" & _
			"VARCHAR|VARCHAR|VARCHAR|DATETIME|" & _
			"TEXT|INT"

	''' <summary>
	''' Prefix that ReadFolderNames puts on every folder entry below a store. SelectFolderName tests
	''' entries with StartsWith on it to tell folder entries from store entries, so both must keep
	''' using this one value.
	''' </summary>
	Private Shared _folderIndent As String = "     --- "

#End Region

#Region " CreateDataTableFromOutlook"
	''' <summary>
	''' Creates a datatable of all selected email items in Outlook
	''' </summary>
	''' <param name="includeEmailChain">Indicates if we should get the whole email chain
	''' in the message or just the selected (most recent) email</param>
	''' <param name="includeParagraphSpacing">Indicates if we should include a LOT of whitespace
	''' in the email message, which is required for readability of some lengthy email messages</param>
	''' <returns>DataTable</returns>
	Friend Shared Function CreateDataTableFromOutlook( _
			Optional ByVal includeEmailChain As Boolean = False, _
			Optional ByVal includeParagraphSpacing As Boolean = True, _
			Optional ByVal saveAttachmentsToTempFolder As Boolean = False, _
			Optional ByVal showMessages As Boolean = True) As DataTable

		Dim dt As DataTable = Nothing
		Dim u As String = ""
		Dim format As String = System.Environment.NewLine
		Dim tagValue As String = ""
		Dim flds As String = OutlookTblFields
		Dim types As String = OutlookTblTypes

		Dim x As Integer = 0
		Dim createdLocally As Boolean = False

		' Attaches to an Outlook instance that is already running, and a Nothing result ends the
		' call with no table. When error 429 is recorded, a new instance is created and marked as
		' local so its reference is dropped in Finally.
		Dim ApplObj As Object = GetObject(, "Outlook.Application")
		If ApplObj Is Nothing Then Return Nothing
		If Err.Number = 429 Then
			ApplObj = CreateObject("Outlook.application")
			createdLocally = True
		End If

		Dim mItem As Object = Nothing
		Dim NewItem As Object = Nothing
		Dim mExplorer As Object = Nothing
		Dim mSel As Object = Nothing
		Dim mFolderName As String = ""

		Try
			gUtils.ShowProgressBar("Please wait... reading selected Outlook messages...")
			' The empty table is built before any item is read. A selection with no mail items, or
			' no active explorer, therefore still returns a table with all columns and no rows.
			dt = gData.CreateEmptyTable(flds, types, "Outlook_Messages", False)

			tagValue = ServerCurrentUser(ApplObj)

			'***** READ LATE-MODEL OUTLOOK SELECTION
			If ApplObj.ActiveExplorer IsNot Nothing Then
				mExplorer = ApplObj.ActiveExplorer
				If mExplorer.Selection IsNot Nothing Then
					mSel = mExplorer.Selection
					If mSel.Count > 0 Then
						Dim z As String = mSel.Count.ToString
						' Outlook collections are indexed from 1, so the loop runs from 1 through
						' Count. Items whose class is not mail are skipped and become no rows. The
						' progress text numbers each message against the size of the whole
						' selection.
						For x = 1 To mSel.Count
							If mSel(x).Class = Outlook.OlObjectClass.olMail Then
								gUtils.ShowProgressBar("Reading Message " & x.ToString & " of " & z & "...")
								mItem = mSel.Item(x)
								' The parent folder's name goes into the MESSAGE FOLDER line of
								' the header that AddMailItemRowData builds.
								mFolderName = mItem.Parent.Name.ToString
								Dim newRow As DataRow = dt.NewRow()
								' A row is added only when the builder reports success. An item
								' whose properties fail to read is logged there and left out,
								' rather than producing a half-filled row.
								If AddMailItemRowData(mItem, newRow, tagValue, _
										True, includeEmailChain, _
										includeParagraphSpacing, mFolderName, saveAttachmentsToTempFolder) Then
									dt.Rows.Add(newRow)
								End If
							End If
						Next
					Else
						If showMessages Then dlgMessage.ShowMessage( _
								"Please select as least ONE message in an Outlook view.", _
								"No Selected Messages", "dlgOutlook")
					End If
				End If
			End If

		Catch ex As Exception
			' Any failure discards the partial table, so the caller gets Nothing rather than some
			' of the rows.
			dt = Nothing
		Finally
			NewItem = Nothing
			mExplorer = Nothing
			mSel = Nothing
			mItem = Nothing
			If createdLocally Then ApplObj = Nothing
			gUtils.ShowProgressBar("")
		End Try

		Return dt
	End Function

	''' <summary>
	''' Returns the Outlook profile's current user name, falling back to the Windows account name
	''' when Outlook reports an empty one.
	''' </summary>
	Private Shared Function ServerCurrentUser(ByRef olApp As Object) As String
		On Error Resume Next
		Dim n As String = olApp.Session.CurrentUser.Name
		If n.Length = 0 Then n = Environment.UserName
		Return n
	End Function
#End Region

#Region " OutlookExists"
	''' <summary>
	''' Indicates if Outlook is open and running
	''' </summary>
	''' <returns>Boolean</returns>
	Friend Shared Function OutlookExists() As Boolean
		On Error Resume Next
		Dim result As Boolean = False

		' Any running instance counts, and if none is found a new one is started, so True means
		' Outlook is running or could be started. Under On Error Resume Next, a failure of both
		' calls leaves the object Nothing and the result False.
		Dim ApplObj As Object = GetObject(, _
				"Outlook.Application")
		If ApplObj Is Nothing Then
			ApplObj = CreateObject("Outlook.Application")
		End If

		If ApplObj IsNot Nothing Then result = True

		ApplObj = Nothing
		Return result
	End Function
#End Region

#Region " SearchOutlook"
	''' <summary>
	''' Searches the selected Outlook folder for names, emails, subject text and/or body text
	''' </summary>
	''' <param name="textToFind">String - the text we are searching for. Can be multiple words or just one</param>
	''' <param name="senderName">Optional - the sender to search on</param>
	''' <param name="emailIsRead">Optional - read status ("Yes", "No")</param>
	''' <param name="emailImportance">Optional - "low", "normal", "high"</param>
	''' <param name="dateReceived">Optional - format "OPERATOR | date" where OPERATOR is "=", "&gt;", "&gt;=", "&lt;", "&lt;="</param>
	''' <param name="showMessages">Optional - if TRUE, errors are shown to the user when logged</param>
	''' <param name="includeEmailChain">Optional - if TRUE, return trailing email chain (all previous emails sent). If FALSE, only return the latest email in the chain.</param>
	''' <param name="folderToSearch">Optional - the name of the folder to search. This search is always recursive. If no value is passed in, gOutlook will display a form to select the folder.</param>
	''' <returns>DataTable of results. Returns Nothing if no folder was selected or the folder was not found.</returns>
	''' <remarks>Generates a DataTable of matching items. This table will be empty if no items match.</remarks>
	Friend Shared Function SearchOutlook(ByVal textToFind As String, _
			Optional ByVal senderName As String = "", _
			Optional ByVal emailIsRead As String = "", _
			Optional ByVal emailImportance As String = "", _
			Optional ByVal dateReceived As String = "", _
			Optional ByVal showMessages As Boolean = True, _
			Optional ByVal includeEmailChain As Boolean = False, _
			Optional folderToSearch As String = "", _
			Optional includeParagraphSpacing As Boolean = False) As DataTable

		Dim createdLocally As Boolean = False

		Dim ApplObj As Object = GetObject(, "Outlook.Application")
		If ApplObj Is Nothing Then Return Nothing
		If Err.Number = 429 Then
			ApplObj = CreateObject("Outlook.application")
			createdLocally = True
		End If

		Dim NewItem As Object = Nothing
		Dim dt As DataTable = Nothing
		Dim tagValue As String = ""
		Dim format As String = System.Environment.NewLine
		Dim flds As String = OutlookTblFields
		Dim types As String = OutlookTblTypes

		Dim olNameSpace As Object = Nothing
		' Columns the search text is tested against, in this order. The first field that contains
		' the text admits the row. Received_Date is compared through its ToString form.
		Dim searchFields() As String = ("Sender_Name|Sender_Email_Address|" & _
				"Subject_Text|Received_Date|Email_Message").Split(CChar("|"))
		Dim lst As New ArrayList()
		Dim curUser As String = ""
		Dim folderWanted As String = ""
		Dim MailFolder As Object = Nothing
		Dim objFound As Boolean = False

		Dim theInbox As String = ""
		Dim folderPath As String = ""
		Dim folderArray() As String = Nothing
		Dim arraySize As Integer = 0
		Dim iCount As Integer = 0
		Dim jCount As Integer = 0
		Dim kCount As Integer = 0
		Dim lCount As Integer = 0

		Try
			' With no folder given, the user picks one. Cancelling leaves the name empty, and Exit
			' Try jumps straight to Finally, so the method returns Nothing.
			If folderToSearch.Length = 0 Then
				folderToSearch = SelectFolderName
				If folderToSearch.Length = 0 Then Exit Try
			End If
			If folderToSearch.Length > 0 Then
				' The folder string has the "store : path" form that SelectFolderName produces.
				' For "Mailbox : Inbox\Projects", "Mailbox" names the store and "Inbox\Projects"
				' the folder path. Without a colon, folderWanted stays empty and no folder is
				' looked up.
				If folderToSearch.Contains(":") Then
					folderWanted = folderToSearch.Substring(0, folderToSearch.IndexOf(":")).Trim
					folderToSearch = folderToSearch.Substring(folderToSearch.IndexOf(":") + 1).Trim
				End If
			End If
			If folderWanted.Length > 0 And folderToSearch.Length > 0 Then
				' The last path segment names the folder being sought. For "Inbox\Projects",
				' folderArray is {"Inbox","Projects"} and theInbox is "Projects". A single-segment
				' path makes its one name both the first level and the target.
				If folderToSearch.Contains("\") Then
					folderArray = folderToSearch.Split(CChar("\"))
					arraySize = folderArray.GetUpperBound(0)
					theInbox = folderArray(arraySize)
				Else
					ReDim folderArray(0)
					folderArray(0) = folderToSearch
					theInbox = folderToSearch
				End If

				' Stores are matched by display name. Only the first store with that name is
				' walked, because Exit For follows the walk whether or not the folder was found.
				olNameSpace = ApplObj.GetNamespace("MAPI")
				olNameSpace.Logon()
				For Each storeInfo As Object In olNameSpace.Stores
					If storeInfo.displayName = folderWanted Then
						Dim fRoot As Object = storeInfo.GetRootFolder()
						If fRoot IsNot Nothing Then
							Dim folders1 As Object = fRoot.Folders()
							If folders1 IsNot Nothing Then
								Dim folderCount1 As Integer = folders1.Count()
								iCount = 1
								' Walks at most four levels under the store root, matching by
								' name. Level one must match the first segment and level two the
								' second; levels three and four are matched against the last
								' segment only, so names past the second segment are not checked.
								' For {"Inbox","Projects"}: Inbox matches at level one but is not
								' the target, so its children are scanned until "Projects" matches
								' the second segment and, being the target, is taken.
								Do While iCount <= folderCount1
									If folders1(iCount).Name = folderArray(0) Then
										If folderArray(0) = theInbox Then
											MailFolder = folders1(iCount)
											Exit Do
										End If

										Dim folders2 As Object = folders1(iCount).Folders()
										If folders2 IsNot Nothing Then
											Dim folderCount2 As Integer = folders2.Count()
											jCount = 1
											Do While jCount <= folderCount2
												If folders2(jCount).Name = folderArray(1) Then
													If folderArray(1) = theInbox Then
														MailFolder = folders2(jCount)
														Exit Do
													End If

													Dim folders3 As Object = folders2(jCount).Folders()
													If folders3 IsNot Nothing Then
														Dim folderCount3 As Integer = folders3.Count()
														kCount = 1

														Do While kCount <= folderCount3
															If folders3(kCount).Name = theInbox Then
																MailFolder = folders3(kCount)
																Exit Do
															End If

															Dim folders4 As Object = folders3(kCount).Folders()
															If folders4 IsNot Nothing Then
																Dim folderCount4 As Integer = folders4.Count()
																lCount = 1
																Do While lCount <= folderCount4
																	If folders4(lCount).Name = theInbox Then
																		MailFolder = folders4(lCount)
																		Exit Do
																	End If
																	lCount += 1
																Loop
															End If
															folders4 = Nothing
															If MailFolder IsNot Nothing Then Exit Do

															kCount += 1
														Loop
														folders3 = Nothing
													End If
												End If
												If MailFolder IsNot Nothing Then Exit Do
												jCount += 1
											Loop
											folders2 = Nothing
										End If
										' Only the first level-one folder whose name matches the
										' first segment is searched. The loop ends here even when
										' nothing was found beneath it.
										Exit Do
									End If
									If MailFolder IsNot Nothing Then Exit Do
									iCount += 1
								Loop
								folders1 = Nothing
							End If
							fRoot = Nothing
						End If
						Exit For
					End If
				Next storeInfo
			End If

			If MailFolder IsNot Nothing Then
				' The profile user name is looked up only once a folder is found. An empty name
				' falls back to the Windows account name, and the result is passed on to each
				' folder search.
				curUser = ApplObj.Session.CurrentUser.Name
				If curUser.Length = 0 Then curUser = Environment.UserName
				Dim tmp As System.DateTime = Nothing
				Dim dVerb As String = ""
				' The date filter has the form "operator | date", such as ">=" then a pipe then a
				' date. The operator goes into dVerb and the rest is parsed into tmp. Without a
				' pipe, or with an empty operator, dVerb stays empty and no date filter applies.
				' If the operator is set but the date does not parse, tmp keeps DateTime's default
				' value and the operator is still applied against it.
				If dateReceived.Length > 0 Then
					If dateReceived.Contains("|") Then
						dVerb = dateReceived.Substring(0, _
								dateReceived.IndexOf("|")).Trim
						dateReceived = dateReceived.Substring( _
								dateReceived.IndexOf("|") + 1)
						If dVerb.Length > 0 Then
							If IsDate(dateReceived) Then
								tmp = CDate(dateReceived)
							End If
						End If
					End If
				End If

				'***** SEARCH ALL FOLDER EMAIL ITEMS WITH A MATCHING FROM FIELD
				dt = gData.CreateEmptyTable(flds, types, "Outlook_Messages", False)

				' The search text is lower-cased once here, because SearchFolderForItems
				' lower-cases each field value and compares it with the search text as given.
				textToFind = textToFind.ToLower
				gUtils.ShowProgressBar("Checking items in " & MailFolder.Name & "...")
				SearchFolderForItems(MailFolder, dt, searchFields, _
						textToFind, dVerb, curUser, _
						senderName, emailIsRead, emailImportance, tmp, _
						includeEmailChain, includeParagraphSpacing)

				' Searches the chosen folder, then its subfolders depth first down to four levels
				' below it; deeper folders are not read. All matches go into the one table in the
				' order they are found.
				If MailFolder.Folders.Count > 0 Then
					For iCount = 1 To MailFolder.Folders.Count
						Dim subFolder As Object = MailFolder.Folders(iCount)
						If subFolder IsNot Nothing Then
							gUtils.ShowProgressBar("Checking items in " & subFolder.Name & "...")
							SearchFolderForItems(subFolder, dt, searchFields, _
									textToFind, dVerb, curUser, _
									senderName, emailIsRead, emailImportance, tmp, _
									includeEmailChain, includeParagraphSpacing)
							If subFolder.Folders.Count > 0 Then
								For jCount = 1 To subFolder.Folders.Count
									Dim subFolder2 As Object = subFolder.Folders(jCount)
									If subFolder2 IsNot Nothing Then
										gUtils.ShowProgressBar("Checking items in " & subFolder2.Name & "...")
										SearchFolderForItems(subFolder2, dt, searchFields, _
												textToFind, dVerb, curUser, _
												senderName, emailIsRead, emailImportance, tmp, _
												includeEmailChain, includeParagraphSpacing)
										If subFolder2.Folders.Count > 0 Then
											For kCount = 1 To subFolder2.Folders.Count
												Dim subFolder3 As Object = subFolder2.Folders(kCount)
												If subFolder3 IsNot Nothing Then
													gUtils.ShowProgressBar("Checking items in " & subFolder3.Name & "...")
													SearchFolderForItems(subFolder3, dt, searchFields, _
															textToFind, dVerb, curUser, _
															senderName, emailIsRead, emailImportance, tmp, _
															includeEmailChain, includeParagraphSpacing)
													If subFolder3.Folders.Count > 0 Then
														For lCount = 1 To subFolder3.Folders.Count
															Dim subFolder4 As Object = subFolder3.Folders(lCount)
															If subFolder4 IsNot Nothing Then
																gUtils.ShowProgressBar("Checking items in " & subFolder4.Name & "...")
																SearchFolderForItems(subFolder4, dt, searchFields, _
																		textToFind, dVerb, curUser, _
																		senderName, emailIsRead, emailImportance, tmp, _
																		includeEmailChain, includeParagraphSpacing)
																subFolder4 = Nothing
															End If
														Next
													End If
													subFolder3 = Nothing
												End If
											Next
										End If
										subFolder2 = Nothing
									End If
								Next
							End If
							subFolder = Nothing
						End If
					Next
				End If

			End If
		Catch ex As Exception
			' Errors are logged, and the method still returns whatever table was built. That table
			' may hold rows from folders searched before the failure.
			gLogs.WriteToLog(ex, showMessages, "")
		Finally
			gUtils.ShowProgressBar("")

			lst = Nothing
			searchFields = Nothing
			folderArray = Nothing
		End Try

		Return dt
	End Function
#End Region

#Region " MoveItemsToFolder"
	''' <summary>
	''' Moves each item whose EntryID is in outlookKeyList into the target folder, marking it read
	''' first. Returns the number moved: 0 when Outlook is not running or the folder is not found,
	''' and -1 after an error. targetFolder uses the "store : folder" form, and the folder must be a
	''' direct child of the store's top level, since only one Folders lookup is made below the
	''' store.
	''' </summary>
	Friend Shared Function MoveItemsToFolder( _
			ByRef outlookKeyList As List(Of String), _
			ByVal targetFolder As String, _
			Optional updateKeyValue As Boolean = True) As Integer

		'***** MOVE THE MESSAGE TO THE 'SAVED' FOLDER (AFTER FINDING IT BY THE KEY)

		Dim rCount As Integer = 0

		Dim ApplObj As Object = GetObject(, "Outlook.Application")
		If ApplObj Is Nothing Then Return 0

		Dim olNameSpace As Object = Nothing
		Dim msgItem As Object = Nothing
		Dim folderDest As Object = Nothing
		Dim folderName As String = ""
		Dim mFolder As Integer = 0

		Try
			If targetFolder.Length > 0 Then
				If targetFolder.Contains(":") Then
					folderName = targetFolder.Substring(0, targetFolder.IndexOf(":")).Trim
					targetFolder = targetFolder.Substring(targetFolder.IndexOf(":") + 1).Trim
				End If
			End If

			' Both parts must be non-empty. A string without a colon leaves folderName empty, so
			' folderDest stays Nothing, nothing is moved and the result is 0.
			If folderName.Length > 0 And targetFolder.Length > 0 Then
				Dim ft As Object = ApplObj.Session.Folders
				If ft IsNot Nothing Then
					Dim fStore As Object = ft(folderName)
					If fStore IsNot Nothing Then
						Dim fFolders As Object = fStore.folders
						If fFolders IsNot Nothing Then
							Dim fSubStore As Object = fFolders(targetFolder)
							If fSubStore IsNot Nothing Then
								folderDest = fSubStore
							End If
						End If
					End If
				End If
			End If

			If folderDest IsNot Nothing Then
				olNameSpace = ApplObj.GetNamespace("MAPI")
				olNameSpace.Logon()

				' Empty keys are skipped, and keys that resolve to Nothing are not counted, so the
				' result can be below the list length. A key that Outlook rejects raises an error
				' that ends the loop and turns the result into -1, although earlier items have
				' already moved.
				For mFolder = 0 To outlookKeyList.Count - 1
					Dim msgID As String = outlookKeyList.Item(mFolder)
					If msgID.Length > 0 Then
						msgItem = olNameSpace.GetItemFromID(msgID)
						If msgItem IsNot Nothing Then
							msgItem.UnRead = False
							If updateKeyValue Then
								' Move returns the item in its new folder. Its EntryID replaces
								' the old key in the caller's list, so later lookups by key, such
								' as OpenMailItem, use the ID of the moved item.
								outlookKeyList(mFolder) = msgItem.move(folderDest).EntryID.ToString

							Else
								msgItem.Move(folderDest)

							End If
							rCount += 1
						End If
					End If
				Next
			End If

		Catch ex As Exception
			gLogs.WriteErrorLog(ex.Message, ex.ToString, False)
			rCount = -1
		Finally
			olNameSpace = Nothing
			msgItem = Nothing
			folderDest = Nothing
			gUtils.ShowProgressBar("")
		End Try

		Return rCount
	End Function
#End Region

#Region " AddMailItemRowData"
	''' <summary>
	''' Fills nRow from one mail item and returns True. On any error it logs the error with a
	''' visible message and returns False, and callers then discard the row. Email_Message holds a
	''' text header (sender, recipients, subject, importance, folder, attachment count) followed by
	''' the body, which is run through CleanupBodyText only when cleanMessageText is True.
	''' </summary>
	Private Shared Function AddMailItemRowData(ByRef mItem As Object, _
			ByRef nRow As DataRow, _
			ByVal currentUserName As String, _
			Optional ByVal cleanMessageText As Boolean = True, _
			Optional ByVal includeEmailChain As Boolean = False, _
			Optional ByVal includeParagraphSpacing As Boolean = True, _
			Optional ByVal mailItemFolder As String = "", _
			Optional ByVal saveAttachmentsToTempFolder As Boolean = False) As Boolean
		Dim result As Boolean = False

		Dim unid As String = ""
		Dim mImportance As String = ""
		Dim mUnRead As String = ""

		Dim mSubject As String = ""
		Dim mRecvTime As String = ""
		Dim mRecvDate As String = ""
		Dim mBody As String = ""
		Dim tempFolder As String = ""
		Dim mAttachCount As Integer = 0

		Try
			If saveAttachmentsToTempFolder Then
				tempFolder = gUtils.CreateUniqueID
				tempFolder = tempFolder.Substring(0, 8)
				tempFolder = gUtils.GetTempDirectory & tempFolder & "\"
				If Not IO.Directory.Exists(tempFolder) Then
					IO.Directory.CreateDirectory(tempFolder)
				End If
			End If

			Dim mSendName As String = mItem.SenderName
			Dim mToWhom As String = mItem.To
			Dim mSendEmail As String = mItem.SenderEmailAddress
			' For Exchange senders ("EX"), SenderEmailAddress is not an SMTP address. The Exchange
			' user's primary SMTP address is used when one can be resolved; otherwise the original
			' value stays.
			If mItem.SenderEmailType IsNot Nothing Then
				If mItem.SenderEmailType = "EX" Then
					Dim oSender = mItem.Sender
					If oSender IsNot Nothing Then
						If oSender.GetExchangeUser IsNot Nothing _
								Then mSendEmail = oSender.GetExchangeUser.PrimarySmtpAddress
					End If
				End If
			End If

			' Maps Outlook's numeric importance codes to words: 0 is Low, 2 is High, and every
			' other value, including 1, is Normal. SearchFolderForItems repeats this mapping for
			' its filter, so the two must change together.
			Dim x As String = mItem.Importance.ToString
			Select Case x
				Case "0" : x = "Low"
				Case "2" : x = "High"
				Case Else : x = "Normal"
			End Select
			mImportance = x
			unid = mItem.EntryID.ToString
			mSubject = mItem.Subject.ToString
			' The received time is kept as full text for Received_Date and the header. Full_Date
			' gets only the date part, made by parsing that text back and taking the short date.
			mRecvTime = mItem.ReceivedTime.ToString
			mRecvDate = CDate(mRecvTime).ToShortDateString
			' "Yes" marks an item that has been read and "No" an unread one. The emailIsRead
			' filter in SearchFolderForItems uses the same convention.
			mUnRead = "Yes"
			If mItem.Unread = True Then mUnRead = "No"
			mBody = mItem.Body
			If cleanMessageText Then
				mBody = gOutlook.CleanupBodyText(mBody, mSendName, _
						includeEmailChain, includeParagraphSpacing)
			End If
			mAttachCount = mItem.Attachments.Count

			'***** ADD A GOOD-LOOKING HEADER TO THE MESSAGE TEXT
			Dim msgHeader As String = ""
			' With a sender name the header starts "MESSAGE FROM <name> (<address>)", then a
			' "RECEIVED <time>." line. Without a name it becomes "MESSAGE RECEIVED <time> FROM
			' <address>." With neither a name nor a time, the header starts at the SENT TO line,
			' or at the subject if there are no recipients.
			If mSendName.Length > 0 Then
				msgHeader = "MESSAGE FROM " & mSendName
				If mSendEmail.Length > 0 Then msgHeader &= " (" & mSendEmail & ")"
				If mRecvTime.Length > 0 Then _
					msgHeader &= vbNewLine & "RECEIVED " & mRecvTime & "."
			Else
				If mRecvTime.Length > 0 Then
					msgHeader = "MESSAGE RECEIVED " & mRecvTime
					If mSendEmail.Length > 0 Then msgHeader &= " FROM " & mSendEmail & "." _
					Else msgHeader &= "."
				End If
			End If
			If mToWhom.Length > 0 Then msgHeader &= vbNewLine & _
				"SENT TO: " & mToWhom

			msgHeader &= vbNewLine & vbNewLine & _
					"SUBJECT: " & mSubject

			If mImportance.Length > 0 Then msgHeader &= vbNewLine & _
					"IMPORTANCE: " & mImportance.ToUpper

			If mailItemFolder.Length > 0 Then msgHeader &= vbNewLine & _
					"MESSAGE FOLDER: " & mailItemFolder
			msgHeader &= vbNewLine & "ATTACHMENTS: " & FormatNumber(mAttachCount, 0)

			' The body follows after a blank line. An empty body leaves just the header, which
			' always ends with the ATTACHMENTS line.
			If mBody.Length > 0 Then msgHeader &= vbNewLine & vbNewLine & mBody
			mBody = msgHeader

			' KeyID is a fresh unique ID for each row. Outlook_KeyID holds the EntryID that
			' MoveItemsToFolder and OpenMailItem use to find the item again.
			nRow.Item("KeyID") = gUtils.CreateUniqueID
			nRow.Item("Outlook_KeyID") = unid
			nRow.Item("Full_Date") = CDate(mRecvDate)
			nRow.Item("Sender_Name") = mSendName
			nRow.Item("Sender_Email_Address") = mSendEmail
			nRow.Item("Subject_Text") = mSubject
			nRow.Item("Importance_Tag") = mImportance
			nRow.Item("Received_Date") = mRecvTime
			nRow.Item("Email_Message") = mBody
			nRow.Item("Attach_Count") = mAttachCount

			result = True

		Catch ex As Exception
			gLogs.WriteToLog(ex, True, "")
		End Try

		Return result
	End Function

	''' <summary>
	''' Reformats plain mail body text line by line. It drops separator lines, link debris and some
	''' footer lines, spaces out reply headers, and can cut the text at the first line beginning
	''' with the sender's name so that only the newest message stays. Kept lines collect in bArray,
	''' which is joined before runs of line breaks are collapsed. Empty or whitespace-only input
	''' returns an empty string, and an exception returns the trimmed original.
	''' </summary>
	Private Shared Function CleanupBodyText(ByVal origText As String, _
			ByVal senderName As String, _
			Optional ByVal includeEmailChain As Boolean = False, _
			Optional ByVal includeParagraphSpacing As Boolean = True) As String

		Dim newText As String = ""
		Dim bArray() As String = Nothing
		' Marker placed in bArray where a line break must survive the collapsing of blank lines.
		' It becomes a real line break only after that collapsing, at the end.
		Dim tempFlag As String = "##!!$$!!##"
		Dim foundNamePrev As Boolean = False
		Dim aryIndex As Integer = -1
		Dim x As Integer = 0
		Dim y As Integer = 0

		Try
			origText = origText.Trim
			If origText.Length > 0 Then
				ReDim bArray(0)
				bArray(0) = ""

				newText = origText
				' Line ends are normalized so that every break contains a carriage return.
				' Splitting on vbCr then gives one piece per line, and trimming each piece removes
				' any leftover line feed.
				newText = newText.Replace(vbCrLf, vbNewLine)
				newText = newText.Replace(vbLf, vbNewLine)
				newText = newText.Replace(vbTab, " ")
				Dim aryText() As String = newText.Split(CChar(vbCr))
				If aryText IsNot Nothing Then
					For x = 0 To aryText.GetUpperBound(0)
						aryText(x) = aryText(x).Trim
						aryText(x) = aryText(x).Replace("vblf &", "").Trim

						If aryText(x).Length > 0 Then
							Dim testLine As String = aryText(x)
							' A line made only of dashes is cleared. So is a line made only of
							' underscores containing a run of at least six, and in that case the
							' next line is cleared too when it holds an http or https link.
							If testLine.Contains("-") Then
								testLine = testLine.Replace("-", "")
								If testLine.Length = 0 Then aryText(x) = ""
							End If
							testLine = aryText(x)
							If testLine.Contains("______") Then
								testLine = testLine.Replace("_", "")
								If testLine.Length = 0 Then
									aryText(x) = ""
									If x < aryText.GetUpperBound(0) Then
										If aryText(x + 1).ToLower.Contains("http://") _
										Or aryText(x + 1).ToLower.Contains("https://") _
										Then aryText(x + 1) = ""
									End If
								End If
							End If
							' Lines mentioning Hotmail or Microsoft Live are cleared. Lines
							' starting with From: get a blank line in front, so each quoted
							' message starts a new paragraph.
							If aryText(x).Contains("Hotmail ") Or _
									aryText(x).ToLower.Contains("microsoft live") Then _
								aryText(x) = ""
							If aryText(x).ToLower.StartsWith("from:") Then _
								aryText(x) = vbNewLine & vbNewLine & aryText(x)
							If aryText(x).ToLower.StartsWith("subject;") Then _
								aryText(x) = aryText(x) & vbNewLine & vbNewLine
							' Everything from a "- end of forwarded message" line to the end is
							' blanked, so the rest of the loop sees only empty lines.
							If aryText(x).ToLower.Contains("- end of forwarded message") Then
								aryText(x) = ""
								For y = x + 1 To aryText.GetUpperBound(0)
									aryText(y) = ""
								Next
							End If
							' Removes an angle-bracketed link from a line, keeping the text before
							' "<http" and the text after the last ">". A line "Read this <http...>
							' now" becomes "Read this now". Positions are found in a lower-cased
							' copy, so the match ignores case.
							If aryText(x).ToLower.Contains("<http") Then
								testLine = aryText(x).ToLower.Trim
								Dim st As String = ""
								Dim ed As String = ""
								If Not testLine.StartsWith("<http") Then _
										st = aryText(x).Substring(0, _
										testLine.IndexOf("<http")).Trim
								If Not testLine.EndsWith(">") Then ed = aryText(x).Substring( _
										testLine.LastIndexOf(">") + 1).Trim
								testLine = st & " " & ed
								aryText(x) = testLine.Trim
							End If

							' Any line still wholly wrapped in angle brackets is dropped.
							If aryText(x).StartsWith("<") And aryText(x).EndsWith(">") Then _
								aryText(x) = ""
						End If

						aryText(x) = aryText(x).Trim

						If aryText(x).Length > 0 Then
							If aryText(x).ToLower.Contains("<http://>") And aryText(x).Contains(senderName) Or _
									aryText(x).StartsWith(senderName) Or aryText(x).StartsWith("<http://>") Then
								aryText(x) = aryText(x).Replace("<http://>", "").Trim
								Dim tmp As String = aryText(x) & vbNewLine
								' The marker goes in front of the boundary line when the previous
								' kept chunk is non-empty and does not already end in a blank
								' line. The boundary then starts a new paragraph after the final
								' collapse.
								If aryIndex >= 0 AndAlso (bArray(aryIndex).Length > 0 And bArray(aryIndex) <> vbNewLine And _
										Not bArray(aryIndex).EndsWith(vbNewLine & vbNewLine)) Then _
									tmp = tempFlag & tmp
								aryIndex += 1
								ReDim Preserve bArray(aryIndex)
								bArray(aryIndex) = tmp

								' Without the chain, processing stops here and the boundary line
								' is the last one kept. With the chain, foundNamePrev suppresses
								' the lines after the boundary until the next From: line, and a
								' lone marker is appended to force a break.
								If Not includeEmailChain Then Exit For
								foundNamePrev = True

								aryIndex += 1
								ReDim Preserve bArray(aryIndex)
								bArray(aryIndex) = tempFlag
							Else
								' A From: line ends the suppression that follows a boundary, so
								' quoted headers and their messages are kept.
								If aryText(x).ToLower.StartsWith("from:") Then foundNamePrev = False

								If Not foundNamePrev Then
									aryIndex += 1
									ReDim Preserve bArray(aryIndex)

									' With paragraph spacing, each line carries its own break,
									' which leaves blank lines between lines after the join.
									' Without it, Subject: lines are wrapped in markers, so
									' "Subject: Hi" keeps a blank line before and after it even
									' though other blank lines collapse.
									If includeParagraphSpacing Then
										bArray(aryIndex) = aryText(x) & vbNewLine
									Else
										bArray(aryIndex) = aryText(x)

										If aryText(x).ToLower.StartsWith("subject:") _
												Then bArray(aryIndex) = tempFlag & _
												bArray(aryIndex) & tempFlag
									End If
								End If

							End If
						Else
							' A blank source line adds a break to the chunk before the most recent
							' one. No break is added when that chunk is empty, is a bare break,
							' already ends in a blank line or ends with the marker, and none is
							' added while lines are being suppressed.
							If aryIndex > 0 And Not foundNamePrev Then
								If bArray(aryIndex - 1).Length > 0 And bArray(aryIndex - 1) <> vbNewLine And _
										Not bArray(aryIndex - 1).EndsWith(vbNewLine & vbNewLine) And _
										Not bArray(aryIndex - 1).EndsWith(tempFlag) Then _
									bArray(aryIndex - 1) = bArray(aryIndex - 1) & vbNewLine
							End If
						End If
					Next
				End If

				newText = String.Join(vbNewLine, bArray)

				' One Replace pass turns each triple break into a double. Longer runs shrink but
				' can stay above two; four breaks, for example, become three. Without paragraph
				' spacing, doubles are then collapsed to single breaks, so only the markers turned
				' into breaks afterwards leave blank lines.
				newText = newText.Replace(vbNewLine & vbNewLine & vbNewLine, vbNewLine & vbNewLine)
				If Not includeParagraphSpacing Then
					newText = newText.Replace(vbNewLine & vbNewLine & vbNewLine, vbNewLine & vbNewLine)
					newText = newText.Replace(vbNewLine & vbNewLine, vbNewLine)
				End If

				newText = newText.Replace(tempFlag, vbNewLine)
				aryText = Nothing : bArray = Nothing
			End If

		Catch ex As Exception
			newText = origText
		End Try

		Return newText
	End Function
#End Region

#Region " OpenMailItemByID/GetOutlookMailItem"
	''' <summary>
	''' Opens the item with the given EntryID in its own window and returns True. It returns False
	''' when Outlook is not running, the key is empty, the item is not found or an error is logged.
	''' With showSelectedMessage, the main explorer also switches to the item's folder and selects
	''' just that item.
	''' </summary>
	Friend Shared Function OpenMailItem(ByVal outlookKeyID As String, _
			Optional ByVal showSelectedMessage As Boolean = False) As Boolean

		Dim result As Boolean = False

		'***** PING OUTLOOK
		Dim oApp As Object = GetObject(, "Outlook.Application")
		If oApp Is Nothing Then Return False

		Dim curNS As Object = Nothing
		Dim mItem As Object = Nothing

		Try
			'***** SAVED OUR THUNDER, NOW LET'S GET FUNKY...
			curNS = oApp.GetNamespace("MAPI")
			curNS.Logon()

			If outlookKeyID.Length > 0 Then
				'***** SELECTED MESSAGE IS CURRENTLY BEING DISPLAYED
				mItem = curNS.GetItemFromID(outlookKeyID)
				If mItem IsNot Nothing Then
					mItem.Display()
					If showSelectedMessage Then
						Dim myExplorer As Object = Nothing
						If oApp.ActiveExplorer IsNot Nothing Then
							myExplorer = oApp.ActiveExplorer
							myExplorer.ClearSelection()
							' The explorer is moved to the item's parent folder before the
							' selection is changed, because an explorer selects items from the
							' folder it is showing.
							myExplorer.CurrentFolder = mItem.Parent
							myExplorer.AddToSelection(mItem)
						End If
					End If
					result = True
				End If
			End If

		Catch ex As System.Exception
			gLogs.WriteErrorLog(ex.Message, ex.ToString, False)

		Finally
			curNS = Nothing
			mItem = Nothing
			gUtils.ShowProgressBar("")
		End Try

		Return result
	End Function
#End Region

#Region " SelectFolderName"
	''' <summary>
	''' Shows the folder list from ReadFolderNames with the last choice preselected, and returns the
	''' choice as "store : path". It returns an empty string when there are no folders, the dialog
	''' is cancelled or an error occurs, and Nothing when Outlook is not running. The choice is
	''' saved twice: the raw entry is stored for preselection next time, and the parsed result under
	''' the application's own settings name.
	''' </summary>
	Friend Shared Function SelectFolderName(Optional ByVal lastSel As String = "") As String
		Dim result As String = ""
		Dim appName As String = My.Application.Info.AssemblyName
		Dim fList As New List(Of String)
		Dim lstMsg As New List(Of String)

		Dim ApplObj As Object = GetObject(, "Outlook.Application")
		If ApplObj Is Nothing Then Return Nothing

		Dim friendlyName As String = ""
		Dim countMe As Integer = 0
		Dim loopCount1 As Integer = 0
		Dim loopCount2 As Integer = 0

		Try
			gUtils.ShowProgressBar("Reading Outlook Folders...")

			fList = ReadFolderNames()
			gUtils.ShowProgressBar("")

			If fList.Count > 0 Then
				' Without a caller-supplied choice, the entry saved by the last successful
				' selection is offered again.
				If lastSel.Length = 0 Then _
					lastSel = gPrefs.ReadSetting("OutlookBeans", "OutlookFolder", False)

				If dlgList.ShowList(lastSel, fList, _
						"", "Select the Top Folder to Begin Search") Then

					gPrefs.SaveSetting("OutlookBeans", "OutlookFolder", lastSel, False)

					Dim folderName As String = ""
					Dim topFolderName As String = ""
					' Folder entries are made of the indent, the path, 200 spaces and the store
					' name. Removing the indent and cutting at the first run of five spaces gives
					' the path; trimming the entry and cutting from that same run gives the store.
					' The indent plus "Inbox\Projects" plus the padding plus "Mailbox" yields
					' "Mailbox : Inbox\Projects". A store entry has no indent and maps to its
					' Inbox.
					If lastSel.StartsWith(_folderIndent) Then
						folderName = lastSel.Replace(_folderIndent, "")
						folderName = folderName.Substring(0, folderName.IndexOf("     ")).Trim
						lastSel = lastSel.Trim
						topFolderName = lastSel.Substring( _
								lastSel.IndexOf("     ")).Trim
					Else
						topFolderName = lastSel
						folderName = "Inbox"
					End If

					result = topFolderName & " : " & folderName
					gPrefs.SaveSetting(appName, _
							"OutlookSearchPath", result, False)
				End If
			End If

		Catch ex As Exception
			gLogs.WriteErrorLog(ex.Message, ex.ToString, False)
			result = ""

		Finally
			gUtils.ShowProgressBar("")
		End Try

		Return result
	End Function

	''' <summary>
	''' Lists each store's display name, followed by its folders down to four levels below the store
	''' root. Each folder entry is the indent, the backslash-joined path, 200 spaces and the store
	''' name, so the padding pushes the store name out of view while SelectFolderName can still
	''' recover it. Folders named in _skipFolders or starting with "{" are left out together with
	''' their subfolders. Any error returns an empty list rather than a partial one.
	''' </summary>
	Friend Shared Function ReadFolderNames() As List(Of String)
		Dim FolderList As New List(Of String)

		Dim ApplObj As Object = Nothing
		ApplObj = GetObject(, "Outlook.Application")
		If Err.Number = 429 Then _
				ApplObj = CreateObject("Outlook.Application")

		If ApplObj Is Nothing Then Return FolderList
		Dim olNameSpace As Object = ApplObj.GetNamespace("MAPI")

		Try
			For Each storeInfo As Object In olNameSpace.Stores
				Dim rFolder As Object = storeInfo.GetRootFolder()
				If rFolder IsNot Nothing Then
					Dim acctName As String = storeInfo.displayName
					FolderList.Add(acctName)

					Dim loopCount1 As Integer = 0
					Dim folders1 = rFolder.Folders()
					If folders1 IsNot Nothing Then
						If folders1.Count > 0 Then
							For loopCount1 = 1 To folders1.Count
								Dim fName As String = folders1(loopCount1).name
								If fName IsNot Nothing Then
									' The name is lower-cased and wrapped in pipes so that only a
									' whole entry of the skip list matches.
									If Not _skipFolders.Contains("|" & fName.ToLower & "|") And _
											Not fName.StartsWith("{") Then
										FolderList.Add(_folderIndent & _
												fName & Space(200) & acctName)

										Dim folders2 = folders1(loopCount1).folders
										If folders2 IsNot Nothing Then
											If folders2.Count > 0 Then
												Dim loopCount2 As Integer = 0
												For loopCount2 = 1 To folders2.Count
													Dim gName As String = folders2(loopCount2).Name
													If gName IsNot Nothing Then
														If Not _skipFolders.Contains("|" & gName.ToLower & "|") And _
																Not gName.StartsWith("{") Then
															FolderList.Add(_folderIndent & _
																	fName & "\" & gName & Space(200) & acctName)

															Dim folders3 = folders2(loopCount2).Folders
															If folders3 IsNot Nothing Then
																If folders3.Count > 0 Then
																	Dim loopCount3 As Integer = 0
																	For loopCount3 = 1 To folders3.Count
																		Dim hName As String = folders3(loopCount3).Name
																		If hName IsNot Nothing Then
																			If Not _skipFolders.Contains("|" & hName.ToLower & "|") And _
																					Not hName.StartsWith("{") Then
																				FolderList.Add(_folderIndent & _
																						fName & "\" & gName & "\" & hName & Space(200) & acctName)

																				Dim folders4 = folders3(loopCount3).Folders
																				If folders4 IsNot Nothing Then
																					If folders4.Count > 0 Then
																						Dim loopCount4 As Integer = 0
																						For loopCount4 = 1 To folders4.Count
																							Dim iName As String = folders4(loopCount4).Name
																							If iName IsNot Nothing Then
																								If Not _skipFolders.Contains("|" & iName.ToLower & "|") And _
																										Not iName.StartsWith("{") Then
																									FolderList.Add(_folderIndent & _
																											fName & "\" & gName & "\" & hName & "\" & iName & Space(200) & acctName)
																								End If
																							End If
																						Next
																					End If
																					folders4 = Nothing
																				End If
																			End If
																		End If
																	Next loopCount3
																End If
																folders3 = Nothing
															End If
														End If
													End If
												Next loopCount2
											End If
											folders2 = Nothing
										End If
									End If
								End If
							Next loopCount1
						End If
						folders1 = Nothing
					End If
					rFolder = Nothing
				End If
			Next storeInfo

		Catch
			FolderList = New List(Of String)
		Finally
			' The namespace and application references are released once listing ends, whether or
			' not it succeeded.
			Runtime.InteropServices.Marshal.ReleaseComObject(olNameSpace)
			Runtime.InteropServices.Marshal.ReleaseComObject(ApplObj)
		End Try

		Return FolderList
	End Function

	''' <summary>
	''' Adds to resultsTbl each mail item in one folder that passes every given filter (sender name,
	''' received date, importance, read state) and whose searched columns contain textToFind. An
	''' empty filter string switches that filter off. Subfolders are not visited here; SearchOutlook
	''' calls this once for each folder.
	''' </summary>
	Private Shared Sub SearchFolderForItems( _
			ByRef mailFolder As Object,
			ByRef resultsTbl As DataTable,
			ByRef searchFlds() As String,
			ByVal textToFind As String,
			ByVal opText As String,
			ByVal currentUserName As String,
			Optional ByVal senderName As String = "",
			Optional ByVal emailIsRead As String = "",
			Optional ByVal emailImportance As String = "",
			Optional ByVal dateReceived As String = "",
			Optional ByVal includeEmailChain As Boolean = False,
			Optional ByVal includeParagraphSpacing As Boolean = False)

		Dim CurrItem As Object = Nothing
		Dim format As String = System.Environment.NewLine
		Dim f As Object = Nothing
		Dim iCount2 As Integer = 0

		Try
			If mailFolder IsNot Nothing Then
				'***** SEARCH ALL FOLDER EMAIL ITEMS WITH A MATCHING FROM FIELD
				If mailFolder.Items.Count > 0 Then
					' Items are read from the last index down to the first. Each item has its own
					' Try, so a failing item is logged quietly and the rest of the folder is still
					' searched.
					For iCount2 = mailFolder.Items.Count To 1 Step -1
						Try
						CurrItem = mailFolder.Items(iCount2)
						If CurrItem.Class = Outlook.OlObjectClass.olMail Then
							Dim allowThis As Boolean = True
							' The sender name must match in full, ignoring case; part of a name
							' does not match.
							If senderName.Length > 0 Then
								If CurrItem.SenderName.tolower <> senderName.ToLower _
									Then allowThis = False
							End If

							If allowThis And opText.Length > 0 Then
								' The received time is cut to its date before comparing. So "="
								' keeps every item received on that day whatever the time, and ">"
								' keeps only items from the next day on. An operator not listed
								' below leaves the item allowed.
								Dim msgDt As System.DateTime = CDate(CurrItem.ReceivedTime.ToString)
								msgDt = CDate(msgDt.ToShortDateString)
								Select Case opText
									Case "="
										If msgDt <> CDate(dateReceived) Then _
											allowThis = False
									Case ">"
										If msgDt <= CDate(dateReceived) Then _
											allowThis = False
									Case ">="
										If msgDt < CDate(dateReceived) Then _
											allowThis = False
									Case "<"
										If msgDt >= CDate(dateReceived) Then _
											allowThis = False
									Case "<="
										If msgDt > CDate(dateReceived) Then _
											allowThis = False
								End Select

							End If

							If allowThis And emailImportance.Length > 0 Then
								Dim msgImp As String = CurrItem.Importance.ToString
								Select Case msgImp
									Case "0" : msgImp = "Low"
									Case "2" : msgImp = "High"
									Case Else : msgImp = "Normal"
								End Select
								' The comparison ignores case, so the filter may be "low",
								' "normal" or "high" in any case.
								If msgImp.ToLower <> emailImportance.ToLower Then allowThis = False
							End If

							If allowThis And emailIsRead.Length > 0 Then
								Dim msgUnRead As String = "Yes"
								If CurrItem.Unread = True Then msgUnRead = "No"
								' When this filter is set it must be exactly "Yes" (read) or "No"
								' (unread). Any other value excludes every item, since the
								' comparison is case-sensitive.
								If msgUnRead <> emailIsRead Then allowThis = False
							End If

							If allowThis Then
								Dim newRow As DataRow = resultsTbl.NewRow()
								' The row is built without cleanup, so the search sees the raw
								' body. Passing "Folder: " plus the name makes the header read
								' "MESSAGE FOLDER: Folder: <name>".
								If AddMailItemRowData(CurrItem, newRow, _
										currentUserName, False, _
										includeEmailChain, includeParagraphSpacing, _
										"Folder: " & mailFolder.Name) Then
									Dim allowToAddThis As Boolean = False
									If textToFind.Length = 0 Then
										allowToAddThis = True
									Else
										' The first searched column whose lower-cased text
										' contains the search text admits the row. An empty search
										' text admits every item that passed the filters.
										For Each fieldName As String In searchFlds
											Dim fldValue As String = newRow.Item(fieldName).ToString.ToLower
											If fldValue = textToFind Or _
													fldValue.Contains(textToFind) Then
												allowToAddThis = True
												Exit For
											End If
										Next
									End If
									If allowToAddThis Then
										Dim tmpName As String = CurrItem.SenderName
										Dim tmpBody As String = newRow.Item("Email_Message").ToString
										' Cleanup runs only on rows that are kept. It covers the
										' whole header-plus-body text and always runs without
										' paragraph spacing.
										newRow.Item("Email_Message") = CleanupBodyText( _
												tmpBody, tmpName, includeEmailChain, False)
										resultsTbl.Rows.Add(newRow)
									End If
								End If
							End If
						End If
						Catch itemEx As Exception
							gLogs.WriteToLog(itemEx, False, "")
						End Try
					Next
				End If
			End If

		Catch ex As Exception
			gLogs.WriteToLog(ex, False, "")
		End Try
	End Sub
#End Region

#Region " MessageID/SelectedMessageText"
	''' <summary>
	''' Returns the EntryID of the first item in the active explorer's selection, whatever its type.
	''' When no ID is found it returns an empty string, or the bracketed status text if
	''' returnStatusMsgs is set. It returns Nothing when Outlook cannot be reached.
	''' </summary>
	Friend Shared Function SelectedMessageID(Optional ByVal returnStatusMsgs As Boolean = False) As String
		On Error Resume Next
		Dim result As String = ""
		Dim statusMsg As String = ""
		Dim isLocal As Boolean = False

		Dim oApp As Object = GetObject(, "Outlook.Application")
		If Err.Number = 429 Then
			oApp = CreateObject("Outlook.application")
			isLocal = True
		End If
		If oApp Is Nothing Then Return Nothing

		Dim mExplorer As Object
		Dim mSel As Object
		Dim aMessage As Object
		If oApp.ActiveExplorer IsNot Nothing Then
			mExplorer = oApp.ActiveExplorer
			mSel = mExplorer.Selection
			If mSel.Count > 0 Then
				aMessage = mSel.Item(1)
				If aMessage IsNot Nothing Then
					result = aMessage.EntryID.ToString
				End If
			Else
				statusMsg = "<No Messages Selected>"
			End If
		Else
			statusMsg = "<Outlook Is Not Open>"
		End If
		If result.Length = 0 Then
			If returnStatusMsgs Then result = statusMsg
		End If

		mSel = Nothing
		aMessage = Nothing
		If isLocal Then oApp = Nothing
		Return result
	End Function
#End Region

#Region " SendEmailMessage"
	''' <summary>
	''' Creates a new mail item, fills in recipients, subject and body, and attaches each non-empty
	''' path in fileAttachmentList. It then either shows the message for the user to finish or sends
	''' it at once. sendFromEmail sets the sent-on-behalf-of name, and any bodyFormat other than
	''' exactly "HTML" writes plain Body text.
	''' </summary>
	Friend Shared Function SendEmailMessage( _
			ByVal mailToList As String, _
			ByVal mailSubject As String, _
			ByVal mailBody As String, _
			ByVal fileAttachmentList As ArrayList, _
			Optional ByVal ccEmailList As String = "", _
			Optional ByVal bccEmailList As String = "", _
			Optional ByVal displayMessage As Boolean = True, _
			Optional ByVal bodyFormat As String = "HTML", _
			Optional ByVal sendFromEmail As String = "") As Boolean

		'***** BODYFORMAT: HTML, Plain Text, RichText
		'***** SENDFROMEMAIL: An email address.

		On Error Resume Next
		' The result is False when Outlook cannot be reached, or when any step after that fails,
		' such as a missing attachment or the send itself.
		Dim result As Boolean = True
		Dim x As Integer = 0

		Dim ApplOutlook As Object = Nothing
		ApplOutlook = GetObject(, "Outlook.Application")
		If Err.Number = 429 Then ApplOutlook = CreateObject("Outlook.Application")

		If ApplOutlook Is Nothing Then Exit Function
		Err.Clear()

		Dim NewItem As Object = Nothing
		' 0 is Outlook's item type code for a mail item.
		NewItem = ApplOutlook.CreateItem(0)
		If sendFromEmail.Length > 0 Then
			NewItem.SentOnBehalfOfName = sendFromEmail
		End If

		NewItem.To = mailToList
		NewItem.CC = ccEmailList
		NewItem.BCC = bccEmailList
		NewItem.Subject = mailSubject
		If bodyFormat = "HTML" Then
			' The inspector is fetched before HTMLBody is read, and the new text goes in front of
			' whatever body the item then holds. From here on, ApplOutlook holds the inspector
			' instead of the application.
			ApplOutlook = NewItem.GetInspector
			NewItem.HTMLBody = mailBody & NewItem.HTMLBody
		Else
			NewItem.Body = mailBody & NewItem.Body
		End If

		If fileAttachmentList IsNot Nothing Then
			If fileAttachmentList.Count > 0 Then
				For x = 0 To fileAttachmentList.Count - 1
					' Each entry is converted to text and trimmed, and blank entries are skipped
					' rather than attached.
					Dim tmp As String = fileAttachmentList.Item(x).ToString.Trim
					If tmp.Length > 0 Then
						NewItem.Attachments.Add(tmp)
					End If
				Next
			End If
		End If

		If displayMessage Then NewItem.Display Else NewItem.Send

		' Steps after a failure still run, so a message can be shown or sent without an attachment
		' that failed to add, while the result is False.
		result = (Err.Number = 0)
		Return result
	End Function
#End Region

#Region " Inbox has to exist"
	''' <summary>
	''' Verifies an existing inbox folder (or creates it) for our beans
	''' </summary>
	''' <param name="inboxName">The name of the inbox to check for</param>
	''' <returns>Boolean</returns>
	Friend Shared Function VerifyFolderExists( _
			ByRef inboxName As String) As Boolean
		Dim result As Boolean = True
		Dim finalmsg As String = ""
		Dim msg As String = ""
		Dim folderMsg As String = ""

		Try
			' "inbox" in any case needs no check and returns True without a dialog. For other
			' names, the code from CreateInboxFolder picks the message: 1 means created, 0 means
			' it already exists, and anything else is a failure that makes the result False. The
			' hint about setting up a rule is added only on success.
			If inboxName.ToLower <> "inbox" Then
				Dim x As Integer = CreateInboxFolder(inboxName)
				If x = 0 Or x = 1 Then _
						folderMsg = "If you have not already done so, " & _
						"please set up a 'Rule' in Outlook to automatically " & _
						"place all email messages into this folder."
				Select Case x
					Case 1
						msg = "The folder, '" & inboxName & "', was successfully created. "
					Case 0
						msg = "The folder, '" & inboxName & "', already exists. "
					Case Else
						msg = "The folder, '" & inboxName & "', could not be verified; " & _
								"please look in Outlook and create the folder manually " & _
								"if it's not already there."
						result = False
				End Select
				If result Then
					If folderMsg.Length > 0 Then msg &= vbNewLine & vbNewLine & folderMsg
				End If
				dlgMessage.ShowMessage(msg, "Setup Inbox", "")
			End If

		Catch ex As Exception
			result = False
			gLogs.WriteToLog(ex, False, "")
		End Try

		Return result
	End Function


	''' <summary>
	''' Looks for a folder with the given name, ignoring case, among the direct children of the
	''' first top-level folder in the session. If it is missing, the folder is added there. Returns
	''' 0 when the folder is found, 1 after adding it, or -1 when the session has no top-level
	''' folders.
	''' </summary>
	Friend Shared Function CreateInboxFolder(ByVal inboxFolder As String) As Integer
		On Error Resume Next
		Dim result As Integer = -1

		Dim oApp As Object = GetObject(, "Outlook.Application")
		Dim created As Boolean = False
		If Err.Number = 429 Then
			oApp = CreateObject("Outlook.application")
			created = True
		End If
		If oApp Is Nothing Then Return Nothing

		Dim parentFolders As Object
		Dim subFolders As Object
		Dim foundFolder As Boolean = False
		Dim subfolderList As Integer = 0
		Dim folderList As Integer = 0

		parentFolders = oApp.Session.Folders
		If parentFolders IsNot Nothing Then
			Dim parentCount As Integer = parentFolders.Count
			For folderList = 1 To parentCount
				subFolders = parentFolders(folderList).Folders
				Dim subCount As Integer = subFolders.Count
				For subfolderList = 1 To subCount
					Dim foldName As String = subFolders(subfolderList).Name.tolower
					If foldName.ToLower = inboxFolder.ToLower Then
						foundFolder = True
						result = 0
						Exit For
					End If
				Next
				If Not foundFolder Then
					subFolders.Add(inboxFolder)
					result = 1
				End If
				' Exit For ends the outer loop after the first top-level folder, so other stores
				' are neither searched nor changed.
				Exit For
			Next
		End If

		parentFolders = Nothing
		subFolders = Nothing
		If created Then oApp = Nothing
		Return result
	End Function
#End Region

End Class
