' Holds the application's shared settings, its startup and shutdown steps, and per-table
' validation and upkeep for the data rows it stores. ApplicationOpen fixes the thread culture,
' then initializes preferences, logging and licensing, and finally runs the OutlookExists,
' WordExists and ExcelExists checks. Those checks set the AppOutlookActive flag that AppFeatures
' reads, so AppFeatures gives its full answer only after ApplicationOpen has run, and
' ApplicationClose puts back the culture that ApplicationOpen saved. ValidateInput routes a
' DataRow to a table-specific validator, which edits the row between BeginEdit and EndEdit and
' returns an empty string on success or a message to show. VerifyFileBeans and ExportInternetLinks
' read whole tables through gData and either write the rows back or write them to a text file.
Imports System.IO

Friend NotInheritable Class gApp

#Region " Declare Variables "

    ''' <summary>
    ''' Culture the thread had before ApplicationOpen replaced it. ApplicationClose restores it only
    ''' when it is not Nothing, so closing without having opened leaves the thread culture alone.
    ''' </summary>
    Private Shared _currentCulture As System.Globalization.CultureInfo

    Friend Shared LicenseResultsMessage As String = ""

    Friend Shared AppLicenseKey As String = "<APP_LICENSE_KEY>"

    ''' <summary>
    ''' Copied into gLicense._licenseRequired by ApplicationOpen just before RegisterLicense runs,
    ''' so changing it after startup does not affect that registration.
    ''' </summary>
    Friend Shared AppRequiresLicense As Boolean = True

    ''' <summary>
    ''' The same assembly name is used by VerifyDefaultDatabase to name the default database file.
    ''' </summary>
    Friend Shared AppTitle As String = My.Application.Info.AssemblyName
    Friend Shared AppDescription As String = "Desktop Utilities for Windows®"
    Friend Shared AppWebAddress As String = "https://www.desktop-utilities.example"
    Friend Shared AppHelpSite As String = "https://help.desktop-utilities.example/videos"
    Friend Shared AppEmailAddress As String = "info@desktop-utilities.example"
    Friend Shared AppParentCompany As String = "Selvizo, LLC"

    ''' <summary>
    ''' These three flags start False and are overwritten by ApplicationOpen from the existence
    ''' checks. AppFeatures reads AppOutlookActive to decide whether to hide the text search entry.
    ''' </summary>
    Friend Shared AppWordActive As Boolean = False
    Friend Shared AppExcelActive As Boolean = False
    Friend Shared AppOutlookActive As Boolean = False

    '''<summary>
    ''' BeanFeatures (|) list is filtered by the function AppFeatures.
    ''' If you need to add/delete any items, add them in between the vertical bars (|)
    '''</summary>
    Friend Shared BeanFeatures As String = "~Administration|Backup & File Synchronization|Address Book|Desktop Notes|Text Search in Files|Financial Calculators|Measurement Converter|Text Search in Outlook|PDF File Merger|Desktop Shortcuts|Internet Links|Zic-Zac-Zoe|Report: My Computer|Report: Files & Folders|Label Maker"
    ''' <summary>
    ''' Bar-separated list in the same format as BeanFeatures, built from two literals joined with
    ''' &amp;. The first literal ends with a bar, so the joined string keeps exactly one separator
    ''' between the two halves.
    ''' </summary>
    Friend Shared AdminUtilities As String = "1. Copy JellyBeans To App Folder (In VS)|2. Code-Sign JellyBeans (In VS)|3. Switch Data Folders|4. Backup: Zip & Copy Folders (Close All Apps)|5. Backup: Run Sync Utilities (Close All Apps)|" _
        & "JellyBeans Sales|Count Code Lines|Create Key IDs|License Code: Create List|License Code: Validate|Scramble Text|Unscramble Text|Zip Folder|UnZip Folder|Export Internet Links to Text File|Selvizo: Copy App to Folder|Selvizo: Sign GameTrax"

    ''' <summary>
    ''' When this is set, ApplicationClose launches this path instead of clearing temp files. When
    ''' it is left empty, shutdown only cleans up.
    ''' </summary>
    Friend Shared UpdaterPath As String = ""

    '''<summary>
    ''' Do not include extension in these file names.
    '''</summary>
    Friend Shared TBL_BACKUP As String = "Backup_Beans"     ' Table
    ''' <summary>
    ''' These names double as the Case labels in ValidateInput, so a table name that matches none of
    ''' them is passed through without validation.
    ''' </summary>
    Friend Shared TBL_ADDRESSBK As String = "AddressBk_Beans"   ' Table
    Friend Shared TBL_LABELS As String = "Label_Beans"   ' Table
    Friend Shared TBL_SHORTCUTS As String = "Shortcut_Beans"          ' Table
    Friend Shared TBL_INTERNET As String = "Internet_Beans"           ' Table
    Friend Shared TBL_SALES As String = "Sales_Beans"     ' Table

#End Region

#Region " App Startup and Shutdown "

    '''<summary>
    ''' Returns the list of features, without the ones not available on this computer.
    '''</summary>
    Friend Shared Function AppFeatures() As String
        ' Starts from the full list and only removes items. Removal matches the exact text
        ' including the trailing bar, so renaming an entry in BeanFeatures requires the same
        ' change here.
        Dim returnValue As String = BeanFeatures
        Try
            ' The leading tilde is part of the match, so Administration is dropped unless
            ' gUtils.IsThisMyComputer returns True.
            If Not gUtils.IsThisMyComputer() Then returnValue = returnValue.Replace("~Administration|", "")
            ' Reads the flag set by ApplicationOpen; before that call it is still False and the
            ' entry is removed. Example: on a machine that passes neither check, the list starts
            ' at 'Backup & File Synchronization' and skips the text search entry.
            If Not AppOutlookActive Then returnValue = returnValue.Replace("Text Search in Outlook|", "")

        Catch ex As Exception
            ' On failure, the removals already made are kept and the partial result is still
            ' returned.
            gLogs.WriteToLog(ex, False, "")
        End Try

        Return returnValue
    End Function

    '''<summary>
    ''' The main startup sub for the app.
    ''' Initializes the preference file, the log file and the license,
    ''' and checks for Outlook, Word and Excel.
    ''' </summary>
    Friend Shared Function ApplicationOpen() As Boolean
        Dim returnValue As Boolean = False
        Try

            ' en-US is chosen and its short date pattern forced to MM/dd/yyyy, so IsDate, CDate
            ' and date ToString calls in the app use one layout whatever the user's regional
            ' settings.
            Dim theCultureInfo As New System.Globalization.CultureInfo("en-US")
            ' Captured before the switch so that ApplicationClose can restore it.
            _currentCulture = System.Threading.Thread.CurrentThread.CurrentCulture

            theCultureInfo.DateTimeFormat.ShortDatePattern = "MM/dd/yyyy"
            ' This affects only the calling thread; other threads keep their own culture.
            System.Threading.Thread.CurrentThread.CurrentCulture = theCultureInfo

            ' Initialize preferences file.
            gPrefs.InitializePrefsFile()

            ' Initialize the log file.
            gLogs.InitializeLogFile()

            ' Must be assigned before RegisterLicense, which runs on the next line.
            gLicense._licenseRequired = AppRequiresLicense
            gLicense.RegisterLicense()

            ' These existence checks run only after preferences, logging and licensing succeeded,
            ' because any exception above skips them.
            AppOutlookActive = gOutlook.OutlookExists()

            AppWordActive = gUtils.WordExists()

            AppExcelActive = gExcel.ExcelExists()

            ' Reached only if every step above returned without throwing. Any exception is logged
            ' and makes the caller receive False.
            returnValue = True
        Catch ex As Exception
            gLogs.WriteToLog(ex, True, "")
            ' Exit the Application.
            returnValue = False
        Finally

        End Try
        Return returnValue
    End Function

    ''' <summary>
    ''' Makes sure a database path is recorded in gData.AppLastOpenDatabase. With no path stored, it
    ''' builds one in the user folder and creates the file there. With a path already stored, it
    ''' keeps that path. Returns True when a path ends up stored.
    ''' </summary>
    Friend Shared Function VerifyDefaultDatabase() As Boolean
        Dim returnValue As Boolean = False

        Dim tempDatabaseFile As String = ""
        Dim tempConnectionString As String = ""

        Try
            ' If the Prefs file does not specify a default database file, create the default database in the user folder.

            Dim tempData As String = gData.AppLastOpenDatabase
            If tempData.Length = 0 Then
                ' Create Database
                tempDatabaseFile = gUtils.UserFolderPath()
                ' The folder path is joined without adding a separator, so gUtils.UserFolderPath
                ' must return a path ending in one. Example: an assembly named Beans gives
                ' Beans_Data.bdf in that folder.
                tempDatabaseFile = tempDatabaseFile & My.Application.Info.AssemblyName & "_Data.bdf"
                ' If the file already exists, tempData stays empty, so the method returns False
                ' and AppLastOpenDatabase is left as it was.
                If File.Exists(tempDatabaseFile) Then
                    ' Don't create another database

                Else
                    ' Create a new Database
                    If gData.BDFCreateDatabase(tempDatabaseFile, True, False) Then
                        ' Only a successful create records the new path.
                        tempData = tempDatabaseFile

                    End If

                End If

            Else
                tempConnectionString = gData.BDFCreateConnectionString(tempData, False, False, False, False)

            End If

            ' True only when a path was already stored or a new database was just created.
            If tempData.Length > 0 Then
                gData.AppLastOpenDatabase = tempData
                returnValue = True
            End If

        Catch ex As Exception
            gLogs.WriteToLog(ex, True, "")
            returnValue = False
        End Try

        Return returnValue
    End Function

    '''   <summary>
    ''' The main shutdown sub for the app.
    ''' </summary>
    Friend Shared Sub ApplicationClose()

        Try
            ' The culture is restored first, so it is back in place before the cleanup or the
            ' launch below can throw.
            If _currentCulture IsNot Nothing Then System.Threading.Thread.CurrentThread.CurrentCulture = _currentCulture

            ' Either cleans temp files or launches the updater, never both in one close.
            If UpdaterPath.Length = 0 Then
                gUtils.CleanupTempFiles("", True)

            Else
                gUtils.LaunchFile(UpdaterPath, 0, 0)

            End If

        Catch ex As Exception
            gLogs.WriteToLog(ex, False, "")
        End Try

    End Sub

    Friend Shared Sub ShowAboutInfo()
        Dim theMessage As String = ""
        ' VersionBuild(True) supplies the version line shown under the description.
        Dim theVersion As String = gUtils.VersionBuild(True)
        Dim crlfs As String = vbCrLf & vbCrLf
        Try
            ' The message is the description, the version on the next line, then a blank line and
            ' the web address. The title is built from AppTitle.
            theMessage = AppDescription & vbCrLf _
                & theVersion & crlfs _
                & "Visit us online at " & AppWebAddress
            dlgMessage.ShowMessage(theMessage, "Welcome to " & AppTitle, "fMain")

        Catch ex As Exception
            gLogs.WriteToLog(ex, False, "")
        End Try
    End Sub

#End Region

#Region " Update Database Update Methods "

    ''' <summary>
    ''' Sets each Desktop Shortcuts row's File_Status to "Yes" or "No" by checking its file or folder on
    ''' disk, and marks or unmarks missing entries in File_Name.
    ''' </summary>
    Friend Shared Function VerifyFileBeans() As Boolean
        Dim returnValue As Boolean = False
        Dim theData As DataTable = Nothing
        Dim theConnectionString As String = gData.CurrentConnectionString
        Dim theTableName As String = TBL_SHORTCUTS
        ' The same field and type lists are passed to both the read and each save, so every saved
        ' row carries exactly these six text columns.
        Dim theFieldNames As String = "KeyID|File_Name|File_Path|File_Status|File_Description|Is_Folder"
        Dim theFieldTypes As String = "VARCHAR|VARCHAR|VARCHAR|VARCHAR|VARCHAR|VARCHAR"
        Dim theFilePath As String = ""
        Dim theFileStatus As String = ""
        Dim isExisting As String = ""
        Dim isFolder As String = ""
        Dim recsUpdated As Integer = 0
        Dim cx As Integer = 0

        Try
            theData = gData.BDFReadData(theConnectionString, theTableName, theFieldNames, theFieldTypes, False, "", "")
            If theData IsNot Nothing Then
                With theData
                    ' Loop thru each record and verify the file or folder exists.
                    cx = 0
                    ' Index loop over all rows; each row is saved on its own inside the loop
                    ' rather than as one batch.
                    While cx <= .Rows.Count - 1

                        ' Get the file path of the current row.
                        theFilePath = .Rows(cx)("File_Path").ToString
                        If theFilePath.Length > 0 Then
                            isFolder = .Rows(cx)("Is_Folder").ToString
                            theFileStatus = .Rows(cx)("File_Status").ToString
                            ' Assumes the target exists, then downgrades to No when the check
                            ' fails. Is_Folder must be exactly 'Yes' to check a directory; any
                            ' other value is checked as a file.
                            isExisting = "Yes"
                            If isFolder = "Yes" Then
                                ' Check that the directory exists.
                                If Directory.Exists(theFilePath) Then
                                Else
                                    isExisting = "No"
                                End If
                            Else
                                ' Check if the file exists.
                                If File.Exists(theFilePath) Then
                                Else
                                    isExisting = "No"
                                End If
                            End If

                        End If
                        ' Update the File_Status field.
                        .Rows(cx).BeginEdit()
                        .Rows(cx)("File_Status") = isExisting
                        ' Check if the File_Name of .FileBeans needs edited.
                        Dim fileName As String = .Rows(cx)("File_Name").ToString

                        ' Example: a missing target named 'Notes.txt' becomes '*MISSING:
                        ' Notes.txt'. Once the target exists again, Replace drops the marker and
                        ' Trim removes the two spaces, restoring 'Notes.txt'.
                        If isExisting = "No" Then
                            .Rows(cx)("File_Name") = AddMissingToFileName(fileName)
                        Else
                            If fileName.StartsWith("*MISSING:") Then
                                fileName = fileName.Replace("*MISSING:", "").Trim
                                .Rows(cx)("File_Name") = fileName
                            End If
                        End If
                        .Rows(cx).EndEdit()

                        ' Every row is saved whether or not it changed; a positive result from the
                        ' save counts as one updated record.
                        Dim tempResult As Integer = gData.BDFSaveDataRow(.Rows(cx), theConnectionString, theTableName, theFieldNames, theFieldTypes)
                        If tempResult > 0 Then recsUpdated += 1

                        cx += 1
                    End While

                End With

            End If
            ' True when at least one row save reported a positive count. A Nothing or empty table
            ' gives False.
            returnValue = (recsUpdated > 0)

        Catch ex As Exception
            gLogs.WriteToLog(ex, False, "")

        Finally

            ' The log line below sits in Finally, so the count is recorded even when the loop
            ' stops on an exception, showing how many rows were saved before it.
            theData = Nothing

            ' Make a record in the log file.
            gLogs.WriteErrorLog(FormatNumber(recsUpdated, 0) & " FileBean Records Updated (File_Status)" _
                & vbCrLf & Date.Now.ToString & vbCrLf, "", False)

        End Try

        Return returnValue

    End Function

    ''' <summary>
    ''' Adds the marker with two spaces after the colon, at most once: a name already starting with
    ''' '*MISSING:' is returned unchanged. A Nothing argument makes StartsWith throw, and the catch
    ''' then returns Nothing.
    ''' </summary>
    Friend Shared Function AddMissingToFileName(fileName As String) As String
        Dim returnValue As String = fileName

        Try
            If Not fileName.StartsWith("*MISSING:") Then
                returnValue = "*MISSING:  " & fileName

            End If

        Catch ex As Exception
            returnValue = fileName
        End Try

        Return returnValue
    End Function

#End Region

#Region " Online Help "

    Friend Shared Sub ShowHelpTopic(formName As String)
        ' Any error raised while opening the help site is ignored, so a failure shows nothing to
        ' the user.
        On Error Resume Next

        Call gUtils.OpenWebSite(AppHelpSite)

    End Sub

#End Region

#Region " Validate Input Values "

    ''' <summary>
    ''' Returns an empty string when the row passes or the table has no validator, and otherwise a
    ''' message for the user. Rows for TBL_BACKUP, and for any unmatched table name, pass unchecked.
    ''' Validators also fill derived and default fields directly in the row.
    ''' </summary>
    Friend Shared Function ValidateInput(ByRef dRow As DataRow,
                                         isImporting As Boolean,
                                         tableName As String) As String
        Dim returnValue As String = ""

        Try
            Select Case tableName
                Case TBL_BACKUP
                Case TBL_ADDRESSBK
                    returnValue = ValidateAddressBkBean(dRow, isImporting)
                Case TBL_LABELS
                    returnValue = ValidateLabelBean(dRow, isImporting)
                Case TBL_INTERNET
                    returnValue = ValidateInternetBean(dRow, isImporting)
                Case TBL_SHORTCUTS
                    returnValue = ValidateShortcutBean(dRow, isImporting)
                Case TBL_SALES
                    returnValue = ValidateSalesBean(dRow, isImporting)
            End Select

        Catch ex As Exception
            ' An exception becomes a non-empty result, so callers treat it the same as a failed
            ' validation.
            returnValue = ex.Message & vbCrLf & ex.ToString
        End Try

        Return returnValue
    End Function

    ''' <summary>
    ''' Checks run in order and stop at the first failure. On import, a missing category is filled
    ''' with 'Imported' instead of failing, but a missing Label_Name fails in both modes.
    ''' </summary>
    Private Shared Function ValidateLabelBean(ByRef dRow As DataRow,
                                              isImporting As Boolean) As String
        Dim returnValue As String = ""

        Try

            ' EndEdit in Finally pairs with this BeginEdit, and Exit Try still runs Finally, so
            ' values set before an early exit, such as the 'Imported' category, stay in the row.
            dRow.BeginEdit()

            '  Check Category value.  If importing, set to 'Imported' if no value exists.
            If dRow("Label_Category").ToString.Length = 0 Then
                If isImporting Then
                    dRow("Label_Category") = "Imported"
                Else
                    returnValue = "Please select a Category, Or click 'Add Category' to add a new value."
                    Exit Try
                End If
            End If

            ' Check Label_Name field.
            If dRow("Label_Name").ToString.Length = 0 Then
                returnValue = "Please enter a unique name for this Label."
                Exit Try
            End If

        Catch ex As Exception
            returnValue = ex.Message & vbCrLf & ex.ToString
        Finally
            dRow.EndEdit()
        End Try

        Return returnValue

    End Function

    ''' <summary>
    ''' Builds Full_Name as 'Last, First Middle' or the company name, and Full_Address from a 'First
    ''' Middle Last' line plus the address parts. It also derives Contact_Age, Contact_Next_Birthday
    ''' and Next_Birthday_Month from Contact_Birthday.
    ''' </summary>
    Private Shared Function ValidateAddressBkBean(ByRef dRow As DataRow,
                                                  isImporting As Boolean) As String
        Dim returnValue As String = ""
        Dim fullAddress As String = ""
        Dim lastFirstName As String = ""
        Dim fullName As String = ""

        Try

            dRow.BeginEdit()

            '  Check Category value.  If importing, set to 'Imported' if no value exists.
            If dRow("Contact_Category").ToString.Length = 0 Then
                If isImporting Then
                    dRow("Contact_Category") = "Imported"
                Else
                    returnValue = "Please select a Category, or click 'Add Category' to add a new value."
                    Exit Try
                End If
            End If

            ' Check Company_Name and Last_Name fields.
            lastFirstName = ""
            ' A company name takes precedence over all personal name parts. Example: with no
            ' company, Last_Name Smith, First_Name Ann and Middle_Name B give 'Smith, Ann B'.
            If dRow("Company_Name").ToString.Length > 0 Then
                lastFirstName = dRow("Company_Name").ToString
            Else
                If dRow("Last_Name").ToString.Length > 0 Then
                    lastFirstName = dRow("Last_Name").ToString
                End If
                If dRow("First_Name").ToString.Length > 0 Then
                    lastFirstName = lastFirstName & ", " & dRow("First_Name").ToString
                End If
                If dRow("Middle_Name").ToString.Length > 0 Then
                    lastFirstName = lastFirstName & " " & dRow("Middle_Name").ToString
                End If
            End If
            lastFirstName = lastFirstName.Trim
            If lastFirstName.Length = 0 Then
                returnValue = "Please enter either a Company name, or the First and Last Name."
                Exit Try
            End If
            dRow("Full_Name") = lastFirstName

            ' For first name concatenated to display name, reverse the 
            ' previous order of the first and last name.
            fullName = ""
            ' Same precedence as above but the opposite order: the same person gives 'Ann B
            ' Smith', which becomes the first line of the address.
            If dRow("Company_Name").ToString.Length > 0 Then
                fullName = dRow("Company_Name").ToString
            Else
                If dRow("First_Name").ToString.Length > 0 Then
                    fullName = dRow("First_Name").ToString
                End If
                If dRow("Middle_Name").ToString.Length > 0 Then
                    fullName = fullName & " " & dRow("Middle_Name").ToString
                End If
                If dRow("Last_Name").ToString.Length > 0 Then
                    fullName = fullName & " " & dRow("Last_Name").ToString
                End If
            End If

            ' Create the Full_Address value.
            fullAddress = fullName & vbCrLf
            ' Example: Address '1 Main St', City 'Town', State 'ST', Zip '00000' and Country 'USA'
            ' give the lines '1 Main St' and 'Town, ST 00000 USA'. State and zip are added only
            ' when a city is present, while the country is added regardless.
            If dRow("Address").ToString.Length > 0 Then
                fullAddress = fullAddress & dRow("Address").ToString & vbCrLf
            End If
            If dRow("City_Name").ToString.Length > 0 Then
                fullAddress = fullAddress & dRow("City_Name").ToString
                If dRow("State_Name").ToString.Length > 0 Then
                    fullAddress = fullAddress & ", " & dRow("State_Name").ToString
                End If
                If dRow("Zip_Code").ToString.Length > 0 Then
                    fullAddress = fullAddress & " " & dRow("Zip_Code").ToString
                End If
            End If
            If dRow("Country").ToString.Length > 0 Then
                fullAddress = fullAddress & " " & dRow("Country").ToString
            End If
            fullAddress = fullAddress.Trim
            If fullAddress.Length = 0 Then
                If isImporting Then
                    fullAddress = "101 Somewhere" & vbCrLf & "AnyCity, MN 00000 USA"
                Else
                    returnValue = "Please enter some Address Information."
                    Exit Try
                End If

            End If
            dRow("Full_Address") = fullAddress

            ' BIRTHDAY and AGE
            ' Read the Contact_Birthday field.
            ' Calculate the age and assign to Contact_Age (integer field)
            ' Convert the Contact_Next_Birthday to a date field

            Dim theBirthDay As String = ""
            ' From here fullAddress is reused as a scratch string for the age and next-birthday
            ' results; Full_Address has already been stored.
            fullAddress = "0"

            ' Both Nothing and DBNull count as no birthday, which leaves the age at 0.
            If dRow("Contact_Birthday") IsNot Nothing Then
                If dRow("Contact_Birthday") IsNot DBNull.Value Then
                    theBirthDay = dRow("Contact_Birthday").ToString
                End If
            End If

            ' Calculate the age (integer) and convert the next birthday to a date.
            If theBirthDay.Length > 0 Then
                fullAddress = gUtils.CurrentAge(theBirthDay)
            End If
            ' Any non-numeric result from CurrentAge falls back to 0, so the CInt below receives a
            ' number.
            If Not IsNumeric(fullAddress) Then fullAddress = "0"
            dRow("Contact_Age") = CInt(fullAddress)

            fullAddress = ""
            ' Cleared first, so a removed or unparseable birthday does not leave an old date
            ' behind.
            dRow("Contact_Next_Birthday") = DBNull.Value
            If theBirthDay.Length > 0 Then
                fullAddress = gUtils.NextBirthday(theBirthDay)
                If IsDate(fullAddress) Then
                    dRow("Contact_Next_Birthday") = CDate(fullAddress)
                End If
            End If

            theBirthDay = ""
            If fullAddress.Length > 0 Then
                ' Formats as the year, ' - ', then the month padded to two digits, so month 3 ends
                ' in ' - 03' and four-digit years sort as text in date order. With no next
                ' birthday, the field is set to an empty string.
                If IsDate(fullAddress) Then theBirthDay = CDate(fullAddress).Year.ToString & " - " _
                                                        & CDate(fullAddress).Month.ToString.PadLeft(2, "0"c)
            End If
            dRow("Next_Birthday_Month") = theBirthDay

        Catch ex As Exception
            returnValue = ex.Message & vbCrLf & ex.ToString
        Finally
            dRow.EndEdit()
        End Try

        Return returnValue

    End Function

    ''' <summary>
    ''' Requires a File_Name. When File_Status is empty, a '*MISSING:' marker is stripped from the
    ''' name; rows that already have a status keep their name, since VerifyFileBeans sets both
    ''' File_Status and the marker.
    ''' </summary>
    Private Shared Function ValidateShortcutBean(ByRef dRow As DataRow,
                                                 isImporting As Boolean) As String
        Dim returnValue As String = ""
        Dim fileName As String = ""

        Try

            dRow.BeginEdit()

            ' Check File_Name field must have a value.
            If dRow("File_Name").ToString.Length = 0 Then
                returnValue = "Please click either the File or Folder button to select a target."
                Exit Try
            End If

            fileName = dRow("File_Name").ToString

            ' Adjust the File_Name field if needed, the File_Name field might be prepended
            ' with the word *MISSING: when the database is read and file does not exist.

            If dRow("File_Status").ToString.Length = 0 Then

                If fileName.StartsWith("*MISSING:") Then
                    fileName = fileName.Replace("*MISSING:", "").Trim
                    dRow("File_Name") = fileName
                End If

            End If

        Catch ex As Exception
            returnValue = ex.Message & vbCrLf & ex.ToString
        Finally
            dRow.EndEdit()
        End Try

        Return returnValue
    End Function

    ''' <summary>
    ''' Fills defaults from the SalesSettings preferences and builds the display name, the address
    ''' and a SalesBeans_ID label. It also derives the transaction period fields and recomputes the
    ''' money fields from quantity, price, fee formula and tax. It stops at the first missing
    ''' product, name or address.
    ''' </summary>
    Private Shared Function ValidateSalesBean(ByRef dRow As DataRow,
                                              isImporting As Boolean) As String
        Dim returnValue As String = ""
        Dim fullAddress As String = ""
        Dim fullName As String = ""
        Dim idRecName As String = ""
        ' These locals are the values written back when the row's numbers are missing or not
        ' numeric: quantity 1, and 0 for price and all amounts.
        Dim productQty As Integer = 1
        Dim productPrice As Double = 0.0
        Dim mrchntFee As Double = 0
        Dim salesTax As Double = 0.0
        Dim totalOrder As Double = 0.0
        Dim netOrder As Double = 0.0

        Try
            dRow.BeginEdit()

            ' Check Product_Name field.
            If dRow("Product_Name").ToString.Length = 0 Then
                If isImporting Then
                    dRow("Product_Name") = "<New Product>"
                Else
                    returnValue = "Please Select a Product, Or click 'Add Product' to add a new value."
                    Exit Try
                End If
            End If
            ' idRecName collects the SalesBeans_ID text: the product, then ': ' with the company
            ' or 'Last, First', then the year and month. Example: product 'Widget', no company,
            ' Smith and Ann give 'Widget: Smith, Ann', and a transaction date in March adds the
            ' year followed by '-03'.
            idRecName = dRow("Product_Name").ToString

            ' Validate name info.  Must have a company name, Or the first and last names.
            fullName = ""
            If dRow("Company_Name").ToString.Length > 0 Then
                fullName = dRow("Company_Name").ToString
                idRecName = idRecName & ": " & dRow("Company_Name").ToString
            Else
                If dRow("First_Name").ToString.Length > 0 Then
                    fullName = dRow("First_Name").ToString
                End If
                If dRow("Middle_Name").ToString.Length > 0 Then
                    fullName = fullName & " " & dRow("Middle_Name").ToString
                End If
                If dRow("Last_Name").ToString.Length > 0 Then
                    fullName = fullName & " " & dRow("Last_Name").ToString
                    idRecName = idRecName & ": " & dRow("Last_Name").ToString
                    If dRow("First_Name").ToString.Length > 0 Then
                        idRecName = idRecName & ", " & dRow("First_Name").ToString
                    End If
                End If
            End If
            fullName = fullName.Trim
            If fullName.Length = 0 Then
                returnValue = "Please enter either a Company name, or the First and Last Name."
                Exit Try
            End If

            ' Create the Full_Address value.
            dRow("Full_Name") = fullName
            fullAddress = fullName & vbCrLf
            If dRow("Address").ToString.Length > 0 Then
                fullAddress = fullAddress & dRow("Address").ToString & vbCrLf
            End If
            If dRow("City_Name").ToString.Length > 0 Then
                fullAddress = fullAddress & dRow("City_Name").ToString
                If dRow("State_Name").ToString.Length > 0 Then
                    fullAddress = fullAddress & ", " & dRow("State_Name").ToString
                End If
                If dRow("Zip_Code").ToString.Length > 0 Then
                    fullAddress = fullAddress & " " & dRow("Zip_Code").ToString
                End If
            End If
            If dRow("Country").ToString.Length > 0 Then
                fullAddress = fullAddress & " " & dRow("Country").ToString
            End If
            fullAddress = fullAddress.Trim
            If fullAddress.Length = 0 Then
                returnValue = "Please enter some Address Information."
                Exit Try
            End If
            dRow("Full_Address") = fullAddress

            ' Add the License Key generator if needed.
            fullAddress = dRow("Key_Code_Generator").ToString
            ' The generator value, whether taken from the row or from the SalesKeyGenerator
            ' setting, is written back to the row even when empty.
            If fullAddress.Length = 0 Then
                ' Read the code generator saved by Sales Settings.
                fullAddress = gPrefs.ReadSetting("SalesSettings", "SalesKeyGenerator", False)
            End If
            dRow("Key_Code_Generator") = fullAddress

            ' A key is generated only when a generator is known and the row has no key, so an
            ' existing License_Key is not replaced here.
            If fullAddress.Length > 0 Then
                If dRow("License_Key").ToString.Length = 0 Then
                    dRow("License_Key") = gLicense.GenerateKeyCodeByName(fullAddress)
                End If
            End If

            ' The product version and the e-mail template also come from Sales Settings if needed.
            If dRow("Product_Version").ToString.Length = 0 Then
                dRow("Product_Version") = gPrefs.ReadSetting("SalesSettings", "SalesProductVersion", False)
            End If
            If dRow("Email_Template").ToString.Length = 0 Then
                dRow("Email_Template") = gPrefs.ReadSetting("SalesSettings", "SalesEmailTemplate", False)
            End If

            ' The period fields are cleared before they are recomputed, so a row whose date is
            ' removed or is not a valid date ends up with them empty.
            dRow("Transaction_Quarter") = ""
            dRow("Transaction_Year") = ""
            dRow("Transaction_Year_Month") = ""
            fullAddress = ""

            If dRow("Transaction_Date") IsNot Nothing Then
                If dRow("Transaction_Date") IsNot DBNull.Value Then
                    fullAddress = dRow("Transaction_Date").ToString
                    If fullAddress.Length > 0 Then
                        If IsDate(fullAddress) Then
                            ' Transaction_Year_Month uses '-' without spaces, unlike the ' - ' in
                            ' Next_Birthday_Month of the address book.
                            Dim theQuarter As String = gUtils.QuarterByDate(fullAddress)
                            dRow("Transaction_Quarter") = "Qtr " & theQuarter
                            dRow("Transaction_Year") = CDate(fullAddress).Year.ToString
                            theQuarter = CDate(fullAddress).Year.ToString _
                                & "-" & CDate(fullAddress).Month.ToString.PadLeft(2, "0"c)
                            dRow("Transaction_Year_Month") = theQuarter
                            idRecName = idRecName & " " & theQuarter
                        End If
                    End If
                End If
            End If
            dRow("SalesBeans_ID") = idRecName

            ' What is current number of items ordered?
            If dRow("Product_Qty").ToString.Length > 0 Then
                If IsNumeric(dRow("Product_Qty").ToString) Then
                    productQty = CInt(dRow("Product_Qty").ToString)
                    ' Is item price known?
                    If dRow("Product_Price").ToString.Length > 0 Then
                        If IsNumeric(dRow("Product_Price").ToString) Then
                            productPrice = CDbl(dRow("Product_Price").ToString)
                            ' Calculate the total cost of items.
                            totalOrder = productQty * productPrice
                        End If
                    End If
                End If
            End If

            ' Does Fee_Formula field have a value?
            ' Calculate the merchant fee and the net amount of the order (total order less merchant fee less sales tax).
            If dRow("Merchant_Name").ToString.Length = 0 Then
                dRow("Merchant_Name") = SalesDefaultMerchant()
            End If
            ' The row's own Fee_Formula wins. The default is used, and stored in the row, only
            ' when the row has no formula, so a per-row formula survives later validations.
            fullName = SalesDefaultFormula()
            If dRow("Fee_Formula").ToString.Length = 0 Then
                dRow("Fee_Formula") = fullName
            Else
                fullName = dRow("Fee_Formula").ToString
            End If
            netOrder = totalOrder
            ' When the total is 0, neither the fee nor the tax is read, so Merchant_Fee and
            ' Sales_Tax are written back as 0 and Net_Order equals the total.
            If totalOrder > 0 Then
                If fullName.Length > 0 Then
                    ' [Total_Order] is replaced by the total's text, and the expression is
                    ' evaluated by DataTable.Compute on an empty table, which handles plain
                    ' arithmetic. Example: the default formula with a total of 20 becomes ((20 *
                    ' 0.0349) + 0.49), which is 1.188.
                    fullName = fullName.Replace("[Total_Order]", totalOrder.ToString)
                    Dim theTable As DataTable = New DataTable
                    Dim theResult As Object = theTable.Compute(fullName, Nothing)
                    If theResult IsNot Nothing Then
                        ' A Nothing or non-numeric result leaves the fee at 0.
                        If IsNumeric(theResult) Then mrchntFee = CDbl(theResult)
                    End If
                End If
                ' Calculate net order amount.
                netOrder = totalOrder - mrchntFee
                ' Subtract sales tax from the net order amount.
                If dRow("Sales_Tax").ToString.Length > 0 Then
                    ' Continuing the example, the net is 20 - 1.188 = 18.812, and a Sales_Tax of
                    ' 1.5 leaves 17.312.
                    If IsNumeric(dRow("Sales_Tax").ToString) Then
                        salesTax = CDbl(dRow("Sales_Tax").ToString)
                        netOrder = netOrder - salesTax
                    End If
                End If
            End If

            ' Update the alterable fields in this record.
            dRow("Product_Qty") = productQty
            ' All six money fields are rewritten from the locals, replacing whatever the row held
            ' with the computed numbers.
            dRow("Product_Price") = productPrice
            dRow("Merchant_Fee") = mrchntFee
            dRow("Sales_Tax") = salesTax
            dRow("Total_Order") = totalOrder
            dRow("Net_Order") = netOrder

        Catch ex As Exception
            returnValue = ex.Message & vbCrLf & ex.ToString
        Finally
            dRow.EndEdit()
        End Try

        Return returnValue

    End Function

    ''' <summary>
    ''' A missing Link_Name is generated on import, while a missing Link_URL fails in both modes.
    ''' </summary>
    Private Shared Function ValidateInternetBean(ByRef dRow As DataRow,
                                                 isImporting As Boolean) As String
        Dim returnValue As String = ""
        Dim fileSize As Integer = 0

        Try

            dRow.BeginEdit()

            If dRow("Link_Name").ToString.Length = 0 Then
                If isImporting Then
                    ' Builds a 12-character code from the current time as an OLE Automation date,
                    ' with the decimal point and any comma removed, then padded with zeros or cut
                    ' to 12 characters. Example: a value of 12345.678 gives '12345678', which is
                    ' padded to '123456780000'.
                    Dim theCode As String = Date.Now.ToOADate.ToString
                    theCode = theCode.Replace(".", "")
                    theCode = theCode.Replace(",", "")
                    If theCode.Length < 12 Then
                        theCode = theCode.PadRight(12, "0"c)
                    ElseIf theCode.Length > 12 Then
                        theCode = theCode.Substring(0, 12)
                    End If
                    dRow("Link_Name") = "Link No. " & theCode
                Else
                    returnValue = "Please enter a Link Name."
                    Exit Try
                End If
            End If

            If dRow("Link_URL").ToString.Length = 0 Then
                ' No Exit Try is needed because this is the last check; the message is returned
                ' after EndEdit runs.
                returnValue = "Please enter a Link URL (Address)."
            End If

        Catch ex As Exception
            returnValue = ex.Message & vbCrLf & ex.ToString
        Finally
            dRow.EndEdit()
        End Try

        Return returnValue

    End Function

    '''<summary>
    ''' This function returns the default formula used to calculate the amount of a Merchant's fee.
    '''   https://www.paypal.com/us/webapps/mpp/paypal-fees#transactionfeecalculator
    ''' The [Total_Order] value is replaced by the total value of the order.
    '''</summary>
    Friend Shared Function SalesDefaultFormula() As String
        ' [Total_Order] is the only placeholder ValidateSalesBean replaces before evaluating the
        ' formula, so the rest of any formula must be an expression that DataTable.Compute
        ' accepts.
        Dim returnValue As String = ""
        Try
            returnValue = "(([Total_Order] * 0.0349) + 0.49)"

        Catch ex As Exception
            returnValue = "(([Total_Order] * 0.0349) + 0.49)"
        End Try

        Return returnValue
    End Function

    ''' <summary>
    ''' This is the name ValidateSalesBean writes to Merchant_Name when the row has none.
    ''' </summary>
    Friend Shared Function SalesDefaultMerchant() As String
        Dim returnValue As String = ""
        Try
            returnValue = "PayPal"

        Catch ex As Exception
            returnValue = "PayPal"
        End Try

        Return returnValue
    End Function

#End Region

#Region " Format Beans Data "

    ''' <summary>
    ''' Writes every Internet_Beans row, sorted by Link_Name, to a text file the user chooses. Each
    ''' link gives its name, its URL, the login name and password when present, then a blank line.
    ''' Nothing is written when there is no connection string, no rows, or the save dialog returns
    ''' no path.
    ''' </summary>
    Friend Shared Sub ExportInternetLinks()
        Dim theData As DataTable = Nothing
        Dim theConnectionString As String = gData.CurrentConnectionString
        Dim theTableName As String = TBL_INTERNET
        Dim theFieldNames As String = "KeyID|IsActive|Link_Name|Link_URL|Link_Description|Link_Login_Name|Link_Login_Password"
        Dim theFieldTypes As String = "VARCHAR|VARCHAR|VARCHAR|VARCHAR|VARCHAR|VARCHAR|VARCHAR"

        Dim targetPath As String = ""
        ' The last export path, stored with the table name as the settings section, seeds the save
        ' dialog.
        Dim lastExport As String = gPrefs.ReadSetting(theTableName, "ExportLinksToList", False)

        Dim tempResults() As String = Nothing
        ' cr is the index of the last line written. Starting at -1 lets the first ReDim Preserve
        ' reuse the slot made by ReDim tempResults(0).
        Dim cr As Integer = -1
        Dim cx As Integer = 0

        Dim tempLink As String = ""
        Dim tempPw As String = ""

        Try
            If theConnectionString.Length > 0 Then
                ' Get all records from the Internet_Beans table.
                theData = gData.BDFReadData(theConnectionString, theTableName, theFieldNames, theFieldTypes, False, "", "Link_Name ASC")
                If theData IsNot Nothing Then
                    If theData.Rows.Count > 0 Then
                        ReDim tempResults(0)
                        targetPath = gUtils.ShowSaveDialog("Save Internet Links Text File", "*.txt", lastExport, "", True, "")
                        If targetPath.Length > 0 Then
                            With theData
                                cx = 0
                                While cx <= .Rows.Count - 1
                                    ' Add the link name.
                                    cr += 1
                                    ' The array grows by one slot per line. Example: a link with a
                                    ' login but no password produces four lines: name, URL, login
                                    ' and a blank line.
                                    ReDim Preserve tempResults(cr)
                                    tempResults(cr) = .Rows(cx)("Link_Name").ToString
                                    ' Add the Link URL
                                    cr += 1
                                    ReDim Preserve tempResults(cr)
                                    tempResults(cr) = .Rows(cx)("Link_URL").ToString
                                    ' Add the log-in name.
                                    tempLink = .Rows(cx)("Link_Login_Name").ToString.Trim
                                    If tempLink.Length > 0 Then
                                        cr += 1
                                        ReDim Preserve tempResults(cr)
                                        tempResults(cr) = tempLink
                                    End If
                                    ' Add the password.
                                    tempPw = .Rows(cx)("Link_Login_Password").ToString.Trim
                                    If tempPw.Length > 0 Then
                                        ' The stored password goes through gPrefs.UnencryptText
                                        ' before it is written to the file.
                                        tempPw = gPrefs.UnencryptText(tempPw)
                                        cr += 1
                                        ReDim Preserve tempResults(cr)
                                        tempResults(cr) = tempPw
                                    End If
                                    ' Add a blank line.
                                    cr += 1
                                    ReDim Preserve tempResults(cr)
                                    tempResults(cr) = ""

                                    cx += 1
                                End While

                                ' Are there any records to export?
                                If tempResults.Length > 0 Then
                                    File.WriteAllLines(targetPath, tempResults)
                                    ' Remember this target directory.
                                    gPrefs.SaveSetting(theTableName, "ExportLinksToList", targetPath, False)
                                    ' The beep is the only sign of success; any error is written
                                    ' to the log instead.
                                    Beep()
                                End If

                            End With

                        End If

                    End If

                End If

            End If

        Catch ex As Exception
            ' Something went wrong.
            gLogs.WriteToLog(ex, False, "")

        Finally
            tempResults = Nothing
            theData = Nothing

        End Try

    End Sub

#End Region

End Class
