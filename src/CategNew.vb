' Collects the fields for a new category from a dialog, checks them, and writes the category to
' the database. The caller sets the default type through GetInput before the form loads, and
' CategNew_Load uses it to pick the Income or Expense option. The cycle and low-balance controls
' are shown or hidden by type and periodicity. When the user saves, the name is checked for
' duplicates and the low-balance text is checked. A start date is then worked out, the preferred
' flag is updated if needed, and the new row is written with a fresh ID before the main screen's
' balances are refreshed.
Imports System.Data.OleDb


Public Class CategNew

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

    ''' <summary>
    ''' Holds the type passed in through GetInput. CategNew_Load reads it, so GetInput must be
    ''' called before the form is shown.
    ''' </summary>
    Private DefType As String

    Friend Sub GetInput(ByVal Type As String)
        DefType = Type
    End Sub


    Private tips As New ToolTip

    ''' <summary>
    ''' Sets the default selections and formats the allotment as zero currency. Any DefType other
    ''' than "Income" selects Expense.
    ''' </summary>
    Private Sub CategNew_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        cmbPeriodicity.Items.AddRange(pblPeriods)

        cmbPeriodicity.SelectedItem = pblPeriods(1)
        cmbCycle.SelectedItem = "Current week"
        lblCycle.Visible = False
        cmbCycle.Visible = False
        If DefType = "Income" Then
            rbtIncome.Checked = True
        Else
            rbtExpense.Checked = True
        End If

        txbPerAllot.Text = Format(0, "c")
        tips.SetToolTip(cbtCalculator, "Calculator (F8)")
        tips.AutomaticDelay = 400
    End Sub

    Private Sub cbtSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbtSave.Click
        If txbCatName.Text = "" Then
            MsgBox("You must enter a name", MsgBoxStyle.Critical, "Missing Name")
            txbCatName.Focus()
            Exit Sub
        End If

        ' Stops the save if any existing Categories row already uses this name.
        If DuplicateNames("Categories", txbCatName.Text) > 0 Then
            MsgBox("Name already exists.  Please choose a new Name.", MsgBoxStyle.Exclamation, "Invalid name")
            txbCatName.Focus()
            Exit Sub
        End If

        Dim NewCatID As Integer
        Dim CatType As String
        Dim PrefType As Boolean
        Dim LowAlert As Boolean
        Dim LowBal As Decimal

        ' A blank low-balance box means no alert and a zero limit. A numeric entry turns the alert
        ' on with that limit. Income categories never carry an alert.
        If rbtExpense.Checked = True Then
            CatType = "Expense"
            If txbLowBalance.Text = "" Then
                LowAlert = False
                LowBal = 0
            ElseIf IsNumeric(txbLowBalance.Text) Then
                LowAlert = True
                LowBal = CDec(txbLowBalance.Text)
            Else
                MsgBox("The Low Balance Alert must be a numeric value or blank.", MsgBoxStyle.Exclamation, "Invalid low balance")
                txbLowBalance.Focus()
                Exit Sub
            End If
        Else
            CatType = "Income"
            LowAlert = False
            LowBal = 0
        End If

        ' Weekday with Monday as day 1 makes 1 - Weekday the offset back to this week's Monday.
        ' For example, on a Wednesday Weekday is 3, so the offset is -2. The value 8 - Weekday
        ' instead gives next Monday, which is +5 from that Wednesday. Next Monday is used only for
        ' Income categories whose periodicity is pblPeriods(2) and whose cycle is not "Current
        ' week".
        Dim FirstDay As Date
        If (cmbPeriodicity.Text = pblPeriods(2)) And (CatType = "Income") Then
            If cmbCycle.SelectedItem = "Current week" Then
                FirstDay = Today.AddDays(1 - Weekday(Today, FirstDayOfWeek.Monday))
            Else
                FirstDay = Today.AddDays(8 - Weekday(Today, FirstDayOfWeek.Monday))
            End If
        Else
            FirstDay = Today.AddDays(1 - Weekday(Today, FirstDayOfWeek.Monday))
        End If

        ' Clears IsPreferred on every category of the same type before the new one is saved as
        ' preferred, so this save leaves only one preferred category of that type. The connection
        ' is closed in Finally even if the update throws.
        If chbPreferred.Checked = True Then
            PrefType = True
            Dim SetPref As New OleDbCommand("UPDATE Categories SET IsPreferred = False WHERE IsPreferred = True AND Type = @Type", pblConnectionObject)
            SetPref.Parameters.AddWithValue("@Type", CatType)
            pblConnectionObject.Open()
            Try
                SetPref.ExecuteNonQuery()
            Finally
                pblConnectionObject.Close()
            End Try
        Else
            PrefType = False
        End If

        ' The ID is fetched only after all checks pass, right before the row is created. The main
        ' screen's balances are then refreshed so the new category shows up.
        NewCatID = GetNewID("Categories")
        CreateCategory(CatType, NewCatID, txbCatName.Text, txbCatDesc.Text, txbCatNotes.Text, CDec(txbPerAllot.Text), cmbPeriodicity.Text, FirstDay, PrefType, LowAlert, LowBal)
        MainScreen.UpdateBalances()
        Me.DialogResult = DialogResult.OK
        Me.Close()
    End Sub

    Private Sub cbtCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbtCancel.Click
        Me.DialogResult = DialogResult.Cancel
        Me.Close()
    End Sub

    ''' <summary>
    ''' Turns a blank box into zero currency and reformats valid numbers as currency. Invalid text
    ''' keeps focus in the box until the user corrects it.
    ''' </summary>
    Private Sub txbPerAllot_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txbPerAllot.Leave
        If txbPerAllot.Text = "" Then
            txbPerAllot.Text = Format(0, "c")
        ElseIf IsNumeric(txbPerAllot.Text) Then
            txbPerAllot.Text = Format(CDec(txbPerAllot.Text), "c")
        Else
            MsgBox("Periodical allotment must be a numeric value.", MsgBoxStyle.Critical, "Invalid entry")
            txbPerAllot.Focus()
        End If
    End Sub

    Private Sub txbPerAllot_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txbPerAllot.GotFocus
        txbPerAllot.SelectAll()
    End Sub

    Private Sub txbCatName_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txbCatName.GotFocus
        txbCatName.SelectAll()
    End Sub

    ''' <summary>
    ''' Opens the calculator as a modal dialog. Its accepted value goes into the allotment only when
    ''' the dialog returns OK.
    ''' </summary>
    Private Sub cbtCalculator_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbtCalculator.Click
        Dim Calculo As New Calculator
        Calculo.ShowDialog()
        If Calculo.DialogResult = Windows.Forms.DialogResult.OK Then
            txbPerAllot.Text = Format(Calculo.AcceptedVal, "c")
        End If
        Calculo.Dispose()
        txbPerAllot.Focus()
    End Sub

    ''' <summary>
    ''' F8 in the allotment box works the same as clicking the calculator button.
    ''' </summary>
    Private Sub txbPerAllot_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txbPerAllot.KeyDown
        If e.KeyCode = Keys.F8 Then
            cbtCalculator.PerformClick()
        End If
    End Sub

    ''' <summary>
    ''' Shows the cycle choice only when the periodicity is pblPeriods(2) and Income is selected.
    ''' rbtIncome_CheckedChanged applies the same rule.
    ''' </summary>
    Private Sub cmbPeriodicity_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbPeriodicity.SelectedIndexChanged
        If (cmbPeriodicity.SelectedItem = pblPeriods(2)) And (rbtIncome.Checked) Then
            lblCycle.Visible = True
            cmbCycle.Visible = True
        Else
            lblCycle.Visible = False
            cmbCycle.Visible = False
        End If
    End Sub

    ''' <summary>
    ''' Fires whenever rbtIncome gains or loses its check, so it also covers switching to Expense.
    ''' The low-balance box is shown only for expenses.
    ''' </summary>
    Private Sub rbtIncome_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbtIncome.CheckedChanged
        If (cmbPeriodicity.SelectedItem = pblPeriods(2)) And (rbtIncome.Checked) Then
            lblCycle.Visible = True
            cmbCycle.Visible = True
        Else
            lblCycle.Visible = False
            cmbCycle.Visible = False
        End If
        If rbtExpense.Checked Then
            lblLowBalance.Visible = True
            txbLowBalance.Visible = True
        Else
            lblLowBalance.Visible = False
            txbLowBalance.Visible = False
        End If
    End Sub

    Private Sub txbLowBalance_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txbLowBalance.GotFocus
        txbLowBalance.SelectAll()
    End Sub

    ''' <summary>
    ''' A blank entry is left as is, because blank means no alert. Valid numbers are reformatted as
    ''' currency and checked again when the user saves.
    ''' </summary>
    Private Sub txbLowBalance_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txbLowBalance.Leave
        If txbLowBalance.Text = "" Then
        ElseIf IsNumeric(txbLowBalance.Text) Then
            txbLowBalance.Text = Format(CDec(txbLowBalance.Text), "c")
        Else
            MsgBox("Low Balance must be a numeric value or blank.", MsgBoxStyle.OkOnly, "Invalid entry")
            txbLowBalance.Focus()
            Exit Sub
        End If
    End Sub
End Class
