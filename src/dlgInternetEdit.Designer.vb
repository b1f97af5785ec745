<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class dlgInternetEdit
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(dlgInternetEdit))
        Me.btnCancel = New System.Windows.Forms.Label()
        Me.btnClose = New System.Windows.Forms.Label()
        Me.KeyID = New System.Windows.Forms.TextBox()
        Me.pnlFlds = New System.Windows.Forms.TableLayoutPanel()
        Me.Link_Login_Name = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Link_Name = New System.Windows.Forms.TextBox()
        Me.Link_Description = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Link_Login_Password = New System.Windows.Forms.TextBox()
        Me.Link_URL = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.TableLayoutPanel2 = New System.Windows.Forms.TableLayoutPanel()
        Me.IsActive = New System.Windows.Forms.CheckBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.btnMove = New System.Windows.Forms.Label()
        Me.btnPwd = New System.Windows.Forms.Label()
        Me.picHelp = New System.Windows.Forms.PictureBox()
        Me.lblCaption = New System.Windows.Forms.Label()
        Me.pnlFlds.SuspendLayout()
        Me.TableLayoutPanel2.SuspendLayout()
        CType(Me.picHelp, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'btnCancel
        '
        Me.btnCancel.BackColor = System.Drawing.Color.Transparent
        Me.btnCancel.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnCancel.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCancel.ForeColor = System.Drawing.Color.Black
        Me.btnCancel.Location = New System.Drawing.Point(33, 176)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(69, 38)
        Me.btnCancel.TabIndex = 2
        Me.btnCancel.Text = "Cancel"
        Me.btnCancel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'btnClose
        '
        Me.btnClose.BackColor = System.Drawing.Color.Transparent
        Me.btnClose.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnClose.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnClose.ForeColor = System.Drawing.Color.Black
        Me.btnClose.Location = New System.Drawing.Point(33, 134)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(69, 38)
        Me.btnClose.TabIndex = 1
        Me.btnClose.Text = "Continue"
        Me.btnClose.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'KeyID
        '
        Me.KeyID.BackColor = System.Drawing.Color.WhiteSmoke
        Me.KeyID.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.KeyID.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.KeyID.ForeColor = System.Drawing.Color.White
        Me.KeyID.Location = New System.Drawing.Point(455, 113)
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
        Me.pnlFlds.Controls.Add(Me.Link_Login_Name, 0, 7)
        Me.pnlFlds.Controls.Add(Me.Label5, 0, 8)
        Me.pnlFlds.Controls.Add(Me.Link_Name, 0, 3)
        Me.pnlFlds.Controls.Add(Me.Link_Description, 0, 5)
        Me.pnlFlds.Controls.Add(Me.Label3, 0, 4)
        Me.pnlFlds.Controls.Add(Me.Label4, 0, 6)
        Me.pnlFlds.Controls.Add(Me.Link_Login_Password, 0, 9)
        Me.pnlFlds.Controls.Add(Me.Link_URL, 0, 1)
        Me.pnlFlds.Controls.Add(Me.Label1, 0, 2)
        Me.pnlFlds.Controls.Add(Me.TableLayoutPanel2, 0, 0)
        Me.pnlFlds.Location = New System.Drawing.Point(134, 75)
        Me.pnlFlds.Name = "pnlFlds"
        Me.pnlFlds.RowCount = 10
        Me.pnlFlds.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.pnlFlds.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.pnlFlds.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 25.0!))
        Me.pnlFlds.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.pnlFlds.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 25.0!))
        Me.pnlFlds.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.pnlFlds.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 25.0!))
        Me.pnlFlds.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.pnlFlds.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 25.0!))
        Me.pnlFlds.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.pnlFlds.Size = New System.Drawing.Size(290, 319)
        Me.pnlFlds.TabIndex = 0
        '
        'Link_Login_Name
        '
        Me.Link_Login_Name.BackColor = System.Drawing.Color.White
        Me.Link_Login_Name.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Link_Login_Name.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Link_Login_Name.ForeColor = System.Drawing.Color.Black
        Me.Link_Login_Name.Location = New System.Drawing.Point(3, 243)
        Me.Link_Login_Name.Name = "Link_Login_Name"
        Me.Link_Login_Name.Size = New System.Drawing.Size(284, 21)
        Me.Link_Login_Name.TabIndex = 3
        '
        'Label5
        '
        Me.Label5.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Label5.AutoSize = True
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        Me.Label5.Cursor = System.Windows.Forms.Cursors.Arrow
        Me.Label5.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.Color.Black
        Me.Label5.Location = New System.Drawing.Point(3, 272)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(63, 15)
        Me.Label5.TabIndex = 12
        Me.Label5.Text = "Password"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Link_Name
        '
        Me.Link_Name.BackColor = System.Drawing.Color.White
        Me.Link_Name.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Link_Name.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Link_Name.ForeColor = System.Drawing.Color.Black
        Me.Link_Name.Location = New System.Drawing.Point(3, 100)
        Me.Link_Name.Name = "Link_Name"
        Me.Link_Name.Size = New System.Drawing.Size(284, 21)
        Me.Link_Name.TabIndex = 1
        '
        'Link_Description
        '
        Me.Link_Description.BackColor = System.Drawing.Color.White
        Me.Link_Description.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Link_Description.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Link_Description.ForeColor = System.Drawing.Color.Black
        Me.Link_Description.Location = New System.Drawing.Point(3, 152)
        Me.Link_Description.Multiline = True
        Me.Link_Description.Name = "Link_Description"
        Me.Link_Description.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.Link_Description.Size = New System.Drawing.Size(284, 60)
        Me.Link_Description.TabIndex = 2
        '
        'Label3
        '
        Me.Label3.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Cursor = System.Windows.Forms.Cursors.Arrow
        Me.Label3.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.Black
        Me.Label3.Location = New System.Drawing.Point(3, 129)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(70, 15)
        Me.Label3.TabIndex = 10
        Me.Label3.Text = "Description"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label4
        '
        Me.Label4.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Label4.AutoSize = True
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.Cursor = System.Windows.Forms.Cursors.Arrow
        Me.Label4.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.Black
        Me.Label4.Location = New System.Drawing.Point(3, 220)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(124, 15)
        Me.Label4.TabIndex = 11
        Me.Label4.Text = "Login Name or Email"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Link_Login_Password
        '
        Me.Link_Login_Password.BackColor = System.Drawing.Color.White
        Me.Link_Login_Password.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Link_Login_Password.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Link_Login_Password.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Link_Login_Password.Location = New System.Drawing.Point(3, 295)
        Me.Link_Login_Password.Name = "Link_Login_Password"
        Me.Link_Login_Password.Size = New System.Drawing.Size(284, 21)
        Me.Link_Login_Password.TabIndex = 4
        '
        'Link_URL
        '
        Me.Link_URL.BackColor = System.Drawing.Color.White
        Me.Link_URL.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Link_URL.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Link_URL.ForeColor = System.Drawing.Color.MediumBlue
        Me.Link_URL.Location = New System.Drawing.Point(3, 32)
        Me.Link_URL.Multiline = True
        Me.Link_URL.Name = "Link_URL"
        Me.Link_URL.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.Link_URL.Size = New System.Drawing.Size(284, 37)
        Me.Link_URL.TabIndex = 0
        '
        'Label1
        '
        Me.Label1.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Cursor = System.Windows.Forms.Cursors.Arrow
        Me.Label1.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.Black
        Me.Label1.Location = New System.Drawing.Point(3, 77)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(40, 15)
        Me.Label1.TabIndex = 8
        Me.Label1.Text = "Name"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'TableLayoutPanel2
        '
        Me.TableLayoutPanel2.ColumnCount = 2
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel2.Controls.Add(Me.IsActive, 1, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.Label2, 0, 0)
        Me.TableLayoutPanel2.Location = New System.Drawing.Point(3, 3)
        Me.TableLayoutPanel2.Name = "TableLayoutPanel2"
        Me.TableLayoutPanel2.RowCount = 1
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel2.Size = New System.Drawing.Size(284, 23)
        Me.TableLayoutPanel2.TabIndex = 0
        '
        'IsActive
        '
        Me.IsActive.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.IsActive.AutoSize = True
        Me.IsActive.BackColor = System.Drawing.Color.Transparent
        Me.IsActive.Location = New System.Drawing.Point(169, 3)
        Me.IsActive.Name = "IsActive"
        Me.IsActive.Size = New System.Drawing.Size(112, 19)
        Me.IsActive.TabIndex = 0
        Me.IsActive.Text = "Record Is Active"
        Me.IsActive.UseVisualStyleBackColor = False
        '
        'Label2
        '
        Me.Label2.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Cursor = System.Windows.Forms.Cursors.Arrow
        Me.Label2.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.Black
        Me.Label2.Location = New System.Drawing.Point(3, 5)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(65, 15)
        Me.Label2.TabIndex = 9
        Me.Label2.Text = "URL (Link)"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'btnMove
        '
        Me.btnMove.BackColor = System.Drawing.Color.Transparent
        Me.btnMove.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnMove.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnMove.ForeColor = System.Drawing.Color.Black
        Me.btnMove.Location = New System.Drawing.Point(33, 223)
        Me.btnMove.Name = "btnMove"
        Me.btnMove.Size = New System.Drawing.Size(69, 38)
        Me.btnMove.TabIndex = 3
        Me.btnMove.Text = "Move"
        Me.btnMove.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'btnPwd
        '
        Me.btnPwd.BackColor = System.Drawing.Color.Transparent
        Me.btnPwd.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnPwd.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnPwd.ForeColor = System.Drawing.Color.White
        Me.btnPwd.Location = New System.Drawing.Point(452, 176)
        Me.btnPwd.Name = "btnPwd"
        Me.btnPwd.Size = New System.Drawing.Size(69, 38)
        Me.btnPwd.TabIndex = 0
        Me.btnPwd.Text = "Password"
        Me.btnPwd.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'picHelp
        '
        Me.picHelp.BackColor = System.Drawing.Color.Transparent
        Me.picHelp.BackgroundImage = CType(resources.GetObject("picHelp.BackgroundImage"), System.Drawing.Image)
        Me.picHelp.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.picHelp.Cursor = System.Windows.Forms.Cursors.Hand
        Me.picHelp.Location = New System.Drawing.Point(184, 32)
        Me.picHelp.Name = "picHelp"
        Me.picHelp.Size = New System.Drawing.Size(32, 32)
        Me.picHelp.TabIndex = 163
        Me.picHelp.TabStop = False
        '
        'lblCaption
        '
        Me.lblCaption.AutoSize = True
        Me.lblCaption.BackColor = System.Drawing.Color.Transparent
        Me.lblCaption.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblCaption.Font = New System.Drawing.Font("Arial", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCaption.ForeColor = System.Drawing.Color.Black
        Me.lblCaption.Location = New System.Drawing.Point(222, 36)
        Me.lblCaption.Name = "lblCaption"
        Me.lblCaption.Size = New System.Drawing.Size(131, 24)
        Me.lblCaption.TabIndex = 179
        Me.lblCaption.Text = "Add/Edit Link"
        Me.lblCaption.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblCaption.UseMnemonic = False
        '
        'dlgPasswordsEdit
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.AutoScroll = True
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(190, Byte), Integer), CType(CType(190, Byte), Integer), CType(CType(190, Byte), Integer))
        Me.BackgroundImage = CType(resources.GetObject("$this.BackgroundImage"), System.Drawing.Image)
        Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.ClientSize = New System.Drawing.Size(573, 460)
        Me.Controls.Add(Me.lblCaption)
        Me.Controls.Add(Me.picHelp)
        Me.Controls.Add(Me.KeyID)
        Me.Controls.Add(Me.btnPwd)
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
        Me.Name = "dlgPasswordsEdit"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Edit Link"
        Me.TransparencyKey = System.Drawing.Color.FromArgb(CType(CType(190, Byte), Integer), CType(CType(190, Byte), Integer), CType(CType(190, Byte), Integer))
        Me.pnlFlds.ResumeLayout(False)
        Me.pnlFlds.PerformLayout()
        Me.TableLayoutPanel2.ResumeLayout(False)
        Me.TableLayoutPanel2.PerformLayout()
        CType(Me.picHelp, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents btnClose As Label
    Friend WithEvents btnCancel As Label
    Friend WithEvents btnMove As Label
    Friend WithEvents pnlFlds As TableLayoutPanel
    Friend WithEvents Link_Name As TextBox
    Friend WithEvents Link_Description As TextBox
    Friend WithEvents Label1 As Label
    Friend WithEvents Label2 As Label
    Friend WithEvents Label3 As Label
    Friend WithEvents Label4 As Label
    Friend WithEvents Link_Login_Password As TextBox
    Friend WithEvents Link_URL As TextBox
    Friend WithEvents btnPwd As Label
    Friend WithEvents KeyID As TextBox
    Friend WithEvents Link_Login_Name As TextBox
    Friend WithEvents Label5 As Label
    Friend WithEvents picHelp As PictureBox
    Friend WithEvents TableLayoutPanel2 As TableLayoutPanel
    Friend WithEvents IsActive As CheckBox
    Friend WithEvents lblCaption As Label
End Class
