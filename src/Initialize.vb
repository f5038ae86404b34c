Option Strict Off
Option Explicit On

Imports System.Data
Imports System.Data.OleDb
Imports System.IO

Public Class Initialize

    Private ChkTable As DataTable   'local holding location for checking account data
    Private CrdTable As DataTable   'local holding location for credit account data
    Private DbtTable As DataTable   'local holding location for other debt account data
    Private RcvTable As DataTable   'local holding location for receivables account data
    Private CashBal As Decimal        'local holding location for cash allocation data
    Private IncTable As DataTable   'local holding location for income category data
    Private ExpTable As DataTable   'local holding location for expense category data
    ''' <summary>
    ''' Index 0 holds the folder and index 1 the budget name without the .mdb extension.
    ''' </summary>
    Private NamePath(1) As String     'local holding location for the budget name and path
    Private Pass As String            'local holding location for password
    ''' <summary>
    ''' A value of 0 means the intro. Values 1 to 9 mean a step screen, and each screen sets this
    ''' value itself when it opens.
    ''' </summary>
    Private CurrentStep As Integer  'tracks the current budget setup screen for user guidance methods

    Private GetCash As InitCash
    Private AddAlloc As InitAllocate
    Private GetName As InitName
    Private Tips As New System.Windows.Forms.ToolTip()
    Private baseFont As System.Drawing.Font

    Private Sub Initialize_Load(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Load

        'Tests for the existence of the completed database file in the folder location
        'of this application.  It is necessary to have this file available because
        'it will be used as the template for creating new budget versions elsewhere
        'in case the user chooses to do that.
        If File.Exists(pblBlankDBFile) = False Then
            MsgBox("Database template is missing.  Please reinstall the application.", MsgBoxStyle.Critical, "Missing template")
            End
        End If

        'resets the connection object to the template DB and retrieves the special IDs
        pblConnectionObject = New OleDbConnection("provider=Microsoft.Jet.OLEDB.4.0; Data Source = " & pblBlankDBFile)
        ' The connection points at the template while the special IDs are read. SaveBudget copies
        ' this same file, so the IDs read here match the rows in the new budget file where the
        ' opening balances are later posted.
        GetSpecialIDs()

        'Clears and then Welcomes the user and gives some instructions on the process
        baseFont = rtbInstructions.Font
        rtbInstructions.Clear()
        ' SelectionFont is set before each AppendText, so the appended text takes that font.
        ' Headings are one point larger than baseFont.
        rtbInstructions.SelectionFont = New Font(baseFont.FontFamily, baseFont.Size + 1, FontStyle.Bold Or FontStyle.Underline)
        rtbInstructions.AppendText("Budget Initialization" & Chr(10))

        rtbInstructions.SelectionFont = baseFont
        rtbInstructions.AppendText(Chr(10) & "The following screens will lead you through the initialization of your budget framework (also referred to as your budget 'Version')." & _
            Chr(10) & Chr(10) & "Instructions for each screen will display in this window, and if you hover over fields with your mouse you will be able to see detailed information about that field.  For additional help documentation, you can click the '?' at any time in the bottom right corner of the screen.  You can expand this instruction window by dragging the edges of the full initialization window." & _
            Chr(10) & Chr(10) & "There are 9 steps.  Use the 'Next' button to proceed forward through the steps, and the 'Previous' button to back up.  You must complete all steps before you can work with your budget." & _
            Chr(10) & Chr(10) & "Click the 'Next' button to start.")

        ChkTable = New DataTable("ChkTbl")
        ChkTable.Columns.Add("Name")        'For account name
        ' Columns added without a type are String. Pref and Bal are typed so that SaveBudget's
        ' Boolean tests and the SUM in Allocation work on them.
        ChkTable.Columns.Add("Pref", Type.GetType("System.Boolean"))        'For Preferred account
        ChkTable.Columns.Add("AcNum")        'For account number
        ChkTable.Columns.Add("Bal", Type.GetType("System.Decimal"))    'For account balance
        ChkTable.Columns.Add("Note")        'For account note

        'Create the table that will store credit account information
        CrdTable = New DataTable("CrdTbl")
        CrdTable.Columns.Add("Name")        'For account name
        CrdTable.Columns.Add("Pref", Type.GetType("System.Boolean"))        'For Preferred account
        CrdTable.Columns.Add("AcNum")        'For account number
        CrdTable.Columns.Add("Bal", Type.GetType("System.Decimal"))    'For account balance
        CrdTable.Columns.Add("Note")        'For account note

        'Create the table that will store other debt account information
        DbtTable = New DataTable("DbtTbl")
        DbtTable.Columns.Add("Name")        'For account name
        DbtTable.Columns.Add("Pref", Type.GetType("System.Boolean"))        'For Preferred account
        DbtTable.Columns.Add("AcNum")        'For account number
        DbtTable.Columns.Add("Bal", Type.GetType("System.Decimal"))    'For account balance
        DbtTable.Columns.Add("Note")        'For account note

        'Create the table that will store receivables account information
        RcvTable = New DataTable("RcvTbl")
        RcvTable.Columns.Add("Name")        'For account name
        RcvTable.Columns.Add("Pref", Type.GetType("System.Boolean"))        'For Preferred account
        RcvTable.Columns.Add("AcNum")        'For account number
        RcvTable.Columns.Add("Bal", Type.GetType("System.Decimal"))    'For account balance
        RcvTable.Columns.Add("Note")        'For account note

        'Set the variable that will store cash allocation data
        CashBal = 0

        'Create the table that will store income category information
        IncTable = New DataTable("IncTbl")
        ' Per must use the same strings that ExpenseCat and Allocation match: Daily, Weekly,
        ' Biweekly, Semi-monthly, Monthly and Yearly.
        IncTable.Columns.Add("Name")        'For Category name
        IncTable.Columns.Add("Pref", Type.GetType("System.Boolean"))        'For category to display in selection boxes
        IncTable.Columns.Add("Desc")        'For category description
        IncTable.Columns.Add("Allot", Type.GetType("System.Decimal"))  'For category allotment
        IncTable.Columns.Add("Per")         'For category allotment periodicity
        IncTable.Columns.Add("Start", Type.GetType("System.DateTime")) 'For periodicity start date
        IncTable.Columns.Add("Note")        'For category note
        IncTable.Columns.Add("Bal", Type.GetType("System.Decimal"))    'For initial category allocation

        'Create the table that will store expense category information
        ExpTable = New DataTable("ExpTbl")
        ExpTable.Columns.Add("Name")        'For Category name
        ExpTable.Columns.Add("Pref", Type.GetType("System.Boolean"))        'For category to display in selection boxes
        ExpTable.Columns.Add("Desc")        'For category description
        ExpTable.Columns.Add("Allot", Type.GetType("System.Decimal"))  'For category allotment
        ExpTable.Columns.Add("Per")         'For category allotment periodicity
        ExpTable.Columns.Add("Start", Type.GetType("System.DateTime")) 'For periodicity start date
        ExpTable.Columns.Add("Note")        'For category note
        ExpTable.Columns.Add("Bal", Type.GetType("System.Decimal"))    'For initial category allocation

        'Sets up the path and name of the new budget file
        Dim StoragePath As String = Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData).ToString & "\3DBudget" 'Sets up a default directory to put the new budget file in
        NamePath(0) = StoragePath   'Initiate NamePath with the default directory and nothing for the name
        NamePath(1) = ""

        'Set tooltips for next and previous buttons as well as the help button
        Tips.SetToolTip(cbtHelp, "Help documentation")
        Tips.SetToolTip(cbtNext, "Proceed to next step")
        Tips.SetToolTip(cbtPrevious, "Return to previous step")

        'Initialize the CurrentStep variable to 0 so that we know to start with checking
        CurrentStep = 0
        cbtPrevious.Enabled = False
        cbtNext.Select()

    End Sub

    Private Sub Initialize_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.Closing
        ' Any close that has not set DialogResult to OK asks for confirmation. Answering No
        ' cancels the close and keeps the wizard open.
        If Not Me.DialogResult = Windows.Forms.DialogResult.OK Then
            If MsgBox("Are you sure you want to cancel initializing a new budget?  All data entered will be lost.", MsgBoxStyle.YesNo, "Aborting initialization") = MsgBoxResult.No Then
                e.Cancel = True
            End If
        End If
    End Sub

    ''' <summary>
    ''' Each step validates its own screen, closes the current child form, moves the progress bar
    ''' and opens the next screen, which sets CurrentStep. Any Exit Sub before the Close leaves the
    ''' user on the same screen.
    ''' </summary>
    Private Sub cbtNext_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cbtNext.Click

        Dim Increment As Integer = 10       'Used to increment the progress bar 
        ' DefaultButton2 makes Cancel the default, so pressing Enter on the unsaved-changes prompt
        ' keeps the user on the current screen.
        Dim MsgStyle As MsgBoxStyle = MsgBoxStyle.OkCancel + MsgBoxStyle.DefaultButton2     'Used to set log off alert message box style

        'Goes to the next step in the set up process depending on current step
        Select Case CurrentStep

            Case 0
                ' Leaving the intro does not move the progress bar. The nine later steps of 10
                ' each fill its Maximum of 90 by the time AssignName opens.
                pblChanges = False
                lblInitIntro.Visible = False
                Checking()

            Case 1
                'Check that no changes are not saved, or ask the user if they want to proceed anyway
                If pblChanges = True Then
                    If MsgBox("Changes not saved!" & Chr(13) & "You must click the 'Add' button so that your entry displays in the lower panel." & Chr(13) & "Click 'OK' to proceed without saving your changes.", MsgStyle, "Changes not saved") = MsgBoxResult.Cancel Then Exit Sub
                End If
                pblChanges = False
                ' The current child is closed before the next screen creates its own, so only one
                ' step form is open inside the MDI container at a time.
                ActiveForm.ActiveMdiChild.Close()
                pbrProgress.Increment(Increment)
                cbtPrevious.Enabled = True
                Credit()

            Case 2
                'Check that no changes are not saved, or ask the user if they want to proceed anyway
                If pblChanges = True Then
                    If MsgBox("Changes not saved!" & Chr(13) & "You must click the 'Add' button so that your entry displays in the lower panel." & Chr(13) & "Click 'OK' to proceed without saving your changes.", MsgStyle, "Changes not saved") = MsgBoxResult.Cancel Then Exit Sub
                End If
                pblChanges = False
                ActiveForm.ActiveMdiChild.Close()
                pbrProgress.Increment(Increment)
                OtherDebt()

            Case 3
                'Check that no changes are not saved, or ask the user if they want to proceed anyway
                If pblChanges = True Then
                    If MsgBox("Changes not saved!" & Chr(13) & "You must click the 'Add' button so that your entry displays in the lower panel." & Chr(13) & "Click 'OK' to proceed without saving your changes.", MsgStyle, "Changes not saved") = MsgBoxResult.Cancel Then Exit Sub
                End If
                pblChanges = False
                ActiveForm.ActiveMdiChild.Close()
                pbrProgress.Increment(Increment)
                Receivables()

            Case 4
                'Check that no changes are not saved, or ask the user if they want to proceed anyway
                If pblChanges = True Then
                    If MsgBox("Changes not saved!" & Chr(13) & "You must click the 'Add' button so that your entry displays in the lower panel." & Chr(13) & "Click 'OK' to proceed without saving your changes.", MsgStyle, "Changes not saved") = MsgBoxResult.Cancel Then Exit Sub
                End If
                pblChanges = False
                ActiveForm.ActiveMdiChild.Close()
                pbrProgress.Increment(Increment)
                Cash()

            Case 5
                'Checks to be sure that the cash is numerical or blank.  If blank, then convert to zero.
                If GetCash.txbCash.Text = "" Or IsNumeric(GetCash.txbCash.Text) = True Then
                    ' Under Option Strict Off, the text is converted to Decimal implicitly. The
                    ' IsNumeric test before it is what keeps that conversion from failing, and a
                    ' blank box counts as 0.
                    If GetCash.txbCash.Text = "" Then CashBal = 0 Else CashBal = GetCash.txbCash.Text
                Else : MsgBox("Cash must be a numerical value.", MsgBoxStyle.Critical, "Invalid Cash")
                    Exit Sub
                End If
                pblChanges = False
                ActiveForm.ActiveMdiChild.Close()
                pbrProgress.Increment(Increment)
                IncomeCat()

            Case 6
                'Check that no changes are not saved, or ask the user if they want to proceed anyway
                If pblChanges = True Then
                    If MsgBox("Changes not saved!" & Chr(13) & "You must click the 'Add' button so that your entry displays in the lower panel." & Chr(13) & "Click 'OK' to proceed without saving your changes.", MsgStyle, "Changes not saved") = MsgBoxResult.Cancel Then Exit Sub
                End If
                pblChanges = False
                ' This check runs after the unsaved-changes prompt, so at least one stored income
                ' row is required even after the user chooses to discard a pending entry.
                If IncTable.Rows.Count < 1 Then      'If no income (categories) have been entered, then give an error message
                    MsgBox("You must enter at least 1 income source to proceed." & Chr(10) & "If you don't have a stable income source, enter a generic placeholder such as 'Various Income'", MsgBoxStyle.Critical, "Income missing")
                    Exit Sub
                End If
                ActiveForm.ActiveMdiChild.Close()
                pbrProgress.Increment(Increment)
                ExpenseCat()

            Case 7
                'Check that no changes are not saved, or ask the user if they want to proceed anyway
                If pblChanges = True Then
                    If MsgBox("Changes not saved!" & Chr(13) & "You must click the 'Add' button so that your entry displays in the lower panel." & Chr(13) & "Click 'OK' to proceed without saving your changes.", MsgStyle, "Changes not saved") = MsgBoxResult.Cancel Then Exit Sub
                End If
                pblChanges = False
                ' At least two expense rows are required before the allocation step can open.
                If ExpTable.Rows.Count < 2 Then      'If not enough expenses (categories) have been entered, then give an error message
                    MsgBox("You must enter at least 2 expense categories to proceed.", MsgBoxStyle.Critical, "Categories missing")
                    Exit Sub
                End If
                ActiveForm.ActiveMdiChild.Close()
                pbrProgress.Increment(Increment)
                Allocation()

            Case 8
                'Check that Allocated and Budgeted are not showing an error
                If AddAlloc.txbAllocated.Text = "ERROR" Or AddAlloc.txbBudgeted.Text = "ERROR" Then Exit Sub
                'Check if Unallocated is negative, and warn user if it is
                If CType(AddAlloc.txbUnallocated.Text, Decimal) < 0 Then
                    If MsgBox("Unallocated is negative.  This means that you have allocated more income than you have available.  This is not recommended unless you have money set aside elsewhere to cover this difference.  This can be corrected by entering negative income allocations." & Chr(10) & Chr(10) & "Are you sure you want to proceed without correcting this?", MsgBoxStyle.YesNo, "Negative Unallocated") = MsgBoxResult.No Then
                        Exit Sub
                    End If
                End If
                'Check if Unbudgeted is negative, and warn user if it is
                If CType(AddAlloc.txbUnbudgeted.Text, Decimal) < 0 Then
                    If MsgBox("Unbudgeted is negative.  This means that you have budgeted more for spending than you have allocated as income.  This should be corrected by reducing expense allocations or increasing income allocations." & Chr(10) & Chr(10) & "Are you sure you want to proceed?", MsgBoxStyle.YesNo, "Negative Unbudgeted") = MsgBoxResult.No Then
                        Exit Sub
                    End If
                End If
                'Resets Next button to be a Save button
                cbtNext.Text = "Save"
                Tips.SetToolTip(cbtNext, "Save your budget to complete the initialization")
                ActiveForm.ActiveMdiChild.Close()
                pbrProgress.Increment(Increment)
                AssignName()

            ' Step 9 checks run in order and stop at the first failure: name and path present,
            ' ValidName, no existing file, no invalid password character, passwords matching. An
            ' empty password passes every check.
            Case 9
                'set up an array of invalid characters for passwords
                Dim PassInvalid() As Char = "`~!@#$%^&*()=+[{]}\|;:,<.>/?"" '".ToCharArray
                'TEST FOR VALID NAME AND FILEPATH ENTRIES
                'if name or path empty, send error message
                If GetName.txbName.Text = "" Or GetName.txbFilePath.Text = "" Then
                    MsgBox("You must enter a Name and Filepath.", MsgBoxStyle.Critical, "Missing information")
                    GetName.txbName.Focus()
                ElseIf GetName.ValidName = False Then 'if name has invalid characters, send error message
                    GetName.txbName.Focus()
                ElseIf File.Exists(GetName.txbFilePath.Text & "\" & GetName.txbName.Text & ".mdb") = True Then   'if name exists already, send error message
                    ' File.Copy in SaveBudget does not overwrite, so an existing target file has
                    ' to be caught here, before any save work starts.
                    MsgBox("File name already exists.", MsgBoxStyle.Critical, "Invalid name")
                    GetName.txbName.Focus()
                ElseIf GetName.txbPassword.Text.LastIndexOfAny(PassInvalid) > -1 Then   'if password entry includes invalid characters, send error message
                    MsgBox("Password cannot include spaces or any of the following characters: `~!@#$%^&*()=+[{]}\|;:,<.>/?"" '", MsgBoxStyle.Critical, "Invalid entry")
                    GetName.txbPassword.Focus()
                ElseIf GetName.txbPassword.Text <> GetName.txbPasswordRpt.Text Then
                    MsgBox("Passwords must match exactly", MsgBoxStyle.Critical, "Invalid entry")
                    GetName.txbPassword.Focus()
                Else
                    'if it passes tests, save the entries to variables
                    NamePath(0) = GetName.txbFilePath.Text    'record the selected path to the NamePath holding variable
                    NamePath(1) = GetName.txbName.Text    'record the selected name to the holding variable
                    Pass = GetName.txbPassword.Text     'record the password
                    'Close the name screen and save the entire budget framework
                    ActiveForm.ActiveMdiChild.Close()
                    SaveBudget()
                End If

        End Select
    End Sub

    Private Sub cbtPrevious_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cbtPrevious.Click

        ' Each backward step undoes the +10 added when that step was entered.
        Dim Increment As Integer = -10      'Used to increment the progress bar
        Dim MsgStyle As MsgBoxStyle = MsgBoxStyle.OkCancel + MsgBoxStyle.DefaultButton2 'Used to set log off alert message box style

        'Goes to the previous step in the set up process depending on current step
        Select Case CurrentStep

            Case 1 'Checking - nothing to do

            Case 2
                'Check that no changes are not saved, or ask the user if they want to proceed anyway
                If pblChanges = True Then
                    If MsgBox("Changes not saved!" & Chr(13) & "You must click the 'Add' button so that your entry displays in the lower panel." & Chr(13) & "Click 'OK' to proceed without saving your changes.", MsgStyle, "Changes not saved") = MsgBoxResult.Cancel Then Exit Sub
                End If
                pblChanges = False
                ActiveForm.ActiveMdiChild.Close()
                pbrProgress.Increment(Increment)
                ' Previous is disabled again on the first screen, where Case 1 does nothing.
                cbtPrevious.Enabled = False
                Checking()

            Case 3
                'Check that no changes are not saved, or ask the user if they want to proceed anyway
                If pblChanges = True Then
                    If MsgBox("Changes not saved!" & Chr(13) & "You must click the 'Add' button so that your entry displays in the lower panel." & Chr(13) & "Click 'OK' to proceed without saving your changes.", MsgStyle, "Changes not saved") = MsgBoxResult.Cancel Then Exit Sub
                End If
                pblChanges = False
                ActiveForm.ActiveMdiChild.Close()
                pbrProgress.Increment(Increment)
                Credit()

            Case 4
                'Check that no changes are not saved, or ask the user if they want to proceed anyway
                If pblChanges = True Then
                    If MsgBox("Changes not saved!" & Chr(13) & "You must click the 'Add' button so that your entry displays in the lower panel." & Chr(13) & "Click 'OK' to proceed without saving your changes.", MsgStyle, "Changes not saved") = MsgBoxResult.Cancel Then Exit Sub
                End If
                pblChanges = False
                ActiveForm.ActiveMdiChild.Close()
                pbrProgress.Increment(Increment)
                OtherDebt()

            Case 5
                'Checks to be sure that the cash is numerical or blank.  If blank, then convert to zero.
                If GetCash.txbCash.Text = "" Or IsNumeric(GetCash.txbCash.Text) = True Then
                    If GetCash.txbCash.Text = "" Then CashBal = 0 Else CashBal = GetCash.txbCash.Text
                Else : MsgBox("Cash must be a numerical value.", MsgBoxStyle.Critical, "Invalid Cash")
                    Exit Sub
                End If
                pblChanges = False
                ActiveForm.ActiveMdiChild.Close()
                pbrProgress.Increment(Increment)
                Receivables()

            Case 6
                'Check that no changes are not saved, or ask the user if they want to proceed anyway
                If pblChanges = True Then
                    If MsgBox("Changes not saved!" & Chr(13) & "You must click the 'Add' button so that your entry displays in the lower panel." & Chr(13) & "Click 'OK' to proceed without saving your changes.", MsgStyle, "Changes not saved") = MsgBoxResult.Cancel Then Exit Sub
                End If
                pblChanges = False
                ActiveForm.ActiveMdiChild.Close()
                pbrProgress.Increment(Increment)
                Cash()

            Case 7
                'Check that no changes are not saved, or ask the user if they want to proceed anyway
                If pblChanges = True Then
                    If MsgBox("Changes not saved!" & Chr(13) & "You must click the 'Add' button so that your entry displays in the lower panel." & Chr(13) & "Click 'OK' to proceed without saving your changes.", MsgStyle, "Changes not saved") = MsgBoxResult.Cancel Then Exit Sub
                End If
                pblChanges = False
                ActiveForm.ActiveMdiChild.Close()
                pbrProgress.Increment(Increment)
                IncomeCat()

            Case 8
                If AddAlloc.txbAllocated.Text = "ERROR" Or AddAlloc.txbBudgeted.Text = "ERROR" Then Exit Sub
                pblChanges = False
                ActiveForm.ActiveMdiChild.Close()
                pbrProgress.Increment(Increment)
                ExpenseCat()

            ' Name and path are stored even when unvalidated, so AssignName can refill them if the
            ' user comes back to step 9.
            Case 9 'From Save to Allocation
                NamePath(0) = GetName.txbFilePath.Text    'record the selected path to the NamePath holding variable
                NamePath(1) = GetName.txbName.Text    'record the selected name to the holding variable
                cbtNext.Text = "Next"
                Tips.SetToolTip(cbtNext, "Proceed to next step")
                ActiveForm.ActiveMdiChild.Close()
                pbrProgress.Increment(Increment)
                Allocation()

        End Select
    End Sub

    Private Sub cbtHelp_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cbtHelp.Click
        Dim objFrm As New HelpView("UserManual", "2. Initializing a New Version") 'opens the help file to the list of doc topics
        objFrm.MinimizeBox = False  'removes the minimize button from the upper right corner
        objFrm.ShowDialog()         'creates the form
    End Sub

    Private Sub Checking()
        CurrentStep = 1     'update the CurrentStep to the proper step for calling the correct Previous routine

        'Clear the instruction window and write new instructions
        rtbInstructions.Clear()
        rtbInstructions.SelectionFont = New Font(baseFont.FontFamily, baseFont.Size + 1, FontStyle.Bold Or FontStyle.Underline)
        rtbInstructions.AppendText("Checking Accounts" & Chr(10))

        rtbInstructions.SelectionFont = baseFont
        rtbInstructions.AppendText(Chr(10) & "Enter each of the checking or savings accounts that you use for day-to-day funds.  Click 'Add' after each one.  You should enter all accounts that you plan to include in the scope of your budgeting activity." & _
            Chr(10) & Chr(10) & "You do not need to enter long-term investment accounts, such as stock brokerage accounts or retirement accounts.  These are generally not considered part of the scope of your budgeting because they are not easily available on a day-to-day basis." & _
            Chr(10) & Chr(10))

        rtbInstructions.SelectionFont = New Font(baseFont.FontFamily, baseFont.Size, FontStyle.Bold)
        rtbInstructions.AppendText("When you have entered all of your accounts, click 'Next'.")

        'Create an instance of the Accounts form for entering or viewing checking account information
        Dim Accts As New InitAccounts(ChkTable, "Checking")
        Accts.MdiParent = Me    'brings the form to the container
        Accts.Show()            'creates the form
        ' Show does not wait for the user, so this line runs as soon as the child opens. Later
        ' edits reach ChkTable only through whatever AccountTable refers to.
        ChkTable = Accts.AccountTable     'returns the updated information from the local Checking table to the program

    End Sub

    Private Sub Credit()
        CurrentStep = 2     'update the CurrentStep to the proper step for calling the correct Previous routine

        'Clear the instruction window and write new instructions
        rtbInstructions.Clear()
        rtbInstructions.SelectionFont = New Font(baseFont.FontFamily, baseFont.Size + 1, FontStyle.Bold Or FontStyle.Underline)
        rtbInstructions.AppendText("Credit Accounts" & Chr(10))

        rtbInstructions.SelectionFont = baseFont
        rtbInstructions.AppendText(Chr(10) & "Enter each of the credit or charge accounts that you use.  This should include any account where you incur credit on a repeated basis, such as credit cards or store charge cards." & _
            Chr(10) & Chr(10) & "You do not need to enter credit accounts that were set up for a single use or that you don't expect to use much.  These can be handled as Other Debt in the next screen." & _
            Chr(10) & Chr(10) & "The Initial Balance should generally be entered as a positive number.  Enter the amount you owe to the credit card company minus any payments you have sent." & _
            Chr(10) & Chr(10))

        rtbInstructions.SelectionFont = New Font(baseFont.FontFamily, baseFont.Size, FontStyle.Bold)
        rtbInstructions.AppendText("When you have entered all of your accounts, click 'Next'.")

        'Create an instance of the Accounts form for entering or viewing credit account information
        Dim Accts As New InitAccounts(CrdTable, "Credit")
        Accts.MdiParent = Me    'brings the form to the container
        Accts.Show()            'creates the form
        CrdTable = Accts.AccountTable     'returns the updated information from the local Credit table to the program

    End Sub

    Private Sub OtherDebt()
        CurrentStep = 3     'update the CurrentStep to the proper step for calling the correct Previous routine

        'Clear the instruction window and write new instructions
        rtbInstructions.Clear()
        rtbInstructions.SelectionFont = New Font(baseFont.FontFamily, baseFont.Size + 1, FontStyle.Bold Or FontStyle.Underline)
        rtbInstructions.AppendText("Other Debt" & Chr(10))

        rtbInstructions.SelectionFont = baseFont
        rtbInstructions.AppendText(Chr(10) & "Enter any other short-term debt obligations that you did not include in the Credit accounts.  This could include appliances or furniture purchased on pay-later plans, or any short-term loans taken." & _
            Chr(10) & Chr(10) & "Do not enter long-term debt, such as home mortgages or multi-year car loans.  These should be handled as repeating expense payments.  When you set up your budget spending categories in the following screens, you should create a category for each long-term loan." & _
            Chr(10) & Chr(10))

        rtbInstructions.SelectionFont = New Font(baseFont.FontFamily, baseFont.Size, FontStyle.Bold)
        rtbInstructions.AppendText("When you have entered all of Other Debt, click 'Next'.")

        'Create an instance of the Accounts form for entering or viewing other debt account information
        Dim Accts As New InitAccounts(DbtTable, "Other Debt")
        Accts.MdiParent = Me    'brings the form to the container
        Accts.Show()            'creates the form
        DbtTable = Accts.AccountTable     'returns the updated information from the local Other Debt table to the program

    End Sub

    Private Sub Receivables()
        CurrentStep = 4     'update the CurrentStep to the proper step for calling the correct Previous routine

        'Clear the instruction window and write new instructions
        rtbInstructions.Clear()
        rtbInstructions.SelectionFont = New Font(baseFont.FontFamily, baseFont.Size + 1, FontStyle.Bold Or FontStyle.Underline)
        rtbInstructions.AppendText("Receivables" & Chr(10))

        rtbInstructions.SelectionFont = baseFont
        rtbInstructions.AppendText(Chr(10) & "Enter any receivables that you are expecting.  A receivable is money that is owed to you.  Examples would be travel expenses that will be reimbursed by your employer, or small loans given to friends, or expenses that you covered for a club or organization that you expect to be payed back for.  Any short-term receivables that you have not received yet should be entered here." & _
            Chr(10) & Chr(10) & "Do not enter long-term receivables, such as multi-year loans provided to others.  These would be handled outside of the application as long-term investments.  Interest income from such long-term loans could be considered an income source when you set up your income sources in the following screens." & _
            Chr(10) & Chr(10))

        rtbInstructions.SelectionFont = New Font(baseFont.FontFamily, baseFont.Size, FontStyle.Bold)
        rtbInstructions.AppendText("When you have entered all Receivables, click 'Next'.")

        'Create an instance of the Accounts form for entering or viewing receivables account information
        Dim Accts As New InitAccounts(RcvTable, "Receivables")
        Accts.MdiParent = Me    'brings the form to the container
        Accts.Show()            'creates the form
        RcvTable = Accts.AccountTable     'returns the updated information from the local Receivables table to the program

    End Sub

    Private Sub Cash()
        CurrentStep = 5     'update the CurrentStep to the proper step for calling the correct Previous routine

        'Clear the instruction window and write new instructions
        rtbInstructions.Clear()
        rtbInstructions.SelectionFont = New Font(baseFont.FontFamily, baseFont.Size + 1, FontStyle.Bold Or FontStyle.Underline)
        rtbInstructions.AppendText("Cash" & Chr(10))

        rtbInstructions.SelectionFont = baseFont
        rtbInstructions.AppendText(Chr(10) & "Enter the total of all available cash held outside of the previous accounts.  This should generally be the total cash in your wallet." & _
            Chr(10) & Chr(10) & "You do not need to enter cash that is being held for long-term savings (ie. cash under the mattress).  This would be handled outside of the application as long-term savings." & _
            Chr(10) & Chr(10))

        rtbInstructions.SelectionFont = New Font(baseFont.FontFamily, baseFont.Size, FontStyle.Bold)
        rtbInstructions.AppendText("When you have entered total Cash, click 'Next'.")

        'Create an instance of the Accounts form for entering or viewing cash allocation data
        GetCash = New InitCash(CashBal)
        GetCash.MdiParent = Me    'brings the form to the container
        GetCash.Show()            'creates the form

    End Sub

    Private Sub IncomeCat()
        CurrentStep = 6     'update the CurrentStep to the proper step for calling the correct Previous routine

        'Clear the instruction window and write new instructions
        rtbInstructions.Clear()
        rtbInstructions.SelectionFont = New Font(baseFont.FontFamily, baseFont.Size + 1, FontStyle.Bold Or FontStyle.Underline)
        rtbInstructions.AppendText("Income Sources" & Chr(10))

        rtbInstructions.SelectionFont = baseFont
        rtbInstructions.AppendText(Chr(10) & "Enter each of your sources of income (also referred to as Income Categories).  Enter the amount you receive on a regular basis in the Periodical Allotment field, and set the Periodicity to match the normal frequency of your income receipts.  It is always best to underestimate the amount even for consistent income sources." & _
            Chr(10) & Chr(10) & "If an income source is regular and consistent, enter a conservative amount, such as 70% of the reliable income.  If an income source is sporadic, you should still list it, but enter a periodical allotment of $0." & _
            Chr(10) & Chr(10) & "Don't forget to adjust your income for taxes." & _
            Chr(10) & Chr(10))

        rtbInstructions.SelectionFont = New Font(baseFont.FontFamily, baseFont.Size, FontStyle.Bold)
        rtbInstructions.AppendText("NOTE:")
        rtbInstructions.SelectionFont = baseFont
        rtbInstructions.AppendText("  It is highly recommended that you enter conservative income allotments.  It is much better to underestimate income and add funds during the monthly reconciliation process, than to overestimate income and find out later that you have overspent your earnings.  Most people will also find that they regularly overspend expense allotments and need a buffer to make up for excess spending." & _
            Chr(10) & Chr(10))

        rtbInstructions.SelectionFont = New Font(baseFont.FontFamily, baseFont.Size, FontStyle.Bold)
        rtbInstructions.AppendText("When you have entered all Incomes, click 'Next'.")

        'Create an instance of the categories form for entering or viewing income category data
        Dim Incomes As New InitCategories(IncTable, "Income", 0)
        Incomes.MdiParent = Me      'brings the form to the container
        Incomes.Show()              'creates the form
        IncTable = Incomes.CatTable  'returns the updated information from the local Income table to the program

    End Sub

    Private Sub ExpenseCat()
        CurrentStep = 7     'update the CurrentStep to the proper step for calling the correct Previous routine

        'Clear the instruction window and write new instructions
        rtbInstructions.Clear()
        rtbInstructions.SelectionFont = New Font(baseFont.FontFamily, baseFont.Size + 1, FontStyle.Bold Or FontStyle.Underline)
        rtbInstructions.AppendText("Expense Categories" & Chr(10))

        rtbInstructions.SelectionFont = New Font(baseFont.FontFamily, baseFont.Size, FontStyle.Italic)
        rtbInstructions.AppendText(Chr(10) & "(Expense categories are the core of your budget.  On an ongoing basis, you will allocate income to each expense category and then track spending against each category's available funds.)" & Chr(10) & Chr(10))

        rtbInstructions.SelectionFont = baseFont
        rtbInstructions.AppendText("Enter each category of expenses that you would like to track, and enter the average amount you expect to spend in the Periodical Allotment field.  As you are building your list of categories, pay attention to the Total Allotment and Available Income fields at the bottom of the screen.  These will tell you how close you are to exceeding your available income." & _
            Chr(10) & Chr(10) & "There is an art to selecting expense categories so that your budgeting experience is as convenient and valuable as possible.  Each individual's situation will dictate a different approach.  Try to find a happy medium with enough categories to provide value, but not so many that budgeting becomes overly complicated.  ")
        rtbInstructions.SelectionFont = New Font(baseFont.FontFamily, baseFont.Size, FontStyle.Bold)
        rtbInstructions.AppendText("Examples are provided below.  ")
        rtbInstructions.SelectionFont = baseFont
        rtbInstructions.AppendText("It is possible to change, delete, or add categories later, so don't worry if you can't think of all categories now." & _
            Chr(10) & Chr(10) & "Regardless of the categories you select, it is always a good idea to have one category that is a catch-all for miscellaneous expenses that don't fit in any groupings." & Chr(10) & Chr(10))

        rtbInstructions.SelectionFont = New Font(baseFont.FontFamily, baseFont.Size, FontStyle.Bold)
        rtbInstructions.AppendText("When you have entered all expense categories, click 'Next'." & Chr(10) & Chr(10))

        rtbInstructions.SelectionFont = New Font(baseFont.FontFamily, baseFont.Size, FontStyle.Bold Or FontStyle.Underline)
        rtbInstructions.AppendText("Example expense categories:" & Chr(10))

        rtbInstructions.SelectionFont = baseFont
        rtbInstructions.SelectionBullet = True
        rtbInstructions.SelectionIndent = 10
        rtbInstructions.AppendText("General" & Chr(10) & "Food" & Chr(10) & "Clothing" & Chr(10) & "Household" & Chr(10) & "Utilities" & Chr(10) & "Communications" & Chr(10) & "Medical" & Chr(10) & "Car Insurance" & Chr(10) & "Car Payments" & Chr(10) & "Car Repair" & Chr(10) & "Mortgage" & Chr(10) & "Life Insurance" & Chr(10) & "Travel" & Chr(10) & "Retirement" & Chr(10) & "Savings" & Chr(10) & "Charity")

        'calculate the average monthly income
        Dim BiWkInc As Decimal
        Dim DlyInc As Decimal
        Dim SmMnInc As Decimal
        Dim MnInc As Decimal
        Dim WkInc As Decimal
        Dim YrInc As Decimal
        Dim AveMthInc As Decimal
        ' This is about 52.18 weeks per year. For example, Monthly 3000 plus Biweekly 1000 gives
        ' (36000 + 1000 * 52.18 / 2) / 12, about 5174.11. The intermediate sums are Single, which
        ' holds about seven significant digits.
        Dim WksPerYr As Single = 365.25 / 7
        ' Per must hold one of these six exact strings. Any other value only raises a message, and
        ' that row adds nothing to the average.
        For Each Inc As DataRow In IncTable.Rows
            Select Case Inc("Per").ToString
                Case "Daily"
                    DlyInc += Inc("Allot")
                Case "Weekly"
                    WkInc += Inc("Allot")
                Case "Biweekly"
                    BiWkInc += Inc("Allot")
                Case "Semi-monthly"
                    SmMnInc += Inc("Allot")
                Case "Monthly"
                    MnInc += Inc("Allot")
                Case "Yearly"
                    YrInc += Inc("Allot")
                Case Else
                    MsgBox("Invalid periodicity descriptor for " & Inc("Name"))
            End Select
        Next

        'annualize each periodicity and divide by 12 months
        AveMthInc = CDec((CSng(YrInc + MnInc * 12 + SmMnInc * 24) + CSng(BiWkInc) * WksPerYr / 2 + CSng(WkInc) * WksPerYr + CDbl(DlyInc) * 365.25) / 12)

        'Create an instance of the expense categories form for entering or viewing expense category data
        Dim Expenses As New InitCategories(ExpTable, "Expense", AveMthInc)
        Expenses.MdiParent = Me     'brings the form to the container
        Expenses.Show()             'creates the form
        ExpTable = Expenses.CatTable 'returns the updated information from the local Expense table to the program

    End Sub

    Private Sub Allocation()
        CurrentStep = 8     'update the CurrentStep to the proper step for calling the correct Previous routine

        'Clear the instruction window and write new instructions
        rtbInstructions.Clear()
        rtbInstructions.SelectionFont = New Font(baseFont.FontFamily, baseFont.Size + 1, FontStyle.Bold Or FontStyle.Underline)
        rtbInstructions.AppendText("Fund Allocation (optional)" & Chr(10))
        rtbInstructions.SelectionFont = baseFont
        rtbInstructions.AppendText(Chr(10) & "A key activity in budgeting is to allocate available funds to budget categories." & Chr(10))
        rtbInstructions.SelectionBullet = True
        rtbInstructions.SelectionIndent = 5
        rtbInstructions.SelectionHangingIndent = 10
        rtbInstructions.SelectionFont = New Font(baseFont.FontFamily, baseFont.Size, FontStyle.Bold Or FontStyle.Underline)
        rtbInstructions.AppendText("The First Step ")
        rtbInstructions.SelectionFont = baseFont
        rtbInstructions.AppendText("is to allocate funds to income sources.  Do this by entering allocation amounts for each income source.  The total of all income allocations should not exceed Total Available Funds (see bottom of screen)." & Chr(10))
        rtbInstructions.SelectionFont = New Font(baseFont.FontFamily, baseFont.Size, FontStyle.Bold Or FontStyle.Underline)
        rtbInstructions.AppendText("The Second Step ")
        rtbInstructions.SelectionFont = baseFont
        rtbInstructions.AppendText("is to distribute allocated income to expense categories for spending.  Do this by entering allocation amounts for each expense category.  The total of all expense allocations (Total Budgeted Funds) should not exceed Total Allocated Funds (see bottom of screen)." & Chr(10))
        rtbInstructions.SelectionBullet = False
        rtbInstructions.SelectionIndent = 0
        rtbInstructions.SelectionHangingIndent = 0
        rtbInstructions.AppendText(Chr(10) & "Note that Total Available Funds have been calculated to take into consideration outstanding Credit and Debt, and to allow for automatic income allocations between now and the end of the month.  Hover over the Total Available Funds cell to see the formula used.  If Total Available Funds is negative, this means you have insufficient funds available to support any initial income allocations.  In this case, you should enter a negative income allocation in order to force Unallocated to be a positive value." & Chr(10) & Chr(10) & "This step is optional, so you can choose to do nothing now and wait until the first round of automatic allotments for allocating funds.  Also, keep in mind that it is not critical that everything is allocated perfectly now.  You will have chances to adjust this allocation later during the monthly reconciliation process." & Chr(10) & Chr(10))
        rtbInstructions.SelectionFont = New Font(baseFont.FontFamily, baseFont.Size, FontStyle.Bold)
        rtbInstructions.AppendText("When you have completed Fund Allocation, click 'Next'.")

        Dim CrdTtl As Decimal   'holder variable for total credit
        Dim ChkTtl As Decimal   'holder variable for total cash
        ' SUM skips rows with an empty Name. The Rows.Count test covers only an empty table, where
        ' SUM would return DBNull and the Decimal conversion would fail.
        If ChkTable.Rows.Count > 0 Then ChkTtl = CType(ChkTable.Compute("SUM(Bal)", "Name<>''"), Decimal) Else ChkTtl = 0 'compute total cash
        Dim RcvTtl As Decimal   'holder variable for total receivables
        If RcvTable.Rows.Count > 0 Then RcvTtl = CType(RcvTable.Compute("SUM(Bal)", "Name<>''"), Decimal) Else RcvTtl = 0 'compute total receivables
        If CrdTable.Rows.Count > 0 Then CrdTtl = CType(CrdTable.Compute("SUM(Bal)", "Name<>''"), Decimal) Else CrdTtl = 0 'compute total credit
        Dim DbtTtl As Decimal   'holder variable for total debt
        If DbtTable.Rows.Count > 0 Then DbtTtl = CType(DbtTable.Compute("SUM(Bal)", "Name<>''"), Decimal) Else DbtTtl = 0 'compute total debt
        'Determine days per month, days left in current month, and it's fraction of the month,...
        'number of periodical incomes paid in current month by pay period (bi-weekly and semi-monthly only),...
        'and the average monthly income
        Dim AveMthInc As Decimal    'holder variable for average monthly income
        Dim DPM As Single        'holder variable for days per average month
        Dim CMDM As Single       'holder variable for days remaining in this month
        Dim CMPA As Single       'holder variable for periodical allotment amount for partial periods in current month
        Dim RmPds As Integer     'holder variable for the number of the current month within the year
        Dim CrrMnth As Date     'holder variable for current month
        AveMthInc = 0    'reset this values
        DPM = 365.25 / 12      'average number of days per month

        'Determine days per month
        CrrMnth = Today.AddDays(7 - Weekday(Today, vbMonday))   'NOTE: VB.NET Week starts with Sunday (1) thru Saturday (7).  
        'The following function forces the week to start with Monday (1) thru Sunday (7).  This allows us to record the last day of each week
        'within today's week to determine the current month accounting for cases where the previous week ends in the previous month
        'Determine the number of the current month
        RmPds = Math.Min(Math.Ceiling(CrrMnth.DayOfYear / DPM), 12)
        'Determine number of days left in current month
        CMDM = Math.Max(RmPds * DPM - CrrMnth.DayOfYear, 0)

        Dim IncRw As DataRow    'initiates a variable to process each row in the income table
        'Each income source is reviewed and the allotment prorated for any remaining periods in the current month
        'NOTE: individual income incidences are added automatically, so they do not need to be recorded here.
        If IncTable.Rows.Count > 0 Then
            For Each IncRw In IncTable.Rows 'cycle through each row of income categories to get budgeted values
                Select Case IncRw("Per").ToString 'Determines the correct periodicity of each income category
                    Case "Daily"    'These allotments are not recorded as budget allocations because they are automatically allocated as incurred
                    Case "Weekly"   'These allotments are not recorded as budget allocations because they are automatically allocated as incurred
                    Case "Biweekly"
                        ' CMPA is 7 when an even number of whole weeks has passed since the start
                        ' date, otherwise 0. This adds half the allotment or nothing, so an
                        ' allotment of 1000 adds 500 or 0.
                        If Math.Floor(CrrMnth.Subtract(IncRw("Start")).Days / 7) Mod 2 = 0 Then    'an even number of weeks since the start date
                            CMPA = 7
                        Else : CMPA = 0
                        End If
                        AveMthInc += IncRw("Allot") * (CMPA / 14)
                    Case "Semi-monthly"
                        ' The half-month is 15.21875 days. With CMDM = 20, CMPA = 20 - 15.21875 =
                        ' 4.78125, which adds about 0.314 of the allotment. With CMDM = 10, the
                        ' whole 10 / 15.21875, about 0.657, is used.
                        If CMDM >= DPM / 2 Then  'there is at least 1 payment remaining for the current period
                            CMPA = CMDM - DPM / 2
                        Else : CMPA = CMDM  'there is at least 1 payment remaining for the current period
                        End If
                        AveMthInc += IncRw("Allot") * (CMPA / (DPM / 2))
                    Case "Monthly"
                        ' This prorates by the days left in the average month. CMDM = 15.875 adds
                        ' 15.875 / 30.4375, about 0.52, of the allotment.
                        AveMthInc += IncRw("Allot") * (CMDM / DPM)
                    Case "Yearly"
                        ' This prorates by the days left in the calendar year over 365.25. For day
                        ' 45 of a non-leap year, 320 / 365.25 is about 0.876 of the allotment.
                        AveMthInc += IncRw("Allot") * ((DateSerial(CrrMnth.Year, 12, 31).DayOfYear - CrrMnth.DayOfYear) / 365.25)
                End Select
            Next
        Else : AveMthInc = 0
        End If

        'Create an instance of the allocation form for entering or viewing fund allocation data
        AddAlloc = New InitAllocate(IncTable, ExpTable, ChkTtl, RcvTtl, CashBal, CrdTtl, DbtTtl, AveMthInc)
        ' AddAlloc is kept as a field because step 8 reads its Allocated, Budgeted and Unallocated
        ' text boxes.
        AddAlloc.MdiParent = Me    'brings the form to the container
        AddAlloc.Show()            'creates the form
        ' Only the income table is taken back from the allocation form here. ExpTable keeps the
        ' reference set in ExpenseCat.
        IncTable = AddAlloc.InTable 'returns the updated information from the local Income table to the program

    End Sub

    Private Sub AssignName()
        CurrentStep = 9     'update the CurrentStep to the proper step for calling the correct Previous routine

        'Clear the instruction window and write new instructions
        rtbInstructions.Clear()
        rtbInstructions.SelectionFont = New Font(baseFont.FontFamily, baseFont.Size + 1, FontStyle.Bold Or FontStyle.Underline)
        rtbInstructions.AppendText("Budget Name and Location" & Chr(10))
        rtbInstructions.SelectionFont = baseFont
        rtbInstructions.AppendText(Chr(10) & "Enter a name and filepath for this budget version.  Click the folder button to fill in the filepath.  A recommended location is in User Data - Application Data in the '3DBudget' folder." & Chr(10) & Chr(10) & "It is possible to create multiple budget versions, so assign a name that is easy to recognize.  Multiple budget versions would be created if multiple people are managing separate budgets on the same computer or if you create a test copy or backup of your budget." & Chr(10) & Chr(10) & "The password is optional.  You can leave it blank or use it to restrict access to your budget.  ")
        rtbInstructions.SelectionFont = New Font(baseFont.FontFamily, baseFont.Size, FontStyle.Italic)
        rtbInstructions.AppendText("Note that it is possible for anybody to change the password (in case it is forgotten).  However, if somebody else changes it, you will be alerted to the fact that they were accessing your budget because they will not be able to change it back to your original password." & Chr(10) & Chr(10))
        rtbInstructions.SelectionFont = New Font(baseFont.FontFamily, baseFont.Size, FontStyle.Bold)
        rtbInstructions.AppendText("When you have entered a name and path, click 'Save'.")

        ' The password argument is always empty, so going back from step 9 and returning clears
        ' any password typed earlier, while the name and path are restored from NamePath.
        GetName = New InitName(NamePath(1), NamePath(0), "")
        GetName.MdiParent = Me    'brings the form to the container
        GetName.Show()            'creates the form
    End Sub

    ''' <summary>
    ''' The template is copied first, then the connection is switched to the copy, then settings,
    ''' password and balances are written. Nothing here removes the copied file, so if a later call
    ''' fails, the new .mdb remains and step 9 will then reject the same name as already existing.
    ''' </summary>
    Private Sub SaveBudget()

        Dim FromPath As String 'the template database file
        FromPath = pblBlankDBFile

        'if the Blank Budget file is not found then end the application
        If File.Exists(FromPath) = False Then
            MsgBox("Database template is missing.  Please reinstall the application.", MsgBoxStyle.Critical, "Missing template")
            End
        End If

        Dim ToPath As String 'the selected path and name of the new budget file
        ' The path and name come from step 9, for example a path "C:\Data" and a name "Home" give
        ' "C:\Data\Home.mdb".
        ToPath = NamePath(0) & "\" & NamePath(1) & ".mdb"
        'move the template database file to the new location, create the connection object, and to set the default our new DB
        File.Copy(FromPath, ToPath)             'Copies the database to the new filepath
        'move the template database file to the new location, create the connection object
        pblConnectionObject = New OleDbConnection("provider=Microsoft.Jet.OLEDB.4.0; Data Source=" & ToPath)

        pblVersionName = NamePath(1)    'set the current budget version to the new version
        'Save the new version name and path to the user settings file
        UpdateSettingsFile("BudgetVersion", NamePath(1), ToPath, 3, False, pblUsrConfigFile)
        'Set the new version to be the default version in the user settings file
        UpdateSettingsFile("DefaultVersion", NamePath(1), "", 2, False, pblUsrConfigFile)

        ' The password is written through the connection that now points at the new file, not at
        ' the template.
        SavePassword(NamePath(1), pblConnectionObject, Pass)

        'Set warning settings changed and save state of warning negative expense checkbox to the user config file
        UpdateSettingsFile("WarnNegExpense", NamePath(1), "Yes", 3, False, pblUsrConfigFile)
        pblWarnNegExp = True

        'Reset the transaction count record for Auto Backup to 0
        UpdateSettingsFile("PostCount", NamePath(1), "0", 3, False, pblUsrConfigFile)

        ' Each ID is fetched once and then advanced locally. Every PostTr, PostAc, PostCat,
        ' CreateAccount and CreateCategory call uses the current value, and the matching counter
        ' is incremented straight after, so no two rows get the same ID.
        Dim NextTrID As Integer = GetNewID("Transactions")
        Dim NextCatTrID As Integer = GetNewID("Trans_Category")
        Dim NextAcTrID As Integer = GetNewID("Trans_Account")
        Dim NextActID As Integer = GetNewID("Accounts")
        ' PreferredNum is shared by the checking and credit loops, so across both tables only the
        ' first row marked preferred keeps Pref = True. Every later one, checking or credit, is
        ' reset to False before its account is created.
        Dim PreferredNum As Integer = 0      'used to identify if there are more than 1 preferred sources

        'Add Checking account initial balances
        For Each ChkRow As DataRow In ChkTable.Rows
            'Increment the preferred account counter as appropriate
            If ChkRow("Pref") = True Then
                PreferredNum += 1
                'Reset further preferred accounts to false so that only the first is set as the preferred account
                If PreferredNum > 1 Then
                    ChkRow("Pref") = False
                End If
            End If

            CreateAccount("Checking", NextActID, CType(ChkRow("Name"), String), CType(ChkRow("AcNum"), String), CType(ChkRow("Note"), String), CType(ChkRow("Pref"), Boolean), False, 0, False, "", "", "", "", "", "", "", "", "")
            PostTr(NextTrID, "Income", Today(), "Initial Balance - Checking", "")
            PostAc(NextAcTrID, NextTrID, NextActID, CType(ChkRow("Bal"), Decimal), "", True, 1)
            PostCat(NextCatTrID, NextTrID, pblIncomeCatID, CType(ChkRow("Bal"), Decimal))
            NextActID += 1
            NextTrID += 1
            NextAcTrID += 1
            NextCatTrID += 1
        Next

        'Adds Credit Account initial balances
        For Each CrdRow As DataRow In CrdTable.Rows
            'Increment the preferred account counter as appropriate
            If CrdRow("Pref") = True Then
                PreferredNum += 1
                'Reset further preferred accounts to false so that only the first is set as the preferred account
                If PreferredNum > 1 Then
                    CrdRow("Pref") = False
                End If
            End If

            ' Names are compared case-insensitively. A credit row that matches any checking name
            ' gets " (credit)" appended before its account is created, so "visa" beside a checking
            ' account "Visa" becomes "visa (credit)".
            For Each ChkRow As DataRow In ChkTable.Rows
                'Test name of credit account name for match to checking account name
                If String.Compare(CType(ChkRow("Name"), String), CType(CrdRow("Name"), String), True) = 0 Then
                    'Rename credit account name so that it is different (otherwise UpdateCat will not account for this credit in the free account
                    CrdRow("Name") = CrdRow("Name") & " (credit)"
                End If
            Next

            CreateAccount("Credit", NextActID, CType(CrdRow("Name"), String), CType(CrdRow("AcNum"), String), CType(CrdRow("Note"), String), CType(CrdRow("Pref"), Boolean), False, 0, False, "", "", "", "", "", "", "", "", "")
            PostTr(NextTrID, "Expense", Today(), "Initial Balance - Credit", "")
            ' Credit balances are entered as positive amounts owed, so the account line is negated
            ' while the free category line stays positive. For Bal 250 the account gets -250 and
            ' the category gets 250.
            PostAc(NextAcTrID, NextTrID, NextActID, CType(CrdRow("Bal") * -1, Decimal), "", True, 1)
            PostCat(NextCatTrID, NextTrID, pblFreeCatID, CType(CrdRow("Bal"), Decimal))
            NextActID += 1
            NextTrID += 1
            NextAcTrID += 1
            NextCatTrID += 1
        Next

        'Adds Other Debt Account initial balances
        For Each DbtRow As DataRow In DbtTable.Rows
            ' Other debt rows create no account of their own. Every balance posts to the single
            ' pblOtherDebtActID account, with the row's name used as the transaction description.
            PostTr(NextTrID, "Expense", Today(), DbtRow("Name"), "")
            PostAc(NextAcTrID, NextTrID, pblOtherDebtActID, CType(DbtRow("Bal") * -1, Decimal), "", True, 1)
            PostCat(NextCatTrID, NextTrID, pblFreeCatID, CType(DbtRow("Bal"), Decimal))
            NextTrID += 1
            NextAcTrID += 1
            NextCatTrID += 1
        Next

        'Adds Receivables Account initial balances
        For Each RcvRow As DataRow In RcvTable.Rows
            PostTr(NextTrID, "Income", Today(), "Initial counter entry for Receivables", "")
            PostAc(NextAcTrID, NextTrID, pblCashActID, CType(RcvRow("Bal"), Decimal), "", False, 1)
            PostCat(NextCatTrID, NextTrID, pblIncomeCatID, CType(RcvRow("Bal"), Decimal))
            NextTrID += 1
            NextAcTrID += 1
            NextCatTrID += 1

            ' Each receivable posts two transactions. The first adds Bal to cash against the
            ' income category. The second takes Bal back out of cash and posts -Bal to the
            ' receivables account under the loan category. For Bal 100, cash gets +100 then -100,
            ' so its net is 0.
            PostTr(NextTrID, "Expense", Today(), RcvRow("Name"), "")
            PostAc(NextAcTrID, NextTrID, pblCashActID, CType(RcvRow("Bal") * -1, Decimal), "", False, 1)
            PostCat(NextCatTrID, NextTrID, pblLoanCatID, CType(RcvRow("Bal"), Decimal))
            ' This second transaction has two account lines, so NextAcTrID is advanced between
            ' them. The loop then advances it once more at the end.
            NextAcTrID += 1
            PostAc(NextAcTrID, NextTrID, pblReceivablesActID, CType(RcvRow("Bal") * -1, Decimal), "", False, NextCatTrID)

            NextTrID += 1
            NextAcTrID += 1
            NextCatTrID += 1
        Next

        'Adds the initial balance for Cash
        pblCash = CashBal
        PostTr(NextTrID, "Income", Today(), "Initial Balance - Cash", "")
        PostAc(NextAcTrID, NextTrID, pblCashActID, CashBal, "", False, 1)
        PostCat(NextCatTrID, NextTrID, pblIncomeCatID, CashBal)
        NextTrID += 1
        NextAcTrID += 1
        NextCatTrID += 1

        'Create Category Records
        Dim NextCatID As Integer = GetNewID("Categories")

        ' Income categories are created first, then expense categories, using one running
        ' NextCatID. For 3 incomes starting at ID n, the expenses start at n + 3. An income name
        ' that matches an expense name case-insensitively gets " (income)" appended.
        For Each IncTbRw As DataRow In IncTable.Rows
            For Each ExpTbRw As DataRow In ExpTable.Rows
                'Test name of Income Category name for match to Expense Category name
                If String.Compare(CType(ExpTbRw("Name"), String), CType(IncTbRw("Name"), String), True) = 0 Then
                    'Rename category name so that it is different (otherwise confusion will arise)
                    IncTbRw("Name") = IncTbRw("Name") & " (income)"
                End If
            Next
            CreateCategory("Income", NextCatID, CType(IncTbRw("Name"), String), CType(IncTbRw("Desc"), String), CType(IncTbRw("Note"), String), CType(IncTbRw("Allot"), Decimal), CType(IncTbRw("Per"), String), CType(IncTbRw("Start"), Date), CType(IncTbRw("Pref"), Boolean), False, 0)
            'Apply any initial allocations (adjustments)
            If IncTbRw("Bal") <> 0 Then
                PostAllotment(NextCatID, Today, CType(IncTbRw("Bal"), Decimal), 1)
            End If
            NextCatID += 1
        Next
        For Each ExpTbRw As DataRow In ExpTable.Rows
            CreateCategory("Expense", NextCatID, CType(ExpTbRw("Name"), String), CType(ExpTbRw("Desc"), String), CType(ExpTbRw("Note"), String), CType(ExpTbRw("Allot"), Decimal), CType(ExpTbRw("Per"), String), CType(ExpTbRw("Start"), Date), CType(ExpTbRw("Pref"), Boolean), False, 0)
            'Apply any initial allocations (adjustments)
            If ExpTbRw("Bal") <> 0 Then
                PostAllotment(NextCatID, Today, CType(ExpTbRw("Bal"), Decimal), 1)
            End If
            NextCatID += 1
        Next

        pblEarlyInc = 0   'initialize early income

        'close the Initialize Budget form
        DialogResult = DialogResult.OK
        ' DialogResult is set to OK just above, so Initialize_Closing skips the cancel prompt for
        ' this close.
        Close()

    End Sub

    Private Sub Initialize_Resize(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Resize
        ' For a form 810 wide, the panel gets 810 - 578 = 232, its design width. Below 778 the
        ' panel stays at 200.
        pnlInstructions.Width = Math.Max(200, Me.Width - 16 - 562)
    End Sub
End Class
