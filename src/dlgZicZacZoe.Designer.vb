Imports System.ComponentModel

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class dlgZicZacZoe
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(dlgZicZacZoe))
        Me.btnClose = New System.Windows.Forms.Label()
        Me.pnlBtns = New System.Windows.Forms.TableLayoutPanel()
        Me.btnTTT8 = New System.Windows.Forms.Button()
        Me.btnTTT6 = New System.Windows.Forms.Button()
        Me.btnTTT1 = New System.Windows.Forms.Button()
        Me.btnTTT2 = New System.Windows.Forms.Button()
        Me.btnTTT4 = New System.Windows.Forms.Button()
        Me.btnTTT5 = New System.Windows.Forms.Button()
        Me.btnTTT3 = New System.Windows.Forms.Button()
        Me.btnTTT7 = New System.Windows.Forms.Button()
        Me.btnTTT0 = New System.Windows.Forms.Button()
        Me.TableLayoutPanel3 = New System.Windows.Forms.TableLayoutPanel()
        Me.lbl1 = New System.Windows.Forms.Label()
        Me.lbl2 = New System.Windows.Forms.Label()
        Me.lbl4 = New System.Windows.Forms.Label()
        Me.txtDraws = New System.Windows.Forms.TextBox()
        Me.lbl3 = New System.Windows.Forms.Label()
        Me.txtGames = New System.Windows.Forms.TextBox()
        Me.txtScore2 = New System.Windows.Forms.TextBox()
        Me.txtScore1 = New System.Windows.Forms.TextBox()
        Me.lblTurn = New System.Windows.Forms.Label()
        Me.btnMove = New System.Windows.Forms.Label()
        Me.lblRun = New System.Windows.Forms.Label()
        Me.picHelp = New System.Windows.Forms.PictureBox()
        Me.chkSystem = New System.Windows.Forms.CheckBox()
        Me.picNew = New System.Windows.Forms.PictureBox()
        Me.lblCaption = New System.Windows.Forms.Label()
        Me.pnlBtns.SuspendLayout()
        Me.TableLayoutPanel3.SuspendLayout()
        CType(Me.picHelp, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picNew, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'btnClose
        '
        Me.btnClose.BackColor = System.Drawing.Color.Transparent
        Me.btnClose.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnClose.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnClose.ForeColor = System.Drawing.Color.Black
        Me.btnClose.Location = New System.Drawing.Point(33, 144)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(69, 38)
        Me.btnClose.TabIndex = 2
        Me.btnClose.Text = "Close"
        Me.btnClose.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'pnlBtns
        '
        Me.pnlBtns.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pnlBtns.AutoSize = True
        Me.pnlBtns.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.pnlBtns.BackColor = System.Drawing.Color.Transparent
        Me.pnlBtns.ColumnCount = 3
        Me.pnlBtns.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.pnlBtns.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.pnlBtns.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.pnlBtns.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.pnlBtns.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.pnlBtns.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.pnlBtns.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.pnlBtns.Controls.Add(Me.btnTTT8, 2, 2)
        Me.pnlBtns.Controls.Add(Me.btnTTT6, 0, 2)
        Me.pnlBtns.Controls.Add(Me.btnTTT1, 1, 0)
        Me.pnlBtns.Controls.Add(Me.btnTTT2, 2, 0)
        Me.pnlBtns.Controls.Add(Me.btnTTT4, 1, 1)
        Me.pnlBtns.Controls.Add(Me.btnTTT5, 2, 1)
        Me.pnlBtns.Controls.Add(Me.btnTTT3, 0, 1)
        Me.pnlBtns.Controls.Add(Me.btnTTT7, 1, 2)
        Me.pnlBtns.Controls.Add(Me.btnTTT0, 0, 0)
        Me.pnlBtns.Location = New System.Drawing.Point(138, 91)
        Me.pnlBtns.Name = "pnlBtns"
        Me.pnlBtns.RowCount = 3
        Me.pnlBtns.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.pnlBtns.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.pnlBtns.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.pnlBtns.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.pnlBtns.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.pnlBtns.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.pnlBtns.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.pnlBtns.Size = New System.Drawing.Size(168, 183)
        Me.pnlBtns.TabIndex = 0
        '
        'btnTTT8
        '
        Me.btnTTT8.BackColor = System.Drawing.Color.WhiteSmoke
        Me.btnTTT8.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnTTT8.Font = New System.Drawing.Font("Arial", 24.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnTTT8.Location = New System.Drawing.Point(115, 125)
        Me.btnTTT8.Name = "btnTTT8"
        Me.btnTTT8.Size = New System.Drawing.Size(50, 55)
        Me.btnTTT8.TabIndex = 8
        Me.btnTTT8.UseVisualStyleBackColor = False
        '
        'btnTTT6
        '
        Me.btnTTT6.BackColor = System.Drawing.Color.WhiteSmoke
        Me.btnTTT6.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnTTT6.Font = New System.Drawing.Font("Arial", 24.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnTTT6.Location = New System.Drawing.Point(3, 125)
        Me.btnTTT6.Name = "btnTTT6"
        Me.btnTTT6.Size = New System.Drawing.Size(50, 55)
        Me.btnTTT6.TabIndex = 6
        Me.btnTTT6.UseVisualStyleBackColor = False
        '
        'btnTTT1
        '
        Me.btnTTT1.BackColor = System.Drawing.Color.WhiteSmoke
        Me.btnTTT1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnTTT1.Font = New System.Drawing.Font("Arial", 24.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnTTT1.Location = New System.Drawing.Point(59, 3)
        Me.btnTTT1.Name = "btnTTT1"
        Me.btnTTT1.Size = New System.Drawing.Size(50, 55)
        Me.btnTTT1.TabIndex = 1
        Me.btnTTT1.UseVisualStyleBackColor = False
        '
        'btnTTT2
        '
        Me.btnTTT2.BackColor = System.Drawing.Color.WhiteSmoke
        Me.btnTTT2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnTTT2.Font = New System.Drawing.Font("Arial", 24.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnTTT2.Location = New System.Drawing.Point(115, 3)
        Me.btnTTT2.Name = "btnTTT2"
        Me.btnTTT2.Size = New System.Drawing.Size(50, 55)
        Me.btnTTT2.TabIndex = 2
        Me.btnTTT2.UseVisualStyleBackColor = False
        '
        'btnTTT4
        '
        Me.btnTTT4.BackColor = System.Drawing.Color.WhiteSmoke
        Me.btnTTT4.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnTTT4.Font = New System.Drawing.Font("Arial", 24.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnTTT4.Location = New System.Drawing.Point(59, 64)
        Me.btnTTT4.Name = "btnTTT4"
        Me.btnTTT4.Size = New System.Drawing.Size(50, 55)
        Me.btnTTT4.TabIndex = 4
        Me.btnTTT4.UseVisualStyleBackColor = False
        '
        'btnTTT5
        '
        Me.btnTTT5.BackColor = System.Drawing.Color.WhiteSmoke
        Me.btnTTT5.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnTTT5.Font = New System.Drawing.Font("Arial", 24.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnTTT5.Location = New System.Drawing.Point(115, 64)
        Me.btnTTT5.Name = "btnTTT5"
        Me.btnTTT5.Size = New System.Drawing.Size(50, 55)
        Me.btnTTT5.TabIndex = 5
        Me.btnTTT5.UseVisualStyleBackColor = False
        '
        'btnTTT3
        '
        Me.btnTTT3.BackColor = System.Drawing.Color.WhiteSmoke
        Me.btnTTT3.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnTTT3.Font = New System.Drawing.Font("Arial", 24.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnTTT3.Location = New System.Drawing.Point(3, 64)
        Me.btnTTT3.Name = "btnTTT3"
        Me.btnTTT3.Size = New System.Drawing.Size(50, 55)
        Me.btnTTT3.TabIndex = 3
        Me.btnTTT3.UseVisualStyleBackColor = False
        '
        'btnTTT7
        '
        Me.btnTTT7.BackColor = System.Drawing.Color.WhiteSmoke
        Me.btnTTT7.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnTTT7.Font = New System.Drawing.Font("Arial", 24.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnTTT7.Location = New System.Drawing.Point(59, 125)
        Me.btnTTT7.Name = "btnTTT7"
        Me.btnTTT7.Size = New System.Drawing.Size(50, 55)
        Me.btnTTT7.TabIndex = 7
        Me.btnTTT7.UseVisualStyleBackColor = False
        '
        'btnTTT0
        '
        Me.btnTTT0.BackColor = System.Drawing.Color.WhiteSmoke
        Me.btnTTT0.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnTTT0.Font = New System.Drawing.Font("Arial", 24.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnTTT0.Location = New System.Drawing.Point(3, 3)
        Me.btnTTT0.Name = "btnTTT0"
        Me.btnTTT0.Size = New System.Drawing.Size(50, 55)
        Me.btnTTT0.TabIndex = 0
        Me.btnTTT0.UseVisualStyleBackColor = False
        '
        'TableLayoutPanel3
        '
        Me.TableLayoutPanel3.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.TableLayoutPanel3.AutoSize = True
        Me.TableLayoutPanel3.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.TableLayoutPanel3.BackColor = System.Drawing.Color.Transparent
        Me.TableLayoutPanel3.ColumnCount = 2
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel3.Controls.Add(Me.lbl1, 0, 0)
        Me.TableLayoutPanel3.Controls.Add(Me.lbl2, 0, 1)
        Me.TableLayoutPanel3.Controls.Add(Me.lbl4, 0, 3)
        Me.TableLayoutPanel3.Controls.Add(Me.txtDraws, 1, 3)
        Me.TableLayoutPanel3.Controls.Add(Me.lbl3, 0, 2)
        Me.TableLayoutPanel3.Controls.Add(Me.txtGames, 1, 2)
        Me.TableLayoutPanel3.Controls.Add(Me.txtScore2, 1, 1)
        Me.TableLayoutPanel3.Controls.Add(Me.txtScore1, 1, 0)
        Me.TableLayoutPanel3.Location = New System.Drawing.Point(318, 149)
        Me.TableLayoutPanel3.Name = "TableLayoutPanel3"
        Me.TableLayoutPanel3.RowCount = 4
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel3.Size = New System.Drawing.Size(131, 108)
        Me.TableLayoutPanel3.TabIndex = 1
        '
        'lbl1
        '
        Me.lbl1.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lbl1.AutoSize = True
        Me.lbl1.BackColor = System.Drawing.Color.Transparent
        Me.lbl1.Location = New System.Drawing.Point(3, 6)
        Me.lbl1.Name = "lbl1"
        Me.lbl1.Size = New System.Drawing.Size(53, 15)
        Me.lbl1.TabIndex = 26
        Me.lbl1.Text = "Player O"
        '
        'lbl2
        '
        Me.lbl2.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lbl2.AutoSize = True
        Me.lbl2.BackColor = System.Drawing.Color.Transparent
        Me.lbl2.Location = New System.Drawing.Point(3, 33)
        Me.lbl2.Name = "lbl2"
        Me.lbl2.Size = New System.Drawing.Size(53, 15)
        Me.lbl2.TabIndex = 29
        Me.lbl2.Text = "Player X"
        '
        'lbl4
        '
        Me.lbl4.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lbl4.AutoSize = True
        Me.lbl4.BackColor = System.Drawing.Color.Transparent
        Me.lbl4.Location = New System.Drawing.Point(3, 87)
        Me.lbl4.Name = "lbl4"
        Me.lbl4.Size = New System.Drawing.Size(53, 15)
        Me.lbl4.TabIndex = 33
        Me.lbl4.Text = "Draws"
        '
        'txtDraws
        '
        Me.txtDraws.BackColor = System.Drawing.Color.WhiteSmoke
        Me.txtDraws.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtDraws.ForeColor = System.Drawing.Color.Black
        Me.txtDraws.Location = New System.Drawing.Point(62, 84)
        Me.txtDraws.Name = "txtDraws"
        Me.txtDraws.Size = New System.Drawing.Size(66, 21)
        Me.txtDraws.TabIndex = 3
        Me.txtDraws.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lbl3
        '
        Me.lbl3.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lbl3.AutoSize = True
        Me.lbl3.BackColor = System.Drawing.Color.Transparent
        Me.lbl3.Location = New System.Drawing.Point(3, 60)
        Me.lbl3.Name = "lbl3"
        Me.lbl3.Size = New System.Drawing.Size(53, 15)
        Me.lbl3.TabIndex = 32
        Me.lbl3.Text = "Games"
        '
        'txtGames
        '
        Me.txtGames.BackColor = System.Drawing.Color.WhiteSmoke
        Me.txtGames.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtGames.ForeColor = System.Drawing.Color.Black
        Me.txtGames.Location = New System.Drawing.Point(62, 57)
        Me.txtGames.Name = "txtGames"
        Me.txtGames.Size = New System.Drawing.Size(66, 21)
        Me.txtGames.TabIndex = 2
        Me.txtGames.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtScore2
        '
        Me.txtScore2.BackColor = System.Drawing.Color.WhiteSmoke
        Me.txtScore2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtScore2.ForeColor = System.Drawing.Color.Black
        Me.txtScore2.Location = New System.Drawing.Point(62, 30)
        Me.txtScore2.Name = "txtScore2"
        Me.txtScore2.Size = New System.Drawing.Size(66, 21)
        Me.txtScore2.TabIndex = 1
        Me.txtScore2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtScore1
        '
        Me.txtScore1.BackColor = System.Drawing.Color.WhiteSmoke
        Me.txtScore1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtScore1.ForeColor = System.Drawing.Color.Black
        Me.txtScore1.Location = New System.Drawing.Point(62, 3)
        Me.txtScore1.Name = "txtScore1"
        Me.txtScore1.Size = New System.Drawing.Size(66, 21)
        Me.txtScore1.TabIndex = 0
        Me.txtScore1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblTurn
        '
        Me.lblTurn.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.lblTurn.AutoSize = True
        Me.lblTurn.BackColor = System.Drawing.Color.Transparent
        Me.lblTurn.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTurn.Location = New System.Drawing.Point(138, 318)
        Me.lblTurn.Name = "lblTurn"
        Me.lblTurn.Size = New System.Drawing.Size(290, 15)
        Me.lblTurn.TabIndex = 27
        Me.lblTurn.Text = "Player O - Your Turn Now... Player X - You're up next!"
        Me.lblTurn.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'btnMove
        '
        Me.btnMove.BackColor = System.Drawing.Color.Transparent
        Me.btnMove.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnMove.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnMove.ForeColor = System.Drawing.Color.Black
        Me.btnMove.Location = New System.Drawing.Point(33, 197)
        Me.btnMove.Name = "btnMove"
        Me.btnMove.Size = New System.Drawing.Size(69, 38)
        Me.btnMove.TabIndex = 3
        Me.btnMove.Text = "Move"
        Me.btnMove.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblRun
        '
        Me.lblRun.BackColor = System.Drawing.Color.Transparent
        Me.lblRun.Font = New System.Drawing.Font("Arial", 9.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblRun.ForeColor = System.Drawing.Color.Black
        Me.lblRun.Location = New System.Drawing.Point(321, 94)
        Me.lblRun.Name = "lblRun"
        Me.lblRun.Size = New System.Drawing.Size(125, 52)
        Me.lblRun.TabIndex = 47
        Me.lblRun.Text = "Game Results"
        Me.lblRun.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'picHelp
        '
        Me.picHelp.BackColor = System.Drawing.Color.Transparent
        Me.picHelp.BackgroundImage = CType(resources.GetObject("picHelp.BackgroundImage"), System.Drawing.Image)
        Me.picHelp.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.picHelp.Cursor = System.Windows.Forms.Cursors.Hand
        Me.picHelp.Location = New System.Drawing.Point(202, 29)
        Me.picHelp.Name = "picHelp"
        Me.picHelp.Size = New System.Drawing.Size(32, 32)
        Me.picHelp.TabIndex = 161
        Me.picHelp.TabStop = False
        '
        'chkSystem
        '
        Me.chkSystem.AutoSize = True
        Me.chkSystem.BackColor = System.Drawing.Color.White
        Me.chkSystem.Font = New System.Drawing.Font("Arial", 9.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkSystem.Location = New System.Drawing.Point(137, 285)
        Me.chkSystem.Name = "chkSystem"
        Me.chkSystem.Size = New System.Drawing.Size(169, 19)
        Me.chkSystem.TabIndex = 162
        Me.chkSystem.Text = "Player 0 is my computer!"
        Me.chkSystem.UseVisualStyleBackColor = False
        '
        'picNew
        '
        Me.picNew.BackColor = System.Drawing.Color.Transparent
        Me.picNew.BackgroundImage = CType(resources.GetObject("picNew.BackgroundImage"), System.Drawing.Image)
        Me.picNew.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.picNew.Cursor = System.Windows.Forms.Cursors.Hand
        Me.picNew.Location = New System.Drawing.Point(324, 275)
        Me.picNew.Name = "picNew"
        Me.picNew.Size = New System.Drawing.Size(122, 35)
        Me.picNew.TabIndex = 163
        Me.picNew.TabStop = False
        '
        'lblCaption
        '
        Me.lblCaption.AutoSize = True
        Me.lblCaption.BackColor = System.Drawing.Color.Transparent
        Me.lblCaption.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblCaption.Font = New System.Drawing.Font("Arial", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCaption.ForeColor = System.Drawing.Color.Black
        Me.lblCaption.Location = New System.Drawing.Point(240, 34)
        Me.lblCaption.Name = "lblCaption"
        Me.lblCaption.Size = New System.Drawing.Size(126, 24)
        Me.lblCaption.TabIndex = 180
        Me.lblCaption.Text = "Zic-Zac-Zoe"
        Me.lblCaption.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblCaption.UseMnemonic = False
        '
        'dlgZicZacZoe
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.AutoScroll = True
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(190, Byte), Integer), CType(CType(190, Byte), Integer), CType(CType(190, Byte), Integer))
        Me.BackgroundImage = CType(resources.GetObject("$this.BackgroundImage"), System.Drawing.Image)
        Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.ClientSize = New System.Drawing.Size(594, 440)
        Me.Controls.Add(Me.lblCaption)
        Me.Controls.Add(Me.picNew)
        Me.Controls.Add(Me.chkSystem)
        Me.Controls.Add(Me.picHelp)
        Me.Controls.Add(Me.lblRun)
        Me.Controls.Add(Me.btnMove)
        Me.Controls.Add(Me.lblTurn)
        Me.Controls.Add(Me.TableLayoutPanel3)
        Me.Controls.Add(Me.pnlBtns)
        Me.Controls.Add(Me.btnClose)
        Me.DoubleBuffered = True
        Me.Font = New System.Drawing.Font("Arial", 9.0!)
        Me.ForeColor = System.Drawing.Color.Black
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Margin = New System.Windows.Forms.Padding(5)
        Me.MaximizeBox = False
        Me.Name = "dlgZicZacZoe"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "ZicZacZoe"
        Me.TransparencyKey = System.Drawing.Color.FromArgb(CType(CType(190, Byte), Integer), CType(CType(190, Byte), Integer), CType(CType(190, Byte), Integer))
        Me.pnlBtns.ResumeLayout(False)
        Me.TableLayoutPanel3.ResumeLayout(False)
        Me.TableLayoutPanel3.PerformLayout()
        CType(Me.picHelp, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picNew, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents btnClose As Label
    Friend WithEvents pnlBtns As TableLayoutPanel
    Friend WithEvents TableLayoutPanel3 As TableLayoutPanel
    Friend WithEvents lbl1 As Label
    Friend WithEvents lbl2 As Label
    Friend WithEvents lbl4 As Label
    Friend WithEvents txtDraws As TextBox
    Friend WithEvents lbl3 As Label
    Friend WithEvents txtGames As TextBox
    Friend WithEvents txtScore2 As TextBox
    Friend WithEvents txtScore1 As TextBox
    Friend WithEvents lblTurn As Label
    Friend WithEvents btnTTT8 As Button
    Friend WithEvents btnTTT7 As Button
    Friend WithEvents btnTTT0 As Button
    Friend WithEvents btnTTT6 As Button
    Friend WithEvents btnTTT1 As Button
    Friend WithEvents btnTTT2 As Button
    Friend WithEvents btnTTT4 As Button
    Friend WithEvents btnTTT5 As Button
    Friend WithEvents btnTTT3 As Button
    Friend WithEvents btnMove As Label
    Friend WithEvents lblRun As Label
    Friend WithEvents picHelp As PictureBox
    Friend WithEvents chkSystem As CheckBox
    Friend WithEvents picNew As PictureBox
    Friend WithEvents lblCaption As Label
End Class
