Imports System.Windows.Forms
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class dlgShortcutsEdit
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(dlgShortcutsEdit))
        Me.btnCancel = New System.Windows.Forms.Label()
        Me.btnClose = New System.Windows.Forms.Label()
        Me.KeyID = New System.Windows.Forms.TextBox()
        Me.pnlFlds = New System.Windows.Forms.TableLayoutPanel()
        Me.lblStatus = New System.Windows.Forms.Label()
        Me.File_Name = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.File_Description = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.File_Path = New System.Windows.Forms.TextBox()
        Me.btnMove = New System.Windows.Forms.Label()
        Me.File_Status = New System.Windows.Forms.TextBox()
        Me.Is_Folder = New System.Windows.Forms.TextBox()
        Me.btnFile = New System.Windows.Forms.Label()
        Me.btnFolder = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.picHelp = New System.Windows.Forms.PictureBox()
        Me.lblCaption = New System.Windows.Forms.Label()
        Me.pnlFlds.SuspendLayout()
        CType(Me.picHelp, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'btnCancel
        '
        Me.btnCancel.BackColor = System.Drawing.Color.Transparent
        Me.btnCancel.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnCancel.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCancel.ForeColor = System.Drawing.Color.Black
        Me.btnCancel.Location = New System.Drawing.Point(39, 179)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(69, 38)
        Me.btnCancel.TabIndex = 4
        Me.btnCancel.Text = "Cancel"
        Me.btnCancel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'btnClose
        '
        Me.btnClose.BackColor = System.Drawing.Color.Transparent
        Me.btnClose.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnClose.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnClose.ForeColor = System.Drawing.Color.Black
        Me.btnClose.Location = New System.Drawing.Point(39, 136)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(69, 38)
        Me.btnClose.TabIndex = 3
        Me.btnClose.Text = "Continue"
        Me.btnClose.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'KeyID
        '
        Me.KeyID.BackColor = System.Drawing.Color.WhiteSmoke
        Me.KeyID.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.KeyID.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.KeyID.ForeColor = System.Drawing.Color.White
        Me.KeyID.Location = New System.Drawing.Point(424, 12)
        Me.KeyID.Name = "KeyID"
        Me.KeyID.Size = New System.Drawing.Size(28, 21)
        Me.KeyID.TabIndex = 12
        Me.KeyID.Visible = False
        '
        'pnlFlds
        '
        Me.pnlFlds.AutoSize = True
        Me.pnlFlds.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.pnlFlds.BackColor = System.Drawing.Color.White
        Me.pnlFlds.ColumnCount = 1
        Me.pnlFlds.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.pnlFlds.Controls.Add(Me.lblStatus, 0, 4)
        Me.pnlFlds.Controls.Add(Me.File_Name, 0, 3)
        Me.pnlFlds.Controls.Add(Me.Label1, 0, 0)
        Me.pnlFlds.Controls.Add(Me.File_Description, 0, 6)
        Me.pnlFlds.Controls.Add(Me.Label3, 0, 5)
        Me.pnlFlds.Controls.Add(Me.Label2, 0, 2)
        Me.pnlFlds.Controls.Add(Me.File_Path, 0, 1)
        Me.pnlFlds.Location = New System.Drawing.Point(141, 85)
        Me.pnlFlds.Name = "pnlFlds"
        Me.pnlFlds.RowCount = 7
        Me.pnlFlds.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 25.0!))
        Me.pnlFlds.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.pnlFlds.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 25.0!))
        Me.pnlFlds.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.pnlFlds.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 25.0!))
        Me.pnlFlds.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 25.0!))
        Me.pnlFlds.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.pnlFlds.Size = New System.Drawing.Size(290, 248)
        Me.pnlFlds.TabIndex = 0
        '
        'lblStatus
        '
        Me.lblStatus.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.lblStatus.AutoSize = True
        Me.lblStatus.BackColor = System.Drawing.Color.Transparent
        Me.lblStatus.Cursor = System.Windows.Forms.Cursors.Arrow
        Me.lblStatus.Font = New System.Drawing.Font("Arial", 9.0!)
        Me.lblStatus.ForeColor = System.Drawing.Color.Red
        Me.lblStatus.Location = New System.Drawing.Point(3, 136)
        Me.lblStatus.Name = "lblStatus"
        Me.lblStatus.Size = New System.Drawing.Size(65, 15)
        Me.lblStatus.TabIndex = 11
        Me.lblStatus.Text = "File Status"
        Me.lblStatus.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'File_Name
        '
        Me.File_Name.BackColor = System.Drawing.Color.White
        Me.File_Name.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.File_Name.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.File_Name.ForeColor = System.Drawing.Color.Black
        Me.File_Name.Location = New System.Drawing.Point(3, 107)
        Me.File_Name.Name = "File_Name"
        Me.File_Name.Size = New System.Drawing.Size(284, 21)
        Me.File_Name.TabIndex = 1
        '
        'Label1
        '
        Me.Label1.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Cursor = System.Windows.Forms.Cursors.Arrow
        Me.Label1.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.Black
        Me.Label1.Location = New System.Drawing.Point(3, 5)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(108, 15)
        Me.Label1.TabIndex = 8
        Me.Label1.Text = "File or Folder Path"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'File_Description
        '
        Me.File_Description.BackColor = System.Drawing.Color.White
        Me.File_Description.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.File_Description.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.File_Description.ForeColor = System.Drawing.Color.Black
        Me.File_Description.Location = New System.Drawing.Point(3, 184)
        Me.File_Description.Multiline = True
        Me.File_Description.Name = "File_Description"
        Me.File_Description.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.File_Description.Size = New System.Drawing.Size(284, 61)
        Me.File_Description.TabIndex = 2
        '
        'Label3
        '
        Me.Label3.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Cursor = System.Windows.Forms.Cursors.Arrow
        Me.Label3.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.Black
        Me.Label3.Location = New System.Drawing.Point(3, 161)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(70, 15)
        Me.Label3.TabIndex = 10
        Me.Label3.Text = "Description"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label2
        '
        Me.Label2.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Cursor = System.Windows.Forms.Cursors.Arrow
        Me.Label2.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.Black
        Me.Label2.Location = New System.Drawing.Point(3, 84)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(40, 15)
        Me.Label2.TabIndex = 9
        Me.Label2.Text = "Name"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'File_Path
        '
        Me.File_Path.BackColor = System.Drawing.Color.White
        Me.File_Path.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.File_Path.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.File_Path.ForeColor = System.Drawing.Color.Black
        Me.File_Path.Location = New System.Drawing.Point(3, 28)
        Me.File_Path.Multiline = True
        Me.File_Path.Name = "File_Path"
        Me.File_Path.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.File_Path.Size = New System.Drawing.Size(284, 48)
        Me.File_Path.TabIndex = 0
        '
        'btnMove
        '
        Me.btnMove.BackColor = System.Drawing.Color.Transparent
        Me.btnMove.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnMove.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnMove.ForeColor = System.Drawing.Color.Black
        Me.btnMove.Location = New System.Drawing.Point(39, 224)
        Me.btnMove.Name = "btnMove"
        Me.btnMove.Size = New System.Drawing.Size(69, 38)
        Me.btnMove.TabIndex = 5
        Me.btnMove.Text = "Move"
        Me.btnMove.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'File_Status
        '
        Me.File_Status.BackColor = System.Drawing.Color.WhiteSmoke
        Me.File_Status.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.File_Status.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.File_Status.ForeColor = System.Drawing.Color.White
        Me.File_Status.Location = New System.Drawing.Point(458, 12)
        Me.File_Status.Name = "File_Status"
        Me.File_Status.Size = New System.Drawing.Size(28, 21)
        Me.File_Status.TabIndex = 13
        Me.File_Status.Visible = False
        '
        'Is_Folder
        '
        Me.Is_Folder.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Is_Folder.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Is_Folder.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Is_Folder.ForeColor = System.Drawing.Color.White
        Me.Is_Folder.Location = New System.Drawing.Point(490, 12)
        Me.Is_Folder.Name = "Is_Folder"
        Me.Is_Folder.Size = New System.Drawing.Size(28, 21)
        Me.Is_Folder.TabIndex = 14
        Me.Is_Folder.Visible = False
        '
        'btnFile
        '
        Me.btnFile.BackColor = System.Drawing.Color.Transparent
        Me.btnFile.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnFile.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnFile.ForeColor = System.Drawing.Color.White
        Me.btnFile.Location = New System.Drawing.Point(457, 155)
        Me.btnFile.Name = "btnFile"
        Me.btnFile.Size = New System.Drawing.Size(69, 38)
        Me.btnFile.TabIndex = 1
        Me.btnFile.Text = "File"
        Me.btnFile.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'btnFolder
        '
        Me.btnFolder.BackColor = System.Drawing.Color.Transparent
        Me.btnFolder.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnFolder.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnFolder.ForeColor = System.Drawing.Color.White
        Me.btnFolder.Location = New System.Drawing.Point(457, 200)
        Me.btnFolder.Name = "btnFolder"
        Me.btnFolder.Size = New System.Drawing.Size(69, 38)
        Me.btnFolder.TabIndex = 2
        Me.btnFolder.Text = "Folder"
        Me.btnFolder.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label6
        '
        Me.Label6.BackColor = System.Drawing.Color.Transparent
        Me.Label6.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label6.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.Color.White
        Me.Label6.Location = New System.Drawing.Point(457, 127)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(69, 20)
        Me.Label6.TabIndex = 17
        Me.Label6.Text = "Select..."
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'picHelp
        '
        Me.picHelp.BackColor = System.Drawing.Color.Transparent
        Me.picHelp.BackgroundImage = CType(resources.GetObject("picHelp.BackgroundImage"), System.Drawing.Image)
        Me.picHelp.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.picHelp.Cursor = System.Windows.Forms.Cursors.Hand
        Me.picHelp.Location = New System.Drawing.Point(169, 39)
        Me.picHelp.Name = "picHelp"
        Me.picHelp.Size = New System.Drawing.Size(32, 32)
        Me.picHelp.TabIndex = 162
        Me.picHelp.TabStop = False
        '
        'lblCaption
        '
        Me.lblCaption.AutoSize = True
        Me.lblCaption.BackColor = System.Drawing.Color.Transparent
        Me.lblCaption.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblCaption.Font = New System.Drawing.Font("Arial", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCaption.ForeColor = System.Drawing.Color.Black
        Me.lblCaption.Location = New System.Drawing.Point(207, 43)
        Me.lblCaption.Name = "lblCaption"
        Me.lblCaption.Size = New System.Drawing.Size(183, 24)
        Me.lblCaption.TabIndex = 179
        Me.lblCaption.Text = "Add / Edit Shortcut"
        Me.lblCaption.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblCaption.UseMnemonic = False
        '
        'dlgShortcutsEdit
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.AutoScroll = True
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(190, Byte), Integer), CType(CType(190, Byte), Integer), CType(CType(190, Byte), Integer))
        Me.BackgroundImage = CType(resources.GetObject("$this.BackgroundImage"), System.Drawing.Image)
        Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.ClientSize = New System.Drawing.Size(573, 415)
        Me.Controls.Add(Me.lblCaption)
        Me.Controls.Add(Me.picHelp)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.btnFolder)
        Me.Controls.Add(Me.btnFile)
        Me.Controls.Add(Me.Is_Folder)
        Me.Controls.Add(Me.File_Status)
        Me.Controls.Add(Me.KeyID)
        Me.Controls.Add(Me.pnlFlds)
        Me.Controls.Add(Me.btnMove)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.btnClose)
        Me.DoubleBuffered = True
        Me.Font = New System.Drawing.Font("Arial", 9.0!)
        Me.ForeColor = System.Drawing.Color.Black
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Margin = New System.Windows.Forms.Padding(5)
        Me.MaximizeBox = False
        Me.Name = "dlgShortcutsEdit"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Edit Shortcut"
        Me.TransparencyKey = System.Drawing.Color.FromArgb(CType(CType(190, Byte), Integer), CType(CType(190, Byte), Integer), CType(CType(190, Byte), Integer))
        Me.pnlFlds.ResumeLayout(False)
        Me.pnlFlds.PerformLayout()
        CType(Me.picHelp, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents btnClose As Label
    Friend WithEvents btnCancel As Label
    Friend WithEvents btnMove As Label
    Friend WithEvents pnlFlds As TableLayoutPanel
    Friend WithEvents File_Name As TextBox
    Friend WithEvents File_Description As TextBox
    Friend WithEvents Label1 As Label
    Friend WithEvents Label2 As Label
    Friend WithEvents Label3 As Label
    Friend WithEvents File_Path As TextBox
    Friend WithEvents KeyID As TextBox
    Friend WithEvents lblStatus As Label
    Friend WithEvents File_Status As TextBox
    Friend WithEvents Is_Folder As TextBox
    Friend WithEvents btnFile As Label
    Friend WithEvents btnFolder As Label
    Friend WithEvents Label6 As Label
    Friend WithEvents picHelp As PictureBox
    Friend WithEvents lblCaption As Label
End Class
