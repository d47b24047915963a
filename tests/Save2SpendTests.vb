''' <summary>Save2Spend (jobs S1-S9), opened from the launcher's Button44 after a first start.</summary>
Public Class Save2SpendTests

    ''' <summary>Opens Save2Spend on a first start: the new month asks for income 3000, then the budget screen runs inBudget and the main screen inMain.</summary>
    Private Shared Function Open(ByVal d As Dialogs, ByVal inMain As Action(Of S2S_main), Optional ByVal inBudget As Action(Of S2s_allocate) = Nothing) As Applist
        Dim app = FirstStart(d, "abc12")
        d.Answer("maxlimit")
        ' The income of 3000 is registered before the click that opens the new-month dialog.
        d.Answer("new_month1", Sub(f) NewMonth(f, "3000"))
        ' inMain is registered only inside the budget handler, so the screens open in order: new
        ' month, then budget, then main.
        OnBudget(d, Sub(b)
                        If inBudget IsNot Nothing Then inBudget(b)
                        d.Answer("S2S_main", Sub(f)
                                                 inMain(CType(f, S2S_main))
                                                 f.Close()
                                             End Sub)
                    End Sub)
        ' Button44 opens Save2Spend once every answer is in place.
        Ui.Click(app.Button44)
        Return app
    End Function

    Private Shared Sub NewMonth(ByVal f As Form, ByVal income As String)
        ' TextBox3 takes the income and Button1 confirms it.
        CType(f, S2S_new_month1).TextBox3.Text = income
        CType(f, S2S_new_month1).Button1.PerformClick()
    End Sub

    ''' <summary>The next budget screen runs act (if any), then is closed.</summary>
    Private Shared Sub OnBudget(ByVal d As Dialogs, ByVal act As Action(Of S2s_allocate))
        d.Answer("S2s_allocate", Sub(f)
                                     ' The screen is closed even when act is Nothing.
                                     If act IsNot Nothing Then act(CType(f, S2s_allocate))
                                     f.Close()
                                 End Sub)
    End Sub

    ''' <summary>Switches the main screen to month/year (a year other than this one). A month first seen on the way is
    ''' closed unset; the target month asks for income and its budget screen runs inBudget.</summary>
    Private Shared Sub Switch(ByVal d As Dialogs, ByVal m As S2S_main, ByVal month As String, ByVal year As String, ByVal income As String, Optional ByVal inBudget As Action(Of S2s_allocate) = Nothing)
        ' The month changes while the old year still applies, before any answer is registered. A
        ' new month reached there, such as January 2030 on the way from 12/2030 to 1/2031, finds
        ' no answer of its own. The answers below serve the target month opened by the year
        ' change.
        m.ComboBox1.SelectedItem = month
        d.Answer("new_month1", Sub(f) NewMonth(f, income))
        OnBudget(d, inBudget)
        m.ComboBox2.SelectedItem = year
    End Sub

    ''' <summary>Clicks the row (or the link when row is Nothing), types text into the InputBox it opens, then closes the dialogs of kinds after.</summary>
    Private Shared Sub Enter(ByVal d As Dialogs, ByVal c As Control, ByVal row As String, ByVal text As String, ByVal ParamArray after As String())
        ' Every answer is registered before the click: the InputBox text first, then a default
        ' answer for each kind in after.
        d.Answer("InputBox", Sub(f) Dialogs.Type(f, text))
        For Each kind In after
            d.Answer(kind)
        Next
        ' Setting FocusedItem makes the click act on that row.
        If row IsNot Nothing Then Focus(CType(c, ListView), row)
        Ui.Click(c)
    End Sub

    Private Shared Sub Focus(ByVal lv As ListView, ByVal row As String)
        ' Throws if no row has exactly that text.
        lv.FocusedItem = lv.Items.Cast(Of ListViewItem)().First(Function(i) i.Text = row)
    End Sub

    ''' <summary>Selects the budget screen's spending row and deletes it (Yes to the question).</summary>
    Private Shared Sub Delete(ByVal d As Dialogs, ByVal b As S2s_allocate, ByVal row As String)
        Focus(b.ListView1, row)
        ' Yes answers the delete question.
        d.Answer("MsgBox", Sub(f) Dialogs.Press(f, "Yes"))
        Ui.Click(b.LinkLabel3)
    End Sub

    Private Shared Function Row(ByVal lv As ListView, ByVal name As String) As String()
        ' Skip(1) drops the row's name column. The Groceries row of a new month gives {"0", "0",
        ' "N/A", "0"}.
        Return lv.Items.Cast(Of ListViewItem)().First(Function(i) i.Text = name).SubItems.Cast(Of ListViewItem.ListViewSubItem)().Select(Function(s) s.Text).Skip(1).ToArray()
    End Function

    Private Shared Function Names(ByVal folder As String, ByVal pattern As String) As String()
        ' Sorted so array asserts don't depend on disk order. Names hold name___amount, so
        ' "*___0.xml" matches every category at 0.
        Return New DirectoryInfo(folder).GetFiles(pattern).Select(Function(f) f.Name).OrderBy(Function(n) n).ToArray()
    End Function

    ''' <summary>A print writes its page, then hands it to Process.Start, which fails under Mono.</summary>
    Private Shared Function Print(ByVal link As LinkLabel, ByVal page As String) As String
        ' The page is read from disk after the click, so the check doesn't need a browser.
        Ui.Desktop(Sub() Ui.Click(link))
        Return File.ReadAllText(page)
    End Function

    <Fact>
    Public Sub S1_a_new_month_asks_the_income_and_sets_the_default_categories()
        Ui.Run(Sub()
                   Using d As New Dialogs
                       Dim m As S2S_main = Nothing
                       Open(d, Sub(x) m = x)
                       ' The income amount is stored in the file name, and there is a single
                       ' income file.
                       Assert.Equal({"Income___3000.xml"}, Names(m.data1_dir_income, "*"))
                       ' A new month starts with 15 spending and 9 saving categories, all at 0.
                       Assert.Equal(15, Names(m.data1_dir_spending, "*___0.xml").Length)
                       Assert.Equal(9, Names(m.data1_dir_saving, "*___0.xml").Length)
                       ' With nothing allocated, the unallocated amount equals the income, shown
                       ' with a thousands separator.
                       Assert.Equal({"3,000", "3,000"}, {m.Labeli.Text, m.Labelun.Text})
                       ' 16 rows: the 15 spending categories plus the Total row.
                       Assert.Equal(16, m.ListView1.Items.Count)
                       ' With a budget of 0, the percent column shows N/A.
                       Assert.Equal({"0", "0", "N/A", "0"}, Row(m.ListView1, "Groceries"))
                       ' The month is set up: a second open goes straight to the main screen.
                       d.Answer("maxlimit")
                       d.Answer("S2S_main")
                       Ui.Click(Forms.Applist.Button44)
                       ' The second open goes straight to the main screen, so the new-month dialog
                       ' came only once.
                       Assert.Equal(1, d.Seen.Where(Function(s) s.StartsWith("new_month1")).Count())
                       Assert.Empty(d.Failures)
                   End Using
               End Sub)
    End Sub

    <Fact>
    Public Sub S2_edit_income_replaces_the_income()
        Ui.Run(Sub()
                   Using d As New Dialogs
                       Open(d, Sub(m)
                                   Enter(d, m.LinkLabel5, Nothing, "4000")
                                   Assert.Equal({"4,000", "4,000"}, {m.Labeli.Text, m.Labelun.Text})
                                   Assert.Equal({"Income___4000.xml"}, Names(m.data1_dir_income, "*"))
                                   ' A non-numeric income brings a MsgBox, and the shown income
                                   ' stays 4,000.
                                   Enter(d, m.LinkLabel5, Nothing, "lots", "MsgBox")
                                   Assert.Equal("4,000", m.Labeli.Text)
                               End Sub)
                       Assert.Contains("Income dollar amount should be numeric with no decimals", d.Seen)
                       Assert.Empty(d.Failures)
                   End Using
               End Sub)
    End Sub

    <Fact>
    Public Sub S3_budget_screen_sets_adds_and_deletes_categories_and_shows_the_unallocated_amount()
        Ui.Run(Sub()
                   Using d As New Dialogs
                       Open(d, Sub(m)
                                   ' Spends 50 on Other from the main screen; this spending must
                                   ' be gone once Other is deleted and added again.
                                   Enter(d, m.ListView1, "Other", "50")
                                   OnBudget(d, Sub(b)
                                                   Enter(d, b.LinkLabel1, Nothing, "Car")
                                                   Enter(d, b.ListView1, "Car", "300")
                                                   Enter(d, b.ListView1, "Groceries", "400")
                                                   Enter(d, b.LinkLabel2, Nothing, "Boat")
                                                   Enter(d, b.ListView2, "Boat", "200")
                                                   Assert.Equal({"300"}, Row(b.ListView1, "Car"))
                                                   ' Spending is 300 + 400 = 700, and 700/3000 is 23.3,
                                                   ' shown as 23 %. Saving is 200, and 200/3000 is 6.7,
                                                   ' shown as 7 %. Unallocated is 3000 - 700 - 200 =
                                                   ' 2,100.
                                                   Assert.Equal({"700 (23 % of Income)", "200 (7 % of Income)", "2,100"}, {b.Labelsp.Text, b.Labelsa.Text, b.Labelun.Text})
                                                   ' A deleted category takes its spending with it, so a new one of that name starts at 0.
                                                   Delete(d, b, "Other")
                                                   Assert.DoesNotContain("Other", b.ListView1.Items.Cast(Of ListViewItem)().Select(Function(i) i.Text))
                                                   Enter(d, b.LinkLabel1, Nothing, "Other")
                                               End Sub)
                                   ' Button2 opens the budget screen answered by the OnBudget
                                   ' above.
                                   m.Button2.PerformClick()
                                   Assert.Equal({"Car___300.xml"}, Names(m.data1_dir_spending, "Car___*"))
                                   ' No spending .txt is left, so the 50 entered on Other went
                                   ' with its deletion.
                                   Assert.Empty(Names(m.data1_dir_spending, "*.txt"))
                                   Assert.Equal({"0", "0", "N/A", "0"}, Row(m.ListView1, "Other"))
                                   ' The new saving category also starts an accumulated-saving
                                   ' file at its month amount.
                                   Assert.Equal({"Boat___200.xml"}, Names(m.data1_dir_saving_acc, "*"))
                                   Assert.Equal({"700", "200", "2,100"}, {m.Labelsp.Text, m.Labelsa.Text, m.Labelun.Text})
                               End Sub)
                       Assert.Empty(d.Failures)
                   End Using
               End Sub)
    End Sub

    <Fact>
    Public Sub S4_copy_budget_in_January_takes_December_of_the_year_before()
        Ui.Run(Sub()
                   Using d As New Dialogs
                       Open(d, Sub(m)
                                   ' December 2030 gets an income of 3000, a Groceries budget of
                                   ' 400 and a saving of 100.
                                   Switch(d, m, "12", "2030", "3000", Sub(b)
                                                                          Enter(d, b.ListView1, "Groceries", "400")
                                                                          Enter(d, b.ListView2, "Travel Savings", "100")
                                                                      End Sub)
                                   ' January 2030 is passed on the way, left without categories.
                                   Switch(d, m, "1", "2031", "2000", Sub(b)
                                                                         ' This month's 50, reset by the copy, leaves the accumulated saving too.
                                                                         Enter(d, b.ListView2, "Travel Savings", "50")
                                                                         d.Answer("MsgBox", Sub(x) Dialogs.Press(x, "Yes"))
                                                                         d.Answer("MsgBox")
                                                                         ' LinkLabel7 copies the previous month; Yes
                                                                         ' confirms, then a MsgBox reports the copy with the
                                                                         ' text checked at the end.
                                                                         Ui.Click(b.LinkLabel7)
                                                                         Assert.Equal({"400"}, Row(b.ListView1, "Groceries"))
                                                                         Assert.Equal({"0"}, Row(b.ListView2, "Travel Savings"))
                                                                         ' Groceries 400 is copied, the saving is reset to 0,
                                                                         ' and unallocated is 2000 - 400 = 1,600.
                                                                         Assert.Equal("1,600", b.Labelun.Text)
                                                                     End Sub)
                                   ' this_month is the year followed by the unpadded month: 2031
                                   ' and 1 give "20311".
                                   Assert.Equal("20311", m.this_month)
                                   Assert.Equal({"400", "0", "0", "400"}, Row(m.ListView1, "Groceries"))
                                   Assert.Equal({"Travel Savings___100.xml"}, Names(m.data1_dir_saving_acc, "*"))
                               End Sub)
                       Assert.Contains("All budget data from previous month has been copied. Savings amounts have been reset to 0", d.Seen)
                       Assert.Empty(d.Failures)
                   End Using
               End Sub)
    End Sub

    <Fact>
    Public Sub S5_actual_spending_is_added_to_the_amount_already_spent()
        Ui.Run(Sub()
                   Using d As New Dialogs
                       Open(d, Sub(m)
                                   ' Two entries add up: 120 + 30 = 150 spent. With a budget of 0,
                                   ' the percent is N/A and available is 0 - 150 = -150.
                                   Enter(d, m.ListView1, "Groceries", "120")
                                   Enter(d, m.ListView1, "Groceries", "30")
                                   Assert.Equal({"0", "150", "N/A", "-150"}, Row(m.ListView1, "Groceries"))
                                   ' The spent amount is kept in the name of a .txt file.
                                   Assert.Equal({"Groceries___150.txt"}, Names(m.data1_dir_spending, "*.txt"))
                               End Sub)
                       Assert.Empty(d.Failures)
                   End Using
               End Sub)
    End Sub

    <Fact>
    Public Sub S5_each_row_and_the_Total_show_percent_spent_and_available_of_their_own_category()
        Ui.Run(Sub()
                   Using d As New Dialogs
                       Open(d, Sub(m)
                                   Enter(d, m.ListView1, "Groceries", "100")
                                   Enter(d, m.ListView1, "Car Payments", "200")
                                   ' Percents use the row's own budget: 100/400 is 25 and 200/500
                                   ' is 40. Total is 1200 budgeted, 300 spent, 300/1200 = 25,
                                   ' available 900. Row matches the exact text, so "Car" is not
                                   ' confused with "Car Payments".
                                   Assert.Equal({"400", "100", "25", "300"}, Row(m.ListView1, "Groceries"))
                                   Assert.Equal({"300", "0", "0", "300"}, Row(m.ListView1, "Car"))
                                   Assert.Equal({"500", "200", "40", "300"}, Row(m.ListView1, "Car Payments"))
                                   Assert.Equal({"1200", "300", "25", "900"}, Row(m.ListView1, "Total"))
                               End Sub,
                            Sub(b)
                                Enter(d, b.LinkLabel1, Nothing, "Car")
                                Enter(d, b.ListView1, "Car", "300")
                                Enter(d, b.ListView1, "Car Payments", "500")
                                Enter(d, b.ListView1, "Groceries", "400")
                            End Sub)
                       Assert.Empty(d.Failures)
                   End Using
               End Sub)
    End Sub

    <Fact>
    Public Sub S6_spending_from_savings_lowers_the_accumulated_saving_which_follows_the_month_amount()
        Ui.Run(Sub()
                   Using d As New Dialogs
                       Open(d, Sub(m)
                                   ' The budget screen set 500 this month, and the accumulated
                                   ' saving starts at that amount.
                                   Assert.Equal({"500"}, Row(m.ListView2, "Travel Savings"))
                                   Enter(d, m.ListView2, "Travel Savings", "200")
                                   Assert.Equal({"300"}, Row(m.ListView2, "Travel Savings"))
                                   ' 400 is more than the 300 left, so a MsgBox cancels the action
                                   ' and the file still holds 300.
                                   Enter(d, m.ListView2, "Travel Savings", "400", "MsgBox")
                                   Assert.Equal({"Travel Savings___300.xml"}, Names(m.data1_dir_saving_acc, "*"))
                                   ' This month's 500 changed to 600: the accumulated saving follows, 300 + 600 - 500.
                                   OnBudget(d, Sub(b) Enter(d, b.ListView2, "Travel Savings", "600"))
                                   m.Button2.PerformClick()
                                   Assert.Equal({"400"}, Row(m.ListView2, "Travel Savings"))
                               End Sub,
                            Sub(b) Enter(d, b.ListView2, "Travel Savings", "500"))
                       Assert.Contains("Amount is greater than savings in this account, action cancelled", d.Seen)
                       Assert.Empty(d.Failures)
                   End Using
               End Sub)
    End Sub

    <Fact>
    Public Sub S7_switching_month_opens_that_month_and_asks_once_for_a_new_one()
        Ui.Run(Sub()
                   Using d As New Dialogs
                       Dim app = Open(d, Sub(m)
                                   ' Moves to 11/2030 with an income of 1000.
                                   Switch(d, m, "11", "2030", "1000")
                                   Assert.Equal({"203011", "1,000"}, {m.this_month, m.Labeli.Text})
                                   ' The year goes back first, then the month, so the way back
                                   ' passes no new month.
                                   m.ComboBox2.SelectedItem = Now.Year.ToString
                                   m.ComboBox1.SelectedItem = Now.Month.ToString
                                   Assert.Equal({Now.Year & Now.Month, "3,000"}, {m.this_month, m.Labeli.Text})
                                   m.ComboBox1.SelectedItem = "11"
                                   m.ComboBox2.SelectedItem = "2030"
                               End Sub)
                       ' Reopened after leaving on 11/2030, it opens on this month without asking.
                       d.Answer("maxlimit")
                       d.Answer("S2S_main")
                       Ui.Click(app.Button44)
                       ' A reopen starts on the current month, not on 11/2030 where the screen was
                       ' left.
                       Assert.Equal(Now.Year & Now.Month, Forms.S2S_main.this_month)
                       Assert.Contains("new_month1: Start creating a BUDGET for this month | Note:- Please enter approximate numbers above, you can update them later. | Take-home Income this month: | Budget for month: 11/2030", d.Seen)
                       Assert.Empty(d.Failures)
                   End Using
               End Sub)
    End Sub

    <Fact>
    Public Sub S8_print_expenses_and_print_budget_write_their_pages()
        Ui.Run(Sub()
                   Using d As New Dialogs
                       Open(d, Sub(m)
                                   Enter(d, m.ListView1, "Groceries", "120")
                                   Dim page = Print(m.LinkLabel6, m.data1_dir_base & "print_expenses.html")
                                   Assert.Contains("Expenses for " & m.sel_month & "/" & m.sel_year, page)
                                   ' Groceries budget 400, spent 120, 30 percent, 280 available.
                                   ' Total is the same, since the other categories stay at 0.
                                   Assert.Contains("<tr><td>Groceries</td><td>400</td><td>120</td><td>30</td><td>280</td></tr>", page)
                                   Assert.Contains("<tr><td>Total</td><td>400</td><td>120</td><td>30</td><td>280</td></tr>", page)
                               End Sub,
                            Sub(b)
                                ' Opened from the new-month dialog: the page still shows the income just entered.
                                Enter(d, b.ListView1, "Groceries", "400")
                                Dim page = Print(b.LinkLabel6, Forms.S2S_main.data1_dir_base & "print_budget.html")
                                ' The income on the budget page is formatted with a thousands
                                ' separator.
                                Assert.Contains("Income: 3,000", page)
                                Assert.Contains("<tr><td>Groceries</td><td>400</td></tr>", page)
                            End Sub)
                       Assert.Empty(d.Failures)
                   End Using
               End Sub)
    End Sub

    <Fact>
    Public Sub S9_help_on_the_main_and_the_budget_screen()
        Ui.Run(Sub()
                   Using d As New Dialogs
                       Dim texts As New List(Of String)
                       Dim help As Action(Of Form) = Sub(f)
                                                         ' Records the text of the help form's first TextBox,
                                                         ' then closes the form.
                                                         texts.Add(Dialogs.All(Of TextBox)(f).First().Text)
                                                         Dialogs.Press(f, "Close")
                                                     End Sub
                       Open(d, Sub(m)
                                   d.Answer("S2S_helpMain", help)
                                   Ui.Click(m.LinkLabel8)
                                   d.Answer("S2S_help", help)
                                   m.OnlineHelpToolStripMenuItem.PerformClick()
                               End Sub,
                            Sub(b)
                                d.Answer("S2S_help", help)
                                Ui.Click(b.LinkLabel8)
                            End Sub)
                       ' The budget screen opens before the main screen, so texts(0) is its help.
                       ' Next come the main screen's link (texts(1)) and its menu item (texts(2));
                       ' the menu item's help matches the budget screen's.
                       Assert.Equal(3, texts.Count)
                       Assert.StartsWith("Set BUDGET for this Month", texts(0))
                       Assert.StartsWith("Create and Manage a BUDGET and EXPENSES", texts(1))
                       Assert.Equal(texts(0), texts(2))
                       Assert.Empty(d.Failures)
                   End Using
               End Sub)
    End Sub
End Class
