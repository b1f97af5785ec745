<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class dlgAdmin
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(dlgAdmin))
        Me.btnClose = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.lstUtils = New System.Windows.Forms.ListBox
        Me.btnMove = New System.Windows.Forms.Label
        Me.picMinimize = New System.Windows.Forms.PictureBox
        Me.picHelp = New System.Windows.Forms.PictureBox
        Me.lblCaption = New System.Windows.Forms.Label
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
        Me.btnClose.Location = New System.Drawing.Point(33, 155)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(70, 38)
        Me.btnClose.TabIndex = 1
        Me.btnClose.Text = "Close"
        Me.btnClose.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Label1.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.Black
        Me.Label1.Location = New System.Drawing.Point(209, 87)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(150, 14)
        Me.Label1.TabIndex = 13
        Me.Label1.Text = "Double-click to run the Utility"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lstUtils
        '
        Me.lstUtils.BackColor = System.Drawing.Color.White
        Me.lstUtils.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.lstUtils.ForeColor = System.Drawing.Color.Black
        Me.lstUtils.FormattingEnabled = True
        Me.lstUtils.ItemHeight = 15
        Me.lstUtils.Location = New System.Drawing.Point(156, 110)
        Me.lstUtils.Name = "lstUtils"
        Me.lstUtils.Size = New System.Drawing.Size(276, 225)
        Me.lstUtils.TabIndex = 0
        '
        'btnMove
        '
        Me.btnMove.BackColor = System.Drawing.Color.Transparent
        Me.btnMove.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnMove.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnMove.ForeColor = System.Drawing.Color.Black
        Me.btnMove.Location = New System.Drawing.Point(33, 203)
        Me.btnMove.Name = "btnMove"
        Me.btnMove.Size = New System.Drawing.Size(70, 38)
        Me.btnMove.TabIndex = 2
        Me.btnMove.Text = "Move"
        Me.btnMove.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'picMinimize
        '
        Me.picMinimize.BackColor = System.Drawing.Color.Transparent
        Me.picMinimize.BackgroundImage = CType(resources.GetObject("picMinimize.BackgroundImage"), System.Drawing.Image)
        Me.picMinimize.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.picMinimize.Cursor = System.Windows.Forms.Cursors.Hand
        Me.picMinimize.Location = New System.Drawing.Point(377, 39)
        Me.picMinimize.Name = "picMinimize"
        Me.picMinimize.Size = New System.Drawing.Size(32, 32)
        Me.picMinimize.TabIndex = 156
        Me.picMinimize.TabStop = False
        '
        'picHelp
        '
        Me.picHelp.BackColor = System.Drawing.Color.Transparent
        Me.picHelp.BackgroundImage = CType(resources.GetObject("picHelp.BackgroundImage"), System.Drawing.Image)
        Me.picHelp.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.picHelp.Cursor = System.Windows.Forms.Cursors.Hand
        Me.picHelp.Location = New System.Drawing.Point(162, 39)
        Me.picHelp.Name = "picHelp"
        Me.picHelp.Size = New System.Drawing.Size(32, 32)
        Me.picHelp.TabIndex = 161
        Me.picHelp.TabStop = False
        '
        'lblCaption
        '
        Me.lblCaption.AutoSize = True
        Me.lblCaption.BackColor = System.Drawing.Color.Transparent
        Me.lblCaption.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblCaption.Font = New System.Drawing.Font("Arial", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCaption.ForeColor = System.Drawing.Color.Black
        Me.lblCaption.Location = New System.Drawing.Point(198, 44)
        Me.lblCaption.Name = "lblCaption"
        Me.lblCaption.Size = New System.Drawing.Size(173, 24)
        Me.lblCaption.TabIndex = 164
        Me.lblCaption.Text = "JellyBeans Admin"
        Me.lblCaption.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblCaption.UseMnemonic = False
        '
        'dlgAdmin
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
        Me.Controls.Add(Me.picMinimize)
        Me.Controls.Add(Me.lstUtils)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.btnMove)
        Me.Controls.Add(Me.btnClose)
        Me.DoubleBuffered = True
        Me.Font = New System.Drawing.Font("Arial", 9.0!)
        Me.ForeColor = System.Drawing.Color.Black
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Margin = New System.Windows.Forms.Padding(5)
        Me.MaximizeBox = False
        Me.Name = "dlgAdmin"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "JellyBeans Admin"
        Me.TransparencyKey = System.Drawing.Color.FromArgb(CType(CType(190, Byte), Integer), CType(CType(190, Byte), Integer), CType(CType(190, Byte), Integer))
        CType(Me.picMinimize, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picHelp, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents btnClose As System.Windows.Forms.Label
    Friend WithEvents btnMove As System.Windows.Forms.Label
    Friend WithEvents lstUtils As System.Windows.Forms.ListBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents picMinimize As System.Windows.Forms.PictureBox
    Friend WithEvents picHelp As System.Windows.Forms.PictureBox
    Friend WithEvents lblCaption As System.Windows.Forms.Label
End Class
