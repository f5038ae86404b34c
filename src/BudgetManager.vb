Imports System.Data.OleDb
Imports ADODB
Imports System.Math
Imports System

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class BudgetManager
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents binds Handles clauses to whatever object the field holds; assigning a new control
    ''' moves the handlers to it.
    ''' </summary>
    Friend WithEvents tabMain As System.Windows.Forms.TabControl
    Friend WithEvents tabExpense As System.Windows.Forms.TabPage
    Friend WithEvents tabIncome As System.Windows.Forms.TabPage
    Friend WithEvents tsTopstrip As System.Windows.Forms.ToolStrip
    Friend WithEvents tsbHistory As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbStat As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbRefresh As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbPrintCopy As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbSave As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbCatOptions As System.Windows.Forms.ToolStripDropDownButton
    Friend WithEvents tmuNewCat As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tmuChangeCat As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tmuDeleteCat As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tmuSortCat As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents pnlExpCatMain As System.Windows.Forms.Panel
    Friend WithEvents lblExpCategory As System.Windows.Forms.Label
    Friend WithEvents pnlExpCatTot As System.Windows.Forms.Panel
    Friend WithEvents pnlExpCat As System.Windows.Forms.Panel
    Friend WithEvents pnlExpCatHeader As System.Windows.Forms.Panel
    Friend WithEvents lblExpWeekly As System.Windows.Forms.Label
    Friend WithEvents lblExpNotes As System.Windows.Forms.Label
    Friend WithEvents lblExpPeriod As System.Windows.Forms.Label
    Friend WithEvents lblExpPerAlt As System.Windows.Forms.Label
    Friend WithEvents lblExpCurAvl As System.Windows.Forms.Label
    Friend WithEvents lblExpAvlAdj As System.Windows.Forms.Label
    Friend WithEvents lblExpExpAdj As System.Windows.Forms.Label
    Friend WithEvents pnlExpCatTotals As System.Windows.Forms.Panel
    Friend WithEvents HScrollExp As System.Windows.Forms.HScrollBar
    Friend WithEvents VScrollExp As System.Windows.Forms.VScrollBar
    Friend WithEvents pnlExpCatData As System.Windows.Forms.Panel
    Friend WithEvents pnlIncCatMain As System.Windows.Forms.Panel
    Friend WithEvents lblIncome As System.Windows.Forms.Label
    Friend WithEvents pnlIncCatTot As System.Windows.Forms.Panel
    Friend WithEvents pnlIncCat As System.Windows.Forms.Panel
    Friend WithEvents pnlIncCatHeader As System.Windows.Forms.Panel
    Friend WithEvents lblIncWeekly As System.Windows.Forms.Label
    Friend WithEvents lblIncNotes As System.Windows.Forms.Label
    Friend WithEvents lblIncPeriod As System.Windows.Forms.Label
    Friend WithEvents lblIncPerAlt As System.Windows.Forms.Label
    Friend WithEvents lblIncCurAvl As System.Windows.Forms.Label
    Friend WithEvents lblIncAvlAdj As System.Windows.Forms.Label
    Friend WithEvents lblIncExpAdj As System.Windows.Forms.Label
    Friend WithEvents pnlIncCatTotals As System.Windows.Forms.Panel
    Friend WithEvents VScrollInc As System.Windows.Forms.VScrollBar
    Friend WithEvents pnlIncCatData As System.Windows.Forms.Panel
    Friend WithEvents HScrollInc As System.Windows.Forms.HScrollBar
    Friend WithEvents pnlTotals As System.Windows.Forms.Panel
    Friend WithEvents pnlTot As System.Windows.Forms.Panel
    Friend WithEvents pnlScreen1 As System.Windows.Forms.Panel
    Friend WithEvents pnlScreen2 As System.Windows.Forms.Panel
    Friend WithEvents pnlScreen4 As System.Windows.Forms.Panel
    Friend WithEvents pnlScreen3 As System.Windows.Forms.Panel
    Friend WithEvents pnlScreen6 As System.Windows.Forms.Panel
    Friend WithEvents pnlScreen5 As System.Windows.Forms.Panel
    Friend WithEvents tsbHelp As System.Windows.Forms.ToolStripButton
    Friend WithEvents pnlFreeAssetNote As System.Windows.Forms.Panel
    Friend WithEvents lblFreeAssetNote As System.Windows.Forms.Label
    Friend WithEvents cbtHideFANote As System.Windows.Forms.Button
    Friend WithEvents cbtShowAllAdj As System.Windows.Forms.Button
    Friend WithEvents cbtHideAllAdj As System.Windows.Forms.Button
    Friend WithEvents cbtHideExpAdj As System.Windows.Forms.Button
    Friend WithEvents cbtShowExpAdj As System.Windows.Forms.Button
    Friend WithEvents cbtHideIncAll As System.Windows.Forms.Button
    Friend WithEvents cbtShowIncAll As System.Windows.Forms.Button
    Friend WithEvents lblCurPeriod As System.Windows.Forms.Label
    Friend WithEvents pnlAdjNote As System.Windows.Forms.Panel
    Friend WithEvents cbtHideAdjNote As System.Windows.Forms.Button
    Friend WithEvents lblAdjNote As System.Windows.Forms.Label

    ''' <summary>
    ''' Stays Nothing until a DataSet is assigned to it.
    ''' </summary>
    Private CatDataSet As DataSet

    ''' <summary>
    ''' Declared with an upper bound of 0, so each array starts with one element at index 0; growing
    ''' it later with ReDim needs Preserve to keep controls already created.
    ''' </summary>
    Private dynrbtExCat(0) As RadioButton ' control of expense categories
    ''' <summary>
    ''' Friend, unlike the other dynamic arrays, so the adjustment boxes can be read from elsewhere
    ''' in the assembly.
    ''' </summary>
    Friend dyntxbExpAdj(0) As TextBox ' expense adjustments
    Friend dyntxbAvlAdj(0) As TextBox ' available adjustments
    Private dynlblCurAvl(0) As Label ' to show current available
    Private dynlblExPerAlt(0) As Label ' display of alternate period totals
    Private dynlblExPer(0) As Label  ' display of current period totals
    Private dynlblExWkly(0) As Label ' weekly totals
    Private dynlblExNote(0) As Label 'notes on categories
    ''' <summary>
    ''' Three elements, indexes 0 to 2, in the fixed order period, alternate period, weekly; code
    ''' that fills or reads them must keep that order.
    ''' </summary>
    Private dynlblTotal(2) As Label ' totals - for period/alternat-period/weekly respectively
    Private dynlblTotExpAdj(0) As Label ' total expense adjustments
    ''' <summary>
    ''' Two elements, indexes 0 and 1, one for each column.
    ''' </summary>
    Private dynlblTotAvlAdj(1) As Label ' total available adjustments (two columns)
    Private dynrbtInCat(0) As RadioButton ' income source names
    Friend dyntxbAllAdj(0) As TextBox ' total current adjustemnt
    Private dynlblUnbTot As Label ' total unbudgeted of unbudgeted income 
    Private dynlblInPerAlt(0) As Label ' display of alternate period income
    Private dynlblInPer(0) As Label ' display of current period income
    Private dynlblInWkly(0) As Label ' weekly income
    Private dynlblInNote(0) As Label ' notes about income sources

    Private IsPreferred As Boolean ' to remember which tab is preferred
    ''' <summary>
    ''' Decimal keeps money amounts exact; Double would carry binary rounding error into the totals.
    ''' </summary>
    Private UnbudgetedIncome As Decimal ' to remember how much remains  to be budgeted

    Private SelectedCat As Integer ' used for various global routines to remember which category (primary key) is selected
    Private SelectedCName As String ' category name
    Private SelCatType As String ' "Expense" or "Income"

    Private CancelAction As Boolean ' when a user (or routine) selects an option (save data changes) that is no longer valid, so that the proper action is cancelled and the data can be restored.
    Private StartField As String ' when a category is amended it is uncertain what field will be tabbed into first, so this variable tracks the initial tab stop, so that tabloop resulted from a retabbed first field can start at the proper location.

    ''' <summary>
    ''' Works with the next flag: one stops repeat warnings for the session, the other records a
    ''' warning within the current save.
    ''' </summary>
    Private AlreadyShowedUnbIncWarning As Boolean ' Used to not load the user with repeated warnings (about unbudgeted income remaining) during this session. 
    Private ShowedUnbIncWarning As Boolean ' Used to close the loop on above variable. Used while saving to record that a warning was issued in this data save cycle

    Private SuggestedAdj As Decimal ' used to track whether the adjustments come close enough to the unbudgeted balance remaining (based on a preset bandwidth) before triggering a warning 

    ''' <summary>
    ''' Created as a field initialiser, so it exists before the constructor body runs and lives as
    ''' long as the form.
    ''' </summary>
    Private Tips As New ToolTip ' Instance to show tips on controls


    ' for adj noteds
    Private DraggingNote As Boolean
    Private MouseX As Integer
    Private MouseY As Integer
    Private pnlFAX As Integer
    Private pnlFAY As Integer

    Private pnlAdX As Integer
    Private pnlAdY As Integer

    Friend ShowExpAdj As Boolean
    Friend ShowAllAdj As Boolean

    Private ShiftPad As Integer ' value to add submit within dynamic arrays so that control displays right

    ''' <summary>
    ''' Every WithEvents control field stays Nothing until InitializeComponent assigns it, so no
    ''' control may be touched before this call.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Finally makes the base form release its own resources even when disposing the component
        ' list throws.
        Try
            ' The component list is Nothing when the form holds no designer components, and
            ' nothing is freed when the call comes from the finaliser.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
