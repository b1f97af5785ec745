' A borderless notes window that keeps its text, font and colour in gPrefs under one section key.
' ShowDesktopNotes styles the form, calls ReadSettings to fill the font, size and style lists and
' restore the saved notes, then places and shows the window. Closing any of the three drop-downs
' runs UpdateFontStyle, which rebuilds the text box font from them. SaveSettings runs each time
' the text box loses focus and again on closing. Dragging btnMove moves the form through three
' mouse handlers that share the moving flag and the press offset.
Imports System.ComponentModel
Imports System.IO

Friend Class dlgNotes
    Private _isLoaded As Boolean = False
    ''' <summary>
    ''' Section name passed to every gPrefs read and write in this form.
    ''' </summary>
    Private _locateKey As String = "MyNotes"
    ''' <summary>
    ''' Line breaks are stored as this marker so the notes fit in one setting value; SaveSettings
    ''' writes it and ReadSettings turns it back into vbCrLf.
    ''' </summary>
    Private _lineDelim As String = "###^$^###"

    ' holds mouse state
    Dim _blnMoving As Boolean = False
    ''' <summary>
    ''' Press position in btnMove coordinates, recorded by FormMouseDown.
    ''' </summary>
    Dim _mouseX As Integer
    Dim _mouseY As Integer

    Friend Sub ShowDesktopNotes()

        Try
            ' The form stays hidden while its look, settings and position are applied, and is
            ' shown only after LocateMe has placed it.
            Me.Hide()
            Me.DoubleBuffered = True
            Me.StartPosition = FormStartPosition.Manual
            Me.FormBorderStyle = Windows.Forms.FormBorderStyle.None
            ' BackColor equals TransparencyKey, so any bare form background shows the desktop
            ' through and only the controls stay visible.
            Me.BackColor = Color.FromArgb(190, 190, 190)
            Me.TransparencyKey = Color.FromArgb(190, 190, 190)
            Me.ShowInTaskbar = True
            ReadSettings()
            gUtils.LocateMe(Me, False, "", False, False)
            Me.Show()
            Me.BringToFront()

            ' With one monitor, a window placed off the primary screen is moved back onto it; with
            ' several monitors the restored position is kept.
            If Screen.AllScreens.Count = 1 Then
                If gUtils.AmIOnThePrimaryScreen(Me) = False Then
                    Dim p As Rectangle = Nothing
                    gUtils.MoveToPrimaryScreen(p, Me)
                End If
            End If

        Catch ex As Exception
            gLogs.WriteToLog(ex, True, "")
        End Try

    End Sub

    Private Sub ReadSettings()

        Dim sVal As String = ""
        Dim iFontFams = New System.Drawing.Text.InstalledFontCollection()
        Dim ffArray() As System.Drawing.FontFamily = iFontFams.Families
        Dim vVals() As String = Nothing
        Dim sStyle As String = "Regular"     ' valid values: Regular; Bold; Italic 
        Dim iIndex As Integer = 0

        Try

            ' The value has the form "name|size|style". When no value is stored, "Arial|9|Regular"
            ' is used. A value with fewer than three parts makes a later index raise, so the catch
            ' logs it and the colour and text are not loaded.
            sVal = gPrefs.ReadSetting(Me._locateKey, "MyNotesFontInfo", False)
            If sVal.Length = 0 Then
                sVal = "Arial|9|Regular"
            End If
            vVals = sVal.Split("|"c)

            With Me.cboFont
                .Items.Clear()
                .Sorted = True

                For Each sFam As FontFamily In ffArray
                    .Items.Add(sFam.Name)
                Next
                ' A saved font that is not installed is still added, so the combo can show it.
                If vVals(0).Length > 0 Then
                    If Not .Items.Contains(vVals(0)) Then .Items.Add(vVals(0))
                    .Text = vVals(0)
                Else
                    .Text = Me.txtNotes.Font.Name
                End If
            End With

            With Me.cboSize
                .Items.Clear()
                .Sorted = True
                ' Sizes 8 to 72 are added as strings, and Sorted orders them as text, so "10" is
                ' listed before "8".
                iIndex = 8

                Do
                    .Items.Add(iIndex.ToString)
                    iIndex = iIndex + 1
                Loop While iIndex <= 72

                If vVals(1).Length > 0 Then
                    If Not .Items.Contains(vVals(1)) Then .Items.Add(vVals(1))
                    .Text = vVals(1)
                Else
                    .Text = Me.txtNotes.Font.Size.ToString
                End If
            End With

            With Me.cboStyle
                .Items.Clear()
                .Sorted = False

                .Items.Add("Regular")
                .Items.Add("Bold")
                .Items.Add("Italic")
                If vVals(2).Length > 0 Then
                    If Not .Items.Contains(vVals(2)) Then .Items.Add(vVals(2))
                    .Text = vVals(2)
                Else
                    .Text = Me.txtNotes.Font.Style.ToString
                End If

            End With

            ' Applies the three restored combo values to the text box before the colour and text
            ' load.
            Me.UpdateFontStyle()
            sVal = gPrefs.ReadSetting(Me._locateKey, "MyNotesFontColor", False)
            ' The colour is stored as a signed ARGB integer, for example black is -16777216. An
            ' empty or non-numeric value falls back to black.
            If sVal.Length = 0 Then
                sVal = Color.Black.ToArgb.ToString
            Else
                If Not IsNumeric(sVal) Then
                    sVal = Color.Black.ToArgb.ToString
                End If
            End If

            Me.txtNotes.ForeColor = Drawing.Color.FromArgb(CInt(sVal))

            sVal = gPrefs.ReadSetting(Me._locateKey, "MyNotesText", False)
            ' A trailing vbCrLf is appended to non-empty notes so typing continues on a fresh
            ' line.
            sVal = sVal.Replace(Me._lineDelim, vbCrLf)
            If sVal.Length > 0 Then sVal = sVal & vbCrLf
            Me.txtNotes.Text = sVal

            ' A start past the end is clamped to the text length, which puts the caret at the end.
            Me.txtNotes.SelectionStart = Me.txtNotes.Text.Length + 1

        Catch ex As Exception
            gLogs.WriteToLog(ex, True, "")
        Finally
            ' Runs even after an error, so the font collection is always disposed.
            Erase vVals
            Erase ffArray
            iFontFams.Dispose()
            iFontFams = Nothing
        End Try

    End Sub

    Private Sub txtNotes_LostFocus(sender As System.Object, e As System.EventArgs) Handles txtNotes.LostFocus

        ' Saving on every focus loss keeps the notes stored even if the Closing handler never
        ' runs.
        On Error Resume Next

        Me.SaveSettings()

    End Sub

    Private Sub SaveSettings()

        Dim sVal As String = ""
        Dim iColor As String = "0"

        Try
            sVal = Me.cboFont.Text & "|" & Me.cboSize.Text & "|" & Me.cboStyle.Text
            gPrefs.SaveSetting(Me._locateKey, "MyNotesFontInfo", sVal, False)
            gPrefs.SaveSetting(Me._locateKey, "MyNotesFontColor", Me.txtNotes.ForeColor.ToArgb.ToString, False)
            ' Trim drops the vbCrLf that ReadSettings appended, so repeated load and save cycles
            ' do not pile up blank lines. For "a" CrLf "b" the stored value is a###^$^###b.
            sVal = Me.txtNotes.Text.Trim
            ' A text box under Mono breaks lines with vbLf alone, so both kinds are replaced.
            sVal = sVal.Replace(vbCrLf, vbLf).Replace(vbLf, Me._lineDelim)
            gPrefs.SaveSetting(Me._locateKey, "MyNotesText", sVal, False)

        Catch ex As Exception
            gLogs.WriteToLog(ex, True, "")
        End Try

    End Sub

    Private Sub picHelp_Click(sender As System.Object, e As System.EventArgs) Handles picHelp.Click
        On Error Resume Next
        gApp.ShowHelpTopic(Me.Name)
    End Sub

    Private Sub picMinimize_Click(sender As System.Object, e As System.EventArgs) Handles picMinimize.Click
        Me.WindowState = FormWindowState.Minimized
    End Sub

    Private Sub btnOK_Click(sender As System.Object, e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub

    Private Sub dlgDeskNotes_Closing(sender As Object, e As CancelEventArgs) Handles Me.Closing
        On Error Resume Next
        Me.SaveSettings()
        ' Saves the notes first, then the window position; this pairs with LocateMe in
        ' ShowDesktopNotes.
        gUtils.LocateMeSave(Me, "")
    End Sub

    ''' <summary>
    ''' The font is reapplied only when a list closes, so text typed into a combo takes effect only
    ''' after some drop-down closes.
    ''' </summary>
    Private Sub cboFont_DropDownClosed(sender As System.Object, e As System.EventArgs) Handles cboFont.DropDownClosed
        On Error Resume Next
        Me.UpdateFontStyle()
    End Sub

    Private Sub cboSize_DropDownClosed(sender As System.Object, e As System.EventArgs) Handles cboSize.DropDownClosed
        On Error Resume Next
        Me.UpdateFontStyle()
    End Sub

    Private Sub cboStyle_DropDownClosed(sender As System.Object, e As System.EventArgs) Handles cboStyle.DropDownClosed
        On Error Resume Next
        Me.UpdateFontStyle()
    End Sub

    Private Sub UpdateFontStyle()

        On Error Resume Next

        Dim sFont As String = Me.cboFont.Text
        Dim sSize As String = Me.cboSize.Text
        Dim sStyle As String = Me.cboStyle.Text
        ' Blank entries are filled from the text box's current font, then added to the list if
        ' missing.
        If sFont.Length = 0 Then sFont = Me.txtNotes.Font.Name

        With Me.cboFont
            If Not .Items.Contains(sFont) Then
                .Items.Add(sFont)
            End If
            .Text = sFont
        End With

        If sSize.Length = 0 Then
            sSize = Me.txtNotes.Font.Size.ToString
        End If
        With Me.cboSize
            If Not .Items.Contains(sSize) Then
                .Items.Add(sSize)
            End If
            .Text = sSize
        End With

        If sStyle.Length = 0 Then
            ' Combined styles give text such as "Bold, Italic", which is added as a new item.
            sStyle = Me.txtNotes.Font.Style.ToString
        End If
        With Me.cboStyle
            If Not .Items.Contains(sStyle) Then
                .Items.Add(sStyle)
            End If
            .Text = sStyle
        End With

        ' A size that CSng cannot convert raises an error; Resume Next skips this assignment, so
        ' the previous font stays.
        Me.txtNotes.Font = gUtils.TranslateFontStyle(Me.cboFont.Text, CSng(Me.cboSize.Text), Me.cboStyle.Text)
    End Sub

    Private Sub btnColor_Click(sender As System.Object, e As System.EventArgs) Handles btnColor.Click
        On Error Resume Next
        ' The colour picked here is stored by the next SaveSettings.
        Me.txtNotes.ForeColor = gUtils.ShowColorDialog(Me.txtNotes.ForeColor, True)
    End Sub

    Private Sub btnCopy_Click(sender As System.Object, e As System.EventArgs) Handles btnCopy.Click
        On Error Resume Next
        If Me.txtNotes.Text.Length > 0 Then
            ' Clipboard.SetText rejects an empty string, so the length check also keeps this call
            ' valid.
            Clipboard.SetText(Me.txtNotes.Text)
            Beep()
        End If
    End Sub

    Private Sub btnSave_Click(sender As System.Object, e As System.EventArgs) Handles btnSave.Click

        On Error Resume Next

        If Me.txtNotes.Text.Length > 0 Then

            ' The last saved path is offered again and is updated only after a successful write.
            Dim sPath As String = gPrefs.ReadSetting(Me._locateKey, "LastTextFile", False)
            Dim sName As String = ""

            If sPath.Length > 0 Then
                sName = Path.GetFileName(sPath)
            End If
            Dim sSave As String = gUtils.ShowSaveDialog("Save Text As...", "*.txt", sPath, sName, True, "")

            If sSave.Length > 0 Then
                ' Clearing first means Err.Number reflects only the append. AppendAllText adds to
                ' an existing file instead of replacing it.
                Err.Clear()
                File.AppendAllText(sSave, Me.txtNotes.Text)
                If Err.Number <> 0 Then
                    gLogs.WriteToLog(Err.GetException(), True, "")
                    Exit Sub
                End If
                gPrefs.SaveSetting(Me._locateKey, "LastTextFile", sSave, False)
            End If

        End If

    End Sub

    Private Sub btnPrint_Click(sender As System.Object, e As System.EventArgs) Handles btnPrint.Click

        On Error Resume Next
        Dim sText As String = Me.txtNotes.Text

        If sText.Length > 0 Then
            ' Prints with the text box's current font and colour.
            gPrintText.PrintText(sText, Me.txtNotes.Font, False, "", "Desktop Notes", 0, Me.txtNotes.ForeColor.ToArgb)
        End If

    End Sub

    ' Mouse moving functions
    Private Sub Me_MouseDown(sender As System.Object, e As System.Windows.Forms.MouseEventArgs) Handles btnMove.MouseDown
        Me.FormMouseDown(sender, e)
    End Sub

    Private Sub Me_MouseUp(sender As System.Object, e As System.Windows.Forms.MouseEventArgs) Handles btnMove.MouseUp
        Me.FormMouseUp(sender, e)
    End Sub

    Private Sub Me_MouseMove(sender As System.Object, e As System.Windows.Forms.MouseEventArgs) Handles btnMove.MouseMove
        Me.FormMouseMove(sender, e)
    End Sub

    ''' <summary>
    ''' Only the left button starts a drag; the press point is kept to compute each move's offset.
    ''' </summary>
    Friend Sub FormMouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        On Error Resume Next
        If e.Button = MouseButtons.Left Then
            _blnMoving = True
            _mouseX = e.X
            _mouseY = e.Y
        End If

    End Sub

    Friend Sub FormMouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        On Error Resume Next
        If e.Button = MouseButtons.Left Then
            _blnMoving = False
        End If
    End Sub

    Friend Sub FormMouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)

        On Error Resume Next
        If _blnMoving Then
            Dim ptNew As Point = New Point()
            ' e.X and e.Y are relative to btnMove, which moves with the form, so the difference is
            ' the drag step. A press at (10,5) followed by a move event at (14,3) shifts the form
            ' by (+4,-2).
            ptNew.X = Me.Location.X + (e.X - _mouseX)
            ptNew.Y = Me.Location.Y + (e.Y - _mouseY)
            Me.Location = ptNew
        End If

    End Sub

End Class
