Imports System.IO
Imports System.Text.RegularExpressions
Public Class S2s_allocate

    ''' <summary>
    ''' Runs when the form opens. It first rebuilds both lists from the data folders, then clears
    ''' S2S_main.new_month, so the flag is reset only after a full load.
    ''' </summary>
    Private Sub allocate_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        load_list_exp()
        If S2S_main.new_month = True Then
            S2S_main.new_month = False
        End If
    End Sub
    ''' <summary>
    ''' Rebuilds the spending list and the savings list from file names alone and recomputes the
    ''' three summary labels. Each category is an empty file named
    ''' "&lt;description&gt;___&lt;amount&gt;.xml", so renaming a file is how an amount changes.
    ''' Every handler that changes a file calls this again to refresh the screen.
    ''' </summary>
    Private Sub load_list_exp()
        ListView1.Columns.Clear()
        ListView1.Items.Clear()

        'Display the listview in the Details mode.
        ListView1.View = View.Details

        'Allow the user rearrange columns.
        ListView1.AllowColumnReorder = True

        ' Create columns for the items and subitems.
        ListView1.Columns.Add("Description", 265, HorizontalAlignment.Left)
        ListView1.Columns.Add("Budget Spending", 100, HorizontalAlignment.Left)

        Dim count As Integer
        Dim tot_b As Integer = 0
        count = 0

        ' The folder string is joined directly with file names elsewhere in this form, so it must
        ' already end with a path separator.
        Dim dir_info As New DirectoryInfo(S2S_main.data1_dir_spending)
        Dim save_dir_info As DirectoryInfo
        Dim save_file, spend_file As FileInfo
        Dim save_files() As FileInfo
        Dim files() As FileInfo = dir_info.GetFiles("*.xml")
        Dim lvi, lvi2 As ListViewItem
        Dim tot_sa As Integer = 0
        Dim tot_sp As Integer = 0
        For Each spend_file In files
            ' The text before the first "___" is the description. For "Rent___1200.xml" this gives
            ' "Rent".
            lvi = ListView1.Items.Add(spend_file.Name.Substring(0, spend_file.Name.IndexOf("___")))
            lvi.BackColor = Color.LightCyan
            ' Takes the text after "___" and cuts it at ".xml", so "Rent___1200.xml" shows "1200".
            ' The raw text is displayed, and LinkLabel3 later rebuilds the exact file name from
            ' it.
            lvi.SubItems.Add(spend_file.Name.Substring(spend_file.Name.IndexOf("___") + 3).Substring(0, spend_file.Name.Substring(spend_file.Name.IndexOf("___") + 3).IndexOf(".xml")))

            ' The same amount text is converted with CInt for the total. A name whose amount part
            ' is not numeric makes the load fail here.
            tot_sp = tot_sp + CInt(spend_file.Name.Substring(spend_file.Name.IndexOf("___") + 3).Substring(0, spend_file.Name.Substring(spend_file.Name.IndexOf("___") + 3).IndexOf(".xml")))
        Next

        ListView2.Columns.Clear()
        ListView2.Items.Clear()

        'Display the listview in the Details mode.
        ListView2.View = View.Details

        'Allow the user rearrange columns.
        ListView2.AllowColumnReorder = True

        ' Create columns for the items and subitems.
        ListView2.Columns.Add("Description", 215, HorizontalAlignment.Left)
        ListView2.Columns.Add("This month Saving", 150, HorizontalAlignment.Left)


        save_dir_info = New DirectoryInfo(S2S_main.data1_dir_saving)
        save_files = save_dir_info.GetFiles("*.xml")
        For Each save_file In save_files
            ' Savings rows use the desc and amt helpers, so the displayed amount is normalised by
            ' CInt. For example, "Car___050.xml" shows "50".
            lvi2 = ListView2.Items.Add(desc(save_file.Name))
            lvi2.BackColor = Color.LightGreen
            lvi2.SubItems.Add(amt(save_file.Name))
            tot_sa = tot_sa + CInt(amt(save_file.Name))
        Next

        ' Unallocated income equals income minus savings minus spending. With income 5000,
        ' spending 3000 and saving 1000, this shows "1,000". The result can be negative when more
        ' is allocated than earned.
        Labelun.Text = Format((S2S_main.total_income - tot_sa - tot_sp), "###,##0")
        ' The percentages are only computed when income is positive, which avoids dividing by
        ' zero. With spending 3000 of 5000, the label reads "3,000 (60 % of Income)". CInt rounds
        ' the percentage half to even.
        If S2S_main.total_income > 0 Then
            Labelsp.Text = Format((tot_sp), "###,##0") + " (" + CInt((tot_sp * 100) / S2S_main.total_income).ToString + " % of Income)"
            Labelsa.Text = Format((tot_sa), "###,##0") + " (" + CInt((tot_sa * 100) / S2S_main.total_income).ToString + " % of Income)"
        Else
            Labelsp.Text = Format((tot_sp), "###,##0")
            Labelsa.Text = Format((tot_sa), "###,##0")
        End If

    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Me.Close()
    End Sub

    ''' <summary>
    ''' Adds a spending category with a budget of 0 by creating an empty file.
    ''' </summary>
    Private Sub LinkLabel1_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel1.LinkClicked
        Dim description As String
        description = InputBox("Enter Description:")
        ' Every character that is not a letter or digit becomes a space. This keeps wildcard and
        ' path characters out of the file name. It also turns underscores into spaces, so a
        ' description can never contain "___" and the separator search stays unambiguous.
        Dim rgx As New Regex("[^A-Za-z0-9]")
        ' InputBox returns an empty string on Cancel, and that fails this test, so nothing is
        ' created.
        If description > "" Then
            Dim dir_info As New DirectoryInfo(S2S_main.data1_dir_spending)
            ' The duplicate check matches the description with any amount, so "Rent" is rejected
            ' if "Rent___900.xml" already exists.
            Dim files() As FileInfo = dir_info.GetFiles(rgx.Replace(description, " ") + "___*.xml")
            If files.Count > 0 Then
                MsgBox("This description already exists")
            Else
                Dim writer As StreamWriter
                writer = New StreamWriter(S2S_main.data1_dir_spending + rgx.Replace(description, " ") + "___0.xml")
                writer.Close()
                load_list_exp()
            End If
        Else
            MsgBox("No item added")
        End If
    End Sub

    ''' <summary>
    ''' Clicking a spending row asks for a new budget, using the row's description as the dialog
    ''' title. Cancel or empty input does nothing.
    ''' </summary>
    Private Sub ListView1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ListView1.Click
        Dim nbud As String
        nbud = InputBox("New Budget Amount", ListView1.FocusedItem.SubItems(0).Text)
        If nbud > "" Then
            If IsNumeric(nbud) Then
                ' The string is replaced by its CInt value, so a decimal entry is rounded to a
                ' whole number before it goes into the file name.
                nbud = CInt(nbud)
                Dim dir_path As String = S2S_main.data1_dir_spending
                Dim dir_info As New DirectoryInfo(dir_path)
                Dim files() As FileInfo = dir_info.GetFiles(ListView1.FocusedItem.SubItems(0).Text + "___*.xml")

                If files.Count > 0 Then
                    ' The amount lives only in the file name. The old file is therefore deleted
                    ' and an empty file carrying the new amount is created, which acts as a
                    ' rename. Only the first match is used.
                    File.Delete(dir_path + files(0).Name)
                    Dim writer As StreamWriter
                    writer = New StreamWriter(dir_path + ListView1.FocusedItem.SubItems(0).Text + "___" + CInt(nbud).ToString + ".xml")
                    writer.Close()
                    load_list_exp()
                End If
            Else
                MsgBox("Amount should be numeric with no decimal places")
            End If
        End If
    End Sub

    ''' <summary>
    ''' Sets this month's saving for a category and keeps the accumulated saving file in the other
    ''' folder in step.
    ''' </summary>
    Private Sub ListView2_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ListView2.Click
        Dim nbud As String
        nbud = InputBox("New Saving Amount", ListView2.FocusedItem.SubItems(0).Text)
        If nbud > "" Then
            If IsNumeric(nbud) Then
                nbud = CInt(nbud)
                Dim oldbud As String
                Dim dir_path As String = S2S_main.data1_dir_saving
                Dim dir_info As New DirectoryInfo(dir_path)

                'delete old saving this month file
                Dim files() As FileInfo = dir_info.GetFiles(ListView2.FocusedItem.SubItems(0).Text + "___*.xml")
                If files.Count > 0 Then
                    Dim writer As StreamWriter
                    ' The previous monthly amount is remembered so that only the difference is
                    ' applied to the accumulated total below.
                    oldbud = CInt(files(0).Name.Substring(files(0).Name.IndexOf("___") + 3).Substring(0, files(0).Name.Substring(files(0).Name.IndexOf("___") + 3).IndexOf(".xml")))
                    File.Delete(dir_path + files(0).Name)
                    writer = New StreamWriter(dir_path + ListView2.FocusedItem.SubItems(0).Text + "___" + CInt(nbud).ToString + ".xml")
                    writer.Close()
                Else
                    ' With no monthly file, the whole new amount is added to the accumulated
                    ' total.
                    oldbud = 0
                End If

                dir_path = S2S_main.data1_dir_saving_acc
                dir_info = New DirectoryInfo(dir_path)
                files = dir_info.GetFiles(ListView2.FocusedItem.SubItems(0).Text + "___*.xml")
                If files.Count > 0 Then
                    Dim oldacc As Integer
                    Dim writer As StreamWriter
                    ' The accumulated amount text is converted to Integer implicitly.
                    oldacc = files(0).Name.Substring(files(0).Name.IndexOf("___") + 3).Substring(0, files(0).Name.Substring(files(0).Name.IndexOf("___") + 3).IndexOf(".xml"))
                    File.Delete(dir_path + files(0).Name)
                    ' The new total is the old total minus the old month amount plus the new
                    ' amount. With a total of 500, a month amount of 100 and a new amount of 150,
                    ' the file becomes "...___550.xml".
                    writer = New StreamWriter(dir_path + ListView2.FocusedItem.SubItems(0).Text + "___" + CStr(CInt(nbud) + oldacc - oldbud) + ".xml")
                    writer.Close()
                Else
                    Dim writer As StreamWriter
                    ' With no accumulated file yet, the total starts at the entered amount.
                    writer = New StreamWriter(dir_path + ListView2.FocusedItem.SubItems(0).Text + "___" + CInt(nbud).ToString + ".xml")
                    writer.Close()
                End If

                load_list_exp()
            Else
                MsgBox("Amount should be numeric with no decimal places")
            End If
        End If
    End Sub

    Private Sub LinkLabel2_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel2.LinkClicked
        Dim description As String
        description = InputBox("Enter Description:")
        Dim rgx As New Regex("[^A-Za-z0-9]")
        If description > "" Then
            Dim dir_info As New DirectoryInfo(S2S_main.data1_dir_saving)
            Dim files() As FileInfo = dir_info.GetFiles(rgx.Replace(description, " ") + "___*.xml")
            If files.Count > 0 Then
                MsgBox("This description already exists")
            Else
                Dim writer As StreamWriter
                writer = New StreamWriter(S2S_main.data1_dir_saving + rgx.Replace(description, " ") + "___0.xml")
                writer.Close()
                load_list_exp()
            End If
        Else
            MsgBox("No item added")
        End If
    End Sub

    Private Sub LinkLabel3_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel3.LinkClicked
        ' Parsed as (FocusedItem Is Nothing) = False, so this branch runs only when a row is
        ' focused.
        If ListView1.FocusedItem Is Nothing = False Then
            If MsgBox("Delete " + ListView1.FocusedItem.SubItems(0).Text + ", Yes to confirm", MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                Dim file_name As String
                ' The file name is rebuilt from the displayed description and amount. The
                ' category's spent ".txt" file is removed along with it, whatever its amount.
                file_name = ListView1.FocusedItem.SubItems(0).Text + "___" + ListView1.FocusedItem.SubItems(1).Text + ".xml"
                File.Delete(S2S_main.data1_dir_spending + file_name)
                ' Directory.GetFiles returns full paths, so file_name now holds complete paths
                ' that File.Delete can use directly.
                For Each file_name In Directory.GetFiles(S2S_main.data1_dir_spending, ListView1.FocusedItem.SubItems(0).Text + "___*.txt")
                    File.Delete(file_name)
                Next
                load_list_exp()
            End If
        Else
            MsgBox("Select an item below and click delete again")
        End If
    End Sub

    Private Sub LinkLabel4_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel4.LinkClicked
        If ListView2.FocusedItem Is Nothing = False Then
            ' Deleting a saving is only allowed at amount 0. The delete below leaves the
            ' accumulated file untouched, and setting the row to 0 first through ListView2_Click
            ' removes this month's amount from that total.
            If CInt(ListView2.FocusedItem.SubItems(1).Text) = 0 Then
                If MsgBox("Delete " + ListView2.FocusedItem.SubItems(0).Text + ", Yes to confirm", MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                    Dim file_name As String
                    ' Because the amount was checked to be 0, the rebuilt name is
                    ' "<description>___0.xml".
                    file_name = ListView2.FocusedItem.SubItems(0).Text + "___" + ListView2.FocusedItem.SubItems(1).Text + ".xml"
                    File.Delete(S2S_main.data1_dir_saving + file_name)
                    load_list_exp()
                End If
            Else
                MsgBox("To delete, Set amount to 0 by clicking on the line item and try again")
            End If
        Else
            MsgBox("Select an item below and click delete again")
        End If
    End Sub

    Private Sub LinkLabel5_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel5.LinkClicked
        Me.Close()
    End Sub

    ''' <summary>
    ''' Returns the amount part of a "&lt;description&gt;___&lt;amount&gt;.xml" name, normalised
    ''' through CInt. For example, "Car___0150.xml" returns "150". The parameter is untyped, so the
    ''' string calls are late-bound.
    ''' </summary>
    Private Function amt(ByVal str) As String
        amt = CInt(str.Substring(str.IndexOf("___") + 3).Substring(0, str.Substring(str.IndexOf("___") + 3).IndexOf(".xml")))
    End Function
    ''' <summary>
    ''' Returns everything before the first "___", which is the category description.
    ''' </summary>
    Private Function desc(ByVal str) As String
        desc = str.Substring(0, str.IndexOf("___"))
    End Function

    ''' <summary>
    ''' Writes the current budget as an HTML page and opens it. The spending and saving tables are
    ''' built from the rows and summary labels on screen, not from the files.
    ''' </summary>
    Private Sub LinkLabel6_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel6.LinkClicked
        Dim rep As String = ""
        'creating html exporting file
        rep = rep + "<html><head><title>Save2Spend by EvraNo LLC: Budget for " + S2S_main.sel_month + "/" + S2S_main.sel_year + "</title></head><body>"
        ' The income is the month's total kept by both the new-month dialog and the main screen.
        rep = rep + "<table border=0><tr><td><b>Save2Spend by EvraNo LLC: Budget for " + S2S_main.sel_month + "/" + S2S_main.sel_year + "         Income: " + Format(S2S_main.total_income, "###,##0") + "</b></br></td></tr></table>"
        ' An outer one-row table holds the spending and savings tables side by side as two cells.
        rep = rep + "<table border=1><tr><td valign=top>"
        rep = rep + "<table border=0><tr><td colspan=2><b>Spending:" + Labelsp.Text + "</b></br></td></tr>"

        Dim item As ListViewItem
        For Each item In ListView1.Items
            rep = rep + "<tr><td>" + item.Text + "</td>"
            rep = rep + "<td>" + item.SubItems(1).Text + "</td></tr>"
        Next
        rep = rep + "</table></td>"

        rep = rep + "<td  valign=top>"
        rep = rep + "<table><tr><td colspan=2><b>Savings:" + Labelsa.Text + "</b></br></td></tr>"
        Dim item2 As ListViewItem
        For Each item2 In ListView2.Items
            rep = rep + "<tr><td>" + item2.Text + "</td>"
            rep = rep + "<td>" + item2.SubItems(1).Text + "</td></tr>"
        Next
        rep = rep + "</table></td></tr></table>"

        rep = rep + "<br><br>Copyright EvraNo LLC <a href=" + Chr(34) + "http://www.EvraNo.com" + Chr(34) + ">http://www.EvraNo.com</a></body></html>"
        Dim writer As StreamWriter
        ' The report always goes to the same file in the base folder, so each export overwrites
        ' the previous one.
        writer = New StreamWriter(S2S_main.data1_dir_base + "print_budget.html")
        writer.Write(rep)
        writer.Close()
        ' Process.Start hands the HTML path to the shell, which opens it in the program registered
        ' for that file type.
        Process.Start(S2S_main.data1_dir_base + "print_budget.html")
    End Sub

    Private Sub LinkLabel7_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel7.LinkClicked
        copy_categories()
    End Sub
    ''' <summary>
    ''' Replaces this month's categories with last month's. Spending budgets are copied as they are.
    ''' Saving categories restart at 0 after their amounts are taken back out of the accumulated
    ''' totals.
    ''' </summary>
    Private Sub copy_categories()
        Dim proceed As Boolean
        Dim last_month As String
        ' The previous month's folder name is the year followed by the month, with no zero
        ' padding. Month 1 gives the year minus one followed by "12". Month 3 gives the same year
        ' followed by "2", because the subtraction binds tighter than &.
        If CInt(S2S_main.sel_month) = 1 Then
            last_month = CInt(S2S_main.sel_year) - 1 & "12"
        Else
            last_month = S2S_main.sel_year & CInt(S2S_main.sel_month) - 1
        End If
        ' Or does not short-circuit, so both folders are listed. Confirmation is asked if either
        ' folder holds any file.
        If Directory.GetFiles(S2S_main.data1_dir_spending).Length > 0 Or Directory.GetFiles(S2S_main.data1_dir_saving).Length > 0 Then
            If MsgBox("Categories already exist, Overwrite with last months descriptions and budget numbers?", MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                proceed = True
            Else
                proceed = False
            End If
        Else
            proceed = True
        End If
        If proceed = True Then
            ' The existence of last month's folder is checked before anything is deleted, so a
            ' missing month leaves the current data as it was.
            If Directory.Exists(S2S_main.data1_dir_base + last_month) Then
                Dim spend_dir_info, save_dir_info As DirectoryInfo
                Dim spend_file As FileInfo
                Dim save_file As FileInfo
                Dim last_files() As FileInfo
                Dim spend_path, save_path As String
                Dim writer As StreamWriter

                ' Every file in the spending folder is removed, including the spent ".txt" files,
                ' not only the budget files.
                For Each spend_path In Directory.GetFiles(S2S_main.data1_dir_spending)
                    File.Delete(spend_path)
                Next

                spend_dir_info = New DirectoryInfo(S2S_main.data1_dir_base + last_month + "\spending\")
                last_files = spend_dir_info.GetFiles("*.xml")
                For Each spend_file In last_files
                    ' The copy keeps last month's budget amounts, since they are encoded in the
                    ' file names. The True argument allows overwriting.
                    File.Copy(S2S_main.data1_dir_base + last_month + "\spending\" + spend_file.Name, S2S_main.data1_dir_spending + spend_file.Name, True)
                Next
                For Each save_path In Directory.GetFiles(S2S_main.data1_dir_saving)
                    ' This month's saving leaves the accumulated total along with its file.
                    For Each save_file In New DirectoryInfo(S2S_main.data1_dir_saving_acc).GetFiles(desc(Path.GetFileName(save_path)) + "___*.xml")
                        File.Delete(save_file.FullName)
                        ' For example, an accumulated file at 550 with a current month saving of
                        ' 150 is rewritten as "...___400.xml".
                        writer = New StreamWriter(S2S_main.data1_dir_saving_acc + desc(save_file.Name) + "___" + CStr(CInt(amt(save_file.Name)) - CInt(amt(Path.GetFileName(save_path)))) + ".xml")
                        writer.Close()
                    Next
                    File.Delete(save_path)
                Next

                save_dir_info = New DirectoryInfo(S2S_main.data1_dir_base + last_month + "\saving\")
                last_files = save_dir_info.GetFiles("*.xml")
                For Each save_file In last_files
                    ' Saving categories keep only their descriptions and restart at 0. Accumulated
                    ' saving files lost this month's amounts above.
                    writer = New StreamWriter(S2S_main.data1_dir_saving + desc(save_file.Name) + "___0.xml")
                    writer.Close()
                Next

                ' The lists are reloaded before the confirmation message, so the screen already
                ' shows the copied categories.
                load_list_exp()
                MsgBox("All budget data from previous month has been copied. Savings amounts have been reset to 0")
            Else
                MsgBox("Previous month budget doesn't exist")
            End If
        End If
    End Sub
    Private Sub LinkLabel8_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel8.LinkClicked
        ' The help form opens modally, so this form waits until it is closed.
        S2S_help.ShowDialog()
    End Sub

    Private Sub ListView1_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ListView1.SelectedIndexChanged

    End Sub
End Class
