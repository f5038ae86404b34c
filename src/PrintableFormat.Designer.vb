<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class PrintableFormat
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub
    Friend WithEvents PrintDialog1 As System.Windows.Forms.PrintDialog

    'Required by the Windows Form Designer

    Private components As System.ComponentModel.IContainer
    Friend WithEvents pnlMain As System.Windows.Forms.Panel
    Friend WithEvents PrintDoc As System.Drawing.Printing.PrintDocument
    Friend WithEvents PrintPreviewDialog1 As System.Windows.Forms.PrintPreviewDialog
    Friend WithEvents pcbPrintout As System.Windows.Forms.PictureBox
    Friend WithEvents pnlToolbar As System.Windows.Forms.Panel
    Friend WithEvents cbtPrint As System.Windows.Forms.Button
    Friend WithEvents cbtPPreview As System.Windows.Forms.Button
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(PrintableFormat))
        Me.PrintDialog1 = New System.Windows.Forms.PrintDialog
        Me.PrintDoc = New System.Drawing.Printing.PrintDocument
        Me.pnlMain = New System.Windows.Forms.Panel
        Me.pcbPrintout = New System.Windows.Forms.PictureBox
        Me.pnlToolbar = New System.Windows.Forms.Panel
        Me.cbtPPreview = New System.Windows.Forms.Button
        Me.cbtPrint = New System.Windows.Forms.Button
        Me.PrintPreviewDialog1 = New System.Windows.Forms.PrintPreviewDialog
        Me.pnlMain.SuspendLayout()
        CType(Me.pcbPrintout, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlToolbar.SuspendLayout()
        Me.SuspendLayout()
        '
        'PrintDialog1
        '
        Me.PrintDialog1.Document = Me.PrintDoc
        '
        'PrintDoc
        '
        Me.PrintDoc.DocumentName = "Printable Transaction Ledger"
        '
        'pnlMain
        '
        Me.pnlMain.AutoScroll = True
        Me.pnlMain.AutoScrollMargin = New System.Drawing.Size(10, 10)
        Me.pnlMain.Controls.Add(Me.pcbPrintout)
        Me.pnlMain.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlMain.Location = New System.Drawing.Point(0, 34)
        Me.pnlMain.Name = "pnlMain"
        Me.pnlMain.Size = New System.Drawing.Size(760, 492)
        Me.pnlMain.TabIndex = 3
        '
        'pcbPrintout
        '
        Me.pcbPrintout.BackColor = System.Drawing.Color.White
        Me.pcbPrintout.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pcbPrintout.Location = New System.Drawing.Point(8, 8)
        Me.pcbPrintout.Name = "pcbPrintout"
        Me.pcbPrintout.Size = New System.Drawing.Size(945, 715)
        Me.pcbPrintout.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.pcbPrintout.TabIndex = 0
        Me.pcbPrintout.TabStop = False
        '
        'pnlToolbar
        '
        Me.pnlToolbar.BackColor = System.Drawing.SystemColors.ControlDark
        Me.pnlToolbar.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlToolbar.Controls.Add(Me.cbtPPreview)
        Me.pnlToolbar.Controls.Add(Me.cbtPrint)
        Me.pnlToolbar.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlToolbar.Location = New System.Drawing.Point(0, 0)
        Me.pnlToolbar.Name = "pnlToolbar"
        Me.pnlToolbar.Size = New System.Drawing.Size(760, 34)
        Me.pnlToolbar.TabIndex = 1
        '
        'cbtPPreview
        '
        Me.cbtPPreview.BackColor = System.Drawing.SystemColors.Control
        Me.cbtPPreview.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cbtPPreview.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbtPPreview.Location = New System.Drawing.Point(144, 5)
        Me.cbtPPreview.Name = "cbtPPreview"
        Me.cbtPPreview.Size = New System.Drawing.Size(116, 24)
        Me.cbtPPreview.TabIndex = 1
        Me.cbtPPreview.Text = "Print Preview"
        Me.cbtPPreview.UseVisualStyleBackColor = False
        '
        'cbtPrint
        '
        Me.cbtPrint.BackColor = System.Drawing.SystemColors.Control
        Me.cbtPrint.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cbtPrint.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbtPrint.Location = New System.Drawing.Point(24, 5)
        Me.cbtPrint.Name = "cbtPrint"
        Me.cbtPrint.Size = New System.Drawing.Size(96, 24)
        Me.cbtPrint.TabIndex = 0
        Me.cbtPrint.Text = "Print"
        Me.cbtPrint.UseVisualStyleBackColor = False
        '
        'PrintPreviewDialog1
        '
        Me.PrintPreviewDialog1.AutoScrollMargin = New System.Drawing.Size(0, 0)
        Me.PrintPreviewDialog1.AutoScrollMinSize = New System.Drawing.Size(0, 0)
        Me.PrintPreviewDialog1.ClientSize = New System.Drawing.Size(400, 300)
        Me.PrintPreviewDialog1.Document = Me.PrintDoc
        Me.PrintPreviewDialog1.Enabled = True
        Me.PrintPreviewDialog1.Icon = CType(resources.GetObject("PrintPreviewDialog1.Icon"), System.Drawing.Icon)
        Me.PrintPreviewDialog1.Name = "PrintPreviewDialog1"
        Me.PrintPreviewDialog1.Visible = False
        '
        'PrintableFormat
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(6, 14)
        Me.ClientSize = New System.Drawing.Size(760, 526)
        Me.Controls.Add(Me.pnlMain)
        Me.Controls.Add(Me.pnlToolbar)
        Me.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Name = "PrintableFormat"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Printable Transaction Ledger"
        Me.pnlMain.ResumeLayout(False)
        CType(Me.pcbPrintout, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlToolbar.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
