<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class dlgFinancials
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(dlgFinancials))
        Me.lblHelp = New System.Windows.Forms.Label()
        Me.tPnlTime = New System.Windows.Forms.TableLayoutPanel()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.txtTimeYears = New System.Windows.Forms.TextBox()
        Me.txtTimeMonths = New System.Windows.Forms.TextBox()
        Me.txtTimeMonthPymt = New System.Windows.Forms.TextBox()
        Me.txtTimeIntRate = New System.Windows.Forms.TextBox()
        Me.txtTimeAmount = New System.Windows.Forms.TextBox()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.tPnlSave = New System.Windows.Forms.TableLayoutPanel()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.txtSaveMonthlyAmt = New System.Windows.Forms.TextBox()
        Me.txtSaveYears = New System.Windows.Forms.TextBox()
        Me.txtSaveIntRate = New System.Windows.Forms.TextBox()
        Me.txtSaveAmount = New System.Windows.Forms.TextBox()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.tPnlFuture = New System.Windows.Forms.TableLayoutPanel()
        Me.txtFVMonthlyAmt = New System.Windows.Forms.TextBox()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.txtFVAmount = New System.Windows.Forms.TextBox()
        Me.txtFVYears = New System.Windows.Forms.TextBox()
        Me.txtFVIntRate = New System.Windows.Forms.TextBox()
        Me.txtFVPresentValue = New System.Windows.Forms.TextBox()
        Me.Label31 = New System.Windows.Forms.Label()
        Me.Label32 = New System.Windows.Forms.Label()
        Me.tPnlLoans = New System.Windows.Forms.TableLayoutPanel()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.txtTotalPymts = New System.Windows.Forms.TextBox()
        Me.txtMonths = New System.Windows.Forms.TextBox()
        Me.txtYears = New System.Windows.Forms.TextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.txtIntRate = New System.Windows.Forms.TextBox()
        Me.txtLoanAmt = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.txtTotalInt = New System.Windows.Forms.TextBox()
        Me.txtBalance = New System.Windows.Forms.TextBox()
        Me.txtPayment = New System.Windows.Forms.TextBox()
        Me.btnPrint = New System.Windows.Forms.Label()
        Me.btnClose = New System.Windows.Forms.Label()
        Me.btnClear = New System.Windows.Forms.Label()
        Me.btnCopy = New System.Windows.Forms.Label()
        Me.btnLoans = New System.Windows.Forms.Label()
        Me.btnTime = New System.Windows.Forms.Label()
        Me.btnSavings = New System.Windows.Forms.Label()
        Me.btnFuture = New System.Windows.Forms.Label()
        Me.btnMove = New System.Windows.Forms.Label()
        Me.btnCalculate = New System.Windows.Forms.Label()
        Me.picMinimize = New System.Windows.Forms.PictureBox()
        Me.picHelp = New System.Windows.Forms.PictureBox()
        Me.lblCaption = New System.Windows.Forms.Label()
        Me.tPnlTime.SuspendLayout()
        Me.tPnlSave.SuspendLayout()
        Me.tPnlFuture.SuspendLayout()
        Me.tPnlLoans.SuspendLayout()
        CType(Me.picMinimize, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picHelp, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'lblHelp
        '
        Me.lblHelp.BackColor = System.Drawing.Color.Transparent
        Me.lblHelp.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblHelp.ForeColor = System.Drawing.Color.White
        Me.lblHelp.Location = New System.Drawing.Point(170, 351)
        Me.lblHelp.Name = "lblHelp"
        Me.lblHelp.Size = New System.Drawing.Size(246, 49)
        Me.lblHelp.TabIndex = 25
        Me.lblHelp.Text = "Calculator Description"
        Me.lblHelp.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.lblHelp.UseMnemonic = False
        '
        'tPnlTime
        '
        Me.tPnlTime.AutoSize = True
        Me.tPnlTime.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.tPnlTime.BackColor = System.Drawing.Color.White
        Me.tPnlTime.ColumnCount = 2
        Me.tPnlTime.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.tPnlTime.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.tPnlTime.Controls.Add(Me.Label11, 0, 1)
        Me.tPnlTime.Controls.Add(Me.Label12, 0, 2)
        Me.tPnlTime.Controls.Add(Me.Label13, 0, 3)
        Me.tPnlTime.Controls.Add(Me.txtTimeYears, 1, 5)
        Me.tPnlTime.Controls.Add(Me.txtTimeMonths, 1, 4)
        Me.tPnlTime.Controls.Add(Me.txtTimeMonthPymt, 1, 3)
        Me.tPnlTime.Controls.Add(Me.txtTimeIntRate, 1, 2)
        Me.tPnlTime.Controls.Add(Me.txtTimeAmount, 1, 1)
        Me.tPnlTime.Controls.Add(Me.Label15, 0, 4)
        Me.tPnlTime.Controls.Add(Me.Label16, 0, 5)
        Me.tPnlTime.Controls.Add(Me.Label14, 0, 0)
        Me.tPnlTime.Location = New System.Drawing.Point(551, 14)
        Me.tPnlTime.Name = "tPnlTime"
        Me.tPnlTime.RowCount = 6
        Me.tPnlTime.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 25.0!))
        Me.tPnlTime.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.tPnlTime.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.tPnlTime.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.tPnlTime.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.tPnlTime.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.tPnlTime.Size = New System.Drawing.Size(242, 160)
        Me.tPnlTime.TabIndex = 10
        '
        'Label11
        '
        Me.Label11.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Label11.AutoSize = True
        Me.Label11.BackColor = System.Drawing.Color.Transparent
        Me.Label11.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.ForeColor = System.Drawing.Color.Black
        Me.Label11.Location = New System.Drawing.Point(3, 31)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(79, 15)
        Me.Label11.TabIndex = 27
        Me.Label11.Text = "Loan Amount"
        '
        'Label12
        '
        Me.Label12.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Label12.AutoSize = True
        Me.Label12.BackColor = System.Drawing.Color.Transparent
        Me.Label12.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.ForeColor = System.Drawing.Color.Black
        Me.Label12.Location = New System.Drawing.Point(3, 58)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(77, 15)
        Me.Label12.TabIndex = 28
        Me.Label12.Text = "Interest Rate"
        '
        'Label13
        '
        Me.Label13.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Label13.AutoSize = True
        Me.Label13.BackColor = System.Drawing.Color.Transparent
        Me.Label13.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.ForeColor = System.Drawing.Color.Black
        Me.Label13.Location = New System.Drawing.Point(3, 85)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(99, 15)
        Me.Label13.TabIndex = 29
        Me.Label13.Text = "Monthly Payment"
        '
        'txtTimeYears
        '
        Me.txtTimeYears.BackColor = System.Drawing.Color.WhiteSmoke
        Me.txtTimeYears.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtTimeYears.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTimeYears.ForeColor = System.Drawing.Color.Black
        Me.txtTimeYears.Location = New System.Drawing.Point(117, 136)
        Me.txtTimeYears.Name = "txtTimeYears"
        Me.txtTimeYears.ReadOnly = True
        Me.txtTimeYears.Size = New System.Drawing.Size(121, 21)
        Me.txtTimeYears.TabIndex = 4
        Me.txtTimeYears.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtTimeMonths
        '
        Me.txtTimeMonths.BackColor = System.Drawing.Color.WhiteSmoke
        Me.txtTimeMonths.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtTimeMonths.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTimeMonths.ForeColor = System.Drawing.Color.Black
        Me.txtTimeMonths.Location = New System.Drawing.Point(117, 109)
        Me.txtTimeMonths.Name = "txtTimeMonths"
        Me.txtTimeMonths.ReadOnly = True
        Me.txtTimeMonths.Size = New System.Drawing.Size(121, 21)
        Me.txtTimeMonths.TabIndex = 3
        Me.txtTimeMonths.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtTimeMonthPymt
        '
        Me.txtTimeMonthPymt.BackColor = System.Drawing.Color.White
        Me.txtTimeMonthPymt.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtTimeMonthPymt.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTimeMonthPymt.ForeColor = System.Drawing.Color.Black
        Me.txtTimeMonthPymt.Location = New System.Drawing.Point(117, 82)
        Me.txtTimeMonthPymt.Name = "txtTimeMonthPymt"
        Me.txtTimeMonthPymt.Size = New System.Drawing.Size(122, 21)
        Me.txtTimeMonthPymt.TabIndex = 2
        Me.txtTimeMonthPymt.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtTimeIntRate
        '
        Me.txtTimeIntRate.BackColor = System.Drawing.Color.White
        Me.txtTimeIntRate.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtTimeIntRate.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTimeIntRate.ForeColor = System.Drawing.Color.Black
        Me.txtTimeIntRate.Location = New System.Drawing.Point(117, 55)
        Me.txtTimeIntRate.Name = "txtTimeIntRate"
        Me.txtTimeIntRate.Size = New System.Drawing.Size(122, 21)
        Me.txtTimeIntRate.TabIndex = 1
        Me.txtTimeIntRate.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtTimeAmount
        '
        Me.txtTimeAmount.BackColor = System.Drawing.Color.White
        Me.txtTimeAmount.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtTimeAmount.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTimeAmount.ForeColor = System.Drawing.Color.Black
        Me.txtTimeAmount.Location = New System.Drawing.Point(117, 28)
        Me.txtTimeAmount.Name = "txtTimeAmount"
        Me.txtTimeAmount.Size = New System.Drawing.Size(122, 21)
        Me.txtTimeAmount.TabIndex = 0
        Me.txtTimeAmount.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label15
        '
        Me.Label15.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Label15.AutoSize = True
        Me.Label15.BackColor = System.Drawing.Color.Transparent
        Me.Label15.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.ForeColor = System.Drawing.Color.Black
        Me.Label15.Location = New System.Drawing.Point(3, 112)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(108, 15)
        Me.Label15.TabIndex = 30
        Me.Label15.Text = "Number of Months"
        '
        'Label16
        '
        Me.Label16.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Label16.AutoSize = True
        Me.Label16.BackColor = System.Drawing.Color.Transparent
        Me.Label16.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label16.ForeColor = System.Drawing.Color.Black
        Me.Label16.Location = New System.Drawing.Point(3, 139)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(99, 15)
        Me.Label16.TabIndex = 31
        Me.Label16.Text = "Number of Years"
        '
        'Label14
        '
        Me.Label14.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Label14.AutoSize = True
        Me.Label14.BackColor = System.Drawing.Color.Transparent
        Me.tPnlTime.SetColumnSpan(Me.Label14, 2)
        Me.Label14.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.ForeColor = System.Drawing.Color.Black
        Me.Label14.Location = New System.Drawing.Point(3, 5)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(186, 14)
        Me.Label14.TabIndex = 38
        Me.Label14.Text = "Calculate Time To Pay Off A Loan"
        '
        'tPnlSave
        '
        Me.tPnlSave.AutoSize = True
        Me.tPnlSave.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.tPnlSave.BackColor = System.Drawing.Color.White
        Me.tPnlSave.ColumnCount = 2
        Me.tPnlSave.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.tPnlSave.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.tPnlSave.Controls.Add(Me.Label17, 0, 0)
        Me.tPnlSave.Controls.Add(Me.Label20, 0, 2)
        Me.tPnlSave.Controls.Add(Me.Label21, 0, 3)
        Me.tPnlSave.Controls.Add(Me.txtSaveMonthlyAmt, 1, 4)
        Me.tPnlSave.Controls.Add(Me.txtSaveYears, 1, 3)
        Me.tPnlSave.Controls.Add(Me.txtSaveIntRate, 1, 2)
        Me.tPnlSave.Controls.Add(Me.txtSaveAmount, 1, 1)
        Me.tPnlSave.Controls.Add(Me.Label22, 0, 4)
        Me.tPnlSave.Controls.Add(Me.Label19, 0, 1)
        Me.tPnlSave.Location = New System.Drawing.Point(551, 202)
        Me.tPnlSave.Name = "tPnlSave"
        Me.tPnlSave.RowCount = 5
        Me.tPnlSave.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 25.0!))
        Me.tPnlSave.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.tPnlSave.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.tPnlSave.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.tPnlSave.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.tPnlSave.Size = New System.Drawing.Size(242, 133)
        Me.tPnlSave.TabIndex = 11
        '
        'Label17
        '
        Me.Label17.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Label17.AutoSize = True
        Me.Label17.BackColor = System.Drawing.Color.Transparent
        Me.tPnlSave.SetColumnSpan(Me.Label17, 2)
        Me.Label17.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label17.ForeColor = System.Drawing.Color.Black
        Me.Label17.Location = New System.Drawing.Point(3, 5)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(150, 14)
        Me.Label17.TabIndex = 38
        Me.Label17.Text = "Calculate Monthly Savings"
        '
        'Label19
        '
        Me.Label19.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Label19.AutoSize = True
        Me.Label19.BackColor = System.Drawing.Color.Transparent
        Me.Label19.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label19.ForeColor = System.Drawing.Color.Black
        Me.Label19.Location = New System.Drawing.Point(3, 31)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(77, 15)
        Me.Label19.TabIndex = 27
        Me.Label19.Text = "Goal Amount"
        '
        'Label20
        '
        Me.Label20.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Label20.AutoSize = True
        Me.Label20.BackColor = System.Drawing.Color.Transparent
        Me.Label20.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label20.ForeColor = System.Drawing.Color.Black
        Me.Label20.Location = New System.Drawing.Point(3, 58)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(77, 15)
        Me.Label20.TabIndex = 28
        Me.Label20.Text = "Interest Rate"
        '
        'Label21
        '
        Me.Label21.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Label21.AutoSize = True
        Me.Label21.BackColor = System.Drawing.Color.Transparent
        Me.Label21.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label21.ForeColor = System.Drawing.Color.Black
        Me.Label21.Location = New System.Drawing.Point(3, 85)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(99, 15)
        Me.Label21.TabIndex = 29
        Me.Label21.Text = "Number of Years"
        '
        'txtSaveMonthlyAmt
        '
        Me.txtSaveMonthlyAmt.BackColor = System.Drawing.Color.WhiteSmoke
        Me.txtSaveMonthlyAmt.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtSaveMonthlyAmt.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSaveMonthlyAmt.ForeColor = System.Drawing.Color.Black
        Me.txtSaveMonthlyAmt.Location = New System.Drawing.Point(108, 109)
        Me.txtSaveMonthlyAmt.Name = "txtSaveMonthlyAmt"
        Me.txtSaveMonthlyAmt.ReadOnly = True
        Me.txtSaveMonthlyAmt.Size = New System.Drawing.Size(131, 21)
        Me.txtSaveMonthlyAmt.TabIndex = 3
        Me.txtSaveMonthlyAmt.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtSaveYears
        '
        Me.txtSaveYears.BackColor = System.Drawing.Color.White
        Me.txtSaveYears.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtSaveYears.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSaveYears.ForeColor = System.Drawing.Color.Black
        Me.txtSaveYears.Location = New System.Drawing.Point(108, 82)
        Me.txtSaveYears.Name = "txtSaveYears"
        Me.txtSaveYears.Size = New System.Drawing.Size(131, 21)
        Me.txtSaveYears.TabIndex = 2
        Me.txtSaveYears.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtSaveIntRate
        '
        Me.txtSaveIntRate.BackColor = System.Drawing.Color.White
        Me.txtSaveIntRate.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtSaveIntRate.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSaveIntRate.ForeColor = System.Drawing.Color.Black
        Me.txtSaveIntRate.Location = New System.Drawing.Point(108, 55)
        Me.txtSaveIntRate.Name = "txtSaveIntRate"
        Me.txtSaveIntRate.Size = New System.Drawing.Size(131, 21)
        Me.txtSaveIntRate.TabIndex = 1
        Me.txtSaveIntRate.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtSaveAmount
        '
        Me.txtSaveAmount.BackColor = System.Drawing.Color.White
        Me.txtSaveAmount.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtSaveAmount.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSaveAmount.ForeColor = System.Drawing.Color.Black
        Me.txtSaveAmount.Location = New System.Drawing.Point(108, 28)
        Me.txtSaveAmount.Name = "txtSaveAmount"
        Me.txtSaveAmount.Size = New System.Drawing.Size(131, 21)
        Me.txtSaveAmount.TabIndex = 0
        Me.txtSaveAmount.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label22
        '
        Me.Label22.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Label22.AutoSize = True
        Me.Label22.BackColor = System.Drawing.Color.Transparent
        Me.Label22.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label22.ForeColor = System.Drawing.Color.Black
        Me.Label22.Location = New System.Drawing.Point(3, 112)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(92, 15)
        Me.Label22.TabIndex = 30
        Me.Label22.Text = "Monthly Amount"
        '
        'tPnlFuture
        '
        Me.tPnlFuture.AutoSize = True
        Me.tPnlFuture.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.tPnlFuture.BackColor = System.Drawing.Color.White
        Me.tPnlFuture.ColumnCount = 2
        Me.tPnlFuture.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.tPnlFuture.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.tPnlFuture.Controls.Add(Me.txtFVMonthlyAmt, 1, 4)
        Me.tPnlFuture.Controls.Add(Me.Label23, 0, 0)
        Me.tPnlFuture.Controls.Add(Me.Label24, 0, 1)
        Me.tPnlFuture.Controls.Add(Me.Label25, 0, 2)
        Me.tPnlFuture.Controls.Add(Me.Label26, 0, 3)
        Me.tPnlFuture.Controls.Add(Me.txtFVAmount, 1, 5)
        Me.tPnlFuture.Controls.Add(Me.txtFVYears, 1, 3)
        Me.tPnlFuture.Controls.Add(Me.txtFVIntRate, 1, 2)
        Me.tPnlFuture.Controls.Add(Me.txtFVPresentValue, 1, 1)
        Me.tPnlFuture.Controls.Add(Me.Label31, 0, 4)
        Me.tPnlFuture.Controls.Add(Me.Label32, 0, 5)
        Me.tPnlFuture.Location = New System.Drawing.Point(551, 358)
        Me.tPnlFuture.Name = "tPnlFuture"
        Me.tPnlFuture.RowCount = 6
        Me.tPnlFuture.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 25.0!))
        Me.tPnlFuture.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.tPnlFuture.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.tPnlFuture.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.tPnlFuture.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.tPnlFuture.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.tPnlFuture.Size = New System.Drawing.Size(242, 160)
        Me.tPnlFuture.TabIndex = 12
        '
        'txtFVMonthlyAmt
        '
        Me.txtFVMonthlyAmt.BackColor = System.Drawing.Color.White
        Me.txtFVMonthlyAmt.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtFVMonthlyAmt.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtFVMonthlyAmt.ForeColor = System.Drawing.Color.Black
        Me.txtFVMonthlyAmt.Location = New System.Drawing.Point(116, 109)
        Me.txtFVMonthlyAmt.Name = "txtFVMonthlyAmt"
        Me.txtFVMonthlyAmt.Size = New System.Drawing.Size(123, 21)
        Me.txtFVMonthlyAmt.TabIndex = 3
        Me.txtFVMonthlyAmt.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label23
        '
        Me.Label23.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Label23.AutoSize = True
        Me.Label23.BackColor = System.Drawing.Color.Transparent
        Me.tPnlFuture.SetColumnSpan(Me.Label23, 2)
        Me.Label23.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label23.ForeColor = System.Drawing.Color.Black
        Me.Label23.Location = New System.Drawing.Point(3, 5)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(129, 14)
        Me.Label23.TabIndex = 38
        Me.Label23.Text = "Calculate Future Value"
        '
        'Label24
        '
        Me.Label24.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Label24.AutoSize = True
        Me.Label24.BackColor = System.Drawing.Color.Transparent
        Me.Label24.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label24.ForeColor = System.Drawing.Color.Black
        Me.Label24.Location = New System.Drawing.Point(3, 31)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(83, 15)
        Me.Label24.TabIndex = 27
        Me.Label24.Text = "Present Value"
        '
        'Label25
        '
        Me.Label25.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Label25.AutoSize = True
        Me.Label25.BackColor = System.Drawing.Color.Transparent
        Me.Label25.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label25.ForeColor = System.Drawing.Color.Black
        Me.Label25.Location = New System.Drawing.Point(3, 58)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(101, 15)
        Me.Label25.TabIndex = 28
        Me.Label25.Text = "Interest Rate APY"
        '
        'Label26
        '
        Me.Label26.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Label26.AutoSize = True
        Me.Label26.BackColor = System.Drawing.Color.Transparent
        Me.Label26.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label26.ForeColor = System.Drawing.Color.Black
        Me.Label26.Location = New System.Drawing.Point(3, 85)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(84, 15)
        Me.Label26.TabIndex = 29
        Me.Label26.Text = "Years To Save"
        '
        'txtFVAmount
        '
        Me.txtFVAmount.BackColor = System.Drawing.Color.WhiteSmoke
        Me.txtFVAmount.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtFVAmount.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtFVAmount.ForeColor = System.Drawing.Color.Black
        Me.txtFVAmount.Location = New System.Drawing.Point(116, 136)
        Me.txtFVAmount.Name = "txtFVAmount"
        Me.txtFVAmount.ReadOnly = True
        Me.txtFVAmount.Size = New System.Drawing.Size(123, 21)
        Me.txtFVAmount.TabIndex = 4
        Me.txtFVAmount.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtFVYears
        '
        Me.txtFVYears.BackColor = System.Drawing.Color.White
        Me.txtFVYears.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtFVYears.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtFVYears.ForeColor = System.Drawing.Color.Black
        Me.txtFVYears.Location = New System.Drawing.Point(116, 82)
        Me.txtFVYears.Name = "txtFVYears"
        Me.txtFVYears.Size = New System.Drawing.Size(123, 21)
        Me.txtFVYears.TabIndex = 2
        Me.txtFVYears.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtFVIntRate
        '
        Me.txtFVIntRate.BackColor = System.Drawing.Color.White
        Me.txtFVIntRate.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtFVIntRate.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtFVIntRate.ForeColor = System.Drawing.Color.Black
        Me.txtFVIntRate.Location = New System.Drawing.Point(116, 55)
        Me.txtFVIntRate.Name = "txtFVIntRate"
        Me.txtFVIntRate.Size = New System.Drawing.Size(123, 21)
        Me.txtFVIntRate.TabIndex = 1
        Me.txtFVIntRate.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtFVPresentValue
        '
        Me.txtFVPresentValue.BackColor = System.Drawing.Color.White
        Me.txtFVPresentValue.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtFVPresentValue.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtFVPresentValue.ForeColor = System.Drawing.Color.Black
        Me.txtFVPresentValue.Location = New System.Drawing.Point(116, 28)
        Me.txtFVPresentValue.Name = "txtFVPresentValue"
        Me.txtFVPresentValue.Size = New System.Drawing.Size(123, 21)
        Me.txtFVPresentValue.TabIndex = 0
        Me.txtFVPresentValue.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label31
        '
        Me.Label31.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Label31.AutoSize = True
        Me.Label31.BackColor = System.Drawing.Color.Transparent
        Me.Label31.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label31.ForeColor = System.Drawing.Color.Black
        Me.Label31.Location = New System.Drawing.Point(3, 112)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(107, 15)
        Me.Label31.TabIndex = 30
        Me.Label31.Text = "Amount Per Month"
        '
        'Label32
        '
        Me.Label32.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Label32.AutoSize = True
        Me.Label32.BackColor = System.Drawing.Color.Transparent
        Me.Label32.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label32.ForeColor = System.Drawing.Color.Black
        Me.Label32.Location = New System.Drawing.Point(3, 139)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(75, 15)
        Me.Label32.TabIndex = 31
        Me.Label32.Text = "Future Value"
        '
        'tPnlLoans
        '
        Me.tPnlLoans.AutoSize = True
        Me.tPnlLoans.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.tPnlLoans.BackColor = System.Drawing.Color.White
        Me.tPnlLoans.ColumnCount = 2
        Me.tPnlLoans.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.tPnlLoans.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.tPnlLoans.Controls.Add(Me.Label9, 0, 0)
        Me.tPnlLoans.Controls.Add(Me.Label2, 0, 1)
        Me.tPnlLoans.Controls.Add(Me.Label3, 0, 2)
        Me.tPnlLoans.Controls.Add(Me.Label4, 0, 3)
        Me.tPnlLoans.Controls.Add(Me.txtTotalPymts, 1, 5)
        Me.tPnlLoans.Controls.Add(Me.txtMonths, 1, 4)
        Me.tPnlLoans.Controls.Add(Me.txtYears, 1, 3)
        Me.tPnlLoans.Controls.Add(Me.Label8, 0, 8)
        Me.tPnlLoans.Controls.Add(Me.txtIntRate, 1, 2)
        Me.tPnlLoans.Controls.Add(Me.txtLoanAmt, 1, 1)
        Me.tPnlLoans.Controls.Add(Me.Label5, 0, 4)
        Me.tPnlLoans.Controls.Add(Me.Label6, 0, 5)
        Me.tPnlLoans.Controls.Add(Me.Label7, 0, 7)
        Me.tPnlLoans.Controls.Add(Me.Label10, 0, 6)
        Me.tPnlLoans.Controls.Add(Me.txtTotalInt, 1, 6)
        Me.tPnlLoans.Controls.Add(Me.txtBalance, 1, 8)
        Me.tPnlLoans.Controls.Add(Me.txtPayment, 1, 7)
        Me.tPnlLoans.Location = New System.Drawing.Point(180, 90)
        Me.tPnlLoans.Name = "tPnlLoans"
        Me.tPnlLoans.RowCount = 9
        Me.tPnlLoans.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 25.0!))
        Me.tPnlLoans.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.tPnlLoans.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.tPnlLoans.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.tPnlLoans.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.tPnlLoans.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.tPnlLoans.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.tPnlLoans.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.tPnlLoans.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.tPnlLoans.Size = New System.Drawing.Size(246, 241)
        Me.tPnlLoans.TabIndex = 0
        '
        'Label9
        '
        Me.Label9.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Label9.AutoSize = True
        Me.Label9.BackColor = System.Drawing.Color.Transparent
        Me.tPnlLoans.SetColumnSpan(Me.Label9, 2)
        Me.Label9.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.ForeColor = System.Drawing.Color.Black
        Me.Label9.Location = New System.Drawing.Point(3, 5)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(174, 14)
        Me.Label9.TabIndex = 38
        Me.Label9.Text = "Amortization (Loan Payments)"
        '
        'Label2
        '
        Me.Label2.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.Black
        Me.Label2.Location = New System.Drawing.Point(3, 31)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(79, 15)
        Me.Label2.TabIndex = 27
        Me.Label2.Text = "Loan Amount"
        '
        'Label3
        '
        Me.Label3.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.Black
        Me.Label3.Location = New System.Drawing.Point(3, 58)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(77, 15)
        Me.Label3.TabIndex = 28
        Me.Label3.Text = "Interest Rate"
        '
        'Label4
        '
        Me.Label4.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Label4.AutoSize = True
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.Black
        Me.Label4.Location = New System.Drawing.Point(3, 85)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(99, 15)
        Me.Label4.TabIndex = 29
        Me.Label4.Text = "Number of Years"
        '
        'txtTotalPymts
        '
        Me.txtTotalPymts.BackColor = System.Drawing.Color.WhiteSmoke
        Me.txtTotalPymts.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtTotalPymts.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTotalPymts.ForeColor = System.Drawing.Color.Black
        Me.txtTotalPymts.Location = New System.Drawing.Point(118, 136)
        Me.txtTotalPymts.Name = "txtTotalPymts"
        Me.txtTotalPymts.ReadOnly = True
        Me.txtTotalPymts.Size = New System.Drawing.Size(125, 21)
        Me.txtTotalPymts.TabIndex = 4
        Me.txtTotalPymts.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtMonths
        '
        Me.txtMonths.BackColor = System.Drawing.Color.WhiteSmoke
        Me.txtMonths.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtMonths.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtMonths.ForeColor = System.Drawing.Color.Black
        Me.txtMonths.Location = New System.Drawing.Point(118, 109)
        Me.txtMonths.Name = "txtMonths"
        Me.txtMonths.ReadOnly = True
        Me.txtMonths.Size = New System.Drawing.Size(125, 21)
        Me.txtMonths.TabIndex = 3
        Me.txtMonths.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtYears
        '
        Me.txtYears.BackColor = System.Drawing.Color.White
        Me.txtYears.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtYears.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtYears.ForeColor = System.Drawing.Color.Black
        Me.txtYears.Location = New System.Drawing.Point(118, 82)
        Me.txtYears.Name = "txtYears"
        Me.txtYears.Size = New System.Drawing.Size(125, 21)
        Me.txtYears.TabIndex = 2
        Me.txtYears.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label8
        '
        Me.Label8.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Label8.AutoSize = True
        Me.Label8.BackColor = System.Drawing.Color.Transparent
        Me.Label8.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.ForeColor = System.Drawing.Color.Black
        Me.Label8.Location = New System.Drawing.Point(3, 220)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(94, 15)
        Me.Label8.TabIndex = 34
        Me.Label8.Text = "Ending Balance"
        '
        'txtIntRate
        '
        Me.txtIntRate.BackColor = System.Drawing.Color.White
        Me.txtIntRate.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtIntRate.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtIntRate.ForeColor = System.Drawing.Color.Black
        Me.txtIntRate.Location = New System.Drawing.Point(118, 55)
        Me.txtIntRate.Name = "txtIntRate"
        Me.txtIntRate.Size = New System.Drawing.Size(125, 21)
        Me.txtIntRate.TabIndex = 1
        Me.txtIntRate.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtLoanAmt
        '
        Me.txtLoanAmt.BackColor = System.Drawing.Color.White
        Me.txtLoanAmt.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtLoanAmt.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtLoanAmt.ForeColor = System.Drawing.Color.Black
        Me.txtLoanAmt.Location = New System.Drawing.Point(118, 28)
        Me.txtLoanAmt.Name = "txtLoanAmt"
        Me.txtLoanAmt.Size = New System.Drawing.Size(125, 21)
        Me.txtLoanAmt.TabIndex = 0
        Me.txtLoanAmt.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label5
        '
        Me.Label5.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Label5.AutoSize = True
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        Me.Label5.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.Color.Black
        Me.Label5.Location = New System.Drawing.Point(3, 112)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(86, 15)
        Me.Label5.TabIndex = 30
        Me.Label5.Text = "Term (Months)"
        '
        'Label6
        '
        Me.Label6.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Label6.AutoSize = True
        Me.Label6.BackColor = System.Drawing.Color.Transparent
        Me.Label6.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.Color.Black
        Me.Label6.Location = New System.Drawing.Point(3, 139)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(109, 15)
        Me.Label6.TabIndex = 31
        Me.Label6.Text = "Principal + Interest"
        '
        'Label7
        '
        Me.Label7.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Label7.AutoSize = True
        Me.Label7.BackColor = System.Drawing.Color.Transparent
        Me.Label7.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.ForeColor = System.Drawing.Color.Black
        Me.Label7.Location = New System.Drawing.Point(3, 193)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(99, 15)
        Me.Label7.TabIndex = 33
        Me.Label7.Text = "Monthly Payment"
        '
        'Label10
        '
        Me.Label10.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Label10.AutoSize = True
        Me.Label10.BackColor = System.Drawing.Color.Transparent
        Me.Label10.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.ForeColor = System.Drawing.Color.Black
        Me.Label10.Location = New System.Drawing.Point(3, 166)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(75, 15)
        Me.Label10.TabIndex = 32
        Me.Label10.Text = "Interest Only"
        '
        'txtTotalInt
        '
        Me.txtTotalInt.BackColor = System.Drawing.Color.WhiteSmoke
        Me.txtTotalInt.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtTotalInt.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTotalInt.ForeColor = System.Drawing.Color.Black
        Me.txtTotalInt.Location = New System.Drawing.Point(118, 163)
        Me.txtTotalInt.Name = "txtTotalInt"
        Me.txtTotalInt.ReadOnly = True
        Me.txtTotalInt.Size = New System.Drawing.Size(125, 21)
        Me.txtTotalInt.TabIndex = 5
        Me.txtTotalInt.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtBalance
        '
        Me.txtBalance.BackColor = System.Drawing.Color.WhiteSmoke
        Me.txtBalance.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtBalance.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtBalance.ForeColor = System.Drawing.Color.Black
        Me.txtBalance.Location = New System.Drawing.Point(118, 217)
        Me.txtBalance.Name = "txtBalance"
        Me.txtBalance.ReadOnly = True
        Me.txtBalance.Size = New System.Drawing.Size(125, 21)
        Me.txtBalance.TabIndex = 7
        Me.txtBalance.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtPayment
        '
        Me.txtPayment.BackColor = System.Drawing.Color.WhiteSmoke
        Me.txtPayment.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtPayment.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPayment.ForeColor = System.Drawing.Color.Black
        Me.txtPayment.Location = New System.Drawing.Point(118, 190)
        Me.txtPayment.Name = "txtPayment"
        Me.txtPayment.ReadOnly = True
        Me.txtPayment.Size = New System.Drawing.Size(125, 21)
        Me.txtPayment.TabIndex = 6
        Me.txtPayment.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'btnPrint
        '
        Me.btnPrint.BackColor = System.Drawing.Color.Transparent
        Me.btnPrint.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnPrint.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnPrint.ForeColor = System.Drawing.Color.White
        Me.btnPrint.Location = New System.Drawing.Point(36, 142)
        Me.btnPrint.Name = "btnPrint"
        Me.btnPrint.Size = New System.Drawing.Size(83, 38)
        Me.btnPrint.TabIndex = 6
        Me.btnPrint.Text = "Print"
        Me.btnPrint.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'btnClose
        '
        Me.btnClose.BackColor = System.Drawing.Color.Transparent
        Me.btnClose.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnClose.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnClose.ForeColor = System.Drawing.Color.Black
        Me.btnClose.Location = New System.Drawing.Point(65, 100)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(83, 38)
        Me.btnClose.TabIndex = 5
        Me.btnClose.Text = "Close"
        Me.btnClose.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'btnClear
        '
        Me.btnClear.BackColor = System.Drawing.Color.Transparent
        Me.btnClear.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnClear.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnClear.ForeColor = System.Drawing.Color.White
        Me.btnClear.Location = New System.Drawing.Point(25, 189)
        Me.btnClear.Name = "btnClear"
        Me.btnClear.Size = New System.Drawing.Size(83, 38)
        Me.btnClear.TabIndex = 7
        Me.btnClear.Text = "Clear"
        Me.btnClear.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'btnCopy
        '
        Me.btnCopy.BackColor = System.Drawing.Color.Transparent
        Me.btnCopy.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnCopy.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCopy.ForeColor = System.Drawing.Color.Black
        Me.btnCopy.Location = New System.Drawing.Point(36, 233)
        Me.btnCopy.Name = "btnCopy"
        Me.btnCopy.Size = New System.Drawing.Size(83, 38)
        Me.btnCopy.TabIndex = 8
        Me.btnCopy.Text = "Copy"
        Me.btnCopy.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'btnLoans
        '
        Me.btnLoans.BackColor = System.Drawing.Color.Transparent
        Me.btnLoans.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnLoans.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnLoans.ForeColor = System.Drawing.Color.White
        Me.btnLoans.Location = New System.Drawing.Point(458, 134)
        Me.btnLoans.Name = "btnLoans"
        Me.btnLoans.Size = New System.Drawing.Size(74, 22)
        Me.btnLoans.TabIndex = 1
        Me.btnLoans.Text = "Loans"
        Me.btnLoans.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'btnTime
        '
        Me.btnTime.BackColor = System.Drawing.Color.Transparent
        Me.btnTime.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnTime.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnTime.ForeColor = System.Drawing.Color.White
        Me.btnTime.Location = New System.Drawing.Point(458, 165)
        Me.btnTime.Name = "btnTime"
        Me.btnTime.Size = New System.Drawing.Size(74, 22)
        Me.btnTime.TabIndex = 2
        Me.btnTime.Text = "Time"
        Me.btnTime.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'btnSavings
        '
        Me.btnSavings.BackColor = System.Drawing.Color.Transparent
        Me.btnSavings.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnSavings.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSavings.ForeColor = System.Drawing.Color.White
        Me.btnSavings.Location = New System.Drawing.Point(458, 200)
        Me.btnSavings.Name = "btnSavings"
        Me.btnSavings.Size = New System.Drawing.Size(74, 22)
        Me.btnSavings.TabIndex = 3
        Me.btnSavings.Text = "Savings"
        Me.btnSavings.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'btnFuture
        '
        Me.btnFuture.BackColor = System.Drawing.Color.Transparent
        Me.btnFuture.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnFuture.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnFuture.ForeColor = System.Drawing.Color.White
        Me.btnFuture.Location = New System.Drawing.Point(458, 233)
        Me.btnFuture.Name = "btnFuture"
        Me.btnFuture.Size = New System.Drawing.Size(74, 22)
        Me.btnFuture.TabIndex = 4
        Me.btnFuture.Text = "Future"
        Me.btnFuture.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'btnMove
        '
        Me.btnMove.BackColor = System.Drawing.Color.Transparent
        Me.btnMove.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnMove.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnMove.ForeColor = System.Drawing.Color.Black
        Me.btnMove.Location = New System.Drawing.Point(65, 277)
        Me.btnMove.Name = "btnMove"
        Me.btnMove.Size = New System.Drawing.Size(83, 38)
        Me.btnMove.TabIndex = 9
        Me.btnMove.Text = "Move"
        Me.btnMove.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'btnCalculate
        '
        Me.btnCalculate.BackColor = System.Drawing.Color.Transparent
        Me.btnCalculate.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnCalculate.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCalculate.ForeColor = System.Drawing.Color.White
        Me.btnCalculate.Location = New System.Drawing.Point(458, 269)
        Me.btnCalculate.Name = "btnCalculate"
        Me.btnCalculate.Size = New System.Drawing.Size(74, 22)
        Me.btnCalculate.TabIndex = 5
        Me.btnCalculate.Text = "Calculate"
        Me.btnCalculate.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'picMinimize
        '
        Me.picMinimize.BackColor = System.Drawing.Color.Transparent
        Me.picMinimize.BackgroundImage = CType(resources.GetObject("picMinimize.BackgroundImage"), System.Drawing.Image)
        Me.picMinimize.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.picMinimize.Cursor = System.Windows.Forms.Cursors.Hand
        Me.picMinimize.Location = New System.Drawing.Point(406, 49)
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
        Me.picHelp.Location = New System.Drawing.Point(158, 49)
        Me.picHelp.Name = "picHelp"
        Me.picHelp.Size = New System.Drawing.Size(32, 32)
        Me.picHelp.TabIndex = 160
        Me.picHelp.TabStop = False
        '
        'lblCaption
        '
        Me.lblCaption.AutoSize = True
        Me.lblCaption.BackColor = System.Drawing.Color.Transparent
        Me.lblCaption.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblCaption.Font = New System.Drawing.Font("Arial", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCaption.ForeColor = System.Drawing.Color.Black
        Me.lblCaption.Location = New System.Drawing.Point(194, 53)
        Me.lblCaption.Name = "lblCaption"
        Me.lblCaption.Size = New System.Drawing.Size(205, 24)
        Me.lblCaption.TabIndex = 180
        Me.lblCaption.Text = "Financial Calculators"
        Me.lblCaption.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblCaption.UseMnemonic = False
        '
        'dlgFinancials
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(190, Byte), Integer), CType(CType(190, Byte), Integer), CType(CType(190, Byte), Integer))
        Me.BackgroundImage = CType(resources.GetObject("$this.BackgroundImage"), System.Drawing.Image)
        Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.ClientSize = New System.Drawing.Size(609, 450)
        Me.Controls.Add(Me.picMinimize)
        Me.Controls.Add(Me.lblCaption)
        Me.Controls.Add(Me.picHelp)
        Me.Controls.Add(Me.tPnlFuture)
        Me.Controls.Add(Me.tPnlTime)
        Me.Controls.Add(Me.tPnlSave)
        Me.Controls.Add(Me.btnCalculate)
        Me.Controls.Add(Me.tPnlLoans)
        Me.Controls.Add(Me.btnMove)
        Me.Controls.Add(Me.btnFuture)
        Me.Controls.Add(Me.btnSavings)
        Me.Controls.Add(Me.btnTime)
        Me.Controls.Add(Me.btnLoans)
        Me.Controls.Add(Me.lblHelp)
        Me.Controls.Add(Me.btnPrint)
        Me.Controls.Add(Me.btnCopy)
        Me.Controls.Add(Me.btnClear)
        Me.Controls.Add(Me.btnClose)
        Me.DoubleBuffered = True
        Me.Font = New System.Drawing.Font("Arial", 9.0!)
        Me.ForeColor = System.Drawing.Color.White
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Margin = New System.Windows.Forms.Padding(5)
        Me.MaximizeBox = False
        Me.Name = "dlgFinancials"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Financial Calculators"
        Me.TransparencyKey = System.Drawing.Color.FromArgb(CType(CType(190, Byte), Integer), CType(CType(190, Byte), Integer), CType(CType(190, Byte), Integer))
        Me.tPnlTime.ResumeLayout(False)
        Me.tPnlTime.PerformLayout()
        Me.tPnlSave.ResumeLayout(False)
        Me.tPnlSave.PerformLayout()
        Me.tPnlFuture.ResumeLayout(False)
        Me.tPnlFuture.PerformLayout()
        Me.tPnlLoans.ResumeLayout(False)
        Me.tPnlLoans.PerformLayout()
        CType(Me.picMinimize, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picHelp, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lblHelp As System.Windows.Forms.Label
    Friend WithEvents tPnlLoans As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents txtBalance As System.Windows.Forms.TextBox
    Friend WithEvents txtPayment As System.Windows.Forms.TextBox
    Friend WithEvents txtTotalPymts As System.Windows.Forms.TextBox
    Friend WithEvents txtMonths As System.Windows.Forms.TextBox
    Friend WithEvents txtYears As System.Windows.Forms.TextBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents txtIntRate As System.Windows.Forms.TextBox
    Friend WithEvents txtLoanAmt As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents txtTotalInt As System.Windows.Forms.TextBox
    Friend WithEvents tPnlTime As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents txtTimeYears As System.Windows.Forms.TextBox
    Friend WithEvents txtTimeMonths As System.Windows.Forms.TextBox
    Friend WithEvents txtTimeMonthPymt As System.Windows.Forms.TextBox
    Friend WithEvents txtTimeIntRate As System.Windows.Forms.TextBox
    Friend WithEvents txtTimeAmount As System.Windows.Forms.TextBox
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents tPnlSave As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents txtSaveMonthlyAmt As System.Windows.Forms.TextBox
    Friend WithEvents txtSaveYears As System.Windows.Forms.TextBox
    Friend WithEvents txtSaveIntRate As System.Windows.Forms.TextBox
    Friend WithEvents txtSaveAmount As System.Windows.Forms.TextBox
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents tPnlFuture As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents txtFVMonthlyAmt As System.Windows.Forms.TextBox
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents Label26 As System.Windows.Forms.Label
    Friend WithEvents txtFVAmount As System.Windows.Forms.TextBox
    Friend WithEvents txtFVYears As System.Windows.Forms.TextBox
    Friend WithEvents txtFVIntRate As System.Windows.Forms.TextBox
    Friend WithEvents txtFVPresentValue As System.Windows.Forms.TextBox
    Friend WithEvents Label31 As System.Windows.Forms.Label
    Friend WithEvents Label32 As System.Windows.Forms.Label
    Friend WithEvents btnClose As System.Windows.Forms.Label
    Friend WithEvents btnPrint As System.Windows.Forms.Label
    Friend WithEvents btnClear As System.Windows.Forms.Label
    Friend WithEvents btnCopy As System.Windows.Forms.Label
    Friend WithEvents btnLoans As System.Windows.Forms.Label
    Friend WithEvents btnTime As System.Windows.Forms.Label
    Friend WithEvents btnSavings As System.Windows.Forms.Label
    Friend WithEvents btnFuture As System.Windows.Forms.Label
    Friend WithEvents btnMove As System.Windows.Forms.Label
    Friend WithEvents btnCalculate As System.Windows.Forms.Label
    Friend WithEvents picMinimize As System.Windows.Forms.PictureBox
    Friend WithEvents picHelp As System.Windows.Forms.PictureBox
    Friend WithEvents lblCaption As System.Windows.Forms.Label
End Class
