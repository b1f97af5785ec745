Imports System.Reflection

Public Class JobRuleTests
    Inherits ProgramTest

    ''' <summary>
    ''' Builds an empty table from the form's private _fldNames and _fldTypes strings, so a test row
    ''' has the same columns and types that the form itself works with.
    ''' </summary>
    Private Shared Function FormTable(ByVal form As Windows.Forms.Form, ByVal tableName As String) As DataTable
        Dim field As Func(Of String, String) = Function(name) CStr(form.GetType.GetField(name, BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(form))
        Return gData.CreateEmptyTable(field("_fldNames"), field("_fldTypes"), tableName)
    End Function

    <Fact>
    Public Sub SaleByHandGetsFeeNetAndTheSettingsKey()
        gPrefs.SaveSetting("SalesSettings", "SalesKeyGenerator", "JellyBeans")
        gPrefs.SaveSetting("SalesSettings", "SalesProductVersion", "2.5")
        gPrefs.SaveSetting("SalesSettings", "SalesEmailTemplate", "Inbox\Key Template.eml")
        ' These three settings are expected to come back in the row: a key that gLicense accepts
        ' for JellyBeans, the version and the e-mail template.
        Dim sale As DataRow = FormTable(New dlgSales, gApp.TBL_SALES).NewRow
        sale("Product_Name") = "JellyBeans"
        sale("First_Name") = "Ann"
        sale("Last_Name") = "Lee"
        sale("City_Name") = "Austin"
        sale("Product_Qty") = "1"
        sale("Product_Price") = "100.00"
        sale("Sales_Tax") = "7.00"

        ' An empty string from ValidateInput is the expected "no problem" result. The asserts that
        ' follow check the values it fills in: the net is 100.00 - 3.98 fee - 7.00 tax = 89.02.
        Assert.Equal("", gApp.ValidateInput(sale, False, gApp.TBL_SALES))
        Assert.Equal(3.98, CDbl(sale("Merchant_Fee")), 2)
        Assert.Equal(89.02, CDbl(sale("Net_Order")), 2)
        Assert.True(gLicense.ValidateKeyCode(sale("License_Key").ToString, "JellyBeans"))
        Assert.StartsWith("JellyBeans: Lee, Ann", sale("SalesBeans_ID").ToString)
        Assert.Equal("2.5", sale("Product_Version").ToString)
        Assert.Equal("Inbox\Key Template.eml", sale("Email_Template").ToString)
    End Sub

    <Fact>
    Public Sub RowsWithoutACategoryOrProductGetTheImportedValue()
        Dim contact As DataRow = FormTable(New dlgAddressBk, gApp.TBL_ADDRESSBK).NewRow
        contact("Last_Name") = "Lee"
        Assert.Equal("", gApp.ValidateInput(contact, True, gApp.TBL_ADDRESSBK))
        Assert.Equal("Imported", contact("Contact_Category"))

        Dim label As DataRow = FormTable(New dlgLabels, gApp.TBL_LABELS).NewRow
        label("Label_Name") = "Office"
        Assert.Equal("", gApp.ValidateInput(label, True, gApp.TBL_LABELS))
        Assert.Equal("Imported", label("Label_Category"))

        Dim sale As DataRow = FormTable(New dlgSales, gApp.TBL_SALES).NewRow
        sale("Last_Name") = "Lee"
        sale("City_Name") = "Austin"
        Assert.Equal("", gApp.ValidateInput(sale, True, gApp.TBL_SALES))
        Assert.Equal("<New Product>", sale("Product_Name"))
    End Sub

    <Fact>
    Public Sub VerifyPathsMarksMissingShortcutsAndClearsTheMarkWhenBack()
        ' VerifyDefaultDatabase comes first so that CurrentConnectionString points at an open
        ' database before the shortcuts table is checked and written.
        Assert.True(gApp.VerifyDefaultDatabase())
        Dim names As String = "KeyID|File_Name|File_Path|File_Status|File_Description|Is_Folder"
        Dim types As String = "VARCHAR|VARCHAR|VARCHAR|VARCHAR|VARCHAR|VARCHAR"
        Dim conn As String = gData.CurrentConnectionString
        Dim target As String = Path.Combine(NewFolder(), "Notes.txt")
        File.WriteAllText(target, "x")
        Dim shortcut As DataRow = gData.CreateEmptyTable(names, types, gApp.TBL_SHORTCUTS).NewRow
        shortcut.ItemArray = {"SC1", "Notes.txt", target, "Yes", "", "No"}
        Assert.True(gData.BDFValidateTable(conn, gApp.TBL_SHORTCUTS, names, types, True))
        Assert.Equal(1, gData.BDFSaveDataRow(shortcut, conn, gApp.TBL_SHORTCUTS, names, types))
        ' Re-reads the table on each call, so it sees whatever VerifyFileBeans has just stored for
        ' row SC1.
        Dim shortcutName As Func(Of String) = Function() gData.BDFReadData(conn, gApp.TBL_SHORTCUTS, names, types).Select("KeyID = 'SC1'")(0)("File_Name").ToString

        ' With the target gone, the name is expected to get a "*MISSING:" prefix. Once the file is
        ' written again, the plain name has to return, so the mark is reversible.
        File.Delete(target)
        Assert.True(gApp.VerifyFileBeans())
        Assert.StartsWith("*MISSING:", shortcutName())
        File.WriteAllText(target, "x")
        Assert.True(gApp.VerifyFileBeans())
        Assert.Equal("Notes.txt", shortcutName())
    End Sub

    <Fact>
    Public Sub FirstStartRunsAsTrial()
        Dim isTrial, isExpired As Boolean
        ' A fresh GUID in the name gives a product that has never been run before, which must be
        ' reported as a trial that has not expired.
        Assert.True(gLicense.ValidateLicense(isTrial, isExpired, "Trial" & Guid.NewGuid.ToString("N"), 30, "", False))
        Assert.True(isTrial)
        Assert.False(isExpired)
    End Sub

    <Fact>
    Public Sub FeatureListHidesAdministrationWholeOnOtherComputers()
        ' AppFeatures is a "|"-separated list; no entry may keep a leading "~" on this computer.
        Dim features As String() = gApp.AppFeatures.Split("|"c)
        Assert.Contains("Backup & File Synchronization", features)
        Assert.DoesNotContain(features, Function(f) f.StartsWith("~"))
    End Sub

    <Fact>
    Public Sub ScrambledTextAndZippedFoldersComeBackUnchanged()
        ' Text is expected to survive the encrypt and decrypt round trip, and a two-file folder to
        ' survive zipping and unzipping with exactly its two files.
        Assert.Equal("Hello World", gPrefs.UnencryptText(gPrefs.EncryptText("Hello World")))

        Dim source As String = NewFolder()
        File.WriteAllText(Path.Combine(source, "a.txt"), "alpha")
        File.WriteAllText(Path.Combine(source, "b.txt"), "beta")
        Dim zipFile As String = Path.Combine(NewFolder(), "folder.zip")
        Dim target As String = NewFolder()
        Assert.True(gFileZip.CompressFolder(source, zipFile))
        Assert.True(gFileZip.UncompressFolder(zipFile, target))
        Assert.Equal("beta", File.ReadAllText(Path.Combine(target, "b.txt")))
        Assert.Equal(2, Directory.GetFiles(target).Length)
    End Sub

    <Fact>
    Public Sub CopyJobCopiesTheFileToTheConfirmedFolderThroughPowerShell()
        ' The apostrophe in the name and the 0 and 255 bytes check that both the path and the
        ' content reach the target unchanged.
        Dim source As String = Path.Combine(NewFolder(), "it's.exe")
        File.WriteAllBytes(source, {1, 2, 3, 0, 255})
        Dim target As String = NewFolder()
        ' The folders are confirmed; any other dialog (an error shown) is closed, so the test ends.
        Dim confirm As Windows.Forms.Timer = AnswerDialogs(Function(shown) If(TypeOf shown Is dlgFolders, Windows.Forms.DialogResult.OK, Windows.Forms.DialogResult.Cancel))
        Dim copied As Boolean = CBool(CallPrivate(New dlgAdmin, "CopyExeToAppFolder", source, target))
        ' Stopped at once so the timer cannot answer dialogs opened by later tests.
        confirm.Stop()
        Assert.True(copied)
        Assert.Equal(File.ReadAllBytes(source), File.ReadAllBytes(Path.Combine(target, "it's.exe")))
    End Sub

    <Fact>
    Public Sub CodeSignerHandsTheFileAndCompanyToTheSignTool()
        Dim app As String = Path.Combine(NewFolder(), "My App.exe")
        File.WriteAllText(app, "x")
        ' The app path holds a space and the company holds embedded quotes. The expected output
        ' shows the path whole and the company with its quotes dropped.
        Dim results As String = CStr(CallPrivate(New dlgCodeSign, "RunSigner", "signtool", "sign /fd sha256 /n", "Ann ""Lee"" Co", app))
        Assert.Contains("Asked to sign: " & app, results)
        Assert.Contains("(/n): Ann Lee Co", results)
        Assert.DoesNotContain("Error:", results)
    End Sub

    <Fact>
    Public Sub FolderShortcutIsNamedByItsFolder()
        ' NewFolder returns a path ending in a separator, so a plain & adds the sub-folder. The
        ' trailing "\" checks that the name still comes from the last folder, "MyFolder".
        Dim folder As String = NewFolder() & "MyFolder"
        Directory.CreateDirectory(folder)
        Dim edit As New dlgShortcutsEdit
        edit.File_Path.Text = folder & "\"
        CallPrivate(edit, "ShowFileStatus", True)
        Assert.Equal("MyFolder (Folder)", edit.File_Name.Text)
    End Sub

    <Fact>
    Public Sub MyComputerReportListsApplicationsWithoutAnError()
        ' ReadSystemInfo is private and Shared, so it is found by reflection and invoked with no
        ' instance.
        Dim report As String = CStr(GetType(gUtils).GetMethod("ReadSystemInfo", BindingFlags.NonPublic Or BindingFlags.Static).Invoke(Nothing, {False, True}))
        Assert.Contains("Applications", report)
        Assert.DoesNotContain("Exception", report)
    End Sub

    <Fact>
    Public Sub BackupSyncsTheCheckedPairAndCopiesNoNewFilesWhenThatIsOff()
        ' Setup: target's old.txt is dated a day back and source's old.txt is newer, while new.txt
        ' exists only in the source.
        Dim source As String = NewFolder(), target As String = NewFolder(), other As String = NewFolder()
        File.WriteAllText(source & "new.txt", "new")
        File.WriteAllText(target & "old.txt", "old")
        File.SetLastWriteTime(target & "old.txt", Date.Now.AddDays(-1))
        File.WriteAllText(source & "old.txt", "newer")
        Dim backup As New dlgBackup
        backup.Source_to_Target.Checked = True
        backup.Copy_New_Files.Checked = False
        backup.lstSync.Items.Add(other & "  <<-->>  " & other, False)
        backup.lstSync.Items.Add(source & "  <<-->>  " & target, True)
        backup.lstSync.SelectedIndex = 1
        ' Only the second pair is checked. After it moves up, the checked list must still hold
        ' just that pair, so the check mark moves with the item.
        CallPrivate(backup, "MoveItemUpOrDown", True)
        Assert.Equal({source & "  <<-->>  " & target}, backup.lstSync.CheckedItems.Cast(Of String))

        ' Every dialog is answered OK. With Copy_New_Files off, the newer old.txt must overwrite
        ' the target's copy while new.txt is not copied.
        Dim answer As Windows.Forms.Timer = AnswerDialogs(Function(shown) Windows.Forms.DialogResult.OK)
        CallPrivate(backup, "RunSyncFolders")
        answer.Stop()
        Assert.Equal("newer", File.ReadAllText(target & "old.txt"))
        Assert.False(File.Exists(target & "new.txt"))
    End Sub

    <Fact>
    Public Sub LinksPasswordIsKeptOnlyWhenThePreferencesAreContinued()
        Dim saved As New List(Of String)
        ' Runs once with Cancel and once with OK. Only the OK pass may store the password, and it
        ' is stored encrypted.
        For Each button As Windows.Forms.DialogResult In {Windows.Forms.DialogResult.Cancel, Windows.Forms.DialogResult.OK}
            Dim prefs As New dlgPrefs
            prefs.txtLinkPwd.Text = "secret1"
            Dim answer As Windows.Forms.Timer = AnswerDialogs(Function(shown) button)
            prefs.ShowSettings({"Desktop Notes"}, {"Desktop Notes"})
            answer.Stop()
            saved.Add(gPrefs.ReadSetting("NetBIOS", "WinBios", False))
        Next
        ' Both NetBIOS settings are removed so that later tests start without a stored password.
        gPrefs.DeleteSetting("NetBIOS", "WinBios")
        gPrefs.DeleteSetting("NetBIOS", "UserBios")
        Assert.Equal("", saved(0))
        Assert.Equal("secret1", gPrefs.UnencryptText(saved(1)))
    End Sub

    <Fact>
    Public Sub SwitchDataFoldersSwapsBusinessAndDemoDataBothWays()
        ' Three data folders, each with a Tables folder. Marker files show which data set
        ' currently sits in "_Data".
        Dim root As String = NewFolder()
        For Each folder As String In {"_Data", "_Data - Biz", "_Data - Demo"}
            Directory.CreateDirectory(Path.Combine(root, folder, "Tables"))
        Next
        File.WriteAllText(Path.Combine(root, "_Data", "BIZData.txt"), "")
        File.WriteAllText(Path.Combine(root, "_Data - Demo", "DemoData.txt"), "")
        Dim database As String = gData.AppLastOpenDatabase
        ' Points the last-open database into this root so the switch acts here. The saved path is
        ' put back afterwards.
        gData.AppLastOpenDatabase = root.TrimEnd("/"c) & "\_Data\ixroLix_Data.bdf"
        Dim messages As New List(Of String)
        ' Questions are answered Yes and messages OK, and each message's text is kept for the
        ' assert on both switches.
        Dim answer As Windows.Forms.Timer = AnswerDialogs(Function(shown)
                                                              If TypeOf shown Is dlgMessage Then messages.Add(CType(shown, dlgMessage).lblMessage.Text)
                                                              Return If(TypeOf shown Is dlgQuestion, Windows.Forms.DialogResult.Yes, Windows.Forms.DialogResult.OK)
                                                          End Function)
        CallPrivate(New dlgAdmin, "SwitchDataFolders")
        ' After the first switch the demo marker must be in "_Data" and the business marker gone.
        ' The second switch must swap them back, leaving three folders.
        Dim demoActive As Boolean = File.Exists(Path.Combine(root, "_Data", "DemoData.txt")) And Not File.Exists(Path.Combine(root, "_Data", "BIZData.txt"))
        CallPrivate(New dlgAdmin, "SwitchDataFolders")
        answer.Stop()
        gData.AppLastOpenDatabase = database

        Assert.True(demoActive)
        Assert.Equal({"Switch is Complete!", "Switch is Complete!"}, messages)
        Assert.Equal({"BIZData.txt"}, Directory.GetFiles(Path.Combine(root, "_Data")).Select(Function(f) Path.GetFileName(f)))
        Assert.Equal(3, Directory.GetDirectories(root).Length)
    End Sub

End Class
