' Sends text to a print preview, turning plain text into RTF first and filling in date tokens.
' gPrintText.PrintText puts plain text into a hidden RichTextBox with the chosen font and colour
' to get RTF. It replaces [[Short Date]] and [[Long Date]] with today's date, then hands the RTF
' to a new objPrintText. objPrintText reads stored margins and orientation through gPrefs when it
' is built and applies them to PrintDocument1. It loads the RTF into its CtrlRTFI control and
' opens a dlgPrintPreview bound to PrintDocument1, whose PrintPage events draw the control's text
' page by page.
Imports System.Drawing.Printing
Friend NotInheritable Class gPrintText
    Private Shared _delimPipe As String = "|"
    Private Shared _myName As String = "gPrintText."

#Region "   *   PUBLIC METHODS  *   "

    Friend Shared Sub PrintText(ByVal textData As String, _
                Optional ByVal textFont As Font = Nothing, _
                Optional ByVal textIsRTF As Boolean = False, _
                Optional ByVal printSettings As String = "", _
                Optional ByVal documentName As String = "", _
                Optional ByVal pgOrientation As Integer = 0, _
                Optional ByVal fontColor As Integer = 0)
        Const CallerName As String = "gPrintText.PrintText"
        Dim objPrint As New objPrintText
        Dim RTFtext As String = ""
        Dim tColor As Color = Color.Black

        Try
            ' ===================================================
            'Check for valid text font color
            ' ===================================================
            If fontColor <> 0 Then tColor = Color.FromArgb(fontColor)
            ' ===================================================
            'Convert non-RTF text to RTF format
            ' ===================================================
            If Not textIsRTF Then
                Dim rtfBuffer As New RichTextBox
                Dim defaultFont As Font = Nothing
                With rtfBuffer
                    .ForeColor = tColor
                    If textFont IsNot Nothing Then
                        .Font = textFont
                    Else
                        ' Arial 9 is used only when no font is passed, and only this locally
                        ' created font is disposed afterwards; a caller's font is left alone.
                        defaultFont = New Font("Arial", 9, FontStyle.Regular)
                        .Font = defaultFont
                    End If
                    Dim newText As String = textData
                    ' ===============================================
                    'Update current date or date as RTF string
                    ' ===============================================
                    If UpdateRTFDocumentDatesOnly(newText) Then
                        ' ===============================================
                        'Update Date field(s) in RTF document
                        ' ===============================================
                        .Text = newText
                        RTFtext = .Rtf
                    Else
                        ' ===============================================
                        'Current RTF text found in document
                        ' ===============================================
                        .Text = textData
                        RTFtext = .Rtf
                    End If
                End With
                rtfBuffer.Dispose()
                rtfBuffer = Nothing
                If defaultFont IsNot Nothing Then defaultFont.Dispose()
            Else
                ' ===================================================
                'Text already formated in RTF format
                ' ===================================================
                RTFtext = textData
                ' For text that is already RTF, tokens are swapped in the raw RTF. Replace only
                ' matches the token exactly as written, so a token broken up by formatting codes
                ' stays as it is.
                UpdateRTFDocumentDatesOnly(RTFtext)
            End If
            ' Empty text yields no RTF, so no preview is opened.
            If RTFtext.Length > 0 Then
                With objPrint
                    .DocumentName = documentName
                    .OrientationSetting = pgOrientation
                    ' The caller's flag is passed on even when the text was converted here, so the
                    ' preview is told the original input kind.
                    .TextIsRTF = textIsRTF
                    .PrintSettings = printSettings
                    ' ===================================================
                    'Print text document
                    ' ===================================================
                    .PrintRTFText(RTFtext)
                End With
            End If
        Catch ex As Exception
            WriteToLog(ex, True, "")
        End Try
    End Sub

    ''' <summary>
    ''' Returns True unless an exception occurs. The ByRef argument is assigned only at the end, so
    ''' on failure the caller's text is left untouched.
    ''' </summary>
    Friend Shared Function UpdateRTFDocumentDatesOnly(ByRef rtfText As String) As Boolean
        Const CallerName As String = "gPrintText.UpdateRTFDocumentDatesOnly"
        Dim rtn As Boolean = True
        ' The named formats follow the current culture, and both dates are built even when no
        ' token is present.
        Dim shortDate As String = Format(DateTime.Today, "Short Date")
        Dim longDate As String = Format(DateTime.Today, "Long Date")
        Dim ShortDateKey As String = "[[Short Date]]"
        Dim LongDateKey As String = "[[Long Date]]"

        Try
            ' ===================================================
            'Check for date field(s) in RTF template
            ' ===================================================
            Dim newRTFtext As String = rtfText
            If newRTFtext.Contains(ShortDateKey) Then
                ' Replace swaps every occurrence, so a template may hold the same token several
                ' times.
                newRTFtext = newRTFtext.Replace(ShortDateKey, shortDate)
            End If
            If newRTFtext.Contains(LongDateKey) Then
                newRTFtext = newRTFtext.Replace(LongDateKey, longDate)
            End If
            rtfText = newRTFtext
        Catch ex As Exception
            rtn = False
            WriteToLog(ex, True, "")
        End Try
        Return rtn
    End Function

#End Region

End Class
''' <summary>
''' Holds page margins (hundredths of an inch) and orientation for one print job, plus the rich text
''' control that renders pages for PrintDocument1.
''' </summary>
Friend Class objPrintText
#Region "   *   PRIVATE STORAGE  *   "

    Private _delimPipe As String = "|"
    Private _myName As String = "objPrintText."
    Private _sectionKey As String = "DocWriterSettings"

    Private WithEvents _richTxtCtrl As New CtrlRTFI
    Private WithEvents PrintDocument1 As New PrintDocument
    Private WithEvents _myPreview As dlgPrintPreview = Nothing
    ''' <summary>
    ''' Character offset in the control where the next page starts printing.
    ''' </summary>
    Private _checkPrint As Integer = 0
    Private _textIsRTF As Boolean = True
    Private _documentName As String = ""
    Private _rightMargin As Integer = 100
    Private _leftMargin As Integer = 100
    Private _topMargin As Integer = 100
    Private _btmMargin As Integer = 100
    ''' <summary>
    ''' 1 means landscape; any other value gives portrait.
    ''' </summary>
    Private _orientation As Integer = 0
    Private _isEditingDocument As Boolean = False

#End Region

#Region "   *   PROPERTY STORAGE    *   "

    Friend Property RichTextData() As String
        Get
            Return _richTxtCtrl.Rtf
        End Get
        Set(ByVal value As String)
            _richTxtCtrl.Rtf = value
            ' Assigning an empty string to Rtf may leave text behind, so Text is cleared as well.
            If value.Length = 0 Then
                _richTxtCtrl.Text = ""
            End If
        End Set
    End Property
    Friend ReadOnly Property RichTextAsText() As String
        Get
            Return _richTxtCtrl.Text
        End Get
    End Property
    Friend Property TextIsRTF() As Boolean
        Get
            Return _textIsRTF
        End Get
        Set(ByVal value As Boolean)
            _textIsRTF = value
        End Set
    End Property
    Friend Property DocumentName() As String
        Get
            Return _documentName
        End Get
        Set(ByVal value As String)
            _documentName = value
        End Set
    End Property
    Friend Property OrientationSetting() As Integer
        Get
            Return _orientation
        End Get
        Set(value As Integer)
            ' Page settings are touched only when the value really changes.
            If value <> _orientation Then
                _orientation = value
                PrintDocument1.DefaultPageSettings.Landscape = (_orientation = 1)
            End If
        End Set
    End Property
    ''' <summary>
    ''' Values travel as "right|left|top|bottom", the same order used by the stored PrintMargins
    ''' setting.
    ''' </summary>
    Friend Property PrintSettings() As String
        Get
            ' ==========================================================
            'Margins are stored in hundredths of an inch
            ' ==========================================================
            _leftMargin = PrintDocument1.DefaultPageSettings.Margins.Left
            _rightMargin = PrintDocument1.DefaultPageSettings.Margins.Right
            _topMargin = PrintDocument1.DefaultPageSettings.Margins.Top
            _btmMargin = PrintDocument1.DefaultPageSettings.Margins.Bottom

            Return _rightMargin.ToString & "|" & _leftMargin.ToString &
                    "|" & _topMargin.ToString & "|" & _btmMargin.ToString
        End Get
        Set(ByVal value As String)
            ' ==========================================================
            'Margins are stored in hundredths of an inch
            ' ==========================================================
            Dim txt() As String = value.Split("|"c)
            ' Fewer than four parts leaves everything unchanged, extra parts are ignored, and a
            ' non-numeric part keeps its old margin. For example, "50|x|100|100" keeps the old
            ' left margin and still applies the other three.
            If txt.GetUpperBound(0) >= 3 Then
                If IsNumeric(txt(0)) Then _rightMargin = CInt(txt(0))
                If IsNumeric(txt(1)) Then _leftMargin = CInt(txt(1))
                If IsNumeric(txt(2)) Then _topMargin = CInt(txt(2))
                If IsNumeric(txt(3)) Then _btmMargin = CInt(txt(3))
                PrintDocument1.DefaultPageSettings.Margins.Left = _leftMargin
                PrintDocument1.DefaultPageSettings.Margins.Right = _rightMargin
                PrintDocument1.DefaultPageSettings.Margins.Top = _topMargin
                PrintDocument1.DefaultPageSettings.Margins.Bottom = _btmMargin
            End If
            txt = Nothing
        End Set
    End Property
    Friend ReadOnly Property MarginRight() As Integer
        Get
            Return _rightMargin
        End Get
    End Property
    Friend ReadOnly Property MarginLeft() As Integer
        Get
            Return _leftMargin
        End Get
    End Property
    Friend ReadOnly Property MarginTop() As Integer
        Get
            Return _topMargin
        End Get
    End Property
    Friend ReadOnly Property MarginBottom() As Integer
        Get
            Return _btmMargin
        End Get
    End Property

#End Region

#Region "   *   INITIALIZATION  METHOD  *   "

    Friend Sub New()

        SetupRTFControl()
    End Sub

#End Region

#Region "   *   PUBLIC METHODS  *   "

    ''' <summary>
    ''' Called from New. A stored margin string with fewer than four parts or a non-numeric part
    ''' throws, and the Catch then skips the page and control setup below it.
    ''' </summary>
    Friend Sub SetupRTFControl()
        Const CallerName As String = "objPrintText.SetupRTFControl"

        Try
            ' ==========================================================
            'Margins are stored in hundredths of an inch, 
            'so no changes are needed for printig 
            ' ==========================================================
            Dim storedMargins As String = gPrefs.ReadSetting("PageSettings", "PrintMargins", False)
            If storedMargins.Length > 0 Then
                Dim tMargins As String() = storedMargins.Split("|"c)
                _rightMargin = CInt(tMargins(0))
                _leftMargin = CInt(tMargins(1))
                _topMargin = CInt(tMargins(2))
                _btmMargin = CInt(tMargins(3))
                tMargins = Nothing
            End If
            Dim PageOrient As String = gPrefs.ReadSetting("PageSettings", "Orientation", False)
            ' Orientation is reset before reading, so a missing or non-numeric setting always
            ' means portrait.
            _orientation = 0
            If PageOrient.Length > 0 Then
                If IsNumeric(PageOrient) Then
                    _orientation = CInt(PageOrient)
                End If
            End If
            With PrintDocument1.DefaultPageSettings
                .Margins.Left = _leftMargin
                .Margins.Right = _rightMargin
                .Margins.Top = _topMargin
                .Margins.Bottom = _btmMargin
                .Landscape = (_orientation = 1)
            End With
            With _richTxtCtrl
                .HideSelection = False
                .Rtf = RichTextData
                .HideSelection = False
                ' Typing then uses the control's own font and colour instead of whatever the
                ' selection last had.
                .SelectionFont = .Font
                .SelectionColor = .ForeColor
                .WordWrap = True
                .DetectUrls = True
                .AcceptsTab = True
                .BorderStyle = BorderStyle.None
            End With
        Catch ex As Exception
            WriteToLog(ex, True, "")
        End Try
    End Sub
    Private Sub PrintDocument1_BeginPrint(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintEventArgs) Handles PrintDocument1.BeginPrint
        ' Each print run, including every preview render, starts again from the first character.
        _checkPrint = 0
    End Sub
    Private Sub PrintDocument1_PrintPage(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles PrintDocument1.PrintPage
        'http://msdn2.microsoft.com/en-us/library/dd317840.aspx
        _checkPrint = _richTxtCtrl.Print(_checkPrint, _
                _richTxtCtrl.TextLength, e)
        If _checkPrint < _richTxtCtrl.TextLength Then
            e.HasMorePages = True
        Else
            e.HasMorePages = False
        End If
    End Sub
    Private Sub ClearPage()
        _richTxtCtrl.Clear()
        ' Clearing the modified flag keeps the emptied control from looking changed.
        _richTxtCtrl.Modified = False
    End Sub
    Private Sub _myPreview_MarginsUpdated(ByVal pageMargins As String, pageOrient As Integer) Handles _myPreview.MarginsUpdated
        ' Any failure while applying the new settings is skipped, so the preview is still rebuilt.
        On Error Resume Next
        PrintSettings = pageMargins
        OrientationSetting = pageOrient

        ' The open preview is closed and a new one built, so the new margins and orientation show
        ' on screen.
        _myPreview.Close()
        ShowPrintPreview()
    End Sub
    ''' <summary>
    ''' Preview is the only route to output here. Printing from the dialog raises the PrintPage
    ''' handler above.
    ''' </summary>
    Friend Sub PrintRTFText(ByVal rtfText As String)
        Const CallerName As String = "objPrintText.PrintRTFText"
        Try
            ' ===========================================
            'Allow Page Orientation changes during print
            ' ===========================================
            _richTxtCtrl.Rtf = rtfText
            ShowPrintPreview()
        Catch ex As Exception
            WriteToLog(ex, False, "")
        End Try
    End Sub
    Private Sub ShowPrintPreview()
        Const CallerName As String = "objPrintText.ShowPrintPreview"

        Try
            ' Orientation is set again before every preview, so a change made through
            ' OrientationSetting or the preview dialog is used.
            PrintDocument1.DefaultPageSettings.Landscape = (_orientation = "1")
            ' Only one preview is kept. Replacing this WithEvents field moves the MarginsUpdated
            ' handler onto the new dialog.
            If _myPreview IsNot Nothing Then
                _myPreview.Close()
                _myPreview = Nothing
            End If
            _myPreview = New dlgPrintPreview
            With _myPreview
                ' The dialog gets the document and the rich-text flag before OpenPage is called.
                .Visible = False
                .IsRichTextDocument = TextIsRTF
                .Document = PrintDocument1
                .WindowState = FormWindowState.Maximized
                .OpenPage()
            End With
        Catch ex As Exception
            WriteToLog(ex, True, "")
        End Try
    End Sub

#End Region

End Class
