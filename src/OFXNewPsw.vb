Imports System.Windows.Forms
Imports ADODB
Imports ADOX
Imports System.Text

Imports System.IO
Imports System.Net

''' <summary>
''' Change-password dialog. GetInput must run before Submit, because the request is built only from
''' the values it stores. Only a status of "0" closes the dialog with OK.
''' </summary>
Public Class OFXNewPsw
    Dim OFXvers, UserID, Org, FID, OFXurl As String

    ''' <summary>
    ''' vrs is converted to a number at submit. 200 or more selects the XML header, anything lower
    ''' the SGML header.
    ''' </summary>
    Friend Sub GetInput(ByVal vrs As String, _
                              ByVal user As String, _
                              ByVal FI_org As String, _
                              ByVal FI_ID As String, _
                              ByVal url As String)

        OFXvers = vrs
        UserID = user
        Org = FI_org
        FID = FI_ID
        OFXurl = url

    End Sub
    Private Sub cbtSubmit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbtSubmit.Click
        ' The empty check comes before the match check, so a blank repeat field shows "fill in all
        ' fields" rather than a mismatch.
        If txbOldPsw.Text = "" Or txbNewPsw.Text = "" Or txbNewPsw2.Text = "" Then
            MsgBox("You must fill in all fields.", MsgBoxStyle.Exclamation, "Incomplete entries")
            Exit Sub
        End If
        ' On a mismatch both new fields are cleared and the old password is kept, so only the new
        ' one must be retyped.
        If txbNewPsw.Text <> txbNewPsw2.Text Then
            MsgBox("The repeat password does not match the first password.", MsgBoxStyle.Exclamation, "Incomplete password.")
            txbNewPsw.Text = ""
            txbNewPsw2.Text = ""
            txbNewPsw.Focus()
            Exit Sub
        End If

        Dim PinchRqData As Byte() 'build response byte array
        Dim newPsw As String
        Dim PinchRq As New StringBuilder 'build PinchRq request header and body
        ' Rnd is at least 0 and below 1, so the ID runs from 100 to 200. For example, 0.4237 gives
        ' Ceiling 43, plus 100 = 143.
        Dim TrnUID As Integer = Math.Ceiling(Rnd() * 100) + 100 'random transaction ID

        Dim PinchHttpRequest As HttpWebRequest 'initiate HTTP request object
        Dim PinchResponse As HttpWebResponse  'initiate HTTP response object
        Dim strStream, responseStream As Stream 'initiate input and output stream objects
        Dim strStreamReader As StreamReader  'initiate reader object

        'BUILD REQUEST FOR PINCH
        'header and start of message set
        Dim vrs As Single = OFXvers

        ' For example, "102" gets the key:value SGML header and "211" gets the XML processing
        ' instruction.
        If vrs >= 200 Then
            PinchRq.AppendLine("<?OFX OFXHEADER=""200"" VERSION=""200"" SECURITY=""NONE"" OLDFILEUID=""NONE"" NEWFILEUID=""NONE""?>")
        Else
            PinchRq.AppendLine("OFXHEADER:100")
            PinchRq.AppendLine("DATA:OFXSGML")
            PinchRq.AppendLine("VERSION:102")
            PinchRq.AppendLine("SECURITY:NONE")
            PinchRq.AppendLine("ENCODING:USASCII")
            PinchRq.AppendLine("CHARSET:1252")
            PinchRq.AppendLine("COMPRESSION:NONE")
            PinchRq.AppendLine("OLDFILEUID:NONE")
            PinchRq.AppendLine("NEWFILEUID:NONE")
        End If
        ' The blank line ends the header. The body must start after it.
        PinchRq.AppendLine()
        PinchRq.AppendLine("<OFX>")

        'signon message for login
        PinchRq.AppendLine("<SIGNONMSGSRQV1>")  'start of signon request
        PinchRq.AppendLine("<SONRQ>")  'start of ONline Signon Request
        ' Local time to the second, with no fraction or time zone.
        PinchRq.AppendLine("<DTCLIENT>" & Format(Date.Now, "yyyyMMddHHmmss"))   'Date & time of request  "yyyyMMddHHmmss[.nnn]"
        PinchRq.AppendLine("<USERID>" & UserID)
        ' Signon authenticates with the old password. The new one appears only inside PINCHRQ
        ' below.
        PinchRq.AppendLine("<USERPASS>" & txbOldPsw.Text) 'old password
        PinchRq.AppendLine("<LANGUAGE>ENG")
        PinchRq.AppendLine("<FI>")
        PinchRq.AppendLine("<ORG>" & Org) 'for original set in downloading account information
        PinchRq.AppendLine("<FID>" & FID) 'retrieved in account information download
        PinchRq.AppendLine("</FI>")
        PinchRq.AppendLine("<APPID>" & "Money") 'application name
        PinchRq.AppendLine("<APPVER>" & "1600")  'application version
        PinchRq.AppendLine("</SONRQ>")  'end of Online Signon Request

        'transaction message just for password change
        PinchRq.AppendLine("<PINCHTRNRQ>") 'start of PIN change transaction
        PinchRq.AppendLine("<TRNUID>" & TrnUID) 'unique transaction ID
        PinchRq.AppendLine("<PINCHRQ>") 'start of pinch information
        PinchRq.AppendLine("<USERID>" & UserID)
        PinchRq.AppendLine("<NEWUSERPASS>" & txbNewPsw.Text)
        PinchRq.AppendLine("</PINCHRQ>") 'close pinch request
        PinchRq.AppendLine("</PINCHTRNRQ>")

        'close the message envelopes
        PinchRq.AppendLine("</SIGNONMSGSRQV1>") 'close message set
        PinchRq.AppendLine("</OFX>") 'close OFX message

        ' The SGML header declares CHARSET 1252 and the XML header declares no encoding, so the
        ' body is encoded to match, keeping accented password characters intact.
        If vrs >= 200 Then
            PinchRqData = System.Text.Encoding.UTF8.GetBytes(PinchRq.ToString())
        Else
            PinchRqData = System.Text.Encoding.GetEncoding(1252).GetBytes(PinchRq.ToString())
        End If

        'OPEN AN HTTP CONNECTION
        'create the request to the OFX server, return an HTTP response
        PinchHttpRequest = HttpWebRequest.Create(OFXurl)
        PinchHttpRequest.Method = "POST" 'only method supported as of 1.0.2
        PinchHttpRequest.ContentType = "application/x-ofx" 'message content is OFX
        PinchHttpRequest.Accept = "*/*, application/x-ofx"  'mime type acceptable for the reply
        ' This must equal the bytes written below. Both come from the same array.
        PinchHttpRequest.ContentLength = PinchRqData.Length 'tell the server how many bytes are coming
        'note:  transfer-encoding property does not seem to be supported by Microsoft (nor chunking)
        System.Net.ServicePointManager.Expect100Continue = False

        ' Post the request to the server:
        Try
            strStream = PinchHttpRequest.GetRequestStream()   'open a new output stream for the request
            strStream.Write(PinchRqData, 0, PinchRqData.Length) 'write the request down the pike
            strStream.Close() 'close the output stream

            ' An HTTP error status throws here, so it takes the catch path with the other
            ' failures.
            PinchResponse = PinchHttpRequest.GetResponse() 'tell the web request to give us the response
            responseStream = PinchResponse.GetResponseStream() 'grab the response stream
            strStreamReader = New StreamReader(responseStream) 'create a reader
            newPsw = strStreamReader.ReadToEnd() 'read the entire response
            strStreamReader.Close()
            PinchResponse.Close()
        Catch ex2 As Exception
            MsgBox("3D Budget was unable to connect to your bank ." + _
                   "  The following error message was returned: " + _
                   Chr(13) + ex2.Message + Chr(13) + Chr(13) + _
                   "Check the AutoSync settings for this account and check your internet connection.  " + _
                   "Contact your bank if the problem persists.", MsgBoxStyle.Critical, "Unable to connect with bank")
            If Not strStream Is Nothing Then strStream.Close()
            If Not responseStream Is Nothing Then responseStream.Close()
            ' This is a signon reply with code 1, so the status check below still runs. The "1"
            ' branch shows no second message after the error box.
            newPsw = "<SONRS><CODE>1</CODE></SONRS>"
            Exit Try
        End Try

        'parse for presence of close tag and get message text
        Dim statResult As String = OFXRoutines.GetStatus(newPsw)

        'process status result
        If statResult = "0" Then
            ' Every other status leaves the dialog open so the user can correct the fields and
            ' resubmit.
            DialogResult = DialogResult.OK
            Me.Close()
        ElseIf statResult = "2000" Then
            MsgBox("Unspecified error.  Please check the AutoSync settings for this account, or contact your bank if the problem persists.", MsgBoxStyle.Critical, "Unsuccessful")
        ElseIf statResult = "15000" Then
            MsgBox("You still need to change your password.  Please try a new password, or contact your bank if the problem persists.", MsgBoxStyle.Critical, "Unsuccessful")
        ElseIf statResult = "15500" Then
            MsgBox("Invalid User ID and/or password.  Unable to sign-on.  Please correct your User ID and old password and try again.", MsgBoxStyle.Critical, "Unsuccessful")
        ElseIf statResult = "15501" Then
            MsgBox("Account is already in use.  Unable to sign-on.  Please try again later, or contact your bank if the problem persists.", MsgBoxStyle.Critical, "Unsuccessful")
        ElseIf statResult = "15502" Then
            MsgBox("User account is locked.  Please contact your bank to unlock it.", MsgBoxStyle.Critical, "Unsuccessful")
        ElseIf statResult = "15503" Then
            MsgBox("Invalid new password.  Unable to change password.  Please try again, or contact your bank if the problem persists.", MsgBoxStyle.Critical, "Unsuccessful")
        ElseIf statResult = "1" Then
            'do nothing--severity = informational
        Else
            MsgBox("Unspecified error.  Please check the AutoSync settings for this account, or contact your bank if the problem persists.", MsgBoxStyle.Critical, "Unsuccessful")
        End If
    End Sub

    Private Sub cbtCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbtCancel.Click
        DialogResult = DialogResult.Cancel
        Me.Close()
    End Sub
    ''' <summary>
    ''' Focus returns here after a mismatch, so selecting all lets new typing replace the text.
    ''' </summary>
    Private Sub txbNewPsw_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txbNewPsw.GotFocus
        txbNewPsw.SelectAll()
    End Sub
End Class
