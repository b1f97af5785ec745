<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class dlgSalesSettings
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(dlgSalesSettings))
        Me.btnClose = New System.Windows.Forms.Label()
        Me.btnMove = New System.Windows.Forms.Label()
        Me.picHelp = New System.Windows.Forms.PictureBox()
        Me.btnCancel = New System.Windows.Forms.Label()
        Me.btnProcessed = New System.Windows.Forms.Label()
        Me.btnIncoming = New System.Windows.Forms.Label()
        Me.txtProcessed = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.txtIncoming = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.btnKeyCode = New System.Windows.Forms.Label()
        Me.txtProductVersion = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txtGenerator = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.btnTemplate = New System.Windows.Forms.Label()
        Me.txtProductName = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtEmailTemplate = New System.Windows.Forms.TextBox()
        Me.lblEmailTemplate = New System.Windows.Forms.Label()
        Me.txtLicenseSent = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.btnLicFolder = New System.Windows.Forms.Label()
        Me.txtSender = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.lblCaption = New System.Windows.Forms.Label()
        Me.chkSendKeys = New System.Windows.Forms.CheckBox()
        Me.btnUpdate = New System.Windows.Forms.Button()
        CType(Me.picHelp, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'btnClose
        '
        Me.btnClose.BackColor = System.Drawing.Color.Transparent
        Me.btnClose.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnClose.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnClose.ForeColor = System.Drawing.Color.Black
        Me.btnClose.Location = New System.Drawing.Point(35, 198)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(69, 31)
        Me.btnClose.TabIndex = 14
        Me.btnClose.Text = "OK"
        Me.btnClose.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'btnMove
        '
        Me.btnMove.BackColor = System.Drawing.Color.Transparent
        Me.btnMove.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnMove.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnMove.ForeColor = System.Drawing.Color.Black
        Me.btnMove.Location = New System.Drawing.Point(35, 262)
        Me.btnMove.Name = "btnMove"
        Me.btnMove.Size = New System.Drawing.Size(69, 31)
        Me.btnMove.TabIndex = 16
        Me.btnMove.Text = "Move"
        Me.btnMove.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'picHelp
        '
        Me.picHelp.BackColor = System.Drawing.Color.Transparent
        Me.picHelp.BackgroundImage = CType(resources.GetObject("picHelp.BackgroundImage"), System.Drawing.Image)
        Me.picHelp.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.picHelp.Cursor = System.Windows.Forms.Cursors.Hand
        Me.picHelp.Location = New System.Drawing.Point(237, 30)
        Me.picHelp.Name = "picHelp"
        Me.picHelp.Size = New System.Drawing.Size(32, 32)
        Me.picHelp.TabIndex = 161
        Me.picHelp.TabStop = False
        '
        'btnCancel
        '
        Me.btnCancel.BackColor = System.Drawing.Color.Transparent
        Me.btnCancel.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnCancel.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCancel.ForeColor = System.Drawing.Color.White
        Me.btnCancel.Location = New System.Drawing.Point(35, 230)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(69, 31)
        Me.btnCancel.TabIndex = 15
        Me.btnCancel.Text = "Cancel"
        Me.btnCancel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'btnProcessed
        '
        Me.btnProcessed.BackColor = System.Drawing.Color.Transparent
        Me.btnProcessed.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnProcessed.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnProcessed.ForeColor = System.Drawing.Color.Black
        Me.btnProcessed.Location = New System.Drawing.Point(453, 212)
        Me.btnProcessed.Name = "btnProcessed"
        Me.btnProcessed.Size = New System.Drawing.Size(73, 42)
        Me.btnProcessed.TabIndex = 11
        Me.btnProcessed.Text = "Processed Folder"
        Me.btnProcessed.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'btnIncoming
        '
        Me.btnIncoming.BackColor = System.Drawing.Color.Transparent
        Me.btnIncoming.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnIncoming.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnIncoming.ForeColor = System.Drawing.Color.Black
        Me.btnIncoming.Location = New System.Drawing.Point(453, 167)
        Me.btnIncoming.Name = "btnIncoming"
        Me.btnIncoming.Size = New System.Drawing.Size(73, 42)
        Me.btnIncoming.TabIndex = 10
        Me.btnIncoming.Text = "Incoming Folder"
        Me.btnIncoming.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'txtProcessed
        '
        Me.txtProcessed.BackColor = System.Drawing.Color.White
        Me.txtProcessed.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtProcessed.ForeColor = System.Drawing.Color.Black
        Me.txtProcessed.Location = New System.Drawing.Point(136, 225)
        Me.txtProcessed.Name = "txtProcessed"
        Me.txtProcessed.Size = New System.Drawing.Size(313, 21)
        Me.txtProcessed.TabIndex = 2
        '
        'Label5
        '
        Me.Label5.AutoEllipsis = True
        Me.Label5.AutoSize = True
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        Me.Label5.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label5.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.Color.Black
        Me.Label5.Location = New System.Drawing.Point(136, 206)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(107, 15)
        Me.Label5.TabIndex = 185
        Me.Label5.Text = "Processed Folder"
        Me.Label5.UseMnemonic = False
        '
        'txtIncoming
        '
        Me.txtIncoming.BackColor = System.Drawing.Color.White
        Me.txtIncoming.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtIncoming.ForeColor = System.Drawing.Color.Black
        Me.txtIncoming.Location = New System.Drawing.Point(136, 180)
        Me.txtIncoming.Name = "txtIncoming"
        Me.txtIncoming.Size = New System.Drawing.Size(313, 21)
        Me.txtIncoming.TabIndex = 1
        '
        'Label4
        '
        Me.Label4.AutoEllipsis = True
        Me.Label4.AutoSize = True
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label4.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.Black
        Me.Label4.Location = New System.Drawing.Point(136, 161)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(97, 15)
        Me.Label4.TabIndex = 183
        Me.Label4.Text = "Incoming Folder"
        Me.Label4.UseMnemonic = False
        '
        'btnKeyCode
        '
        Me.btnKeyCode.BackColor = System.Drawing.Color.Transparent
        Me.btnKeyCode.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnKeyCode.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnKeyCode.ForeColor = System.Drawing.Color.Black
        Me.btnKeyCode.Location = New System.Drawing.Point(464, 387)
        Me.btnKeyCode.Name = "btnKeyCode"
        Me.btnKeyCode.Size = New System.Drawing.Size(48, 42)
        Me.btnKeyCode.TabIndex = 13
        Me.btnKeyCode.Text = "Create Key"
        Me.btnKeyCode.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'txtProductVersion
        '
        Me.txtProductVersion.BackColor = System.Drawing.Color.White
        Me.txtProductVersion.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtProductVersion.ForeColor = System.Drawing.Color.Black
        Me.txtProductVersion.Location = New System.Drawing.Point(382, 360)
        Me.txtProductVersion.Name = "txtProductVersion"
        Me.txtProductVersion.Size = New System.Drawing.Size(139, 21)
        Me.txtProductVersion.TabIndex = 7
        '
        'Label3
        '
        Me.Label3.AutoEllipsis = True
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label3.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.Black
        Me.Label3.Location = New System.Drawing.Point(379, 342)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(96, 15)
        Me.Label3.TabIndex = 181
        Me.Label3.Text = "Current Version"
        Me.Label3.UseMnemonic = False
        '
        'txtGenerator
        '
        Me.txtGenerator.BackColor = System.Drawing.Color.White
        Me.txtGenerator.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtGenerator.ForeColor = System.Drawing.Color.Black
        Me.txtGenerator.Location = New System.Drawing.Point(136, 405)
        Me.txtGenerator.Name = "txtGenerator"
        Me.txtGenerator.Size = New System.Drawing.Size(311, 21)
        Me.txtGenerator.TabIndex = 8
        '
        'Label2
        '
        Me.Label2.AutoEllipsis = True
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label2.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.Black
        Me.Label2.Location = New System.Drawing.Point(136, 386)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(120, 15)
        Me.Label2.TabIndex = 180
        Me.Label2.Text = "Key Code Generator"
        Me.Label2.UseMnemonic = False
        '
        'btnTemplate
        '
        Me.btnTemplate.BackColor = System.Drawing.Color.Transparent
        Me.btnTemplate.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnTemplate.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnTemplate.ForeColor = System.Drawing.Color.Black
        Me.btnTemplate.Location = New System.Drawing.Point(453, 101)
        Me.btnTemplate.Name = "btnTemplate"
        Me.btnTemplate.Size = New System.Drawing.Size(73, 42)
        Me.btnTemplate.TabIndex = 9
        Me.btnTemplate.Text = "Selected Message"
        Me.btnTemplate.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'txtProductName
        '
        Me.txtProductName.BackColor = System.Drawing.Color.White
        Me.txtProductName.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtProductName.ForeColor = System.Drawing.Color.Black
        Me.txtProductName.Location = New System.Drawing.Point(136, 360)
        Me.txtProductName.Name = "txtProductName"
        Me.txtProductName.Size = New System.Drawing.Size(240, 21)
        Me.txtProductName.TabIndex = 6
        '
        'Label1
        '
        Me.Label1.AutoEllipsis = True
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label1.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.Black
        Me.Label1.Location = New System.Drawing.Point(136, 341)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(88, 15)
        Me.Label1.TabIndex = 179
        Me.Label1.Text = "Product Name"
        Me.Label1.UseMnemonic = False
        '
        'txtEmailTemplate
        '
        Me.txtEmailTemplate.BackColor = System.Drawing.Color.White
        Me.txtEmailTemplate.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtEmailTemplate.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtEmailTemplate.ForeColor = System.Drawing.Color.Red
        Me.txtEmailTemplate.Location = New System.Drawing.Point(136, 95)
        Me.txtEmailTemplate.Multiline = True
        Me.txtEmailTemplate.Name = "txtEmailTemplate"
        Me.txtEmailTemplate.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtEmailTemplate.Size = New System.Drawing.Size(313, 60)
        Me.txtEmailTemplate.TabIndex = 0
        '
        'lblEmailTemplate
        '
        Me.lblEmailTemplate.AutoEllipsis = True
        Me.lblEmailTemplate.AutoSize = True
        Me.lblEmailTemplate.BackColor = System.Drawing.Color.Transparent
        Me.lblEmailTemplate.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblEmailTemplate.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblEmailTemplate.ForeColor = System.Drawing.Color.Black
        Me.lblEmailTemplate.Location = New System.Drawing.Point(136, 76)
        Me.lblEmailTemplate.Name = "lblEmailTemplate"
        Me.lblEmailTemplate.Size = New System.Drawing.Size(93, 15)
        Me.lblEmailTemplate.TabIndex = 176
        Me.lblEmailTemplate.Text = "Email Template"
        Me.lblEmailTemplate.UseMnemonic = False
        '
        'txtLicenseSent
        '
        Me.txtLicenseSent.BackColor = System.Drawing.Color.White
        Me.txtLicenseSent.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtLicenseSent.ForeColor = System.Drawing.Color.Black
        Me.txtLicenseSent.Location = New System.Drawing.Point(136, 270)
        Me.txtLicenseSent.Name = "txtLicenseSent"
        Me.txtLicenseSent.Size = New System.Drawing.Size(311, 21)
        Me.txtLicenseSent.TabIndex = 3
        '
        'Label6
        '
        Me.Label6.AutoEllipsis = True
        Me.Label6.AutoSize = True
        Me.Label6.BackColor = System.Drawing.Color.Transparent
        Me.Label6.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label6.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.Color.Black
        Me.Label6.Location = New System.Drawing.Point(136, 251)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(150, 15)
        Me.Label6.TabIndex = 189
        Me.Label6.Text = "License Keys Sent Folder"
        Me.Label6.UseMnemonic = False
        '
        'btnLicFolder
        '
        Me.btnLicFolder.BackColor = System.Drawing.Color.Transparent
        Me.btnLicFolder.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnLicFolder.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnLicFolder.ForeColor = System.Drawing.Color.Black
        Me.btnLicFolder.Location = New System.Drawing.Point(449, 258)
        Me.btnLicFolder.Name = "btnLicFolder"
        Me.btnLicFolder.Size = New System.Drawing.Size(73, 42)
        Me.btnLicFolder.TabIndex = 12
        Me.btnLicFolder.Text = "Key Sent Folder"
        Me.btnLicFolder.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'txtSender
        '
        Me.txtSender.BackColor = System.Drawing.Color.White
        Me.txtSender.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtSender.ForeColor = System.Drawing.Color.Black
        Me.txtSender.Location = New System.Drawing.Point(136, 315)
        Me.txtSender.Name = "txtSender"
        Me.txtSender.Size = New System.Drawing.Size(240, 21)
        Me.txtSender.TabIndex = 4
        '
        'Label7
        '
        Me.Label7.AutoEllipsis = True
        Me.Label7.AutoSize = True
        Me.Label7.BackColor = System.Drawing.Color.Transparent
        Me.Label7.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label7.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.ForeColor = System.Drawing.Color.Black
        Me.Label7.Location = New System.Drawing.Point(136, 296)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(180, 15)
        Me.Label7.TabIndex = 191
        Me.Label7.Text = "Enter Merchant Name (PayPal)"
        Me.Label7.UseMnemonic = False
        '
        'Label8
        '
        Me.Label8.AutoEllipsis = True
        Me.Label8.AutoSize = True
        Me.Label8.BackColor = System.Drawing.Color.Transparent
        Me.Label8.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label8.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.ForeColor = System.Drawing.Color.Black
        Me.Label8.Location = New System.Drawing.Point(184, 453)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(291, 14)
        Me.Label8.TabIndex = 192
        Me.Label8.Text = "NOTE:  All Settings are REQUIRED for processing orders"
        Me.Label8.UseMnemonic = False
        '
        'Label9
        '
        Me.Label9.AutoEllipsis = True
        Me.Label9.AutoSize = True
        Me.Label9.BackColor = System.Drawing.Color.Transparent
        Me.Label9.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label9.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.ForeColor = System.Drawing.Color.Red
        Me.Label9.Location = New System.Drawing.Point(232, 77)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(136, 14)
        Me.Label9.TabIndex = 193
        Me.Label9.Text = "Double-Click Key to Open"
        Me.Label9.UseMnemonic = False
        '
        'lblCaption
        '
        Me.lblCaption.AutoSize = True
        Me.lblCaption.BackColor = System.Drawing.Color.Transparent
        Me.lblCaption.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblCaption.Font = New System.Drawing.Font("Arial", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCaption.ForeColor = System.Drawing.Color.Black
        Me.lblCaption.Location = New System.Drawing.Point(275, 35)
        Me.lblCaption.Name = "lblCaption"
        Me.lblCaption.Size = New System.Drawing.Size(145, 24)
        Me.lblCaption.TabIndex = 194
        Me.lblCaption.Text = "Sales Settings"
        Me.lblCaption.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblCaption.UseMnemonic = False
        '
        'chkSendKeys
        '
        Me.chkSendKeys.BackColor = System.Drawing.Color.Transparent
        Me.chkSendKeys.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkSendKeys.ForeColor = System.Drawing.Color.Black
        Me.chkSendKeys.Location = New System.Drawing.Point(382, 307)
        Me.chkSendKeys.Name = "chkSendKeys"
        Me.chkSendKeys.Size = New System.Drawing.Size(151, 32)
        Me.chkSendKeys.TabIndex = 5
        Me.chkSendKeys.Text = "Auto-Send Keys When Timer Is Running"
        Me.chkSendKeys.UseVisualStyleBackColor = False
        '
        'btnUpdate
        '
        Me.btnUpdate.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.btnUpdate.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btnUpdate.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnUpdate.Location = New System.Drawing.Point(497, 332)
        Me.btnUpdate.Name = "btnUpdate"
        Me.btnUpdate.Size = New System.Drawing.Size(24, 24)
        Me.btnUpdate.TabIndex = 195
        Me.btnUpdate.Text = "!"
        Me.btnUpdate.UseVisualStyleBackColor = False
        '
        'dlgSalesSettings
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.AutoScroll = True
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(190, Byte), Integer), CType(CType(190, Byte), Integer), CType(CType(190, Byte), Integer))
        Me.BackgroundImage = CType(resources.GetObject("$this.BackgroundImage"), System.Drawing.Image)
        Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.ClientSize = New System.Drawing.Size(681, 516)
        Me.Controls.Add(Me.btnUpdate)
        Me.Controls.Add(Me.chkSendKeys)
        Me.Controls.Add(Me.lblCaption)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.txtSender)
        Me.Controls.Add(Me.btnLicFolder)
        Me.Controls.Add(Me.txtLicenseSent)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.btnProcessed)
        Me.Controls.Add(Me.btnIncoming)
        Me.Controls.Add(Me.txtProcessed)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.txtIncoming)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.btnKeyCode)
        Me.Controls.Add(Me.txtProductVersion)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.txtGenerator)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.btnTemplate)
        Me.Controls.Add(Me.txtProductName)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.txtEmailTemplate)
        Me.Controls.Add(Me.lblEmailTemplate)
        Me.Controls.Add(Me.picHelp)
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
        Me.Name = "dlgSalesSettings"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Sales Settings"
        Me.TransparencyKey = System.Drawing.Color.FromArgb(CType(CType(190, Byte), Integer), CType(CType(190, Byte), Integer), CType(CType(190, Byte), Integer))
        CType(Me.picHelp, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents btnClose As System.Windows.Forms.Label
    Friend WithEvents btnMove As System.Windows.Forms.Label
    Friend WithEvents picHelp As System.Windows.Forms.PictureBox
    Friend WithEvents btnCancel As System.Windows.Forms.Label
    Friend WithEvents btnProcessed As System.Windows.Forms.Label
    Friend WithEvents btnIncoming As System.Windows.Forms.Label
    Friend WithEvents txtProcessed As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents txtIncoming As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents btnKeyCode As System.Windows.Forms.Label
    Friend WithEvents txtProductVersion As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtGenerator As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents btnTemplate As System.Windows.Forms.Label
    Friend WithEvents txtProductName As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtEmailTemplate As System.Windows.Forms.TextBox
    Friend WithEvents lblEmailTemplate As System.Windows.Forms.Label
    Friend WithEvents txtLicenseSent As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents btnLicFolder As System.Windows.Forms.Label
    Friend WithEvents txtSender As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents lblCaption As System.Windows.Forms.Label
    Friend WithEvents chkSendKeys As System.Windows.Forms.CheckBox
    Friend WithEvents btnUpdate As System.Windows.Forms.Button
End Class
