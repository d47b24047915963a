' Starts a new month's budget from the month before. When the check box is ticked, it copies last
' month's spending and saving category files into this month's folders, or writes a default set of
' zero-budget categories if last month's folder is missing. A category is held in its file name,
' description___amount.xml, and the files written here are empty, so amt and desc parse those
' names to read them back. Copying a saving category also rewrites its running total in the
' saving_acc folder. Both the button and the link close the form.
Imports System.IO
Public Class S2S_new_month2

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Dim overwrite_choice As Boolean
        Dim last_month As String
        ' Month 1 rolls back to month 12 of the year before. Because "-" binds tighter than "&",
        ' the year is decremented before "12" is joined. Other months are not zero-padded: month
        ' 11 gives the year followed by "10", and month 5 gives the year followed by "4".
        If CInt(S2S_main.sel_month) = 1 Then
            last_month = CInt(S2S_main.sel_year) - 1 & "12"
        Else
            last_month = S2S_main.sel_year & CInt(S2S_main.sel_month) - 1
        End If
        ' With the box unticked, nothing is copied or created and the form just closes.
        If CheckBox1.Checked = True Then
            ' Files in either folder count as existing categories. With both folders empty there
            ' is nothing to lose, so copying goes ahead without asking.
            If System.IO.Directory.GetFiles(S2S_main.data1_dir_spending).Length > 0 Or System.IO.Directory.GetFiles(S2S_main.data1_dir_saving).Length > 0 Then
                If MsgBox("Categories already exist, Overwrite with last months descriptions and budget numbers?", MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                    overwrite_choice = True
                    ' Only spending files are cleared. Saving files from last month replace
                    ' this month's ones of the same description below, and other saving files stay.
                    For Each foundfile As String In Directory.GetFiles(S2S_main.data1_dir_spending)
                        File.Delete(foundfile)
                    Next
                Else
                    ' Answering No leaves this month's files as they are and skips all copying
                    ' below.
                    overwrite_choice = False
                End If
            Else
                overwrite_choice = True
            End If
            If overwrite_choice = True Then
                ' Copying needs only last month's base folder to exist; otherwise the default
                ' categories are written instead.
                If System.IO.Directory.Exists(S2S_main.data1_dir_base & last_month) Then
                    Dim data_info As New DirectoryInfo(S2S_main.data1_dir_base & last_month & "\" & "spending" & "\")
                    Dim file_list As FileInfo() = data_info.GetFiles("*.xml")
                    Dim file As FileInfo
                    For Each file In file_list
                        ' Overwrite is set, so a file with the identical name, meaning the same
                        ' description and amount, is replaced rather than making Copy throw.
                        System.IO.File.Copy(S2S_main.data1_dir_base & last_month & "\" & "spending" & "\" & file.Name, S2S_main.data1_dir_spending & file.Name, True)
                    Next

                    Dim data_info2 As New DirectoryInfo(S2S_main.data1_dir_base & last_month & "\" & "saving" & "\")
                    Dim file_list2 As FileInfo() = data_info2.GetFiles("*.xml")
                    Dim file2 As FileInfo
                    For Each file2 In file_list2
                        Dim x As StreamWriter
                        ' This month's own saving for the category is taken out before last month's
                        ' replaces it, so the balance below counts the category once for this month.
                        Dim old_amt As Int32 = 0
                        ' The pattern matches this description with any amount. Every match is
                        ' summed into old_amt and deleted, so at most last month's file remains
                        ' for the category.
                        For Each old_file As FileInfo In New DirectoryInfo(S2S_main.data1_dir_saving).GetFiles(desc(file2.Name) & "___" & "*.xml")
                            old_amt = old_amt + amt(old_file.Name)
                            old_file.Delete()
                        Next
                        System.IO.File.Copy(S2S_main.data1_dir_base & last_month & "\" & "saving" & "\" & file2.Name, S2S_main.data1_dir_saving & file2.Name, True)
                        ' tmp_amt is last month's budget for the category, read from the copied
                        ' file's name.
                        Dim tmp_amt As Int32 = amt(file2.Name)
                        Dim data_info3 As New DirectoryInfo(S2S_main.data1_dir_saving_acc)
                        Dim file_list3 As FileInfo() = data_info3.GetFiles(desc(file2.Name) & "___" & "*.xml")
                        Dim acc_amt As Int32
                        ' Only the first matching total file is used. It is deleted and written
                        ' anew because its amount is part of the name.
                        If file_list3.Count > 0 Then
                            acc_amt = amt(file_list3(0).Name)
                            System.IO.File.Delete(S2S_main.data1_dir_saving_acc & file_list3(0).Name)
                            ' In VB "+" and "-" bind tighter than "&", so the amounts are summed before
                            ' joining. For example, a budget of 100 and a balance of 400 give
                            ' "Travel Savings___500.xml"; run again, 100 replaces this month's 100.
                            x = New StreamWriter(S2S_main.data1_dir_saving_acc & desc(file2.Name) & "___" & tmp_amt + acc_amt - old_amt & ".xml")
                            x.Close()
                        Else
                            ' With no total yet, the total starts at last month's budget alone,
                            ' and old_amt is not subtracted here.
                            x = New StreamWriter(S2S_main.data1_dir_saving_acc & desc(file2.Name) & "___" & tmp_amt & ".xml")
                            x.Close()
                        End If
                    Next

                Else
                    MsgBox("Previous month doesn't exist, Copying default Categories")
                    Dim x0 As StreamWriter
                    ' Each default is created with amount 0 in its name: fifteen spending
                    ' categories here, then nine saving categories from x15 on. No total file in
                    ' saving_acc is made for them.
                    x0 = New StreamWriter(S2S_main.data1_dir_spending & "Mortgage_Rent" & "___0.xml")
                    x0.Close()
                    Dim x1 As StreamWriter
                    x1 = New StreamWriter(S2S_main.data1_dir_spending & "Car Payments" & "___0.xml")
                    x1.Close()
                    Dim x2 As StreamWriter
                    x2 = New StreamWriter(S2S_main.data1_dir_spending & "Loan Payments" & "___0.xml")
                    x2.Close()
                    Dim x3 As StreamWriter
                    x3 = New StreamWriter(S2S_main.data1_dir_spending & "Groceries" & "___0.xml")
                    x3.Close()
                    Dim x4 As StreamWriter
                    x4 = New StreamWriter(S2S_main.data1_dir_spending & "Electric Bill" & "___0.xml")
                    x4.Close()
                    Dim x5 As StreamWriter
                    x5 = New StreamWriter(S2S_main.data1_dir_spending & "Gas Bill" & "___0.xml")
                    x5.Close()
                    Dim x6 As StreamWriter
                    x6 = New StreamWriter(S2S_main.data1_dir_spending & "Water Bill" & "___0.xml")
                    x6.Close()
                    Dim x7 As StreamWriter
                    x7 = New StreamWriter(S2S_main.data1_dir_spending & "Phone Bill" & "___0.xml")
                    x7.Close()
                    Dim x8 As StreamWriter
                    x8 = New StreamWriter(S2S_main.data1_dir_spending & "Eat Out" & "___0.xml")
                    x8.Close()
                    Dim x9 As StreamWriter
                    x9 = New StreamWriter(S2S_main.data1_dir_spending & "Entertainment" & "___0.xml")
                    x9.Close()
                    Dim x10 As StreamWriter
                    x10 = New StreamWriter(S2S_main.data1_dir_spending & "Shopping - Clothes" & "___0.xml")
                    x10.Close()
                    Dim x11 As StreamWriter
                    x11 = New StreamWriter(S2S_main.data1_dir_spending & "Shopping - Misc" & "___0.xml")
                    x11.Close()
                    Dim x12 As StreamWriter
                    x12 = New StreamWriter(S2S_main.data1_dir_spending & "Other" & "___0.xml")
                    x12.Close()
                    Dim x13 As StreamWriter
                    x13 = New StreamWriter(S2S_main.data1_dir_spending & "Cable" & "___0.xml")
                    x13.Close()
                    Dim x14 As StreamWriter
                    x14 = New StreamWriter(S2S_main.data1_dir_spending & "Insurance" & "___0.xml")
                    x14.Close()
                    Dim x15 As StreamWriter
                    x15 = New StreamWriter(S2S_main.data1_dir_saving & "Savings for Emergencies" & "___0.xml")
                    x15.Close()
                    Dim x16 As StreamWriter
                    x16 = New StreamWriter(S2S_main.data1_dir_saving & "Travel Savings" & "___0.xml")
                    x16.Close()
                    Dim x17 As StreamWriter
                    x17 = New StreamWriter(S2S_main.data1_dir_saving & "Saving to buy a car" & "___0.xml")
                    x17.Close()
                    Dim x18 As StreamWriter
                    x18 = New StreamWriter(S2S_main.data1_dir_saving & "Saving for a home downpayment" & "___0.xml")
                    x18.Close()
                    Dim x19 As StreamWriter
                    x19 = New StreamWriter(S2S_main.data1_dir_saving & "Saving for Education" & "___0.xml")
                    x19.Close()
                    Dim x20 As StreamWriter
                    x20 = New StreamWriter(S2S_main.data1_dir_saving & "Saving for a special item" & "___0.xml")
                    x20.Close()
                    Dim x21 As StreamWriter
                    x21 = New StreamWriter(S2S_main.data1_dir_saving & "Saving for Holiday spending" & "___0.xml")
                    x21.Close()
                    Dim x22 As StreamWriter
                    x22 = New StreamWriter(S2S_main.data1_dir_saving & "Saving for future" & "___0.xml")
                    x22.Close()
                    Dim x23 As StreamWriter
                    x23 = New StreamWriter(S2S_main.data1_dir_saving & "Other Savings" & "___0.xml")
                    x23.Close()
                End If
            End If

        End If
        Me.Close()
    End Sub
    ''' <summary>
    ''' Returns the text between the first "___" and the following ".xml", converted to Int32 on
    ''' return. For example, "Groceries___250.xml" yields "250" and then 250. A non-numeric amount
    ''' makes that conversion throw.
    ''' </summary>
    Private Function amt(ByVal str) As Int32
        Return str.Substring(str.IndexOf("___") + 3).Substring(0, str.Substring(str.IndexOf("___") + 3).IndexOf(".xml"))
    End Function
    ''' <summary>
    ''' Returns everything before the first "___", so "Travel Savings___500.xml" gives "Travel
    ''' Savings". Button1_Click uses this result both as a file-name prefix and as a search pattern.
    ''' </summary>
    Private Function desc(ByVal str) As String
        Return str.Substring(0, str.IndexOf("___"))
    End Function
    ''' <summary>
    ''' Closes the form without copying or creating anything.
    ''' </summary>
    Private Sub LinkLabel1_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel1.LinkClicked
        Me.Close()

    End Sub

    Private Sub new_month2_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Pressing Enter on the form runs Button1_Click.
        Me.AcceptButton = Button1
    End Sub
End Class
