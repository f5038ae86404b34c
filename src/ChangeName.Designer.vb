<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ChangeName
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub
    Friend WithEvents cbtCancel As System.Windows.Forms.Button
    Friend WithEvents cbtOK As System.Windows.Forms.Button
    Friend WithEvents lblName As System.Windows.Forms.Label
    Friend WithEvents txbName As System.Windows.Forms.TextBox

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ChangeName))
        Me.cbtCancel = New System.Windows.Forms.Button
        Me.cbtOK = New System.Windows.Forms.Button
        Me.lblName = New System.Windows.Forms.Label
        Me.txbName = New System.Windows.Forms.TextBox
        Me.ErrorProviderName = New System.Windows.Forms.ErrorProvider(Me.components)
        CType(Me.ErrorProviderName, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'cbtCancel
        '
        Me.cbtCancel.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cbtCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cbtCancel.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbtCancel.Location = New System.Drawing.Point(489, 64)
        Me.cbtCancel.Name = "cbtCancel"
        Me.cbtCancel.Size = New System.Drawing.Size(75, 24)
        Me.cbtCancel.TabIndex = 53
        Me.cbtCancel.Text = "Cancel"
        '
        'cbtOK
        '
        Me.cbtOK.BackColor = System.Drawing.Color.LimeGreen
        Me.cbtOK.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cbtOK.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbtOK.Location = New System.Drawing.Point(376, 64)
        Me.cbtOK.Name = "cbtOK"
        Me.cbtOK.Size = New System.Drawing.Size(75, 24)
        Me.cbtOK.TabIndex = 52
        Me.cbtOK.Text = "Save"
        Me.cbtOK.UseVisualStyleBackColor = False
        '
        'lblName
        '
        Me.lblName.AutoSize = True
        Me.lblName.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblName.Location = New System.Drawing.Point(48, 25)
        Me.lblName.Name = "lblName"
        Me.lblName.Size = New System.Drawing.Size(111, 15)
        Me.lblName.TabIndex = 54
        Me.lblName.Text = "New Budget Name"
        Me.lblName.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txbName
        '
        Me.txbName.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txbName.Location = New System.Drawing.Point(168, 24)
        Me.txbName.MaxLength = 50
        Me.txbName.Name = "txbName"
        Me.txbName.Size = New System.Drawing.Size(272, 21)
        Me.txbName.TabIndex = 49
        '
        'ErrorProviderName
        '
        Me.ErrorProviderName.ContainerControl = Me
        '
        'ChangeName
        '
        Me.AcceptButton = Me.cbtOK
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.CancelButton = Me.cbtCancel
        Me.ClientSize = New System.Drawing.Size(616, 109)
        Me.Controls.Add(Me.cbtCancel)
        Me.Controls.Add(Me.cbtOK)
        Me.Controls.Add(Me.lblName)
        Me.Controls.Add(Me.txbName)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "ChangeName"
        Me.ShowInTaskbar = False
        Me.Text = "ChangeName"
        CType(Me.ErrorProviderName, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ErrorProviderName As System.Windows.Forms.ErrorProvider
End Class
