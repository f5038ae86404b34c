''' <summary>
''' Modal picker: the list starts on its first entry, and a click or the Enter key on the list
''' closes the form with an OK result, leaving the chosen entry selected in lsbTypes.
''' </summary>
Public Class UploadType
    Inherits System.Windows.Forms.Form

    Private Sub UploadType_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        lsbTypes.SelectedIndex = 0
    End Sub

    Private Sub lsbTypes_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles lsbTypes.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub lsbTypes_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles lsbTypes.KeyDown
        If e.KeyCode = Keys.Enter Then
            lsbTypes_Click(Nothing, Nothing)
        End If
    End Sub
End Class
