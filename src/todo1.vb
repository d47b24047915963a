Imports System
Imports Microsoft.VisualBasic
Imports System.IO
Imports System.Xml
Imports System.Math
Imports System.Windows.Forms
Imports System.Text.RegularExpressions
Imports Microsoft.VisualBasic.DateAndTime

Public Class todo1
    ''' <summary>
    ''' Gate for saving a new item. Button1_Click sets it from the file-count limit just before
    ''' testing it, and check_key sets it from the unlock-key check.
    ''' </summary>
    Dim valid_key_todo As Boolean
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click

        If TextBox1.Text > "" And TextBox1.Text.Length < 200 Then
            ' Every character outside A-Z, a-z and 0-9 becomes a space, so "Buy milk!" is stored
            ' as "Buy milk " and the description stays usable inside a file name. Two descriptions
            ' that differ only in punctuation therefore map to the same file.
            Dim rgx As New Regex("[^A-Za-z0-9]")
            Dim dirdet As New IO.DirectoryInfo(dts.subdirkey & "todo" & "/")
            Dim filelength As IO.FileInfo() = dirdet.GetFiles("*.*")
            If filelength.Count > dts.max_allowed Then
                valid_key_todo = False
                maxlimit.ShowDialog()
            Else
                valid_key_todo = True
            End If

            If valid_key_todo = True Then
                If Not System.IO.Directory.Exists(dts.subdirkey & "todo" & "/") Then
                    System.IO.Directory.CreateDirectory(dts.subdirkey & "todo" & "/")
                End If

                If Not System.IO.File.Exists(dts.subdirkey & "todo" & "/" & DateTimePicker1.Value.ToString("yyyy-MM-dd") & "_" & _
                                             rgx.Replace(TextBox1.Text, " ") & ".xml") Then
                    ' Opening and immediately closing the writer leaves an empty file; the item's
                    ' data is carried entirely by the file name, which fill_checklistboxes reads
                    ' back.
                    Dim newlsitem As XmlTextWriter = New XmlTextWriter(dts.subdirkey & "todo" & "/" & DateTimePicker1.Value.ToString("yyyy-MM-dd") & "_" & _
                                                                      rgx.Replace(TextBox1.Text, " ") & ".xml", Nothing)
                    newlsitem.Close()
                    subs.cd(Applist.dir & "EvraNo Custom 1/")
                    subs.cd(Applist.dir & "EvraNo Custom 1/" & "todoall" & "/")
                    Dim newlsitem2 As XmlTextWriter = New XmlTextWriter(Applist.dir & "EvraNo Custom 1/" & "todoall" & "/" & DateTimePicker1.Value.ToString("yyyy-MM-dd") & "_" & _
                                                                     rgx.Replace(TextBox1.Text, " ") & ".xml", Nothing)
                    newlsitem2.Close()
                    fill_checklistboxes()
                Else
                    MsgBox("This Item already exists with the same date time.")
                End If
            End If
        Else
            MsgBox("Field cannot be blank and also cannot be greater than 200 characters.")
        End If
    End Sub

    Private Sub fill_checklistboxes()
        Dim i, j, k, l, m, n, o, p, q, r As Integer
        Dim count1 As Integer
        If Not System.IO.Directory.Exists(dts.subdirkey & "todo" & "/") Then
            System.IO.Directory.CreateDirectory(dts.subdirkey & "todo" & "/")
        End If
        Dim todo_dir As New DirectoryInfo(dts.subdirkey & "todo" & "/")
        Dim todo_files As FileInfo() = todo_dir.GetFiles("*.*")
        Dim listitem2 As ListViewItem
        ' Columns are cleared along with the items so that repeated refreshes don't stack
        ' duplicate columns.
        ListView1.Items.Clear()
        ListView1.Columns.Clear()
        ListView1.View = View.Details
        ListView1.Columns.Add("Due By", 100, HorizontalAlignment.Left)
        ListView1.Columns.Add("Description", 300, HorizontalAlignment.Left)
        Dim txt_todo As String = ""

        ' Only pending files ("_" at index 10) go into the list view, so the complete and delete
        ' buttons act only on pending items.
        For i = 0 To todo_files.Count - 1 Step 1
            If todo_files(i).Name.Substring(10, 1) = "_" Then
                listitem2 = ListView1.Items.Add(todo_files(i).Name.Substring(0, 10))
                listitem2.SubItems.Add(todo_files(i).Name.Substring(11, todo_files(i).Name.IndexOf(".xml") - 11))
            End If
        Next

        ' Each checked section appends a heading and numbered lines to txt_todo, and count1
        ' restarts at 1 for each section.
        count1 = 1
        If CheckBox1.Checked = True Then
            txt_todo = txt_todo & vbCrLf & vbCrLf & "Past Due" & vbCrLf
            For i = 0 To todo_files.Count - 1 Step 1
                ' Dates are compared as strings, which orders them correctly because yyyy-MM-dd is
                ' fixed width with the most significant part first. Past due means strictly before
                ' today, so items due today fall only in the next section.
                If (todo_files(i).Name.Substring(0, 10) < Today.ToString("yyyy-MM-dd") And todo_files(i).Name.Substring(10, 1) = "_") Then
                    txt_todo = txt_todo & vbCrLf & "          " & count1 & ") " & todo_files(i).Name.Substring(11, todo_files(i).Name.IndexOf(".xml") - 11) & " - Due By " & todo_files(i).Name.Substring(0, 10)
                    count1 = count1 + 1
                End If
            Next
        End If

        If CheckBox2.Checked = True Then
            txt_todo = txt_todo & vbCrLf & vbCrLf & "Due Today - " & Today.ToString("yyyy-MM-dd") & vbCrLf
            count1 = 1
            For j = 0 To todo_files.Count - 1 Step 1
                If (todo_files(j).Name.Substring(0, 10) = Today.ToString("yyyy-MM-dd") And todo_files(j).Name.Substring(10, 1) = "_") Then
                    txt_todo = txt_todo & vbCrLf & "          " & count1 & ") " & todo_files(j).Name.Substring(11, todo_files(j).Name.IndexOf(".xml") - 11) & " - Due By " & todo_files(j).Name.Substring(0, 10)
                    count1 = count1 + 1
                End If
            Next
        End If

        If CheckBox3.Checked = True Then
            txt_todo = txt_todo & vbCrLf & vbCrLf & "Due Tomorrow - " & Today.AddDays(1).ToString("yyyy-MM-dd") & vbCrLf
            count1 = 1
            For k = 0 To todo_files.Count - 1 Step 1
                If (todo_files(k).Name.Substring(0, 10) = Today.AddDays(1).ToString("yyyy-MM-dd") And todo_files(k).Name.Substring(10, 1) = "_") Then
                    txt_todo = txt_todo & vbCrLf & "          " & count1 & ") " & todo_files(k).Name.Substring(11, todo_files(k).Name.IndexOf(".xml") - 11) & " - Due By " & todo_files(k).Name.Substring(0, 10)
                    count1 = count1 + 1
                End If
            Next
        End If

        If CheckBox4.Checked = True Then
            txt_todo = txt_todo & vbCrLf & vbCrLf & "Due in 2 days - " & Today.AddDays(2).ToString("yyyy-MM-dd") & vbCrLf
            count1 = 1
            For l = 0 To todo_files.Count - 1 Step 1
                If (todo_files(l).Name.Substring(0, 10) = Today.AddDays(2).ToString("yyyy-MM-dd") And todo_files(l).Name.Substring(10, 1) = "_") Then
                    txt_todo = txt_todo & vbCrLf & "          " & count1 & ") " & todo_files(l).Name.Substring(11, todo_files(l).Name.IndexOf(".xml") - 11) & " - Due By " & todo_files(l).Name.Substring(0, 10)
                    count1 = count1 + 1
                End If
            Next
        End If

        If CheckBox5.Checked = True Then
            txt_todo = txt_todo & vbCrLf & vbCrLf & "Due in 3 days- " & Today.AddDays(3).ToString("yyyy-MM-dd") & vbCrLf
            count1 = 1
            For m = 0 To todo_files.Count - 1 Step 1
                If (todo_files(m).Name.Substring(0, 10) = Today.AddDays(3).ToString("yyyy-MM-dd") And todo_files(m).Name.Substring(10, 1) = "_") Then
                    txt_todo = txt_todo & vbCrLf & "          " & count1 & ") " & todo_files(m).Name.Substring(11, todo_files(m).Name.IndexOf(".xml") - 11) & " - Due By " & todo_files(m).Name.Substring(0, 10)
                    count1 = count1 + 1
                End If
            Next
        End If

        If CheckBox6.Checked = True Then
            ' This window starts after the 3-day section (later than today+3) and runs to today+7
            ' inclusive, so the pending sections don't overlap. The heading shows only the upper
            ' date.
            txt_todo = txt_todo & vbCrLf & vbCrLf & "Due in 4-7 days - " & Today.AddDays(7).ToString("yyyy-MM-dd") & vbCrLf
            count1 = 1
            For n = 0 To todo_files.Count - 1 Step 1
                If (todo_files(n).Name.Substring(0, 10) > Today.AddDays(3).ToString("yyyy-MM-dd") And _
                todo_files(n).Name.Substring(0, 10) <= Today.AddDays(7).ToString("yyyy-MM-dd") And todo_files(n).Name.Substring(10, 1) = "_") Then
                    txt_todo = txt_todo & vbCrLf & "          " & count1 & ") " & todo_files(n).Name.Substring(11, todo_files(n).Name.IndexOf(".xml") - 11) & " - Due By " & todo_files(n).Name.Substring(0, 10)
                    count1 = count1 + 1
                End If
            Next
        End If

        If CheckBox7.Checked = True Then
            txt_todo = txt_todo & vbCrLf & vbCrLf & "Due in 8-30 days - " & Today.AddDays(30).ToString("yyyy-MM-dd") & vbCrLf
            count1 = 1
            For o = 0 To todo_files.Count - 1 Step 1
                ' Continues from the 7-day bound to 30 days inclusive. Pending items due later
                ' than that appear in the list view but in no report section.
                If (todo_files(o).Name.Substring(0, 10) > Today.AddDays(7).ToString("yyyy-MM-dd") And _
                todo_files(o).Name.Substring(0, 10) <= Today.AddDays(30).ToString("yyyy-MM-dd") And todo_files(o).Name.Substring(10, 1) = "_") Then
                    txt_todo = txt_todo & vbCrLf & "          " & count1 & ") " & todo_files(o).Name.Substring(11, todo_files(o).Name.IndexOf(".xml") - 11) & " - Due By " & todo_files(o).Name.Substring(0, 10)
                    count1 = count1 + 1
                End If
            Next
        End If

        If CheckBox8.Checked = True Then
            ' Selects completed files ("-" separator) whose completion date lies between today-30
            ' and today, both inclusive. An item completed with a future date in DateTimePicker2
            ' shows only under All Completed.
            txt_todo = txt_todo & vbCrLf & vbCrLf & "Completed in last 30 days - " & Today.AddDays(-30).ToString("yyyy-MM-dd") & vbCrLf
            count1 = 1
            For p = 0 To todo_files.Count - 1 Step 1
                If (todo_files(p).Name.Substring(0, 10) <= Today.ToString("yyyy-MM-dd") And _
                todo_files(p).Name.Substring(0, 10) >= Today.AddDays(-30).ToString("yyyy-MM-dd") And todo_files(p).Name.Substring(10, 1) = "-") Then
                    txt_todo = txt_todo & vbCrLf & "          " & count1 & ") " & todo_files(p).Name.Substring(11, todo_files(p).Name.IndexOf(".xml") - 11) & " - Completed on " & todo_files(p).Name.Substring(0, 10)
                    count1 = count1 + 1
                End If
            Next
        End If

        If CheckBox9.Checked = True Then
            txt_todo = txt_todo & vbCrLf & vbCrLf & "All Completed - " & vbCrLf
            count1 = 1
            For q = 0 To todo_files.Count - 1 Step 1
                ' Lists every completed file whatever its date, so when both completed boxes are
                ' checked it repeats items from the 30-day section.
                If (todo_files(q).Name.Substring(10, 1) = "-") Then
                    txt_todo = txt_todo & vbCrLf & "          " & count1 & ") " & todo_files(q).Name.Substring(11, todo_files(q).Name.IndexOf(".xml") - 11) & " - Completed on " & todo_files(q).Name.Substring(0, 10)
                    count1 = count1 + 1
                End If
            Next
        End If

        ' Replaces the whole report; with no boxes checked the box is emptied.
        RichTextBox1.Text = txt_todo

    End Sub

    Private Sub todo_Disposed(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Disposed

    End Sub

    ''' <summary>
    ''' Sets the title from dts.LabelApp and does the first fill.
    ''' </summary>
    Private Sub todo_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Text = dts.LabelApp.Text & " - To Do Lists and Reminders"
        fill_checklistboxes()

    End Sub

    ''' <summary>
    ''' Marks each checked item complete. It creates a "-" file dated by DateTimePicker2 (the
    ''' completion date, not the due date) in both folders and deletes the matching "_" files. The
    ''' list view's text and second subitem rebuild the pending name exactly, because they were cut
    ''' from that file name. If a completed file for the same date and description already exists,
    ''' the item stays pending and a message says so.
    ''' </summary>
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        If ListView1.CheckedItems.Count > 0 Then

            If MessageBox.Show("This action cannot be undone. All checked items will be set to have been completed.", _
                         "Completed to do items", MessageBoxButtons.YesNo, _
                         MessageBoxIcon.None, MessageBoxDefaultButton.Button2) = _
                         System.Windows.Forms.DialogResult.Yes Then

                For i As Integer = 0 To (ListView1.CheckedItems.Count - 1)
                    Dim del_fname As String = dts.subdirkey & "todo" & "/" & _
                        DateTimePicker2.Value.ToString("yyyy-MM-dd") & "-" & _
                        ListView1.CheckedItems(i).SubItems(1).Text & ".xml"
                    Dim del_fname1 As String = Applist.dir & "EvraNo Custom 1/" & "todoall" & "/" & _
                     DateTimePicker2.Value.ToString("yyyy-MM-dd") & "-" & _
                     ListView1.CheckedItems(i).SubItems(1).Text & ".xml"
                    If Not (File.Exists(del_fname)) Then
                        Dim newlsitem As XmlTextWriter = New XmlTextWriter(del_fname, _
                                                                   Nothing)
                        newlsitem.Close()
                        If File.Exists(dts.subdirkey & "todo" & "/" & ListView1.CheckedItems(i).Text & "_" & _
                                            ListView1.CheckedItems(i).SubItems(1).Text & ".xml") Then
                            File.Delete(dts.subdirkey & "todo" & "/" & ListView1.CheckedItems(i).Text & "_" & _
                             ListView1.CheckedItems(i).SubItems(1).Text & ".xml")
                        End If
                        Dim newlsitem2 As XmlTextWriter = New XmlTextWriter(del_fname1, _
                                                                Nothing)
                        newlsitem2.Close()
                        If File.Exists(Applist.dir & "EvraNo Custom 1/" & "todoall" & "/" & ListView1.CheckedItems(i).Text & "_" & _
                                        ListView1.CheckedItems(i).SubItems(1).Text & ".xml") Then
                            File.Delete(Applist.dir & "EvraNo Custom 1/" & "todoall" & "/" & ListView1.CheckedItems(i).Text & "_" & _
                            ListView1.CheckedItems(i).SubItems(1).Text & ".xml")
                        End If
                    Else
                        MsgBox("An item with the same name" & ListView1.CheckedItems(i).Text & " and date is already marked as complete")
                    End If
                Next
                ' Refreshes once after the loop. CheckedItems can be read by index inside the loop
                ' because the list view isn't rebuilt until this call.
                fill_checklistboxes()
            End If
        Else
            MsgBox("Please check at least 1 item from the list above and try again.")
        End If
    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        fill_checklistboxes()
    End Sub

    ''' <summary>
    ''' Deletes both copies of each checked pending item, rebuilding the file name from the due-date
    ''' column, "_" and the description column.
    ''' </summary>
    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        If ListView1.CheckedItems.Count > 0 Then


            If MessageBox.Show("This action cannot be undone. All checked items will be deleted.", _
                         "Delete to do items", MessageBoxButtons.YesNo, _
                         MessageBoxIcon.None, MessageBoxDefaultButton.Button2) = _
                         System.Windows.Forms.DialogResult.Yes Then

                For i As Integer = 0 To (ListView1.CheckedItems.Count - 1)
                    Dim del_fname As String = dts.subdirkey & "todo" & "/" & _
                    ListView1.CheckedItems(i).Text & "_" & _
                    ListView1.CheckedItems(i).SubItems(1).Text & ".xml"
                    Dim del_fname1 As String = Applist.dir & "EvraNo Custom 1/" & "todoall" & "/" & _
                    ListView1.CheckedItems(i).Text & "_" & _
                    ListView1.CheckedItems(i).SubItems(1).Text & ".xml"
                    If File.Exists(del_fname) Then
                        File.Delete(del_fname)
                    End If
                    If File.Exists(del_fname1) Then
                        File.Delete(del_fname1)
                    End If
                Next
                fill_checklistboxes()
            End If
        Else
            MsgBox("Please check at least 1 item from the list above and try again.")
        End If
    End Sub

    ''' <summary>
    ''' Writes a heading and the current report lines to Print_Reminder.txt, replacing any earlier
    ''' file, then opens it through the shell with the program associated with .txt files. It prints
    ''' the report as last shown, which reflects the last refresh rather than the folder's current
    ''' contents.
    ''' </summary>
    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5.Click
        Dim fs As New IO.StreamWriter(dts.maindirprint & "Print_Reminder.txt")
        fs.WriteLine(dts.LabelApp.Text & " - To Do List as of " & Today)
        For i As Integer = 0 To RichTextBox1.Lines.Count - 1
            fs.WriteLine(RichTextBox1.Lines(i))
        Next
        fs.Close()
        Process.Start(dts.maindirprint & "Print_Reminder.txt")
    End Sub

    ''' <summary>
    ''' Reads the first line of key.txt, or asks the user when that file is missing. The key must be
    ''' numeric and 11 characters long, and its first 5 digits times dts.key_num divided by
    ''' dts.key_den, rounded by CInt, must equal its last 6 digits. A valid typed key is saved to
    ''' key.txt so later checks don't prompt, and valid_key_todo records the outcome. A cancelled
    ''' prompt returns an empty string, which fails IsNumeric.
    ''' </summary>
    Sub check_key()
        Dim keytext As String
        If File.Exists(dts.subdirkey & "key.txt") Then
            Dim fs1 As New FileStream(dts.subdirkey & "key.txt", FileMode.Open, FileAccess.Read)
            Dim sr1 As New StreamReader(fs1)
            sr1.BaseStream.Seek(0, SeekOrigin.Begin)
            keytext = sr1.ReadLine()
            sr1.Close()
            fs1.Close()
        Else
            keytext = InputBox("Saving over 2 To do items for this App requires an unlock key." & vbCrLf & vbCrLf & _
            "Key can be obtained from http://www.EvraNo.example")
        End If
        If IsNumeric(keytext) And keytext.Length = 11 Then
            ' Splits the 11 characters into the 5-character and 6-character parts compared below.
            Dim temp11 As Integer = keytext.Substring(0, 5)
            Dim temp21 As Integer = keytext.Substring(5, 6)
            ' CInt rounds to the nearest integer, with halves going to the even value, so the
            ' comparison is against the rounded quotient rather than a truncated one.
            If CInt((temp11 * dts.key_num) / dts.key_den) = temp21 Then
                If Not File.Exists(dts.subdirkey & "key.txt") Then
                    If Not System.IO.Directory.Exists(dts.subdir & "key/") Then
                        System.IO.Directory.CreateDirectory(dts.subdir & "key/")
                    End If
                    Dim fs1 As New FileStream(dts.subdirkey & "key.txt", FileMode.OpenOrCreate, FileAccess.Write)
                    Dim sr1 As New StreamWriter(fs1)
                    sr1.WriteLine(keytext)
                    sr1.Close()
                    fs1.Close()
                End If
                valid_key_todo = True
            Else
                MsgBox("Invalid key. Record not saved")
                valid_key_todo = False
            End If
        Else
            MsgBox("Invalid key. Record not saved")
            valid_key_todo = False
        End If
    End Sub
    ''' <summary>
    ''' Both link labels only close the form.
    ''' </summary>
    Private Sub LinkLabel1_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel1.LinkClicked
        Me.Close()
    End Sub

    Private Sub LinkLabel2_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel2.LinkClicked
        Me.Close()
    End Sub
End Class
