<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class dlgBackup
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(dlgBackup))
        Me.btnClose = New System.Windows.Forms.Label()
        Me.btnNew = New System.Windows.Forms.Label()
        Me.btnMove = New System.Windows.Forms.Label()
        Me.btnSave = New System.Windows.Forms.Label()
        Me.btnAdd = New System.Windows.Forms.Label()
        Me.btnUp = New System.Windows.Forms.Label()
        Me.btnRemove = New System.Windows.Forms.Label()
        Me.btnDown = New System.Windows.Forms.Label()
        Me.picMinimize = New System.Windows.Forms.PictureBox()
        Me.Source_to_Target = New System.Windows.Forms.CheckBox()
        Me.picHelp = New System.Windows.Forms.PictureBox()
        Me.Target_to_Source = New System.Windows.Forms.CheckBox()
        Me.Copy_New_Files = New System.Windows.Forms.CheckBox()
        Me.btnStart = New System.Windows.Forms.Label()
        Me.lstSync = New System.Windows.Forms.CheckedListBox()
        Me.btnAllSync = New System.Windows.Forms.Button()
        Me.btnNoneSync = New System.Windows.Forms.Button()
        Me.lblCaption = New System.Windows.Forms.Label()
        Me.Project_Name = New System.Windows.Forms.ComboBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.btnDelete = New System.Windows.Forms.Label()
        Me.Mapping_Info = New System.Windows.Forms.TextBox()
        Me.KeyID = New System.Windows.Forms.TextBox()
        Me.btnRename = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        CType(Me.picMinimize, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picHelp, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'btnClose
        '
        Me.btnClose.BackColor = System.Drawing.Color.Transparent
        Me.btnClose.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnClose.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnClose.ForeColor = System.Drawing.Color.Black
        Me.btnClose.Location = New System.Drawing.Point(76, 130)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(81, 38)
        Me.btnClose.TabIndex = 10
        Me.btnClose.Text = "Close"
        Me.btnClose.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'btnNew
        '
        Me.btnNew.BackColor = System.Drawing.Color.Transparent
        Me.btnNew.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnNew.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnNew.ForeColor = System.Drawing.Color.Black
        Me.btnNew.Location = New System.Drawing.Point(54, 173)
        Me.btnNew.Name = "btnNew"
        Me.btnNew.Size = New System.Drawing.Size(81, 38)
        Me.btnNew.TabIndex = 11
        Me.btnNew.Text = "New Project"
        Me.btnNew.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'btnMove
        '
        Me.btnMove.BackColor = System.Drawing.Color.Transparent
        Me.btnMove.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnMove.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnMove.ForeColor = System.Drawing.Color.Black
        Me.btnMove.Location = New System.Drawing.Point(79, 304)
        Me.btnMove.Name = "btnMove"
        Me.btnMove.Size = New System.Drawing.Size(81, 38)
        Me.btnMove.TabIndex = 14
        Me.btnMove.Text = "Move"
        Me.btnMove.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'btnSave
        '
        Me.btnSave.BackColor = System.Drawing.Color.Transparent
        Me.btnSave.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnSave.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSave.ForeColor = System.Drawing.Color.Black
        Me.btnSave.Location = New System.Drawing.Point(40, 217)
        Me.btnSave.Name = "btnSave"
        Me.btnSave.Size = New System.Drawing.Size(81, 38)
        Me.btnSave.TabIndex = 12
        Me.btnSave.Text = "Save Project"
        Me.btnSave.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'btnAdd
        '
        Me.btnAdd.BackColor = System.Drawing.Color.Transparent
        Me.btnAdd.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnAdd.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnAdd.ForeColor = System.Drawing.Color.White
        Me.btnAdd.Location = New System.Drawing.Point(863, 160)
        Me.btnAdd.Name = "btnAdd"
        Me.btnAdd.Size = New System.Drawing.Size(87, 22)
        Me.btnAdd.TabIndex = 5
        Me.btnAdd.Text = "Add"
        Me.btnAdd.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'btnUp
        '
        Me.btnUp.BackColor = System.Drawing.Color.Transparent
        Me.btnUp.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnUp.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnUp.ForeColor = System.Drawing.Color.White
        Me.btnUp.Location = New System.Drawing.Point(863, 225)
        Me.btnUp.Name = "btnUp"
        Me.btnUp.Size = New System.Drawing.Size(87, 22)
        Me.btnUp.TabIndex = 7
        Me.btnUp.Text = "Move Up"
        Me.btnUp.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'btnRemove
        '
        Me.btnRemove.BackColor = System.Drawing.Color.Transparent
        Me.btnRemove.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnRemove.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnRemove.ForeColor = System.Drawing.Color.White
        Me.btnRemove.Location = New System.Drawing.Point(863, 193)
        Me.btnRemove.Name = "btnRemove"
        Me.btnRemove.Size = New System.Drawing.Size(87, 22)
        Me.btnRemove.TabIndex = 6
        Me.btnRemove.Text = "Remove"
        Me.btnRemove.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'btnDown
        '
        Me.btnDown.BackColor = System.Drawing.Color.Transparent
        Me.btnDown.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnDown.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnDown.ForeColor = System.Drawing.Color.White
        Me.btnDown.Location = New System.Drawing.Point(863, 260)
        Me.btnDown.Name = "btnDown"
        Me.btnDown.Size = New System.Drawing.Size(87, 22)
        Me.btnDown.TabIndex = 8
        Me.btnDown.Text = "Move Down"
        Me.btnDown.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'picMinimize
        '
        Me.picMinimize.BackColor = System.Drawing.Color.Transparent
        Me.picMinimize.BackgroundImage = CType(resources.GetObject("picMinimize.BackgroundImage"), System.Drawing.Image)
        Me.picMinimize.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.picMinimize.Cursor = System.Windows.Forms.Cursors.Hand
        Me.picMinimize.Location = New System.Drawing.Point(650, 38)
        Me.picMinimize.Name = "picMinimize"
        Me.picMinimize.Size = New System.Drawing.Size(32, 32)
        Me.picMinimize.TabIndex = 156
        Me.picMinimize.TabStop = False
        '
        'Source_to_Target
        '
        Me.Source_to_Target.AutoSize = True
        Me.Source_to_Target.BackColor = System.Drawing.Color.Transparent
        Me.Source_to_Target.Location = New System.Drawing.Point(270, 129)
        Me.Source_to_Target.Name = "Source_to_Target"
        Me.Source_to_Target.Size = New System.Drawing.Size(115, 19)
        Me.Source_to_Target.TabIndex = 2
        Me.Source_to_Target.Text = "Source to Target"
        Me.Source_to_Target.UseVisualStyleBackColor = False
        '
        'picHelp
        '
        Me.picHelp.BackColor = System.Drawing.Color.Transparent
        Me.picHelp.BackgroundImage = CType(resources.GetObject("picHelp.BackgroundImage"), System.Drawing.Image)
        Me.picHelp.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.picHelp.Cursor = System.Windows.Forms.Cursors.Hand
        Me.picHelp.Location = New System.Drawing.Point(313, 38)
        Me.picHelp.Name = "picHelp"
        Me.picHelp.Size = New System.Drawing.Size(32, 32)
        Me.picHelp.TabIndex = 159
        Me.picHelp.TabStop = False
        '
        'Target_to_Source
        '
        Me.Target_to_Source.AutoSize = True
        Me.Target_to_Source.BackColor = System.Drawing.Color.Transparent
        Me.Target_to_Source.Location = New System.Drawing.Point(405, 130)
        Me.Target_to_Source.Name = "Target_to_Source"
        Me.Target_to_Source.Size = New System.Drawing.Size(115, 19)
        Me.Target_to_Source.TabIndex = 3
        Me.Target_to_Source.Text = "Target to Source"
        Me.Target_to_Source.UseVisualStyleBackColor = False
        '
        'Copy_New_Files
        '
        Me.Copy_New_Files.AutoSize = True
        Me.Copy_New_Files.BackColor = System.Drawing.Color.Transparent
        Me.Copy_New_Files.Location = New System.Drawing.Point(613, 130)
        Me.Copy_New_Files.Name = "Copy_New_Files"
        Me.Copy_New_Files.Size = New System.Drawing.Size(210, 19)
        Me.Copy_New_Files.TabIndex = 4
        Me.Copy_New_Files.Text = "ALWAYS Copy New Files to Target"
        Me.Copy_New_Files.UseVisualStyleBackColor = False
        '
        'btnStart
        '
        Me.btnStart.BackColor = System.Drawing.Color.Transparent
        Me.btnStart.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnStart.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnStart.ForeColor = System.Drawing.Color.White
        Me.btnStart.Location = New System.Drawing.Point(860, 295)
        Me.btnStart.Name = "btnStart"
        Me.btnStart.Size = New System.Drawing.Size(87, 38)
        Me.btnStart.TabIndex = 9
        Me.btnStart.Text = "Start SYNC"
        Me.btnStart.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lstSync
        '
        Me.lstSync.BackColor = System.Drawing.Color.White
        Me.lstSync.CheckOnClick = True
        Me.lstSync.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lstSync.ForeColor = System.Drawing.Color.Black
        Me.lstSync.FormattingEnabled = True
        Me.lstSync.Location = New System.Drawing.Point(198, 159)
        Me.lstSync.Name = "lstSync"
        Me.lstSync.Size = New System.Drawing.Size(625, 228)
        Me.lstSync.TabIndex = 5
        '
        'btnAllSync
        '
        Me.btnAllSync.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.btnAllSync.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btnAllSync.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnAllSync.Location = New System.Drawing.Point(198, 126)
        Me.btnAllSync.Name = "btnAllSync"
        Me.btnAllSync.Size = New System.Drawing.Size(24, 24)
        Me.btnAllSync.TabIndex = 15
        Me.btnAllSync.Text = "X"
        Me.btnAllSync.UseVisualStyleBackColor = False
        '
        'btnNoneSync
        '
        Me.btnNoneSync.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.btnNoneSync.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btnNoneSync.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnNoneSync.ForeColor = System.Drawing.Color.Black
        Me.btnNoneSync.Location = New System.Drawing.Point(228, 125)
        Me.btnNoneSync.Name = "btnNoneSync"
        Me.btnNoneSync.Size = New System.Drawing.Size(24, 24)
        Me.btnNoneSync.TabIndex = 16
        Me.btnNoneSync.Text = "--"
        Me.btnNoneSync.UseVisualStyleBackColor = False
        '
        'lblCaption
        '
        Me.lblCaption.AutoSize = True
        Me.lblCaption.BackColor = System.Drawing.Color.Transparent
        Me.lblCaption.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblCaption.Font = New System.Drawing.Font("Arial", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCaption.ForeColor = System.Drawing.Color.White
        Me.lblCaption.Location = New System.Drawing.Point(351, 42)
        Me.lblCaption.Name = "lblCaption"
        Me.lblCaption.Size = New System.Drawing.Size(293, 24)
        Me.lblCaption.TabIndex = 166
        Me.lblCaption.Text = "Backup & File Synchronization"
        Me.lblCaption.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblCaption.UseMnemonic = False
        '
        'Project_Name
        '
        Me.Project_Name.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.Project_Name.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.Project_Name.BackColor = System.Drawing.Color.White
        Me.Project_Name.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Project_Name.ForeColor = System.Drawing.Color.Black
        Me.Project_Name.FormattingEnabled = True
        Me.Project_Name.Location = New System.Drawing.Point(283, 92)
        Me.Project_Name.Name = "Project_Name"
        Me.Project_Name.Size = New System.Drawing.Size(440, 23)
        Me.Project_Name.Sorted = True
        Me.Project_Name.TabIndex = 0
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.Black
        Me.Label3.Location = New System.Drawing.Point(195, 95)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(82, 15)
        Me.Label3.TabIndex = 168
        Me.Label3.Text = "Select Project"
        '
        'btnDelete
        '
        Me.btnDelete.BackColor = System.Drawing.Color.Transparent
        Me.btnDelete.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnDelete.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnDelete.ForeColor = System.Drawing.Color.Black
        Me.btnDelete.Location = New System.Drawing.Point(49, 261)
        Me.btnDelete.Name = "btnDelete"
        Me.btnDelete.Size = New System.Drawing.Size(81, 38)
        Me.btnDelete.TabIndex = 13
        Me.btnDelete.Text = "Delete Project"
        Me.btnDelete.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Mapping_Info
        '
        Me.Mapping_Info.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Mapping_Info.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Mapping_Info.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Mapping_Info.ForeColor = System.Drawing.Color.Black
        Me.Mapping_Info.Location = New System.Drawing.Point(885, 336)
        Me.Mapping_Info.Name = "Mapping_Info"
        Me.Mapping_Info.Size = New System.Drawing.Size(39, 21)
        Me.Mapping_Info.TabIndex = 171
        Me.Mapping_Info.TabStop = False
        Me.Mapping_Info.Visible = False
        '
        'KeyID
        '
        Me.KeyID.BackColor = System.Drawing.Color.WhiteSmoke
        Me.KeyID.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.KeyID.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.KeyID.ForeColor = System.Drawing.Color.Black
        Me.KeyID.Location = New System.Drawing.Point(853, 336)
        Me.KeyID.Name = "KeyID"
        Me.KeyID.Size = New System.Drawing.Size(26, 21)
        Me.KeyID.TabIndex = 170
        Me.KeyID.TabStop = False
        Me.KeyID.Visible = False
        '
        'btnRename
        '
        Me.btnRename.BackColor = System.Drawing.Color.Transparent
        Me.btnRename.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnRename.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnRename.ForeColor = System.Drawing.Color.Black
        Me.btnRename.Location = New System.Drawing.Point(739, 86)
        Me.btnRename.Name = "btnRename"
        Me.btnRename.Size = New System.Drawing.Size(81, 38)
        Me.btnRename.TabIndex = 1
        Me.btnRename.Text = "Rename Project"
        Me.btnRename.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Label1.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.White
        Me.Label1.Location = New System.Drawing.Point(298, 424)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(425, 22)
        Me.Label1.TabIndex = 172
        Me.Label1.Text = "Double-click on a mapping line to edit it"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'dlgBackup
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.AutoScroll = True
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(190, Byte), Integer), CType(CType(190, Byte), Integer), CType(CType(190, Byte), Integer))
        Me.BackgroundImage = CType(resources.GetObject("$this.BackgroundImage"), System.Drawing.Image)
        Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.ClientSize = New System.Drawing.Size(1029, 505)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.btnRename)
        Me.Controls.Add(Me.Mapping_Info)
        Me.Controls.Add(Me.KeyID)
        Me.Controls.Add(Me.btnDelete)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Project_Name)
        Me.Controls.Add(Me.lblCaption)
        Me.Controls.Add(Me.btnNoneSync)
        Me.Controls.Add(Me.btnAllSync)
        Me.Controls.Add(Me.lstSync)
        Me.Controls.Add(Me.btnStart)
        Me.Controls.Add(Me.Copy_New_Files)
        Me.Controls.Add(Me.Target_to_Source)
        Me.Controls.Add(Me.picHelp)
        Me.Controls.Add(Me.Source_to_Target)
        Me.Controls.Add(Me.picMinimize)
        Me.Controls.Add(Me.btnDown)
        Me.Controls.Add(Me.btnRemove)
        Me.Controls.Add(Me.btnUp)
        Me.Controls.Add(Me.btnAdd)
        Me.Controls.Add(Me.btnSave)
        Me.Controls.Add(Me.btnMove)
        Me.Controls.Add(Me.btnNew)
        Me.Controls.Add(Me.btnClose)
        Me.DoubleBuffered = True
        Me.Font = New System.Drawing.Font("Arial", 9.0!)
        Me.ForeColor = System.Drawing.Color.Black
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Margin = New System.Windows.Forms.Padding(5)
        Me.MaximizeBox = False
        Me.Name = "dlgBackup"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Backup & Sync"
        Me.TransparencyKey = System.Drawing.Color.FromArgb(CType(CType(190, Byte), Integer), CType(CType(190, Byte), Integer), CType(CType(190, Byte), Integer))
        CType(Me.picMinimize, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picHelp, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents btnClose As System.Windows.Forms.Label
    Friend WithEvents btnNew As System.Windows.Forms.Label
    Friend WithEvents btnMove As System.Windows.Forms.Label
    Friend WithEvents btnSave As System.Windows.Forms.Label
    Friend WithEvents btnAdd As System.Windows.Forms.Label
    Friend WithEvents btnUp As System.Windows.Forms.Label
    Friend WithEvents btnRemove As System.Windows.Forms.Label
    Friend WithEvents btnDown As System.Windows.Forms.Label
    Friend WithEvents picMinimize As System.Windows.Forms.PictureBox
    Friend WithEvents Source_to_Target As System.Windows.Forms.CheckBox
    Friend WithEvents picHelp As System.Windows.Forms.PictureBox
    Friend WithEvents Target_to_Source As System.Windows.Forms.CheckBox
    Friend WithEvents Copy_New_Files As System.Windows.Forms.CheckBox
    Friend WithEvents btnStart As System.Windows.Forms.Label
    Friend WithEvents lstSync As System.Windows.Forms.CheckedListBox
    Friend WithEvents btnAllSync As System.Windows.Forms.Button
    Friend WithEvents btnNoneSync As System.Windows.Forms.Button
    Friend WithEvents lblCaption As Label
    Friend WithEvents Project_Name As System.Windows.Forms.ComboBox
    Friend WithEvents Label3 As Label
    Friend WithEvents btnDelete As System.Windows.Forms.Label
    Friend WithEvents Mapping_Info As System.Windows.Forms.TextBox
    Friend WithEvents KeyID As System.Windows.Forms.TextBox
    Friend WithEvents btnRename As System.Windows.Forms.Label
    Friend WithEvents Label1 As Label
End Class
