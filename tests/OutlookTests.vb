''' <summary>
''' Exercises gOutlook on a store of .eml files. MakeStore runs once as the shared field is
''' initialized: it writes five messages into Inbox and Inbox\Projects under a temporary TestStore
''' folder and points OUTLOOK_STORE at it. Messages are identified by their path relative to the
''' store, and folders by names such as "TestStore : Inbox". The tests list folders, search by word
''' and importance, read and open the selection, send into Sent Items, and move a message, which
''' changes the store for any test run after it.
''' </summary>
Public Class OutlookTests
    Inherits ProgramTest

    Private Shared ReadOnly _store As String = MakeStore()

    Private Shared Sub WriteMessage(ByVal folder As String, ByVal fileName As String, ByVal from As String, ByVal subject As String, ByVal importance As String, ByVal body As String)
        Directory.CreateDirectory(folder)
        ' Writes a bare internet message: header lines joined by CRLF, then an empty line before
        ' the body.
        File.WriteAllText(Path.Combine(folder, fileName), "From: " & from & vbCrLf & "To: me@example.com" & vbCrLf & "Subject: " & subject & vbCrLf &
                          "Date: Tue, 01 Dec 2026 10:00:00 +0000" & vbCrLf & "Importance: " & importance & vbCrLf & vbCrLf & body)
    End Sub

    ''' <summary>Five messages in two folders; the word "budget" is in three of them.</summary>
    Private Shared Function MakeStore() As String
        Dim root As String = Path.Combine(NewFolder(), "TestStore")
        WriteMessage(Path.Combine(root, "Inbox"), "1.eml", "Ann Lee <ann@example.com>", "Budget for 2027", "high", "Please review.")
        WriteMessage(Path.Combine(root, "Inbox"), "2.eml", "Bob <bob@example.com>", "Lunch", "normal", "Lunch at noon?")
        WriteMessage(Path.Combine(root, "Inbox"), "3.eml", "Cy <cy@example.com>", "Numbers", "low", "The budget is attached.")
        WriteMessage(Path.Combine(root, "Inbox", "Projects"), "4.eml", "Di <di@example.com>", "Plan", "normal", "Budget meeting moved.")
        WriteMessage(Path.Combine(root, "Inbox", "Projects"), "5.eml", "Ed <ed@example.com>", "Status", "normal", "All good.")
        ' Set while the shared field initializes, which happens before the first test instance is
        ' built, so the variable already names this folder when any test runs.
        Environment.SetEnvironmentVariable("OUTLOOK_STORE", root)
        Return root
    End Function

    <Fact>
    Public Sub FolderListShowsTheStoreAndBothFolders()
        Assert.True(gOutlook.OutlookExists())
        Dim names As List(Of String) = gOutlook.ReadFolderNames()
        Assert.Equal(3, names.Count)
        Assert.Equal("TestStore", names(0))
        ' The store's own name comes first, then Inbox, then the subfolder indented under it.
        Assert.StartsWith("     --- Inbox\Projects", names(2))
    End Sub

    <Fact>
    Public Sub SearchFindsExactlyTheMessagesWithTheWordAndFiltersByImportance()
        ' Two hits are in the body only and one sits in Inbox\Projects, so the search covers
        ' bodies and subfolders; the order is not fixed, hence the sort.
        Dim found As DataTable = gOutlook.SearchOutlook("budget", "", "", "", "", False, False, "TestStore : Inbox")
        Assert.Equal({"Budget for 2027", "Numbers", "Plan"}, found.Rows.Cast(Of DataRow).Select(Function(r) r("Subject_Text").ToString).OrderBy(Function(s) s).ToArray)
        Dim high As DataRow() = found.Select("Importance_Tag = 'High'")
        Assert.Equal("ann@example.com", high.Single()("Sender_Email_Address"))

        Dim onlyHigh As DataTable = gOutlook.SearchOutlook("", "", "", "High", "", False, False, "TestStore : Inbox")
        Assert.Equal(1, onlyHigh.Rows.Count)
    End Sub

    <Fact>
    Public Sub SelectedMessagesAreReadAndOpenedByTheirID()
        Dim selected As DataTable = gOutlook.CreateDataTableFromOutlook(False, False, False, False)
        ' Counted at run time because another test moves a message into Inbox; the subfolder's
        ' messages are not part of this selection.
        Assert.Equal(Directory.GetFiles(Path.Combine(_store, "Inbox"), "*.eml").Length, selected.Rows.Count)
        Dim id As String = selected.Rows(0)("Outlook_KeyID").ToString
        Assert.Equal(id, gOutlook.SelectedMessageID())
        Assert.True(gOutlook.OpenMailItem(id))

        ' Opened with "Select Message in Outlook When Opened": that message is the selection.
        Dim opened As String = Path.Combine("Inbox", "Projects", "4.eml")
        Assert.True(gOutlook.OpenMailItem(opened, True))
        Assert.Equal(opened, gOutlook.CreateDataTableFromOutlook(False, False, False, False).Rows.Cast(Of DataRow).Single()("Outlook_KeyID"))
    End Sub

    <Fact>
    Public Sub SentMessagesLandInSentItemsAndMovedOnesChangeFolder()
        Assert.True(gOutlook.SendEmailMessage("cust@example.com", "Your key", "Key: 1234", Nothing, "", "", False, "TEXT"))
        Dim sent As String = Directory.GetFiles(Path.Combine(_store, "Sent Items")).Single()
        Assert.Contains("Key: 1234", File.ReadAllText(sent))

        Dim keys As New List(Of String) From {Path.Combine("Inbox", "Projects", "5.eml")}
        ' The move returns the number of messages moved and rewrites the key in the list to the
        ' message's new place.
        Assert.Equal(1, gOutlook.MoveItemsToFolder(keys, "TestStore : Inbox"))
        Assert.True(File.Exists(Path.Combine(_store, "Inbox", "5.eml")))
        Assert.Equal(Path.Combine("Inbox", "5.eml"), keys(0))
    End Sub

End Class
