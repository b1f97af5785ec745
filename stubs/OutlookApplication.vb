' Stand-in for Outlook (ProgId Outlook.Application), a host program that is not rebuilt here: only
' the members gOutlook, dlgOutlook and dlgSales call, over a mail store on disk. The store is the
' folder named by the OUTLOOK_STORE environment variable (default: Documents/OutlookStore); its
' name is the store's display name, each subfolder is a mail folder, and each message is an .eml
' file (From, To, Cc, Subject, Date, Importance headers, then a plain-text or HTML body). A
' message's EntryID is its path below the store, so it stays valid in every Application. The
' explorer's current folder is the store's Inbox, and its Selection is every message in it until the
' program selects one.
Imports System.IO
Imports System.Runtime.InteropServices
Imports System.Text.RegularExpressions

<ProgId("Outlook.Application")>
Public Class OutlookApplication
    Private ReadOnly _session As New OutlookNamespace
    Private _explorer As OutlookExplorer

    Public Function GetNamespace(ByVal Type As String) As OutlookNamespace
        Return _session
    End Function

    Public ReadOnly Property Session As OutlookNamespace
        Get
            Return _session
        End Get
    End Property

    ''' <summary>
    ''' Outlook gives Nothing when no explorer window is open, but this stub always creates one on
    ''' the store's Inbox folder.
    ''' </summary>
    Public ReadOnly Property ActiveExplorer As OutlookExplorer
        Get
            If _explorer Is Nothing Then _explorer = New OutlookExplorer(_session.Store.GetRootFolder.Folders("Inbox"))
            Return _explorer
        End Get
    End Property

    ''' <summary>
    ''' ItemType is ignored and a mail item is always returned. Outlook creates whatever item kind
    ''' the OlItemType value names.
    ''' </summary>
    Public Function CreateItem(ByVal ItemType As Integer) As OutlookMailItem
        Return New OutlookMailItem(_session.Store, "")
    End Function
End Class

Public Class OutlookNamespace
    Friend ReadOnly Store As OutlookStore

    Friend Sub New()
        Dim rootPath As String = Environment.GetEnvironmentVariable("OUTLOOK_STORE")
        If String.IsNullOrEmpty(rootPath) Then rootPath = Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.UserProfile), "Documents", "OutlookStore")
        Directory.CreateDirectory(Path.Combine(rootPath, "Inbox"))
        Store = New OutlookStore(rootPath)
    End Sub

    ''' <summary>
    ''' This is empty here, so no profile is logged on to, unlike Outlook's Logon.
    ''' </summary>
    Public Sub Logon()
    End Sub

    Public ReadOnly Property Stores As List(Of OutlookStore)
        Get
            Return New List(Of OutlookStore) From {Store}
        End Get
    End Property

    ''' <summary>
    ''' The stores' root folders, by position or display name.
    ''' </summary>
    Public ReadOnly Property Folders As OutlookFolders
        Get
            Return New OutlookFolders(Store, Nothing)
        End Get
    End Property

    ''' <summary>
    ''' Outlook gives the current profile user's display name, but this stub gives the
    ''' operating-system user name.
    ''' </summary>
    Public ReadOnly Property CurrentUser As OutlookRecipient
        Get
            Return New OutlookRecipient(Environment.UserName)
        End Get
    End Property

    ''' <summary>
    ''' A message that is not found gives Nothing here, where Outlook raises an error.
    ''' </summary>
    Public Function GetItemFromID(ByVal EntryIDItem As String, Optional ByVal EntryIDStore As Object = Nothing) As OutlookMailItem
        If Not File.Exists(Store.FullPath(EntryIDItem)) Then Return Nothing
        Return New OutlookMailItem(Store, EntryIDItem)
    End Function
End Class

Public Class OutlookRecipient
    Public ReadOnly Property Name As String

    Friend Sub New(ByVal userName As String)
        Name = userName
    End Sub
End Class

Public Class OutlookStore
    Friend ReadOnly RootPath As String

    Friend Sub New(ByVal storeRoot As String)
        RootPath = Path.GetFullPath(storeRoot).TrimEnd(Path.DirectorySeparatorChar)
    End Sub

    Public ReadOnly Property DisplayName As String
        Get
            Return Path.GetFileName(RootPath)
        End Get
    End Property

    Public Function GetRootFolder() As OutlookFolder
        Return New OutlookFolder(Me, "")
    End Function

    Friend Function FullPath(ByVal relativePath As String) As String
        If relativePath.Length = 0 Then Return RootPath
        Return Path.Combine(RootPath, relativePath)
    End Function
End Class

Public Class OutlookFolder
    Private ReadOnly _store As OutlookStore
    ''' <summary>The folder's path below the store root, "" for the root.</summary>
    Friend ReadOnly RelativePath As String

    Friend Sub New(ByVal store As OutlookStore, ByVal relativePath As String)
        _store = store
        Me.RelativePath = relativePath
    End Sub

    Public ReadOnly Property Name As String
        Get
            If RelativePath.Length = 0 Then Return _store.DisplayName
            Return Path.GetFileName(RelativePath)
        End Get
    End Property

    Public ReadOnly Property Folders As OutlookFolders
        Get
            Return New OutlookFolders(_store, Me)
        End Get
    End Property

    Public ReadOnly Property Items As OutlookItems
        Get
            Return New OutlookItems(_store, Me)
        End Get
    End Property
End Class

''' <summary>
''' A folder's subfolders (or, without a parent, the store's root), 1-based or by name.
''' </summary>
Public Class OutlookFolders
    Implements IEnumerable
    Private ReadOnly _store As OutlookStore
    Private ReadOnly _parent As OutlookFolder

    Friend Sub New(ByVal store As OutlookStore, ByVal parent As OutlookFolder)
        _store = store
        _parent = parent
    End Sub

    Private Function AllFolders() As List(Of OutlookFolder)
        If _parent Is Nothing Then Return New List(Of OutlookFolder) From {_store.GetRootFolder}
        Dim names As String() = Directory.GetDirectories(_store.FullPath(_parent.RelativePath))
        Array.Sort(names, StringComparer.OrdinalIgnoreCase)
        Return names.Select(Function(d) New OutlookFolder(_store, Path.Combine(_parent.RelativePath, Path.GetFileName(d)))).ToList
    End Function

    Public ReadOnly Property Count As Integer
        Get
            Return AllFolders.Count
        End Get
    End Property

    Default Public ReadOnly Property Item(ByVal Index As Object) As OutlookFolder
        Get
            Dim all As List(Of OutlookFolder) = AllFolders()
            ' A folder name that matches nothing gives Nothing in this stub, where Outlook raises
            ' an error.
            If TypeOf Index Is String Then Return all.FirstOrDefault(Function(f) String.Equals(f.Name, CStr(Index), StringComparison.OrdinalIgnoreCase))
            Return all(CInt(Index) - 1)
        End Get
    End Property

    Public Function Add(ByVal Name As String) As OutlookFolder
        Directory.CreateDirectory(Path.Combine(_store.FullPath(_parent.RelativePath), Name))
        Return Item(Name)
    End Function

    Public Function GetEnumerator() As IEnumerator Implements IEnumerable.GetEnumerator
        Return AllFolders.GetEnumerator
    End Function
End Class

''' <summary>
''' A folder's messages, 1-based, in file name order.
''' </summary>
Public Class OutlookItems
    Implements IEnumerable
    Private ReadOnly _store As OutlookStore
    Private ReadOnly _folder As OutlookFolder

    Friend Sub New(ByVal store As OutlookStore, ByVal folder As OutlookFolder)
        _store = store
        _folder = folder
    End Sub

    Private Function AllItems() As List(Of OutlookMailItem)
        Dim files As String() = Directory.GetFiles(_store.FullPath(_folder.RelativePath), "*.eml")
        Array.Sort(files, StringComparer.OrdinalIgnoreCase)
        Return files.Select(Function(f) New OutlookMailItem(_store, Path.Combine(_folder.RelativePath, Path.GetFileName(f)))).ToList
    End Function

    Public ReadOnly Property Count As Integer
        Get
            Return AllItems.Count
        End Get
    End Property

    Default Public ReadOnly Property Item(ByVal Index As Object) As OutlookMailItem
        Get
            Return AllItems()(CInt(Index) - 1)
        End Get
    End Property

    Public Function GetEnumerator() As IEnumerator Implements IEnumerable.GetEnumerator
        Return AllItems.GetEnumerator
    End Function
End Class

Public Class OutlookExplorer
    Private ReadOnly _selection As New OutlookSelection

    Friend Sub New(ByVal folder As OutlookFolder)
        CurrentFolder = folder
    End Sub

    Public Property CurrentFolder As OutlookFolder

    Public ReadOnly Property Selection As OutlookSelection
        Get
            If Not _selection.Changed Then
                _selection.Messages.Clear()
                _selection.Messages.AddRange(CurrentFolder.Items.Cast(Of OutlookMailItem))
            End If
            Return _selection
        End Get
    End Property

    Public Sub ClearSelection()
        _selection.Messages.Clear()
        _selection.Changed = True
    End Sub

    Public Sub AddToSelection(ByVal Item As OutlookMailItem)
        _selection.Messages.Add(Item)
        _selection.Changed = True
    End Sub
End Class

Public Class OutlookSelection
    Implements IEnumerable
    Friend ReadOnly Messages As New List(Of OutlookMailItem)
    Friend Changed As Boolean = False

    Public ReadOnly Property Count As Integer
        Get
            Return Messages.Count
        End Get
    End Property

    Default Public ReadOnly Property Item(ByVal Index As Object) As OutlookMailItem
        Get
            Return Messages(CInt(Index) - 1)
        End Get
    End Property

    Public Function GetEnumerator() As IEnumerator Implements IEnumerable.GetEnumerator
        Return Messages.GetEnumerator
    End Function
End Class

Public Class OutlookAttachment
    Friend ReadOnly SourcePath As String

    Friend Sub New(ByVal filePath As String)
        SourcePath = filePath
    End Sub

    Public ReadOnly Property FileName As String
        Get
            Return Path.GetFileName(SourcePath)
        End Get
    End Property

    Public Sub SaveAsFile(ByVal Path As String)
        File.Copy(SourcePath, Path, True)
    End Sub
End Class

''' <summary>
''' Outlook's Attachments collection is 1-based, and its Add copies the file into the message. This
''' one is a 0-based list that keeps only the source path, so SaveAsFile later needs that file to
''' still exist.
''' </summary>
Public Class OutlookAttachments
    Inherits List(Of OutlookAttachment)

    Public Overloads Function Add(ByVal Source As String) As OutlookAttachment
        Dim attachment As New OutlookAttachment(Source)
        MyBase.Add(attachment)
        Return attachment
    End Function
End Class

''' <summary>
''' One message: read from its .eml file, or new from CreateItem until it is sent.
''' </summary>
Public Class OutlookMailItem
    Private ReadOnly _store As OutlookStore
    Private _entryID As String

    Public Property SenderName As String = ""
    Public Property SenderEmailAddress As String = ""
    Public Property SenderEmailType As String = "SMTP"
    Public Property [To] As String = ""
    Public Property CC As String = ""
    Public Property BCC As String = ""
    Public Property Subject As String = ""
    Public Property Body As String = ""
    Public Property HTMLBody As String = ""
    Public Property SentOnBehalfOfName As String = ""
    Public Property SendFrom As Object = Nothing
    Public Property ReceivedTime As Date = Date.Now
    Public Property Importance As Integer = 1
    Public Property UnRead As Boolean = False
    ''' <summary>
    ''' Messages read from disk never get attachments back, because ReadFile does not parse the
    ''' X-Attachment lines that WriteFile writes.
    ''' </summary>
    Public ReadOnly Property Attachments As New OutlookAttachments
    Public ReadOnly Property [Class] As Integer = 43

    Friend Sub New(ByVal store As OutlookStore, ByVal entryID As String)
        _store = store
        _entryID = entryID
        If entryID.Length > 0 Then ReadFile(store.FullPath(entryID))
    End Sub

    Public ReadOnly Property EntryID As String
        Get
            Return _entryID
        End Get
    End Property

    Public ReadOnly Property Parent As OutlookFolder
        Get
            Return New OutlookFolder(_store, Path.GetDirectoryName(_entryID))
        End Get
    End Property

    ''' <summary>
    ''' This returns the mail item itself rather than an Inspector object, as Outlook would.
    ''' </summary>
    Public Function GetInspector() As Object
        Return Me
    End Function

    Private Sub ReadFile(ByVal filePath As String)
        Dim text As String = File.ReadAllText(filePath).Replace(vbCrLf, vbLf)
        Dim split As Integer = text.IndexOf(vbLf & vbLf)
        If split < 0 Then split = text.Length
        Dim isHtml As Boolean = False
        For Each line As String In text.Substring(0, split).Split(CChar(vbLf))
            Dim colon As Integer = line.IndexOf(":"c)
            If colon < 1 Then Continue For
            Dim value As String = line.Substring(colon + 1).Trim
            Select Case line.Substring(0, colon).Trim.ToLower
                Case "from"
                    Dim address As Match = Regex.Match(value, "^(.*?)\s*<([^>]*)>$")
                    If address.Success Then
                        SenderName = address.Groups(1).Value.Trim(""""c, " "c)
                        SenderEmailAddress = address.Groups(2).Value
                    Else
                        SenderEmailAddress = value
                    End If
                    If SenderName.Length = 0 Then SenderName = SenderEmailAddress
                Case "to" : [To] = value
                Case "cc" : CC = value
                Case "subject" : Subject = value
                Case "date"
                    Dim sent As DateTimeOffset
                    If DateTimeOffset.TryParse(Regex.Replace(value, "\s*\(.*\)$", ""), sent) Then ReceivedTime = sent.LocalDateTime
                Case "importance"
                    Select Case value.ToLower
                        Case "high" : Importance = 2
                        Case "low" : Importance = 0
                    End Select
                Case "content-type" : isHtml = value.ToLower.StartsWith("text/html")
                Case "x-unread" : UnRead = (value.ToLower = "yes")
            End Select
        Next
        Dim content As String = If(split < text.Length, text.Substring(split + 2), "").Replace(vbLf, vbCrLf)
        If isHtml Then
            HTMLBody = content
            Body = Net.WebUtility.HtmlDecode(Regex.Replace(Regex.Replace(content, "<br\s*/?>|</p>", vbCrLf, RegexOptions.IgnoreCase), "<[^>]+>", ""))
        Else
            Body = content
        End If
    End Sub

    Private Sub WriteFile(ByVal filePath As String)
        Dim lines As New List(Of String)
        Dim sender As String = If(SenderEmailAddress.Length > 0, SenderEmailAddress, If(SentOnBehalfOfName.Length > 0, SentOnBehalfOfName, Environment.UserName))
        lines.Add("From: " & If(SenderName.Length > 0 And SenderName <> sender, SenderName & " <" & sender & ">", sender))
        lines.Add("To: " & [To])
        If CC.Length > 0 Then lines.Add("Cc: " & CC)
        lines.Add("Subject: " & Subject)
        lines.Add("Date: " & ReceivedTime.ToUniversalTime.ToString("r"))
        lines.Add("Importance: " & {"low", "normal", "high"}(Math.Max(0, Math.Min(2, Importance))))
        If UnRead Then lines.Add("X-Unread: yes")
        For Each attachment As OutlookAttachment In Attachments
            lines.Add("X-Attachment: " & attachment.SourcePath)
        Next
        lines.Add("Content-Type: " & If(HTMLBody.Length > 0, "text/html", "text/plain") & "; charset=utf-8")
        lines.Add("")
        lines.Add(If(HTMLBody.Length > 0, HTMLBody, Body))
        File.WriteAllText(filePath, String.Join(vbCrLf, lines))
    End Sub

    ''' <summary>
    ''' Moves the message file into the folder and returns the moved message.
    ''' </summary>
    Public Function Move(ByVal DestFldr As OutlookFolder) As OutlookMailItem
        ' Outlook's Move returns a different item object for the moved message. Here the same
        ' object is returned with its EntryID changed.
        Dim newID As String = Path.Combine(DestFldr.RelativePath, Path.GetFileName(_entryID))
        WriteFile(_store.FullPath(newID))
        If _store.FullPath(newID) <> _store.FullPath(_entryID) Then File.Delete(_store.FullPath(_entryID))
        _entryID = newID
        Return Me
    End Function

    ''' <summary>
    ''' Sending writes the message into the store's Sent Items.
    ''' </summary>
    Public Sub Send()
        ' Nothing is transmitted: the message is only written into Sent Items, and this object
        ' stays usable afterwards. Outlook sends the message and the item can no longer be used
        ' once it is sent.
        Dim sentFolder As String = _store.FullPath("Sent Items")
        Directory.CreateDirectory(sentFolder)
        ReceivedTime = Date.Now
        _entryID = Path.Combine("Sent Items", Date.Now.ToString("yyyyMMddHHmmssfff") & "-" & Guid.NewGuid.ToString("N").Substring(0, 6) & ".eml")
        WriteFile(_store.FullPath(_entryID))
    End Sub

    ''' <summary>
    ''' Shows the message in a plain window.
    ''' </summary>
    Public Sub Display(Optional ByVal Modal As Object = Nothing)
        ' Modal is ignored and the window is always modeless. Outlook shows the inspector modally
        ' when Modal is True.
        Dim window As New Form With {.Text = Subject, .Width = 640, .Height = 480}
        window.Controls.Add(New TextBox With {.Multiline = True, .ReadOnly = True, .Dock = DockStyle.Fill, .ScrollBars = ScrollBars.Both,
                            .Text = "From: " & SenderName & " <" & SenderEmailAddress & ">" & vbCrLf & "To: " & [To] & vbCrLf &
                                    "Subject: " & Subject & vbCrLf & "Date: " & ReceivedTime.ToString & vbCrLf & vbCrLf & Body})
        window.Show()
    End Sub
End Class
