' Runs a borderless dialog where the user collects PDF files, orders them, opens or saves a copy
' of one, and merges them all into a new PDF. Two collections are kept side by side: _fileList
' holds the full paths in the order they were added, and lstFiles shows only the names in the
' order the user arranges. Open, save and merge each take a listed name and look up its full path
' in _fileList. ShowPDFMerger must run before any button is used because it creates _fileList and
' loads the "open after merge" preference, which the Closing handler saves again. The window is
' dragged by pressing and moving over btnMove.
Option Strict On
Option Explicit On

Imports System.ComponentModel
Imports System.IO

''' <summary>
''' Full paths live in _fileList and only file names in lstFiles. A path is found again by matching
''' a separator ("\" or "/") plus the listed name, so each listed name must stay unique.
''' </summary>
Friend Class dlgPDFMerger
  Inherits Form

  Private _isLoaded As Boolean = False
  Private _myAppName As String = My.Application.Info.AssemblyName

  ''' <summary>
  ''' Stays Nothing until ShowPDFMerger runs, and is set back to Nothing on closing. Its order is
  ''' the order files were added, so the merge order is taken from lstFiles instead.
  ''' </summary>
  Private _fileList As List(Of String) = Nothing
  ''' <summary>
  ''' Drag state: _blnMoving is true only between a left press and a left release on btnMove, and
  ''' _mouseX/_mouseY hold where the cursor was inside btnMove at the press.
  ''' </summary>
  Private _blnMoving As Boolean = False
  Private _mouseX As Integer
  Private _mouseY As Integer

  Friend Sub ShowPDFMerger()
    Try
      Me.Hide()

      Me.DoubleBuffered = True
      Me.StartPosition = FormStartPosition.Manual
      Me.FormBorderStyle = Windows.Forms.FormBorderStyle.None
      Me.BackColor = Color.FromArgb(190, 190, 190)
      ' Using the same color for BackColor and TransparencyKey makes the form's background
      ' transparent, so only the controls show.
      Me.TransparencyKey = Color.FromArgb(190, 190, 190)
      Me.ShowInTaskbar = True

      Dim sOpen As String = gPrefs.ReadSetting("PDFBeans", "OpenMergeFile", False)
      ' The box is checked only when the stored value is exactly "1". Any other stored value,
      ' including an empty one, leaves it unchecked.
      Me.chkOpen.Checked = (sOpen = "1")

      _fileList = New List(Of String)()

      With lstFiles
        .Items.Clear()
        ' Must stay unsorted: the displayed order is the merge order, and the up/down swaps work
        ' by index.
        .Sorted = False
      End With

      LocateMe(Me, False, "", False, False)
      _isLoaded = True

      Me.Show()
      Me.BringToFront()

      ' The move to the primary screen is checked only when a single screen exists.
      If Screen.AllScreens.Count = 1 Then
        If Not AmIOnThePrimaryScreen(Me) Then
          Dim defaultSize As New Rectangle
          MoveToPrimaryScreen(defaultSize, Me)
        End If
      End If

    Catch ex As Exception
      WriteToLog(ex, True, "")
    End Try
  End Sub
  Private Sub picMinimize_Click(sender As Object, e As EventArgs) Handles picMinimize.Click
    Me.WindowState = FormWindowState.Minimized
  End Sub
  Private Sub picHelp_Click(sender As Object, e As EventArgs) Handles picHelp.Click
    On Error Resume Next
    gApp.ShowHelpTopic(Me.Name)
  End Sub
  Private Sub btnClose_Click(sender As Object, e As EventArgs) Handles btnClose.Click
    On Error Resume Next
    Me.Close()
  End Sub
  Private Sub fMain_Closing(sender As Object, e As CancelEventArgs) Handles Me.Closing
    On Error Resume Next

    Dim sOpen As String = "0"
    If (Me.chkOpen.Checked) Then
      sOpen = "1"
    End If
    ' Stored as "1" or "0" so ShowPDFMerger can read it back with its "1" test.
    gPrefs.SaveSetting("PDFBeans", "OpenMergeFile", sOpen, False)

    _fileList.Clear()
    _fileList = Nothing
    LocateMeSave(Me, "")

  End Sub
  Private Sub btnAdd_Click(sender As Object, e As EventArgs) Handles btnAdd.Click
    Dim sPath As String = ""
    Dim sFile As String = ""

    Try
      sPath = ShowOpenDialog("Select a PDF File", "*.pdf", "", False)

      If sPath.Length > 0 Then

        ' Adding the exact same path twice does nothing. A different path with an already listed
        ' name is refused with a message. For example, after C:\a\x.pdf is added, D:\b\x.pdf is
        ' rejected.
        If (Not _fileList.Contains(sPath)) Then
          sFile = Path.GetFileName(sPath)
          If Not lstFiles.Items.Contains(sFile) Then
            _fileList.Add(sPath)
            lstFiles.Items.Add(sFile)
          Else
            dlgMessage.ShowMessage("This file name (" & sFile & ") is already in the list, but resides in a different folder/location than the other one. Please rename this file before adding it to the list.", "Duplicate File Name", Me.Name)
          End If
        End If

      End If

    Catch ex As Exception
      WriteToLog(ex, True, "")
    End Try

  End Sub
  Private Sub btnRemove_Click(sender As Object, e As EventArgs) Handles btnRemove.Click
    Try

      With Me.lstFiles
        If .SelectedIndex > -1 Then
          Dim sFile As String = .SelectedItem.ToString
          ' The separator prefix stops partial matches: "C:\a\ax.pdf" ends with "x.pdf" but not
          ' with "\x.pdf", so removing "x.pdf" leaves it in place.
          _fileList.RemoveAll(Function(p) p.EndsWith("\" & sFile) OrElse p.EndsWith("/" & sFile))
          .Items.RemoveAt(.SelectedIndex)
        End If
      End With

    Catch ex As Exception
      WriteToLog(ex, True, "")
    End Try

  End Sub
  Private Sub btnClear_Click(sender As Object, e As EventArgs) Handles btnClear.Click
    Try

      If dlgQuestion.ShowQuestion("Are you sure you want to clear the list?", "Clear Files?", Me.Name) Then
        Me.lstFiles.Items.Clear()
        _fileList.Clear()
      End If
    Catch ex As Exception
      WriteToLog(ex, True, "")
    End Try
  End Sub
  Private Sub btnUp_Click(sender As Object, e As EventArgs) Handles btnUp.Click
    MoveItemUpOrDown(True)
  End Sub
  Private Sub btnDown_Click(sender As Object, e As EventArgs) Handles btnDown.Click
    MoveItemUpOrDown(False)
  End Sub
  ''' <summary>
  ''' Only the displayed names are swapped, and _fileList is left untouched, because every later
  ''' lookup goes by name. Moving up from index 2 swaps items 2 and 1 and selects 1.
  ''' </summary>
  Private Sub MoveItemUpOrDown(ByVal moveUp As Boolean)
    Dim sTmp As String = ""
    Dim sOther As String = ""
    Dim i As Integer

    Try

      With Me.lstFiles
        i = .SelectedIndex

        If (moveUp) Then
          ' This test also rules out -1, meaning nothing is selected.
          If (i > 0) Then
            sTmp = Me.lstFiles.Items.Item(i).ToString
            sOther = Me.lstFiles.Items.Item(i - 1).ToString
            .Items.Item(i) = sOther
            .Items.Item(i - 1) = sTmp
            .SelectedIndex = i - 1
          End If

        Else
          ' The last item cannot move down, and with no selection (-1) nothing happens.
          If (i > -1) AndAlso (i < (.Items.Count - 1)) Then
            sTmp = Me.lstFiles.Items.Item(i).ToString
            sOther = Me.lstFiles.Items.Item(i + 1).ToString
            .Items.Item(i) = sOther
            .Items.Item(i + 1) = sTmp
            .SelectedIndex = i + 1
          End If

        End If
      End With

    Catch ex As Exception
      WriteToLog(ex, True, "")
    End Try

  End Sub
  Private Sub btnOpen_Click(sender As Object, e As EventArgs) Handles btnOpen.Click
    OpenOrSaveFile(True)
  End Sub
  Private Sub btnSave_Click(sender As Object, e As EventArgs) Handles btnSave.Click
    OpenOrSaveFile(False)
  End Sub
  Private Sub OpenOrSaveFile(ByVal openFile As Boolean)
    Dim sPath As String = ""
    Dim sFile As String = ""
    Dim i As Integer = 0

    Try

      With Me.lstFiles
        If (.SelectedIndex > -1) Then
          sFile = .SelectedItem.ToString
          ' Uses the first path whose tail matches the name. Unique names make that the only
          ' match.
          For i = 0 To _fileList.Count - 1
            sPath = _fileList.Item(i)
            If sPath.EndsWith("\" & sFile) OrElse sPath.EndsWith("/" & sFile) Then

              If (openFile) Then
                LaunchFile(sPath, 0, 0)

              Else
                Dim sSaveTo As String = ShowSaveDialog("Save File As...", "*.pdf", sPath, sFile, True, "")

                If sSaveTo.Length > 0 Then
                  ' File.Copy overwrites an existing target, which the save dialog has already confirmed.
                  File.Copy(sPath, sSaveTo, True)
                End If
              End If

              Exit For
            End If
          Next
        End If
      End With

    Catch ex As Exception
      WriteToLog(ex, True, "")
    End Try

  End Sub
  Private Sub btnMerge_Click(sender As Object, e As EventArgs) Handles btnMerge.Click
    MergeFiles()
  End Sub
  Private Sub MergeFiles()
    Dim al As ArrayList = New ArrayList
    Dim sFile As String = ""
    Dim i As Integer = 0
    Dim k As Integer = 0

    Try
      If (Me.lstFiles.Items.Count > 0) Then
        If dlgQuestion.ShowQuestion("Ready to merge these files?", "Merge Files?", Me.Name) Then
          ' An empty result means the dialog was cancelled, and nothing is merged.
          Dim sSaveTo As String = ShowSaveDialog("Save Merged File As...", "*.pdf", "", "", True, "")

          If sSaveTo.Length > 0 Then
            ' Builds al in the list's display order by resolving each name to its first matching
            ' path. If the list shows b.pdf above a.pdf, b's path is merged first, whatever order
            ' the files were added in.
            For i = 0 To (lstFiles.Items.Count - 1)
              sFile = lstFiles.Items.Item(i).ToString

              For k = 0 To _fileList.Count - 1
                Dim sPath As String = _fileList.Item(k)
                If sPath.EndsWith("\" & sFile) OrElse sPath.EndsWith("/" & sFile) Then
                  al.Add(sPath)
                  Exit For
                End If
              Next
            Next

            If CombineFiles(al, sSaveTo) Then
              If File.Exists(sSaveTo) Then
                sFile = Path.GetFileName(sSaveTo)
                ' The merged file joins the list only when CombineFiles returns True and the file
                ' exists. If its name is already listed, no entry is added.
                If Not lstFiles.Items.Contains(sFile) Then
                  _fileList.Add(sSaveTo)
                  lstFiles.Items.Add(sFile)
                End If

                If Me.chkOpen.Checked Then
                  LaunchFile(sSaveTo, 0, 0)
                Else
                  Beep()
                End If
              Else
                ' Shown only when CombineFiles reported True but no file is found. When it returns
                ' False, no message is shown here.
                dlgMessage.ShowMessage("The Merge was not successfully completed.", "Unknown Error", Me.Name)
              End If
            End If
          End If

        End If
      End If

    Catch ex As Exception
      WriteToLog(ex, True, "")

    Finally
      al = Nothing
    End Try

  End Sub
  Private Sub Me_MouseDown(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles btnMove.MouseDown
    Me.FormMouseDown(sender, e)
  End Sub
  Private Sub Me_MouseUp(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles btnMove.MouseUp
    Me.FormMouseUp(sender, e)
  End Sub
  Private Sub Me_MouseMove(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles btnMove.MouseMove
    Me.FormMouseMove(sender, e)
  End Sub
  ''' <summary>
  ''' The press offset is relative to btnMove, which moves with the form, so the same offset holds
  ''' for the whole drag.
  ''' </summary>
  Friend Sub FormMouseDown(ByVal sender As Object, ByVal e As MouseEventArgs)
    On Error Resume Next
    If (e.Button = Windows.Forms.MouseButtons.Left) Then
      _blnMoving = True
      _mouseX = e.X
      _mouseY = e.Y
    End If
  End Sub
  Friend Sub FormMouseUp(ByVal sender As Object, ByVal e As MouseEventArgs)
    On Error Resume Next
    If (e.Button = Windows.Forms.MouseButtons.Left) Then
      _blnMoving = False
    End If
  End Sub
  Friend Sub FormMouseMove(ByVal sender As Object, ByVal e As MouseEventArgs)
    On Error Resume Next
    If (_blnMoving) Then
      Dim newLoc As New Point
      ' Shifts the form by how far the cursor has moved from its press point. Pressed at (10,5)
      ' and moved to (14,2), the form moves by (+4,-3), which brings the cursor back to (10,5)
      ' inside btnMove.
      newLoc.X = Me.Location.X + (e.X - _mouseX)
      newLoc.Y = Me.Location.Y + (e.Y - _mouseY)
      Me.Location = newLoc
    End If
  End Sub

End Class
