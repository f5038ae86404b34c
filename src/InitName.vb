Public Class InitName
    Inherits System.Windows.Forms.Form

    Private BName As String
    Private BPath As String
    Private BPass As String

    Public Sub New(ByVal Nm As String, ByVal Pth As String, ByVal Ps As String)
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call
        BName = Nm
        BPath = Pth
        BPass = Ps
    End Sub

    Private Sub InitName_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        txbName.Text = BName
        tips.SetToolTip(txbName, "Enter the name you will use to refer to this budget version")
        txbFilePath.Text = BPath

        tips.SetToolTip(txbFilePath, "Click the folder button to identify the location on your hard drive " & vbCr & _
            "where you would like to save the database for this budget version.")
        txbPassword.Text = BPass
        tips.SetToolTip(txbPassword, "(optional)")
        ' Both boxes get the same preset so an unchanged password still matches its repeat.
        txbPasswordRpt.Text = BPass
        ' Delays are in milliseconds: tips appear after 400 ms and stay 10 seconds.
        tips.AutomaticDelay = 400
        tips.AutoPopDelay = 10000
    End Sub

    Dim tips As New ToolTip


    Private Sub cbtFilePath_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbtFilePath.Click
        'This procedure chooses a file path for the database.  The initial version
        'uses the default path shown in the form.  It then shows the selection in
        'the text box
        FolderBrowserDialog1.SelectedPath = txbFilePath.Text
        Dim result As DialogResult = FolderBrowserDialog1.ShowDialog()
        ' The path box is read-only, so this dialog is the only way to change it; Cancel leaves
        ' the path as it was.
        If result = DialogResult.OK Then
            txbFilePath.Text = FolderBrowserDialog1.SelectedPath
        End If
    End Sub

    ''' <summary>
    ''' False until the name has passed validation once.
    ''' </summary>
    Friend ValidName As Boolean

    Private Sub txbName_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txbName.Validating
        'validate the name by prohibiting certain characters (invalid as SQL
        'table names, and some other nuisances
        Dim badChar As String = "`~!@#$%^&*()=+[{]}\|;:,<.>/?"""
        Dim Bad() As Char = badChar.ToCharArray
        ' An empty name has no bad characters and so passes.
        If txbName.Text.LastIndexOfAny(Bad) > -1 Then
            ' Cancelling keeps focus here and skips Validated, so ValidName stays False and the
            ' error icon stays until the name passes.
            e.Cancel = True
            Me.ValidName = False
            Me.txbName.Focus()
            Me.ErrorProviderName.SetError(Me.txbName, "Name cannot include any of the following characters: `~!@#$%^&*()=+[{]}\|;:,<.>/?""")
        End If
    End Sub

    Private Sub txbName_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txbName.Validated
        'if validated, then ok
        Me.ValidName = True
        Me.ErrorProviderName.SetError(Me.txbName, "")

    End Sub


    Private Sub txbName_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txbName.GotFocus
        Me.txbName.SelectAll()

    End Sub


    Private Sub txbPassword_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txbPassword.GotFocus
        Me.txbPassword.SelectAll()

    End Sub


End Class
