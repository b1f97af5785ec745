' Runs a noughts-and-crosses board on a borderless form, with an optional computer player that
' takes O. Nine buttons named btnTTT0 to btnTTT8 hold the board, and their Text is the only record
' of marks. _whichTurn decides which letter the next click writes. Each click goes through
' TTTButton_Click, which passes the turn and calls CheckForWinner; a win goes on to EndTheGame, a
' full board counts as a draw, and both leave the board locked until picNew clears it. When the
' computer plays, it answers each X move through SystemPlayerClick, which uses FindNextMove to win
' or block, and the checkbox choice is read when the form is shown and saved when it closes.
Imports System.ComponentModel

Friend Class dlgZicZacZoe
    ''' <summary>
    ''' Whose move is next: 1 writes O and 2 writes X. O is player 1 in the scores and is the side
    ''' the computer plays.
    ''' </summary>
    Private _whichTurn As Integer = 0 '1=Plr1 2=Plr2
    ''' <summary>
    ''' Set by CheckForWinner to 1 for an O line or 2 for an X line. EndTheGame and the draw branch
    ''' put it back to 0, so outside a check it is normally 0.
    ''' </summary>
    Private _winner As Integer = 0
    Private _player1Wins As Integer = 0
    Private _player2Wins As Integer = 0
    Private _ctrDraws As Integer = 0
    ''' <summary>
    ''' Counts won games only and is raised in EndTheGame, while draws go to _ctrDraws.
    ''' TTTButton_Click compares their sum before and after a check to tell whether a move ended the
    ''' game.
    ''' </summary>
    Private _ctrGames As Integer = 0
    ''' <summary>
    ''' Mirrors chkSystem. While true, the computer plays O after each X move and may open a new
    ''' game.
    ''' </summary>
    Private _systemIsPlaying As Boolean = False

    'Moving Code
    Private _blnMoving As Boolean = False
    ''' <summary>
    ''' Cursor position inside btnMove when the left button went down, used as the drag offset.
    ''' </summary>
    Private _mouseX As Integer
    Private _mouseY As Integer

    Friend Sub ShowTicTacToeGame()
        Try
            ' The form stays hidden while its style, counters and saved position are set, and is
            ' shown only once they are in place.
            Me.Hide()
            Me.DoubleBuffered = True
            Me.StartPosition = FormStartPosition.Manual
            Me.FormBorderStyle = FormBorderStyle.None
            Me.BackColor = Color.FromArgb(190, 190, 190)
            ' Making the back colour the transparency key turns the form's bare background
            ' see-through, so only its controls show.
            Me.TransparencyKey = Color.FromArgb(190, 190, 190)
            Me.ShowInTaskbar = True
            Me.lblRun.Text = "New Game"
            'get my preference
            Dim prefValue As String = gPrefs.ReadSetting("TicTacToe", "SystemPlayer", False)
            Me.chkSystem.Checked = (prefValue = "1")
            ClearTicTacToe()
            gUtils.LocateMe(Me, False, "", False, False)
            MyBase.Show()
            Me.BringToFront()
            ' With a single monitor, the form is pulled back onto it if the saved position left it
            ' elsewhere.
            If Screen.AllScreens.Count = 1 Then
                If gUtils.AmIOnThePrimaryScreen(Me) = False Then
                    gUtils.MoveToPrimaryScreen(Nothing, Me)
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
    Private Sub btnOK_Click(sender As Object, e As EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub
    ''' <summary>
    ''' Stores the checkbox as "1" or "0" under the same key that ShowTicTacToeGame reads, so the
    ''' choice carries over to the next showing. Errors are ignored, so a failed save does not stop
    ''' the close.
    ''' </summary>
    Private Sub dlgZicZacZoe_Closing(sender As Object, e As CancelEventArgs) Handles Me.Closing
        On Error Resume Next
        Dim prefValue As String = "0"
        If Me.chkSystem.Checked = True Then prefValue = "1"
        gPrefs.SaveSetting("TicTacToe", "SystemPlayer", prefValue, False)
        gUtils.LocateMeSave(Me, "")
    End Sub
    Private Sub chkSystem_CheckedChanged(sender As Object, e As EventArgs) Handles chkSystem.CheckedChanged
        On Error Resume Next
        ' The new setting only affects later computer decisions and new games, because the turn
        ' already set is left as it is.
        _systemIsPlaying = Me.chkSystem.Checked
    End Sub

    ''' <summary>
    ''' Starts a fresh session by zeroing all counters and letting X move first when the computer
    ''' plays O, or O first otherwise. ResetTheBoard is called without clearing, so it only
    ''' refreshes the counter boxes.
    ''' </summary>
    Private Sub ClearTicTacToe()
        Try
            If _systemIsPlaying = True Then
                _whichTurn = 2
            Else
                _whichTurn = 1
            End If
            _ctrGames = 0
            _ctrDraws = 0
            _player1Wins = 0
            _player2Wins = 0
            ResetTheBoard()
        Catch ex As Exception
            gLogs.WriteToLog(ex, True, "")
        End Try
    End Sub
    ''' <summary>
    ''' All nine squares share this handler, and the last character of the button name gives the
    ''' index. For example, btnTTT7 gives 7.
    ''' </summary>
    Private Sub BTN_Click(sender As Object, e As EventArgs) Handles btnTTT0.Click, btnTTT1.Click, btnTTT2.Click, btnTTT3.Click, btnTTT4.Click, btnTTT5.Click, btnTTT6.Click, btnTTT7.Click, btnTTT8.Click
        On Error Resume Next
        Dim oThisButton As Button = sender
        Dim lastBtnChar As String = oThisButton.Name.Substring(oThisButton.Name.Length - 1, 1)
        TTTButton_Click(CInt(lastBtnChar))
    End Sub

    ''' <summary>
    ''' Writes the current turn's letter on square btnIndex and disables that square so it cannot be
    ''' marked twice. It then passes the turn and checks the board. SystemPlayerClick also calls it
    ''' for the computer's O moves; those take the O branch, so they never set off another computer
    ''' move.
    ''' </summary>
    Private Sub TTTButton_Click(ByVal btnIndex As Integer)
        Dim letterOfMark As String = "O"
        Dim arrIsMarked() As String

        Try
            'Determine Letter
            If _whichTurn = 1 Then
                letterOfMark = "O"
            Else
                letterOfMark = "X"
            End If

            'Change the Text of the Button
            Select Case btnIndex
                Case 0
                    btnTTT0.Text = letterOfMark
                    btnTTT0.Enabled = False
                Case 1
                    btnTTT1.Text = letterOfMark
                    btnTTT1.Enabled = False
                Case 2
                    btnTTT2.Text = letterOfMark
                    btnTTT2.Enabled = False
                Case 3
                    btnTTT3.Text = letterOfMark
                    btnTTT3.Enabled = False
                Case 4
                    btnTTT4.Text = letterOfMark
                    btnTTT4.Enabled = False
                Case 5
                    btnTTT5.Text = letterOfMark
                    btnTTT5.Enabled = False
                Case 6
                    btnTTT6.Text = letterOfMark
                    btnTTT6.Enabled = False
                Case 7
                    btnTTT7.Text = letterOfMark
                    btnTTT7.Enabled = False
                Case 8
                    btnTTT8.Text = letterOfMark
                    btnTTT8.Enabled = False
            End Select

            ' After each move the board is checked at once. After X's move the computer answers, if
            ' it is on, unless X's move ended the game.
            If _whichTurn = 1 Then
                _whichTurn = 2
                lblTurn.Text = "Player X - Your Turn Now... Player O - You're up next!"
                CheckForWinner()
            Else
                _whichTurn = 1
                lblTurn.Text = "Player O - Your Turn Now... Player X - You're up next!"
                'System Player
                Dim gamesEnded As Integer = _ctrGames + _ctrDraws
                CheckForWinner()
                If _systemIsPlaying = True And _ctrGames + _ctrDraws = gamesEnded Then
                    SystemPlayerClick()
                End If
            End If
        Catch ex As Exception
            gLogs.WriteErrorLog("ButtonClick Failed:" & vbNewLine & ex.Message & vbNewLine & ex.ToString, True, False)
        Finally
            arrIsMarked = Nothing
        End Try
    End Sub

    ''' <summary>
    ''' Plays the computer's O move in a fixed priority: first a square that completes an O line,
    ''' then one that blocks an X line, then the lowest-numbered empty square. Both searches run
    ''' before any move is made, so the blocking square reflects the board as X left it.
    ''' </summary>
    Private Sub SystemPlayerClick()
        'System Playing... If we have a winner, do NOTHING
        Dim nextMove As Integer = -1
        Dim nextMoveOpposite As Integer = -1
        Dim btnTxt As String = ""
        Dim I As Integer = 0

        Try
            If _whichTurn = 1 And _winner = 0 Then
                'First check to see if IT wins the game, then defend against player win
                nextMove = FindNextMove("O")
                nextMoveOpposite = FindNextMove("X")
                ' Playing the winning square passes the turn to 2 through TTTButton_Click, and
                ' that is what skips the later steps.
                If nextMove > -1 Then
                    TTTButton_Click(nextMove)
                End If
                'If SYSTEM wins, then exit
                If _whichTurn = 1 Then
                    CheckForWinner()
                End If
                'If SYSTEM doesn't win, then block it...  Else Exit
                If _whichTurn = 1 And _winner = 0 Then
                    ' Example: O is on 0 and X is on 4 and 5. No O line is open and
                    ' FindNextMove("X") gives 3, so O takes 3.
                    If nextMoveOpposite > -1 Then
                        nextMove = nextMoveOpposite
                    End If
                    'Play SYSTEM move which ever comes first
                    If nextMove = -1 Then
                        ' Scans squares 0 to 8 by name and stops at the first one with no text. On
                        ' a full board nextMove stays -1 and nothing is played.
                        For I = 0 To 8
                            Dim ctls() As Control = pnlBtns.Controls.Find("btnTTT" & I.ToString, False)
                            If ctls IsNot Nothing Then
                                If ctls.Length = 1 Then
                                    If ctls(0).Text.Length = 0 Then
                                        nextMove = I
                                        Exit For
                                    End If
                                End If
                                ctls = Nothing
                            End If
                        Next
                    End If
                    If nextMove > -1 Then
                        TTTButton_Click(nextMove)
                    End If
                End If
            End If
        Catch ex As Exception
            gLogs.WriteToLog(ex, True, "")
        End Try
    End Sub

    ''' <summary>
    ''' Returns the empty square that would complete a line holding two of txtToFind, or -1 if there
    ''' is none. It reads the nine square texts into a list, then tests rows, columns and diagonals
    ''' in a fixed order, so when several lines qualify the first one tested is returned. Example:
    ''' with the top row "X","","X" and txtToFind "X", the result is 1.
    ''' </summary>
    Private Function FindNextMove(ByVal txtToFind As String) As Integer
        Dim nextMove As Integer = -1
        Dim arrIsMarked As New List(Of String)
        Dim spotLetter As Integer = 0

        Try
            For spotLetter = 0 To 8
                ' If a square is not found, the list holds fewer than nine items and the indexing
                ' below throws. The error is logged and -1 is returned.
                Dim ctls() As Control = pnlBtns.Controls.Find("btnTTT" & spotLetter.ToString, False)
                If ctls IsNot Nothing Then
                    If ctls.Length = 1 Then
                        arrIsMarked.Add(ctls(0).Text)
                    End If
                    ctls = Nothing
                End If
            Next
            'Top Row
            If arrIsMarked(0) = "" And arrIsMarked(1) = txtToFind And arrIsMarked(2) = txtToFind Then
                nextMove = 0
            ElseIf arrIsMarked(0) = txtToFind And arrIsMarked(1) = "" And arrIsMarked(2) = txtToFind Then
                ' A quoted digit assigned here is stored as its Integer value, so "1" returns 1,
                ' the same as the unquoted cases.
                nextMove = "1"
            ElseIf arrIsMarked(0) = txtToFind And arrIsMarked(1) = txtToFind And arrIsMarked(2) = "" Then
                nextMove = "2"
                'Middle Row
            ElseIf arrIsMarked(3) = "" And arrIsMarked(4) = txtToFind And arrIsMarked(5) = txtToFind Then
                nextMove = 3
            ElseIf arrIsMarked(3) = txtToFind And arrIsMarked(4) = "" And arrIsMarked(5) = txtToFind Then
                nextMove = "4"
            ElseIf arrIsMarked(3) = txtToFind And arrIsMarked(4) = txtToFind And arrIsMarked(5) = "" Then
                nextMove = "5"
                'Bottom Row
            ElseIf arrIsMarked(6) = "" And arrIsMarked(7) = txtToFind And arrIsMarked(8) = txtToFind Then
                nextMove = 6
            ElseIf arrIsMarked(6) = txtToFind And arrIsMarked(7) = "" And arrIsMarked(8) = txtToFind Then
                nextMove = "7"
            ElseIf arrIsMarked(6) = txtToFind And arrIsMarked(7) = txtToFind And arrIsMarked(8) = "" Then
                nextMove = "8"
                'Left Column
            ElseIf arrIsMarked(0) = "" And arrIsMarked(3) = txtToFind And arrIsMarked(6) = txtToFind Then
                nextMove = 0
                'Left Column
            ElseIf arrIsMarked(0) = txtToFind And arrIsMarked(3) = "" And arrIsMarked(6) = txtToFind Then
                nextMove = "3"
                'Left Column
            ElseIf arrIsMarked(0) = txtToFind And arrIsMarked(3) = txtToFind And arrIsMarked(6) = "" Then
                nextMove = "6"
                'Middle Column
            ElseIf arrIsMarked(1) = "" And arrIsMarked(4) = txtToFind And arrIsMarked(7) = txtToFind Then
                nextMove = 1
                'Middle Column
            ElseIf arrIsMarked(1) = txtToFind And arrIsMarked(4) = "" And arrIsMarked(7) = txtToFind Then
                nextMove = "4"
                'Middle Column
            ElseIf arrIsMarked(1) = txtToFind And arrIsMarked(4) = txtToFind And arrIsMarked(7) = "" Then
                nextMove = "7"
                'Right Column
            ElseIf arrIsMarked(2) = "" And arrIsMarked(5) = txtToFind And arrIsMarked(8) = txtToFind Then
                nextMove = 2
                'Right Column
            ElseIf arrIsMarked(2) = txtToFind And arrIsMarked(5) = "" And arrIsMarked(8) = txtToFind Then
                nextMove = "5"
                'Right Column
            ElseIf arrIsMarked(2) = txtToFind And arrIsMarked(5) = txtToFind And arrIsMarked(8) = "" Then
                nextMove = "8"
                'Diagonals
            ElseIf arrIsMarked(0) = "" And arrIsMarked(4) = txtToFind And arrIsMarked(8) = txtToFind Then
                nextMove = 0
            ElseIf arrIsMarked(0) = txtToFind And arrIsMarked(4) = "" And arrIsMarked(8) = txtToFind Then
                nextMove = "4"
            ElseIf arrIsMarked(0) = txtToFind And arrIsMarked(4) = txtToFind And arrIsMarked(8) = "" Then
                nextMove = "8"
            ElseIf arrIsMarked(2) = "" And arrIsMarked(4) = txtToFind And arrIsMarked(6) = txtToFind Then
                nextMove = 2
            ElseIf arrIsMarked(2) = txtToFind And arrIsMarked(4) = "" And arrIsMarked(6) = txtToFind Then
                nextMove = "4"
            ElseIf arrIsMarked(2) = txtToFind And arrIsMarked(4) = txtToFind And arrIsMarked(6) = "" Then
                nextMove = "6"
            End If
        Catch ex As Exception
            gLogs.WriteToLog(ex, True, "")
        Finally
            arrIsMarked = Nothing
        End Try
        Return nextMove
    End Function

    ''' <summary>
    ''' Tests all eight lines for three O, then for three X, and sets _winner to 1 or 2. The X test
    ''' runs second, so it would overwrite an O result. A line found ends the game through
    ''' EndTheGame; otherwise nine marks mean a draw.
    ''' </summary>
    Private Sub CheckForWinner()
        Try
            Dim gameIsOver As Boolean = False
            'O Wins?
            If btnTTT0.Text = "O" And btnTTT1.Text = "O" And btnTTT2.Text = "O" Then
                _winner = 1
                gameIsOver = True
            ElseIf btnTTT3.Text = "O" And btnTTT4.Text = "O" And btnTTT5.Text = "O" Then
                _winner = 1
                gameIsOver = True
            ElseIf btnTTT6.Text = "O" And btnTTT7.Text = "O" And btnTTT8.Text = "O" Then
                _winner = 1
                gameIsOver = True

            ElseIf btnTTT0.Text = "O" And btnTTT3.Text = "O" And btnTTT6.Text = "O" Then
                _winner = 1
                gameIsOver = True
            ElseIf btnTTT1.Text = "O" And btnTTT4.Text = "O" And btnTTT7.Text = "O" Then
                _winner = 1
                gameIsOver = True
            ElseIf btnTTT2.Text = "O" And btnTTT5.Text = "O" And btnTTT8.Text = "O" Then
                _winner = 1
                gameIsOver = True

            ElseIf btnTTT0.Text = "O" And btnTTT4.Text = "O" And btnTTT8.Text = "O" Then
                _winner = 1
                gameIsOver = True
            ElseIf btnTTT2.Text = "O" And btnTTT4.Text = "O" And btnTTT6.Text = "O" Then
                _winner = 1
                gameIsOver = True
            End If

            'X Wins?
            If btnTTT0.Text = "X" And btnTTT1.Text = "X" And btnTTT2.Text = "X" Then
                _winner = 2
                gameIsOver = True
            ElseIf btnTTT3.Text = "X" And btnTTT4.Text = "X" And btnTTT5.Text = "X" Then
                _winner = 2
                gameIsOver = True
            ElseIf btnTTT6.Text = "X" And btnTTT7.Text = "X" And btnTTT8.Text = "X" Then
                _winner = 2
                gameIsOver = True

            ElseIf btnTTT0.Text = "X" And btnTTT3.Text = "X" And btnTTT6.Text = "X" Then
                _winner = 2
                gameIsOver = True
            ElseIf btnTTT1.Text = "X" And btnTTT4.Text = "X" And btnTTT7.Text = "X" Then
                _winner = 2
                gameIsOver = True
            ElseIf btnTTT2.Text = "X" And btnTTT5.Text = "X" And btnTTT8.Text = "X" Then
                _winner = 2
                gameIsOver = True

            ElseIf btnTTT0.Text = "X" And btnTTT4.Text = "X" And btnTTT8.Text = "X" Then
                _winner = 2
                gameIsOver = True
            ElseIf btnTTT2.Text = "X" And btnTTT4.Text = "X" And btnTTT6.Text = "X" Then
                _winner = 2
                gameIsOver = True
            End If

            If gameIsOver = True Then
                EndTheGame()
            Else
                'Check for a DRAW Situation...
                'Define How Many We Have:
                Dim cntOCount As Integer = 0
                If btnTTT0.Text = "O" Then cntOCount += 1
                If btnTTT1.Text = "O" Then cntOCount += 1
                If btnTTT2.Text = "O" Then cntOCount += 1
                If btnTTT3.Text = "O" Then cntOCount += 1
                If btnTTT4.Text = "O" Then cntOCount += 1
                If btnTTT5.Text = "O" Then cntOCount += 1
                If btnTTT6.Text = "O" Then cntOCount += 1
                If btnTTT7.Text = "O" Then cntOCount += 1
                If btnTTT8.Text = "O" Then cntOCount += 1

                Dim cntXCount As Integer = 0
                If btnTTT0.Text = "X" Then cntXCount += 1
                If btnTTT1.Text = "X" Then cntXCount += 1
                If btnTTT2.Text = "X" Then cntXCount += 1
                If btnTTT3.Text = "X" Then cntXCount += 1
                If btnTTT4.Text = "X" Then cntXCount += 1
                If btnTTT5.Text = "X" Then cntXCount += 1
                If btnTTT6.Text = "X" Then cntXCount += 1
                If btnTTT7.Text = "X" Then cntXCount += 1
                If btnTTT8.Text = "X" Then cntXCount += 1

                Dim totCount As Integer
                totCount = cntOCount + cntXCount
                ' Only reached when no line was found, so a full board here is a draw.
                ' ResetTheBoard without clearing only refreshes the counters. The squares are
                ' already all disabled, so the board stays on show until picNew.
                If totCount = 9 Then
                    'Reset The Board 
                    lblRun.Text = "It's a Draw! Try Again!"
                    _ctrDraws += 1
                    ResetTheBoard()
                    _winner = 0
                End If
            End If
        Catch ex As Exception
            gLogs.WriteToLog(ex, True, "")
        End Try
    End Sub

    ''' <summary>
    ''' Announces the winner, adds the win to that player's count and builds a lead or tie line from
    ''' the two totals. Example: if O wins to make it 3 to 2, the text says O leads with 3.
    ''' </summary>
    Private Sub EndTheGame()
        Dim runTxt As String = ""
        Dim whoWinsTxt As String = ""
        Try
            If _winner = 1 Then
                runTxt = "Player O Wins!" & Environment.NewLine & "Player X Goes Next..."
                _player1Wins += 1
            ElseIf _winner = 2 Then
                runTxt = "Player X Wins!" & Environment.NewLine & "Player O Goes Next..."
                _player2Wins += 1
            End If
            If runTxt.Length > 0 Then runTxt &= Environment.NewLine & Environment.NewLine

            If _player1Wins > _player2Wins Then
                whoWinsTxt = "Player O is in the lead with " & _player1Wins & "!"
            ElseIf _player2Wins > _player1Wins Then
                whoWinsTxt = "Player X is in the lead with " & _player2Wins & "!"
            Else
                whoWinsTxt = "The scores are tied at " & _player1Wins & "!"
            End If
            If runTxt.Length > 0 Then runTxt &= whoWinsTxt

            lblRun.Text = runTxt
            ' The count is raised before ResetTheBoard so that txtGames shows the new total.
            _ctrGames += 1
            ResetTheBoard()
            ' The finished board stays on show until picNew is clicked, so its empty squares take
            ' no more marks.
            For Each square As Control In pnlBtns.Controls
                square.Enabled = False
            Next
            ' Cleared so that a finished game's winner cannot stop SystemPlayerClick in the next
            ' game.
            _winner = 0
        Catch ex As Exception
            gLogs.WriteToLog(ex, True, "")
        End Try
    End Sub

    Private Sub picNew_Click(sender As Object, e As EventArgs) Handles picNew.Click
        ResetTheBoard(True)
    End Sub

    ''' <summary>
    ''' With clearButtons True, it empties and re-enables every square. If the computer plays and it
    ''' is O's turn, it then opens with a random square. In every case it copies the four counters
    ''' into their text boxes, so without the flag it is only a score refresh.
    ''' </summary>
    Private Sub ResetTheBoard(Optional ByVal clearButtons As Boolean = False)
        Try

            If clearButtons = True Then
                Me.lblRun.Text = "New Game"
                btnTTT0.Text = ""
                btnTTT1.Text = ""
                btnTTT2.Text = ""
                btnTTT3.Text = ""
                btnTTT4.Text = ""
                btnTTT5.Text = ""
                btnTTT6.Text = ""
                btnTTT7.Text = ""
                btnTTT8.Text = ""

                btnTTT0.Enabled = True
                btnTTT1.Enabled = True
                btnTTT2.Enabled = True
                btnTTT3.Enabled = True
                btnTTT4.Enabled = True
                btnTTT5.Enabled = True
                btnTTT6.Enabled = True
                btnTTT7.Enabled = True
                btnTTT8.Enabled = True

                If _systemIsPlaying = True Then
                    If _whichTurn = 1 Then
                        Dim r As New Random
                        ' Random.Next excludes its upper bound, so the opening square is 0 to 7.
                        ' The move goes through TTTButton_Click, which passes the turn to X.
                        Dim rNumber As Integer = r.Next(0, 8)
                        TTTButton_Click(rNumber)
                    End If
                End If
            End If

            txtGames.Text = _ctrGames.ToString
            txtScore1.Text = _player1Wins.ToString
            txtScore2.Text = _player2Wins.ToString
            txtDraws.Text = _ctrDraws.ToString
        Catch ex As Exception
            gLogs.WriteToLog(ex, False, "")
        End Try

    End Sub
    #Region " Move This Form WITHOUT a Title Bar "
    ''' <summary>
    ''' Dragging btnMove moves the borderless form, which has no title bar to grab.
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
    '
    Friend Sub FormMouseDown(ByVal sender As Object, ByVal e As MouseEventArgs)
        On Error Resume Next
        If e.Button = Windows.Forms.MouseButtons.Left Then
            _blnMoving = True
            _mouseX = e.X
            _mouseY = e.Y
        End If
    End Sub
    Friend Sub FormMouseUp(ByVal sender As Object, ByVal e As MouseEventArgs)
        On Error Resume Next
        ' Ends the drag only on a left-button release, matching the start in FormMouseDown.
        If e.Button = Windows.Forms.MouseButtons.Left Then _blnMoving = False
    End Sub
    Friend Sub FormMouseMove(ByVal sender As Object, ByVal e As MouseEventArgs)
        On Error Resume Next
        If _blnMoving = True Then
            Dim ptMove As New Point
            ' e is relative to btnMove, which moves with the form, so after each step the cursor
            ' is back near the stored point. The difference is therefore the distance moved since
            ' the last event. Example: grabbed at 10,5 with the cursor now at 14,5, the form moves
            ' 4 pixels right.
            ptMove.X = Me.Location.X + (e.X - _mouseX)
            ptMove.Y = Me.Location.Y + (e.Y - _mouseY)
            Me.Location = ptMove
        End If
    End Sub
    #End Region

End Class
