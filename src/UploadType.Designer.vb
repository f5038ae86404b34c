<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class UploadType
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(UploadType))
        Me.lblInstructions = New System.Windows.Forms.Label
        Me.lsbTypes = New System.Windows.Forms.ListBox
        Me.lblRecommended = New System.Windows.Forms.Label
        Me.SuspendLayout()
        '
        'lblInstructions
        '
        Me.lblInstructions.Location = New System.Drawing.Point(33, 23)
        Me.lblInstructions.Name = "lblInstructions"
        Me.lblInstructions.Size = New System.Drawing.Size(189, 40)
        Me.lblInstructions.TabIndex = 0
        Me.lblInstructions.Text = "Select the file type you are using to import transactions."
        '
        'lsbTypes
        '
        Me.lsbTypes.FormattingEnabled = True
        Me.lsbTypes.ItemHeight = 15
        Me.lsbTypes.Items.AddRange(New Object() {"MS Money (.OFX) File *", "Quicken (.QFX) File", "Quicken (.QIF) File", "Text (.TXT) File"})
        Me.lsbTypes.Location = New System.Drawing.Point(36, 66)
        Me.lsbTypes.Name = "lsbTypes"
        Me.lsbTypes.Size = New System.Drawing.Size(174, 94)
        Me.lsbTypes.TabIndex = 1
        '
        'lblRecommended
        '
        Me.lblRecommended.AutoSize = True
        Me.lblRecommended.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblRecommended.Location = New System.Drawing.Point(33, 169)
        Me.lblRecommended.Name = "lblRecommended"
        Me.lblRecommended.Size = New System.Drawing.Size(117, 14)
        Me.lblRecommended.TabIndex = 2
        Me.lblRecommended.Text = "* OFX is recommended"
        '
        'UploadType
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.ClientSize = New System.Drawing.Size(254, 193)
        Me.Controls.Add(Me.lblRecommended)
        Me.Controls.Add(Me.lsbTypes)
        Me.Controls.Add(Me.lblInstructions)
        Me.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "UploadType"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Transaction Import File Type"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lblInstructions As System.Windows.Forms.Label
    Friend WithEvents lsbTypes As System.Windows.Forms.ListBox
    Friend WithEvents lblRecommended As System.Windows.Forms.Label
End Class
