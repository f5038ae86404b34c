' Prepares the budget manager window when it opens and each time it regains focus. GetInput must
' run before the form loads, because Load reads the start field, warning flag and suggested
' adjustment that GetInput stores. Load uses them to choose which adjustment columns start shown,
' which note panel appears and which entry box gets focus. It also refreshes the budget figures,
' restores the saved window placement and sets tooltips, while Activated raises the negative
' unbudgeted income warning and RemoveDynamicControls empties the generated panels.
Imports System.Threading.Thread
Imports ADODB


Partial Public Class BudgetManager
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Only Load reads these values, so calling this after the form has loaded leaves the layout
    ''' unchanged.
    ''' </summary>
    Friend Sub GetInput(ByVal stField As String, ByVal ShowedWrng As Boolean, ByVal adjustment As Decimal)
        StartField = stField
        AlreadyShowedUnbIncWarning = ShowedWrng
        SuggestedAdj = adjustment
    End Sub

    Private Sub BudgetManager_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim ColorScheme As String()
        Dim BmTop, BmLeft, BmWth, BmHgt As String
        Dim BMState As String

        UpdateBudget()
        MainScreen.UpdateBalances()


        ' Held True across Refresh_BudgetManager and then replaced by the caller's flag, so
        ' Activated acts on the value passed to GetInput.
        ShowedUnbIncWarning = True

        ShiftPad = 1


        ' The column whose Show flag ends False is passed to its shift routine with True. "Exp"
        ' shifts only the allocation column, "ExpBoth" shifts neither column, and "None" or any
        ' unknown value shifts both.
        Select Case StartField
            Case "Exp"
                AllAdjShift(True)
                ShowExpAdj = True
                ShowAllAdj = False

            Case "ExpAll", "IncAll"
                ExpAdjShift(True)
                ShowExpAdj = False
                ShowAllAdj = True

            Case "ExpBoth"
                ShowExpAdj = True
                ShowAllAdj = True

            Case Else
                ExpAdjShift(True)
                AllAdjShift(True)
                ShowExpAdj = False
                ShowAllAdj = False
        End Select

        Refresh_BudgetManager()
        ShowedUnbIncWarning = AlreadyShowedUnbIncWarning




        ' Index 0 holds the window state and indices 1 to 4 hold left, top, width and height, all
        ' as strings. An empty string means nothing was saved.
        ColorScheme = GetWinSettings("BM", pblVersionName)

        BMState = ColorScheme(0)

        BmLeft = ColorScheme(1)
        BmTop = ColorScheme(2)
        BmWth = ColorScheme(3)
        BmHgt = ColorScheme(4)

        ' Placement is restored only when left and top are both set and lie inside the MDI
        ' parent's size. For example, a saved left of 2500 on a 1920-wide parent keeps the default
        ' position and size.
        If BmLeft <> "" And BmTop <> "" Then
            If CInt(BmLeft) < Me.MdiParent.Width And CInt(BmTop) < Me.MdiParent.Height Then
                Me.Location = New System.Drawing.Point(CInt(BmLeft), CInt(BmTop))
                Me.Width = CInt(BmWth)
                Me.Height = CInt(BmHgt)
            End If
        End If

        ' Only "Normal" and "Maximized" are applied, so any other saved value leaves the
        ' designer's window state.
        If BMState <> "" Then
            Select Case BMState
                Case "Normal" : Me.WindowState = FormWindowState.Normal
                Case "Maximized" : Me.WindowState = FormWindowState.Maximized
            End Select
        End If

        tsbPrintCopy.ToolTipText = "Printer friendly version" & Chr(13) & "with option to copy data to your clipboard"

        Tips.SetToolTip(lblExpExpAdj, "Use this field to enter spending adjustments for a category." & Chr(13) & "Adjusts the amount that has been spent.")
        Tips.SetToolTip(lblExpAvlAdj, "Use this field to enter fund allocation adjustments for a category." & Chr(13) & "Adjusts the amount of funds available for spending." & Chr(13) & "Positive values will reduce Unbudgeted Income")
        Tips.SetToolTip(lblExpCurAvl, "Current category balance available for spending")
        Tips.SetToolTip(lblExpPerAlt, "The amount that will be automatically allocated" & Chr(13) & "to this category on the defined periodicity")
        Tips.SetToolTip(lblExpPeriod, "Frequency of automatic allotments")
        Tips.SetToolTip(lblExpWeekly, "The amount that will be automatically allocated" & Chr(13) & "to this category on a weekly basis." & Chr(13) & "Calculated from the Periodical Allotment that you defined.")

        Tips.SetToolTip(lblIncAvlAdj, "Use this field to allocate income for budgeting." & Chr(13) & "Income must be allocated automatically or manually before" & Chr(13) & "it can be distributed to expense categories.")
        Tips.SetToolTip(lblIncPerAlt, "The amount that will be automatically allocated" & Chr(13) & "for this income source on the defined periodicity")
        Tips.SetToolTip(lblIncPeriod, "Frequency of automatic allotments")
        Tips.SetToolTip(lblIncWeekly, "The amount that will be automatically allocated" & Chr(13) & "for this income source on a weekly basis." & Chr(13) & "Calculated from the Periodical Allotment that you defined.")

        Tips.SetToolTip(cbtHideExpAdj, "Hide Expense Adjustment field")
        Tips.SetToolTip(cbtShowExpAdj, "Show Expense Adjustment field")
        Tips.SetToolTip(cbtHideAllAdj, "Hide Allocation Adjustment field")
        Tips.SetToolTip(cbtShowAllAdj, "Show Allocation Adjustment field")
        Tips.SetToolTip(cbtHideIncAll, "Hide Manual Allotment field")
        Tips.SetToolTip(cbtShowIncAll, "Show Manual Allotment field")

        ' Both delays are in milliseconds, so a tip appears after 0.4 s and stays for 10 s.
        Tips.AutomaticDelay = 400
        Tips.AutoPopDelay = 10000

        ' Shows the suggested total in a note and focuses the first generated box of the matching
        ' column. Each branch indexes element 0, so that collection needs at least one row. A zero
        ' SuggestedAdj keeps the adjustment note hidden. Format "n" gives two decimals with
        ' grouping, so 1234.5 becomes 1,234.50 under US settings.
        Select Case StartField

            Case "Exp"
                If SuggestedAdj <> 0 Then
                    lblAdjNote.Text = "Enter adjustments totalling $" & Format(SuggestedAdj, "n")
                    pnlAdjNote.Visible = True
                    Tips.SetToolTip(cbtHideAdjNote, "Hide")
                    pnlAdjNote.BringToFront()
                End If
                dyntxbExpAdj(0).Select()

            Case "ExpAll"
                If SuggestedAdj <> 0 Then
                    lblAdjNote.Text = "Enter adjustments totalling $" & Format(SuggestedAdj, "n")
                    pnlAdjNote.Visible = True
                    Tips.SetToolTip(cbtHideAdjNote, "Hide")
                    pnlAdjNote.BringToFront()
                End If
                dyntxbAvlAdj(0).Select()

            Case "ExpBoth"
                If SuggestedAdj <> 0 Then
                    lblAdjNote.Text = "Enter adjustments totalling $" & Format(SuggestedAdj, "n")
                    pnlAdjNote.Visible = True
                    Tips.SetToolTip(cbtHideAdjNote, "Hide")
                    pnlAdjNote.BringToFront()
                End If

                dyntxbExpAdj(0).Select()

            Case "IncAll"
                tabMain.SelectedTab = tabIncome
                If SuggestedAdj <> 0 Then
                    ' The free asset note grows by 40 pixels in both label and panel to fit the
                    ' two added lines. The panel is shown even when no adjustment is suggested.
                    lblFreeAssetNote.Text = lblFreeAssetNote.Text & vbLf & vbLf & "Enter adjustments totalling $" & Format(SuggestedAdj, "n")
                    lblFreeAssetNote.Height = lblFreeAssetNote.Height + 40
                    pnlFreeAssetNote.Height = pnlFreeAssetNote.Height + 40
                End If
                pnlFreeAssetNote.Visible = True
                Tips.SetToolTip(cbtHideFANote, "Hide")
                pnlFreeAssetNote.BringToFront()
                dyntxbAllAdj(0).Select()

            Case "None"

        End Select

        ' Starts with no note drag in progress.
        DraggingNote = False

    End Sub

    Private Sub BudgetManager_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated

        ' The -0.005 threshold ignores shortfalls that round to zero cents. For example, -0.004
        ' raises no warning while -0.006 does. Setting the flag afterwards stops later activations
        ' from repeating the warning until it is cleared again.
        If UnbudgetedIncome <= -0.005 And Not ShowedUnbIncWarning Then
            NegUnbIncome(Nothing, Nothing)
            ShowedUnbIncWarning = True
            If ShowAllAdj Then dyntxbAvlAdj(0).Select()
        End If


    End Sub
    ''' <summary>
    ''' Passes each of the ten panels that hold expense, income and overall category rows and totals
    ''' to ClearAndDisposeControls.
    ''' </summary>
    Private Sub RemoveDynamicControls()

        With Me
            ClearAndDisposeControls(pnlExpCat)
            ClearAndDisposeControls(pnlExpCatData)
            ClearAndDisposeControls(pnlExpCatTot)
            ClearAndDisposeControls(pnlExpCatTotals)
            ClearAndDisposeControls(pnlIncCat)
            ClearAndDisposeControls(pnlIncCatData)
            ClearAndDisposeControls(pnlIncCatTot)
            ClearAndDisposeControls(pnlIncCatTotals)
            ClearAndDisposeControls(pnlTot)
            ClearAndDisposeControls(pnlTotals)
        End With

    End Sub

End Class
