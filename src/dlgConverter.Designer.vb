<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class dlgConverter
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(dlgConverter))
        Me.lblHelp = New System.Windows.Forms.Label
        Me.btnPrint = New System.Windows.Forms.Label
        Me.btnClose = New System.Windows.Forms.Label
        Me.btnClear = New System.Windows.Forms.Label
        Me.btnCopy = New System.Windows.Forms.Label
        Me.tPnlConvert = New System.Windows.Forms.TableLayoutPanel
        Me.cboType = New System.Windows.Forms.ComboBox
        Me.cboFrom = New System.Windows.Forms.ComboBox
        Me.Label33 = New System.Windows.Forms.Label
        Me.txtNumber = New System.Windows.Forms.TextBox
        Me.Label34 = New System.Windows.Forms.Label
        Me.Label35 = New System.Windows.Forms.Label
        Me.Label36 = New System.Windows.Forms.Label
        Me.Label37 = New System.Windows.Forms.Label
        Me.txtResults = New System.Windows.Forms.TextBox
        Me.cboTo = New System.Windows.Forms.ComboBox
        Me.Label38 = New System.Windows.Forms.Label
        Me.btnImage = New System.Windows.Forms.Label
        Me.btnMove = New System.Windows.Forms.Label
        Me.btnConvert = New System.Windows.Forms.Label
        Me.picMinimize = New System.Windows.Forms.PictureBox
        Me.picHelp = New System.Windows.Forms.PictureBox
        Me.lblCaption = New System.Windows.Forms.Label
        Me.tPnlConvert.SuspendLayout()
        CType(Me.picMinimize, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picHelp, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'lblHelp
        '
        Me.lblHelp.BackColor = System.Drawing.Color.Transparent
        Me.lblHelp.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblHelp.ForeColor = System.Drawing.Color.Black
        Me.lblHelp.Location = New System.Drawing.Point(171, 304)
        Me.lblHelp.Name = "lblHelp"
        Me.lblHelp.Size = New System.Drawing.Size(274, 35)
        Me.lblHelp.TabIndex = 25
        Me.lblHelp.Text = "Click the 'Browse' button to choose an image to convert from one type to another."
        Me.lblHelp.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.lblHelp.UseMnemonic = False
        '
        'btnPrint
        '
        Me.btnPrint.BackColor = System.Drawing.Color.Transparent
        Me.btnPrint.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnPrint.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnPrint.ForeColor = System.Drawing.Color.White
        Me.btnPrint.Location = New System.Drawing.Point(47, 157)
        Me.btnPrint.Name = "btnPrint"
        Me.btnPrint.Size = New System.Drawing.Size(69, 38)
        Me.btnPrint.TabIndex = 4
        Me.btnPrint.Text = "Print"
        Me.btnPrint.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'btnClose
        '
        Me.btnClose.BackColor = System.Drawing.Color.Transparent
        Me.btnClose.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnClose.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnClose.ForeColor = System.Drawing.Color.Black
        Me.btnClose.Location = New System.Drawing.Point(74, 114)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(69, 38)
        Me.btnClose.TabIndex = 3
        Me.btnClose.Text = "Close"
        Me.btnClose.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'btnClear
        '
        Me.btnClear.BackColor = System.Drawing.Color.Transparent
        Me.btnClear.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnClear.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnClear.ForeColor = System.Drawing.Color.White
        Me.btnClear.Location = New System.Drawing.Point(36, 201)
        Me.btnClear.Name = "btnClear"
        Me.btnClear.Size = New System.Drawing.Size(69, 38)
        Me.btnClear.TabIndex = 5
        Me.btnClear.Text = "Clear"
        Me.btnClear.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'btnCopy
        '
        Me.btnCopy.BackColor = System.Drawing.Color.Transparent
        Me.btnCopy.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnCopy.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCopy.ForeColor = System.Drawing.Color.Black
        Me.btnCopy.Location = New System.Drawing.Point(49, 247)
        Me.btnCopy.Name = "btnCopy"
        Me.btnCopy.Size = New System.Drawing.Size(69, 38)
        Me.btnCopy.TabIndex = 6
        Me.btnCopy.Text = "Copy"
        Me.btnCopy.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'tPnlConvert
        '
        Me.tPnlConvert.AutoSize = True
        Me.tPnlConvert.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.tPnlConvert.BackColor = System.Drawing.Color.Transparent
        Me.tPnlConvert.ColumnCount = 2
        Me.tPnlConvert.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle)
        Me.tPnlConvert.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle)
        Me.tPnlConvert.Controls.Add(Me.cboType, 1, 1)
        Me.tPnlConvert.Controls.Add(Me.cboFrom, 1, 2)
        Me.tPnlConvert.Controls.Add(Me.Label33, 0, 5)
        Me.tPnlConvert.Controls.Add(Me.txtNumber, 1, 4)
        Me.tPnlConvert.Controls.Add(Me.Label34, 0, 4)
        Me.tPnlConvert.Controls.Add(Me.Label35, 0, 3)
        Me.tPnlConvert.Controls.Add(Me.Label36, 0, 2)
        Me.tPnlConvert.Controls.Add(Me.Label37, 0, 1)
        Me.tPnlConvert.Controls.Add(Me.txtResults, 1, 5)
        Me.tPnlConvert.Controls.Add(Me.cboTo, 1, 3)
        Me.tPnlConvert.Controls.Add(Me.Label38, 0, 0)
        Me.tPnlConvert.Location = New System.Drawing.Point(174, 110)
        Me.tPnlConvert.Name = "tPnlConvert"
        Me.tPnlConvert.RowCount = 6
        Me.tPnlConvert.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 30.0!))
        Me.tPnlConvert.RowStyles.Add(New System.Windows.Forms.RowStyle)
        Me.tPnlConvert.RowStyles.Add(New System.Windows.Forms.RowStyle)
        Me.tPnlConvert.RowStyles.Add(New System.Windows.Forms.RowStyle)
        Me.tPnlConvert.RowStyles.Add(New System.Windows.Forms.RowStyle)
        Me.tPnlConvert.RowStyles.Add(New System.Windows.Forms.RowStyle)
        Me.tPnlConvert.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.tPnlConvert.Size = New System.Drawing.Size(274, 171)
        Me.tPnlConvert.TabIndex = 0
        '
        'cboType
        '
        Me.cboType.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.cboType.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cboType.BackColor = System.Drawing.Color.White
        Me.cboType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboType.ForeColor = System.Drawing.Color.Black
        Me.cboType.FormattingEnabled = True
        Me.cboType.Location = New System.Drawing.Point(93, 33)
        Me.cboType.Name = "cboType"
        Me.cboType.Size = New System.Drawing.Size(178, 23)
        Me.cboType.Sorted = True
        Me.cboType.TabIndex = 0
        '
        'cboFrom
        '
        Me.cboFrom.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.cboFrom.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cboFrom.BackColor = System.Drawing.Color.White
        Me.cboFrom.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboFrom.ForeColor = System.Drawing.Color.Black
        Me.cboFrom.FormattingEnabled = True
        Me.cboFrom.Location = New System.Drawing.Point(93, 62)
        Me.cboFrom.Name = "cboFrom"
        Me.cboFrom.Size = New System.Drawing.Size(178, 23)
        Me.cboFrom.Sorted = True
        Me.cboFrom.TabIndex = 1
        '
        'Label33
        '
        Me.Label33.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Label33.AutoSize = True
        Me.Label33.BackColor = System.Drawing.Color.Transparent
        Me.Label33.Location = New System.Drawing.Point(3, 150)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(50, 15)
        Me.Label33.TabIndex = 11
        Me.Label33.Text = "Results"
        '
        'txtNumber
        '
        Me.txtNumber.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.txtNumber.BackColor = System.Drawing.Color.White
        Me.txtNumber.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtNumber.ForeColor = System.Drawing.Color.Black
        Me.txtNumber.Location = New System.Drawing.Point(93, 120)
        Me.txtNumber.Name = "txtNumber"
        Me.txtNumber.Size = New System.Drawing.Size(178, 21)
        Me.txtNumber.TabIndex = 3
        '
        'Label34
        '
        Me.Label34.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Label34.AutoSize = True
        Me.Label34.BackColor = System.Drawing.Color.Transparent
        Me.Label34.Location = New System.Drawing.Point(3, 123)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(84, 15)
        Me.Label34.TabIndex = 10
        Me.Label34.Text = "Enter Number"
        '
        'Label35
        '
        Me.Label35.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Label35.AutoSize = True
        Me.Label35.BackColor = System.Drawing.Color.Transparent
        Me.Label35.Location = New System.Drawing.Point(3, 95)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(65, 15)
        Me.Label35.TabIndex = 8
        Me.Label35.Text = "Convert To"
        '
        'Label36
        '
        Me.Label36.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Label36.AutoSize = True
        Me.Label36.BackColor = System.Drawing.Color.Transparent
        Me.Label36.Location = New System.Drawing.Point(3, 66)
        Me.Label36.Name = "Label36"
        Me.Label36.Size = New System.Drawing.Size(81, 15)
        Me.Label36.TabIndex = 7
        Me.Label36.Text = "Convert From"
        '
        'Label37
        '
        Me.Label37.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Label37.AutoSize = True
        Me.Label37.BackColor = System.Drawing.Color.Transparent
        Me.Label37.Location = New System.Drawing.Point(3, 37)
        Me.Label37.Name = "Label37"
        Me.Label37.Size = New System.Drawing.Size(79, 15)
        Me.Label37.TabIndex = 3
        Me.Label37.Text = "Choose Type"
        '
        'txtResults
        '
        Me.txtResults.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.txtResults.BackColor = System.Drawing.Color.WhiteSmoke
        Me.txtResults.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtResults.ForeColor = System.Drawing.Color.Black
        Me.txtResults.Location = New System.Drawing.Point(93, 147)
        Me.txtResults.Name = "txtResults"
        Me.txtResults.ReadOnly = True
        Me.txtResults.Size = New System.Drawing.Size(178, 21)
        Me.txtResults.TabIndex = 4
        Me.txtResults.TabStop = False
        '
        'cboTo
        '
        Me.cboTo.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.cboTo.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cboTo.BackColor = System.Drawing.Color.White
        Me.cboTo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboTo.ForeColor = System.Drawing.Color.Black
        Me.cboTo.FormattingEnabled = True
        Me.cboTo.Location = New System.Drawing.Point(93, 91)
        Me.cboTo.Name = "cboTo"
        Me.cboTo.Size = New System.Drawing.Size(178, 23)
        Me.cboTo.Sorted = True
        Me.cboTo.TabIndex = 2
        '
        'Label38
        '
        Me.Label38.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Label38.AutoSize = True
        Me.Label38.BackColor = System.Drawing.Color.Transparent
        Me.tPnlConvert.SetColumnSpan(Me.Label38, 2)
        Me.Label38.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label38.ForeColor = System.Drawing.Color.Black
        Me.Label38.Location = New System.Drawing.Point(3, 8)
        Me.Label38.Name = "Label38"
        Me.Label38.Size = New System.Drawing.Size(259, 14)
        Me.Label38.TabIndex = 0
        Me.Label38.Text = "Choose from the drop-down lists and click 'Convert'"
        '
        'btnImage
        '
        Me.btnImage.BackColor = System.Drawing.Color.Transparent
        Me.btnImage.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnImage.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnImage.ForeColor = System.Drawing.Color.White
        Me.btnImage.Location = New System.Drawing.Point(272, 348)
        Me.btnImage.Name = "btnImage"
        Me.btnImage.Size = New System.Drawing.Size(74, 22)
        Me.btnImage.TabIndex = 2
        Me.btnImage.Text = "Browse"
        Me.btnImage.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'btnMove
        '
        Me.btnMove.BackColor = System.Drawing.Color.Transparent
        Me.btnMove.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnMove.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnMove.ForeColor = System.Drawing.Color.Black
        Me.btnMove.Location = New System.Drawing.Point(64, 288)
        Me.btnMove.Name = "btnMove"
        Me.btnMove.Size = New System.Drawing.Size(95, 42)
        Me.btnMove.TabIndex = 7
        Me.btnMove.Text = "Move"
        Me.btnMove.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'btnConvert
        '
        Me.btnConvert.BackColor = System.Drawing.Color.Transparent
        Me.btnConvert.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnConvert.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnConvert.ForeColor = System.Drawing.Color.White
        Me.btnConvert.Location = New System.Drawing.Point(468, 208)
        Me.btnConvert.Name = "btnConvert"
        Me.btnConvert.Size = New System.Drawing.Size(77, 22)
        Me.btnConvert.TabIndex = 1
        Me.btnConvert.Text = "Convert"
        Me.btnConvert.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'picMinimize
        '
        Me.picMinimize.BackColor = System.Drawing.Color.Transparent
        Me.picMinimize.BackgroundImage = CType(resources.GetObject("picMinimize.BackgroundImage"), System.Drawing.Image)
        Me.picMinimize.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.picMinimize.Cursor = System.Windows.Forms.Cursors.Hand
        Me.picMinimize.Location = New System.Drawing.Point(424, 56)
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
        Me.picHelp.Location = New System.Drawing.Point(147, 56)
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
        Me.lblCaption.ForeColor = System.Drawing.Color.White
        Me.lblCaption.Location = New System.Drawing.Point(185, 60)
        Me.lblCaption.Name = "lblCaption"
        Me.lblCaption.Size = New System.Drawing.Size(236, 24)
        Me.lblCaption.TabIndex = 196
        Me.lblCaption.Text = "Measurement Converter"
        Me.lblCaption.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblCaption.UseMnemonic = False
        '
        'dlgConverter
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.AutoScroll = True
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(190, Byte), Integer), CType(CType(190, Byte), Integer), CType(CType(190, Byte), Integer))
        Me.BackgroundImage = CType(resources.GetObject("$this.BackgroundImage"), System.Drawing.Image)
        Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.ClientSize = New System.Drawing.Size(590, 453)
        Me.Controls.Add(Me.picMinimize)
        Me.Controls.Add(Me.lblCaption)
        Me.Controls.Add(Me.picHelp)
        Me.Controls.Add(Me.tPnlConvert)
        Me.Controls.Add(Me.btnConvert)
        Me.Controls.Add(Me.btnMove)
        Me.Controls.Add(Me.btnImage)
        Me.Controls.Add(Me.lblHelp)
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
        Me.Name = "dlgConverter"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Measurement Converter"
        Me.TransparencyKey = System.Drawing.Color.FromArgb(CType(CType(190, Byte), Integer), CType(CType(190, Byte), Integer), CType(CType(190, Byte), Integer))
        Me.tPnlConvert.ResumeLayout(False)
        Me.tPnlConvert.PerformLayout()
        CType(Me.picMinimize, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picHelp, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lblHelp As System.Windows.Forms.Label
    Friend WithEvents btnClose As System.Windows.Forms.Label
    Friend WithEvents btnPrint As System.Windows.Forms.Label
    Friend WithEvents btnClear As System.Windows.Forms.Label
    Friend WithEvents btnCopy As System.Windows.Forms.Label
    Friend WithEvents btnImage As System.Windows.Forms.Label
    Friend WithEvents btnMove As System.Windows.Forms.Label
    Friend WithEvents btnConvert As System.Windows.Forms.Label
    Friend WithEvents tPnlConvert As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents cboType As System.Windows.Forms.ComboBox
    Friend WithEvents cboFrom As System.Windows.Forms.ComboBox
    Friend WithEvents Label33 As System.Windows.Forms.Label
    Friend WithEvents txtNumber As System.Windows.Forms.TextBox
    Friend WithEvents Label34 As System.Windows.Forms.Label
    Friend WithEvents Label35 As System.Windows.Forms.Label
    Friend WithEvents Label36 As System.Windows.Forms.Label
    Friend WithEvents Label37 As System.Windows.Forms.Label
    Friend WithEvents txtResults As System.Windows.Forms.TextBox
    Friend WithEvents cboTo As System.Windows.Forms.ComboBox
    Friend WithEvents Label38 As System.Windows.Forms.Label
    Friend WithEvents picMinimize As System.Windows.Forms.PictureBox
    Friend WithEvents picHelp As System.Windows.Forms.PictureBox
    Friend WithEvents lblCaption As System.Windows.Forms.Label
End Class
