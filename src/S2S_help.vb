''' <summary>
''' Help for the budget screen (S2s_allocate), worded with that screen's own labels.
''' </summary>
Public Class S2S_help

    ''' <summary>
    ''' Sets the whole help text in one assignment each time the form loads. Doubled quote marks
    ''' inside the literals become single quote characters, so button captions such as Copy Budget
    ''' appear in quotes.
    ''' </summary>
    Private Sub S2S_help_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Each section ends with two vbCrLf pairs, which leaves a blank line between the numbered
        ' steps. The & _ continuations keep the text as one string expression.
        TextBox1.Text = "Set BUDGET for this Month by getting UnAllocated Amount to ZERO" & vbCrLf & vbCrLf & _
            "Create a BUDGET here (actual expenses will be entered later on the main screen, in Step 2: Enter Actual Spending)." & vbCrLf & vbCrLf & _
            "1. To start from last month's budget, click ""Copy Budget from previous month (if exists)"". " & _
            "Spending items are copied with their amounts; Saving amounts are reset to 0." & vbCrLf & vbCrLf & _
            "2. SPENDING: Click any item below to update Amount (the amount you plan to spend on it this month). " & _
            "Click ""New"" to add an item. To remove one, select it and click ""Delete""." & vbCrLf & vbCrLf & _
            "3. SAVING: Click any item below to update Amount (the amount you will save in it this month). " & _
            "This amount is also added to the item's Accumulated Savings on the main screen. " & _
            "Click ""New"" to add an item. To remove one, first set its amount to 0, then select it and click ""Delete""." & vbCrLf & vbCrLf & _
            "4. UnAllocated Amount: is this month's Income less SPENDING and SAVING. " & _
            "Try to get this to 0 for Balanced Budget." & vbCrLf & vbCrLf & _
            "5. Click ""Print Budget"" for a printable copy, then ""Close this screen and continue"" to go back to the main screen."
    End Sub

    ''' <summary>
    ''' Closes only this help form. Nothing entered here is kept.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Me.Close()
    End Sub
End Class
