''' <summary>
''' Shows a welcome dialog with formatted instructions for the main toolbar buttons, then records in
''' the config file that the prompt has been shown. The text is built by setting SelectionFont,
''' SelectionBullet and the indents before each AppendText call. Each setting applies to the text
''' appended after it, until it is changed again. The button names appear bold and underlined inside
''' a bulleted, hanging-indented list, followed by a plain closing line.
''' </summary>
Public Class BeginPrompt

    Private Sub BeginPrompt_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        ' Both fonts come from the rich text box's own font, so they share its family and size;
        ' only the style differs.
        Dim regfont As New Font(rtbInstructions.Font, FontStyle.Regular)
        Dim boldfont As New Font(rtbInstructions.Font, FontStyle.Bold Or FontStyle.Underline)

        rtbInstructions.Clear()
        ' This first paragraph is appended before any SelectionFont is set, so it takes the box's
        ' default font.
        rtbInstructions.AppendText("Congratulations!  " & _
            "Your budget is now ready to use." & _
            vbLf + vbLf)
        rtbInstructions.SelectionFont = regfont

        rtbInstructions.AppendText("The buttons on the left can be used to quickly " & _
            "open the primary budgeting tasks:" & _
            vbLf)
        ' An empty line in a 5-point font makes a small gap between the lead-in sentence and the
        ' bullet list.
        rtbInstructions.SelectionFont = New Font(regfont.FontFamily, 5)
        rtbInstructions.AppendText(vbLf)
        rtbInstructions.SelectionFont = New Font(regfont.FontFamily, regfont.Size)
        ' Bullet and indent settings carry over to each following paragraph until they are reset
        ' after the last item.
        rtbInstructions.SelectionBullet = True
        rtbInstructions.SelectionIndent = 15
        rtbInstructions.SelectionHangingIndent = 15
        rtbInstructions.SelectionFont = regfont
        rtbInstructions.AppendText("Click ")
        rtbInstructions.SelectionFont = boldfont
        rtbInstructions.AppendText("Post")
        rtbInstructions.SelectionFont = regfont
        rtbInstructions.AppendText(" to enter new expenses, income, or other transactions." & _
            vbLf)
        rtbInstructions.SelectionFont = regfont
        rtbInstructions.AppendText("Click ")
        rtbInstructions.SelectionFont = boldfont
        rtbInstructions.AppendText("Accounts")
        rtbInstructions.SelectionFont = regfont
        rtbInstructions.AppendText(" to view and manage your checking and credit accounts." & _
            vbLf)
        rtbInstructions.SelectionFont = regfont
        rtbInstructions.AppendText("Click ")
        rtbInstructions.SelectionFont = boldfont
        rtbInstructions.AppendText("Budget")
        rtbInstructions.SelectionFont = regfont
        rtbInstructions.AppendText(" to open the Budget Manager, " & _
            "where you can view current balances for budget categories " & _
            "and move funds from one category to another." & _
            vbLf)
        rtbInstructions.SelectionFont = regfont
        rtbInstructions.AppendText("Click ")
        rtbInstructions.SelectionFont = boldfont
        rtbInstructions.AppendText("Reconcile")
        rtbInstructions.SelectionFont = regfont
        rtbInstructions.AppendText(" to validate your budget with your available funds.  " & _
            "Use this to confirm that all expenses are accounted for." & _
            vbLf)
        rtbInstructions.SelectionFont = regfont
        rtbInstructions.AppendText("Click ")
        rtbInstructions.SelectionFont = boldfont
        rtbInstructions.AppendText("Search")
        rtbInstructions.SelectionFont = regfont
        rtbInstructions.AppendText(" to find old transactions in the budget database." + vbLf)
        ' Bullets and indents are turned off here so that the closing sentence is a plain,
        ' unindented paragraph.
        rtbInstructions.SelectionBullet = False
        rtbInstructions.SelectionIndent = 0
        rtbInstructions.SelectionHangingIndent = 0
        rtbInstructions.SelectionFont = regfont
        rtbInstructions.AppendText(vbLf & _
            "All other tasks can be found in the menu bar above.")

        ' This write happens during Load, so the ShowPrompt setting becomes FALSE as soon as the
        ' dialog opens, whether or not the user reads it.
        UpdateSettingsFile("ShowPrompt", "", "FALSE", 3, False, pblConfigFile)
    End Sub


    Private Sub cmbClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbClose.Click
        ' The form closes without setting a DialogResult, because the prompt returns no choice.
        Me.Close()
    End Sub
End Class
