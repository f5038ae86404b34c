' Edits one row of the Categories table through the shared OleDb connection pblConnectionObject.
' The caller passes the row ID and a focus target through GetInput before showing the form. Load
' then copies the row into the controls, works out the biweekly cycle choice from Per_Start, and
' locks or hides controls by archive state, type and periodicity. Save validates the input,
' recomputes Per_Start as a Monday, may clear Preferred on other categories of the same type, then
' updates the row and refreshes MainScreen balances. Each command opens and closes the shared
' connection itself, so the connection must be closed whenever a handler starts.
Imports System.Data.OleDb
Public Class CategChange
  ''' <summary>
  ''' CatInc_ID of the row being edited, used both by the load query and by the WHERE clause of the
  ''' save UPDATE.
  ''' </summary>
  Dim SelectedCat As Integer
  ''' <summary>
  ''' Field to focus once loading ends; only the strings matched at the end of Load have an effect,
  ''' and any other value leaves the default focus.
  ''' </summary>
  Dim Target As String
  Dim tips As New ToolTip
  ''' <summary>
  ''' Name as loaded, kept so Save runs the duplicate check only when the user actually changed the
  ''' name.
  ''' </summary>
  Dim OrigName As String

#Region "Initial Load"
  ''' <summary>
  ''' Must be called before the form is shown, because Load reads SelectedCat and Target.
  ''' </summary>
  Friend Sub GetInput(ByVal CatNum As Integer, ByVal Targ As String)
    SelectedCat = CatNum
    Target = Targ
  End Sub
  Private Sub CategChange_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
    ' populate the values
    cmbPeriodicity.Items.AddRange(pblPeriods)
    Dim Command As New OleDbCommand("SELECT Type, Name, Description, Notes, Per_Allotment, Periodicity, Per_Start, IsPreferred, IsArchived, LowBal_Alert, LowBal FROM Categories WHERE CatInc_ID = @ID", pblConnectionObject)
    Command.Parameters.AddWithValue("@ID", SelectedCat)
    pblConnectionObject.Open()
    ' CloseConnection makes MyData.Close below also close the shared connection.
    Dim MyData As OleDbDataReader = Command.ExecuteReader(CommandBehavior.CloseConnection)
    ' If no row matches, the body never runs and the controls keep their designer values.
    Do While MyData.Read
      ' The type is set before periodicity because setting SelectedItem fires
      ' cmbPeriodicity_SelectedIndexChanged, which reads txbCatType.
      txbCatType.Text = MyData.GetString(0)
      OrigName = MyData.GetString(1)
      txbCatName.Text = OrigName
      txbCatDesc.Text = MyData.GetString(2)
      txbCatNotes.Text = MyData.GetString(3)
      txbPerAllot.Text = Format(MyData.GetValue(4), "c")
      cmbPeriodicity.SelectedItem = MyData.GetString(5)
      Dim Today As Date = Date.Today
      ' Example: Per_Start 10 days ago gives Floor(10/7)=1, which is odd, so "Next week"; 3 days
      ' ago gives 0, so "Current week". A Per_Start 3 days ahead gives Floor(-0.43)=-1, and -1 Mod
      ' 2 is -1, so "Next week".
      Dim WeeksSince As TimeSpan = Today.Subtract(MyData.GetDateTime(6))  ' number of days since the start of the biweekly cycle
      Dim BiWeekNo As Double = Math.Floor(WeeksSince.Days / 7)  ' number of weeks since the start of the biweekly cycle
      If BiWeekNo Mod 2 = 0 Then  'current week = even number
        cmbCycle.SelectedItem = "Current week"  'Haven't gone into next biweekly cycle
      Else
        cmbCycle.SelectedItem = "Next week"  'have gone into next biweekly cycle
      End If
      If MyData.GetBoolean(7) Then
        chbPreferred.Checked = True
      Else
        chbPreferred.Checked = False
      End If
      If MyData.GetBoolean(8) Then
        chbArchived.Checked = True
      Else
        chbArchived.Checked = False
      End If
      ' With the alert off, the box stays blank, and Save writes LowBal_Alert as False unless the
      ' user types a value.
      If MyData.GetBoolean(9) Then  ' there is a low balance alert for this account
        txbLowBalance.Text = Format(MyData.GetValue(10), "c")
        tips.SetToolTip(txbLowBalance, "Set to blank to remove alert")
      End If
    Loop
    MyData.Close()
    If chbPreferred.Checked Then
      chbPreferred.Enabled = False  ' makes sense to change only if wanted to change name
    End If
    ' check if category must respond to the low balance alert
    If txbCatType.Text <> "Expense" Then
      lblLowBalance.Visible = False
      txbLowBalance.Visible = False
    End If
    ' check if only archived or not
    If chbArchived.Checked Then
      txbCatName.ReadOnly = True
      txbCatDesc.ReadOnly = True
      txbCatNotes.ReadOnly = True
      txbPerAllot.Enabled = False
      cmbPeriodicity.Enabled = False
      chbPreferred.Enabled = False
      cbtCalculator.Enabled = False
      lblLowBalance.Visible = False
      txbLowBalance.Visible = False
    Else
      chbArchived.Enabled = False
    End If
    ' check cycle
    If cmbPeriodicity.SelectedItem = pblPeriods(2) And txbCatType.Text = "Income" Then
      lblCycle.Visible = True  ' show cycle information
      cmbCycle.Visible = True
    Else
      lblCycle.Visible = False
      cmbCycle.Visible = False
    End If
    tips.SetToolTip(cbtCalculator, "Calculator (F8)")
    tips.AutomaticDelay = 400
    Select Case Target
      Case "Name" : txbCatName.Select()
      Case "Note" : txbCatNotes.Select()
      Case "Allotment" : txbPerAllot.Select()
      Case "Period" : cmbPeriodicity.Select()
      Case "Cycle" : cmbCycle.Select()
      Case "LowBal" : txbLowBalance.Select()
    End Select

  End Sub
#End Region

  Private Sub cbtSave_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbtSave.Click
    ' A blank name is refused before any database work is done.
    If txbCatName.Text = "" Then
      MsgBox("You must enter a name", MsgBoxStyle.Critical, "Missing Name")
      txbCatName.Focus()
    Else
      ' ------------Check whether Name has been changed and if it is unique --------------
      If txbCatName.Text <> OrigName Then  'change has been made
        'check if duplicate
        If DuplicateNames("Categories", txbCatName.Text) > 0 Then
          MsgBox("Name already exists.  Please choose a new Name.", MsgBoxStyle.Exclamation, "Invalid name")
          txbCatName.Focus()
          Exit Sub
        End If
      End If
      Dim Type As String = txbCatType.Text
      Dim IsPreferred, LowBalAlert As Boolean
      Dim LowBal As Decimal
      Dim PerStart As Date
      ' Weekday with Monday first returns 1 for Monday through 7 for Sunday. On a Wednesday it
      ' returns 3, so 1-3=-2 gives this Monday and 8-3=5 gives next Monday. Every save resets
      ' Per_Start this way, even when the cycle is hidden.
      If cmbPeriodicity.SelectedItem = pblPeriods(2) And Type = "Income" Then
        If cmbCycle.SelectedItem = "Current week" Then
          PerStart = Date.Today.AddDays(1 - Weekday(Date.Today, FirstDayOfWeek.Monday))  ' calculate monday of the current week
        Else
          PerStart = Date.Today.AddDays(8 - Weekday(Date.Today, FirstDayOfWeek.Monday))  ' calculate monday of next week
        End If
      Else
        PerStart = Date.Today.AddDays(1 - Weekday(Date.Today, FirstDayOfWeek.Monday))    ' calculate start of week
      End If
      If chbPreferred.Checked Then
        If chbArchived.Checked Then
          MsgBox("Archived categories cannot be Preferred", MsgBoxStyle.OkOnly, "Invalid Operation")
          Exit Sub
        Else
          IsPreferred = True
          ' remove any other preferred of the same type 
          Dim UpdateCom As New OleDbCommand("UPDATE Categories SET IsPreferred = False WHERE IsPreferred = True AND Type = @Type", pblConnectionObject)
          UpdateCom.Parameters.AddWithValue("@Type", Type)
          pblConnectionObject.Open()
          Try
            UpdateCom.ExecuteNonQuery()
          Finally
            pblConnectionObject.Close()
          End Try
        End If
      Else
        IsPreferred = False
      End If
      ' A blank box turns the alert off and stores 0. Text that is already currency-formatted by
      ' txbLowBalance_Leave is relied on to pass IsNumeric and the implicit Decimal conversion.
      If txbLowBalance.Text = "" Then
        LowBalAlert = False : LowBal = 0
      ElseIf IsNumeric(txbLowBalance.Text) Then
        LowBalAlert = True : LowBal = txbLowBalance.Text
      Else
        MsgBox("The Low Balance Alert must be a numeric value or blank.", MsgBoxStyle.Exclamation, "Invalid low balance")
        txbLowBalance.Focus()
        Exit Sub
      End If
      ' OLE DB binds parameters by position, so the AddWithValue calls below must stay in the same
      ' order as the placeholders in this statement.
      Dim com As New OleDbCommand("Update Categories SET Name = @Name, Description = @Descr, Notes = @Notes, Per_Allotment = @PerAllot, Periodicity = @Periodicity, Per_Start = @PerStart, IsPreferred = @IsPref, IsArchived = @Archive, Modified = @Modified, LowBal_Alert = @LBAlert, LowBal = @LowBal WHERE CatInc_ID = @CatInc_ID", pblConnectionObject)
      com.Parameters.AddWithValue("@Name", txbCatName.Text)
      com.Parameters.AddWithValue("@Descr", txbCatDesc.Text)
      com.Parameters.AddWithValue("@Notes", txbCatNotes.Text)
      ' CDec relies on the text being numeric, which txbPerAllot_Leave enforces; the text is
      ' usually its currency-formatted output.
      com.Parameters.AddWithValue("@PerAllot", CDec(txbPerAllot.Text)).OleDbType = OleDbType.Currency
      com.Parameters.AddWithValue("@Periodicity", cmbPeriodicity.Text)
      com.Parameters.AddWithValue("@PerStart", PerStart).OleDbType = OleDbType.Date
      com.Parameters.AddWithValue("@IsPref", IsPreferred).OleDbType = OleDbType.Boolean
      com.Parameters.AddWithValue("@Archive", chbArchived.Checked).OleDbType = OleDbType.Boolean
      com.Parameters.AddWithValue("@Modified", Date.Today).OleDbType = OleDbType.Date
      com.Parameters.AddWithValue("@LBAlert", LowBalAlert).OleDbType = OleDbType.Boolean
      com.Parameters.AddWithValue("@LowBal", LowBal).OleDbType = OleDbType.Currency
      com.Parameters.AddWithValue("@CatInc_ID", SelectedCat)
      pblConnectionObject.Open()
      Try
        com.ExecuteNonQuery()
      Finally
        pblConnectionObject.Close()
      End Try
      ' Balances are refreshed before closing so the main screen reflects the new allotment and
      ' flags.
      My.Forms.MainScreen.UpdateBalances()
      ' The caller reads OK to know the row was written; Cancel leaves the database untouched.
      Me.DialogResult = Windows.Forms.DialogResult.OK
      Me.Close()
    End If
  End Sub

  Private Sub cbtCancel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbtCancel.Click
    Me.DialogResult = Windows.Forms.DialogResult.Cancel
    Me.Close()
  End Sub

  Private Sub txbPerAllot_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txbPerAllot.Leave
    ' Blank becomes 0, and a valid number is reformatted as currency in the current culture;
    ' anything else is rejected and focus is sent back.
    If txbPerAllot.Text = "" Or IsNumeric(txbPerAllot.Text) Then
      txbPerAllot.Text = Format(If(txbPerAllot.Text = "", 0D, CDec(txbPerAllot.Text)), "c")
    Else  'text must be numeric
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
  ''' The calculator result replaces the allotment only on OK. The dialog is disposed explicitly
  ''' because a form shown with ShowDialog is not disposed on close.
  ''' </summary>
  Private Sub cbtCalculator_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbtCalculator.Click
    Dim Calc As New Calculator
    Calc.ShowDialog()
    If Calc.DialogResult = System.Windows.Forms.DialogResult.OK Then
      txbPerAllot.Text = Format(Calc.AcceptedVal, "c")
    End If
    Calc.Dispose()
    ' Returning focus to the allotment box means its Leave handler checks the value again later.
    txbPerAllot.Focus()
  End Sub

  ''' <summary>
  ''' F8 is the shortcut advertised in the calculator button's tooltip.
  ''' </summary>
  Private Sub txbPerAllot_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txbPerAllot.KeyDown
    If e.KeyCode = Keys.F8 Then
      cbtCalculator.PerformClick()
    End If
  End Sub

  ''' <summary>
  ''' This also fires during Load when Checked is set from the database. Un-archiving re-enables
  ''' editing but keeps Preferred disabled, and shows the low-balance box only for Expense
  ''' categories.
  ''' </summary>
  Private Sub chbArchived_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chbArchived.CheckedChanged
    If chbArchived.Checked Then
      txbCatName.ReadOnly = True
      txbCatDesc.ReadOnly = True
      txbCatNotes.ReadOnly = True
      txbPerAllot.Enabled = False
      cmbPeriodicity.Enabled = False
      cbtCalculator.Enabled = False
      chbPreferred.Enabled = False
      lblLowBalance.Visible = False
      txbLowBalance.Visible = False
    Else
      txbCatName.ReadOnly = False
      txbCatDesc.ReadOnly = False
      txbCatNotes.ReadOnly = False
      txbPerAllot.Enabled = True
      cmbPeriodicity.Enabled = True
      cbtCalculator.Enabled = True
      chbPreferred.Enabled = False
      lblLowBalance.Visible = (txbCatType.Text = "Expense")
      txbLowBalance.Visible = (txbCatType.Text = "Expense")
    End If
  End Sub

  ''' <summary>
  ''' Keeps the cycle controls' visibility in step with the same rule Load and Save use.
  ''' </summary>
  Private Sub cmbPeriodicity_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbPeriodicity.SelectedIndexChanged
    If cmbPeriodicity.SelectedItem = pblPeriods(2) And txbCatType.Text = "Income" Then
      lblCycle.Visible = True  ' show cycle information
      cmbCycle.Visible = True
    Else
      lblCycle.Visible = False
      cmbCycle.Visible = False
    End If
  End Sub

  Private Sub txbLowBalance_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txbLowBalance.GotFocus
    txbLowBalance.SelectAll()
  End Sub

  ''' <summary>
  ''' Blank is left as is because Save treats it as removing the alert; a numeric entry is shown as
  ''' currency, and any other entry sends focus back.
  ''' </summary>
  Private Sub txbLowBalance_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txbLowBalance.Leave
    If txbLowBalance.Text = "" Then  'nothing has been eneterd - usually to remove alert
      Exit Sub
    ElseIf IsNumeric(txbLowBalance.Text) Then
      txbLowBalance.Text = Format(CDec(txbLowBalance.Text), "c")
    Else  'text must be numeric or blank
      MsgBox("Low Balance must be a numeric value or blank.", MsgBoxStyle.OkOnly, "Invalid entry")
      txbLowBalance.Focus()
      Exit Sub
    End If
  End Sub
End Class
