<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Calculator
    Inherits System.Windows.Forms.Form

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

    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.CalcCapture = New System.Windows.Forms.Button
        Me.SuspendLayout()
        '
        'CalcCapture
        '
        Me.CalcCapture.Location = New System.Drawing.Point(12, 12)
        Me.CalcCapture.Name = "CalcCapture"
        Me.CalcCapture.Size = New System.Drawing.Size(75, 23)
        Me.CalcCapture.TabIndex = 0
        Me.CalcCapture.Text = "OK"
        '
        'Calculator
        '
        Me.ClientSize = New System.Drawing.Size(200, 200)
        Me.Controls.Add(Me.CalcCapture)
        Me.Name = "Calculator"
        Me.Text = "Calculator"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents CalcCapture As System.Windows.Forms.Button
End Class
