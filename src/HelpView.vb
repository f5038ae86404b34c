''' <summary>
''' Shows one of four RTF support documents, picked by the key passed to the constructor, and can
''' jump to a requested chapter. Load recolours all text black. For the user manual and FAQs it also
''' marks a contents block in blue: the lines after the "Contents" or "FAQs:" heading, up to a
''' dashed rule. A click on blue text finds that line's text later in the document and scrolls
''' there. The mouse-move handler shows a hand cursor over the ContBeg to ContEnd range, and it is
''' attached only at the end of Load, once that range is set.
''' </summary>
Public Class HelpView
    Dim Document As String
    Dim Chapter As String
    ''' <summary>
    ''' First character of the contents block, at the start of the line after the heading. It stays
    ''' 0 for documents without a contents block.
    ''' </summary>
    Dim ContBeg As Integer
    ''' <summary>
    ''' Last character before the dashed rule. It is set to 0 for documents without contents, so
    ''' chapter searches then begin at index 1.
    ''' </summary>
    Dim ContEnd As Integer
    Public Sub New(ByVal Doc As String, ByVal Chpt As String)
        MyBase.New()
        'This call is required by the windows designer
        InitializeComponent()
        'Add initialization code after the call
        Document = Doc
        Chapter = Chpt
    End Sub
    Private Sub HelpView_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Select Case Document
            Case "UserManual"
                Me.Text = "User Manual"
                rtbDocView.LoadFile(pblSupportPath + "\UserManual.rtf", RichTextBoxStreamType.RichText)
                rtbDocView.SelectAll()
                rtbDocView.SelectionColor = Color.Black
                ' A zero-length selection at the heading's index moves the caret there, so the
                ' next statement can find the heading's line and step one line past it.
                rtbDocView.Select(rtbDocView.Find("Contents"), 0)
                ContBeg = rtbDocView.GetFirstCharIndexFromLine( _
                    rtbDocView.GetLineFromCharIndex(rtbDocView.SelectionStart) + 1)
                rtbDocView.Select(rtbDocView.Find("----------------------------------------"), 0)
                ' Stepping one back from the rule's index ends the block before the rule. For
                ' example, ContBeg 120 and ContEnd 450 colour the 330 characters from 120 to 449.
                ContEnd = rtbDocView.SelectionStart - 1
                rtbDocView.Select(ContBeg, ContEnd - ContBeg)
                rtbDocView.SelectionColor = Color.Blue
                If Chapter = "" Then
                    rtbDocView.Select(0, 0)
                Else
                    ' The search starts after the contents block, so the chapter's entry in the
                    ' contents list is skipped and its heading in the body is found.
                    rtbDocView.Select(rtbDocView.Find(Chapter, ContEnd + 1, RichTextBoxFinds.None), 0)
                    rtbDocView.Select(rtbDocView.SelectionStart, 0)
                    ' The caret alone does not move the view; this scrolls the found heading into
                    ' sight.
                    rtbDocView.ScrollToCaret()
                End If
            Case "FAQ"
                Me.Text = "FAQs"
                rtbDocView.LoadFile(pblSupportPath + "\FAQs.rtf", RichTextBoxStreamType.RichText)
                rtbDocView.SelectAll()
                rtbDocView.SelectionColor = Color.Black
                rtbDocView.Select(rtbDocView.Find("FAQs:"), 0)
                ContBeg = rtbDocView.GetFirstCharIndexFromLine( _
                    rtbDocView.GetLineFromCharIndex(rtbDocView.SelectionStart) + 1)
                rtbDocView.Select(rtbDocView.Find("----------------------------------------"), 0)
                ContEnd = rtbDocView.SelectionStart - 1
                rtbDocView.Select(ContBeg, ContEnd - ContBeg)
                rtbDocView.SelectionColor = Color.Blue
                If Chapter = "" Then
                    rtbDocView.Select(0, 0)
                Else
                    rtbDocView.Select(rtbDocView.Find(Chapter, ContEnd + 1, RichTextBoxFinds.None), 0)
                    rtbDocView.Select(rtbDocView.SelectionStart, 0)
                    rtbDocView.ScrollToCaret()
                End If
            Case "Process"
                Me.Text = "Process Flow"
                rtbDocView.LoadFile(pblSupportPath + "\Process.rtf", RichTextBoxStreamType.RichText)
                rtbDocView.BackColor = Color.White
                rtbDocView.SelectAll()
                rtbDocView.SelectionColor = Color.Black
                ContEnd = 0
                If Chapter = "" Then
                    rtbDocView.Select(0, 0)
                Else
                    rtbDocView.Select(rtbDocView.Find(Chapter, ContEnd + 1, RichTextBoxFinds.None), 0)
                    rtbDocView.Select(rtbDocView.SelectionStart, 0)
                    rtbDocView.ScrollToCaret()
                End If
            Case "ReadMe"
                Me.Text = "Read Me"
                rtbDocView.LoadFile(pblSupportPath + "\Readme.rtf", RichTextBoxStreamType.RichText)
                rtbDocView.SelectAll()
                rtbDocView.SelectionColor = Color.Black
                ContEnd = 0
                If Chapter = "" Then
                    rtbDocView.Select(0, 0)
                Else
                    rtbDocView.Select(rtbDocView.Find(Chapter, ContEnd + 1, RichTextBoxFinds.None), 0)
                    rtbDocView.Select(rtbDocView.SelectionStart, 0)
                    rtbDocView.ScrollToCaret()
                End If
        End Select
        AddHandler Me.rtbDocView.MouseMove, AddressOf rtbDocView_MouseMove
    End Sub
    Private Sub rtbDocView_MouseClick(ByVal sender As Object, _
        ByVal e As System.Windows.Forms.MouseEventArgs) Handles rtbDocView.MouseClick
        ' The click has already placed the caret, and SelectionColor reports the colour there.
        ' Blue therefore means the click landed in the contents block.
        If rtbDocView.SelectionColor = Color.Blue Then
            Dim I As Integer = rtbDocView.GetLineFromCharIndex(rtbDocView.SelectionStart)
            rtbDocView.Select(rtbDocView.GetFirstCharIndexFromLine(I), _
                rtbDocView.GetFirstCharIndexFromLine(I + 1) - 1 - rtbDocView.GetFirstCharIndexFromLine(I))
            ' Searching from the next line skips the clicked entry itself and finds the first
            ' later copy of its text, the matching heading.
            rtbDocView.Select(rtbDocView.Find(rtbDocView.SelectedText, _
                rtbDocView.GetFirstCharIndexFromLine(I + 1), RichTextBoxFinds.None), 0)
            rtbDocView.Select(rtbDocView.SelectionStart, 0)
            rtbDocView.ScrollToCaret()
        End If
    End Sub
    Private Sub rtbDocView_MouseMove(ByVal sender As Object, _
            ByVal e As System.Windows.Forms.MouseEventArgs)
        ' The character nearest the pointer is tested against the same range that Load coloured
        ' blue, so the hand cursor marks clickable entries.
        If rtbDocView.GetCharIndexFromPosition(e.Location) >= ContBeg And _
            rtbDocView.GetCharIndexFromPosition(e.Location) <= ContEnd Then
            rtbDocView.Cursor = Cursors.Hand
        Else
            rtbDocView.Cursor = Cursors.IBeam
        End If
    End Sub
End Class
