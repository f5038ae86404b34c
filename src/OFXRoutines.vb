Imports System.Data.OleDb
Imports System.Net
Imports System.Text
Imports System.IO
Imports System.Data.Common
Imports System.Security.Cryptography

Module OFXRoutines


    Public Sub AutoSync()

        'Purpose: This Sub goes out to each account that has autosync activated, checks to see if the OFX settings are complete, then downloads
        'the transactions and then calls the upload form to reconcile the downloaded transactions with
        'existing transactions in the database and enter new transactions.

        'set up a datatable to hold all the account auto-sync info
        Dim ActTB As New Data.DataTable("ActTB")
        With ActTB.Columns
            .Add("ActID", Type.GetType("System.Single"))
            .Add("ActName")
            .Add("ActType")
            .Add("LastSync", Type.GetType("System.DateTime")) 'LastSync
            .Add("FI_Org")
            .Add("FI_ID")
            .Add("FI_Url")
            .Add("OFX_Routing")
            .Add("OFX_Account")
            .Add("OFX_ActType") 'Savings or Checking value traditionally used in American banks.  Also used for checking if account is CREDIT or BANK.
            .Add("OFX_Vers")
            .Add("OFX_UserID")
            .Add("OFX_Psw")
        End With

        'Grab the info and dump it into the datatable
        Dim ActCom As New OleDbCommand("SELECT Act_ID, Name, Type, LastSync, FI_Org, FI_ID, FI_Url, OFX_Routing, OFX_Account, OFX_ActType, OFX_Vers, OFX_UserID, OFX_Psw FROM Accounts WHERE AutoSync = TRUE AND IsArchived = FALSE", pblConnectionObject)
        pblConnectionObject.Open()
        Dim ActReader As OleDbDataReader = ActCom.ExecuteReader(CommandBehavior.CloseConnection)
        While ActReader.Read
            Dim ActRow As DataRow = ActTB.NewRow
            ActRow("ActID") = ActReader.GetValue(0)
            ActRow("ActName") = ActReader.GetString(1)
            ActRow("ActType") = ActReader.GetString(2)
            ActRow("LastSync") = ActReader.GetDateTime(3)
            ActRow("FI_Org") = ActReader.GetString(4)
            ActRow("FI_ID") = ActReader.GetString(5)
            ActRow("FI_Url") = ActReader.GetString(6)
            ActRow("OFX_Routing") = ActReader.GetString(7)
            ActRow("OFX_Account") = ActReader.GetString(8)
            ActRow("OFX_ActType") = ActReader.GetString(9)
            ActRow("OFX_Vers") = ActReader.GetString(10)
            ActRow("OFX_UserID") = ActReader.GetString(11)
            ActRow("OFX_Psw") = OFXDecrypt(ActReader.GetString(12))
            ActTB.Rows.Add(ActRow)
        End While
        ActReader.Close()

        'Check to see if we have anything in our AutosynchTable
        If ActTB.Rows.Count <= 0 Then
            'No accounts with AutoSync
            MsgBox("There are no accounts with AutoSync set up.  To turn AutoSync on for an account, you need to define the Open Financial Exchange settings in the 'Edit Account' screen.  Open the Account Manager and choose the account you want to enable, then click 'Edit', and then select 'Add AutoSync'.", MsgBoxStyle.Information, "No AutoSync accounts")
            Exit Sub
        End If

        Dim SuccessList As String = "none" 'this is a string to track which account's autosync are successful
        Dim FailList As String = "none" 'this is a string to track which account's autosync are NOT successful

        'Each account will produce a unique TrnUid.
        Dim TrnUid As Integer

        'RowLoop
        For Each ActRow As DataRow In ActTB.Rows

            'set the FromDate for the period we want to include for pulling changes
            Dim FromDate As DateTime
            If ActRow("LastSync") <= New DateTime(2010, 1, 1, 0, 0, 0) Then
                'default to 30 days if current lastsyncdate is invalid
                FromDate = Today.AddDays(-30)
            Else
                FromDate = ActRow("LastSync")
            End If

            'go to the password input screen, if the password is blank
            If ActRow("OFX_Psw") = "" Then
                Dim GetPsw As New OFXPasswordEntry
                GetPsw.GetInput(ActRow("ActName"))
                GetPsw.ShowDialog()
                If GetPsw.DialogResult = Windows.Forms.DialogResult.OK Then
                    ActRow("OFX_Psw") = GetPsw.txbPsw.Text
                Else
                    MsgBox("AutoSync aborted on " & ActRow("ActName") & ".  AutoSync successfully completed for " & SuccessList, MsgBoxStyle.Exclamation, "AutoSync aborted")
                    Exit Sub 'we are not going to use a password of "" to connect, we will just abandon the sync
                End If
            End If

            'generate a trnuid
            TrnUid = Math.Ceiling(Rnd() * 1000) + 1000

            'step through and concat the file we need.
            Dim sb As New StringBuilder

            'build the header
            Dim VerNum As Single = CType(ActRow("OFX_Vers"), Single)
            If VerNum >= 200 Then
                'version 2.x
                sb.AppendLine("<?OFX OFXHEADER=""200"" VERSION=""200"" SECURITY=""NONE"" OLDFILEUID=""NONE"" NEWFILEUID=""NONE""?>")
            Else
                'version 1.x
                sb.AppendLine("OFXHEADER:100")
                sb.AppendLine("DATA:OFXSGML")
                sb.AppendLine("VERSION:102")
                sb.AppendLine("SECURITY:NONE")
                sb.AppendLine("ENCODING:USASCII")
                sb.AppendLine("CHARSET:1252")
                sb.AppendLine("COMPRESSION:NONE")
                sb.AppendLine("OLDFILEUID:NONE")
                sb.AppendLine("NEWFILEUID:NONE")
            End If
            sb.AppendLine()

            'build the main OFX document
            sb.AppendLine("<OFX>")
            sb.AppendLine("<SIGNONMSGSRQV1>")
            sb.AppendLine("<SONRQ>")
            sb.AppendLine("<DTCLIENT>" & Format(DateTime.Now, "yyyyMMddHHmmss"))
            sb.AppendLine("<USERID>" & ActRow("OFX_UserID"))
            sb.AppendLine("<USERPASS>" & ActRow("OFX_Psw"))
            sb.AppendLine("<LANGUAGE>ENG")
            sb.AppendLine("<FI>")
            sb.AppendLine("<ORG>" & ActRow("FI_Org"))
            sb.AppendLine("<FID>" & ActRow("FI_ID"))
            sb.AppendLine("</FI>")
            sb.AppendLine("<APPID>Money")
            sb.AppendLine("<APPVER>1600")
            sb.AppendLine("</SONRQ>")
            sb.AppendLine("</SIGNONMSGSRQV1>")
            sb.AppendLine("<BANKMSGSRQV1>")
            sb.AppendLine("<STMTTRNRQ>")
            sb.AppendLine("<TRNUID>" & TrnUid.ToString)
            sb.AppendLine("<STMTRQ>")

            Select Case ActRow("OFX_ActType").ToString
                Case "CREDIT"
                    'we are accessing a credit card
                    sb.AppendLine("<CCACCTFROM>")
                    sb.AppendLine("<ACCTID>" & ActRow("OFX_Account"))
                    sb.AppendLine("</CCACCTFROM>")
                Case Else
                    'we are accessing all other types.
                    sb.AppendLine("<BANKACCTFROM>")
                    sb.AppendLine("<BANKID>" & ActRow("OFX_Routing"))
                    sb.AppendLine("<ACCTID>" & ActRow("OFX_Account"))
                    sb.AppendLine("<ACCTTYPE>" & ActRow("OFX_ActType"))
                    sb.AppendLine("</BANKACCTFROM>")
            End Select

            sb.AppendLine("<INCTRAN>")
            sb.AppendLine("<DTSTART>" & Format(FromDate, "yyyyMMddHHmmss"))
            sb.AppendLine("<INCLUDE>Y")
            sb.AppendLine("</INCTRAN>")
            sb.AppendLine("</STMTRQ>")
            sb.AppendLine("</STMTTRNRQ>")
            sb.AppendLine("</BANKMSGSRQV1>")
            sb.AppendLine("</OFX>")

            'start the connection
            'To Send An OFX Request, we need to POST the request message, to the FI_Url.
            Dim PostByte() As Byte = If(VerNum >= 200, Encoding.UTF8, Encoding.GetEncoding(1252)).GetBytes((sb.ToString))
            Dim httpReq As HttpWebRequest = HttpWebRequest.Create(ActRow("FI_Url"))
            httpReq.Method = "POST"
            httpReq.ContentType = "application/x-ofx"
            httpReq.Accept = "*/*, application/x-ofx"
            httpReq.ContentLength = PostByte.Length
            System.Net.ServicePointManager.Expect100Continue = False 'setting the Expect100Continue property to false does not set the header "Expect:" to "" as specified by the OFX spec.
            Dim PostStream As Stream = Nothing
            Dim ReceiveStream As Stream = Nothing
            Dim response As HttpWebResponse
            Dim ResponseString As String
            Try
                PostStream = httpReq.GetRequestStream
                PostStream.Write(PostByte, 0, PostByte.Length)
                PostStream.Close()
                response = httpReq.GetResponse           'sets the server status code
                ReceiveStream = response.GetResponseStream 'sets the response stream
                Dim readStream As New StreamReader(ReceiveStream)
                ResponseString = readStream.ReadToEnd
                readStream.Close()
                response.Close()
            Catch ex As Exception
                MsgBox("3D Budget was unable to connect to your bank for " & ActRow("ActName") & ".  The following error message was returned: " & vbCr & ex.Message & vbCr & vbCr & "Check the AutoSync settings for this account and check your internet connection.  Contact your bank " & "if the problem persists.", MsgBoxStyle.Critical, "Unable to connect with bank")
                If Not PostStream Is Nothing Then PostStream.Close()
                If Not ReceiveStream Is Nothing Then ReceiveStream.Close()
                ResponseString = "<SONRS><CODE>1</CODE></SONRS>"
            End Try

            'test to see if we got an OFX-formated response (If we want to be more elaborate, we could serialize or reencode the XML and schema validate it.)
            Dim GoodData As String = GetStatus(ResponseString).TrimEnd
            ' Signed on, the bank can still refuse the statement request (2003 for an unknown account). Its status is
            ' the response's second CODE, after the sign-on's.
            Dim Codes() As String = Split(ResponseString, "<CODE>", , CompareMethod.Binary)
            If GoodData = "0" AndAlso Codes.GetUpperBound(0) >= 2 Then GoodData = Codes(2).Substring(0, Math.Max(0, Codes(2).IndexOf("<"))).TrimEnd
            If GoodData = "0" Then
                'Good Data
                Dim GetTransForm As New UploadTransTemplate
                GetTransForm.GetInput(ResponseString, "DirectOFX", ActRow("ActID"), ActRow("ActName"), ActRow("ActType"), False)
                GetTransForm.ShowDialog()
                If GetTransForm.DialogResult = Windows.Forms.DialogResult.OK Then
                    'If total transactions were uploaded successfully do the following:
                    SuccessList = UpdateSuccessList(SuccessList, ActRow("ActName"))
                    'compare the ledger balance in the file with the current account balance in the database:
                    Dim LedgerVals() As String = Split(ResponseString, "<LEDGERBAL>", , CompareMethod.Binary)
                    Dim LedgerSect As String = ""
                    If LedgerVals.GetUpperBound(0) >= 1 Then LedgerSect = LedgerVals(1).Substring(0, Math.Max(0, LedgerVals(1).IndexOf("</LEDGERBAL>")))
                    Dim LedgBalVals() As String = Split(LedgerSect, "<BALAMT>", , CompareMethod.Binary)
                    Dim LedgBal As String = ""
                    If LedgBalVals.GetUpperBound(0) >= 1 Then LedgBal = LedgBalVals(1).Substring(0, Math.Max(0, LedgBalVals(1).IndexOf("<")))
                    If IsNumeric(LedgBal) Then
                        'Get the account balance
                        pblConnectionObject.Open()
                        Dim DBBal As Decimal = AccountBal(ActRow("ActID"))
                        pblConnectionObject.Close()
                        Dim Diff As Decimal = CDec(LedgBal) - DBBal
                        Dim DiffStr As String = ""
                        If Math.Round(Diff) <> 0 Then DiffStr = vbCr & vbCr & "This is a difference of " & Format(Math.Abs(Diff), "c") & ".  This could mean you have entered some transactions that the bank is not yet reflecting, or it could mean that some transactions are duplicated."
                        MsgBox(ActRow("ActType") & " account " & ActRow("ActName") & " successfully updated." & vbCr & vbCr & "Your bank is reporting a balance of " & Format(CDec(LedgBal), "c") & vbCr & "In 3D Budget you have a balance of " & Format(DBBal, "c") & DiffStr, MsgBoxStyle.Information, "Successful Sync")
                    Else
                        MsgBox(ActRow("ActType") & " account " & ActRow("ActName") & " successfully updated.", MsgBoxStyle.Information, "Successful Sync")
                    End If
                Else
                    MsgBox("AutoSync aborted on " & ActRow("ActName") & ".  AutoSync successfully completed for " & SuccessList, MsgBoxStyle.Exclamation, "AutoSync aborted")
                    Exit Sub
                End If
            Else
                Select Case GoodData
                    Case "2000"
                        'General error
                        MsgBox("Unspecified error for " & ActRow("ActName") & ".  Please check the AutoSync settings for this " & "account, or contact your bank if the problem persists.", MsgBoxStyle.Critical, "Unsuccessful Sync")
                        FailList = UpdateSuccessList(FailList, ActRow("ActName"))
                    Case "15000"
                        'password has expired
                        MsgBox("Your bank requires that you change your password for " & ActRow("ActName") & ".  When AutoSync is completed for all accounts, go to the " & "Account Manager, select this account, click 'Edit', then click 'Edit AutoSync', then click 'Change Password'.", MsgBoxStyle.Critical, "Unsuccessful Sync")
                        FailList = UpdateSuccessList(FailList, ActRow("ActName"))
                    Case "15500"
                        'invalid userID and/or password
                        MsgBox("Invalid User ID and/or password for " & ActRow("ActName") & ".  Unable to sign-on.  When AutoSync is " & "completed for all accounts, please correct your User ID and password and try again, or contact your bank " & "if the problem persists.", MsgBoxStyle.Critical, "Unsuccessful Sync")
                        FailList = UpdateSuccessList(FailList, ActRow("ActName"))
                    Case "15501"
                        'User Account Already In Use
                        MsgBox("Account is already in use:  " & ActRow("ActName") & ".  Unable to sign-on.  Please try again later, or contact your bank " & "if the problem persists.", MsgBoxStyle.Critical, "Unsuccessful Sync")
                        FailList = UpdateSuccessList(FailList, ActRow("ActName"))
                    Case "15502"
                        'User Account Has Been Locked
                        MsgBox("User account is locked for " & ActRow("ActName") & ".  Please contact your bank to unlock it and " & "rerun AutoSync.", MsgBoxStyle.Critical, "Unsuccessful Sync")
                        FailList = UpdateSuccessList(FailList, ActRow("ActName"))
                    Case "1"
                        'Do Nothing.  No transactions to enter.
                        FailList = UpdateSuccessList(FailList, ActRow("ActName"))
                    Case Else 'no data or unrecognized error code
                        'Invalid data or other
                        MsgBox("Unspecified error for " & ActRow("ActName") & ".  Please check the AutoSync settings for this " & "account, or contact your bank if the problem persists.", MsgBoxStyle.Critical, "Unsuccessful Sync")
                        FailList = UpdateSuccessList(FailList, ActRow("ActName"))
                End Select
            End If

        Next

        'SatusResponse Codes that we should catch, so the end-user can be given a friendly response:
        '2000 GENERAL_ERROR 
        'Part of the message, checksum, encoding, or structure contains invali 
        'data. 
        '15000 AUTHTOKEN_EXPIRED 
        'Expired challenge authentication information. To respond, the user 
        'should repeat the challenge with the correct response, or acquire 
        'another authentication token. 
        '15500 SIGNON_INVALID 
        'User credentials, such as a user ID or password, are not valid. 
        '15501 USER_AC_CONFLICT 
        'Authentication from a different location is in progress. User can 
        'either logoff at the other location or retry at this location later. 
        '15502 USER_ACCT_LOCKED 
        'Account is locked, user must contact customer service to unlock the 
        'account. 

        If ActTB.Rows.Count > 1 Then
            MsgBox("AutoSync successfully completed for " & SuccessList & "." & vbCr & vbCr & "AutoSync unsuccessful for " & FailList & ".", MsgBoxStyle.Information, "AutoSync complete")
        End If

    End Sub

    Public Function GetStatus(ByVal RespString As String) As String
        'separate out the status code from the SGML-formatted data sent back by the bank.
        Dim Vals() As String = Split(RespString, "<SONRS>", , CompareMethod.Binary)
        Dim StatusSect As String = ""
        If Vals.GetUpperBound(0) >= 1 Then StatusSect = Vals(1).Substring(0, Math.Max(0, Vals(1).IndexOf("</SONRS>")))
        Dim StatusVals() As String = Split(StatusSect, "<CODE>", , CompareMethod.Binary)
        Dim StatusCode As String = ""
        If StatusVals.GetUpperBound(0) >= 1 Then StatusCode = StatusVals(1).Substring(0, Math.Max(0, StatusVals(1).IndexOf("<")))
        Return StatusCode


    End Function

    Private Function UpdateSuccessList(ByVal trackstring As String, ByVal AcNm As String) As String
        If trackstring = "none" Then
            trackstring = AcNm
        Else
            trackstring = trackstring & ", " & AcNm
        End If
        Return trackstring
    End Function

    Public Function OFXEncrypt(ByVal PlainText As String) As String

        If PlainText <> "" Then
            Try
                ' Create a new DESCryptoServiceProvider.
                Dim des As New DESCryptoServiceProvider()
                'set the keys.
                des.Key = myKey()
                des.IV = myIV()
                ' Create a memory stream.
                Dim ms As New MemoryStream()
                ' Create a CryptoStream using the memory stream and the CSP DES key.  
                Dim encStream As New CryptoStream(ms, des.CreateEncryptor, CryptoStreamMode.Write)
                ' Create a StreamWriter to write a string to the stream.
                Dim sw As New StreamWriter(encStream)
                ' Write the string to the memory stream.
                sw.WriteLine(PlainText)
                ' Close the StreamWriter.
                sw.Close()
                ' End encryption.
                encStream.Close()
                ' Convert the buffer to base64 for storage
                OFXEncrypt = Convert.ToBase64String(ms.ToArray)
                ' Close the memory stream.
                ms.Close()
            Catch ex As Exception
                MsgBox("Password encryption was unsuccessful.  Your password was not stored on your hard drive.  Please try to save your password again, or enter the password manually when you AutoSync.", MsgBoxStyle.Exclamation, "Unsuccessful encryption")
                OFXEncrypt = ""
            End Try
        Else
            OFXEncrypt = ""
        End If

    End Function

    Public Function OFXDecrypt(ByVal CypherText As String) As String

        If CypherText <> "" Then
            Try
                ' Create a new DESCryptoServiceProvider and byte array for the text.
                Dim des As New DESCryptoServiceProvider()
                'set the keys
                des.Key = myKey()
                des.IV = myIV()
                ' Create a new MemoryStream using the passed 
                ' array of encrypted data.
                Dim ms As New MemoryStream(Convert.FromBase64String(CypherText))
                ' Create a CryptoStream using the memory stream and the 
                ' CSP DES key.  
                Dim encStream As New CryptoStream(ms, des.CreateDecryptor, CryptoStreamMode.Read)
                ' Create a StreamReader for reading the stream.
                Dim sr As New StreamReader(encStream)
                ' Read the stream as a string.
                OFXDecrypt = sr.ReadLine()
                ' Close the streams.
                sr.Close()
                encStream.Close()
                ms.Close()
            Catch ex As Exception
                MsgBox("Password decryption was unsuccessful.  Your password was not stored on your hard drive.  Please try to save your password again, or enter the password manually when you AutoSync.", MsgBoxStyle.Exclamation, "Unsuccessful encryption")
                OFXDecrypt = ""
            End Try
        Else
            OFXDecrypt = ""
        End If

    End Function

    Private Function myKey() As Byte()
        Dim myKeyString As String = "<KEY-8B>"
        Return System.Text.Encoding.ASCII.GetBytes(myKeyString)
    End Function

    Private Function myIV() As Byte()
        Dim myInitialVectorString As String = "<IV--8B>"
        Return System.Text.Encoding.ASCII.GetBytes(myInitialVectorString)
    End Function

End Module
