Imports System.IO
Imports Microsoft.VisualBasic.FileIO

Public Class DTS_todo
    Private Sub DTS_todo_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Text = dts1.app_name + " - ToDo Reminders"
        fill_todo_list()
    End Sub
    Private Sub add_todo(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' The sender's Name is passed to the dialog as stage_name before it opens modally; the
        ' list is reloaded once the dialog closes.
        todo2.stage_name = sender.name
        todo2.ShowDialog()
        fill_todo_list()
    End Sub
    Private Sub LinkLabel1_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel1.LinkClicked
        Me.Close()
    End Sub
    Private Sub fill_todo_list()
        subs.cd(dts1.subdirkey & "todo/")
        Dim tdinfo As New DirectoryInfo(dts1.subdirkey & "todo/")
        Dim tdfiles As FileInfo() = tdinfo.GetFiles("*.*")
        Dim fi5 As FileInfo
        For Each fi5 In tdfiles 'Fix for XML files created before the grouping functionality was implemented*****
            ' Only names without the "_tg_" tag are changed; those that have it stay as they are.
            If fi5.Name.IndexOf("_tg_") = -1 Then
                ' If the 11th character is a dash, the file goes to the done folder with the
                ' "000-Unassigned_tg_" prefix; otherwise it is renamed in place with the same
                ' prefix.
                If fi5.Name.Substring(10, 1) = "-" Then 'Checks whether the file name contains a DATE and adds tg for the file date
                    My.Computer.FileSystem.MoveFile(fi5.FullName, dts1.subdirkey & "done/000-Unassigned_tg_" & fi5.Name)
                Else
                    My.Computer.FileSystem.RenameFile(fi5.FullName, "000-Unassigned_tg_" & fi5.Name)
                End If
            End If
        Next
        ' The folder is read again so the list uses the names produced by the loop above.
        Dim tododirectory_info As New DirectoryInfo(dts1.subdirkey & "todo/")
        Dim filess As FileInfo() = tododirectory_info.GetFiles("*.*")
        Array.Sort(filess, New ListSort(51))

        ListView1.Items.Clear() 'Clear the listview to start fresh
        ListView1.Columns.Clear()
        ListView1.View = View.Details
        ListView1.Columns.Add("Status", 100, HorizontalAlignment.Left)
        ListView1.Columns.Add("Category", 150, HorizontalAlignment.Left)
        ListView1.Columns.Add("Description", 200, HorizontalAlignment.Left)
        ListView1.Columns.Add("Due By", 75, HorizontalAlignment.Left)
        Dim ftitle As String = ""
        For i = 0 To filess.Count - 1
            If filess(i).Extension = ".xml" Then
                Dim litem As ListViewItem
                ' The due date is the 10 characters after "_tg_" and is compared as text. Because
                ' yyyy-MM-dd is fixed-width and zero-padded, text order matches date order. For
                ' example, a date three days ahead is neither before, equal to, nor one day after
                ' today, but it is before today+7, so it shows "Within 7 days".
                If filess(i).Name.Substring(filess(i).Name.IndexOf("_tg_") + 4, 10) < Today.ToString("yyyy-MM-dd") Then
                    litem = ListView1.Items.Add("Past Due")

                    litem.BackColor = Color.Red
                ElseIf filess(i).Name.Substring(filess(i).Name.IndexOf("_tg_") + 4, 10) = Today.ToString("yyyy-MM-dd") Then
                    litem = ListView1.Items.Add("Due Today")

                    litem.BackColor = Color.Orange
                ElseIf filess(i).Name.Substring(filess(i).Name.IndexOf("_tg_") + 4, 10) = Today.AddDays(1).ToString("yyyy-MM-dd") Then
                    litem = ListView1.Items.Add("Due Tomorrow")


                ElseIf filess(i).Name.Substring(filess(i).Name.IndexOf("_tg_") + 4, 10) < Today.AddDays(7).ToString("yyyy-MM-dd") Then
                    litem = ListView1.Items.Add("Within 7 days")


                ElseIf filess(i).Name.Substring(filess(i).Name.IndexOf("_tg_") + 4, 10) < Today.AddDays(30).ToString("yyyy-MM-dd") Then
                    litem = ListView1.Items.Add("Within 30 days")


                Else
                    litem = ListView1.Items.Add("More than 30 days")

                End If
                ' Category is the text before "_tg_".
                litem.SubItems.Add(filess(i).Name.Substring(0, filess(i).Name.IndexOf("_tg_")))
                ' The description starts 15 characters after "_tg_" (4 for the tag, 10 for the
                ' date, 1 for the underscore) and ends at ".xml". For "Home_tg_yyyy-MM-dd_Pay
                ' rent.xml", "_tg_" is at index 4, so the description starts at index 19 and is
                ' "Pay rent".
                litem.SubItems.Add(filess(i).Name.Substring(filess(i).Name.IndexOf("_tg_") + 15, filess(i).Name.IndexOf(".xml") - filess(i).Name.IndexOf("_tg_") - 15))
                litem.SubItems.Add(filess(i).Name.Substring(filess(i).Name.IndexOf("_tg_") + 4, 10))
            End If
        Next
    End Sub

    Private Sub LinkLabel3_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel3.LinkClicked
        'Print To do list 
        Dim sw As New StreamWriter(dts1.maindirprint + "Print_Reminder.txt")
        ' The report is written to a text file, which is then opened with its default program.
        sw.WriteLine(dts1.LabelApp.Text + " - " + "To Do List as of " + Today)
        Dim prevstatus As String = ""
        Dim prevcategory As String = ""

        ' A heading is written only when the status or the category changes from the previous row,
        ' or a new status begins, so the grouping depends on the sorted list order.
        For i As Integer = 0 To ListView1.Items.Count - 1
            If prevstatus <> ListView1.Items(i).Text Then
                sw.WriteLine(vbCrLf + ListView1.Items(i).Text)
                prevstatus = ListView1.Items(i).Text
                prevcategory = ""
            End If
            If prevcategory <> ListView1.Items(i).SubItems(1).Text Then
                sw.WriteLine(vbTab + ListView1.Items(i).SubItems(1).Text)
                prevcategory = ListView1.Items(i).SubItems(1).Text
            End If

            ' Each item goes under its status and category headings, indented by two tabs.
            sw.WriteLine(vbTab & vbTab & ListView1.Items(i).SubItems(2).Text & " - Due By: " & ListView1.Items(i).SubItems(3).Text)
        Next
        sw.Close()
        Process.Start(dts.maindirprint + "Print_Reminder.txt")
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        'Mark Completed
        If ListView1.CheckedItems.Count > 0 Then
            subs.cd(dts1.subdirkey & "done/")
            For Each itemcheckedx As ListViewItem In ListView1.CheckedItems
                Dim sourcefile As String = dts1.subdirkey & "todo/" & itemcheckedx.SubItems(1).Text & "_tg_" & itemcheckedx.SubItems(3).Text & "_" & itemcheckedx.SubItems(2).Text & ".xml"
                ' In the done folder, today's date replaces the due date, so the date records when
                ' the item was completed.
                Dim targetfile As String = dts1.subdirkey & "done/" & itemcheckedx.SubItems(1).Text & "_tg_" & Today.ToString("yyyy-MM-dd") & "_" & itemcheckedx.SubItems(2).Text & ".xml"
                If Not IO.File.Exists(targetfile) Then
                    My.Computer.FileSystem.MoveFile(sourcefile, targetfile)
                End If
            Next
            fill_todo_list()
        Else
            MsgBox("Please select any item above and try again", MsgBoxStyle.OkOnly, title:=dts1.app_folder)
        End If
    End Sub

    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        'Delete To Do item
        If ListView1.CheckedItems.Count > 0 Then
            If MsgBox("Delete selected ToDo items? Please confirm.", MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                For Each itemcheckedx As ListViewItem In ListView1.CheckedItems
                    ' The file name is rebuilt from the same columns as in Mark Completed.
                    ' Deletion happens only after the Yes answer.
                    My.Computer.FileSystem.DeleteFile(dts1.subdirkey & "todo/" & itemcheckedx.SubItems(1).Text & "_tg_" & itemcheckedx.SubItems(3).Text & "_" & itemcheckedx.SubItems(2).Text & ".xml")
                Next
                fill_todo_list()
            End If
        Else
            MsgBox("Please select any item above and try again", MsgBoxStyle.OkOnly, title:=dts1.app_folder)
        End If
    End Sub

    Private Sub LinkLabel6_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel6.LinkClicked
        subs.cd(dts1.subdirkey & "done/")
        Dim tododirectory_info_Done As New DirectoryInfo(dts1.subdirkey & "done/")
        Dim filessDone As FileInfo() = tododirectory_info_Done.GetFiles("*.*")
        Array.Sort(filessDone, New ListSort(51))

        Dim swdone As New StreamWriter(dts1.maindirprint + "Print_completed.txt")
        swdone.WriteLine(dts1.LabelApp.Text + " - " + "Completed Items List as of " + Today)
        Dim Item_Desc_Prev As String = ""
        For Each fid As FileInfo In filessDone
            If fid.Name.Substring(0, fid.Name.IndexOf("_tg_")) <> Item_Desc_Prev Then
                swdone.WriteLine(vbCrLf + fid.Name.Substring(0, fid.Name.IndexOf("_tg_")))
                Item_Desc_Prev = fid.Name.Substring(0, fid.Name.IndexOf("_tg_"))
            End If
            swdone.WriteLine(vbTab + "Marked Completed on: " + fid.Name.Substring(fid.Name.IndexOf("_tg_") + 4, 10) + vbTab + fid.Name.Substring(fid.Name.IndexOf("_tg_") + 15, fid.Name.IndexOf(".xml") - fid.Name.IndexOf("_tg_") - 15))
        Next
        swdone.Close()
        Process.Start(dts.maindirprint + "Print_completed.txt")
    End Sub

    Private Sub LinkLabel2_LinkClicked_1(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel2.LinkClicked
        ' Unlike add_todo, this opens the dialog without setting stage_name.
        todo2.ShowDialog()
        fill_todo_list()
    End Sub

End Class
