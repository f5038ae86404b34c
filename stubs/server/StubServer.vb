' Stand-in for the outside servers and the web browser that the program calls, so that they work on loopback:
' - It is an HTTP proxy on 127.0.0.1:STUB_HTTP_PORT, which the program reaches through http_proxy. Through it, it
'   stands in for two services over HTTPS (a CONNECT tunnel, answered with the same certificate): the bank-list
'   service https://www.bankservice.example/cgi-bin/ReturnBankInfo.cgi (OFXBankList.vb), with its list taken from
'   STUB_BANK_LIST, and the missing-bank report service https://www.finance-app.example/cgi-bin/Request.cgi
'   (OFXBankRequest.vb), which appends each report to STUB_REPORT_LOG.
' - It is a bank's OFX server over HTTPS at https://localhost:STUB_OFX_PORT/ofx. It serves the statement download
'   (OFXRoutines.AutoSync) and the password change (OFXNewPsw.vb). Users, accounts and transactions come from
'   STUB_BANK_DATA.
' - Run as "StubServer.exe --browse URL", it is the web browser that xdg-open starts through $BROWSER for the
'   program's Process.Start(url) calls. It appends URL to STUB_BROWSER_LOG.
' stubs/env.sh sets these variables and starts the server.
Imports System.Net
Imports System.Net.Sockets
Imports System.Net.Security
Imports System.Security.Authentication
Imports System.Security.Cryptography.X509Certificates
Imports System.Text
Imports System.Text.RegularExpressions
Imports System.Globalization

Module StubServer
    Private ReadOnly Inv As CultureInfo = CultureInfo.InvariantCulture
    Private ReadOnly BankLock As New Object
    ' True while building an OFX 2.x answer (closed elements). Only used under BankLock.
    Private Xml As Boolean
    ' The certificate of the services reached through the proxy's tunnels.
    Private Tunnel As X509Certificate2

    Function Setting(ByVal name As String) As String
        Dim value As String = Environment.GetEnvironmentVariable(name)
        If String.IsNullOrEmpty(value) Then Throw New ArgumentException(name & " is not set (source stubs/env.sh)")
        Return value
    End Function

    Sub Main(ByVal args() As String)
        If args.Length = 2 AndAlso args(0) = "--browse" Then
            File.AppendAllText(Setting("STUB_BROWSER_LOG"), args(1) & vbLf)
            Return
        End If
        Dim cert As New X509Certificate2(Setting("STUB_CERT_P12"), "")
        Tunnel = cert
        Dim web As New TcpListener(IPAddress.Loopback, CInt(Setting("STUB_HTTP_PORT")))
        Dim ofx As New TcpListener(IPAddress.Loopback, CInt(Setting("STUB_OFX_PORT")))
        web.Start()
        ofx.Start()
        Console.WriteLine("listening on 127.0.0.1:" & Setting("STUB_HTTP_PORT") & " (proxy) and :" & Setting("STUB_OFX_PORT") & " (OFX)")
        Dim proxy As New Threading.Thread(Sub() Serve(web, Nothing))
        proxy.IsBackground = True
        proxy.Start()
        Serve(ofx, cert)
    End Sub

    Sub Serve(ByVal listener As TcpListener, ByVal cert As X509Certificate2)
        Do
            Dim client As TcpClient = listener.AcceptTcpClient()
            Threading.ThreadPool.QueueUserWorkItem(Sub() Answer(client, cert))
        Loop
    End Sub

    ' Answers one HTTP request per connection, then closes it. With cert, the connection is TLS (the OFX bank).
    Sub Answer(ByVal client As TcpClient, ByVal cert As X509Certificate2)
        Try
            Using client
                Dim s As Stream = client.GetStream()
                If cert IsNot Nothing Then s = Tls(s, cert)
                Dim head As String = ReadHead(s)
                If head = "" Then Exit Sub ' a port probe that sent nothing
                ' A request inside a proxy's CONNECT tunnel names only its path: the tunnel's host goes in front of it.
                Dim site As String = ""
                If cert Is Nothing AndAlso head.StartsWith("CONNECT ") Then
                    site = "https://" & head.Split(" "c)(1).Split(":"c)(0)
                    Send(s, "HTTP/1.1 200 Connection established" & vbCrLf & vbCrLf)
                    s = Tls(s, Tunnel)
                    head = ReadHead(s)
                End If
                Dim lines() As String = head.Split(New String() {vbCrLf}, StringSplitOptions.None)
                Dim target As String = site & lines(0).Split(" "c)(1)
                Dim length As Integer = 0
                For Each line As String In lines
                    Dim pair() As String = line.Split(New Char() {":"c}, 2)
                    If pair.Length < 2 Then Continue For
                    If pair(0).Equals("Content-Length", StringComparison.OrdinalIgnoreCase) Then length = CInt(pair(1))
                    If pair(0).Equals("Expect", StringComparison.OrdinalIgnoreCase) Then Send(s, "HTTP/1.1 100 Continue" & vbCrLf & vbCrLf)
                Next
                Dim body(length - 1) As Byte
                Dim got As Integer = 0
                Do While got < length
                    Dim n As Integer = s.Read(body, got, length - got)
                    If n = 0 Then Exit Do
                    got += n
                Loop
                Dim request As String = Encoding.ASCII.GetString(body, 0, got)
                Dim status As String = "200 OK", type As String = "text/plain", reply As String
                If cert Is Nothing And target = "https://www.bankservice.example/cgi-bin/ReturnBankInfo.cgi" Then
                    reply = BankList()
                ElseIf cert Is Nothing And target = "https://www.finance-app.example/cgi-bin/Request.cgi" Then
                    reply = Report(request)
                ElseIf cert IsNot Nothing And target = "/ofx" Then
                    type = "application/x-ofx"
                    SyncLock BankLock
                        reply = Ofx(request)
                    End SyncLock
                Else
                    status = "404 Not Found"
                    reply = "No such page: " & target
                End If
                Dim bytes() As Byte = Encoding.ASCII.GetBytes(reply)
                Send(s, "HTTP/1.1 " & status & vbCrLf & "Content-Type: " & type & vbCrLf & "Content-Length: " & bytes.Length & vbCrLf & "Connection: close" & vbCrLf & vbCrLf)
                s.Write(bytes, 0, bytes.Length)
                s.Flush()
            End Using
        Catch ex As Exception
            Console.Error.WriteLine("StubServer: " & ex.Message)
        End Try
    End Sub

    ' The server's side of TLS over the connection, with the certificate.
    Function Tls(ByVal s As Stream, ByVal cert As X509Certificate2) As Stream
        Dim ssl As New SslStream(s)
        ssl.AuthenticateAsServer(cert, False, SslProtocols.Tls12, False)
        Return ssl
    End Function

    ' The request line and headers, up to the blank line; "" when the client closed without sending anything.
    Function ReadHead(ByVal s As Stream) As String
        Dim head As New StringBuilder
        Do Until head.Length >= 4 AndAlso head.ToString(head.Length - 4, 4) = vbCrLf & vbCrLf
            Dim b As Integer = s.ReadByte()
            If b < 0 And head.Length = 0 Then Return ""
            If b < 0 Then Throw New IOException("connection closed inside the request head")
            head.Append(ChrW(b))
        Loop
        Return head.ToString()
    End Function

    Sub Send(ByVal s As Stream, ByVal text As String)
        Dim bytes() As Byte = Encoding.ASCII.GetBytes(text)
        s.Write(bytes, 0, bytes.Length)
    End Sub

    ' Sends the bank list file's lines in the form "Name#OFX-URL#ORG#FID#Version". Blank lines and lines starting with
    ' "#" are skipped. "{OFX_PORT}" is replaced by this server's HTTPS port.
    Function BankList() As String
        Dim list As New StringBuilder
        For Each line As String In File.ReadAllLines(Setting("STUB_BANK_LIST"))
            If line.Trim <> "" And Not line.StartsWith("#") Then list.Append(line.Replace("{OFX_PORT}", Setting("STUB_OFX_PORT")) & vbCrLf)
        Next
        Return list.ToString()
    End Function

    ' A missing-bank report needs email, bankname and state. It appends "email<TAB>bankname<TAB>state<TAB>other" to
    ' the log, with the form decoding undone and any white space turned into a space.
    Function Report(ByVal form As String) As String
        Dim fields As New Dictionary(Of String, String)
        For Each field As String In form.Split("&"c)
            Dim pair() As String = field.Split(New Char() {"="c}, 2)
            If pair.Length = 2 Then fields(pair(0)) = Regex.Replace(Uri.UnescapeDataString(pair(1).Replace("+", " ")), "\s", " ")
        Next
        Dim values As New List(Of String)
        For Each key As String In {"email", "bankname", "state", "other"}
            If Not fields.ContainsKey(key) OrElse (key <> "other" And fields(key) = "") Then Return "Missing " & key
            values.Add(fields(key))
        Next
        File.AppendAllText(Setting("STUB_REPORT_LOG"), String.Join(vbTab, values) & vbLf)
        Return "Success"
    End Function

    ' The OFX bank. It signs on with USERID and USERPASS, and answers 15500 when they do not match the data file.
    ' Once signed on, it answers a PINCHRQ by storing NEWUSERPASS in the data file. It answers a STMTRQ (see
    ' Statement). The answer has the request's form: OFX 1.02 SGML, or 2.x XML when the request starts with the
    ' "<?OFX" header.
    Function Ofx(ByVal request As String) As String
        Dim path As String = Setting("STUB_BANK_DATA")
        Dim data As New List(Of String())
        For Each line As String In File.ReadAllLines(path)
            data.Add(line.Split("|"c))
        Next
        Xml = request.TrimStart.StartsWith("<?")
        Dim user As String = Tag(request, "USERID"), bank() As String = Find(data, "BANK")
        Dim login() As String = Find(data, "USER", user)
        Dim signedOn As Boolean = login IsNot Nothing AndAlso login(2) = Tag(request, "USERPASS")
        Dim signon As String = Agg("SONRS", Status(If(signedOn, "0", "15500")) & El("DTSERVER", Now.ToString("yyyyMMddHHmmss")) & El("LANGUAGE", "ENG") & Agg("FI", El("ORG", bank(1)) & El("FID", bank(2))))
        Dim bankMsgs As String = ""
        If signedOn And request.Contains("<PINCHRQ>") Then
            Dim newPass As String = Tag(request, "NEWUSERPASS")
            Dim stored As Boolean = newPass <> "" And Not newPass.Contains("|")
            If stored Then
                login(2) = newPass
                File.WriteAllLines(path, data.ConvertAll(Function(row) String.Join("|", row)))
            End If
            signon &= Agg("PINCHTRNRS", El("TRNUID", Tag(request, "TRNUID")) & Status(If(stored, "0", "15503")) & Agg("PINCHRS", El("USERID", user) & El("DTCHANGED", Now.ToString("yyyyMMddHHmmss"))))
        End If
        If signedOn And request.Contains("<STMTRQ>") Then bankMsgs = Agg("BANKMSGSRSV1", Statement(request, data, user))
        Dim version As String = Regex.Match(request, "VERSION(:|="")(\d+)").Groups(2).Value
        Dim header As String
        If Xml Then
            header = "<?xml version=""1.0"" encoding=""US-ASCII""?>" & vbCrLf & "<?OFX OFXHEADER=""200"" VERSION=""" & version & """ SECURITY=""NONE"" OLDFILEUID=""NONE"" NEWFILEUID=""NONE""?>" & vbCrLf
        Else
            header = String.Join(vbCrLf, {"OFXHEADER:100", "DATA:OFXSGML", "VERSION:" & version, "SECURITY:NONE", "ENCODING:USASCII", "CHARSET:1252", "COMPRESSION:NONE", "OLDFILEUID:NONE", "NEWFILEUID:NONE", "", ""})
        End If
        Return header & Agg("OFX", Agg("SIGNONMSGSRSV1", signon) & bankMsgs)
    End Function

    ' Answers a statement request for the signed-on user's account ACCTID. A bank account is asked for in
    ' BANKACCTFROM and a credit card in CCACCTFROM, both in the bank message set, as OFXRoutines sends them. Code 2003
    ' means no such account. The answer lists the transactions posted on or after DTSTART, and gives the ledger
    ' balance: the opening balance plus all of the account's transactions.
    Function Statement(ByVal request As String, ByVal data As List(Of String()), ByVal user As String) As String
        Dim credit As Boolean = request.Contains("<CCACCTFROM>")
        Dim acct() As String = Find(data, "ACCOUNT", user, Tag(request, "ACCTID"))
        Dim trnuid As String = El("TRNUID", Tag(request, "TRNUID"))
        If acct Is Nothing OrElse (acct(3) = "CREDIT") <> credit Then Return Agg("STMTTRNRS", trnuid & Status("2003"))
        Dim since As Date = OfxDate(Tag(request, "DTSTART"))
        Dim balance As Decimal = Decimal.Parse(acct(5), Inv)
        Dim list As String = El("DTSTART", since.ToString("yyyyMMddHHmmss")) & El("DTEND", Now.ToString("yyyyMMddHHmmss"))
        For Each t As String() In data
            If t(0) <> "TRN" OrElse t(1) <> acct(2) Then Continue For
            Dim amount As Decimal = Decimal.Parse(t(3), Inv)
            Dim posted As Date = If(t(2).StartsWith("-"), Today.AddDays(CInt(t(2))), OfxDate(t(2)))
            balance += amount
            If posted < since Then Continue For
            list &= Agg("STMTTRN", El("TRNTYPE", If(t(6) <> "", "CHECK", If(amount > 0, "CREDIT", "DEBIT"))) & El("DTPOSTED", posted.ToString("yyyyMMdd")) &
                El("TRNAMT", amount.ToString("0.00", Inv)) & El("FITID", t(4)) & If(t(6) <> "", El("CHECKNUM", t(6)), "") & El("NAME", t(5)))
        Next
        Dim from As String
        If credit Then
            from = Agg("CCACCTFROM", El("ACCTID", acct(2)))
        Else
            from = Agg("BANKACCTFROM", El("BANKID", acct(4)) & El("ACCTID", acct(2)) & El("ACCTTYPE", acct(3)))
        End If
        Return Agg("STMTTRNRS", trnuid & Status("0") & Agg("STMTRS", El("CURDEF", "USD") & from & Agg("BANKTRANLIST", list) &
            Agg("LEDGERBAL", El("BALAMT", balance.ToString("0.00", Inv)) & El("DTASOF", Now.ToString("yyyyMMddHHmmss")))))
    End Function

    ' The first data line whose leading fields equal key (the line's kind, then its first values).
    Function Find(ByVal data As List(Of String()), ByVal ParamArray key() As String) As String()
        For Each row As String() In data
            Dim i As Integer = 0
            Do While i < key.Length AndAlso i < row.Length AndAlso row(i) = key(i)
                i += 1
            Loop
            If i = key.Length Then Return row
        Next
        Return Nothing
    End Function

    ' The value of the first <name> element: the text up to the next "<", as both SGML and XML OFX allow.
    Function Tag(ByVal ofx As String, ByVal name As String) As String
        Return Regex.Match(ofx, "<" & name & ">([^<]*)").Groups(1).Value.Trim()
    End Function

    ' An OFX date "yyyyMMdd[HHmmss[.xxx][tz]]" as local time, or the earliest date when there is none.
    Function OfxDate(ByVal text As String) As Date
        Dim digits As String = Regex.Match(text, "^\d{8,14}").Value
        If digits = "" Then Return Date.MinValue
        Return Date.ParseExact(digits.PadRight(14, "0"c), "yyyyMMddHHmmss", Inv)
    End Function

    ' An element. In SGML the next tag follows its value directly, as many OFX 1.x servers send it: the program reads
    ' a value up to the next "<" and does not always trim it (OFXNewPsw's status, ParseOFX's ORG, FID and ACCTID).
    Function El(ByVal name As String, ByVal value As String) As String
        Return "<" & name & ">" & value & If(Xml, "</" & name & ">" & vbCrLf, "")
    End Function

    Function Agg(ByVal name As String, ByVal inner As String) As String
        Return "<" & name & ">" & vbCrLf & inner & "</" & name & ">" & vbCrLf
    End Function

    Function Status(ByVal code As String) As String
        Return Agg("STATUS", El("CODE", code) & El("SEVERITY", If(code = "0", "INFO", "ERROR")))
    End Function
End Module
