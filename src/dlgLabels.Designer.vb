Option Strict On
Option Explicit On


<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class dlgLabels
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(dlgLabels))
        Me.btnPrint = New System.Windows.Forms.Label()
        Me.btnClose = New System.Windows.Forms.Label()
        Me.btnCopy = New System.Windows.Forms.Label()
        Me.lstRecords = New System.Windows.Forms.ListBox()
        Me.btnMove = New System.Windows.Forms.Label()
        Me.btnAdd = New System.Windows.Forms.Label()
        Me.btnEdit = New System.Windows.Forms.Label()
        Me.btnDelete = New System.Windows.Forms.Label()
        Me.picMinimize = New System.Windows.Forms.PictureBox()
        Me.picHelp = New System.Windows.Forms.PictureBox()
        Me.cboFilter = New System.Windows.Forms.ComboBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.lblFilter = New System.Windows.Forms.Label()
        Me.lblCount = New System.Windows.Forms.Label()
        Me.mnuPrint = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.miLabels = New System.Windows.Forms.ToolStripMenuItem()
        Me.miReport = New System.Windows.Forms.ToolStripMenuItem()
        Me.lblCaption = New System.Windows.Forms.Label()
        Me.mnuImport = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.miImport = New System.Windows.Forms.ToolStripMenuItem()
        Me.sepDownload = New System.Windows.Forms.ToolStripSeparator()
        Me.miDownload = New System.Windows.Forms.ToolStripMenuItem()
        Me.btnImport = New System.Windows.Forms.Label()
        Me.btnExport = New System.Windows.Forms.Label()
        CType(Me.picMinimize, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picHelp, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.mnuPrint.SuspendLayout()
        Me.mnuImport.SuspendLayout()
        Me.SuspendLayout()
        '
        'btnPrint
        '
        Me.btnPrint.BackColor = System.Drawing.Color.Transparent
        Me.btnPrint.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnPrint.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnPrint.ForeColor = System.Drawing.Color.White
        Me.btnPrint.Location = New System.Drawing.Point(41, 151)
        Me.btnPrint.Name = "btnPrint"
        Me.btnPrint.Size = New System.Drawing.Size(76, 38)
        Me.btnPrint.TabIndex = 7
        Me.btnPrint.Text = "Print"
        Me.btnPrint.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'btnClose
        '
        Me.btnClose.BackColor = System.Drawing.Color.Transparent
        Me.btnClose.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnClose.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnClose.ForeColor = System.Drawing.Color.Black
        Me.btnClose.Location = New System.Drawing.Point(73, 111)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(69, 38)
        Me.btnClose.TabIndex = 6
        Me.btnClose.Text = "Close"
        Me.btnClose.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'btnCopy
        '
        Me.btnCopy.BackColor = System.Drawing.Color.Transparent
        Me.btnCopy.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnCopy.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCopy.ForeColor = System.Drawing.Color.Black
        Me.btnCopy.Location = New System.Drawing.Point(46, 290)
        Me.btnCopy.Name = "btnCopy"
        Me.btnCopy.Size = New System.Drawing.Size(69, 38)
        Me.btnCopy.TabIndex = 9
        Me.btnCopy.Text = "Copy"
        Me.btnCopy.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lstRecords
        '
        Me.lstRecords.BackColor = System.Drawing.Color.White
        Me.lstRecords.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.lstRecords.ForeColor = System.Drawing.Color.Black
        Me.lstRecords.FormattingEnabled = True
        Me.lstRecords.ItemHeight = 15
        Me.lstRecords.Location = New System.Drawing.Point(177, 123)
        Me.lstRecords.Name = "lstRecords"
        Me.lstRecords.Size = New System.Drawing.Size(317, 285)
        Me.lstRecords.TabIndex = 0
        '
        'btnMove
        '
        Me.btnMove.BackColor = System.Drawing.Color.Transparent
        Me.btnMove.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnMove.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnMove.ForeColor = System.Drawing.Color.Black
        Me.btnMove.Location = New System.Drawing.Point(59, 331)
        Me.btnMove.Name = "btnMove"
        Me.btnMove.Size = New System.Drawing.Size(95, 42)
        Me.btnMove.TabIndex = 10
        Me.btnMove.Text = "Move"
        Me.btnMove.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'btnAdd
        '
        Me.btnAdd.BackColor = System.Drawing.Color.Transparent
        Me.btnAdd.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnAdd.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnAdd.ForeColor = System.Drawing.Color.White
        Me.btnAdd.Location = New System.Drawing.Point(525, 200)
        Me.btnAdd.Name = "btnAdd"
        Me.btnAdd.Size = New System.Drawing.Size(74, 22)
        Me.btnAdd.TabIndex = 2
        Me.btnAdd.Text = "Add New"
        Me.btnAdd.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'btnEdit
        '
        Me.btnEdit.BackColor = System.Drawing.Color.Transparent
        Me.btnEdit.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnEdit.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnEdit.ForeColor = System.Drawing.Color.White
        Me.btnEdit.Location = New System.Drawing.Point(525, 231)
        Me.btnEdit.Name = "btnEdit"
        Me.btnEdit.Size = New System.Drawing.Size(74, 22)
        Me.btnEdit.TabIndex = 3
        Me.btnEdit.Text = "Edit"
        Me.btnEdit.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'btnDelete
        '
        Me.btnDelete.BackColor = System.Drawing.Color.Transparent
        Me.btnDelete.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnDelete.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnDelete.ForeColor = System.Drawing.Color.White
        Me.btnDelete.Location = New System.Drawing.Point(525, 264)
        Me.btnDelete.Name = "btnDelete"
        Me.btnDelete.Size = New System.Drawing.Size(74, 22)
        Me.btnDelete.TabIndex = 4
        Me.btnDelete.Text = "Delete"
        Me.btnDelete.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'picMinimize
        '
        Me.picMinimize.BackColor = System.Drawing.Color.Transparent
        Me.picMinimize.BackgroundImage = CType(resources.GetObject("picMinimize.BackgroundImage"), System.Drawing.Image)
        Me.picMinimize.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.picMinimize.Cursor = System.Windows.Forms.Cursors.Hand
        Me.picMinimize.Location = New System.Drawing.Point(398, 37)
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
        Me.picHelp.Location = New System.Drawing.Point(209, 37)
        Me.picHelp.Name = "picHelp"
        Me.picHelp.Size = New System.Drawing.Size(32, 32)
        Me.picHelp.TabIndex = 161
        Me.picHelp.TabStop = False
        '
        'cboFilter
        '
        Me.cboFilter.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.cboFilter.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cboFilter.BackColor = System.Drawing.Color.White
        Me.cboFilter.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboFilter.ForeColor = System.Drawing.Color.Blue
        Me.cboFilter.FormattingEnabled = True
        Me.cboFilter.Location = New System.Drawing.Point(253, 87)
        Me.cboFilter.Name = "cboFilter"
        Me.cboFilter.Size = New System.Drawing.Size(241, 23)
        Me.cboFilter.TabIndex = 1
        '
        'Label4
        '
        Me.Label4.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Label4.AutoSize = True
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.Cursor = System.Windows.Forms.Cursors.Arrow
        Me.Label4.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.FromArgb(128, 64, 64)
        Me.Label4.Location = New System.Drawing.Point(174, 90)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(72, 15)
        Me.Label4.TabIndex = 170
        Me.Label4.Text = "Filter List by"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblFilter
        '
        Me.lblFilter.BackColor = System.Drawing.Color.Transparent
        Me.lblFilter.Cursor = System.Windows.Forms.Cursors.Arrow
        Me.lblFilter.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblFilter.ForeColor = System.Drawing.Color.White
        Me.lblFilter.Location = New System.Drawing.Point(177, 423)
        Me.lblFilter.Name = "lblFilter"
        Me.lblFilter.Size = New System.Drawing.Size(298, 21)
        Me.lblFilter.TabIndex = 171
        Me.lblFilter.Text = "No Filter Applied"
        Me.lblFilter.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblCount
        '
        Me.lblCount.BackColor = System.Drawing.Color.Transparent
        Me.lblCount.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblCount.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCount.ForeColor = System.Drawing.Color.White
        Me.lblCount.Location = New System.Drawing.Point(269, 447)
        Me.lblCount.Name = "lblCount"
        Me.lblCount.Size = New System.Drawing.Size(115, 19)
        Me.lblCount.TabIndex = 172
        Me.lblCount.Text = "Count = 0"
        Me.lblCount.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'mnuPrint
        '
        Me.mnuPrint.Font = New System.Drawing.Font("Arial", 9.0!)
        Me.mnuPrint.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.miLabels, Me.miReport})
        Me.mnuPrint.Name = "mnuPrint"
        Me.mnuPrint.ShowImageMargin = False
        Me.mnuPrint.ShowItemToolTips = False
        Me.mnuPrint.Size = New System.Drawing.Size(116, 48)
        '
        'miLabels
        '
        Me.miLabels.Name = "miLabels"
        Me.miLabels.Size = New System.Drawing.Size(115, 22)
        Me.miLabels.Text = "Print Labels"
        '
        'miReport
        '
        Me.miReport.Name = "miReport"
        Me.miReport.Size = New System.Drawing.Size(115, 22)
        Me.miReport.Text = "Print Report"
        '
        'lblCaption
        '
        Me.lblCaption.AutoSize = True
        Me.lblCaption.BackColor = System.Drawing.Color.Transparent
        Me.lblCaption.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblCaption.Font = New System.Drawing.Font("Arial", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCaption.ForeColor = System.Drawing.Color.White
        Me.lblCaption.Location = New System.Drawing.Point(257, 39)
        Me.lblCaption.Name = "lblCaption"
        Me.lblCaption.Size = New System.Drawing.Size(125, 24)
        Me.lblCaption.TabIndex = 195
        Me.lblCaption.Text = "Label Maker"
        Me.lblCaption.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblCaption.UseMnemonic = False
        '
        'mnuImport
        '
        Me.mnuImport.Font = New System.Drawing.Font("Arial", 9.0!)
        Me.mnuImport.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.miImport, Me.sepDownload, Me.miDownload})
        Me.mnuImport.Name = "mnuPrint"
        Me.mnuImport.ShowImageMargin = False
        Me.mnuImport.ShowItemToolTips = False
        Me.mnuImport.Size = New System.Drawing.Size(192, 54)
        '
        'miImport
        '
        Me.miImport.Name = "miImport"
        Me.miImport.Size = New System.Drawing.Size(191, 22)
        Me.miImport.Text = "Import from Excel"
        '
        'sepDownload
        '
        Me.sepDownload.Name = "sepDownload"
        Me.sepDownload.Size = New System.Drawing.Size(188, 6)
        '
        'miDownload
        '
        Me.miDownload.Name = "miDownload"
        Me.miDownload.Size = New System.Drawing.Size(191, 22)
        Me.miDownload.Text = "Download Excel Template"
        '
        'btnImport
        '
        Me.btnImport.BackColor = System.Drawing.Color.Transparent
        Me.btnImport.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnImport.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnImport.ForeColor = System.Drawing.Color.White
        Me.btnImport.Location = New System.Drawing.Point(32, 244)
        Me.btnImport.Name = "btnImport"
        Me.btnImport.Size = New System.Drawing.Size(69, 38)
        Me.btnImport.TabIndex = 198
        Me.btnImport.Text = "Import"
        Me.btnImport.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'btnExport
        '
        Me.btnExport.BackColor = System.Drawing.Color.Transparent
        Me.btnExport.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnExport.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnExport.ForeColor = System.Drawing.Color.White
        Me.btnExport.Location = New System.Drawing.Point(32, 198)
        Me.btnExport.Name = "btnExport"
        Me.btnExport.Size = New System.Drawing.Size(69, 38)
        Me.btnExport.TabIndex = 197
        Me.btnExport.Text = "Export"
        Me.btnExport.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'dlgLabels
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.AutoScroll = True
        Me.BackColor = System.Drawing.Color.FromArgb(190, 190, 190)
        Me.BackgroundImage = CType(resources.GetObject("$this.BackgroundImage"), System.Drawing.Image)
        Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.ClientSize = New System.Drawing.Size(645, 495)
        Me.Controls.Add(Me.btnImport)
        Me.Controls.Add(Me.btnExport)
        Me.Controls.Add(Me.lblCaption)
        Me.Controls.Add(Me.lblCount)
        Me.Controls.Add(Me.lblFilter)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.cboFilter)
        Me.Controls.Add(Me.picHelp)
        Me.Controls.Add(Me.picMinimize)
        Me.Controls.Add(Me.lstRecords)
        Me.Controls.Add(Me.btnDelete)
        Me.Controls.Add(Me.btnEdit)
        Me.Controls.Add(Me.btnAdd)
        Me.Controls.Add(Me.btnMove)
        Me.Controls.Add(Me.btnPrint)
        Me.Controls.Add(Me.btnCopy)
        Me.Controls.Add(Me.btnClose)
        Me.DoubleBuffered = True
        Me.Font = New System.Drawing.Font("Arial", 9.0!)
        Me.ForeColor = System.Drawing.Color.Black
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Margin = New System.Windows.Forms.Padding(5)
        Me.MaximizeBox = False
        Me.Name = "dlgLabels"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Label Maker"
        Me.TransparencyKey = System.Drawing.Color.FromArgb(190, 190, 190)
        CType(Me.picMinimize, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picHelp, System.ComponentModel.ISupportInitialize).EndInit()
        Me.mnuPrint.ResumeLayout(False)
        Me.mnuImport.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents btnClose As System.Windows.Forms.Label
    Friend WithEvents btnPrint As System.Windows.Forms.Label
    Friend WithEvents btnCopy As System.Windows.Forms.Label
    Friend WithEvents btnMove As System.Windows.Forms.Label
    Friend WithEvents btnAdd As System.Windows.Forms.Label
    Friend WithEvents btnEdit As System.Windows.Forms.Label
    Friend WithEvents btnDelete As System.Windows.Forms.Label
    Friend WithEvents lstRecords As System.Windows.Forms.ListBox
    Friend WithEvents picMinimize As System.Windows.Forms.PictureBox
    Friend WithEvents picHelp As System.Windows.Forms.PictureBox
    Friend WithEvents cboFilter As System.Windows.Forms.ComboBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents lblFilter As System.Windows.Forms.Label
    Friend WithEvents lblCount As System.Windows.Forms.Label
    Friend WithEvents mnuPrint As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents miLabels As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents miReport As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents lblCaption As Label
    Friend WithEvents mnuImport As ContextMenuStrip
    Friend WithEvents miImport As ToolStripMenuItem
    Friend WithEvents sepDownload As ToolStripSeparator
    Friend WithEvents miDownload As ToolStripMenuItem
    Friend WithEvents btnImport As Label
    Friend WithEvents btnExport As Label
End Class
