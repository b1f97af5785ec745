<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class fMain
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
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(fMain))
        Me.lblClose = New System.Windows.Forms.Label()
        Me.lblMove = New System.Windows.Forms.Label()
        Me.lblRegister = New System.Windows.Forms.Label()
        Me.lblMinimize = New System.Windows.Forms.Label()
        Me.lblSettings = New System.Windows.Forms.Label()
        Me.lblVersion = New System.Windows.Forms.Label()
        Me.lblBeans = New System.Windows.Forms.Label()
        Me.mnuBeans = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.miBean01 = New System.Windows.Forms.ToolStripMenuItem()
        Me.miBean02 = New System.Windows.Forms.ToolStripMenuItem()
        Me.miBean03 = New System.Windows.Forms.ToolStripMenuItem()
        Me.miBean04 = New System.Windows.Forms.ToolStripMenuItem()
        Me.miBean05 = New System.Windows.Forms.ToolStripMenuItem()
        Me.miBean06 = New System.Windows.Forms.ToolStripMenuItem()
        Me.miBean07 = New System.Windows.Forms.ToolStripMenuItem()
        Me.miBean08 = New System.Windows.Forms.ToolStripMenuItem()
        Me.miBean09 = New System.Windows.Forms.ToolStripMenuItem()
        Me.miBean10 = New System.Windows.Forms.ToolStripMenuItem()
        Me.miBean11 = New System.Windows.Forms.ToolStripMenuItem()
        Me.miBean12 = New System.Windows.Forms.ToolStripMenuItem()
        Me.miBean13 = New System.Windows.Forms.ToolStripMenuItem()
        Me.miBean14 = New System.Windows.Forms.ToolStripMenuItem()
        Me.lblWeb = New System.Windows.Forms.Label()
        Me.mnuSettings = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.miPrefs = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.miData = New System.Windows.Forms.ToolStripMenuItem()
        Me.ProgressBar1 = New System.Windows.Forms.ProgressBar()
        Me.lblWait = New System.Windows.Forms.Label()
        Me.mnuBeans.SuspendLayout()
        Me.mnuSettings.SuspendLayout()
        Me.SuspendLayout()
        '
        'lblClose
        '
        Me.lblClose.BackColor = System.Drawing.Color.Transparent
        Me.lblClose.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblClose.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblClose.ForeColor = System.Drawing.Color.Black
        Me.lblClose.Location = New System.Drawing.Point(452, 105)
        Me.lblClose.Name = "lblClose"
        Me.lblClose.Size = New System.Drawing.Size(27, 28)
        Me.lblClose.TabIndex = 39
        Me.lblClose.Text = "X"
        Me.lblClose.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblMove
        '
        Me.lblMove.BackColor = System.Drawing.Color.Transparent
        Me.lblMove.Cursor = System.Windows.Forms.Cursors.SizeAll
        Me.lblMove.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMove.ForeColor = System.Drawing.Color.Black
        Me.lblMove.Location = New System.Drawing.Point(189, 219)
        Me.lblMove.Name = "lblMove"
        Me.lblMove.Size = New System.Drawing.Size(71, 28)
        Me.lblMove.TabIndex = 40
        Me.lblMove.Text = "Move"
        Me.lblMove.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblRegister
        '
        Me.lblRegister.BackColor = System.Drawing.Color.Transparent
        Me.lblRegister.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblRegister.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblRegister.ForeColor = System.Drawing.Color.Black
        Me.lblRegister.Location = New System.Drawing.Point(51, 170)
        Me.lblRegister.Name = "lblRegister"
        Me.lblRegister.Size = New System.Drawing.Size(71, 28)
        Me.lblRegister.TabIndex = 41
        Me.lblRegister.Text = "Register"
        Me.lblRegister.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblMinimize
        '
        Me.lblMinimize.BackColor = System.Drawing.Color.Transparent
        Me.lblMinimize.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblMinimize.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMinimize.ForeColor = System.Drawing.Color.Black
        Me.lblMinimize.Location = New System.Drawing.Point(448, 140)
        Me.lblMinimize.Name = "lblMinimize"
        Me.lblMinimize.Size = New System.Drawing.Size(34, 28)
        Me.lblMinimize.TabIndex = 46
        Me.lblMinimize.Text = "---"
        Me.lblMinimize.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblSettings
        '
        Me.lblSettings.BackColor = System.Drawing.Color.Transparent
        Me.lblSettings.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblSettings.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSettings.ForeColor = System.Drawing.Color.Black
        Me.lblSettings.Location = New System.Drawing.Point(106, 203)
        Me.lblSettings.Name = "lblSettings"
        Me.lblSettings.Size = New System.Drawing.Size(71, 28)
        Me.lblSettings.TabIndex = 47
        Me.lblSettings.Text = "User Prefs"
        Me.lblSettings.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblVersion
        '
        Me.lblVersion.BackColor = System.Drawing.Color.Transparent
        Me.lblVersion.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblVersion.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblVersion.ForeColor = System.Drawing.Color.Black
        Me.lblVersion.Location = New System.Drawing.Point(97, 143)
        Me.lblVersion.Name = "lblVersion"
        Me.lblVersion.Size = New System.Drawing.Size(138, 19)
        Me.lblVersion.TabIndex = 48
        Me.lblVersion.Text = "Version 8.1"
        Me.lblVersion.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblBeans
        '
        Me.lblBeans.BackColor = System.Drawing.Color.Transparent
        Me.lblBeans.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblBeans.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblBeans.ForeColor = System.Drawing.Color.Black
        Me.lblBeans.Location = New System.Drawing.Point(276, 54)
        Me.lblBeans.Name = "lblBeans"
        Me.lblBeans.Size = New System.Drawing.Size(153, 168)
        Me.lblBeans.TabIndex = 56
        '
        'mnuBeans
        '
        Me.mnuBeans.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mnuBeans.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.miBean01, Me.miBean02, Me.miBean03, Me.miBean04, Me.miBean05, Me.miBean06, Me.miBean07, Me.miBean08, Me.miBean09, Me.miBean10, Me.miBean11, Me.miBean12, Me.miBean13, Me.miBean14})
        Me.mnuBeans.Name = "mnuBeans"
        Me.mnuBeans.Size = New System.Drawing.Size(138, 480)
        '
        'miBean01
        '
        Me.miBean01.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.miBean01.Image = CType(resources.GetObject("miBean01.Image"), System.Drawing.Image)
        Me.miBean01.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.miBean01.Name = "miBean01"
        Me.miBean01.Size = New System.Drawing.Size(137, 34)
        Me.miBean01.Text = "Bean01"
        '
        'miBean02
        '
        Me.miBean02.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.miBean02.Image = CType(resources.GetObject("miBean02.Image"), System.Drawing.Image)
        Me.miBean02.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.miBean02.Name = "miBean02"
        Me.miBean02.Size = New System.Drawing.Size(137, 34)
        Me.miBean02.Text = "Bean02"
        '
        'miBean03
        '
        Me.miBean03.Image = CType(resources.GetObject("miBean03.Image"), System.Drawing.Image)
        Me.miBean03.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.miBean03.Name = "miBean03"
        Me.miBean03.Size = New System.Drawing.Size(137, 34)
        Me.miBean03.Text = "Bean03"
        '
        'miBean04
        '
        Me.miBean04.Image = CType(resources.GetObject("miBean04.Image"), System.Drawing.Image)
        Me.miBean04.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.miBean04.Name = "miBean04"
        Me.miBean04.Size = New System.Drawing.Size(137, 34)
        Me.miBean04.Text = "Bean04"
        '
        'miBean05
        '
        Me.miBean05.Image = CType(resources.GetObject("miBean05.Image"), System.Drawing.Image)
        Me.miBean05.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.miBean05.Name = "miBean05"
        Me.miBean05.Size = New System.Drawing.Size(137, 34)
        Me.miBean05.Text = "Bean05"
        '
        'miBean06
        '
        Me.miBean06.Image = CType(resources.GetObject("miBean06.Image"), System.Drawing.Image)
        Me.miBean06.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.miBean06.Name = "miBean06"
        Me.miBean06.Size = New System.Drawing.Size(137, 34)
        Me.miBean06.Text = "Bean06"
        '
        'miBean07
        '
        Me.miBean07.Image = CType(resources.GetObject("miBean07.Image"), System.Drawing.Image)
        Me.miBean07.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.miBean07.Name = "miBean07"
        Me.miBean07.Size = New System.Drawing.Size(137, 34)
        Me.miBean07.Text = "Bean07"
        '
        'miBean08
        '
        Me.miBean08.Image = CType(resources.GetObject("miBean08.Image"), System.Drawing.Image)
        Me.miBean08.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.miBean08.Name = "miBean08"
        Me.miBean08.Size = New System.Drawing.Size(137, 34)
        Me.miBean08.Text = "Bean08"
        '
        'miBean09
        '
        Me.miBean09.Image = CType(resources.GetObject("miBean09.Image"), System.Drawing.Image)
        Me.miBean09.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.miBean09.Name = "miBean09"
        Me.miBean09.Size = New System.Drawing.Size(137, 34)
        Me.miBean09.Text = "Bean09"
        '
        'miBean10
        '
        Me.miBean10.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.miBean10.Image = CType(resources.GetObject("miBean10.Image"), System.Drawing.Image)
        Me.miBean10.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.miBean10.Name = "miBean10"
        Me.miBean10.Size = New System.Drawing.Size(137, 34)
        Me.miBean10.Text = "Bean10"
        '
        'miBean11
        '
        Me.miBean11.Image = CType(resources.GetObject("miBean11.Image"), System.Drawing.Image)
        Me.miBean11.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.miBean11.Name = "miBean11"
        Me.miBean11.Size = New System.Drawing.Size(137, 34)
        Me.miBean11.Text = "Bean11"
        '
        'miBean12
        '
        Me.miBean12.Image = CType(resources.GetObject("miBean12.Image"), System.Drawing.Image)
        Me.miBean12.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.miBean12.Name = "miBean12"
        Me.miBean12.Size = New System.Drawing.Size(137, 34)
        Me.miBean12.Text = "Bean12"
        '
        'miBean13
        '
        Me.miBean13.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.miBean13.Image = CType(resources.GetObject("miBean13.Image"), System.Drawing.Image)
        Me.miBean13.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.miBean13.Name = "miBean13"
        Me.miBean13.Size = New System.Drawing.Size(137, 34)
        Me.miBean13.Text = "Bean13"
        '
        'miBean14
        '
        Me.miBean14.Image = CType(resources.GetObject("miBean14.Image"), System.Drawing.Image)
        Me.miBean14.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.miBean14.Name = "miBean14"
        Me.miBean14.Size = New System.Drawing.Size(137, 34)
        Me.miBean14.Text = "Bean14"
        '
        'lblWeb
        '
        Me.lblWeb.BackColor = System.Drawing.Color.Transparent
        Me.lblWeb.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblWeb.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblWeb.ForeColor = System.Drawing.Color.Black
        Me.lblWeb.Location = New System.Drawing.Point(73, 54)
        Me.lblWeb.Name = "lblWeb"
        Me.lblWeb.Size = New System.Drawing.Size(187, 59)
        Me.lblWeb.TabIndex = 57
        '
        'mnuSettings
        '
        Me.mnuSettings.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mnuSettings.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.miPrefs, Me.ToolStripSeparator1, Me.miData})
        Me.mnuSettings.Name = "mnuBeans"
        Me.mnuSettings.ShowImageMargin = False
        Me.mnuSettings.Size = New System.Drawing.Size(140, 54)
        '
        'miPrefs
        '
        Me.miPrefs.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.miPrefs.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.miPrefs.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.miPrefs.Name = "miPrefs"
        Me.miPrefs.ShowShortcutKeys = False
        Me.miPrefs.Size = New System.Drawing.Size(139, 22)
        Me.miPrefs.Text = "User Preferences"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(136, 6)
        '
        'miData
        '
        Me.miData.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.miData.Name = "miData"
        Me.miData.Size = New System.Drawing.Size(139, 22)
        Me.miData.Text = "Data Folder"
        '
        'ProgressBar1
        '
        Me.ProgressBar1.Location = New System.Drawing.Point(98, 143)
        Me.ProgressBar1.Name = "ProgressBar1"
        Me.ProgressBar1.Size = New System.Drawing.Size(136, 19)
        Me.ProgressBar1.TabIndex = 58
        '
        'lblWait
        '
        Me.lblWait.BackColor = System.Drawing.Color.White
        Me.lblWait.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblWait.Font = New System.Drawing.Font("Arial Narrow", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblWait.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblWait.Location = New System.Drawing.Point(279, 54)
        Me.lblWait.Name = "lblWait"
        Me.lblWait.Size = New System.Drawing.Size(146, 168)
        Me.lblWait.TabIndex = 59
        Me.lblWait.Text = "wait message"
        Me.lblWait.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'fMain
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.AutoScroll = True
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(190, Byte), Integer), CType(CType(190, Byte), Integer), CType(CType(190, Byte), Integer))
        Me.BackgroundImage = CType(resources.GetObject("$this.BackgroundImage"), System.Drawing.Image)
        Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.ClientSize = New System.Drawing.Size(521, 287)
        Me.Controls.Add(Me.lblWait)
        Me.Controls.Add(Me.ProgressBar1)
        Me.Controls.Add(Me.lblWeb)
        Me.Controls.Add(Me.lblBeans)
        Me.Controls.Add(Me.lblVersion)
        Me.Controls.Add(Me.lblSettings)
        Me.Controls.Add(Me.lblMinimize)
        Me.Controls.Add(Me.lblRegister)
        Me.Controls.Add(Me.lblMove)
        Me.Controls.Add(Me.lblClose)
        Me.DoubleBuffered = True
        Me.Font = New System.Drawing.Font("Arial", 9.0!)
        Me.ForeColor = System.Drawing.Color.Black
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Margin = New System.Windows.Forms.Padding(5)
        Me.MaximizeBox = False
        Me.Name = "fMain"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "JellyBeans"
        Me.TransparencyKey = System.Drawing.Color.FromArgb(CType(CType(99, Byte), Integer), CType(CType(150, Byte), Integer), CType(CType(41, Byte), Integer))
        Me.mnuBeans.ResumeLayout(False)
        Me.mnuSettings.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents lblClose As Label
    Friend WithEvents lblMove As Label
    Friend WithEvents lblRegister As Label
    Friend WithEvents lblMinimize As Label
    Friend WithEvents lblSettings As Label
    Friend WithEvents lblVersion As Label
    Friend WithEvents lblBeans As Label
    Friend WithEvents mnuBeans As ContextMenuStrip
    Friend WithEvents miBean01 As ToolStripMenuItem
    Friend WithEvents miBean02 As ToolStripMenuItem
    Friend WithEvents miBean03 As ToolStripMenuItem
    Friend WithEvents miBean04 As ToolStripMenuItem
    Friend WithEvents miBean10 As ToolStripMenuItem
    Friend WithEvents miBean11 As ToolStripMenuItem
    Friend WithEvents miBean05 As ToolStripMenuItem
    Friend WithEvents miBean12 As ToolStripMenuItem
    Friend WithEvents miBean13 As ToolStripMenuItem
    Friend WithEvents miBean14 As ToolStripMenuItem
    Friend WithEvents miBean06 As ToolStripMenuItem
    Friend WithEvents miBean09 As ToolStripMenuItem
    Friend WithEvents miBean08 As ToolStripMenuItem
    Friend WithEvents miBean07 As ToolStripMenuItem
    Friend WithEvents lblWeb As Label
    Friend WithEvents mnuSettings As ContextMenuStrip
    Friend WithEvents miPrefs As ToolStripMenuItem
    Friend WithEvents miData As ToolStripMenuItem
    Friend WithEvents ToolStripSeparator1 As ToolStripSeparator
    Friend WithEvents ProgressBar1 As ProgressBar
    Friend WithEvents lblWait As Label
End Class
