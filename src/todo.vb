Imports System.IO

Public Class todo

    ''' <summary>
    ''' Decides whether a new item may be saved; Button1_Click sets it from the file-count limit and
    ''' check_key sets it from the unlock key.
    ''' </summary>
    Dim valid_key_todo As Boolean

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' The > "" test is a string comparison that is True for any non-empty text, so only
        ' non-empty text under 200 characters goes on.
        If TextBox1.Text > "" And TextBox1.Text.Length < 200 Then
            ' Every character outside A-Z, a-z and 0-9 becomes a space before the text goes into a
            ' file name, e.g. "Pay rent!" becomes "Pay rent ". The description then cannot hold
            ' path separators or dots that would upset the ".xml" parsing in fill_checklistboxes.
            Dim regexcleaned As New Text.RegularExpressions.Regex("[^A-Za-z0-9]")

            Dim di_todo As New IO.DirectoryInfo(dts.subdirkey & "todo/")
            Dim aryFi_todo As IO.FileInfo() = di_todo.GetFiles("*.*")
            ' Saving is refused once the folder holds more than dts.max_allowed files, so a folder
            ' with exactly that many still takes one more. Completed files count too, because
            ' GetFiles returns every file.
            If aryFi_todo.Count > dts.max_allowed Then
                valid_key_todo = False
                maxlimit.ShowDialog()
            Else
                valid_key_todo = True
            End If
            If valid_key_todo = True Then
                If Not IO.Directory.Exists(dts.subdirkey & "todo/") Then
                    IO.Directory.CreateDirectory(dts.subdirkey & "todo/")
                End If

                ' The DateTimePicker1 date plus the cleaned text form the item's identity, so an
                ' item with the same date and text is rejected rather than overwritten.
                If Not IO.File.Exists(dts.subdirkey & "todo/" & DateTimePicker1.Value.ToString("yyyy-MM-dd") & "_" & regexcleaned.Replace(TextBox1.Text, " ") & ".xml") Then
                    ' Nothing is written, so the file is empty and its name alone stores the item;
                    ' passing Nothing as the encoding leaves the writer on its default.
                    Dim writer As New Xml.XmlTextWriter(dts.subdirkey & "todo/" & DateTimePicker1.Value.ToString("yyyy-MM-dd") & "_" & regexcleaned.Replace(TextBox1.Text, " ") & ".xml", Nothing)
                    writer.Close()   ' finish the document
                    'copy to all folder
                    subs.cd(Applist.dir & "EvraNo Custom 1/")
                    subs.cd(Applist.dir & "EvraNo Custom 1/todoall/")

                    Dim writer2 As New Xml.XmlTextWriter(Applist.dir & "EvraNo Custom 1/todoall/" & DateTimePicker1.Value.ToString("yyyy-MM-dd") & "_" & regexcleaned.Replace(TextBox1.Text, " ") & ".xml", Nothing)
                    writer2.Close()  ' finish the document

                    ' Refreshes the list and summary so the new item shows at once.
                    fill_checklistboxes()

                Else
                    MsgBox("This Item already exists with the same date time.")
                End If
            End If
        Else
            MsgBox("Field cannot be blank and also cannot be greater than 200 characters.")
        End If
    End Sub

    ''' <summary>
    ''' Rebuilds the ListView with open items only and writes a text summary into RichTextBox1, with
    ''' one section for each checked box from CheckBox1 to CheckBox9. Items are read back from file
    ''' names: characters 0-9 are the date, character 10 is "_" (open) or "-" (completed), and the
    ''' description runs from index 11 up to ".xml".
    ''' </summary>
    Private Sub fill_checklistboxes()
        If Not IO.Directory.Exists(dts.subdirkey & "todo/") Then
            IO.Directory.CreateDirectory(dts.subdirkey & "todo/")
        End If

        Dim di_todo As New IO.DirectoryInfo(dts.subdirkey & "todo/")
        Dim aryFi_todo As IO.FileInfo() = di_todo.GetFiles("*.*")
        Dim tempstr As String
        ListView1.Items.Clear()
        ' Columns are cleared as well as items because this runs after every change, and adding
        ' the columns again each time would duplicate them.
        ListView1.Columns.Clear()
        ListView1.View = View.Details ' display as LISTVIEW    
        ListView1.Columns.Add("Due By", 100, HorizontalAlignment.Left)
        ListView1.Columns.Add("Description", 300, HorizontalAlignment.Left)

        For i = 0 To aryFi_todo.Count - 1
            ' For a name like yyyy-MM-dd_Pay rent.xml, Substring(0, 10) gives the Due By date and
            ' Substring(11, IndexOf(".xml") - 11) gives "Pay rent". Completed files have "-" here
            ' and are left out, so only open items can be checked.
            If aryFi_todo(i).Name.Substring(10, 1) = "_" Then
                Dim lvi As ListViewItem = ListView1.Items.Add(aryFi_todo(i).Name.Substring(0, 10))
                lvi.SubItems.Add(aryFi_todo(i).Name.Substring(11, aryFi_todo(i).Name.IndexOf(".xml") - 11))

            End If
        Next

        ' tempstr collects the whole summary; cntr numbers the items within each section.
        tempstr = ""
        Dim cntr As Integer
        cntr = 1

        'for past items
        If CheckBox1.Checked = True Then
            tempstr = tempstr & vbNewLine & vbNewLine & "Past Due" & vbNewLine
            For i = 0 To aryFi_todo.Count - 1
                ' Dates are compared as strings. The yyyy-MM-dd form puts the year first and pads
                ' month and day to two digits, so text order matches date order.
                If aryFi_todo(i).Name.Substring(0, 10) < Today.ToString("yyyy-MM-dd") And aryFi_todo(i).Name.Substring(10, 1) = "_" Then
                    tempstr = tempstr & vbNewLine & "          " & cntr & ") " & aryFi_todo(i).Name.Substring(11, aryFi_todo(i).Name.IndexOf(".xml") - 11) & " - Due By " & aryFi_todo(i).Name.Substring(0, 10)
                    cntr = cntr + 1
                End If
            Next
        End If

        'for today items
        If CheckBox2.Checked = True Then
            tempstr = tempstr & vbNewLine & vbNewLine & "Due Today - " & Today.ToString("yyyy-MM-dd") & vbNewLine
            ' Each section restarts its numbering at 1.
            cntr = 1
            For i = 0 To aryFi_todo.Count - 1
                If aryFi_todo(i).Name.Substring(0, 10) = Today.ToString("yyyy-MM-dd") And aryFi_todo(i).Name.Substring(10, 1) = "_" Then
                    tempstr = tempstr & vbNewLine & "          " & cntr & ") " & aryFi_todo(i).Name.Substring(11, aryFi_todo(i).Name.IndexOf(".xml") - 11) & " - Due By " & aryFi_todo(i).Name.Substring(0, 10)
                    cntr = cntr + 1
                End If
            Next
        End If

        'for tomorrow
        If CheckBox3.Checked = True Then
            tempstr = tempstr & vbNewLine & vbNewLine & "Due Tomorrow - " & Today.AddDays(1).ToString("yyyy-MM-dd") & vbNewLine
            cntr = 1
            For i = 0 To aryFi_todo.Count - 1
                If aryFi_todo(i).Name.Substring(0, 10) = Today.AddDays(1).ToString("yyyy-MM-dd") And aryFi_todo(i).Name.Substring(10, 1) = "_" Then
                    tempstr = tempstr & vbNewLine & "          " & cntr & ") " & aryFi_todo(i).Name.Substring(11, aryFi_todo(i).Name.IndexOf(".xml") - 11) & " - Due By " & aryFi_todo(i).Name.Substring(0, 10)
                    cntr = cntr + 1
                End If
            Next
        End If

        'for 2 days
        If CheckBox4.Checked = True Then
            tempstr = tempstr & vbNewLine & vbNewLine & "Due in 2 days - " & Today.AddDays(2).ToString("yyyy-MM-dd") & vbNewLine
            cntr = 1
            For i = 0 To aryFi_todo.Count - 1
                If aryFi_todo(i).Name.Substring(0, 10) = Today.AddDays(2).ToString("yyyy-MM-dd") And aryFi_todo(i).Name.Substring(10, 1) = "_" Then
                    tempstr = tempstr & vbNewLine & "          " & cntr & ") " & aryFi_todo(i).Name.Substring(11, aryFi_todo(i).Name.IndexOf(".xml") - 11) & " - Due By " & aryFi_todo(i).Name.Substring(0, 10)
                    cntr = cntr + 1
                End If
            Next
        End If

        'for 3 days
        If CheckBox5.Checked = True Then
            tempstr = tempstr & vbNewLine & vbNewLine & "Due in 3 days- " & Today.AddDays(3).ToString("yyyy-MM-dd") & vbNewLine

            cntr = 1
            For i = 0 To aryFi_todo.Count - 1
                If aryFi_todo(i).Name.Substring(0, 10) = Today.AddDays(3).ToString("yyyy-MM-dd") And aryFi_todo(i).Name.Substring(10, 1) = "_" Then
                    tempstr = tempstr & vbNewLine & "          " & cntr & ") " & aryFi_todo(i).Name.Substring(11, aryFi_todo(i).Name.IndexOf(".xml") - 11) & " - Due By " & aryFi_todo(i).Name.Substring(0, 10)
                    cntr = cntr + 1
                End If
            Next
        End If


        'for 4-7 days
        If CheckBox6.Checked = True Then
            ' Takes due dates after today+3 up to and including today+7, so it does not overlap
            ' the 3-days section; the heading shows only the end date.
            tempstr = tempstr & vbNewLine & vbNewLine & "Due in 4-7 days - " & Today.AddDays(7).ToString("yyyy-MM-dd") & vbNewLine
            cntr = 1
            For i = 0 To aryFi_todo.Count - 1
                If aryFi_todo(i).Name.Substring(0, 10) > Today.AddDays(3).ToString("yyyy-MM-dd") And aryFi_todo(i).Name.Substring(0, 10) <= Today.AddDays(7).ToString("yyyy-MM-dd") And aryFi_todo(i).Name.Substring(10, 1) = "_" Then
                    tempstr = tempstr & vbNewLine & "          " & cntr & ") " & aryFi_todo(i).Name.Substring(11, aryFi_todo(i).Name.IndexOf(".xml") - 11) & " - Due By " & aryFi_todo(i).Name.Substring(0, 10)
                    cntr = cntr + 1
                End If
            Next
        End If


        'for 8-30 days
        If CheckBox7.Checked = True Then
            tempstr = tempstr & vbNewLine & vbNewLine & "Due in 8-30 days - " & Today.AddDays(30).ToString("yyyy-MM-dd") & vbNewLine
            cntr = 1
            For i = 0 To aryFi_todo.Count - 1
                ' Takes due dates after today+7 up to and including today+30.
                If aryFi_todo(i).Name.Substring(0, 10) > Today.AddDays(7).ToString("yyyy-MM-dd") And aryFi_todo(i).Name.Substring(0, 10) <= Today.AddDays(30).ToString("yyyy-MM-dd") And aryFi_todo(i).Name.Substring(10, 1) = "_" Then
                    tempstr = tempstr & vbNewLine & "          " & cntr & ") " & aryFi_todo(i).Name.Substring(11, aryFi_todo(i).Name.IndexOf(".xml") - 11) & " - Due By " & aryFi_todo(i).Name.Substring(0, 10)
                    cntr = cntr + 1
                End If
            Next
        End If


        'for completed in last 30 days
        If CheckBox8.Checked = True Then
            tempstr = tempstr & vbNewLine & vbNewLine & "Completed in last 30 days - " & Today.AddDays(-30).ToString("yyyy-MM-dd") & vbNewLine
            cntr = 1
            For i = 0 To aryFi_todo.Count - 1
                ' Completed files carry the completion date given in Button2_Click, so this picks
                ' items finished from 30 days ago through today, both ends included.
                If aryFi_todo(i).Name.Substring(0, 10) <= Today.ToString("yyyy-MM-dd") And aryFi_todo(i).Name.Substring(0, 10) >= Today.AddDays(-30).ToString("yyyy-MM-dd") And aryFi_todo(i).Name.Substring(10, 1) = "-" Then
                    tempstr = tempstr & vbNewLine & "          " & cntr & ") " & aryFi_todo(i).Name.Substring(11, aryFi_todo(i).Name.IndexOf(".xml") - 11) & " - Completed on " & aryFi_todo(i).Name.Substring(0, 10)
                    cntr = cntr + 1
                End If
            Next
        End If

        'for all completed 
        If CheckBox9.Checked = True Then
            tempstr = tempstr & vbNewLine & vbNewLine & "All Completed - " & vbNewLine
            cntr = 1
            For i = 0 To aryFi_todo.Count - 1
                ' Lists every completed item, whatever its date.
                If aryFi_todo(i).Name.Substring(10, 1) = "-" Then
                    tempstr = tempstr & vbNewLine & "          " & cntr & ") " & aryFi_todo(i).Name.Substring(11, aryFi_todo(i).Name.IndexOf(".xml") - 11) & " - Completed on " & aryFi_todo(i).Name.Substring(0, 10)
                    cntr = cntr + 1
                End If
            Next
        End If

        ' If no box is checked, the summary is empty.
        RichTextBox1.Text = tempstr

    End Sub

    Private Sub todo_Disposed(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Disposed

    End Sub

    Private Sub todo_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Titles the form and fills the list once when it opens.
        Me.Text = dts.LabelApp.Text & " - To Do Lists and Reminders"
        fill_checklistboxes()
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        If ListView1.CheckedItems.Count > 0 Then

            If MessageBox.Show("This action cannot be undone. All checked items will be set to have been completed.", "Completed to do items", MessageBoxButtons.YesNo, MessageBoxIcon.None, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.Yes Then
                Dim toDoList As String
                Dim toDoListall As String
                For i As Integer = 0 To ListView1.CheckedItems.Count - 1
                    ' Completion works like a rename. A new empty file is created with the
                    ' DateTimePicker2 date and "-", then the open "_" file is deleted. The old
                    ' name is rebuilt from the ListView date and description, which were parsed
                    ' from that same file name, so it matches.
                    toDoList = dts.subdirkey & "todo/" & DateTimePicker2.Value.ToString("yyyy-MM-dd") & "-" & ListView1.CheckedItems(i).SubItems(1).Text & ".xml"

                    toDoListall = Applist.dir & "EvraNo Custom 1/todoall/" & DateTimePicker2.Value.ToString("yyyy-MM-dd") & "-" & ListView1.CheckedItems(i).SubItems(1).Text & ".xml"

                    ' If the same text was already completed on that date, nothing is done for
                    ' this item and the open file stays.
                    If Not IO.File.Exists(toDoList) Then

                        ' The completed file is created before the open one is deleted, so a
                        ' failure while creating leaves the item open rather than lost.
                        Dim writer As New Xml.XmlTextWriter(toDoList, Nothing)
                        writer.Close()   ' finish the document
                        'remove old item
                        If IO.File.Exists(dts.subdirkey & "todo/" & ListView1.CheckedItems(i).Text & "_" & ListView1.CheckedItems(i).SubItems(1).Text & ".xml") Then
                            IO.File.Delete(dts.subdirkey & "todo/" & ListView1.CheckedItems(i).Text & "_" & ListView1.CheckedItems(i).SubItems(1).Text & ".xml")

                        End If

                        'copy to all folder

                        Dim writer2 As New Xml.XmlTextWriter(toDoListall, Nothing)
                        writer2.Close()  ' finish the document
                        'remove from all folder

                        If IO.File.Exists(Applist.dir & "EvraNo Custom 1/todoall/" & ListView1.CheckedItems(i).Text & "_" & ListView1.CheckedItems(i).SubItems(1).Text & ".xml") Then
                            IO.File.Delete(Applist.dir & "EvraNo Custom 1/todoall/" & ListView1.CheckedItems(i).Text & "_" & ListView1.CheckedItems(i).SubItems(1).Text & ".xml")
                        End If

                    Else

                        MsgBox("An item with the same name" & ListView1.CheckedItems(i).Text & " and date is already marked as complete")
                    End If

                Next

                ' Refreshes once after all checked items are processed.
                fill_checklistboxes()

            End If


        Else

            MsgBox("Please check at least 1 item from the list above and try again.")
        End If
    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        fill_checklistboxes()
    End Sub

    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        If ListView1.CheckedItems.Count > 0 Then

            If MessageBox.Show("This action cannot be undone. All checked items will be deleted.", "Delete to do items", MessageBoxButtons.YesNo, MessageBoxIcon.None, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.Yes Then
                Dim fileremove As String
                Dim fileremoveall As String

                For i As Integer = 0 To ListView1.CheckedItems.Count - 1
                    ' Both copies of each checked open item are removed; the Exists checks skip a
                    ' missing copy instead of failing.
                    fileremove = dts.subdirkey & "todo/" & ListView1.CheckedItems(i).Text & "_" & ListView1.CheckedItems(i).SubItems(1).Text & ".xml"
                    fileremoveall = Applist.dir & "EvraNo Custom 1/todoall/" & ListView1.CheckedItems(i).Text & "_" & ListView1.CheckedItems(i).SubItems(1).Text & ".xml"

                    If IO.File.Exists(fileremove) Then
                        IO.File.Delete(fileremove)
                    End If

                    If IO.File.Exists(fileremoveall) Then
                        IO.File.Delete(fileremoveall)
                    End If
                Next

                fill_checklistboxes()

            End If


        Else

            MsgBox("Please check at least 1 item from the list above and try again.")
        End If
    End Sub

    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5.Click


        ' Constructing StreamWriter with a path replaces any earlier Print_Reminder.txt, so the
        ' file holds only the current summary.
        Dim objWriter As New System.IO.StreamWriter(dts.maindirprint & "Print_Reminder.txt")
        ' Today is joined with &, so it appears in the current culture's date format, unlike the
        ' yyyy-MM-dd dates in the summary lines.
        objWriter.WriteLine(dts.LabelApp.Text & " - To Do List as of " & Today)
        For i = 0 To RichTextBox1.Lines.Count - 1
            objWriter.WriteLine(RichTextBox1.Lines(i))
        Next
        objWriter.Close()
        ' Process.Start with a file path opens the file in the program associated with .txt files.
        System.Diagnostics.Process.Start(dts.maindirprint & "Print_Reminder.txt")

    End Sub

    ''' <summary>
    ''' Validates an unlock key and records the result in valid_key_todo. The key comes from the
    ''' first line of key.txt when that file exists, and otherwise from an InputBox prompt.
    ''' </summary>
    Public Sub check_key()

        Dim keyholder As String
        Dim num_1 As Integer
        Dim num_2 As Integer

        If IO.File.Exists(dts.subdirkey & "key.txt") Then

            Dim fs As FileStream = New FileStream(dts.subdirkey & "key.txt", FileMode.Open, FileAccess.Read)
            Dim sr As StreamReader = New StreamReader(fs)

            sr.BaseStream.Seek(0, SeekOrigin.Begin)
            keyholder = sr.ReadLine()
            sr.Close()
            fs.Close()

        Else
            keyholder = InputBox("Saving over 2 To do items for this App requires an unlock key." & vbCrLf & vbCrLf & "Key can be obtained from http://www.unlock-key.example")

        End If

        ' The key must be numeric and exactly 11 characters long.
        If IsNumeric(keyholder) And keyholder.Length = 11 Then

            ' The key splits into a 5-digit part and a 6-digit part, e.g. 12345678901 gives num_1
            ' = 12345 and num_2 = 678901; both fit in an Integer.
            num_1 = keyholder.Substring(0, 5)
            num_2 = keyholder.Substring(5, 6)

            ' The key passes when num_1 * dts.key_num / dts.key_den, computed as a Double and
            ' rounded to the nearest whole number by CInt, equals num_2.
            If CInt((num_1 * dts.key_num) / dts.key_den) = num_2 Then

                ' A key that came from the prompt is saved to key.txt so later calls read it
                ' without asking again. A key already read from the file is not rewritten.
                If Not IO.File.Exists(dts.subdirkey & "key.txt") Then
                    If Not IO.Directory.Exists(dts.subdir + "key/") Then
                        IO.Directory.CreateDirectory(dts.subdir + "key/")
                    End If

                    Dim fsa As FileStream = New FileStream(dts.subdirkey & "key.txt", FileMode.OpenOrCreate, FileAccess.Write)
                    Dim sra As StreamWriter = New StreamWriter(fsa)
                    sra.WriteLine(keyholder)
                    sra.Close()
                    fsa.Close()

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

    Private Sub LinkLabel1_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel1.LinkClicked
        ' Both link labels just close the form.
        Me.Close()

    End Sub

    Private Sub LinkLabel2_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel2.LinkClicked
        Me.Close()

    End Sub
End Class
