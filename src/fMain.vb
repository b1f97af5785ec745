' The main window of a borderless launcher: on load it starts the application, builds a pop-up
' menu of tools from the feature list and the user's saved choices, and shows version and license
' state. SetSecurity and UpdateSettings run at startup and again after registration, a settings
' change or hiding the administration entry. UpdateSettings names each visible menu item after its
' text, and BeanClicked dispatches on that text. The lblMove handlers share the press-offset
' fields to drag the window.
Imports System.ComponentModel

Friend Class fMain

    Private _isLoaded As Boolean = False
    Private _myAppName As String = My.Application.Info.AssemblyName
    ''' <summary>
    ''' Set once the Internet Links password has been entered correctly, so it is asked for at most
    ''' once while this form is alive.
    ''' </summary>
    Private _linkPwdOK As Boolean = False
    ''' <summary>
    ''' Controls whether the "~Administration" entry is kept in the menu; set from IsThisMyComputer
    ''' at startup and cleared by clicking the version label.
    ''' </summary>
    Private _showAdmin As Boolean = True
    Private _isExpired As Boolean = False
    ''' <summary>
    ''' True between a left press and release on lblMove; _mouseX and _mouseY hold the press point
    ''' in the label's coordinates.
    ''' </summary>
    Private _blnMoving As Boolean = False
    Private _mouseX As Integer
    Private _mouseY As Integer

    Private Sub fMain_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ShowMainPage()
    End Sub

    Private Sub ShowMainPage()
        Dim showForm As Boolean = False

        Try
            ' The application is opened before the license and settings calls below use it.
            gApp.ApplicationOpen()
            Me.DoubleBuffered = True
            Me.FormBorderStyle = FormBorderStyle.None
            Me.BackColor = Color.FromArgb(190, 190, 190)
            ' Making the key equal to the back colour turns every uncovered background pixel
            ' see-through, so only the controls show on the borderless window.
            Me.TransparencyKey = Color.FromArgb(190, 190, 190)

            With Me.ProgressBar1
                .Style = ProgressBarStyle.Marquee
                .MarqueeAnimationSpeed = 10
                .Minimum = 1
                .Maximum = 100
            End With

            _showAdmin = gUtils.IsThisMyComputer
            ' SetSecurity must run before UpdateSettings so _isExpired is set before any menu or
            ' settings click checks it.
            SetSecurity()
            UpdateSettings(False)
            gUtils.LocateMe(Me, False, "", False, False)
            _isLoaded = True

            MyBase.Show()
            Me.BringToFront()
            ' Only on a single-monitor setup is a window restored off the primary screen moved
            ' back onto it.
            If Screen.AllScreens.Count = 1 Then
                If Not gUtils.AmIOnThePrimaryScreen(Me) Then
                    Dim screenBounds As Rectangle = New Rectangle
                    gUtils.MoveToPrimaryScreen(screenBounds, Me)
                End If
            End If

        Catch ex As Exception
            gLogs.WriteToLog(ex, True, "")
        End Try

    End Sub

    Private Sub btnClose_Click(sender As Object, e As EventArgs) Handles lblClose.Click
        On Error Resume Next
        Me.Close()
    End Sub

    Private Sub fMain_Closing(sender As Object, e As CancelEventArgs) Handles Me.Closing
        On Error Resume Next
        ' The position is saved before the application is closed.
        gUtils.LocateMeSave(Me, "")
        gApp.ApplicationClose()
    End Sub

    Private Sub btnRegister_Click(sender As Object, e As EventArgs) Handles lblRegister.Click
        On Error Resume Next
        ' The label text is set by SetSecurity, so it reads "Register" only for a trial or expired
        ' license; afterwards SetSecurity runs again to refresh the title and label.
        If Me.lblRegister.Text = "Register" Then
            gLicense.RegisterLicense()
            SetSecurity()
        Else
            gApp.ShowAboutInfo()
        End If
    End Sub

    ''' <summary>
    ''' A non-empty message puts the form into a busy state (wait cursor, marquee bar, message in
    ''' place of the version); an empty string restores the idle state.
    ''' </summary>
    Friend Sub UpdateMessage(ByVal mainMessage As String)
        On Error Resume Next
        Dim gettingBusy As Boolean = mainMessage.Length > 0
        Dim newCursor As Cursor = Cursors.Default

        If gettingBusy Then newCursor = Cursors.WaitCursor
        Me.lblVersion.Visible = Not gettingBusy
        With Me.lblWait
            .Visible = gettingBusy
            .Text = mainMessage
        End With
        With Me.ProgressBar1
            .Visible = gettingBusy
            .Enabled = gettingBusy
            If gettingBusy Then
                .Refresh()
                ' A minimized window is restored so the busy message can be seen.
                If Me.WindowState <> FormWindowState.Normal Then
                    Me.WindowState = FormWindowState.Normal
                End If
            End If
        End With
        Me.Cursor = newCursor
        Me.Refresh()
    End Sub

    Friend Sub SetSecurity()
        On Error Resume Next

        _isExpired = gLicense.IsExpiredVersion
        Dim trialVersion As Boolean = gLicense.IsTrialVersion
        Dim newTitle As String = gApp.AppTitle
        Dim verBuild As String = gUtils.VersionBuild(True)
        newTitle = gApp.AppTitle & " - " & verBuild
        Me.lblRegister.Text = "Register"

        ' Trial is tested first, so if both flags were true the title says TRIAL VERSION; only
        ' when neither holds does the label switch to "About".
        If trialVersion Then
            newTitle &= " (TRIAL VERSION)"
        ElseIf _isExpired Then
            newTitle &= " (TRIAL EXPIRED)"

        Else
            Me.lblRegister.Text = "About"

        End If

        Me.Text = newTitle
        Me.lblVersion.Text = verBuild
        ' Clears any busy message and resets the cursor.
        UpdateMessage("")

    End Sub

    Private Sub lblWeb_Click(sender As Object, e As EventArgs) Handles lblWeb.Click
        On Error Resume Next
        gUtils.OpenWebSite(gApp.AppWebAddress)
    End Sub

    Private Sub lblMinimize_Click(sender As Object, e As EventArgs) Handles lblMinimize.Click
        Me.WindowState = FormWindowState.Minimized
    End Sub

    Private Sub lblBeans_Click(sender As Object, e As EventArgs) Handles lblBeans.Click
        On Error Resume Next
        If Not VerifyExpiredPeriod() Then Exit Sub

        With Me.lblBeans
            ' Show takes coordinates relative to the label, so a y of minus the label's Top puts
            ' the menu's top at the top of the label's container, 24 pixels right of the label.
            Dim beanLoc As Integer = .Top * -1
            Me.mnuBeans.Show(Me.lblBeans, .Width + 24, beanLoc)
        End With

    End Sub

    ''' <summary>
    ''' Returns False, after showing the message, when the trial has expired, and also if showing it
    ''' throws; callers abandon their action on False.
    ''' </summary>
    Private Function VerifyExpiredPeriod() As Boolean
        Dim boolOK As Boolean = True

        Try
            If _isExpired Then
                dlgMessage.ShowMessage(
                "This 30-Day Trial period has expired." & vbCrLf & vbCrLf &
                "Please go to store.example to purchase a Lifetime JellyBeans License.",
                "License Expired", Me.Name)
                boolOK = False
            End If
        Catch ex As Exception
            boolOK = False
        End Try

        Return boolOK
    End Function

    Private Sub lblVersion_MouseUp(sender As Object, e As MouseEventArgs) Handles lblVersion.MouseUp
        On Error Resume Next

        ' Right-click offers to clear the Internet Links password; any other button hides the
        ' administration entry and rebuilds the menu.
        If e.Button = MouseButtons.Right Then
            Dim userPwd As String = gPrefs.ReadSetting("NetBIOS", "WinBios", False)

            If userPwd.Length > 0 Then
                Dim userName As String = gPrefs.ReadSetting("NetBIOS", "UserBios", False)

                If userName.Length > 0 Then userName = gPrefs.UnencryptText(userName)

                ' Names are compared ignoring case; the stored user name is decoded first unless
                ' empty.
                If userName.ToLower <> Environment.UserName.ToLower Then
                    dlgMessage.ShowMessage("You are not the person who set the Internet Links password.", "Access Denied", Me.Name)

                ElseIf dlgQuestion.ShowQuestion("Do you want to clear the Internet Links password (you can reset it in 'User Preferences').",
                "Clear Internet links Password?", Me.Name) Then
                    gPrefs.SaveSetting("NetBIOS", "WinBios", "", False)

                End If
            End If
        Else
            _showAdmin = False
            Me.UpdateSettings(False)
        End If
    End Sub

    Private Sub OpenInternetLinks()
        Dim linksPwd As String = gPrefs.ReadSetting("NetBIOS", "WinBios", False)

        Try
            ' With no stored password the page opens directly; an empty entry cancels without a
            ' message.
            If linksPwd.Length > 0 And Not _linkPwdOK Then
                linksPwd = gPrefs.UnencryptText(linksPwd)
                Dim newPwd As String = dlgInput.ShowInputBox(
                    "Enter the Internet Links Password", "Password Required", Me.Name, "", "")

                If newPwd.Length > 0 Then
                    If newPwd <> linksPwd Then
                        dlgMessage.ShowMessage(newPwd & " is NOT the correct password for Internet Links.",
                                               "Incorrect Password", Me.Name)
                        Exit Sub
                    Else
                        _linkPwdOK = True
                    End If
                Else
                    Exit Sub
                End If
            End If

            dlgInternet.OpenPage()

        Catch ex As Exception
            gLogs.WriteToLog(ex, True, "")
        End Try
    End Sub

    Private Sub lblSettings_Click(sender As Object, e As EventArgs) Handles lblSettings.Click
        If Not VerifyExpiredPeriod() Then Exit Sub
        Me.UpdateSettings(True)
    End Sub

    Private Sub UpdateSettings(ByVal showSettings As Boolean)
        Dim userOptions As String = gPrefs.ReadSetting(_myAppName, "JellyBeanOptions", False)
        Dim allOptions As String = gApp.AppFeatures
        Dim aryUser As String() = Nothing
        Dim aryAll As String() = Nothing
        Dim indxAll As Integer = 0
        Dim indxUser As Integer = 0
        Dim indxMenu As Integer = 0

        Try
            ' With no saved choices, every feature is offered.
            If userOptions.Length = 0 Then userOptions = allOptions

            If Not _showAdmin Then
                allOptions = allOptions.Replace("~Administration|", "")
                ' The entry is removed with its trailing separator, from both lists, so it cannot
                ' appear in the dialog or the menu.
                userOptions = userOptions.Replace("~Administration|", "")
            End If

            aryAll = allOptions.Split("|"c)
            aryUser = userOptions.Split("|"c)

            ' The first "Search Files:" feature replaces the user's first "Search Files:" entry,
            ' so the saved one always matches the current text for the Contains test below; e.g.
            ' saved "Search Files: Y" becomes "Search Files: X" when the features list holds
            ' "Search Files: X".
            For indxAll = 0 To aryAll.GetUpperBound(0)
                If aryAll(indxAll).StartsWith("Search Files:") Then
                    For indxUser = 0 To aryUser.GetUpperBound(0)
                        If aryUser(indxUser).StartsWith("Search Files:") Then
                            aryUser(indxUser) = aryAll(indxAll)
                            Exit For
                        End If
                    Next
                    Exit For
                End If
            Next

            If showSettings Then
                If dlgPrefs.ShowSettings(aryAll, aryUser) Then
                    ' The dialog edits aryUser in place; the list is saved only if the dialog
                    ' returns True.
                    userOptions = String.Join("|", aryUser)
                    gPrefs.SaveSetting(_myAppName, "JellyBeanOptions", userOptions, False)
                End If
            End If

            With Me.mnuBeans
                ' All items are hidden first so entries no longer chosen disappear.
                For indxAll = 0 To .Items.Count - 1
                    .Items(indxAll).Visible = False
                Next

                indxMenu = 0
                ' User entries keep their saved order and map to items by sequence: the third
                ' entry found in the features list shows item "miBean03". Entries not in the
                ' features list are skipped and use no number.
                For indxUser = 0 To aryUser.GetUpperBound(0)
                    If aryAll.Contains(aryUser(indxUser)) Then
                        indxMenu += 1
                        Dim mnuName As String = "miBean" & indxMenu.ToString.PadLeft(2, "0"c)

                        For indxAll = 0 To .Items.Count - 1
                            If .Items(indxAll).Name = mnuName Then
                                .Items(indxAll).Visible = True
                                ' A single ampersand would be read as a mnemonic marker, so it is
                                ' doubled to display literally; BeanClicked reverses this.
                                .Items(indxAll).Text = aryUser(indxUser).Replace("&", "&&")
                                ' Removing before adding keeps one handler per item even though
                                ' UpdateSettings runs many times.
                                RemoveHandler .Items(indxAll).Click, AddressOf BeanClicked
                                AddHandler .Items(indxAll).Click, AddressOf BeanClicked
                                Exit For
                            End If
                        Next
                    End If
                Next
            End With

        Catch ex As Exception
            gLogs.WriteToLog(ex, True, "")
        Finally
            aryUser = Nothing
            aryAll = Nothing
        End Try
    End Sub

    Private Sub BeanClicked(sender As Object, e As EventArgs)
        On Error Resume Next
        Dim mnuItem As String = ""
        Me.mnuBeans.Close()

        ' The item's ToString gives its display text, which is matched against the feature names
        ' below.
        If sender IsNot Nothing Then mnuItem = sender.ToString
        If mnuItem.Length = 0 Then Exit Sub

        mnuItem = mnuItem.Replace("&&", "&")

        Select Case mnuItem
            Case "~Administration"
                ' The administration dialog is shown only on the machine IsThisMyComputer accepts,
                ' even if the entry is in the menu.
                If gUtils.IsThisMyComputer Then dlgAdmin.ShowInfo()

            Case "Backup & File Synchronization"
                dlgBackup.ShowBackupUtils()

            Case "Address Book"
                dlgAddressBk.OpenPage()

            Case "Desktop Notes"
                dlgNotes.ShowDesktopNotes()

            Case "Financial Calculators"
                dlgFinancials.ShowCalculator()

            Case "Measurement Converter"
                dlgConverter.ShowConverter()

            Case "Text Search in Files"
                dlgTextSearch.ShowFileSearch()

            Case "Text Search in Outlook"
                ' The mail-search tool needs a desktop mail client; without it a message explains
                ' why nothing opens.
                If gApp.AppOutlookActive Then
                    dlgOutlook.ShowEmailMessages()
                Else
                    dlgMessage.ShowMessage(
                    "This utility requires a Desktop version of Microsoft(R) Outlook, which does not appear to be installed on this system.",
                    "Search Not Available", Me.Name)
                End If

            Case "PDF File Merger"
                dlgPDFMerger.ShowPDFMerger()

            Case "Desktop Shortcuts"
                dlgShortcuts.OpenPage()

            Case "Report: My Computer"
                gUtils.WriteSystemInfoToFile(True, True)

            Case "Report: Files & Folders"
                gUtils.ReadFileInfoInFolder(True)

            Case "Internet Links"
                OpenInternetLinks()

            Case "Label Maker"
                dlgLabels.OpenPage()

            Case "Zic-Zac-Zoe"
                dlgZicZacZoe.ShowTicTacToeGame()

        End Select
    End Sub

    Private Sub Me_MouseDown(sender As Object, e As MouseEventArgs) Handles lblMove.MouseDown
        Me.FormMouseDown(sender, e)
    End Sub

    Private Sub Me_MouseUp(sender As Object, e As MouseEventArgs) Handles lblMove.MouseUp
        Me.FormMouseUp(sender, e)
    End Sub

    Private Sub Me_MouseMove(sender As Object, e As MouseEventArgs) Handles lblMove.MouseMove
        Me.FormMouseMove(sender, e)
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
        If e.Button = MouseButtons.Left Then _blnMoving = False
    End Sub

    ''' <summary>
    ''' The label moves with the form, so e stays relative to the original press point; pressing at
    ''' (10, 5) and moving to (14, 5) shifts the window 4 pixels right.
    ''' </summary>
    Friend Sub FormMouseMove(sender As Object, e As MouseEventArgs)
        On Error Resume Next
        If _blnMoving Then
            Dim offsetPt As Point = New Point
            offsetPt.X = Me.Location.X + (e.X - _mouseX)
            offsetPt.Y = Me.Location.Y + (e.Y - _mouseY)
            Me.Location = offsetPt
        End If
    End Sub

End Class
