''' <summary>
''' Help for the Save2Spend main screen (S2S_main), worded with that screen's own labels.
''' </summary>
Public Class S2S_helpMain

    ''' <summary>
    ''' Builds the help text in one assignment on load. A heading is followed by a single vbCrLf, so
    ''' its dash items sit directly below it, while a double vbCrLf leaves a blank line between
    ''' sections.
    ''' </summary>
    Private Sub S2S_helpMain_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Doubled quote marks produce the quotes around captions such as Edit and Modify Budget.
        ' The text states that new actual spending is added to the amount already spent, and that
        ' a withdrawal from accumulated savings must be less than what the item holds. Keep these
        ' sentences in step with the main screen if those rules change.
        TextBox1.Text = "Create and Manage a BUDGET and EXPENSES each month" & vbCrLf & vbCrLf & _
            "Choose the Year: and Month: to work on. The first time a month is opened you are asked for " & _
            "this month's Take-home Income and can then create a BUDGET." & vbCrLf & vbCrLf & _
            "Step 1: Create Monthly Budget" & vbCrLf & _
            "- Income: is this month's take-home income. Click ""Edit"" to change it." & vbCrLf & _
            "- Spending: and Saving: are the totals budgeted for this month." & vbCrLf & _
            "- UnAllocated Amount: is Income less Spending and Saving. Try to get it to 0." & vbCrLf & _
            "- Click ""Modify Budget - Allocate to Spend or Save"" to set the amounts on the budget screen " & _
            "(see Help on Budget Screen)." & vbCrLf & vbCrLf & _
            "Step 2: Enter Actual Spending" & vbCrLf & _
            "- Click a line in the list to add actual spending for that item. The amount you enter is added " & _
            "to the amount already spent." & vbCrLf & _
            "- Each line shows the Budget, Actual, Percent Spent and Available to Spend; the Total line adds them up." & vbCrLf & _
            "- To Edit Budget, use Modify Budget on Step 1." & vbCrLf & vbCrLf & _
            "Accumulated Savings (Incl. this month)" & vbCrLf & _
            "- Shows what each saving item holds over all months, including this month." & vbCrLf & _
            "- Click a line to update spending from accumulated savings: the amount you enter is taken off " & _
            "that item, and must be less than what it holds." & vbCrLf & vbCrLf & _
            "Print Expenses using NotePad makes a printable list of this month's expenses." & vbCrLf & _
            "Close Screen closes Save2Spend."
    End Sub

    ''' <summary>
    ''' Closes only this help form.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Me.Close()
    End Sub
End Class
