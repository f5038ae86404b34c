Imports System.Net
Imports System.IO
Imports System.Text

''' <summary>
''' Dialog form that posts a missing-bank report as an HTML form body and closes with DialogResult
''' OK only when the server confirms it; every other outcome either keeps the form open or closes it
''' without OK.
''' </summary>
Public Class OFXBankRequest

    Private Sub cbtSend_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbtSend.Click
        ' Only truly empty strings are rejected, so a field holding just spaces passes; the Other
        ' field is never checked and may be empty.
        If txbBankName.Text = "" Or txbState.Text = "" Or txbEmail.Text = "" Then
            MsgBox("You must fill in the bank name, bank branch state, and your e-mail.", MsgBoxStyle.Critical, "Incomplete information")
            Exit Sub
        Else
            ' The email check is loose: it needs an "@" and a "." somewhere after the first "@",
            ' nothing more.
            Dim delimit() As Char = "@".ToCharArray()
            Dim lines() As String

            If txbEmail.Text.Contains(delimit) = True Then
                lines = txbEmail.Text.Split(delimit, 2)
                If lines(1).Contains(".") = False Then
                    MsgBox("Please enter your e-mail in the correct format", MsgBoxStyle.Critical, "Invalid e-mail")
                    Exit Sub
                End If
            Else
                MsgBox("Please enter your e-mail in the correct format", MsgBoxStyle.Critical, "Invalid e-mail")
                Exit Sub
            End If

            Dim SendRequest As HttpWebRequest
            Dim requestResponse As HttpWebResponse
            Dim requestStream As Stream
            Dim requestReader As StreamReader
            Dim responseStream As Stream
            Dim requestResult As String

            ' ASCII is enough because the fixed text and the escaped values contain only ASCII
            ' characters.
            Dim textEncoding As Encoding = Encoding.ASCII
            ' EscapeDataString percent-encodes each value, so an "&" or "=" typed into a field
            ' cannot start a new form field, and its output is plain ASCII.
            Dim byteData As Byte() = textEncoding.GetBytes("&auth=YOUR_AUTH_TOKEN&sender=bankrequest&email=" + Uri.EscapeDataString(txbEmail.Text) + "&bankname=" + Uri.EscapeDataString(txbBankName.Text) + "&state=" + Uri.EscapeDataString(txbState.Text) + "&other=" + Uri.EscapeDataString(txbOther.Text))

            SendRequest = HttpWebRequest.Create("https://www.finance-app.example/cgi-bin/Request.cgi")
            SendRequest.Method = "POST"
            SendRequest.ContentType = "application/x-www-form-urlencoded"
            ' This must equal the number of bytes written to the request stream below.
            SendRequest.ContentLength = byteData.Length

            ' Connecting, writing the body and waiting for the response all share this one
            ' handler.
            Try
                requestStream = SendRequest.GetRequestStream()
                requestStream.Write(byteData, 0, byteData.Length)
                requestStream.Close()

                ' A non-success HTTP status also throws here and lands in the Catch.
                requestResponse = SendRequest.GetResponse()
            Catch ex As Exception
                MsgBox("3D Budget was unable to send your request through the internet.  You must be connected to the internet to report a missing bank.  You can also contact us through our Support page at http://www.finance-app.example/support.shtml.", MsgBoxStyle.Critical, "No internet connection found")
                ' This path closes the dialog without setting OK, so the caller cannot treat it as
                ' a sent request.
                Me.Close()
                Exit Sub
            End Try

            responseStream = requestResponse.GetResponseStream()
            requestReader = New StreamReader(responseStream)

            ' The whole reply is read as one string so it can be compared with "Success" below.
            requestResult = requestReader.ReadToEnd()
            ' Closing the reader also closes the response stream it wraps; the response itself is
            ' then released.
            requestReader.Close()
            requestResponse.Close()

            ' Only an exact "Success" body counts; anything else leaves the dialog open so the
            ' user can retry.
            If requestResult = "Success" Then
                MsgBox("Your request has been sent.  We will contact you by e-mail when the server has been updated.", MsgBoxStyle.Information, "Success")
                ' The caller sees OK only on this path.
                Me.DialogResult = System.Windows.Forms.DialogResult.OK
                Me.Close()
            Else
                ' The form stays open with the user's entries intact.
                MsgBox("Due to connection issues, your request has not been properly sent.  Please contact us directly through our Support page at http://www.finance-app.example/support.shtml", MsgBoxStyle.Critical, "Action failed")
            End If
        End If
    End Sub

    Private Sub cbtCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbtCancel.Click
        ' Setting Cancel explicitly tells the caller that the user backed out.
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub
End Class
