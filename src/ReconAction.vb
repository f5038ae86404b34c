''' <summary>
''' Explains how to correct one reconciliation discrepancy and records which correction the user
''' picks. The caller passes a stage name and a difference amount through GetInput before the form
''' loads. The Load handler uses them to set the caption, write formatted instructions into the rich
''' text box, label up to three option buttons, attach tooltips, and hide or disable buttons that
''' don't apply. Each button click turns the stage and button into an action keyword in Action and
''' closes the form, so the caller reads Action afterwards; if the form is closed without a click,
''' Action stays Nothing.
''' </summary>
Public Class ReconAction

    ''' <summary>
    ''' Stage must exactly match one of the Case labels in the Load handler; any other value falls
    ''' through to Case Else.
    ''' </summary>
    Private Stage As String
    ''' <summary>
    ''' Signed amount; its sign picks which instructions and tooltips are shown.
    ''' </summary>
    Private Diff As Decimal
    ''' <summary>
    ''' Set only by the click handlers, to one of "UnbExp", "Adjust", "Free", "Post" or "Search".
    ''' </summary>
    Friend Action As String       'Says what to do
    ''' <summary>
    ''' Owned by this form and shared by the three option buttons; each stage overwrites the tips it
    ''' needs.
    ''' </summary>
    Private tips As New ToolTip

    ''' <summary>
    ''' Must be called before the form is shown, because the Load handler reads Stage and Diff once
    ''' and never again.
    ''' </summary>
    Friend Sub GetInput(ByVal Stg As String, ByVal Df As Decimal)
        Stage = Stg
        Diff = Df
    End Sub

    Private Sub ReconAction_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim ncm As Color

        ' Tooltips appear after 300 ms and stay for 30 seconds, long enough to read the multi-line
        ' advice.
        tips.AutomaticDelay = 300
        tips.AutoPopDelay = 30000
        ' Keeps the box's default colour so text can go back to it after each blue amount.
        ncm = rtbInstructions.ForeColor
        rtbInstructions.Clear()
        Dim Exp1 As String        'Text if Diff is Unbudgeted Expense
        Dim Exp2 As String        'Text if Diff is Unbudgeted Income
        Dim Exp3 As String        'Sign of Unb. Inc. (positive or negative)
        Select Case Stage
            Case "Missed"
                Text = "Correcting Missed Expenses"
                ' A positive Diff means cash expenses are missing, a negative one means too many
                ' were entered, and zero needs no action.
                Select Case Diff
                    Case Is > 0
                        rtbInstructions.AppendText("Assuming your Cash Balance is correct, you need to enter additional cash expenses totalling ")
                        ' With nothing selected at the end of the text, SelectionFont and
                        ' SelectionColor apply to the next appended text, so only the amount is
                        ' bold and blue before the style is reset.
                        rtbInstructions.SelectionFont = New Font(rtbInstructions.Font, FontStyle.Bold)
                        rtbInstructions.SelectionColor = Color.Blue
                        rtbInstructions.AppendText(Format(Diff, "c"))
                        rtbInstructions.SelectionColor = ncm
                        rtbInstructions.SelectionFont = New Font(rtbInstructions.Font, FontStyle.Regular)
                        rtbInstructions.AppendText(".  This can be done in three ways:")
                        tips.SetToolTip(cbtOption1, "You can enter manual expense adjustments in the" & vbCr & _
                          "Budget Manager totalling " & Format(Diff, "c") & ".  This is the easiest option.")
                        tips.SetToolTip(cbtOption2, "You can post new cash transactions, if you know which" & vbCr & _
                          "expenses were forgotten.")
                        tips.SetToolTip(cbtOption3, "You can adjust existing cash transactions, if you know" & vbCr & _
                          "which ones are incorrect.")
                    Case Is < 0
                        rtbInstructions.AppendText("Assuming your Cash Balance is correct, you entered ")
                        rtbInstructions.SelectionFont = New Font(rtbInstructions.Font, FontStyle.Bold)
                        rtbInstructions.SelectionColor = Color.Blue
                        ' Multiplying by -1 shows the excess as a positive currency amount, so a
                        ' Diff of -25 reads "$25.00".
                        rtbInstructions.AppendText(Format(Diff * -1, "c"))
                        rtbInstructions.SelectionColor = ncm
                        rtbInstructions.SelectionFont = New Font(rtbInstructions.Font, FontStyle.Regular)
                        rtbInstructions.AppendText(" worth of ")
                        rtbInstructions.SelectionFont = New Font(rtbInstructions.Font, FontStyle.Bold)
                        rtbInstructions.AppendText("excessive")
                        rtbInstructions.SelectionFont = New Font(rtbInstructions.Font, FontStyle.Regular)
                        rtbInstructions.AppendText(" cash expenses.  You can reduce expenses in three ways:")
                        ' Here the amount keeps its sign, so a Diff of -25 gives "$-25.00",
                        ' matching the negative adjustment the user must enter.
                        tips.SetToolTip(cbtOption1, "You can enter manual negative expense adjustments in the" & vbCr & _
                          "Budget Manager totalling $" & Format(Diff, "n") & ".  This is the easiest option.")
                        tips.SetToolTip(cbtOption2, "You can post negative cash transactions, if you know what" & vbCr & _
                          "returns/refunds were forgotten.")
                        tips.SetToolTip(cbtOption3, "You can adjust existing cash transactions, if you know" & vbCr & _
                          "which ones are incorrect.")
                    ' In the zero case all three buttons stay visible but are disabled, and their
                    ' labels are still set below.
                    Case 0
                        rtbInstructions.AppendText("You do not need to take any action.  Missed Cash Expenses is ")
                        rtbInstructions.SelectionFont = New Font(rtbInstructions.Font, FontStyle.Bold)
                        rtbInstructions.SelectionColor = Color.Blue
                        rtbInstructions.AppendText("$0.00.")
                        cbtOption1.Enabled = False
                        cbtOption2.Enabled = False
                        cbtOption3.Enabled = False
                End Select
                cbtOption1.Text = "1. Adjust Expenses in Budget Manager (easiest)"
                cbtOption2.Text = "2. Post Transactions"
                cbtOption3.Text = "3. Search Transactions"
            Case "Unb Expense"
                Text = "Adjusting Unbudgeted Expenses"
                ' Builds the amount texts for both tooltips. With a dollar currency culture, a
                ' Diff of 40 gives Exp1 "$40.00", Exp2 "$-40.00 (negative $40.00)" and Exp3
                ' "negative ". A Diff of -40 gives Exp1 "$-40.00 (negative $40.00)", Exp2 "$40.00
                ' (positive $40.00)" and an empty Exp3.
                Select Case Diff
                    Case Is > 0
                        Exp1 = Format(Diff, "c")
                        Exp2 = "$" & Format(Diff * -1, "n") & " (negative " & Format(Diff, "c") & ")"
                        Exp3 = "negative "
                    Case Is < 0
                        Exp1 = "$" & Format(Diff, "n") & " (negative " & Format(Diff * -1, "c") & ")"
                        Exp2 = Format(Diff * -1, "c") & " (positive " & Format(Diff * -1, "c") & ")"
                        Exp3 = ""
                    Case 0
                        Exp1 = Format(Diff, "c")
                        Exp2 = Format(Diff, "c")
                        Exp3 = ""
                End Select
                rtbInstructions.AppendText("You have New Unbudgeted Expenses of ")
                rtbInstructions.SelectionFont = New Font(rtbInstructions.Font, FontStyle.Bold)
                rtbInstructions.SelectionColor = Color.Blue
                rtbInstructions.AppendText(Exp1)
                rtbInstructions.SelectionColor = ncm
                rtbInstructions.SelectionFont = New Font(rtbInstructions.Font, FontStyle.Regular)
                rtbInstructions.AppendText(".  You have the following options for managing Free Assets:")
                tips.SetToolTip(cbtOption1, "You can adjust existing expenses assigned to the 'Free' category" & vbCr & _
                  "totalling " & Exp1 & "." & vbCr & _
                  "Changing these to a normal category will increase Free Assets.")
                tips.SetToolTip(cbtOption2, "You can enter manual income allotments in the Budget Manager" & vbCr & _
                  "totalling " & Exp2 & "." & vbCr & _
                  "This will create " & Exp3 & "New Unbudgeted Income that will" & vbCr & _
                  "cancel out the New Unbudgeted Expenses.")
                cbtOption1.Text = "1. Adjust Unbudgeted Expenses"
                cbtOption2.Text = "2. Adjust Income in Budget Manager"
                ' This stage offers only two options, so the third button is hidden.
                cbtOption3.Visible = False
            Case "Unb Income"
                Text = "Adjusting Unbudgeted Income"
                ' Zero goes through the plain currency branch; only negatives get the extra
                ' "(negative …)" wording.
                If Diff >= 0 Then
                    Exp1 = Format(Diff, "c")
                Else
                    Exp1 = "$" & Format(Diff, "n") & " (negative " & Format(Diff * -1, "c") & ")"
                End If
                rtbInstructions.AppendText("You have New Unbudgeted Income of ")
                rtbInstructions.SelectionFont = New Font(rtbInstructions.Font, FontStyle.Bold)
                rtbInstructions.SelectionColor = Color.Blue
                rtbInstructions.AppendText(Exp1)
                rtbInstructions.SelectionColor = ncm
                rtbInstructions.SelectionFont = New Font(rtbInstructions.Font, FontStyle.Regular)
                rtbInstructions.AppendText(".")
                tips.SetToolTip(cbtOption1, "If you want to maintain your original level of Free Assets," & vbCr & _
                "you should enter " & Exp1 & " of manual" & vbCr & _
                "income allotments in the Budget Manager.")
                cbtOption1.Text = "Adjust Income in Budget Manager"
                ' Only the first option applies here; the other buttons are hidden rather than
                ' disabled.
                cbtOption2.Visible = False
                cbtOption3.Visible = False
            Case "Free Assets"
                Text = "Adjusting Free Assets"
                rtbInstructions.AppendText("If you have already completed steps 1-3 and you still want to adjust Free Assets, you have the following options:")
                tips.SetToolTip(cbtOption1, "You can enter positive or negative manual income allotments" & vbCr & _
                "in the Budget Manager.  This is the easiest option.")
                tips.SetToolTip(cbtOption2, "You can adjust existing expenses assigned to the 'Free' category." & vbCr & _
                "Changing these to a normal category will increase Free Assets.")
                tips.SetToolTip(cbtOption3, "You can assign existing expenses to the 'Free' category." & vbCr & _
                "Changing expenses from a normal category assignment to 'Free'" & vbCr & _
                "will reduce Free Assets.")
                cbtOption1.Text = "1. Adjust Income in Budget Manager (easiest)"
                cbtOption2.Text = "2. Adjust Unbudgeted Expenses"
                cbtOption3.Text = "3. Remove Expenses from Budget"
            Case "Free Assets First"
                Text = "Adjusting Free Assets"
                rtbInstructions.AppendText("If you want to adjust Free Assets...")
                tips.SetToolTip(cbtOption1, "Enter manual income allotments in the Budget Manager." & vbCr & _
                "Negative allotments will increase Free Assets, and" & vbCr & _
                "positive allotments will decrease Free Assets.")
                cbtOption1.Text = "Adjust Income in Budget Manager"
                cbtOption2.Visible = False
                cbtOption3.Visible = False
            Case "Free Assets NegBU"
                Text = "Correcting Negative Budgeted Undistributed"
                rtbInstructions.AppendText("Budgeted Undistributed Income is negative.  To correct this...")
                tips.SetToolTip(cbtOption1, "Open the Budget Manager and enter negative Allocation" & vbCr & _
                "Adjustments for expense categories until Unbudgeted Income" & vbCr & _
                "is positive.")
                cbtOption1.Text = "Reduce Allocations in Budget Manager"
                cbtOption2.Visible = False
                cbtOption3.Visible = False
            ' An unknown stage leaves the instructions empty and the caption and buttons as
            ' designed.
            Case Else
        End Select
    End Sub

    ''' <summary>
    ''' Option 1 is the Budget Manager option in every stage except "Unb Expense", where it means
    ''' reassigning 'Free' expenses; that stage gets its own keyword.
    ''' </summary>
    Private Sub cbtOption1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbtOption1.Click
        Select Case Stage
            Case "Unb Expense"
                Action = "UnbExp"
            Case Else
                Action = "Adjust"
        End Select
        ' Closing hands control back to the caller, which then reads Action.
        Me.Close()
    End Sub

    ''' <summary>
    ''' The button is visible only for "Missed", "Unb Expense" and "Free Assets". "Post" is
    ''' therefore reached only from "Missed" (or an unknown stage), while "Unb Expense" maps its
    ''' Budget Manager option to "Adjust".
    ''' </summary>
    Private Sub cbtOption2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbtOption2.Click
        Select Case Stage
            Case "Unb Expense"
                Action = "Adjust"
            Case "Free Assets"
                Action = "Free"
            Case Else
                Action = "Post"
        End Select
        Me.Close()
    End Sub

    ''' <summary>
    ''' The third button is visible only for "Missed" and "Free Assets", and both map to "Search".
    ''' </summary>
    Private Sub cbtOption3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbtOption3.Click
        Select Case Stage
            Case Else
                Action = "Search"
                Me.Close()
        End Select
    End Sub
End Class
