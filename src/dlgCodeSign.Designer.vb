<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class dlgCodeSign
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()>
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
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(dlgCodeSign))
        Me.btnClose = New System.Windows.Forms.Label()
        Me.lblTitle = New System.Windows.Forms.Label()
        Me.btnMove = New System.Windows.Forms.Label()
        Me.txtFileToSign = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtSignTool = New System.Windows.Forms.TextBox()
        Me.btnFileToSign = New System.Windows.Forms.Label()
        Me.btnSignTool = New System.Windows.Forms.Label()
        Me.picHelp = New System.Windows.Forms.PictureBox()
        Me.picMinimize = New System.Windows.Forms.PictureBox()
        Me.txtCmdParameters = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtCompany = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txtTokenPwd = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.btnPwd = New System.Windows.Forms.PictureBox()
        Me.btnDefaults = New System.Windows.Forms.Label()
        Me.btnSignIt = New System.Windows.Forms.Label()
        Me.lblCaption = New System.Windows.Forms.Label()
        CType(Me.picHelp, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picMinimize, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.btnPwd, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'btnClose
        '
        Me.btnClose.BackColor = System.Drawing.Color.Transparent
        Me.btnClose.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnClose.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnClose.ForeColor = System.Drawing.Color.Black
        Me.btnClose.Location = New System.Drawing.Point(40, 115)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(69, 31)
        Me.btnClose.TabIndex = 8
        Me.btnClose.Text = "Close"
        Me.btnClose.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblTitle
        '
        Me.lblTitle.AutoEllipsis = True
        Me.lblTitle.AutoSize = True
        Me.lblTitle.BackColor = System.Drawing.Color.Transparent
        Me.lblTitle.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblTitle.Font = New System.Drawing.Font("Arial", 9.0!)
        Me.lblTitle.ForeColor = System.Drawing.Color.Black
        Me.lblTitle.Location = New System.Drawing.Point(133, 82)
        Me.lblTitle.Name = "lblTitle"
        Me.lblTitle.Size = New System.Drawing.Size(115, 15)
        Me.lblTitle.TabIndex = 3
        Me.lblTitle.Text = "Choose File to Sign"
        Me.lblTitle.UseMnemonic = False
        '
        'btnMove
        '
        Me.btnMove.BackColor = System.Drawing.Color.Transparent
        Me.btnMove.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnMove.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnMove.ForeColor = System.Drawing.Color.Black
        Me.btnMove.Location = New System.Drawing.Point(40, 179)
        Me.btnMove.Name = "btnMove"
        Me.btnMove.Size = New System.Drawing.Size(69, 31)
        Me.btnMove.TabIndex = 10
        Me.btnMove.Text = "Move"
        Me.btnMove.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'txtFileToSign
        '
        Me.txtFileToSign.BackColor = System.Drawing.Color.White
        Me.txtFileToSign.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtFileToSign.ForeColor = System.Drawing.Color.Black
        Me.txtFileToSign.Location = New System.Drawing.Point(136, 101)
        Me.txtFileToSign.Name = "txtFileToSign"
        Me.txtFileToSign.Size = New System.Drawing.Size(369, 21)
        Me.txtFileToSign.TabIndex = 0
        '
        'Label1
        '
        Me.Label1.AutoEllipsis = True
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label1.Font = New System.Drawing.Font("Arial", 9.0!)
        Me.Label1.ForeColor = System.Drawing.Color.Black
        Me.Label1.Location = New System.Drawing.Point(133, 129)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(120, 15)
        Me.Label1.TabIndex = 8
        Me.Label1.Text = "Sign Tool Application"
        Me.Label1.UseMnemonic = False
        '
        'txtSignTool
        '
        Me.txtSignTool.BackColor = System.Drawing.Color.White
        Me.txtSignTool.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtSignTool.ForeColor = System.Drawing.Color.Black
        Me.txtSignTool.Location = New System.Drawing.Point(136, 148)
        Me.txtSignTool.Name = "txtSignTool"
        Me.txtSignTool.Size = New System.Drawing.Size(369, 21)
        Me.txtSignTool.TabIndex = 1
        '
        'btnFileToSign
        '
        Me.btnFileToSign.BackColor = System.Drawing.Color.Transparent
        Me.btnFileToSign.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnFileToSign.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnFileToSign.ForeColor = System.Drawing.Color.Black
        Me.btnFileToSign.Location = New System.Drawing.Point(513, 96)
        Me.btnFileToSign.Name = "btnFileToSign"
        Me.btnFileToSign.Size = New System.Drawing.Size(69, 31)
        Me.btnFileToSign.TabIndex = 5
        Me.btnFileToSign.Text = "Browse"
        Me.btnFileToSign.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'btnSignTool
        '
        Me.btnSignTool.BackColor = System.Drawing.Color.Transparent
        Me.btnSignTool.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnSignTool.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSignTool.ForeColor = System.Drawing.Color.Black
        Me.btnSignTool.Location = New System.Drawing.Point(513, 139)
        Me.btnSignTool.Name = "btnSignTool"
        Me.btnSignTool.Size = New System.Drawing.Size(69, 31)
        Me.btnSignTool.TabIndex = 6
        Me.btnSignTool.Text = "Browse"
        Me.btnSignTool.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'picHelp
        '
        Me.picHelp.BackColor = System.Drawing.Color.Transparent
        Me.picHelp.BackgroundImage = CType(resources.GetObject("picHelp.BackgroundImage"), System.Drawing.Image)
        Me.picHelp.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.picHelp.Cursor = System.Windows.Forms.Cursors.Hand
        Me.picHelp.Location = New System.Drawing.Point(260, 35)
        Me.picHelp.Name = "picHelp"
        Me.picHelp.Size = New System.Drawing.Size(32, 32)
        Me.picHelp.TabIndex = 161
        Me.picHelp.TabStop = False
        '
        'picMinimize
        '
        Me.picMinimize.BackColor = System.Drawing.Color.Transparent
        Me.picMinimize.BackgroundImage = CType(resources.GetObject("picMinimize.BackgroundImage"), System.Drawing.Image)
        Me.picMinimize.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.picMinimize.Cursor = System.Windows.Forms.Cursors.Hand
        Me.picMinimize.Location = New System.Drawing.Point(428, 35)
        Me.picMinimize.Name = "picMinimize"
        Me.picMinimize.Size = New System.Drawing.Size(32, 32)
        Me.picMinimize.TabIndex = 160
        Me.picMinimize.TabStop = False
        '
        'txtCmdParameters
        '
        Me.txtCmdParameters.BackColor = System.Drawing.Color.White
        Me.txtCmdParameters.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtCmdParameters.ForeColor = System.Drawing.Color.Black
        Me.txtCmdParameters.Location = New System.Drawing.Point(138, 195)
        Me.txtCmdParameters.Name = "txtCmdParameters"
        Me.txtCmdParameters.Size = New System.Drawing.Size(444, 21)
        Me.txtCmdParameters.TabIndex = 2
        '
        'Label2
        '
        Me.Label2.AutoEllipsis = True
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label2.Font = New System.Drawing.Font("Arial", 9.0!)
        Me.Label2.ForeColor = System.Drawing.Color.Black
        Me.Label2.Location = New System.Drawing.Point(135, 176)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(134, 15)
        Me.Label2.TabIndex = 163
        Me.Label2.Text = "Command Parameters"
        Me.Label2.UseMnemonic = False
        '
        'txtCompany
        '
        Me.txtCompany.BackColor = System.Drawing.Color.White
        Me.txtCompany.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtCompany.ForeColor = System.Drawing.Color.Black
        Me.txtCompany.Location = New System.Drawing.Point(138, 242)
        Me.txtCompany.Name = "txtCompany"
        Me.txtCompany.Size = New System.Drawing.Size(206, 21)
        Me.txtCompany.TabIndex = 3
        '
        'Label3
        '
        Me.Label3.AutoEllipsis = True
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label3.Font = New System.Drawing.Font("Arial", 9.0!)
        Me.Label3.ForeColor = System.Drawing.Color.Black
        Me.Label3.Location = New System.Drawing.Point(135, 223)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(97, 15)
        Me.Label3.TabIndex = 165
        Me.Label3.Text = "Company Name"
        Me.Label3.UseMnemonic = False
        '
        'txtTokenPwd
        '
        Me.txtTokenPwd.BackColor = System.Drawing.Color.White
        Me.txtTokenPwd.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtTokenPwd.ForeColor = System.Drawing.Color.Black
        Me.txtTokenPwd.Location = New System.Drawing.Point(352, 242)
        Me.txtTokenPwd.Name = "txtTokenPwd"
        Me.txtTokenPwd.Size = New System.Drawing.Size(192, 21)
        Me.txtTokenPwd.TabIndex = 4
        '
        'Label4
        '
        Me.Label4.AutoEllipsis = True
        Me.Label4.AutoSize = True
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label4.Font = New System.Drawing.Font("Arial", 9.0!)
        Me.Label4.ForeColor = System.Drawing.Color.Black
        Me.Label4.Location = New System.Drawing.Point(349, 223)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(99, 15)
        Me.Label4.TabIndex = 167
        Me.Label4.Text = "Token Password"
        Me.Label4.UseMnemonic = False
        '
        'btnPwd
        '
        Me.btnPwd.BackColor = System.Drawing.Color.Transparent
        Me.btnPwd.BackgroundImage = CType(resources.GetObject("btnPwd.BackgroundImage"), System.Drawing.Image)
        Me.btnPwd.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btnPwd.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnPwd.Location = New System.Drawing.Point(550, 242)
        Me.btnPwd.Name = "btnPwd"
        Me.btnPwd.Size = New System.Drawing.Size(30, 21)
        Me.btnPwd.TabIndex = 168
        Me.btnPwd.TabStop = False
        '
        'btnDefaults
        '
        Me.btnDefaults.BackColor = System.Drawing.Color.Transparent
        Me.btnDefaults.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnDefaults.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnDefaults.ForeColor = System.Drawing.Color.White
        Me.btnDefaults.Location = New System.Drawing.Point(40, 147)
        Me.btnDefaults.Name = "btnDefaults"
        Me.btnDefaults.Size = New System.Drawing.Size(69, 31)
        Me.btnDefaults.TabIndex = 9
        Me.btnDefaults.Text = "Defaults"
        Me.btnDefaults.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'btnSignIt
        '
        Me.btnSignIt.BackColor = System.Drawing.Color.Transparent
        Me.btnSignIt.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnSignIt.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSignIt.ForeColor = System.Drawing.Color.White
        Me.btnSignIt.Location = New System.Drawing.Point(608, 141)
        Me.btnSignIt.Name = "btnSignIt"
        Me.btnSignIt.Size = New System.Drawing.Size(69, 31)
        Me.btnSignIt.TabIndex = 7
        Me.btnSignIt.Text = "Sign File"
        Me.btnSignIt.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblCaption
        '
        Me.lblCaption.AutoSize = True
        Me.lblCaption.BackColor = System.Drawing.Color.Transparent
        Me.lblCaption.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblCaption.Font = New System.Drawing.Font("Arial", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCaption.ForeColor = System.Drawing.Color.Black
        Me.lblCaption.Location = New System.Drawing.Point(298, 39)
        Me.lblCaption.Name = "lblCaption"
        Me.lblCaption.Size = New System.Drawing.Size(126, 24)
        Me.lblCaption.TabIndex = 169
        Me.lblCaption.Text = "Code Signer"
        Me.lblCaption.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblCaption.UseMnemonic = False
        '
        'dlgCodeSign
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.AutoScroll = True
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(190, Byte), Integer), CType(CType(190, Byte), Integer), CType(CType(190, Byte), Integer))
        Me.BackgroundImage = CType(resources.GetObject("$this.BackgroundImage"), System.Drawing.Image)
        Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.ClientSize = New System.Drawing.Size(716, 343)
        Me.Controls.Add(Me.lblCaption)
        Me.Controls.Add(Me.btnSignIt)
        Me.Controls.Add(Me.btnPwd)
        Me.Controls.Add(Me.txtTokenPwd)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.txtCompany)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.txtCmdParameters)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.picHelp)
        Me.Controls.Add(Me.picMinimize)
        Me.Controls.Add(Me.btnSignTool)
        Me.Controls.Add(Me.btnFileToSign)
        Me.Controls.Add(Me.txtSignTool)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.txtFileToSign)
        Me.Controls.Add(Me.btnMove)
        Me.Controls.Add(Me.btnDefaults)
        Me.Controls.Add(Me.lblTitle)
        Me.Controls.Add(Me.btnClose)
        Me.DoubleBuffered = True
        Me.Font = New System.Drawing.Font("Arial", 9.0!)
        Me.ForeColor = System.Drawing.Color.Black
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Margin = New System.Windows.Forms.Padding(5)
        Me.MaximizeBox = False
        Me.Name = "dlgCodeSign"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Code Signer"
        Me.TransparencyKey = System.Drawing.Color.FromArgb(CType(CType(190, Byte), Integer), CType(CType(190, Byte), Integer), CType(CType(190, Byte), Integer))
        CType(Me.picHelp, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picMinimize, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.btnPwd, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents btnClose As Label
    Friend WithEvents lblTitle As Label
    Friend WithEvents btnMove As Label
    Friend WithEvents txtFileToSign As TextBox
    Friend WithEvents Label1 As Label
    Friend WithEvents txtSignTool As TextBox
    Friend WithEvents btnFileToSign As Label
    Friend WithEvents btnSignTool As Label
    Friend WithEvents picHelp As PictureBox
    Friend WithEvents picMinimize As PictureBox
    Friend WithEvents txtCmdParameters As TextBox
    Friend WithEvents Label2 As Label
    Friend WithEvents txtCompany As TextBox
    Friend WithEvents Label3 As Label
    Friend WithEvents txtTokenPwd As TextBox
    Friend WithEvents Label4 As Label
    Friend WithEvents btnPwd As PictureBox
    Friend WithEvents btnDefaults As Label
    Friend WithEvents btnSignIt As Label
    Friend WithEvents lblCaption As Label
End Class
