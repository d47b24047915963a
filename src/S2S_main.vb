Imports System.IO
Imports System.Xml
Imports System.Text.RegularExpressions
Imports System.Security.Cryptography

Public Class S2S_main
    Public data1_dir_base As String = Applist.dir & "Save2Spend by EvraNo LLC\"
    Public data1_dir_income As String
    Public data1_dir_spending As String
    Public data1_dir_saving As String
    Public data1_dir_saving_acc As String

    Public dir_current As String
    Public dir_current_short As String
    Public data1_dir As String
    Public surplus As Integer = 0     'monthly surplus amount

    Private box_width As Integer
    Private box_height As Integer
    Private row1_x As Integer
    Private row1_y As Integer
    Private spend_x As Integer
    Private spend_y As Integer
    Private save_x As Integer
    Private save_y As Integer
    Private gap_x As Integer
    Private gap_y As Integer
    Public total As Double
    Public total_income As Double
    Public total_spending As Double
    Public total_saving As Double

    Public this_month As String
    Public sel_year As String
    Public sel_month As String

    Public continue_status As Boolean
    Public dir As String = "C:\"
    Public subdir As String
    Public subdirkey As String
    Public max_allowed As Integer
    Public valid_key As Boolean
    Public first_time_install As Boolean
    Public continue_wizard As Boolean
    Public new_month As Boolean

    Private directories1() As DirectoryInfo
    Private directory1 As DirectoryInfo
    Private directories2() As DirectoryInfo
    Private directory2 As DirectoryInfo

    Public trial_days As Integer = 30
    Public password As String
    Public Key(7) As Byte
    Public iv() As Byte = {&H46, &H67, &H40, &HBA, &H47, &H27, &H32, &HAC}

    Public Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        'dir files located base folder
        subdir = data1_dir_base
        ' Month key is year then month with no zero padding, so January 2011 gives "20111" and
        ' November gives "201111". ComboBox1 holds "1" to "12" unpadded, so both code paths name
        ' the same folder.
        this_month = Today.Date.Year & Today.Date.Month
        sel_year = Today.Date.Year ' for example 2011
        sel_month = Today.Date.Month ' for example 1
        total_income = 0
        total_saving = 0
        total_spending = 0

        ' Folders must exist before load_top_bar and load_list_exp run, since GetFiles on a
        ' missing folder throws DirectoryNotFoundException.
        create_directories()

        ' Setting each SelectedItem raises SelectedIndexChanged. The handlers reload only once
        ' both boxes hold a value, so the second assignment triggers a full reload.
        ComboBox2.SelectedIndex = -1
        ComboBox1.SelectedItem = (Now.Month.ToString)
        ComboBox2.SelectedItem = (Now.Year.ToString)
        Call load_top_bar()
        Call load_list_exp()
    End Sub
    ''' <summary>
    ''' Recomputes the top totals from file names in this month's income, spending and saving
    ''' folders; an empty folder gives 0.
    ''' </summary>
    Public Sub load_top_bar()

        'First, add all the income amounts
        Dim di_I As New IO.DirectoryInfo(data1_dir_income)
        Dim diar1 As IO.FileInfo() = di_I.GetFiles("*.xml")
        Dim dra As IO.FileInfo
        total_income = 0
        For Each dra In diar1
            ' Amounts live only in file names, as "<description>___<amount>.xml". The text between
            ' "___" and ".xml" is summed, so "Salary___2500.xml" adds 2500. CDbl throws on a file
            ' whose middle part is not numeric.
            total_income = total_income + CDbl((dra.Name.Substring(dra.Name.IndexOf("___") + 3)).Substring(0, (dra.Name.Substring(dra.Name.IndexOf("___") + 3)).IndexOf(".xml")))
        Next
        Me.Labeli.Text = Format(total_income, "###,##0")

        'Then, add all the spending amounts
        Dim di_s As New IO.DirectoryInfo(data1_dir_spending)
        Dim diar_s As IO.FileInfo() = di_s.GetFiles("*.xml")
        Dim di_s1 As IO.FileInfo
        total_spending = 0
        For Each di_s1 In diar_s
            total_spending = total_spending + CDbl((di_s1.Name.Substring(di_s1.Name.IndexOf("___") + 3)).Substring(0, (di_s1.Name.Substring(di_s1.Name.IndexOf("___") + 3)).IndexOf(".xml")))
        Next
        Me.Labelsp.Text = Format(total_spending, "###,##0")

        'Then, add all the savings amounts
        Dim di_sv As New IO.DirectoryInfo(data1_dir_saving)
        Dim diar_sv As IO.FileInfo() = di_sv.GetFiles("*.xml")
        Dim di_sv1 As IO.FileInfo
        total_saving = 0
        For Each di_sv1 In diar_sv
            total_saving = total_saving + CDbl((di_sv1.Name.Substring(di_sv1.Name.IndexOf("___") + 3)).Substring(0, (di_sv1.Name.Substring(di_sv1.Name.IndexOf("___") + 3)).IndexOf(".xml")))
        Next
        Me.Labelsa.Text = Format(total_saving, "#,###,##0")

        'Add unallocated to form
        Me.Labelun.Text = Format((total_income - total_spending - total_saving), "#,###,##0")
    End Sub
    ''' <summary>
    ''' Rebuilds both lists from the files on each call. Columns and rows are cleared first so
    ''' repeated calls do not duplicate them.
    ''' </summary>
    Private Sub load_list_exp()
        'ListView1 based on total budget of spending and total actual spent
        'Clear the existing Items and Columns
        Me.ListView1.Columns.Clear()
        Me.ListView1.Items.Clear()
        'Set the view to show details.
        Me.ListView1.View = View.Details
        'When the user changes a column header, the 
        'ListView control automatically repositions the 
        'item subitems to match.
        Me.ListView1.AllowColumnReorder = True
        'Set the column headers.
        Me.ListView1.Columns.Add("Description", 250, HorizontalAlignment.Left)
        ' Columns are addressed by SubItems index elsewhere: 2 is Actual in ListView1_Click, and 1
        ' to 4 in the printout. Reordering by the user changes display order only, not these
        ' indexes.
        Me.ListView1.Columns.Add("Budget", 150, HorizontalAlignment.Left)
        Me.ListView1.Columns.Add("Actual", 150, HorizontalAlignment.Left)
        Me.ListView1.Columns.Add("Percent Spent", 150, HorizontalAlignment.Left)
        Me.ListView1.Columns.Add("Available to Spend", 150, HorizontalAlignment.Left)

        Dim amount_spend_che As Integer
        Dim amount_spend_avail As Integer = 0
        Dim amount_spend_spent As Integer = 0
        amount_spend_che = 0
        Dim di_spending_che As New IO.DirectoryInfo(data1_dir_spending)
        Dim diar_spending_che As IO.FileInfo() = di_spending_che.GetFiles("*.xml")
        For Each di_spending_che1 As IO.FileInfo In diar_spending_che
            ' Budget comes from the .xml file name in the spending folder. Actual spent comes from
            ' the .txt file in the same folder named "<description>___<spent>.txt".
            Dim li_spend_che As ListViewItem = ListView1.Items.Add((di_spending_che1.Name.Substring(0, di_spending_che1.Name.IndexOf("___"))))
            li_spend_che.BackColor = Color.LightCyan
            'adds the budget amount to the listview file from the file name on the right of "___"
            li_spend_che.SubItems.Add((di_spending_che1.Name.Substring(di_spending_che1.Name.IndexOf("___") + 3)).Substring(0, (di_spending_che1.Name.Substring(di_spending_che1.Name.IndexOf("___") + 3)).IndexOf(".xml")))
            'convert the budget file name to an amount to be used for addition from the file name on the right of "___"
            Dim amount_spend_bud As Integer = (di_spending_che1.Name.Substring(di_spending_che1.Name.IndexOf("___") + 3)).Substring(0, (di_spending_che1.Name.Substring(di_spending_che1.Name.IndexOf("___") + 3)).IndexOf(".xml"))
            amount_spend_avail = amount_spend_avail + amount_spend_bud
            'add the spent value to the list box
            Dim diar_spending_amount_che As IO.FileInfo() = di_spending_che.GetFiles((di_spending_che1.Name.Substring(0, di_spending_che1.Name.IndexOf("___")) & "___*.txt"))
            If diar_spending_amount_che.Count > 0 Then
                Dim di_spending_che2 As IO.FileInfo = diar_spending_amount_che(0)
                'add the spend file amount to the listview file from the .txt file with the matching first part of the string
                li_spend_che.SubItems.Add((di_spending_che2.Name.Substring(di_spending_che2.Name.IndexOf("___") + 3)).Substring(0, (di_spending_che2.Name.Substring(di_spending_che2.Name.IndexOf("___") + 3)).IndexOf(".txt"))) ' add the spent amount to the listbox
                'convert the spend file name to an amount to be used for addition from the file name on the right of "___"
                amount_spend_che = (di_spending_che2.Name.Substring(di_spending_che2.Name.IndexOf("___") + 3)).Substring(0, (di_spending_che2.Name.Substring(di_spending_che2.Name.IndexOf("___") + 3)).IndexOf(".txt"))
                amount_spend_spent = amount_spend_spent + amount_spend_che
            Else
                'if no file found, then add a spend amount of zero
                li_spend_che.SubItems.Add("0")
                amount_spend_che = 0
            End If
            ' A zero budget shows "N/A" instead of dividing by zero; otherwise 120 spent of a 400
            ' budget shows 30.
            If amount_spend_bud > 0 Then
                li_spend_che.SubItems.Add(Math.Round(100 * (amount_spend_che / amount_spend_bud), 2)) 'percent spent
            Else
                li_spend_che.SubItems.Add("N/A")     'zero budget
            End If
            ' Available can go negative when spending exceeds budget; for example 400 - 450 gives
            ' -50.
            li_spend_che.SubItems.Add(amount_spend_bud - amount_spend_che) ' available to spend = budget minus spent
        Next
        'add a blank area with total sums for spending
        Dim li_spend_tot As ListViewItem = ListView1.Items.Add("Total")
        li_spend_tot.BackColor = Color.Aqua
        'add the budget total

        li_spend_tot.SubItems.Add(amount_spend_avail)
        li_spend_tot.SubItems.Add(amount_spend_spent) 'add the spent total

        If amount_spend_avail > 0 Then
            li_spend_tot.SubItems.Add(Math.Round(100 * (amount_spend_spent / amount_spend_avail), 2)) 'percent
        Else
            li_spend_tot.SubItems.Add("N/A")  'zero budget
        End If
        li_spend_tot.SubItems.Add(amount_spend_avail - amount_spend_spent)   ' available to spend = spending budget minus spent
        'ListView2 based on total accumulated savings less savings spend
        'Clear the existing Items and Columns
        Me.ListView2.Columns.Clear()
        Me.ListView2.Items.Clear()
        'Set the view to show details.
        Me.ListView2.View = View.Details
        'When the user changes a column header, the 
        'ListView control automatically repositions the 
        'item subitems to match.
        Me.ListView2.AllowColumnReorder = True
        'Set the column headers.
        Me.ListView2.Columns.Add("Description", 250, HorizontalAlignment.Left)
        Me.ListView2.Columns.Add("Accumulated Savings", 150, HorizontalAlignment.Left)
        Dim di_sav_acc As New IO.DirectoryInfo(data1_dir_saving_acc)
        Dim diar1a_acc As IO.FileInfo() = di_sav_acc.GetFiles("*.xml")
        For Each sav_acc As IO.FileInfo In diar1a_acc
            Dim li As ListViewItem = ListView2.Items.Add(desc(sav_acc.Name))
            li.BackColor = Color.LightGreen
            li.SubItems.Add((amt(sav_acc.Name)))
        Next
    End Sub


    Private Sub create_directories()

        If Not Directory.Exists(data1_dir_base) Then
            Directory.CreateDirectory(data1_dir_base)
        End If

        ' Per-month folders sit under the month key, while saving_acc and key are shared across
        ' all months. Windows accepts the mixed "\" and "/" separators.
        data1_dir_income = data1_dir_base & this_month & "/income/"
        data1_dir_spending = data1_dir_base & this_month & "/spending/"
        data1_dir_saving = data1_dir_base & this_month & "/saving/"
        data1_dir_saving_acc = data1_dir_base & "saving_acc/"

        subdirkey = data1_dir_base & "key/"

        'Create Monthly Directory for this month
        If Not Directory.Exists(data1_dir_spending) Then
            Directory.CreateDirectory(data1_dir_spending)
        End If
        If Not Directory.Exists(data1_dir_saving) Then
            Directory.CreateDirectory(data1_dir_saving)
        End If
        If Not Directory.Exists(data1_dir_saving_acc) Then
            Directory.CreateDirectory(data1_dir_saving_acc)
        End If
        If Not Directory.Exists(subdirkey) Then
            Directory.CreateDirectory(subdirkey)
        End If

        ' The income folder is created last, and its absence marks a month not yet set up. The
        ' new-month dialog therefore opens once per month folder, after the other folders already
        ' exist.
        If Not Directory.Exists(data1_dir_income) Then
            Directory.CreateDirectory(data1_dir_income)
            S2S_new_month1.ShowDialog()
        End If
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        ' Totals and lists are rebuilt from the files after the dialog closes. create_directories
        ' runs first so the month folders exist.
        S2s_allocate.ShowDialog()
        create_directories()
        load_top_bar()
        Call load_list_exp()
    End Sub
    Private Sub ListView1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ListView1.Click
        'go to the selected row and add the amount to the existing spend amount
        ' open input box for the spending amount and value must be greater than 0 and numeric
        'If the spend amount file already exists, then the original value must be deleted as well
        'and the value must be changed to a sum of the original plus new 
        'if the filename for the spend file is not actually the same as the list view item then
        'it is probably Total, so do not allow the spend amount to be changed in that situation
        Dim spending As String
        Dim lv As ListView = CType(sender, ListView) 'represents the listview that is clicked on
        If lv.FocusedItem.SubItems(0).Text = "Total" Then 'do not allow modifications for totals
            Return
        End If
        spending = InputBox(lv.FocusedItem.SubItems(0).Text _
        & vbCrLf & vbCrLf & " - Enter Actual Amount Spent, this will be added to the previous amount of " & lv.FocusedItem.SubItems(2).Text, _
        "Enter Actual Amount Spent, this will be added to any previous amount", "")
        ' InputBox returns "" on Cancel, so the empty check skips both a cancel and a blank entry.
        If spending > "" And IsNumeric(spending) Then
            Dim spending2 As Integer = spending
            'check if the spend file already exists
            Dim spendingfile As String = data1_dir_spending & lv.FocusedItem.SubItems(0).Text & "___" & lv.FocusedItem.SubItems(2).Text & ".txt"
            If File.Exists(spendingfile) Then
                'increment spend amount by the existing spend file amount and delete the old spend file
                spending2 = spending2 + CInt(lv.FocusedItem.SubItems(2).Text)
                File.Delete(spendingfile)
            End If
            ' The file is left empty; the amount is carried only in its name.
            Dim spend_f_new As New StreamWriter(data1_dir_spending & lv.FocusedItem.SubItems(0).Text & "___" & spending2 & ".txt")
            spend_f_new.Close()
            Call load_list_exp()
        End If
    End Sub
    Private Sub ListView2_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ListView2.Click
        'get the spending amount
        'go to the selected row and if the value is less than the accumulated savings value,
        'then reduce the accumulated savings by that amount and create a new account amount file
        'If the spend amount file already exists, then the original value must be deleted as well
        Dim lv As ListView = CType(sender, ListView) 'represents the listview that is clicked on
        Dim spending As String
        spending = InputBox("Enter Spending from Accumulated Savings: " & vbCrLf & vbCrLf & "Account value: " & lv.FocusedItem.SubItems(1).Text, lv.FocusedItem.SubItems(0).Text, "")
        If spending > "" And IsNumeric(spending) Then
            Dim spending2 As Integer = spending
            'check if the account file already exists
            Dim acc_savingsfile As String = data1_dir_saving_acc & lv.FocusedItem.SubItems(0).Text & "___" & lv.FocusedItem.SubItems(1).Text & ".xml"
            If File.Exists(acc_savingsfile) Then
                'decrement the account amount by the spend amount 
                spending2 = CInt(lv.FocusedItem.SubItems(1).Text) - spending2
                ' Only a positive remainder is written. Spending the whole balance (500 of 500) is
                ' refused along with overspending.
                If spending2 > 0 Then  'check if the spend amount is less than the account then
                    File.Delete(acc_savingsfile)  'delete the existing file
                    Dim spend_f_new As New StreamWriter(data1_dir_saving_acc & lv.FocusedItem.SubItems(0).Text & "___" & spending2 & ".xml")
                    spend_f_new.Close()
                    Call load_list_exp()
                Else
                    MsgBox("Amount is greater than savings in this account, action cancelled")
                End If
            End If
        End If
    End Sub

    Private Sub ComboBox1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBox1.SelectedIndexChanged
        ' Both boxes must hold a value before the month key is rebuilt. During Form1_Load the
        ' first assignment arrives with the other box still empty.
        If ComboBox1.SelectedItem Is Nothing = False And ComboBox2.SelectedItem Is Nothing = False Then

            this_month = ComboBox2.SelectedItem.ToString & ComboBox1.SelectedItem.ToString 'sets the budget month
            sel_year = ComboBox2.SelectedItem.ToString  ' for example 2011
            sel_month = ComboBox1.SelectedItem.ToString  ' for example 1
            create_directories()
            load_top_bar()
            Call load_list_exp()
        End If
    End Sub

    Private Sub ComboBox2_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBox2.SelectedIndexChanged
        If ComboBox1.SelectedItem Is Nothing = False And ComboBox2.SelectedItem Is Nothing = False Then
            this_month = ComboBox2.SelectedItem.ToString & ComboBox1.SelectedItem.ToString 'sets the budget month
            sel_year = ComboBox2.SelectedItem.ToString  ' for example 2011
            sel_month = ComboBox1.SelectedItem.ToString  ' for example 1
            create_directories()
            load_top_bar()
            Call load_list_exp()
        End If
    End Sub

    Private Sub LinkLabel5_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel5.LinkClicked
        Dim income As String
        Dim income_file As String
        Dim income_write As Boolean
        income = InputBox("Enter New Total Take-home Income:", "", "")
        If income > "" Then
            If Not Integer.TryParse(income, Globalization.NumberStyles.Number, Nothing, 0) Then
                MsgBox("Income dollar amount should be numeric with no decimals")
                Return
            End If
            ' Only whole amounts within the Integer range get here, so CInt keeps the amount typed.
            income_file = data1_dir_income & "Income___" & CInt(income) & ".xml"
            total_income = CInt(income)

            ' The prompt appears only when a file with the same amount already exists. A different
            ' amount replaces the old one without asking.
            If File.Exists(income_file) Then 'checks if a .xml file for the income already exists, then ask for overwrite
                If (MsgBox("Overwrite existing income value?", MsgBoxStyle.OkCancel) = MsgBoxResult.Ok) Then
                    income_write = True
                Else
                    income_write = False
                End If
            Else
                income_write = True
            End If
            If income_write Then
                If IsNumeric(income) Then
                    Dim di_file_del As String
                    ' Delete all files in the Directory
                    For Each di_file_del In Directory.GetFiles(data1_dir_income)
                        File.Delete(di_file_del)
                    Next
                    Dim inc_f_new As New StreamWriter(income_file, False)
                    inc_f_new.Close()
                    load_top_bar()
                    Call load_list_exp()
                Else
                    MsgBox("Income dollar amount should be numeric with no decimals")
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Returns the amount part of "&lt;description&gt;___&lt;amount&gt;.xml" as whole-number text;
    ''' "Car___1200.xml" gives "1200".
    ''' </summary>
    Private Function amt(ByVal str As Object) As String
        Return CInt(str.Substring(str.IndexOf("___") + 3).Substring(0, str.Substring(str.IndexOf("___") + 3).IndexOf(".xml")))
    End Function
    ''' <summary>
    ''' Returns the part before "___"; "Car___1200.xml" gives "Car".
    ''' </summary>
    Private Function desc(ByVal str As Object) As String
        Return str.Substring(0, str.IndexOf("___"))
    End Function

    Private Sub ExitToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ExitToolStripMenuItem.Click
        Me.Close()
    End Sub

    Private Sub OnlineHelpToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles OnlineHelpToolStripMenuItem.Click
        S2S_help.ShowDialog()
    End Sub
    ''' <summary>
    ''' Seed categories carry a zero amount, so they show "N/A" percent spent until a budget is set.
    ''' </summary>
    Private Sub create_default_desc()
        'creates a set of sample descriptions
        'create sample Spending descriptions
        Dim e1 As New StreamWriter(data1_dir_spending & "Mortgage_Rent___0.xml") 'create files
        e1.Close()
        Dim e2 As New StreamWriter(data1_dir_spending & "Car Payments___0.xml") 'create files
        e2.Close()
        Dim e3 As New StreamWriter(data1_dir_spending & "Loan Payments___0.xml") 'create files
        e3.Close()
        Dim e4 As New StreamWriter(data1_dir_spending & "Groceries___0.xml") 'create files
        e4.Close()
        Dim e5 As New StreamWriter(data1_dir_spending & "Electric Bill___0.xml") 'create files
        e5.Close()
        Dim e6 As New StreamWriter(data1_dir_spending & "Gas Bill___0.xml") 'create files
        e6.Close()
        Dim e7 As New StreamWriter(data1_dir_spending & "Water Bill___0.xml") 'create files
        e7.Close()
        Dim e8 As New StreamWriter(data1_dir_spending & "Phone Bill___0.xml") 'create files
        e8.Close()
        Dim e9 As New StreamWriter(data1_dir_spending & "Eat Out___0.xml") 'create files
        e9.Close()
        Dim e14 As New StreamWriter(data1_dir_spending & "Entertainment___0.xml") 'create files
        e14.Close()
        Dim e10 As New StreamWriter(data1_dir_spending & "Shopping - Clothes___0.xml") 'create files
        e10.Close()
        Dim e11 As New StreamWriter(data1_dir_spending & "Shopping - Misc___0.xml") 'create files
        e11.Close()
        Dim e12 As New StreamWriter(data1_dir_spending & "Other___0.xml") 'create files
        e12.Close()
        Dim e13 As New StreamWriter(data1_dir_spending & "Cable___0.xml") 'create files
        e13.Close()
        Dim z1 As New StreamWriter(data1_dir_spending & "Insurance___0.xml") 'create files
        z1.Close()
        'create sample Saving descriptions
        Dim s1 As New StreamWriter(data1_dir_saving & "Savings for Emergencies___0.xml") 'create files
        s1.Close()
        Dim s2 As New StreamWriter(data1_dir_saving & "Travel Savings___0.xml") 'create files
        s2.Close()
        Dim s3 As New StreamWriter(data1_dir_saving & "Saving to buy a car___0.xml") 'create files
        s3.Close()
        Dim s4 As New StreamWriter(data1_dir_saving & "Saving for a home downpayment___0.xml") 'create files
        s4.Close()
        Dim s5 As New StreamWriter(data1_dir_saving & "Saving for Education___0.xml") 'create files
        s5.Close()
        Dim s6 As New StreamWriter(data1_dir_saving & "Saving for a special item___0.xml") 'create files
        s6.Close()
        Dim s7 As New StreamWriter(data1_dir_saving & "Saving for Holiday spending___0.xml") 'create files
        s7.Close()
        Dim s8 As New StreamWriter(data1_dir_saving & "Saving for future___0.xml") 'create files
        s8.Close()
        Dim s9 As New StreamWriter(data1_dir_saving & "Other Savings___0.xml") 'create files
        s9.Close()
    End Sub

    Private Sub LinkLabel8_LinkClicked(ByVal sender As Object, ByVal e As LinkLabelLinkClickedEventArgs) Handles LinkLabel8.LinkClicked
        S2S_helpMain.ShowDialog()
    End Sub

    Private Sub HelpOnMainScreenToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles HelpOnMainScreenToolStripMenuItem.Click
        S2S_helpMain.ShowDialog()
    End Sub

    Public Sub md(ByVal dir_name As String)
        If Not Directory.Exists(dir_name) Then
            Directory.CreateDirectory(dir_name)
        End If
    End Sub

    Private Sub LinkLabel6_LinkClicked(ByVal sender As Object, ByVal e As LinkLabelLinkClickedEventArgs) Handles LinkLabel6.LinkClicked
        'builds a printable page with the expenses list
        Dim tabl As String = ""
        tabl = tabl & "<html><head><title>Save2Spend by EvraNo LLC: Expenses for " & sel_month & "/" & sel_year & "</title></head><body>"
        tabl = tabl & "<table border=0><tr><td><b>Save2Spend by EvraNo LLC: Expenses for " & sel_month & "/" & sel_year & " - printed on " & (Now.Date.ToString("yyyy-MM-dd") & " " & Now.TimeOfDay.ToString) & "</b></br></td></tr></table>"
        tabl = tabl & "<table border=1>"
        tabl = tabl & "<tr><th>Category Description</th><th>Budgeted Amount</th><th>Spent Amount</th><th>Percent Spent</th><th>Left to Spend</th></tr>"
        'for each value in the listview1 add a row until no more items exist in the listview
        Dim li As ListViewItem
        ' Rows are copied from ListView1 as displayed, including the Total row, using SubItems 1
        ' to 4.
        For Each li In ListView1.Items
            tabl = tabl & "<tr><td>" & li.Text & "</td>"
            tabl = tabl & "<td>" & li.SubItems(1).Text & "</td>"
            tabl = tabl & "<td>" & li.SubItems(2).Text & "</td>"
            tabl = tabl & "<td>" & li.SubItems(3).Text & "</td>"
            tabl = tabl & "<td>" & li.SubItems(4).Text & "</td></tr>"

        Next
        tabl = tabl & "</table>"
        tabl = tabl & "</table><br><br>Copyright EvraNo LLC <a href=""http://www.EvraNo.example"">" & "http://www.EvraNo.example" & "</a></body></html>"

        ' The file is overwritten on each print and opened with the program registered for .html
        ' files.
        Dim e1 As New StreamWriter(data1_dir_base & "print_expenses.html")
        e1.Write(tabl)
        e1.Close()
        System.Diagnostics.Process.Start(data1_dir_base & "print_expenses.html")

    End Sub

    Private Sub LinkLabel7_LinkClicked(ByVal sender As Object, ByVal e As LinkLabelLinkClickedEventArgs) Handles LinkLabel7.LinkClicked
        Me.Close()
    End Sub
End Class
