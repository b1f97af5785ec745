' Shows a borderless modal list picker and returns the user's choice. ShowList fills the list box
' from the caller's strings, preselects the current value and places the form with a position key.
' It then shows the dialog and writes the chosen item back to the caller. The OK button and a
' double-click on the list only close the dialog through ValidateInput, so OK always comes with a
' selection. Dragging btnMove moves the window, and closing saves its position under the same key.
#Region " Options "
Option Explicit On
Option Strict On
#End Region

#Region " Imports "
Imports System
Imports System.Drawing
Imports System.ComponentModel
#End Region

#Region " dlgList "
Friend Class dlgList

    ''' <summary>
    ''' Returns True and replaces currentItm only when the user confirms a selection. Cancel,
    ''' closing the window or any exception leaves currentItm unchanged and returns False, and an
    ''' exception is also logged.
    ''' </summary>
    Friend Function ShowList(ByRef currentItm As String, _
                             ByRef lstItms As List(Of String), _
                             ByVal thisFormName As String, _
                         Optional ByVal customCaption As String = "") As Boolean
        Dim blnReturn As Boolean = False
        Dim intPos As Integer = 0

        Try

            Me.Hide()
            Me.DoubleBuffered = True
            Me.StartPosition = FormStartPosition.Manual
            Me.FormBorderStyle = FormBorderStyle.None
            ' BackColor and TransparencyKey use the same color, so any exposed form background is
            ' drawn transparent and only the controls show.
            Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(190, Byte), Integer), CType(CType(190, Byte), Integer), CType(CType(190, Byte), Integer))
            Me.TransparencyKey = System.Drawing.Color.FromArgb(CType(CType(190, Byte), Integer), CType(CType(190, Byte), Integer), CType(CType(190, Byte), Integer))
            ' Gives each calling form its own saved position, e.g. "frmMain" becomes
            ' "frmMain-List". With an empty name, the key stays the form's Name set when the field
            ' was initialized.
            If thisFormName.Length > 0 Then _locateKey = thisFormName & "-List"
            If customCaption.Length > 0 Then Me.lblCaption.Text = customCaption

            With Me.lstOpts
                .Items.Clear()
                .Sorted = False
                If lstItms IsNot Nothing Then
                    For intPos = 0 To lstItms.Count - 1
                        .Items.Add(lstItms(intPos))
                    Next intPos
                End If
                ' An empty currentItm skips preselection. A Nothing value throws here and ends in
                ' the Catch block, which returns False.
                If currentItm.Length > 0 Then
                    For intPos = 0 To .Items.Count - 1
                        ' Matches by equality and takes the first hit in list order, so "Red"
                        ' selects "Red" even if "Dark Red" comes before it.
                        If .Items(intPos).ToString = currentItm Then
                            .SelectedItem = .Items(intPos)
                            gUtils.ListboxEnsureVisible(Me.lstOpts, .SelectedIndex)
                            Exit For
                        End If
                    Next intPos
                End If
            End With

            gUtils.LocateMe(Me, False, _locateKey, False, False)

            ' OK is only set after ValidateInput has confirmed a selection, so SelectedItem cannot
            ' be Nothing on the next line.
            If Me.ShowDialog = Windows.Forms.DialogResult.OK Then
                currentItm = Me.lstOpts.SelectedItem.ToString
                blnReturn = True
            End If

        Catch ex As Exception
            gLogs.WriteToLog(ex, True, "")
        End Try

        Return blnReturn
    End Function

#Region " Form Functions "
    Private Sub fMain_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.Closing
        ' Errors while saving the position are ignored so they can never stop the form from
        ' closing.
        On Error Resume Next
        gUtils.LocateMeSave(Me, _locateKey)
    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        On Error Resume Next
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
    End Sub

    ''' <summary>
    ''' Double-clicking an entry confirms it exactly as the OK button does.
    ''' </summary>
    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click, lstOpts.DoubleClick
        If ValidateInput() Then Me.DialogResult = Windows.Forms.DialogResult.OK
    End Sub

    Private Function ValidateInput() As Boolean
        Dim blnReturn As Boolean = False

        Try

            With Me.lstOpts
                ' With no selection, the user is told, focus returns to the list, and Exit Try
                ' falls through to return blnReturn, which is still False.
                If .SelectedIndex = -1 Then
                    dlgMessage.ShowMessage("Please select an item from this list.", "No Selection", _locateKey)
                    .Select()
                    Exit Try
                End If
            End With

            Return True

        Catch ex As Exception
            Return False
        End Try

        Return blnReturn
    End Function

#End Region

#Region " Form Moving "
    Private _locateKey As String = MyBase.Name()
    Private _blnMoving As Boolean = False
    Private _mouseX As Integer
    Private _mouseY As Integer

    Private Sub Me_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles btnMove.MouseDown
        Me.FormMouseDown(sender, e)
    End Sub
    Private Sub Me_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles btnMove.MouseUp
        Me.FormMouseUp(sender, e)
    End Sub
    Private Sub Me_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles btnMove.MouseMove
        Me.FormMouseMove(sender, e)
    End Sub

    ''' <summary>
    ''' Stores where inside btnMove the left button was pressed, and FormMouseMove measures drag
    ''' offsets from this point.
    ''' </summary>
    Friend Sub FormMouseDown(sender As Object, e As System.Windows.Forms.MouseEventArgs)
        On Error Resume Next
        If e.Button = Windows.Forms.MouseButtons.Left Then
            _blnMoving = True
            _mouseX = e.X
            _mouseY = e.Y
        End If
    End Sub

    Friend Sub FormMouseUp(sender As Object, e As System.Windows.Forms.MouseEventArgs)
        On Error Resume Next
        If e.Button = Windows.Forms.MouseButtons.Left Then
            _blnMoving = False
        End If
    End Sub

    Friend Sub FormMouseMove(sender As Object, e As System.Windows.Forms.MouseEventArgs)
        On Error Resume Next
        If _blnMoving Then
            Dim point As New Point
            ' e.X is relative to btnMove, which moves with the form, so the difference is the
            ' cursor's travel since the last move. For example, pressing at X=10 and moving to
            ' X=15 shifts the form 5 pixels right and puts the button back under the cursor at
            ' X=10.
            point.X = Me.Location.X + (e.X - _mouseX)
            point.Y = Me.Location.Y + (e.Y - _mouseY)
            Me.Location = point
        End If
    End Sub
#End Region

End Class
#End Region
