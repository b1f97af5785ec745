<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class dlgAddressBkEdit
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(dlgAddressBkEdit))
        Me.btnCancel = New System.Windows.Forms.Label()
        Me.btnClose = New System.Windows.Forms.Label()
        Me.KeyID = New System.Windows.Forms.TextBox()
        Me.pnlFlds = New System.Windows.Forms.TableLayoutPanel()
        Me.Country = New System.Windows.Forms.TextBox()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Main_Email_Address = New System.Windows.Forms.TextBox()
        Me.Website = New System.Windows.Forms.TextBox()
        Me.Company_Name = New System.Windows.Forms.TextBox()
        Me.Comments = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Contact_Category = New System.Windows.Forms.ComboBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.First_Name = New System.Windows.Forms.TextBox()
        Me.Middle_Name = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Address = New System.Windows.Forms.TextBox()
        Me.City_Name = New System.Windows.Forms.TextBox()
        Me.State_Name = New System.Windows.Forms.ComboBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Contact_Birthday = New System.Windows.Forms.TextBox()
        Me.Contact_Age = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Cell_Phone = New System.Windows.Forms.TextBox()
        Me.Home_Phone = New System.Windows.Forms.TextBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.IsActive = New System.Windows.Forms.CheckBox()
        Me.Zip_Code = New System.Windows.Forms.TextBox()
        Me.Last_Name = New System.Windows.Forms.TextBox()
        Me.Work_Phone = New System.Windows.Forms.TextBox()
        Me.Contact_Next_Birthday = New System.Windows.Forms.TextBox()
        Me.btnMove = New System.Windows.Forms.Label()
        Me.Full_Name = New System.Windows.Forms.TextBox()
        Me.Full_Address = New System.Windows.Forms.TextBox()
        Me.picHelp = New System.Windows.Forms.PictureBox()
        Me.Next_Birthday_Month = New System.Windows.Forms.TextBox()
        Me.btnCategory = New System.Windows.Forms.Label()
        Me.lblCaption = New System.Windows.Forms.Label()
        Me.pnlFlds.SuspendLayout()
        Me.TableLayoutPanel1.SuspendLayout()
        CType(Me.picHelp, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'btnCancel
        '
        Me.btnCancel.BackColor = System.Drawing.Color.Transparent
        Me.btnCancel.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnCancel.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCancel.ForeColor = System.Drawing.Color.Black
        Me.btnCancel.Location = New System.Drawing.Point(37, 273)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(69, 38)
        Me.btnCancel.TabIndex = 3
        Me.btnCancel.Text = "Cancel"
        Me.btnCancel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'btnClose
        '
        Me.btnClose.BackColor = System.Drawing.Color.Transparent
        Me.btnClose.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnClose.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnClose.ForeColor = System.Drawing.Color.Black
        Me.btnClose.Location = New System.Drawing.Point(37, 230)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(69, 38)
        Me.btnClose.TabIndex = 2
        Me.btnClose.Text = "Continue"
        Me.btnClose.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'KeyID
        '
        Me.KeyID.BackColor = System.Drawing.Color.WhiteSmoke
        Me.KeyID.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.KeyID.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.KeyID.ForeColor = System.Drawing.Color.Black
        Me.KeyID.Location = New System.Drawing.Point(207, 515)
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
        Me.pnlFlds.ColumnCount = 4
        Me.pnlFlds.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.pnlFlds.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.pnlFlds.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.pnlFlds.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.pnlFlds.Controls.Add(Me.Country, 3, 6)
        Me.pnlFlds.Controls.Add(Me.TableLayoutPanel1, 0, 10)
        Me.pnlFlds.Controls.Add(Me.Main_Email_Address, 1, 7)
        Me.pnlFlds.Controls.Add(Me.Website, 1, 6)
        Me.pnlFlds.Controls.Add(Me.Company_Name, 1, 2)
        Me.pnlFlds.Controls.Add(Me.Comments, 1, 10)
        Me.pnlFlds.Controls.Add(Me.Label3, 0, 1)
        Me.pnlFlds.Controls.Add(Me.Contact_Category, 1, 1)
        Me.pnlFlds.Controls.Add(Me.Label1, 0, 2)
        Me.pnlFlds.Controls.Add(Me.Label2, 0, 3)
        Me.pnlFlds.Controls.Add(Me.First_Name, 1, 3)
        Me.pnlFlds.Controls.Add(Me.Middle_Name, 2, 3)
        Me.pnlFlds.Controls.Add(Me.Label4, 0, 4)
        Me.pnlFlds.Controls.Add(Me.Label5, 0, 5)
        Me.pnlFlds.Controls.Add(Me.Address, 1, 4)
        Me.pnlFlds.Controls.Add(Me.City_Name, 1, 5)
        Me.pnlFlds.Controls.Add(Me.State_Name, 2, 5)
        Me.pnlFlds.Controls.Add(Me.Label6, 0, 9)
        Me.pnlFlds.Controls.Add(Me.Contact_Birthday, 1, 9)
        Me.pnlFlds.Controls.Add(Me.Contact_Age, 2, 9)
        Me.pnlFlds.Controls.Add(Me.Label7, 0, 6)
        Me.pnlFlds.Controls.Add(Me.Label8, 0, 7)
        Me.pnlFlds.Controls.Add(Me.Label9, 0, 8)
        Me.pnlFlds.Controls.Add(Me.Cell_Phone, 1, 8)
        Me.pnlFlds.Controls.Add(Me.Home_Phone, 2, 8)
        Me.pnlFlds.Controls.Add(Me.Label11, 0, 0)
        Me.pnlFlds.Controls.Add(Me.IsActive, 2, 0)
        Me.pnlFlds.Controls.Add(Me.Zip_Code, 3, 5)
        Me.pnlFlds.Controls.Add(Me.Last_Name, 3, 3)
        Me.pnlFlds.Controls.Add(Me.Work_Phone, 3, 8)
        Me.pnlFlds.Controls.Add(Me.Contact_Next_Birthday, 3, 9)
        Me.pnlFlds.Location = New System.Drawing.Point(145, 110)
        Me.pnlFlds.Name = "pnlFlds"
        Me.pnlFlds.RowCount = 11
        Me.pnlFlds.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.pnlFlds.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.pnlFlds.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.pnlFlds.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.pnlFlds.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.pnlFlds.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.pnlFlds.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.pnlFlds.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.pnlFlds.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.pnlFlds.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.pnlFlds.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.pnlFlds.Size = New System.Drawing.Size(510, 381)
        Me.pnlFlds.TabIndex = 0
        '
        'Country
        '
        Me.Country.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Country.BackColor = System.Drawing.Color.White
        Me.Country.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Country.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Country.ForeColor = System.Drawing.Color.Black
        Me.Country.Location = New System.Drawing.Point(402, 167)
        Me.Country.Name = "Country"
        Me.Country.Size = New System.Drawing.Size(105, 21)
        Me.Country.TabIndex = 11
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.BackColor = System.Drawing.Color.White
        Me.TableLayoutPanel1.ColumnCount = 1
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel1.Controls.Add(Me.Label12, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.Label10, 0, 1)
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(3, 275)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 2
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(171, 100)
        Me.TableLayoutPanel1.TabIndex = 164
        '
        'Label12
        '
        Me.Label12.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.Label12.BackColor = System.Drawing.Color.Transparent
        Me.Label12.Cursor = System.Windows.Forms.Cursors.Arrow
        Me.Label12.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.ForeColor = System.Drawing.Color.Black
        Me.Label12.Location = New System.Drawing.Point(8, 0)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(154, 50)
        Me.Label12.TabIndex = 188
        Me.Label12.Text = "*'Age' & 'Next Birthday' are calculated when a date is entered in the 'Birthday' f" & _
    "ield."
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.Label12.UseMnemonic = False
        '
        'Label10
        '
        Me.Label10.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Label10.AutoSize = True
        Me.Label10.BackColor = System.Drawing.Color.Transparent
        Me.Label10.Cursor = System.Windows.Forms.Cursors.Arrow
        Me.Label10.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.ForeColor = System.Drawing.Color.Black
        Me.Label10.Location = New System.Drawing.Point(3, 67)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(129, 15)
        Me.Label10.TabIndex = 187
        Me.Label10.Text = "Comments or Notes >"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Main_Email_Address
        '
        Me.Main_Email_Address.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Main_Email_Address.BackColor = System.Drawing.Color.White
        Me.Main_Email_Address.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlFlds.SetColumnSpan(Me.Main_Email_Address, 3)
        Me.Main_Email_Address.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Main_Email_Address.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Main_Email_Address.ForeColor = System.Drawing.Color.MediumBlue
        Me.Main_Email_Address.Location = New System.Drawing.Point(180, 194)
        Me.Main_Email_Address.Name = "Main_Email_Address"
        Me.Main_Email_Address.Size = New System.Drawing.Size(327, 21)
        Me.Main_Email_Address.TabIndex = 12
        '
        'Website
        '
        Me.Website.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Website.BackColor = System.Drawing.Color.White
        Me.Website.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlFlds.SetColumnSpan(Me.Website, 2)
        Me.Website.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Website.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Website.ForeColor = System.Drawing.Color.MediumBlue
        Me.Website.Location = New System.Drawing.Point(180, 167)
        Me.Website.Name = "Website"
        Me.Website.Size = New System.Drawing.Size(216, 21)
        Me.Website.TabIndex = 10
        '
        'Company_Name
        '
        Me.Company_Name.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Company_Name.BackColor = System.Drawing.Color.White
        Me.Company_Name.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlFlds.SetColumnSpan(Me.Company_Name, 3)
        Me.Company_Name.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Company_Name.ForeColor = System.Drawing.Color.Black
        Me.Company_Name.Location = New System.Drawing.Point(180, 57)
        Me.Company_Name.Name = "Company_Name"
        Me.Company_Name.Size = New System.Drawing.Size(327, 21)
        Me.Company_Name.TabIndex = 2
        '
        'Comments
        '
        Me.Comments.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Comments.BackColor = System.Drawing.Color.White
        Me.Comments.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlFlds.SetColumnSpan(Me.Comments, 3)
        Me.Comments.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Comments.ForeColor = System.Drawing.Color.Black
        Me.Comments.Location = New System.Drawing.Point(180, 275)
        Me.Comments.Multiline = True
        Me.Comments.Name = "Comments"
        Me.Comments.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.Comments.Size = New System.Drawing.Size(327, 103)
        Me.Comments.TabIndex = 19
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
        Me.Label3.Size = New System.Drawing.Size(105, 15)
        Me.Label3.TabIndex = 10
        Me.Label3.Text = "Contact Category"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Contact_Category
        '
        Me.Contact_Category.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Contact_Category.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.Contact_Category.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.Contact_Category.BackColor = System.Drawing.Color.White
        Me.pnlFlds.SetColumnSpan(Me.Contact_Category, 3)
        Me.Contact_Category.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Contact_Category.ForeColor = System.Drawing.Color.Black
        Me.Contact_Category.FormattingEnabled = True
        Me.Contact_Category.Location = New System.Drawing.Point(180, 28)
        Me.Contact_Category.Name = "Contact_Category"
        Me.Contact_Category.Size = New System.Drawing.Size(327, 23)
        Me.Contact_Category.TabIndex = 1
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
        Me.Label1.Size = New System.Drawing.Size(60, 15)
        Me.Label1.TabIndex = 164
        Me.Label1.Text = "Company"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label2
        '
        Me.Label2.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Cursor = System.Windows.Forms.Cursors.Arrow
        Me.Label2.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.Black
        Me.Label2.Location = New System.Drawing.Point(3, 87)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(124, 15)
        Me.Label2.TabIndex = 165
        Me.Label2.Text = "First / MI / Last Name"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'First_Name
        '
        Me.First_Name.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.First_Name.BackColor = System.Drawing.Color.White
        Me.First_Name.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.First_Name.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.First_Name.ForeColor = System.Drawing.Color.Black
        Me.First_Name.Location = New System.Drawing.Point(180, 84)
        Me.First_Name.Name = "First_Name"
        Me.First_Name.Size = New System.Drawing.Size(105, 21)
        Me.First_Name.TabIndex = 3
        '
        'Middle_Name
        '
        Me.Middle_Name.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Middle_Name.BackColor = System.Drawing.Color.White
        Me.Middle_Name.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Middle_Name.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Middle_Name.ForeColor = System.Drawing.Color.Black
        Me.Middle_Name.Location = New System.Drawing.Point(291, 84)
        Me.Middle_Name.Name = "Middle_Name"
        Me.Middle_Name.Size = New System.Drawing.Size(105, 21)
        Me.Middle_Name.TabIndex = 4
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
        Me.Label4.Size = New System.Drawing.Size(53, 15)
        Me.Label4.TabIndex = 169
        Me.Label4.Text = "Address"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label5
        '
        Me.Label5.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Label5.AutoSize = True
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        Me.Label5.Cursor = System.Windows.Forms.Cursors.Arrow
        Me.Label5.Font = New System.Drawing.Font("Arial", 9.0!)
        Me.Label5.ForeColor = System.Drawing.Color.Black
        Me.Label5.Location = New System.Drawing.Point(3, 142)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(90, 15)
        Me.Label5.TabIndex = 170
        Me.Label5.Text = "City / State / Zip"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Address
        '
        Me.Address.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Address.BackColor = System.Drawing.Color.White
        Me.Address.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlFlds.SetColumnSpan(Me.Address, 3)
        Me.Address.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Address.ForeColor = System.Drawing.Color.Black
        Me.Address.Location = New System.Drawing.Point(180, 111)
        Me.Address.Name = "Address"
        Me.Address.Size = New System.Drawing.Size(327, 21)
        Me.Address.TabIndex = 6
        '
        'City_Name
        '
        Me.City_Name.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.City_Name.BackColor = System.Drawing.Color.White
        Me.City_Name.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.City_Name.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.City_Name.ForeColor = System.Drawing.Color.Black
        Me.City_Name.Location = New System.Drawing.Point(180, 139)
        Me.City_Name.Name = "City_Name"
        Me.City_Name.Size = New System.Drawing.Size(105, 21)
        Me.City_Name.TabIndex = 7
        '
        'State_Name
        '
        Me.State_Name.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.State_Name.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.State_Name.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.State_Name.BackColor = System.Drawing.Color.White
        Me.State_Name.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.State_Name.ForeColor = System.Drawing.Color.Black
        Me.State_Name.FormattingEnabled = True
        Me.State_Name.Location = New System.Drawing.Point(291, 138)
        Me.State_Name.Name = "State_Name"
        Me.State_Name.Size = New System.Drawing.Size(105, 23)
        Me.State_Name.TabIndex = 8
        '
        'Label6
        '
        Me.Label6.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Label6.AutoSize = True
        Me.Label6.BackColor = System.Drawing.Color.Transparent
        Me.Label6.Cursor = System.Windows.Forms.Cursors.Arrow
        Me.Label6.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.Color.Black
        Me.Label6.Location = New System.Drawing.Point(3, 251)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(162, 15)
        Me.Label6.TabIndex = 171
        Me.Label6.Text = "Birthday /  Age* / Next B-Day*"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Contact_Birthday
        '
        Me.Contact_Birthday.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Contact_Birthday.BackColor = System.Drawing.Color.White
        Me.Contact_Birthday.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Contact_Birthday.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Contact_Birthday.ForeColor = System.Drawing.Color.Black
        Me.Contact_Birthday.Location = New System.Drawing.Point(180, 248)
        Me.Contact_Birthday.Name = "Contact_Birthday"
        Me.Contact_Birthday.Size = New System.Drawing.Size(105, 21)
        Me.Contact_Birthday.TabIndex = 16
        '
        'Contact_Age
        '
        Me.Contact_Age.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Contact_Age.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Contact_Age.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Contact_Age.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Contact_Age.ForeColor = System.Drawing.Color.Black
        Me.Contact_Age.Location = New System.Drawing.Point(291, 248)
        Me.Contact_Age.Name = "Contact_Age"
        Me.Contact_Age.ReadOnly = True
        Me.Contact_Age.Size = New System.Drawing.Size(105, 21)
        Me.Contact_Age.TabIndex = 17
        Me.Contact_Age.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label7
        '
        Me.Label7.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Label7.AutoSize = True
        Me.Label7.BackColor = System.Drawing.Color.Transparent
        Me.Label7.Cursor = System.Windows.Forms.Cursors.Arrow
        Me.Label7.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.ForeColor = System.Drawing.Color.Black
        Me.Label7.Location = New System.Drawing.Point(3, 170)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(103, 15)
        Me.Label7.TabIndex = 179
        Me.Label7.Text = "Website / Country"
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
        Me.Label8.Location = New System.Drawing.Point(3, 197)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(87, 15)
        Me.Label8.TabIndex = 180
        Me.Label8.Text = "Email Address"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label9
        '
        Me.Label9.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Label9.AutoSize = True
        Me.Label9.BackColor = System.Drawing.Color.Transparent
        Me.Label9.Cursor = System.Windows.Forms.Cursors.Arrow
        Me.Label9.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.ForeColor = System.Drawing.Color.Black
        Me.Label9.Location = New System.Drawing.Point(3, 224)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(130, 15)
        Me.Label9.TabIndex = 181
        Me.Label9.Text = "Cell / Home / Work Ph."
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Cell_Phone
        '
        Me.Cell_Phone.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Cell_Phone.BackColor = System.Drawing.Color.White
        Me.Cell_Phone.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Cell_Phone.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Cell_Phone.ForeColor = System.Drawing.Color.Black
        Me.Cell_Phone.Location = New System.Drawing.Point(180, 221)
        Me.Cell_Phone.Name = "Cell_Phone"
        Me.Cell_Phone.Size = New System.Drawing.Size(105, 21)
        Me.Cell_Phone.TabIndex = 13
        '
        'Home_Phone
        '
        Me.Home_Phone.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Home_Phone.BackColor = System.Drawing.Color.White
        Me.Home_Phone.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Home_Phone.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Home_Phone.ForeColor = System.Drawing.Color.Black
        Me.Home_Phone.Location = New System.Drawing.Point(291, 221)
        Me.Home_Phone.Name = "Home_Phone"
        Me.Home_Phone.Size = New System.Drawing.Size(105, 21)
        Me.Home_Phone.TabIndex = 14
        '
        'Label11
        '
        Me.Label11.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Label11.AutoSize = True
        Me.Label11.BackColor = System.Drawing.Color.Transparent
        Me.pnlFlds.SetColumnSpan(Me.Label11, 2)
        Me.Label11.Cursor = System.Windows.Forms.Cursors.Arrow
        Me.Label11.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.ForeColor = System.Drawing.Color.Black
        Me.Label11.Location = New System.Drawing.Point(3, 5)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(242, 14)
        Me.Label11.TabIndex = 188
        Me.Label11.Text = "Click 'Add Category' Button to add new Category"
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'IsActive
        '
        Me.IsActive.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.IsActive.AutoSize = True
        Me.IsActive.BackColor = System.Drawing.Color.Transparent
        Me.pnlFlds.SetColumnSpan(Me.IsActive, 2)
        Me.IsActive.Location = New System.Drawing.Point(395, 3)
        Me.IsActive.Name = "IsActive"
        Me.IsActive.Size = New System.Drawing.Size(112, 19)
        Me.IsActive.TabIndex = 0
        Me.IsActive.Text = "Record Is Active"
        Me.IsActive.UseVisualStyleBackColor = False
        '
        'Zip_Code
        '
        Me.Zip_Code.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Zip_Code.BackColor = System.Drawing.Color.White
        Me.Zip_Code.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Zip_Code.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Zip_Code.ForeColor = System.Drawing.Color.Black
        Me.Zip_Code.Location = New System.Drawing.Point(402, 139)
        Me.Zip_Code.Name = "Zip_Code"
        Me.Zip_Code.Size = New System.Drawing.Size(105, 21)
        Me.Zip_Code.TabIndex = 9
        '
        'Last_Name
        '
        Me.Last_Name.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Last_Name.BackColor = System.Drawing.Color.White
        Me.Last_Name.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Last_Name.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Last_Name.ForeColor = System.Drawing.Color.Black
        Me.Last_Name.Location = New System.Drawing.Point(402, 84)
        Me.Last_Name.Name = "Last_Name"
        Me.Last_Name.Size = New System.Drawing.Size(105, 21)
        Me.Last_Name.TabIndex = 5
        '
        'Work_Phone
        '
        Me.Work_Phone.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Work_Phone.BackColor = System.Drawing.Color.White
        Me.Work_Phone.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Work_Phone.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Work_Phone.ForeColor = System.Drawing.Color.Black
        Me.Work_Phone.Location = New System.Drawing.Point(402, 221)
        Me.Work_Phone.Name = "Work_Phone"
        Me.Work_Phone.Size = New System.Drawing.Size(105, 21)
        Me.Work_Phone.TabIndex = 15
        '
        'Contact_Next_Birthday
        '
        Me.Contact_Next_Birthday.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Contact_Next_Birthday.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Contact_Next_Birthday.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Contact_Next_Birthday.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Contact_Next_Birthday.ForeColor = System.Drawing.Color.Black
        Me.Contact_Next_Birthday.Location = New System.Drawing.Point(402, 248)
        Me.Contact_Next_Birthday.Name = "Contact_Next_Birthday"
        Me.Contact_Next_Birthday.ReadOnly = True
        Me.Contact_Next_Birthday.Size = New System.Drawing.Size(105, 21)
        Me.Contact_Next_Birthday.TabIndex = 18
        '
        'btnMove
        '
        Me.btnMove.BackColor = System.Drawing.Color.Transparent
        Me.btnMove.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnMove.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnMove.ForeColor = System.Drawing.Color.Black
        Me.btnMove.Location = New System.Drawing.Point(37, 320)
        Me.btnMove.Name = "btnMove"
        Me.btnMove.Size = New System.Drawing.Size(69, 38)
        Me.btnMove.TabIndex = 4
        Me.btnMove.Text = "Move"
        Me.btnMove.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Full_Name
        '
        Me.Full_Name.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Full_Name.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Full_Name.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Full_Name.ForeColor = System.Drawing.Color.Black
        Me.Full_Name.Location = New System.Drawing.Point(272, 515)
        Me.Full_Name.Multiline = True
        Me.Full_Name.Name = "Full_Name"
        Me.Full_Name.Size = New System.Drawing.Size(109, 21)
        Me.Full_Name.TabIndex = 13
        Me.Full_Name.TabStop = False
        Me.Full_Name.Visible = False
        '
        'Full_Address
        '
        Me.Full_Address.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Full_Address.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Full_Address.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Full_Address.ForeColor = System.Drawing.Color.Black
        Me.Full_Address.Location = New System.Drawing.Point(387, 515)
        Me.Full_Address.Multiline = True
        Me.Full_Address.Name = "Full_Address"
        Me.Full_Address.Size = New System.Drawing.Size(98, 21)
        Me.Full_Address.TabIndex = 14
        Me.Full_Address.TabStop = False
        Me.Full_Address.Visible = False
        '
        'picHelp
        '
        Me.picHelp.BackColor = System.Drawing.Color.Transparent
        Me.picHelp.BackgroundImage = CType(resources.GetObject("picHelp.BackgroundImage"), System.Drawing.Image)
        Me.picHelp.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.picHelp.Cursor = System.Windows.Forms.Cursors.Hand
        Me.picHelp.Location = New System.Drawing.Point(286, 51)
        Me.picHelp.Name = "picHelp"
        Me.picHelp.Size = New System.Drawing.Size(32, 32)
        Me.picHelp.TabIndex = 162
        Me.picHelp.TabStop = False
        '
        'Next_Birthday_Month
        '
        Me.Next_Birthday_Month.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Next_Birthday_Month.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Next_Birthday_Month.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Next_Birthday_Month.ForeColor = System.Drawing.Color.Black
        Me.Next_Birthday_Month.Location = New System.Drawing.Point(491, 515)
        Me.Next_Birthday_Month.Name = "Next_Birthday_Month"
        Me.Next_Birthday_Month.Size = New System.Drawing.Size(81, 21)
        Me.Next_Birthday_Month.TabIndex = 163
        Me.Next_Birthday_Month.TabStop = False
        Me.Next_Birthday_Month.Visible = False
        '
        'btnCategory
        '
        Me.btnCategory.BackColor = System.Drawing.Color.Transparent
        Me.btnCategory.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnCategory.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCategory.ForeColor = System.Drawing.Color.White
        Me.btnCategory.Location = New System.Drawing.Point(682, 267)
        Me.btnCategory.Name = "btnCategory"
        Me.btnCategory.Size = New System.Drawing.Size(69, 50)
        Me.btnCategory.TabIndex = 1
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
        Me.lblCaption.Location = New System.Drawing.Point(324, 56)
        Me.lblCaption.Name = "lblCaption"
        Me.lblCaption.Size = New System.Drawing.Size(166, 24)
        Me.lblCaption.TabIndex = 178
        Me.lblCaption.Text = "Add/Edit Contact"
        Me.lblCaption.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblCaption.UseMnemonic = False
        '
        'dlgAddressBkEdit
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
        Me.Controls.Add(Me.Next_Birthday_Month)
        Me.Controls.Add(Me.picHelp)
        Me.Controls.Add(Me.Full_Address)
        Me.Controls.Add(Me.Full_Name)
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
        Me.Name = "dlgAddressBkEdit"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Edit Address Book Record"
        Me.TransparencyKey = System.Drawing.Color.FromArgb(CType(CType(190, Byte), Integer), CType(CType(190, Byte), Integer), CType(CType(190, Byte), Integer))
        Me.pnlFlds.ResumeLayout(False)
        Me.pnlFlds.PerformLayout()
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel1.PerformLayout()
        CType(Me.picHelp, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents btnClose As System.Windows.Forms.Label
    Friend WithEvents btnCancel As System.Windows.Forms.Label
    Friend WithEvents btnMove As System.Windows.Forms.Label
    Friend WithEvents pnlFlds As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Company_Name As System.Windows.Forms.TextBox
    Friend WithEvents Comments As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents KeyID As System.Windows.Forms.TextBox
    Friend WithEvents Full_Name As System.Windows.Forms.TextBox
    Friend WithEvents Full_Address As System.Windows.Forms.TextBox
    Friend WithEvents picHelp As System.Windows.Forms.PictureBox
    Friend WithEvents Next_Birthday_Month As System.Windows.Forms.TextBox
    Friend WithEvents IsActive As System.Windows.Forms.CheckBox
    Friend WithEvents Contact_Category As System.Windows.Forms.ComboBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents First_Name As System.Windows.Forms.TextBox
    Friend WithEvents Middle_Name As System.Windows.Forms.TextBox
    Friend WithEvents Last_Name As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Address As System.Windows.Forms.TextBox
    Friend WithEvents City_Name As System.Windows.Forms.TextBox
    Friend WithEvents State_Name As System.Windows.Forms.ComboBox
    Friend WithEvents Zip_Code As System.Windows.Forms.TextBox
    Friend WithEvents Contact_Birthday As System.Windows.Forms.TextBox
    Friend WithEvents Contact_Age As System.Windows.Forms.TextBox
    Friend WithEvents Contact_Next_Birthday As System.Windows.Forms.TextBox
    Friend WithEvents Website As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Main_Email_Address As System.Windows.Forms.TextBox
    Friend WithEvents Cell_Phone As System.Windows.Forms.TextBox
    Friend WithEvents Home_Phone As System.Windows.Forms.TextBox
    Friend WithEvents Work_Phone As System.Windows.Forms.TextBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents btnCategory As System.Windows.Forms.Label
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents lblCaption As System.Windows.Forms.Label
    Friend WithEvents Country As System.Windows.Forms.TextBox

End Class
