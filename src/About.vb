Public Class About

    Private Sub About_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        'populate controls with product and license information
        Dim rcsUser As String, rcsKey As String, rcsLicense As String

        ' Clearing the box first puts the caret at the start, so each font or offset set next
        ' styles only the text appended right after it, and the order of these steps matters.
        rtbInfo.Text = ""
        rtbInfo.SelectionFont = New Font("Arial", 10, FontStyle.Bold, GraphicsUnit.Point, CType(0, Byte))
        rtbInfo.AppendText("selvoTro")
        rtbInfo.SelectionFont = New Font("Arial", 7, FontStyle.Bold, GraphicsUnit.Point, CType(0, Byte))
        ' The raised offset with the smaller font shows the following mark as a superscript.
        rtbInfo.SelectionCharOffset = +4
        rtbInfo.AppendText("TM")
        rtbInfo.SelectionFont = New Font("Arial", 10, FontStyle.Bold, GraphicsUnit.Point, CType(0, Byte))
        ' Resetting the offset to zero keeps the rest of the text on the baseline.
        rtbInfo.SelectionCharOffset = 0
        rtbInfo.AppendText(" (personal budgeting software)")
        rtbInfo.SelectionFont = New Font("Arial", 9, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        rtbInfo.AppendText(vbLf & vbLf & "Version " & ReadSettingsFile("AppVers", "", 3, pblConfigFile))
        rtbInfo.AppendText(vbLf & vbLf & "Copyright" & Chr(169) & " 2002-2012 selvoTro.  All rights reserved.")

        rtbInfo.SelectionFont = New Font("Arial", 8, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        rtbInfo.AppendText(vbLf & vbLf & "Personal budgeting and accounting application which encompasses the full scope of daily expense management, including checks and balances that ensure validity, and reporting that provides visibility of liquid asset status.")

        ' The three values are read from the same settings file as the version and shown without
        ' checks, so a missing entry simply leaves that part of the text blank.
        rcsUser = ReadSettingsFile("UserName", "", 3, pblConfigFile)
        rcsKey = ReadSettingsFile("ValCode", "", 3, pblConfigFile)
        rcsLicense = ReadSettingsFile("License", "", 3, pblConfigFile)

        rtbLicense.Text = rcsUser & vbLf & _
                          "Registration Key:  " & rcsKey & vbLf & _
                          "License #:  " & rcsLicense
        rtbWarning.Text = "WARNING:  This computer program is protected by copyright law and international treaties.  Unauthorized reproduction or distribution of this program, or any portion of it, may result in severe civil and criminal penalties, and will be prosecuted to the maximum extent possible under the law."
    End Sub

    Private Sub cbtOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbtOK.Click
        'close form without saving changes
        Me.Close()
    End Sub

    Private Sub cbtReadMe_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbtReadMe.Click
        'form launch
        Dim ReadMe As New HelpView("ReadMe", "")
        ' The help view opens as an MDI child of whichever form is active when the button is
        ' clicked.
        ReadMe.MdiParent = ActiveForm
        ReadMe.Show()
    End Sub
End Class
