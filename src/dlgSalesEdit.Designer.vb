<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class dlgSalesEdit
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(dlgSalesEdit))
        Me.btnCancel = New System.Windows.Forms.Label()
        Me.btnClose = New System.Windows.Forms.Label()
        Me.KeyID = New System.Windows.Forms.TextBox()
        Me.pnlFlds = New System.Windows.Forms.TableLayoutPanel()
        Me.Fee_Formula = New System.Windows.Forms.TextBox()
        Me.License_Key_Sent = New System.Windows.Forms.CheckBox()
        Me.IsActive = New System.Windows.Forms.CheckBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Product_Name = New System.Windows.Forms.ComboBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Company_Name = New System.Windows.Forms.TextBox()
        Me.First_Name = New System.Windows.Forms.TextBox()
        Me.Middle_Name = New System.Windows.Forms.TextBox()
        Me.Last_Name = New System.Windows.Forms.TextBox()
        Me.Address = New System.Windows.Forms.TextBox()
        Me.City_Name = New System.Windows.Forms.TextBox()
        Me.State_Name = New System.Windows.Forms.ComboBox()
        Me.Zip_Code = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Main_Email_Address = New System.Windows.Forms.TextBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Cell_Phone = New System.Windows.Forms.TextBox()
        Me.Home_Phone = New System.Windows.Forms.TextBox()
        Me.Work_Phone = New System.Windows.Forms.TextBox()
        Me.License_Key = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Outlook_Msg_KeyID = New System.Windows.Forms.TextBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Merchant_Transaction_ID = New System.Windows.Forms.TextBox()
        Me.Transaction_Date = New System.Windows.Forms.TextBox()
        Me.Product_Qty = New System.Windows.Forms.TextBox()
        Me.Product_Price = New System.Windows.Forms.TextBox()
        Me.Merchant_Fee = New System.Windows.Forms.TextBox()
        Me.Sales_Tax = New System.Windows.Forms.TextBox()
        Me.Total_Order = New System.Windows.Forms.TextBox()
        Me.Net_Order = New System.Windows.Forms.TextBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Comments = New System.Windows.Forms.TextBox()
        Me.Website = New System.Windows.Forms.TextBox()
        Me.Country = New System.Windows.Forms.TextBox()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Merchant_Name = New System.Windows.Forms.TextBox()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.btnMove = New System.Windows.Forms.Label()
        Me.Full_Name = New System.Windows.Forms.TextBox()
        Me.Full_Address = New System.Windows.Forms.TextBox()
        Me.picHelp = New System.Windows.Forms.PictureBox()
        Me.Key_Code_Generator = New System.Windows.Forms.TextBox()
        Me.btnProduct = New System.Windows.Forms.Label()
        Me.Transaction_Quarter = New System.Windows.Forms.TextBox()
        Me.Transaction_Year = New System.Windows.Forms.TextBox()
        Me.Transaction_Year_Month = New System.Windows.Forms.TextBox()
        Me.SalesBeans_ID = New System.Windows.Forms.TextBox()
        Me.btnLicenseKey = New System.Windows.Forms.Label()
        Me.btnMsgID = New System.Windows.Forms.Label()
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
        Me.btnCancel.Location = New System.Drawing.Point(37, 305)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(69, 38)
        Me.btnCancel.TabIndex = 5
        Me.btnCancel.Text = "Cancel"
        Me.btnCancel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'btnClose
        '
        Me.btnClose.BackColor = System.Drawing.Color.Transparent
        Me.btnClose.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnClose.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnClose.ForeColor = System.Drawing.Color.Black
        Me.btnClose.Location = New System.Drawing.Point(37, 262)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(69, 38)
        Me.btnClose.TabIndex = 4
        Me.btnClose.Text = "Continue"
        Me.btnClose.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'KeyID
        '
        Me.KeyID.BackColor = System.Drawing.Color.WhiteSmoke
        Me.KeyID.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.KeyID.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.KeyID.ForeColor = System.Drawing.Color.Black
        Me.KeyID.Location = New System.Drawing.Point(209, 612)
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
        Me.pnlFlds.BackColor = System.Drawing.Color.Transparent
        Me.pnlFlds.ColumnCount = 4
        Me.pnlFlds.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.pnlFlds.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.pnlFlds.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.pnlFlds.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.pnlFlds.Controls.Add(Me.Fee_Formula, 2, 1)
        Me.pnlFlds.Controls.Add(Me.License_Key_Sent, 1, 0)
        Me.pnlFlds.Controls.Add(Me.IsActive, 3, 0)
        Me.pnlFlds.Controls.Add(Me.Label3, 0, 2)
        Me.pnlFlds.Controls.Add(Me.Product_Name, 1, 2)
        Me.pnlFlds.Controls.Add(Me.Label1, 0, 3)
        Me.pnlFlds.Controls.Add(Me.Label2, 0, 4)
        Me.pnlFlds.Controls.Add(Me.Label4, 0, 5)
        Me.pnlFlds.Controls.Add(Me.Label5, 0, 6)
        Me.pnlFlds.Controls.Add(Me.Company_Name, 1, 3)
        Me.pnlFlds.Controls.Add(Me.First_Name, 1, 4)
        Me.pnlFlds.Controls.Add(Me.Middle_Name, 2, 4)
        Me.pnlFlds.Controls.Add(Me.Last_Name, 3, 4)
        Me.pnlFlds.Controls.Add(Me.Address, 1, 5)
        Me.pnlFlds.Controls.Add(Me.City_Name, 1, 6)
        Me.pnlFlds.Controls.Add(Me.State_Name, 2, 6)
        Me.pnlFlds.Controls.Add(Me.Zip_Code, 3, 6)
        Me.pnlFlds.Controls.Add(Me.Label7, 0, 7)
        Me.pnlFlds.Controls.Add(Me.Label8, 0, 8)
        Me.pnlFlds.Controls.Add(Me.Main_Email_Address, 1, 8)
        Me.pnlFlds.Controls.Add(Me.Label9, 0, 9)
        Me.pnlFlds.Controls.Add(Me.Cell_Phone, 1, 9)
        Me.pnlFlds.Controls.Add(Me.Home_Phone, 2, 9)
        Me.pnlFlds.Controls.Add(Me.Work_Phone, 3, 9)
        Me.pnlFlds.Controls.Add(Me.License_Key, 1, 10)
        Me.pnlFlds.Controls.Add(Me.Label6, 0, 10)
        Me.pnlFlds.Controls.Add(Me.Outlook_Msg_KeyID, 1, 11)
        Me.pnlFlds.Controls.Add(Me.Label12, 0, 12)
        Me.pnlFlds.Controls.Add(Me.Label13, 0, 13)
        Me.pnlFlds.Controls.Add(Me.Label14, 0, 14)
        Me.pnlFlds.Controls.Add(Me.Merchant_Transaction_ID, 1, 12)
        Me.pnlFlds.Controls.Add(Me.Transaction_Date, 3, 12)
        Me.pnlFlds.Controls.Add(Me.Product_Qty, 1, 13)
        Me.pnlFlds.Controls.Add(Me.Product_Price, 2, 13)
        Me.pnlFlds.Controls.Add(Me.Merchant_Fee, 3, 13)
        Me.pnlFlds.Controls.Add(Me.Sales_Tax, 1, 14)
        Me.pnlFlds.Controls.Add(Me.Total_Order, 2, 14)
        Me.pnlFlds.Controls.Add(Me.Net_Order, 3, 14)
        Me.pnlFlds.Controls.Add(Me.Label10, 0, 15)
        Me.pnlFlds.Controls.Add(Me.Comments, 1, 15)
        Me.pnlFlds.Controls.Add(Me.Website, 2, 7)
        Me.pnlFlds.Controls.Add(Me.Country, 1, 7)
        Me.pnlFlds.Controls.Add(Me.Label15, 0, 1)
        Me.pnlFlds.Controls.Add(Me.Merchant_Name, 1, 1)
        Me.pnlFlds.Controls.Add(Me.TableLayoutPanel1, 0, 11)
        Me.pnlFlds.Location = New System.Drawing.Point(153, 99)
        Me.pnlFlds.Name = "pnlFlds"
        Me.pnlFlds.RowCount = 16
        Me.pnlFlds.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.pnlFlds.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 30.0!))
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
        Me.pnlFlds.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.pnlFlds.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.pnlFlds.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.pnlFlds.Size = New System.Drawing.Size(500, 494)
        Me.pnlFlds.TabIndex = 0
        '
        'Fee_Formula
        '
        Me.Fee_Formula.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Fee_Formula.BackColor = System.Drawing.Color.White
        Me.Fee_Formula.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlFlds.SetColumnSpan(Me.Fee_Formula, 2)
        Me.Fee_Formula.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Fee_Formula.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Fee_Formula.ForeColor = System.Drawing.Color.MediumBlue
        Me.Fee_Formula.Location = New System.Drawing.Point(259, 29)
        Me.Fee_Formula.Name = "Fee_Formula"
        Me.Fee_Formula.Size = New System.Drawing.Size(238, 21)
        Me.Fee_Formula.TabIndex = 3
        '
        'License_Key_Sent
        '
        Me.License_Key_Sent.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.License_Key_Sent.AutoSize = True
        Me.License_Key_Sent.BackColor = System.Drawing.Color.Transparent
        Me.pnlFlds.SetColumnSpan(Me.License_Key_Sent, 2)
        Me.License_Key_Sent.Location = New System.Drawing.Point(148, 3)
        Me.License_Key_Sent.Name = "License_Key_Sent"
        Me.License_Key_Sent.Size = New System.Drawing.Size(156, 19)
        Me.License_Key_Sent.TabIndex = 0
        Me.License_Key_Sent.Text = "License Has Been Sent"
        Me.License_Key_Sent.UseVisualStyleBackColor = False
        '
        'IsActive
        '
        Me.IsActive.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.IsActive.AutoSize = True
        Me.IsActive.BackColor = System.Drawing.Color.Transparent
        Me.IsActive.Location = New System.Drawing.Point(370, 3)
        Me.IsActive.Name = "IsActive"
        Me.IsActive.Size = New System.Drawing.Size(112, 19)
        Me.IsActive.TabIndex = 1
        Me.IsActive.Text = "Record Is Active"
        Me.IsActive.UseVisualStyleBackColor = False
        '
        'Label3
        '
        Me.Label3.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Cursor = System.Windows.Forms.Cursors.Arrow
        Me.Label3.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.Black
        Me.Label3.Location = New System.Drawing.Point(3, 62)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(88, 15)
        Me.Label3.TabIndex = 10
        Me.Label3.Text = "Product Name"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Product_Name
        '
        Me.Product_Name.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Product_Name.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.Product_Name.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.Product_Name.BackColor = System.Drawing.Color.White
        Me.pnlFlds.SetColumnSpan(Me.Product_Name, 3)
        Me.Product_Name.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Product_Name.ForeColor = System.Drawing.Color.Black
        Me.Product_Name.FormattingEnabled = True
        Me.Product_Name.Location = New System.Drawing.Point(148, 58)
        Me.Product_Name.Name = "Product_Name"
        Me.Product_Name.Size = New System.Drawing.Size(349, 23)
        Me.Product_Name.TabIndex = 4
        '
        'Label1
        '
        Me.Label1.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Cursor = System.Windows.Forms.Cursors.Arrow
        Me.Label1.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.Black
        Me.Label1.Location = New System.Drawing.Point(3, 90)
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
        Me.Label2.Location = New System.Drawing.Point(3, 117)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(124, 15)
        Me.Label2.TabIndex = 165
        Me.Label2.Text = "First / MI / Last Name"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label4
        '
        Me.Label4.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Label4.AutoSize = True
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.Cursor = System.Windows.Forms.Cursors.Arrow
        Me.Label4.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.Black
        Me.Label4.Location = New System.Drawing.Point(3, 144)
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
        Me.Label5.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.Color.Black
        Me.Label5.Location = New System.Drawing.Point(3, 172)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(93, 15)
        Me.Label5.TabIndex = 170
        Me.Label5.Text = "City / State / Zip"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Company_Name
        '
        Me.Company_Name.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Company_Name.BackColor = System.Drawing.Color.White
        Me.Company_Name.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlFlds.SetColumnSpan(Me.Company_Name, 3)
        Me.Company_Name.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Company_Name.ForeColor = System.Drawing.Color.Black
        Me.Company_Name.Location = New System.Drawing.Point(148, 87)
        Me.Company_Name.Name = "Company_Name"
        Me.Company_Name.Size = New System.Drawing.Size(349, 21)
        Me.Company_Name.TabIndex = 5
        '
        'First_Name
        '
        Me.First_Name.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.First_Name.BackColor = System.Drawing.Color.White
        Me.First_Name.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.First_Name.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.First_Name.ForeColor = System.Drawing.Color.Black
        Me.First_Name.Location = New System.Drawing.Point(148, 114)
        Me.First_Name.Name = "First_Name"
        Me.First_Name.Size = New System.Drawing.Size(105, 21)
        Me.First_Name.TabIndex = 6
        '
        'Middle_Name
        '
        Me.Middle_Name.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Middle_Name.BackColor = System.Drawing.Color.White
        Me.Middle_Name.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Middle_Name.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Middle_Name.ForeColor = System.Drawing.Color.Black
        Me.Middle_Name.Location = New System.Drawing.Point(259, 114)
        Me.Middle_Name.Name = "Middle_Name"
        Me.Middle_Name.Size = New System.Drawing.Size(105, 21)
        Me.Middle_Name.TabIndex = 7
        '
        'Last_Name
        '
        Me.Last_Name.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Last_Name.BackColor = System.Drawing.Color.White
        Me.Last_Name.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Last_Name.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Last_Name.ForeColor = System.Drawing.Color.Black
        Me.Last_Name.Location = New System.Drawing.Point(370, 114)
        Me.Last_Name.Name = "Last_Name"
        Me.Last_Name.Size = New System.Drawing.Size(127, 21)
        Me.Last_Name.TabIndex = 8
        '
        'Address
        '
        Me.Address.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Address.BackColor = System.Drawing.Color.White
        Me.Address.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlFlds.SetColumnSpan(Me.Address, 3)
        Me.Address.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Address.ForeColor = System.Drawing.Color.Black
        Me.Address.Location = New System.Drawing.Point(148, 141)
        Me.Address.Name = "Address"
        Me.Address.Size = New System.Drawing.Size(349, 21)
        Me.Address.TabIndex = 9
        '
        'City_Name
        '
        Me.City_Name.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.City_Name.BackColor = System.Drawing.Color.White
        Me.City_Name.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.City_Name.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.City_Name.ForeColor = System.Drawing.Color.Black
        Me.City_Name.Location = New System.Drawing.Point(148, 169)
        Me.City_Name.Name = "City_Name"
        Me.City_Name.Size = New System.Drawing.Size(105, 21)
        Me.City_Name.TabIndex = 10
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
        Me.State_Name.Location = New System.Drawing.Point(259, 168)
        Me.State_Name.Name = "State_Name"
        Me.State_Name.Size = New System.Drawing.Size(105, 23)
        Me.State_Name.TabIndex = 11
        '
        'Zip_Code
        '
        Me.Zip_Code.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Zip_Code.BackColor = System.Drawing.Color.White
        Me.Zip_Code.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Zip_Code.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Zip_Code.ForeColor = System.Drawing.Color.Black
        Me.Zip_Code.Location = New System.Drawing.Point(370, 169)
        Me.Zip_Code.Name = "Zip_Code"
        Me.Zip_Code.Size = New System.Drawing.Size(127, 21)
        Me.Zip_Code.TabIndex = 12
        '
        'Label7
        '
        Me.Label7.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Label7.AutoSize = True
        Me.Label7.BackColor = System.Drawing.Color.Transparent
        Me.Label7.Cursor = System.Windows.Forms.Cursors.Arrow
        Me.Label7.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.ForeColor = System.Drawing.Color.Black
        Me.Label7.Location = New System.Drawing.Point(3, 200)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(103, 15)
        Me.Label7.TabIndex = 179
        Me.Label7.Text = "Country / Website"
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
        Me.Label8.Location = New System.Drawing.Point(3, 227)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(87, 15)
        Me.Label8.TabIndex = 180
        Me.Label8.Text = "Email Address"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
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
        Me.Main_Email_Address.Location = New System.Drawing.Point(148, 224)
        Me.Main_Email_Address.Name = "Main_Email_Address"
        Me.Main_Email_Address.Size = New System.Drawing.Size(349, 21)
        Me.Main_Email_Address.TabIndex = 15
        '
        'Label9
        '
        Me.Label9.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Label9.AutoSize = True
        Me.Label9.BackColor = System.Drawing.Color.Transparent
        Me.Label9.Cursor = System.Windows.Forms.Cursors.Arrow
        Me.Label9.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.ForeColor = System.Drawing.Color.Black
        Me.Label9.Location = New System.Drawing.Point(3, 254)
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
        Me.Cell_Phone.Location = New System.Drawing.Point(148, 251)
        Me.Cell_Phone.Name = "Cell_Phone"
        Me.Cell_Phone.Size = New System.Drawing.Size(105, 21)
        Me.Cell_Phone.TabIndex = 16
        '
        'Home_Phone
        '
        Me.Home_Phone.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Home_Phone.BackColor = System.Drawing.Color.White
        Me.Home_Phone.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Home_Phone.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Home_Phone.ForeColor = System.Drawing.Color.Black
        Me.Home_Phone.Location = New System.Drawing.Point(259, 251)
        Me.Home_Phone.Name = "Home_Phone"
        Me.Home_Phone.Size = New System.Drawing.Size(105, 21)
        Me.Home_Phone.TabIndex = 17
        '
        'Work_Phone
        '
        Me.Work_Phone.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Work_Phone.BackColor = System.Drawing.Color.White
        Me.Work_Phone.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Work_Phone.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Work_Phone.ForeColor = System.Drawing.Color.Black
        Me.Work_Phone.Location = New System.Drawing.Point(370, 251)
        Me.Work_Phone.Name = "Work_Phone"
        Me.Work_Phone.Size = New System.Drawing.Size(127, 21)
        Me.Work_Phone.TabIndex = 18
        '
        'License_Key
        '
        Me.License_Key.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.License_Key.BackColor = System.Drawing.Color.White
        Me.License_Key.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlFlds.SetColumnSpan(Me.License_Key, 3)
        Me.License_Key.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.License_Key.ForeColor = System.Drawing.Color.Black
        Me.License_Key.Location = New System.Drawing.Point(148, 278)
        Me.License_Key.Name = "License_Key"
        Me.License_Key.Size = New System.Drawing.Size(349, 21)
        Me.License_Key.TabIndex = 19
        '
        'Label6
        '
        Me.Label6.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Label6.AutoSize = True
        Me.Label6.BackColor = System.Drawing.Color.Transparent
        Me.Label6.Cursor = System.Windows.Forms.Cursors.Arrow
        Me.Label6.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.Color.Black
        Me.Label6.Location = New System.Drawing.Point(3, 281)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(74, 15)
        Me.Label6.TabIndex = 171
        Me.Label6.Text = "License Key"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Outlook_Msg_KeyID
        '
        Me.Outlook_Msg_KeyID.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Outlook_Msg_KeyID.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Outlook_Msg_KeyID.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlFlds.SetColumnSpan(Me.Outlook_Msg_KeyID, 3)
        Me.Outlook_Msg_KeyID.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Outlook_Msg_KeyID.ForeColor = System.Drawing.Color.Red
        Me.Outlook_Msg_KeyID.Location = New System.Drawing.Point(148, 305)
        Me.Outlook_Msg_KeyID.Multiline = True
        Me.Outlook_Msg_KeyID.Name = "Outlook_Msg_KeyID"
        Me.Outlook_Msg_KeyID.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.Outlook_Msg_KeyID.Size = New System.Drawing.Size(349, 53)
        Me.Outlook_Msg_KeyID.TabIndex = 20
        '
        'Label12
        '
        Me.Label12.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Label12.AutoSize = True
        Me.Label12.BackColor = System.Drawing.Color.Transparent
        Me.Label12.Cursor = System.Windows.Forms.Cursors.Arrow
        Me.Label12.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.ForeColor = System.Drawing.Color.Black
        Me.Label12.Location = New System.Drawing.Point(3, 367)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(122, 15)
        Me.Label12.TabIndex = 188
        Me.Label12.Text = "Transaction ID / Date"
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label13
        '
        Me.Label13.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Label13.AutoSize = True
        Me.Label13.BackColor = System.Drawing.Color.Transparent
        Me.Label13.Cursor = System.Windows.Forms.Cursors.Arrow
        Me.Label13.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.ForeColor = System.Drawing.Color.Black
        Me.Label13.Location = New System.Drawing.Point(3, 394)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(130, 15)
        Me.Label13.TabIndex = 189
        Me.Label13.Text = "Qty / Price / Merch. Fee"
        Me.Label13.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label14
        '
        Me.Label14.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Label14.AutoSize = True
        Me.Label14.BackColor = System.Drawing.Color.Transparent
        Me.Label14.Cursor = System.Windows.Forms.Cursors.Arrow
        Me.Label14.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.ForeColor = System.Drawing.Color.Black
        Me.Label14.Location = New System.Drawing.Point(3, 421)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(115, 15)
        Me.Label14.TabIndex = 190
        Me.Label14.Text = "S.Tax / TOTAL / NET"
        Me.Label14.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Merchant_Transaction_ID
        '
        Me.Merchant_Transaction_ID.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Merchant_Transaction_ID.BackColor = System.Drawing.Color.White
        Me.Merchant_Transaction_ID.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlFlds.SetColumnSpan(Me.Merchant_Transaction_ID, 2)
        Me.Merchant_Transaction_ID.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Merchant_Transaction_ID.ForeColor = System.Drawing.Color.Black
        Me.Merchant_Transaction_ID.Location = New System.Drawing.Point(148, 364)
        Me.Merchant_Transaction_ID.Name = "Merchant_Transaction_ID"
        Me.Merchant_Transaction_ID.Size = New System.Drawing.Size(216, 21)
        Me.Merchant_Transaction_ID.TabIndex = 21
        '
        'Transaction_Date
        '
        Me.Transaction_Date.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Transaction_Date.BackColor = System.Drawing.Color.White
        Me.Transaction_Date.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Transaction_Date.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Transaction_Date.ForeColor = System.Drawing.Color.Black
        Me.Transaction_Date.Location = New System.Drawing.Point(370, 364)
        Me.Transaction_Date.Name = "Transaction_Date"
        Me.Transaction_Date.Size = New System.Drawing.Size(127, 21)
        Me.Transaction_Date.TabIndex = 22
        '
        'Product_Qty
        '
        Me.Product_Qty.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Product_Qty.BackColor = System.Drawing.Color.White
        Me.Product_Qty.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Product_Qty.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Product_Qty.ForeColor = System.Drawing.Color.Black
        Me.Product_Qty.Location = New System.Drawing.Point(148, 391)
        Me.Product_Qty.Name = "Product_Qty"
        Me.Product_Qty.Size = New System.Drawing.Size(105, 21)
        Me.Product_Qty.TabIndex = 23
        Me.Product_Qty.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Product_Price
        '
        Me.Product_Price.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Product_Price.BackColor = System.Drawing.Color.White
        Me.Product_Price.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Product_Price.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Product_Price.ForeColor = System.Drawing.Color.Black
        Me.Product_Price.Location = New System.Drawing.Point(259, 391)
        Me.Product_Price.Name = "Product_Price"
        Me.Product_Price.Size = New System.Drawing.Size(105, 21)
        Me.Product_Price.TabIndex = 24
        Me.Product_Price.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Merchant_Fee
        '
        Me.Merchant_Fee.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Merchant_Fee.BackColor = System.Drawing.Color.White
        Me.Merchant_Fee.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Merchant_Fee.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Merchant_Fee.ForeColor = System.Drawing.Color.Black
        Me.Merchant_Fee.Location = New System.Drawing.Point(370, 391)
        Me.Merchant_Fee.Name = "Merchant_Fee"
        Me.Merchant_Fee.Size = New System.Drawing.Size(127, 21)
        Me.Merchant_Fee.TabIndex = 25
        Me.Merchant_Fee.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Sales_Tax
        '
        Me.Sales_Tax.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Sales_Tax.BackColor = System.Drawing.Color.White
        Me.Sales_Tax.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Sales_Tax.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Sales_Tax.ForeColor = System.Drawing.Color.Black
        Me.Sales_Tax.Location = New System.Drawing.Point(148, 418)
        Me.Sales_Tax.Name = "Sales_Tax"
        Me.Sales_Tax.Size = New System.Drawing.Size(105, 21)
        Me.Sales_Tax.TabIndex = 26
        Me.Sales_Tax.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Total_Order
        '
        Me.Total_Order.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Total_Order.BackColor = System.Drawing.Color.White
        Me.Total_Order.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Total_Order.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Total_Order.ForeColor = System.Drawing.Color.Black
        Me.Total_Order.Location = New System.Drawing.Point(259, 418)
        Me.Total_Order.Name = "Total_Order"
        Me.Total_Order.Size = New System.Drawing.Size(105, 21)
        Me.Total_Order.TabIndex = 27
        Me.Total_Order.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Net_Order
        '
        Me.Net_Order.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Net_Order.BackColor = System.Drawing.Color.White
        Me.Net_Order.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Net_Order.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Net_Order.ForeColor = System.Drawing.Color.Black
        Me.Net_Order.Location = New System.Drawing.Point(370, 418)
        Me.Net_Order.Name = "Net_Order"
        Me.Net_Order.Size = New System.Drawing.Size(127, 21)
        Me.Net_Order.TabIndex = 28
        Me.Net_Order.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label10
        '
        Me.Label10.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Label10.AutoSize = True
        Me.Label10.BackColor = System.Drawing.Color.Transparent
        Me.Label10.Cursor = System.Windows.Forms.Cursors.Arrow
        Me.Label10.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.ForeColor = System.Drawing.Color.Black
        Me.Label10.Location = New System.Drawing.Point(3, 460)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(129, 15)
        Me.Label10.TabIndex = 187
        Me.Label10.Text = "Comments or Notes >"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Comments
        '
        Me.Comments.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Comments.BackColor = System.Drawing.Color.White
        Me.Comments.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlFlds.SetColumnSpan(Me.Comments, 3)
        Me.Comments.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Comments.ForeColor = System.Drawing.Color.Black
        Me.Comments.Location = New System.Drawing.Point(148, 445)
        Me.Comments.Multiline = True
        Me.Comments.Name = "Comments"
        Me.Comments.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.Comments.Size = New System.Drawing.Size(349, 46)
        Me.Comments.TabIndex = 29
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
        Me.Website.Location = New System.Drawing.Point(259, 197)
        Me.Website.Name = "Website"
        Me.Website.Size = New System.Drawing.Size(238, 21)
        Me.Website.TabIndex = 14
        '
        'Country
        '
        Me.Country.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Country.BackColor = System.Drawing.Color.White
        Me.Country.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Country.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Country.ForeColor = System.Drawing.Color.Black
        Me.Country.Location = New System.Drawing.Point(148, 197)
        Me.Country.Name = "Country"
        Me.Country.Size = New System.Drawing.Size(105, 21)
        Me.Country.TabIndex = 13
        '
        'Label15
        '
        Me.Label15.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Label15.AutoSize = True
        Me.Label15.BackColor = System.Drawing.Color.Transparent
        Me.Label15.Cursor = System.Windows.Forms.Cursors.Arrow
        Me.Label15.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.ForeColor = System.Drawing.Color.Black
        Me.Label15.Location = New System.Drawing.Point(3, 32)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(139, 15)
        Me.Label15.TabIndex = 191
        Me.Label15.Text = "Merchant / Fee Formula"
        Me.Label15.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Merchant_Name
        '
        Me.Merchant_Name.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Merchant_Name.BackColor = System.Drawing.Color.White
        Me.Merchant_Name.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Merchant_Name.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Merchant_Name.ForeColor = System.Drawing.Color.Black
        Me.Merchant_Name.Location = New System.Drawing.Point(148, 29)
        Me.Merchant_Name.Name = "Merchant_Name"
        Me.Merchant_Name.Size = New System.Drawing.Size(105, 21)
        Me.Merchant_Name.TabIndex = 2
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.ColumnCount = 1
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel1.Controls.Add(Me.Label16, 0, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.Label11, 0, 0)
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(3, 305)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 2
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 25.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(129, 44)
        Me.TableLayoutPanel1.TabIndex = 192
        '
        'Label16
        '
        Me.Label16.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Label16.AutoSize = True
        Me.Label16.BackColor = System.Drawing.Color.Transparent
        Me.Label16.Cursor = System.Windows.Forms.Cursors.Arrow
        Me.Label16.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label16.ForeColor = System.Drawing.Color.Red
        Me.Label16.Location = New System.Drawing.Point(3, 27)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(111, 14)
        Me.Label16.TabIndex = 184
        Me.Label16.Text = "Dbl-Click Key to Open"
        Me.Label16.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label11
        '
        Me.Label11.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Label11.AutoSize = True
        Me.Label11.BackColor = System.Drawing.Color.Transparent
        Me.Label11.Cursor = System.Windows.Forms.Cursors.Arrow
        Me.Label11.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.ForeColor = System.Drawing.Color.Black
        Me.Label11.Location = New System.Drawing.Point(3, 5)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(118, 15)
        Me.Label11.TabIndex = 183
        Me.Label11.Text = "Outlook Message ID"
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'btnMove
        '
        Me.btnMove.BackColor = System.Drawing.Color.Transparent
        Me.btnMove.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnMove.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnMove.ForeColor = System.Drawing.Color.Black
        Me.btnMove.Location = New System.Drawing.Point(37, 352)
        Me.btnMove.Name = "btnMove"
        Me.btnMove.Size = New System.Drawing.Size(69, 38)
        Me.btnMove.TabIndex = 6
        Me.btnMove.Text = "Move"
        Me.btnMove.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Full_Name
        '
        Me.Full_Name.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Full_Name.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Full_Name.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Full_Name.ForeColor = System.Drawing.Color.Black
        Me.Full_Name.Location = New System.Drawing.Point(274, 612)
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
        Me.Full_Address.Location = New System.Drawing.Point(389, 612)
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
        Me.picHelp.Location = New System.Drawing.Point(271, 49)
        Me.picHelp.Name = "picHelp"
        Me.picHelp.Size = New System.Drawing.Size(32, 32)
        Me.picHelp.TabIndex = 162
        Me.picHelp.TabStop = False
        '
        'Key_Code_Generator
        '
        Me.Key_Code_Generator.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Key_Code_Generator.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Key_Code_Generator.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Key_Code_Generator.ForeColor = System.Drawing.Color.Black
        Me.Key_Code_Generator.Location = New System.Drawing.Point(493, 612)
        Me.Key_Code_Generator.Name = "Key_Code_Generator"
        Me.Key_Code_Generator.Size = New System.Drawing.Size(81, 21)
        Me.Key_Code_Generator.TabIndex = 163
        Me.Key_Code_Generator.TabStop = False
        Me.Key_Code_Generator.Visible = False
        '
        'btnProduct
        '
        Me.btnProduct.BackColor = System.Drawing.Color.Transparent
        Me.btnProduct.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnProduct.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnProduct.ForeColor = System.Drawing.Color.White
        Me.btnProduct.Location = New System.Drawing.Point(708, 249)
        Me.btnProduct.Name = "btnProduct"
        Me.btnProduct.Size = New System.Drawing.Size(61, 38)
        Me.btnProduct.TabIndex = 1
        Me.btnProduct.Text = "Add Product"
        Me.btnProduct.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Transaction_Quarter
        '
        Me.Transaction_Quarter.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Transaction_Quarter.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Transaction_Quarter.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Transaction_Quarter.ForeColor = System.Drawing.Color.Black
        Me.Transaction_Quarter.Location = New System.Drawing.Point(274, 639)
        Me.Transaction_Quarter.Name = "Transaction_Quarter"
        Me.Transaction_Quarter.Size = New System.Drawing.Size(59, 21)
        Me.Transaction_Quarter.TabIndex = 164
        Me.Transaction_Quarter.TabStop = False
        Me.Transaction_Quarter.Visible = False
        '
        'Transaction_Year
        '
        Me.Transaction_Year.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Transaction_Year.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Transaction_Year.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Transaction_Year.ForeColor = System.Drawing.Color.Black
        Me.Transaction_Year.Location = New System.Drawing.Point(345, 639)
        Me.Transaction_Year.Name = "Transaction_Year"
        Me.Transaction_Year.Size = New System.Drawing.Size(59, 21)
        Me.Transaction_Year.TabIndex = 165
        Me.Transaction_Year.TabStop = False
        Me.Transaction_Year.Visible = False
        '
        'Transaction_Year_Month
        '
        Me.Transaction_Year_Month.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Transaction_Year_Month.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Transaction_Year_Month.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Transaction_Year_Month.ForeColor = System.Drawing.Color.Black
        Me.Transaction_Year_Month.Location = New System.Drawing.Point(410, 639)
        Me.Transaction_Year_Month.Name = "Transaction_Year_Month"
        Me.Transaction_Year_Month.Size = New System.Drawing.Size(59, 21)
        Me.Transaction_Year_Month.TabIndex = 166
        Me.Transaction_Year_Month.TabStop = False
        Me.Transaction_Year_Month.Visible = False
        '
        'SalesBeans_ID
        '
        Me.SalesBeans_ID.BackColor = System.Drawing.Color.WhiteSmoke
        Me.SalesBeans_ID.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.SalesBeans_ID.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SalesBeans_ID.ForeColor = System.Drawing.Color.Black
        Me.SalesBeans_ID.Location = New System.Drawing.Point(475, 639)
        Me.SalesBeans_ID.Name = "SalesBeans_ID"
        Me.SalesBeans_ID.Size = New System.Drawing.Size(59, 21)
        Me.SalesBeans_ID.TabIndex = 167
        Me.SalesBeans_ID.TabStop = False
        Me.SalesBeans_ID.Visible = False
        '
        'btnLicenseKey
        '
        Me.btnLicenseKey.BackColor = System.Drawing.Color.Transparent
        Me.btnLicenseKey.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnLicenseKey.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnLicenseKey.ForeColor = System.Drawing.Color.White
        Me.btnLicenseKey.Location = New System.Drawing.Point(700, 310)
        Me.btnLicenseKey.Name = "btnLicenseKey"
        Me.btnLicenseKey.Size = New System.Drawing.Size(76, 38)
        Me.btnLicenseKey.TabIndex = 2
        Me.btnLicenseKey.Text = "New License Key"
        Me.btnLicenseKey.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'btnMsgID
        '
        Me.btnMsgID.BackColor = System.Drawing.Color.Transparent
        Me.btnMsgID.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnMsgID.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnMsgID.ForeColor = System.Drawing.Color.White
        Me.btnMsgID.Location = New System.Drawing.Point(700, 372)
        Me.btnMsgID.Name = "btnMsgID"
        Me.btnMsgID.Size = New System.Drawing.Size(76, 38)
        Me.btnMsgID.TabIndex = 3
        Me.btnMsgID.Text = "Update Message ID"
        Me.btnMsgID.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblCaption
        '
        Me.lblCaption.AutoSize = True
        Me.lblCaption.BackColor = System.Drawing.Color.Transparent
        Me.lblCaption.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblCaption.Font = New System.Drawing.Font("Arial", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCaption.ForeColor = System.Drawing.Color.Black
        Me.lblCaption.Location = New System.Drawing.Point(309, 53)
        Me.lblCaption.Name = "lblCaption"
        Me.lblCaption.Size = New System.Drawing.Size(192, 24)
        Me.lblCaption.TabIndex = 177
        Me.lblCaption.Text = "Add/Edit Sales Item"
        Me.lblCaption.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblCaption.UseMnemonic = False
        '
        'dlgSalesEdit
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.AutoScroll = True
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(190, Byte), Integer), CType(CType(190, Byte), Integer), CType(CType(190, Byte), Integer))
        Me.BackgroundImage = CType(resources.GetObject("$this.BackgroundImage"), System.Drawing.Image)
        Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.ClientSize = New System.Drawing.Size(805, 716)
        Me.Controls.Add(Me.lblCaption)
        Me.Controls.Add(Me.btnMsgID)
        Me.Controls.Add(Me.btnLicenseKey)
        Me.Controls.Add(Me.SalesBeans_ID)
        Me.Controls.Add(Me.Transaction_Year_Month)
        Me.Controls.Add(Me.Transaction_Year)
        Me.Controls.Add(Me.Transaction_Quarter)
        Me.Controls.Add(Me.btnProduct)
        Me.Controls.Add(Me.Key_Code_Generator)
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
        Me.Name = "dlgSalesEdit"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Edit Sales Record"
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
    Friend WithEvents Key_Code_Generator As System.Windows.Forms.TextBox
    Friend WithEvents IsActive As System.Windows.Forms.CheckBox
    Friend WithEvents Product_Name As System.Windows.Forms.ComboBox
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
    Friend WithEvents License_Key As System.Windows.Forms.TextBox
    Friend WithEvents Outlook_Msg_KeyID As System.Windows.Forms.TextBox
    Friend WithEvents Website As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Main_Email_Address As System.Windows.Forms.TextBox
    Friend WithEvents Cell_Phone As System.Windows.Forms.TextBox
    Friend WithEvents Home_Phone As System.Windows.Forms.TextBox
    Friend WithEvents Work_Phone As System.Windows.Forms.TextBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents btnProduct As System.Windows.Forms.Label
    Friend WithEvents License_Key_Sent As System.Windows.Forms.CheckBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Merchant_Transaction_ID As System.Windows.Forms.TextBox
    Friend WithEvents Transaction_Date As System.Windows.Forms.TextBox
    Friend WithEvents Transaction_Quarter As System.Windows.Forms.TextBox
    Friend WithEvents Transaction_Year As System.Windows.Forms.TextBox
    Friend WithEvents Transaction_Year_Month As System.Windows.Forms.TextBox
    Friend WithEvents Product_Qty As System.Windows.Forms.TextBox
    Friend WithEvents Product_Price As System.Windows.Forms.TextBox
    Friend WithEvents Merchant_Fee As System.Windows.Forms.TextBox
    Friend WithEvents Sales_Tax As System.Windows.Forms.TextBox
    Friend WithEvents Total_Order As System.Windows.Forms.TextBox
    Friend WithEvents Net_Order As System.Windows.Forms.TextBox
    Friend WithEvents SalesBeans_ID As System.Windows.Forms.TextBox
    Friend WithEvents Country As System.Windows.Forms.TextBox
    Friend WithEvents Fee_Formula As System.Windows.Forms.TextBox
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents Merchant_Name As System.Windows.Forms.TextBox
    Friend WithEvents btnLicenseKey As System.Windows.Forms.Label
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents btnMsgID As System.Windows.Forms.Label
    Friend WithEvents lblCaption As System.Windows.Forms.Label

End Class
