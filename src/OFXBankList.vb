''' <summary>
''' Shows a dialog listing banks fetched from an online server and returns the chosen bank's
''' connection details. On load it posts a fixed form body, reads the reply line by line, and for
''' each valid line adds a list box item and a matching DataTable row. Choosing a bank by button or
''' double-click copies that row's fields into the Friend fields and closes with OK. Other paths
''' close with Cancel, Abort or None, so callers should read the Friend fields only after an OK
''' result.
''' </summary>
Public Class OFXBankList

    ''' <summary>
    ''' Rows are added in the same order as list box items, so a list index is also a row index.
    ''' </summary>
    Private BankList As DataTable
    ''' <summary>
    ''' These fields are set only by cbtSelect_Click and stay Nothing if the dialog closes any other
    ''' way.
    ''' </summary>
    Friend BOrg As String
    Friend BUrl As String
    Friend BID As String
    Friend BVrs As String

    Private Sub OFXBankList_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim PostString As Byte() = System.Text.Encoding.ASCII.GetBytes("&auth=from3d")
        Dim WReq As Net.HttpWebRequest = System.Net.WebRequest.Create("https://www.bankservice.example/cgi-bin/ReturnBankInfo.cgi")
        WReq.Method = "POST"
        WReq.ContentType = "application/x-www-form-urlencoded"
        ' ContentLength must equal the byte count written below, because the whole body is written
        ' in one call.
        WReq.ContentLength = PostString.Length
        Dim PostStream As IO.Stream : Dim ResponseStream As IO.Stream
        Dim WResp As System.Net.HttpWebResponse
        ' Any failure while sending the body or getting the response closes the form before any
        ' line is parsed.
        Try
            PostStream = WReq.GetRequestStream
            PostStream.Write(PostString, 0, PostString.Length)
            PostStream.Close()
            WResp = WReq.GetResponse
        Catch ex As Exception
            MsgBox("3D Budget was unable to connect to the online server.  Either the server is down or you are not connected to the internet.  You must be connected to the internet to retrieve the bank list.", MsgBoxStyle.Critical, "Unable to connect to the server")
            Close()
            Exit Sub
        End Try
        ResponseStream = WResp.GetResponseStream
        Dim ResponseReader As New IO.StreamReader(ResponseStream)
        Dim ResponseString As String
        Dim delim As Char() = "#".ToCharArray
        BankList = New DataTable("BList")
        BankList.Columns.Add("BName")
        BankList.Columns.Add("BUrl")
        BankList.Columns.Add("BOrg")
        BankList.Columns.Add("BID")
        BankList.Columns.Add("BVrs")
        Dim NewRow As DataRow
        Do   ' foreach row...
            ResponseString = ResponseReader.ReadLine
            If ResponseString Is Nothing Then Exit Do
            Dim SplitString As String()
            ' A limit of 5 keeps extra '#' characters inside the last field, so "A#u#o#i#v#x"
            ' gives a BVrs of "v#x".
            SplitString = ResponseString.Split(delim, 5)
            ' Lines with fewer than five fields add neither a list item nor a row, which keeps
            ' both in step.
            If SplitString.Length < 5 Then Continue Do
            lsbBanks.Items.Add(SplitString(0))
            NewRow = BankList.NewRow
            NewRow.Item("BName") = SplitString(0)
            NewRow.Item("BUrl") = SplitString(1)
            NewRow.Item("BOrg") = SplitString(2)
            NewRow.Item("BID") = SplitString(3)
            NewRow.Item("BVrs") = SplitString(4)
            BankList.Rows.Add(NewRow)
        Loop
        ResponseReader.Close()
        ' An empty reply, or one made only of short lines, ends the dialog with Abort.
        If BankList.Rows.Count = 0 Then
            MsgBox("No banks were retrieved from the online server.  Please let us know about this issue through our Support page at http://www.bankservice.example/support.shtml.", MsgBoxStyle.Critical, "No banks retrieved")
            DialogResult = Windows.Forms.DialogResult.Abort
            Close()
        End If
    End Sub

    Private Sub cbtSelect_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbtSelect.Click
        Dim selectedbank As Integer = lsbBanks.SelectedIndex
        ' With no selection, such as a double-click on empty space, the dialog stays open.
        If selectedbank < 0 Then Exit Sub
        BOrg = BankList.Rows(selectedbank).Item("BOrg")
        BID = BankList.Rows(selectedbank).Item("BID")
        BUrl = BankList.Rows(selectedbank).Item("BUrl")
        BVrs = BankList.Rows(selectedbank).Item("BVrs")
        DialogResult = Windows.Forms.DialogResult.OK
        Close()
    End Sub

    Private Sub cbtReport_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbtReport.Click
        Using brf As New OFXBankRequest
            brf.ShowDialog()
            If brf.DialogResult = Windows.Forms.DialogResult.OK Then
                ' A completed request closes this list without a selection, leaving the Friend
                ' fields unset.
                DialogResult = Windows.Forms.DialogResult.None
                Close()
            End If
        End Using
    End Sub

    Private Sub cbtClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbtClose.Click
        DialogResult = Windows.Forms.DialogResult.Cancel
        Close()
    End Sub

    Private Sub lsbBanks_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lsbBanks.DoubleClick
        ' A double-click reuses the select path, including its no-selection check.
        cbtSelect_Click(Nothing, Nothing)
    End Sub
End Class
