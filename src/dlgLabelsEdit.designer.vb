<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class dlgLabelsEdit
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(dlgLabelsEdit))
        Me.btnCancel = New System.Windows.Forms.Label()
        Me.btnClose = New System.Windows.Forms.Label()
        Me.KeyID = New System.Windows.Forms.TextBox()
        Me.pnlFlds = New System.Windows.Forms.TableLayoutPanel()
        Me.Line_5 = New System.Windows.Forms.TextBox()
        Me.Line_4 = New System.Windows.Forms.TextBox()
        Me.Label_Name = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label_Category = New System.Windows.Forms.ComboBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Line_1 = New System.Windows.Forms.TextBox()
        Me.IsActive = New System.Windows.Forms.CheckBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Line_2 = New System.Windows.Forms.TextBox()
        Me.Line_3 = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Comments = New System.Windows.Forms.TextBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.btnMove = New System.Windows.Forms.Label()
        Me.picHelp = New System.Windows.Forms.PictureBox()
        Me.btnCategory = New System.Windows.Forms.Label()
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
        Me.btnCancel.Location = New System.Drawing.Point(37, 235)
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
        Me.btnClose.Location = New System.Drawing.Point(37, 192)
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
        Me.KeyID.ForeColor = System.Drawing.Color.Black
        Me.KeyID.Location = New System.Drawing.Point(673, 182)
        Me.KeyID.Name = "KeyID"
        Me.KeyID.Size = New System.Drawing.Size(59, 21)
        Me.KeyID.TabIndex = 12
        Me.KeyID.TabStop = False
        Me.KeyID.Visible = False
        '
        'pnlFlds
        '
        Me.pnlFlds.AutoSize = True
        Me.pnlFlds.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.pnlFlds.BackColor = System.Drawing.Color.White
        Me.pnlFlds.ColumnCount = 2
        Me.pnlFlds.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.pnlFlds.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.pnlFlds.Controls.Add(Me.Line_5, 1, 7)
        Me.pnlFlds.Controls.Add(Me.Line_4, 1, 6)
        Me.pnlFlds.Controls.Add(Me.Label_Name, 1, 2)
        Me.pnlFlds.Controls.Add(Me.Label3, 0, 1)
        Me.pnlFlds.Controls.Add(Me.Label_Category, 1, 1)
        Me.pnlFlds.Controls.Add(Me.Label1, 0, 2)
        Me.pnlFlds.Controls.Add(Me.Label2, 0, 3)
        Me.pnlFlds.Controls.Add(Me.Line_1, 1, 3)
        Me.pnlFlds.Controls.Add(Me.IsActive, 1, 9)
        Me.pnlFlds.Controls.Add(Me.Label4, 0, 4)
        Me.pnlFlds.Controls.Add(Me.Label5, 0, 5)
        Me.pnlFlds.Controls.Add(Me.Line_2, 1, 4)
        Me.pnlFlds.Controls.Add(Me.Line_3, 1, 5)
        Me.pnlFlds.Controls.Add(Me.Label7, 0, 6)
        Me.pnlFlds.Controls.Add(Me.Label8, 0, 7)
        Me.pnlFlds.Controls.Add(Me.Label10, 0, 8)
        Me.pnlFlds.Controls.Add(Me.Comments, 1, 8)
        Me.pnlFlds.Controls.Add(Me.Label11, 1, 0)
        Me.pnlFlds.Location = New System.Drawing.Point(145, 101)
        Me.pnlFlds.Name = "pnlFlds"
        Me.pnlFlds.RowCount = 10
        Me.pnlFlds.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 25.0!))
        Me.pnlFlds.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.pnlFlds.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.pnlFlds.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.pnlFlds.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.pnlFlds.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.pnlFlds.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.pnlFlds.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.pnlFlds.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.pnlFlds.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.pnlFlds.Size = New System.Drawing.Size(497, 322)
        Me.pnlFlds.TabIndex = 1
        '
        'Line_5
        '
        Me.Line_5.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Line_5.BackColor = System.Drawing.Color.White
        Me.Line_5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Line_5.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Line_5.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Line_5.ForeColor = System.Drawing.Color.Black
        Me.Line_5.Location = New System.Drawing.Point(128, 192)
        Me.Line_5.Name = "Line_5"
        Me.Line_5.Size = New System.Drawing.Size(366, 21)
        Me.Line_5.TabIndex = 6
        '
        'Line_4
        '
        Me.Line_4.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Line_4.BackColor = System.Drawing.Color.White
        Me.Line_4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Line_4.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Line_4.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Line_4.ForeColor = System.Drawing.Color.Black
        Me.Line_4.Location = New System.Drawing.Point(128, 165)
        Me.Line_4.Name = "Line_4"
        Me.Line_4.Size = New System.Drawing.Size(366, 21)
        Me.Line_4.TabIndex = 5
        '
        'Label_Name
        '
        Me.Label_Name.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Label_Name.BackColor = System.Drawing.Color.White
        Me.Label_Name.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label_Name.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label_Name.ForeColor = System.Drawing.Color.Black
        Me.Label_Name.Location = New System.Drawing.Point(128, 57)
        Me.Label_Name.Name = "Label_Name"
        Me.Label_Name.Size = New System.Drawing.Size(366, 21)
        Me.Label_Name.TabIndex = 1
        '
        'Label3
        '
        Me.Label3.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Cursor = System.Windows.Forms.Cursors.Arrow
        Me.Label3.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.Black
        Me.Label3.Location = New System.Drawing.Point(3, 32)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(58, 15)
        Me.Label3.TabIndex = 10
        Me.Label3.Text = "Category"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label_Category
        '
        Me.Label_Category.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Label_Category.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.Label_Category.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.Label_Category.BackColor = System.Drawing.Color.White
        Me.Label_Category.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Label_Category.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label_Category.ForeColor = System.Drawing.Color.Black
        Me.Label_Category.FormattingEnabled = True
        Me.Label_Category.Location = New System.Drawing.Point(128, 28)
        Me.Label_Category.Name = "Label_Category"
        Me.Label_Category.Size = New System.Drawing.Size(366, 23)
        Me.Label_Category.TabIndex = 0
        '
        'Label1
        '
        Me.Label1.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Cursor = System.Windows.Forms.Cursors.Arrow
        Me.Label1.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.Black
        Me.Label1.Location = New System.Drawing.Point(3, 60)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(74, 15)
        Me.Label1.TabIndex = 164
        Me.Label1.Text = "Label Name"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label2
        '
        Me.Label2.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Cursor = System.Windows.Forms.Cursors.Arrow
        Me.Label2.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.Black
        Me.Label2.Location = New System.Drawing.Point(3, 87)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(41, 15)
        Me.Label2.TabIndex = 165
        Me.Label2.Text = "Line 1"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Line_1
        '
        Me.Line_1.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Line_1.BackColor = System.Drawing.Color.White
        Me.Line_1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Line_1.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Line_1.ForeColor = System.Drawing.Color.Black
        Me.Line_1.Location = New System.Drawing.Point(128, 84)
        Me.Line_1.Name = "Line_1"
        Me.Line_1.Size = New System.Drawing.Size(366, 21)
        Me.Line_1.TabIndex = 2
        '
        'IsActive
        '
        Me.IsActive.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.IsActive.AutoSize = True
        Me.IsActive.BackColor = System.Drawing.Color.Transparent
        Me.IsActive.Location = New System.Drawing.Point(128, 300)
        Me.IsActive.Name = "IsActive"
        Me.IsActive.Size = New System.Drawing.Size(112, 19)
        Me.IsActive.TabIndex = 8
        Me.IsActive.Text = "Record Is Active"
        Me.IsActive.UseVisualStyleBackColor = False
        '
        'Label4
        '
        Me.Label4.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Label4.AutoSize = True
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.Cursor = System.Windows.Forms.Cursors.Arrow
        Me.Label4.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.Black
        Me.Label4.Location = New System.Drawing.Point(3, 114)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(41, 15)
        Me.Label4.TabIndex = 169
        Me.Label4.Text = "Line 2"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label5
        '
        Me.Label5.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Label5.AutoSize = True
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        Me.Label5.Cursor = System.Windows.Forms.Cursors.Arrow
        Me.Label5.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.Color.Black
        Me.Label5.Location = New System.Drawing.Point(3, 141)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(41, 15)
        Me.Label5.TabIndex = 170
        Me.Label5.Text = "Line 3"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Line_2
        '
        Me.Line_2.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Line_2.BackColor = System.Drawing.Color.White
        Me.Line_2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Line_2.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Line_2.ForeColor = System.Drawing.Color.Black
        Me.Line_2.Location = New System.Drawing.Point(128, 111)
        Me.Line_2.Name = "Line_2"
        Me.Line_2.Size = New System.Drawing.Size(366, 21)
        Me.Line_2.TabIndex = 3
        '
        'Line_3
        '
        Me.Line_3.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Line_3.BackColor = System.Drawing.Color.White
        Me.Line_3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Line_3.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Line_3.ForeColor = System.Drawing.Color.Black
        Me.Line_3.Location = New System.Drawing.Point(128, 138)
        Me.Line_3.Name = "Line_3"
        Me.Line_3.Size = New System.Drawing.Size(366, 21)
        Me.Line_3.TabIndex = 4
        '
        'Label7
        '
        Me.Label7.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Label7.AutoSize = True
        Me.Label7.BackColor = System.Drawing.Color.Transparent
        Me.Label7.Cursor = System.Windows.Forms.Cursors.Arrow
        Me.Label7.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.ForeColor = System.Drawing.Color.Black
        Me.Label7.Location = New System.Drawing.Point(3, 168)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(41, 15)
        Me.Label7.TabIndex = 179
        Me.Label7.Text = "Line 4"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label8
        '
        Me.Label8.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Label8.AutoSize = True
        Me.Label8.BackColor = System.Drawing.Color.Transparent
        Me.Label8.Cursor = System.Windows.Forms.Cursors.Arrow
        Me.Label8.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.ForeColor = System.Drawing.Color.Black
        Me.Label8.Location = New System.Drawing.Point(3, 195)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(41, 15)
        Me.Label8.TabIndex = 180
        Me.Label8.Text = "Line 5"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label10
        '
        Me.Label10.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Label10.AutoSize = True
        Me.Label10.BackColor = System.Drawing.Color.Transparent
        Me.Label10.Cursor = System.Windows.Forms.Cursors.Arrow
        Me.Label10.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.ForeColor = System.Drawing.Color.Black
        Me.Label10.Location = New System.Drawing.Point(3, 249)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(119, 15)
        Me.Label10.TabIndex = 187
        Me.Label10.Text = "Comments or Notes"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Comments
        '
        Me.Comments.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Comments.BackColor = System.Drawing.Color.White
        Me.Comments.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Comments.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Comments.ForeColor = System.Drawing.Color.Black
        Me.Comments.Location = New System.Drawing.Point(128, 219)
        Me.Comments.Multiline = True
        Me.Comments.Name = "Comments"
        Me.Comments.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.Comments.Size = New System.Drawing.Size(366, 75)
        Me.Comments.TabIndex = 7
        '
        'Label11
        '
        Me.Label11.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.Label11.AutoSize = True
        Me.Label11.BackColor = System.Drawing.Color.Transparent
        Me.Label11.Cursor = System.Windows.Forms.Cursors.Arrow
        Me.Label11.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.ForeColor = System.Drawing.Color.Black
        Me.Label11.Location = New System.Drawing.Point(190, 5)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(242, 14)
        Me.Label11.TabIndex = 188
        Me.Label11.Text = "Click 'Add Category' Button to add new Category"
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'btnMove
        '
        Me.btnMove.BackColor = System.Drawing.Color.Transparent
        Me.btnMove.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnMove.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnMove.ForeColor = System.Drawing.Color.Black
        Me.btnMove.Location = New System.Drawing.Point(37, 282)
        Me.btnMove.Name = "btnMove"
        Me.btnMove.Size = New System.Drawing.Size(69, 38)
        Me.btnMove.TabIndex = 5
        Me.btnMove.Text = "Move"
        Me.btnMove.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'picHelp
        '
        Me.picHelp.BackColor = System.Drawing.Color.Transparent
        Me.picHelp.BackgroundImage = CType(resources.GetObject("picHelp.BackgroundImage"), System.Drawing.Image)
        Me.picHelp.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.picHelp.Cursor = System.Windows.Forms.Cursors.Hand
        Me.picHelp.Location = New System.Drawing.Point(290, 51)
        Me.picHelp.Name = "picHelp"
        Me.picHelp.Size = New System.Drawing.Size(32, 32)
        Me.picHelp.TabIndex = 162
        Me.picHelp.TabStop = False
        '
        'btnCategory
        '
        Me.btnCategory.BackColor = System.Drawing.Color.Transparent
        Me.btnCategory.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnCategory.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCategory.ForeColor = System.Drawing.Color.White
        Me.btnCategory.Location = New System.Drawing.Point(681, 229)
        Me.btnCategory.Name = "btnCategory"
        Me.btnCategory.Size = New System.Drawing.Size(69, 50)
        Me.btnCategory.TabIndex = 2
        Me.btnCategory.Text = "Add Category"
        Me.btnCategory.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblCaption
        '
        Me.lblCaption.AutoSize = True
        Me.lblCaption.BackColor = System.Drawing.Color.Transparent
        Me.lblCaption.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblCaption.Font = New System.Drawing.Font("Arial", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCaption.ForeColor = System.Drawing.Color.Black
        Me.lblCaption.Location = New System.Drawing.Point(328, 56)
        Me.lblCaption.Name = "lblCaption"
        Me.lblCaption.Size = New System.Drawing.Size(144, 24)
        Me.lblCaption.TabIndex = 178
        Me.lblCaption.Text = "Add/Edit Label"
        Me.lblCaption.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblCaption.UseMnemonic = False
        '
        'dlgLabelsEdit
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.AutoScroll = True
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(190, Byte), Integer), CType(CType(190, Byte), Integer), CType(CType(190, Byte), Integer))
        Me.BackgroundImage = CType(resources.GetObject("$this.BackgroundImage"), System.Drawing.Image)
        Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.ClientSize = New System.Drawing.Size(805, 606)
        Me.Controls.Add(Me.lblCaption)
        Me.Controls.Add(Me.btnCategory)
        Me.Controls.Add(Me.picHelp)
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
        Me.Name = "dlgLabelsEdit"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Edit Label Design Record"
        Me.TransparencyKey = System.Drawing.Color.FromArgb(CType(CType(190, Byte), Integer), CType(CType(190, Byte), Integer), CType(CType(190, Byte), Integer))
        Me.pnlFlds.ResumeLayout(False)
        Me.pnlFlds.PerformLayout()
        CType(Me.picHelp, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents btnClose As System.Windows.Forms.Label
    Friend WithEvents btnCancel As System.Windows.Forms.Label
    Friend WithEvents btnMove As System.Windows.Forms.Label
    Friend WithEvents pnlFlds As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Label_Name As System.Windows.Forms.TextBox
    Friend WithEvents Comments As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents KeyID As System.Windows.Forms.TextBox
    Friend WithEvents picHelp As System.Windows.Forms.PictureBox
    Friend WithEvents IsActive As System.Windows.Forms.CheckBox
    Friend WithEvents Label_Category As System.Windows.Forms.ComboBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Line_1 As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Line_2 As System.Windows.Forms.TextBox
    Friend WithEvents Line_3 As System.Windows.Forms.TextBox
    Friend WithEvents Line_4 As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Line_5 As System.Windows.Forms.TextBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents btnCategory As System.Windows.Forms.Label
    Friend WithEvents lblCaption As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
End Class
