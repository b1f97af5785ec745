<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class dlgPrintPreview
    Inherits System.Windows.Forms.PrintPreviewDialog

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
		Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(dlgPrintPreview))
		Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
		Me.mnuEmailDoc = New System.Windows.Forms.ContextMenuStrip(Me.components)
		Me.miAttachRTF = New System.Windows.Forms.ToolStripMenuItem()
		Me.miAttachWordDoc = New System.Windows.Forms.ToolStripMenuItem()
		Me.mnuEmailDoc.SuspendLayout()
		Me.SuspendLayout()
		'
		'ImageList1
		'
		Me.ImageList1.ImageStream = CType(resources.GetObject("ImageList1.ImageStream"), System.Windows.Forms.ImageListStreamer)
		Me.ImageList1.TransparentColor = System.Drawing.Color.Transparent
		Me.ImageList1.Images.SetKeyName(0, "PrintPreview")
		Me.ImageList1.Images.SetKeyName(1, "Close")
		Me.ImageList1.Images.SetKeyName(2, "Change")
		Me.ImageList1.Images.SetKeyName(3, "Email")
		Me.ImageList1.Images.SetKeyName(4, "Mailbox")
		Me.ImageList1.Images.SetKeyName(5, "Orange")
		Me.ImageList1.Images.SetKeyName(6, "Printer")
		Me.ImageList1.Images.SetKeyName(7, "Settings")
		Me.ImageList1.Images.SetKeyName(8, "Zoom")
		Me.ImageList1.Images.SetKeyName(9, "Page1")
		Me.ImageList1.Images.SetKeyName(10, "Page2")
		Me.ImageList1.Images.SetKeyName(11, "Page3")
		Me.ImageList1.Images.SetKeyName(12, "Page4")
		Me.ImageList1.Images.SetKeyName(13, "Page6")
		'
		'mnuEmailDoc
		'
		Me.mnuEmailDoc.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.mnuEmailDoc.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.miAttachRTF, Me.miAttachWordDoc})
		Me.mnuEmailDoc.Name = "ContextMenuStrip1"
		Me.mnuEmailDoc.Size = New System.Drawing.Size(210, 48)
		'
		'miAttachRTF
		'
		Me.miAttachRTF.Image = CType(resources.GetObject("miAttachRTF.Image"), System.Drawing.Image)
		Me.miAttachRTF.Name = "miAttachRTF"
		Me.miAttachRTF.Size = New System.Drawing.Size(209, 22)
		Me.miAttachRTF.Text = "Save As .RTF File"
		'
		'miAttachWordDoc
		'
		Me.miAttachWordDoc.Image = CType(resources.GetObject("miAttachWordDoc.Image"), System.Drawing.Image)
		Me.miAttachWordDoc.Name = "miAttachWordDoc"
		Me.miAttachWordDoc.Size = New System.Drawing.Size(209, 22)
		Me.miAttachWordDoc.Text = "Save As Word Document"
		'
		'dlgPrintPreview
		'
		Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
		Me.ClientSize = New System.Drawing.Size(448, 266)
		Me.Name = "dlgPrintPreview"
		Me.Text = "dlgPrintPreview"
		Me.mnuEmailDoc.ResumeLayout(False)
		Me.ResumeLayout(False)

	End Sub
	Friend WithEvents ImageList1 As System.Windows.Forms.ImageList
	Friend WithEvents mnuEmailDoc As System.Windows.Forms.ContextMenuStrip
	Friend WithEvents miAttachRTF As System.Windows.Forms.ToolStripMenuItem
	Friend WithEvents miAttachWordDoc As System.Windows.Forms.ToolStripMenuItem

End Class
