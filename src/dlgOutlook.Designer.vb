<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class dlgOutlook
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(dlgOutlook))
        Me.tPnlLoans = New System.Windows.Forms.TableLayoutPanel()
        Me.cboImportance = New System.Windows.Forms.ComboBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.cboOps = New System.Windows.Forms.ComboBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtDate = New System.Windows.Forms.TextBox()
        Me.chkFullMsg = New System.Windows.Forms.CheckBox()
        Me.chkSelect = New System.Windows.Forms.CheckBox()
        Me.lblCount = New System.Windows.Forms.Label()
        Me.lblSearchText = New System.Windows.Forms.Label()
        Me.btnPrint = New System.Windows.Forms.Label()
        Me.btnClose = New System.Windows.Forms.Label()
        Me.btnClear = New System.Windows.Forms.Label()
        Me.btnCopy = New System.Windows.Forms.Label()
        Me.btnSelMsgs = New System.Windows.Forms.Label()
        Me.btnTextSearch = New System.Windows.Forms.Label()
        Me.btnMove = New System.Windows.Forms.Label()
        Me.picMinimize = New System.Windows.Forms.PictureBox()
        Me.picHelp = New System.Windows.Forms.PictureBox()
        Me.DataGridView1 = New System.Windows.Forms.DataGridView()
        Me.mnuCols = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.miCopyMsg = New System.Windows.Forms.ToolStripMenuItem()
        Me.miScroll = New System.Windows.Forms.ToolStripMenuItem()
        Me.sepHeight = New System.Windows.Forms.ToolStripSeparator()
        Me.miRowHt = New System.Windows.Forms.ToolStripMenuItem()
        Me.miRowHtAuto = New System.Windows.Forms.ToolStripMenuItem()
        Me.sepGridClr = New System.Windows.Forms.ToolStripSeparator()
        Me.miSelColor = New System.Windows.Forms.ToolStripMenuItem()
        Me.lblHelp = New System.Windows.Forms.Label()
        Me.txtScroll = New System.Windows.Forms.TextBox()
        Me.mnuTextBox = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.miCopyText = New System.Windows.Forms.ToolStripMenuItem()
        Me.lblHelpScroll = New System.Windows.Forms.Label()
        Me.lblCaption = New System.Windows.Forms.Label()
        Me.tPnlLoans.SuspendLayout()
        CType(Me.picMinimize, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picHelp, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.mnuCols.SuspendLayout()
        Me.mnuTextBox.SuspendLayout()
        Me.SuspendLayout()
        '
        'tPnlLoans
        '
        Me.tPnlLoans.AutoSize = True
        Me.tPnlLoans.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.tPnlLoans.BackColor = System.Drawing.Color.White
        Me.tPnlLoans.ColumnCount = 6
        Me.tPnlLoans.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.tPnlLoans.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.tPnlLoans.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.tPnlLoans.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.tPnlLoans.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.tPnlLoans.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.tPnlLoans.Controls.Add(Me.cboImportance, 1, 2)
        Me.tPnlLoans.Controls.Add(Me.Label2, 0, 2)
        Me.tPnlLoans.Controls.Add(Me.Label4, 2, 2)
        Me.tPnlLoans.Controls.Add(Me.cboOps, 3, 2)
        Me.tPnlLoans.Controls.Add(Me.Label1, 4, 2)
        Me.tPnlLoans.Controls.Add(Me.txtDate, 5, 2)
        Me.tPnlLoans.Controls.Add(Me.chkFullMsg, 0, 0)
        Me.tPnlLoans.Controls.Add(Me.chkSelect, 0, 1)
        Me.tPnlLoans.Controls.Add(Me.lblCount, 2, 0)
        Me.tPnlLoans.Controls.Add(Me.lblSearchText, 2, 1)
        Me.tPnlLoans.Location = New System.Drawing.Point(178, 114)
        Me.tPnlLoans.Name = "tPnlLoans"
        Me.tPnlLoans.RowCount = 3
        Me.tPnlLoans.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.tPnlLoans.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 30.0!))
        Me.tPnlLoans.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.tPnlLoans.Size = New System.Drawing.Size(590, 84)
        Me.tPnlLoans.TabIndex = 0
        '
        'cboImportance
        '
        Me.cboImportance.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.cboImportance.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.cboImportance.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cboImportance.BackColor = System.Drawing.Color.White
        Me.cboImportance.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboImportance.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboImportance.ForeColor = System.Drawing.Color.Black
        Me.cboImportance.FormattingEnabled = True
        Me.cboImportance.Location = New System.Drawing.Point(78, 58)
        Me.cboImportance.Name = "cboImportance"
        Me.cboImportance.Size = New System.Drawing.Size(179, 23)
        Me.cboImportance.TabIndex = 2
        '
        'Label2
        '
        Me.Label2.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.Black
        Me.Label2.Location = New System.Drawing.Point(3, 62)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(69, 15)
        Me.Label2.TabIndex = 27
        Me.Label2.Text = "Importance"
        '
        'Label4
        '
        Me.Label4.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Label4.AutoSize = True
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.Black
        Me.Label4.Location = New System.Drawing.Point(263, 62)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(80, 15)
        Me.Label4.TabIndex = 29
        Me.Label4.Text = "Date Rec'd Is" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        '
        'cboOps
        '
        Me.cboOps.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.cboOps.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.cboOps.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cboOps.BackColor = System.Drawing.Color.White
        Me.cboOps.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboOps.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboOps.ForeColor = System.Drawing.Color.Black
        Me.cboOps.FormattingEnabled = True
        Me.cboOps.Location = New System.Drawing.Point(349, 58)
        Me.cboOps.Name = "cboOps"
        Me.cboOps.Size = New System.Drawing.Size(76, 23)
        Me.cboOps.TabIndex = 3
        '
        'Label1
        '
        Me.Label1.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.Black
        Me.Label1.Location = New System.Drawing.Point(431, 62)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(44, 15)
        Me.Label1.TabIndex = 168
        Me.Label1.Text = "...Than"
        '
        'txtDate
        '
        Me.txtDate.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.txtDate.BackColor = System.Drawing.Color.White
        Me.txtDate.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtDate.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDate.ForeColor = System.Drawing.Color.Black
        Me.txtDate.Location = New System.Drawing.Point(481, 59)
        Me.txtDate.Name = "txtDate"
        Me.txtDate.ShortcutsEnabled = False
        Me.txtDate.Size = New System.Drawing.Size(106, 21)
        Me.txtDate.TabIndex = 4
        Me.txtDate.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'chkFullMsg
        '
        Me.chkFullMsg.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.chkFullMsg.AutoSize = True
        Me.tPnlLoans.SetColumnSpan(Me.chkFullMsg, 2)
        Me.chkFullMsg.Location = New System.Drawing.Point(3, 3)
        Me.chkFullMsg.Name = "chkFullMsg"
        Me.chkFullMsg.Size = New System.Drawing.Size(226, 19)
        Me.chkFullMsg.TabIndex = 0
        Me.chkFullMsg.Text = "Include All Messages in Email Chain"
        Me.chkFullMsg.UseVisualStyleBackColor = True
        '
        'chkSelect
        '
        Me.chkSelect.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.chkSelect.AutoSize = True
        Me.chkSelect.BackColor = System.Drawing.Color.Transparent
        Me.tPnlLoans.SetColumnSpan(Me.chkSelect, 2)
        Me.chkSelect.ForeColor = System.Drawing.Color.Black
        Me.chkSelect.Location = New System.Drawing.Point(3, 30)
        Me.chkSelect.Name = "chkSelect"
        Me.chkSelect.Size = New System.Drawing.Size(254, 19)
        Me.chkSelect.TabIndex = 1
        Me.chkSelect.Text = "Select Message in Outlook When Opened"
        Me.chkSelect.UseVisualStyleBackColor = False
        '
        'lblCount
        '
        Me.lblCount.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.lblCount.AutoSize = True
        Me.lblCount.BackColor = System.Drawing.Color.Transparent
        Me.tPnlLoans.SetColumnSpan(Me.lblCount, 4)
        Me.lblCount.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblCount.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCount.ForeColor = System.Drawing.Color.Teal
        Me.lblCount.Location = New System.Drawing.Point(363, 5)
        Me.lblCount.Name = "lblCount"
        Me.lblCount.Size = New System.Drawing.Size(123, 15)
        Me.lblCount.TabIndex = 164
        Me.lblCount.Text = "Messages Found = 0"
        Me.lblCount.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblSearchText
        '
        Me.lblSearchText.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.tPnlLoans.SetColumnSpan(Me.lblSearchText, 4)
        Me.lblSearchText.ForeColor = System.Drawing.Color.Red
        Me.lblSearchText.Location = New System.Drawing.Point(263, 25)
        Me.lblSearchText.Name = "lblSearchText"
        Me.lblSearchText.Size = New System.Drawing.Size(324, 30)
        Me.lblSearchText.TabIndex = 167
        Me.lblSearchText.Text = "Search Results"
        Me.lblSearchText.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'btnPrint
        '
        Me.btnPrint.BackColor = System.Drawing.Color.Transparent
        Me.btnPrint.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnPrint.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnPrint.ForeColor = System.Drawing.Color.White
        Me.btnPrint.Location = New System.Drawing.Point(34, 256)
        Me.btnPrint.Name = "btnPrint"
        Me.btnPrint.Size = New System.Drawing.Size(83, 38)
        Me.btnPrint.TabIndex = 5
        Me.btnPrint.Text = "Print"
        Me.btnPrint.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'btnClose
        '
        Me.btnClose.BackColor = System.Drawing.Color.Transparent
        Me.btnClose.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnClose.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnClose.ForeColor = System.Drawing.Color.Black
        Me.btnClose.Location = New System.Drawing.Point(62, 212)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(83, 38)
        Me.btnClose.TabIndex = 4
        Me.btnClose.Text = "Close"
        Me.btnClose.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'btnClear
        '
        Me.btnClear.BackColor = System.Drawing.Color.Transparent
        Me.btnClear.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnClear.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnClear.ForeColor = System.Drawing.Color.White
        Me.btnClear.Location = New System.Drawing.Point(18, 302)
        Me.btnClear.Name = "btnClear"
        Me.btnClear.Size = New System.Drawing.Size(83, 38)
        Me.btnClear.TabIndex = 6
        Me.btnClear.Text = "Clear"
        Me.btnClear.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'btnCopy
        '
        Me.btnCopy.BackColor = System.Drawing.Color.Transparent
        Me.btnCopy.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnCopy.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCopy.ForeColor = System.Drawing.Color.Black
        Me.btnCopy.Location = New System.Drawing.Point(36, 347)
        Me.btnCopy.Name = "btnCopy"
        Me.btnCopy.Size = New System.Drawing.Size(83, 38)
        Me.btnCopy.TabIndex = 7
        Me.btnCopy.Text = "Copy All"
        Me.btnCopy.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'btnSelMsgs
        '
        Me.btnSelMsgs.BackColor = System.Drawing.Color.Transparent
        Me.btnSelMsgs.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnSelMsgs.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSelMsgs.ForeColor = System.Drawing.Color.White
        Me.btnSelMsgs.Location = New System.Drawing.Point(806, 321)
        Me.btnSelMsgs.Name = "btnSelMsgs"
        Me.btnSelMsgs.Size = New System.Drawing.Size(86, 44)
        Me.btnSelMsgs.TabIndex = 2
        Me.btnSelMsgs.Text = "Selected Messages"
        Me.btnSelMsgs.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'btnTextSearch
        '
        Me.btnTextSearch.BackColor = System.Drawing.Color.Transparent
        Me.btnTextSearch.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnTextSearch.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnTextSearch.ForeColor = System.Drawing.Color.White
        Me.btnTextSearch.Location = New System.Drawing.Point(806, 267)
        Me.btnTextSearch.Name = "btnTextSearch"
        Me.btnTextSearch.Size = New System.Drawing.Size(86, 44)
        Me.btnTextSearch.TabIndex = 1
        Me.btnTextSearch.Text = "START SEARCH"
        Me.btnTextSearch.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'btnMove
        '
        Me.btnMove.BackColor = System.Drawing.Color.Transparent
        Me.btnMove.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnMove.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnMove.ForeColor = System.Drawing.Color.Black
        Me.btnMove.Location = New System.Drawing.Point(62, 391)
        Me.btnMove.Name = "btnMove"
        Me.btnMove.Size = New System.Drawing.Size(83, 38)
        Me.btnMove.TabIndex = 8
        Me.btnMove.Text = "Move"
        Me.btnMove.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'picMinimize
        '
        Me.picMinimize.BackColor = System.Drawing.Color.Transparent
        Me.picMinimize.BackgroundImage = CType(resources.GetObject("picMinimize.BackgroundImage"), System.Drawing.Image)
        Me.picMinimize.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.picMinimize.Cursor = System.Windows.Forms.Cursors.Hand
        Me.picMinimize.Location = New System.Drawing.Point(586, 57)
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
        Me.picHelp.Location = New System.Drawing.Point(314, 57)
        Me.picHelp.Name = "picHelp"
        Me.picHelp.Size = New System.Drawing.Size(32, 32)
        Me.picHelp.TabIndex = 160
        Me.picHelp.TabStop = False
        '
        'DataGridView1
        '
        Me.DataGridView1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridView1.Location = New System.Drawing.Point(178, 212)
        Me.DataGridView1.Name = "DataGridView1"
        Me.DataGridView1.RowHeadersWidth = 51
        Me.DataGridView1.RowTemplate.Height = 24
        Me.DataGridView1.Size = New System.Drawing.Size(590, 313)
        Me.DataGridView1.TabIndex = 3
        '
        'mnuCols
        '
        Me.mnuCols.Font = New System.Drawing.Font("Arial", 9.0!)
        Me.mnuCols.ImageScalingSize = New System.Drawing.Size(20, 20)
        Me.mnuCols.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.miCopyMsg, Me.miScroll, Me.sepHeight, Me.miRowHt, Me.miRowHtAuto, Me.sepGridClr, Me.miSelColor})
        Me.mnuCols.Name = "mnuCols"
        Me.mnuCols.ShowCheckMargin = True
        Me.mnuCols.ShowImageMargin = False
        Me.mnuCols.Size = New System.Drawing.Size(208, 126)
        '
        'miCopyMsg
        '
        Me.miCopyMsg.Name = "miCopyMsg"
        Me.miCopyMsg.Size = New System.Drawing.Size(207, 22)
        Me.miCopyMsg.Text = "Copy Email to Clipboard"
        '
        'miScroll
        '
        Me.miScroll.Name = "miScroll"
        Me.miScroll.Size = New System.Drawing.Size(207, 22)
        Me.miScroll.Text = "View Entire Message"
        '
        'sepHeight
        '
        Me.sepHeight.Name = "sepHeight"
        Me.sepHeight.Size = New System.Drawing.Size(204, 6)
        '
        'miRowHt
        '
        Me.miRowHt.Name = "miRowHt"
        Me.miRowHt.Size = New System.Drawing.Size(207, 22)
        Me.miRowHt.Text = "Set Row Height"
        '
        'miRowHtAuto
        '
        Me.miRowHtAuto.Name = "miRowHtAuto"
        Me.miRowHtAuto.Size = New System.Drawing.Size(207, 22)
        Me.miRowHtAuto.Text = "Toggle Auto-Row Height"
        '
        'sepGridClr
        '
        Me.sepGridClr.Name = "sepGridClr"
        Me.sepGridClr.Size = New System.Drawing.Size(204, 6)
        '
        'miSelColor
        '
        Me.miSelColor.Name = "miSelColor"
        Me.miSelColor.Size = New System.Drawing.Size(207, 22)
        Me.miSelColor.Text = "Grid Selection Color"
        '
        'lblHelp
        '
        Me.lblHelp.BackColor = System.Drawing.Color.Transparent
        Me.lblHelp.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblHelp.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblHelp.ForeColor = System.Drawing.Color.White
        Me.lblHelp.Location = New System.Drawing.Point(266, 559)
        Me.lblHelp.Name = "lblHelp"
        Me.lblHelp.Size = New System.Drawing.Size(390, 37)
        Me.lblHelp.TabIndex = 161
        Me.lblHelp.Text = "Right-click to copy message, or change row height & selection color." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Double-click to open the message " &
    "in Outlook."
        Me.lblHelp.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.lblHelp.UseMnemonic = False
        '
        'txtScroll
        '
        Me.txtScroll.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.txtScroll.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtScroll.ForeColor = System.Drawing.Color.Black
        Me.txtScroll.Location = New System.Drawing.Point(792, 212)
        Me.txtScroll.Multiline = True
        Me.txtScroll.Name = "txtScroll"
        Me.txtScroll.ReadOnly = True
        Me.txtScroll.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtScroll.ShortcutsEnabled = False
        Me.txtScroll.Size = New System.Drawing.Size(76, 38)
        Me.txtScroll.TabIndex = 162
        '
        'mnuTextBox
        '
        Me.mnuTextBox.Font = New System.Drawing.Font("Arial", 9.0!)
        Me.mnuTextBox.ImageScalingSize = New System.Drawing.Size(20, 20)
        Me.mnuTextBox.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.miCopyText})
        Me.mnuTextBox.Name = "mnuCols"
        Me.mnuTextBox.ShowCheckMargin = True
        Me.mnuTextBox.ShowImageMargin = False
        Me.mnuTextBox.Size = New System.Drawing.Size(208, 26)
        '
        'miCopyText
        '
        Me.miCopyText.Name = "miCopyText"
        Me.miCopyText.Size = New System.Drawing.Size(207, 22)
        Me.miCopyText.Text = "Copy Email to Clipboard"
        '
        'lblHelpScroll
        '
        Me.lblHelpScroll.BackColor = System.Drawing.Color.Transparent
        Me.lblHelpScroll.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblHelpScroll.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblHelpScroll.ForeColor = System.Drawing.Color.White
        Me.lblHelpScroll.Location = New System.Drawing.Point(268, 559)
        Me.lblHelpScroll.Name = "lblHelpScroll"
        Me.lblHelpScroll.Size = New System.Drawing.Size(390, 37)
        Me.lblHelpScroll.TabIndex = 163
        Me.lblHelpScroll.Text = "Double-click in the scrollable window to close it."
        Me.lblHelpScroll.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.lblHelpScroll.UseMnemonic = False
        '
        'lblCaption
        '
        Me.lblCaption.AutoSize = True
        Me.lblCaption.BackColor = System.Drawing.Color.Transparent
        Me.lblCaption.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblCaption.Font = New System.Drawing.Font("Arial", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCaption.ForeColor = System.Drawing.Color.White
        Me.lblCaption.Location = New System.Drawing.Point(352, 62)
        Me.lblCaption.Name = "lblCaption"
        Me.lblCaption.Size = New System.Drawing.Size(220, 24)
        Me.lblCaption.TabIndex = 181
        Me.lblCaption.Text = "Text Search in Outlook"
        Me.lblCaption.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblCaption.UseMnemonic = False
        '
        'dlgOutlook
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(190, Byte), Integer), CType(CType(190, Byte), Integer), CType(CType(190, Byte), Integer))
        Me.BackgroundImage = CType(resources.GetObject("$this.BackgroundImage"), System.Drawing.Image)
        Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.ClientSize = New System.Drawing.Size(975, 672)
        Me.Controls.Add(Me.lblCaption)
        Me.Controls.Add(Me.lblHelpScroll)
        Me.Controls.Add(Me.txtScroll)
        Me.Controls.Add(Me.lblHelp)
        Me.Controls.Add(Me.DataGridView1)
        Me.Controls.Add(Me.picHelp)
        Me.Controls.Add(Me.picMinimize)
        Me.Controls.Add(Me.tPnlLoans)
        Me.Controls.Add(Me.btnMove)
        Me.Controls.Add(Me.btnTextSearch)
        Me.Controls.Add(Me.btnSelMsgs)
        Me.Controls.Add(Me.btnPrint)
        Me.Controls.Add(Me.btnCopy)
        Me.Controls.Add(Me.btnClear)
        Me.Controls.Add(Me.btnClose)
        Me.DoubleBuffered = True
        Me.Font = New System.Drawing.Font("Arial", 9.0!)
        Me.ForeColor = System.Drawing.Color.Black
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Margin = New System.Windows.Forms.Padding(5)
        Me.MaximizeBox = False
        Me.Name = "dlgOutlook"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Outlook Search Utilities"
        Me.TransparencyKey = System.Drawing.Color.FromArgb(CType(CType(190, Byte), Integer), CType(CType(190, Byte), Integer), CType(CType(190, Byte), Integer))
        Me.tPnlLoans.ResumeLayout(False)
        Me.tPnlLoans.PerformLayout()
        CType(Me.picMinimize, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picHelp, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.mnuCols.ResumeLayout(False)
        Me.mnuTextBox.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents tPnlLoans As TableLayoutPanel
    Friend WithEvents Label2 As Label
    Friend WithEvents Label4 As Label
    Friend WithEvents btnClose As Label
    Friend WithEvents btnPrint As Label
    Friend WithEvents btnClear As Label
    Friend WithEvents btnCopy As Label
    Friend WithEvents btnSelMsgs As Label
    Friend WithEvents btnTextSearch As Label
    Friend WithEvents btnMove As Label
    Friend WithEvents picMinimize As PictureBox
    Friend WithEvents picHelp As PictureBox
    Friend WithEvents txtDate As TextBox
    Friend WithEvents cboOps As ComboBox
    Friend WithEvents cboImportance As ComboBox
    Friend WithEvents lblSearchText As Label
    Friend WithEvents Label1 As Label
    Friend WithEvents chkFullMsg As CheckBox
    Friend WithEvents lblCount As Label
    Friend WithEvents DataGridView1 As DataGridView
    Friend WithEvents mnuCols As ContextMenuStrip
    Friend WithEvents miRowHt As ToolStripMenuItem
    Friend WithEvents miRowHtAuto As ToolStripMenuItem
    Friend WithEvents sepGridClr As ToolStripSeparator
    Friend WithEvents miSelColor As ToolStripMenuItem
    Friend WithEvents lblHelp As Label
    Friend WithEvents miCopyMsg As ToolStripMenuItem
    Friend WithEvents txtScroll As TextBox
    Friend WithEvents miScroll As ToolStripMenuItem
    Friend WithEvents sepHeight As ToolStripSeparator
    Friend WithEvents mnuTextBox As ContextMenuStrip
    Friend WithEvents miCopyText As ToolStripMenuItem
    Friend WithEvents lblHelpScroll As Label
    Friend WithEvents lblCaption As Label
    Friend WithEvents chkSelect As CheckBox
End Class
