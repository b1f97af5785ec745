' Extends the standard print preview dialog with a restyled toolbar, a status line naming the
' active printer, and buttons to change printer, edit page setup, and pass the document on to
' email or a mailbox. OpenPage is the entry point: SetupInterface finds or builds the toolbar,
' applies stored margins and arranges the buttons, then the dialog is shown modally. The page
' settings field is shared: SetupInterface loads stored margins into it, and ShowPageSettings
' edits it, saves the margins as a pipe-separated string and raises MarginsUpdated. Email and
' mailbox clicks either raise their event at once or, for rich text documents, open a menu whose
' choice is routed by the _useMailBox flag set on the click.
Imports System.Drawing.Printing
Friend Class dlgPrintPreview
	Inherits PrintPreviewDialog

    ''' <summary>
    ''' One PrintDialog instance is reused on every Change Printer click, so options set on it
    ''' persist between clicks.
    ''' </summary>
    Private WithEvents dlgPrint As New PrintDialog
    Private _prtSettings As New PrinterSettings
    Private _pgSettings As New PageSettings
    Private WithEvents myToolbar As ToolStrip

    Private WithEvents btnZoom As ToolStripSplitButton
    Private WithEvents btnXtra As ToolStripButton

    Private WithEvents btnClose As ToolStripButton
    Private WithEvents btnPrint As ToolStripButton
    Private WithEvents btnMailBox As ToolStripButton = New ToolStripButton
    Private WithEvents btnEmail As ToolStripButton = New ToolStripButton
    Private WithEvents btnPrinter As ToolStripButton = New ToolStripButton
    Private WithEvents btnSettings As ToolStripButton = New ToolStripButton

    Private WithEvents myStatusStrip As StatusStrip = New StatusStrip
    Private myPrinterNameLabel As ToolStripStatusLabel = New ToolStripStatusLabel

    Private _myName As String = "dlgPrintPreview."

    ''' <summary>
    ''' Records which button opened the attachment menu, so the menu item handlers know whether to
    ''' raise StoreInMailbox or SendEmail.
    ''' </summary>
    Private _useMailBox As Boolean = False
    ''' <summary>
    ''' Defaults to True, so the email and mailbox buttons open the attachment menu unless the
    ''' caller sets this to False first.
    ''' </summary>
    Private _isRichTextDocument As Boolean = True

    ''' <summary>
    ''' Releases the native handle that Bitmap.GetHicon creates; GetIconImage calls it only after
    ''' the icon has been cloned.
    ''' </summary>
    Private Declare Function DestroyIcon Lib "user32.dll" (ByVal hIcon As IntPtr) As Boolean

    ''' <summary>
    ''' The menu's Word item passes True and its RTF item passes False; a non-rich-text document
    ''' always passes True.
    ''' </summary>
    Friend Event SendEmail(attachAsWordDoc As Boolean)
    Friend Event StoreInMailbox(attachAsWordDoc As Boolean)
    ''' <summary>
    ''' pageMargins is "right|left|top|bottom" as built by PrintSettingMargins; pageOrient is 1 for
    ''' landscape and 0 otherwise.
    ''' </summary>
    Friend Event MarginsUpdated(pageMargins As String, pageOrient As Integer)

    ''' <summary>
    ''' The getter reads the stored preference, not the buttons' Visible state, so setting False and
    ''' then reading can still return True.
    ''' </summary>
    Friend Property ShowEmailButton() As Boolean
        Get
            ' Only the exact value "1" counts as installed; an empty or any other value gives
            ' False.
            Dim _outlookOK As String = gPrefs.ReadSetting("General", "OutlookInstalled", False)
            Return _outlookOK = "1"
        End Get
        Set(value As Boolean)
            btnEmail.Visible = value
            btnMailBox.Visible = value
        End Set
    End Property

    Friend Property IsRichTextDocument() As Boolean
        Get
            Return _isRichTextDocument
        End Get
        Set(value As Boolean)
            _isRichTextDocument = value
        End Set
    End Property

    ''' <summary>
    ''' Neither accessor yields Nothing: a Nothing field or assignment is replaced with fresh
    ''' default settings.
    ''' </summary>
    Friend Property CurrentPrinterSettings() As PrinterSettings
        Get
            If _prtSettings Is Nothing Then _prtSettings = New PrinterSettings
            Return _prtSettings
        End Get
        Set(value As PrinterSettings)
            _prtSettings = value
            If _prtSettings Is Nothing Then _prtSettings = New PrinterSettings
        End Set
    End Property
    Friend Property CurrentPageSettings() As PageSettings
        Get
            If _pgSettings Is Nothing Then _pgSettings = New PageSettings
            Return _pgSettings
        End Get
        Set(value As PageSettings)
            _pgSettings = value
            If _pgSettings Is Nothing Then _pgSettings = New PageSettings
        End Set
    End Property
    ''' <summary>
    ''' Setup must run before ShowDialog, which blocks until the preview closes; any error is logged
    ''' and not rethrown to the caller.
    ''' </summary>
    Friend Sub OpenPage()
        Try
            Call SetupInterface()
            Me.CenterToScreen()
            Me.BringToFront()
            Me.ShowDialog()
        Catch ex As Exception
            Call gLogs.WriteToLog(ex, True, "")
        End Try
    End Sub
    Private Sub SetupInterface()
        Dim _sizeSetting As String = ""
        Dim _textSize As Single = 10

        Try
            dlgPrint.ShowNetwork = True
            ' A document must exist before the status label reads its PrinterSettings further
            ' down.
            If Document Is Nothing Then Document = New PrintDocument

            Me.Icon = GetIconImage("PrintPreview")
            Me.Text = "Print Preview"
            ' The form takes 90% of the primary screen; on 1920x1080 that is 1728x972.
            Me.Width = CInt(Screen.PrimaryScreen.Bounds.Width * 0.9)
            Me.Height = CInt(Screen.PrimaryScreen.Bounds.Height * 0.9)

            PrintPreviewControl.AutoZoom = True
            PrintPreviewControl.Font = New Font("Arial", _textSize, FontStyle.Regular)

            ' The preview dialog's built-in toolbar is looked up by the name "ToolStrip1". The
            ' built-in buttons below are also looked up by their own names.
            myToolbar = CType(Me.Controls("ToolStrip1"), ToolStrip)
            If myToolbar Is Nothing Then
                ' Mono's dialog has a toolbar of its own (zoom, pages, close, and a print button
                ' that does not print) under another name. The custom buttons then go on a new
                ' toolbar, the built-in buttons looked up below stand there hidden, and Print is
                ' one that prints the document.
                myToolbar = New ToolStrip
                For Each builtInName As String In {"onepage", "twopages", "threepages", "fourpages", "sixpages", "Close"}
                    myToolbar.Items.Add(New ToolStripButton With {.Name = builtInName & "ToolStripButton", .Visible = False})
                Next
                myToolbar.Items.Add(New ToolStripButton("Print", Nothing, Sub()
                                                                          ' The preview leaves its own controller on the document.
                                                                          Me.Document.PrintController = New StandardPrintController
                                                                          Me.Document.Print()
                                                                      End Sub, "PrintToolStripButton"))
                ' Added hidden only so that the zoom lookup further down finds an item under this
                ' name.
                myToolbar.Items.Add(New ToolStripSplitButton With {.Name = "zoomToolStripSplitButton", .Visible = False})
                Me.Controls.Add(myToolbar)
            End If
            myToolbar.Font = New Font("Arial", _textSize, FontStyle.Regular)
            myToolbar.AutoSize = True

            ' The stored string is "right|left|top|bottom" in hundredths of an inch;
            ' "50|60|100|100" gives right 50, left 60, top 100, bottom 100. Fewer than four parts
            ' or a non-numeric part throws, and the outer Catch logs it and skips the rest of the
            ' setup.
            _sizeSetting = gPrefs.ReadSetting("PageSettings", "PrintMargins", False)
            If _sizeSetting.Length > 0 Then
                Dim mySize() As String = _sizeSetting.Split("|"c)
                ' Going through the property first replaces a Nothing field with default settings.
                _pgSettings = CurrentPageSettings
                _pgSettings.Margins.Right = CInt(mySize(0))
                _pgSettings.Margins.Left = CInt(mySize(1))
                _pgSettings.Margins.Top = CInt(mySize(2))
                _pgSettings.Margins.Bottom = CInt(mySize(3))
                mySize = Nothing
            End If

            '**** Custom PrintPreviewControl Buttons ****************
            btnXtra = CType(myToolbar.Items("onepageToolStripButton"), ToolStripButton)
            btnXtra.Image = GetImage("Page1")
            btnXtra = CType(myToolbar.Items("twopagesToolStripButton"), ToolStripButton)
            btnXtra.Image = GetImage("Page2")
            btnXtra = CType(myToolbar.Items("threepagesToolStripButton"), ToolStripButton)
            btnXtra.Image = GetImage("Page3")
            btnXtra = CType(myToolbar.Items("fourpagesToolStripButton"), ToolStripButton)
            btnXtra.Image = GetImage("Page4")
            btnXtra = CType(myToolbar.Items("sixpagesToolStripButton"), ToolStripButton)
            btnXtra.Image = GetImage("Page6")

            btnClose = CType(myToolbar.Items("CloseToolStripButton"), ToolStripButton)
            btnClose.DisplayStyle = ToolStripItemDisplayStyle.ImageAndText
            btnClose.TextImageRelation = TextImageRelation.ImageBeforeText
            btnClose.Image = GetImage("Close")

            btnZoom = CType(myToolbar.Items("zoomToolStripSplitButton"), ToolStripSplitButton)
            btnZoom.DisplayStyle = ToolStripItemDisplayStyle.ImageAndText
            btnZoom.TextImageRelation = TextImageRelation.ImageBeforeText
            btnZoom.Image = GetImage("Zoom")

            btnPrint = CType(myToolbar.Items("PrintToolStripButton"), ToolStripButton)
            btnPrint.DisplayStyle = ToolStripItemDisplayStyle.ImageAndText
            btnPrint.TextImageRelation = TextImageRelation.ImageBeforeText
            btnPrint.Image = GetImage("Printer")
            btnPrint.Text = "Print"

            btnPrinter.Name = "btnPrinter"
            btnPrinter.Text = "Change Printer"
            btnPrinter.DisplayStyle = ToolStripItemDisplayStyle.ImageAndText
            btnPrinter.TextImageRelation = TextImageRelation.ImageBeforeText
            btnPrinter.Image = GetImage("Change")
            ' The button is appended here and then repositioned by the insert calls below.
            myToolbar.Items.Add(btnPrinter)

            btnSettings.Name = "btnSettings"
            btnSettings.Text = "Page Settings"
            btnSettings.DisplayStyle = ToolStripItemDisplayStyle.ImageAndText
            btnSettings.TextImageRelation = TextImageRelation.ImageBeforeText
            btnSettings.Image = GetImage("Settings")
            myToolbar.Items.Add(btnSettings)

            Dim sep1 As New ToolStripSeparator
            Dim sep2 As New ToolStripSeparator
            Dim sep3 As New ToolStripSeparator
            Dim sep4 As New ToolStripSeparator
            Dim sep5 As New ToolStripSeparator
            ' The inserts at indexes 0 to 7 put Close, Change Printer, Print and Page Settings at
            ' the front, each followed by a separator.
            myToolbar.Items.Insert(0, btnClose)
            myToolbar.Items.Insert(1, sep1)
            myToolbar.Items.Insert(2, btnPrinter)
            myToolbar.Items.Insert(3, sep2)
            myToolbar.Items.Insert(4, btnPrint)
            myToolbar.Items.Insert(5, sep3)
            myToolbar.Items.Insert(6, btnSettings)
            myToolbar.Items.Insert(7, sep4)

            ' This calls the getter, so the stored preference, not any earlier setter call,
            ' decides whether the buttons are added.
            If ShowEmailButton() Then
                btnMailBox.Name = "btnMailBox"
                btnMailBox.Text = "Mailbox"
                btnMailBox.DisplayStyle = ToolStripItemDisplayStyle.ImageAndText
                btnMailBox.TextImageRelation = TextImageRelation.ImageBeforeText
                btnMailBox.Image = GetImage("Mailbox")
                myToolbar.Items.Add(btnMailBox)

                btnEmail.Name = "btnEmail"
                btnEmail.Text = "Send Email"
                btnEmail.DisplayStyle = ToolStripItemDisplayStyle.ImageAndText
                btnEmail.TextImageRelation = TextImageRelation.ImageBeforeText
                btnEmail.Image = GetImage("Email")
                myToolbar.Items.Add(btnEmail)
                ' Indexes 8 to 10 continue directly after the separator at index 7.
                myToolbar.Items.Insert(8, btnMailBox)
                myToolbar.Items.Insert(9, sep5)
                myToolbar.Items.Insert(10, btnEmail)
            Else
                ' These buttons were never added to the toolbar; hiding them keeps the setter's
                ' state consistent.
                btnEmail.Visible = False
                btnMailBox.Visible = False
            End If

            ' btnPrinter_Click refreshes this same label whenever the printer changes.
            myPrinterNameLabel.Text = "Active Printer: " & Me.Document.PrinterSettings.PrinterName
            myStatusStrip.Items.Add(myPrinterNameLabel)
            Me.Controls.Add(myStatusStrip)
            myStatusStrip.Font = New Font("Arial", _textSize, FontStyle.Regular)
            Me.Cursor = Cursors.Default
        Catch ex As Exception
            Call gLogs.WriteToLog(ex, True, "")
        End Try
    End Sub
    ''' <summary>
    ''' Turns an ImageList entry into an Icon through a native handle; returns Nothing when the key
    ''' is absent or any step fails.
    ''' </summary>
    Private Function GetIconImage(ByVal iconName As String) As Icon
        Dim myIcon As Icon = Nothing
        Dim myImg As Image
        Dim Bit As Bitmap
        Dim Hicon As IntPtr

        Try
            With ImageList1
                If .Images.ContainsKey(iconName) Then
                    myImg = .Images(iconName)
                    Bit = CType(myImg, Bitmap)
                    Hicon = Bit.GetHicon
                    ' Cloning gives an icon that does not depend on the handle, so the handle can
                    ' be destroyed on the next line.
                    myIcon = CType(Icon.FromHandle(Hicon).Clone(), Icon)
                    ' Under Mono the handle is its own bitmap, not a user32 icon.
                    If Type.GetType("Mono.Runtime") Is Nothing Then DestroyIcon(Hicon)
                End If
            End With
        Catch ex As Exception
            myIcon = Nothing
            Call gLogs.WriteToLog(ex, True, "")
        End Try
        Return myIcon
    End Function
    ''' <summary>
    ''' Returns Nothing when the key is absent, which callers assign directly as a button image.
    ''' </summary>
    Private Function GetImage(ByVal imageName As String) As Image
        Dim myImage As Image = Nothing

        Try
            With ImageList1
                If .Images.ContainsKey(imageName) Then
                    myImage = .Images(imageName)
                End If
            End With
        Catch ex As Exception
            myImage = Nothing
            Call gLogs.WriteToLog(ex, True, "")
        End Try
        Return myImage
    End Function
    ''' <summary>
    ''' Hides the selection, page-range and current-page choices; only on OK are the chosen printer
    ''' settings copied to the document and the label updated, so Cancel leaves both unchanged.
    ''' </summary>
    Private Sub btnPrinter_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnPrinter.Click
        Try
            With dlgPrint
                .AllowSelection = False
                .AllowSomePages = False
                .AllowCurrentPage = False
                If .ShowDialog = Windows.Forms.DialogResult.OK Then
                    If Document IsNot Nothing Then
                        Document.PrinterSettings = .PrinterSettings
                        myPrinterNameLabel.Text = "Active Printer: " & Me.Document.PrinterSettings.PrinterName
                    End If
                End If
            End With

        Catch ex As Exception
            Call gLogs.WriteToLog(ex, True, "")
        End Try
    End Sub
    Private Sub btnSettings_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnSettings.Click
        Call ShowPageSettings()
    End Sub
    Private Sub ShowPageSettings()
        Dim _sizeSetting As String
        Dim _pgOrientation As Integer

        Try
            ' Copies the working margins into the printer's default page settings before the setup
            ' dialog opens.
            With _prtSettings.DefaultPageSettings.Margins
                .Top = _pgSettings.Margins.Top
                .Bottom = _pgSettings.Margins.Bottom
                .Left = _pgSettings.Margins.Left
                .Right = _pgSettings.Margins.Right
            End With
            _pgSettings.PaperSize = _pgSettings.PaperSize
            _pgSettings.PaperSource = _pgSettings.PaperSource
            _pgSettings.Landscape = _pgSettings.Landscape
            ' The returned settings replace the working field, and the margin string and
            ' orientation below are read from them.
            _pgSettings = gUtils.ShowPageSetupDialog(_pgSettings)
            If Document IsNot Nothing Then
                ' An empty result, possible only when the page settings are Nothing, skips saving
                ' and the event.
                _sizeSetting = PrintSettingMargins()
                If _sizeSetting.Length > 0 Then
                    gPrefs.SaveSetting("PageSettings", "PrintMargins", _sizeSetting, False)
                    _pgOrientation = 0
                    ' Landscape maps to 1 and portrait to 0, matching the MarginsUpdated argument.
                    If _pgSettings.Landscape Then _pgOrientation = 1
                    gPrefs.SaveSetting("PageSettings", "Orientation", _pgOrientation.ToString, False)
                    RaiseEvent MarginsUpdated(_sizeSetting, _pgOrientation)
                End If
            End If
        Catch ex As Exception
            Call gLogs.WriteToLog(ex, False, "")
        End Try
    End Sub
    ''' <summary>
    ''' Order is right, left, top, bottom, matching the parse in SetupInterface; margins right 75,
    ''' left 100, top 50, bottom 50 give "75|100|50|50". If reading the margins throws,
    ''' "50|50|50|50" is returned instead.
    ''' </summary>
    Private Function PrintSettingMargins() As String
        Dim _setSize As String = ""
        Try
            If _pgSettings IsNot Nothing Then
                _setSize = _pgSettings.Margins.Right.ToString & "|" & _pgSettings.Margins.Left.ToString & "|" &
                    _pgSettings.Margins.Top.ToString & "|" & _pgSettings.Margins.Bottom.ToString
            End If
        Catch ex As Exception
            _setSize = "50|50|50|50"
        End Try
        Return _setSize
    End Function
    ''' <summary>
    ''' The flag is set before the menu opens, because the menu item handlers read it afterwards.
    ''' </summary>
    Private Sub btnMailBox_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnMailBox.Click
        Try
            _useMailBox = True
            If _isRichTextDocument Then
                ' The menu opens under the button's bottom-left corner, in toolbar coordinates.
                mnuEmailDoc.Show(myToolbar, btnMailBox.Bounds.Left, btnMailBox.Bounds.Bottom)
            Else
                RaiseEvent StoreInMailbox(True)
            End If
        Catch ex As Exception
            Call gLogs.WriteToLog(ex, True, "")
        End Try
    End Sub
    ''' <summary>
    ''' Clears the flag so a menu choice raises SendEmail rather than StoreInMailbox.
    ''' </summary>
    Private Sub btnEmail_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnEmail.Click
        Try
            _useMailBox = False
            If _isRichTextDocument Then
                mnuEmailDoc.Show(myToolbar, btnEmail.Bounds.Left, btnEmail.Bounds.Bottom)
            Else
                RaiseEvent SendEmail(True)
            End If
        Catch ex As Exception
            Call gLogs.WriteToLog(ex, True, "")
        End Try
    End Sub
    ''' <summary>
    ''' The RTF choice raises its event with False; the target depends on which button opened the
    ''' menu.
    ''' </summary>
    Private Sub miAttachRTF_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles miAttachRTF.Click
        Try
            If _useMailBox Then
                RaiseEvent StoreInMailbox(False)
            Else
                RaiseEvent SendEmail(False)
            End If
        Catch ex As Exception
            Call gLogs.WriteToLog(ex, True, "")
        End Try
    End Sub
    ''' <summary>
    ''' The Word choice raises its event with True; the target depends on which button opened the
    ''' menu.
    ''' </summary>
    Private Sub miAttachWordDoc_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles miAttachWordDoc.Click
        Try
            If _useMailBox Then
                RaiseEvent StoreInMailbox(True)
            Else
                RaiseEvent SendEmail(True)
            End If
        Catch ex As Exception
            Call gLogs.WriteToLog(ex, True, "")
        End Try
    End Sub

End Class
