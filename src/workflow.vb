''' <summary>
''' Manages workflow stages for the record files of the current data folder, using `dts` for its
''' paths, password and app label. Each stage is an empty XML file in the stages folder, and the
''' stage name is that file name before ".xml". A record belongs to a stage when its file name in
''' `dts.subdir` starts with "&lt;stage&gt;_tg_". Files without "_tg_" fall under "00-Unassigned".
''' `list_stages` fills both combo boxes, `fill_checklistboxes` builds one named checked list per
''' stage, and the move and print handlers find those lists by stage name, so the lists must be
''' rebuilt after any stage or file change.
''' </summary>
Public Class workflow

    ''' <summary>
    ''' Outer scrolling container that holds one panel per stage; it is reused and cleared on each
    ''' rebuild rather than recreated.
    ''' </summary>
    Private flp_main As New FlowLayoutPanel

    ''' <summary>
    ''' Number of stage files found by the most recent `list_stages` call.
    ''' </summary>
    Private stages_count As Integer

    Private Sub workflow_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Text = dts.LabelApp.Text + " - Folders / Workflow Management"

        ' `list_stages` runs first because it creates "00-Unassigned.xml" when missing, which
        ' guarantees `ComboBox1` has at least one item for the next line.
        list_stages()
        ComboBox1.SelectedItem = ComboBox1.Items(0)
        fill_checklistboxes()


    End Sub

    ''' <summary>
    ''' Rebuilds the stage display. For each stage file, in `clsCompareFileInfo` order, it adds a
    ''' panel with a bold label and a `CheckedListBox` whose `Name` is the stage name, then lists
    ''' that stage's records with the "&lt;stage&gt;_tg_" prefix removed.
    ''' </summary>
    Private Sub fill_checklistboxes()

        ' Both containers are cleared so repeated calls do not stack duplicate panels or leave
        ' lists for deleted stages.
        SplitContainer1.Panel2.Controls.Clear()
        flp_main.Controls.Clear()

        flp_main.Dock = DockStyle.Fill
        flp_main.FlowDirection = FlowDirection.LeftToRight
        SplitContainer1.Panel2.Controls.Add(flp_main)
        flp_main.AutoScroll = True
        flp_main.Focus()

        If Not IO.Directory.Exists(dts.subdirkey + "stages/") Then
            IO.Directory.CreateDirectory(dts.subdirkey + "stages/")
        End If
        Dim dir As New IO.DirectoryInfo(dts.subdirkey + "stages/")
        Dim files() As IO.FileInfo
        files = dir.GetFiles("*.*")

        Array.Sort(files, New clsCompareFileInfo)

        For x As Integer = 0 To files.Count - 1
            Dim flp_display As New System.Windows.Forms.FlowLayoutPanel
            ' Panels and labels get index-based names, so only the `CheckedListBox` carries the
            ' stage name that `Controls.Find` looks up later.
            flp_display.Name = "flp_" & x
            flp_display.FlowDirection = FlowDirection.TopDown
            flp_display.Width = "300"
            flp_display.Height = "125"
            flp_main.Controls.Add(flp_display)

            Dim Label_Stage_Name As New Label
            Label_Stage_Name.AutoSize = True
            Label_Stage_Name.Font = New System.Drawing.Font("Arial", 8, FontStyle.Bold)
            Label_Stage_Name.Name = "label_" & x
            Label_Stage_Name.Text = files(x).Name.Substring(0, files(x).Name.IndexOf(".xml"))
            flp_display.Controls.Add(Label_Stage_Name)

            Dim CheckedListBox1 As New CheckedListBox
            CheckedListBox1.CheckOnClick = True
            ' The stage name used as the control name is the key that `Button3`, `Button5` and
            ' `Button6` search for to read this stage's items.
            CheckedListBox1.Name = files(x).Name.Substring(0, files(x).Name.IndexOf(".xml"))
            CheckedListBox1.Width = "300"
            CheckedListBox1.Items.Clear()
            flp_display.Controls.Add(CheckedListBox1)

            Dim dir2 As New IO.DirectoryInfo(dts.subdir)
            Dim files2() As IO.FileInfo

            'ensures that the 00-Unassigned doesn't check for _tg_ to avoid not catching loose files that are not tagged
            If files(x).Name.Substring(0, files(x).Name.IndexOf(".xml")) = "00-Unassigned" Then
                ' The unassigned stage lists every file in the data folder; tagged ones are
                ' filtered out in the loop below.
                files2 = dir2.GetFiles("**.*")
            Else
                ' For a stage named "02-Review", the pattern is "02-Review_tg_*.*", which matches
                ' "02-Review_tg_client.xml".
                files2 = dir2.GetFiles(files(x).Name.Substring(0, files(x).Name.IndexOf(".xml")) & "_tg_*.*")
            End If

            ' Records are ordered with `ListSort`, using the sort setting held in `dts.sort_num`.
            Array.Sort(files2, New ListSort(dts.sort_num))
            For Each f In files2
                If files(x).Name.Substring(0, files(x).Name.IndexOf(".xml")) = "00-Unassigned" Then
                    'if loose files in the 00-Unassigned folder.
                    If f.Name.IndexOf("_tg_") = -1 Then
                        CheckedListBox1.Items.Add(f.Name)
                    End If
                Else
                    'for Workflow stage folders
                    CheckedListBox1.Items.Add(f.Name.Substring(f.Name.IndexOf("_tg_") + 4))
                End If
            Next
        Next

    End Sub

    ''' <summary>
    ''' Ensures the stages folder and "00-Unassigned.xml" exist, then loads every stage name into
    ''' both combo boxes in `clsCompareFileInfo` order.
    ''' </summary>
    Private Sub list_stages()
        If Not IO.Directory.Exists(dts.subdirkey + "stages/") Then
            IO.Directory.CreateDirectory(dts.subdirkey + "stages/")
        End If
        If Not IO.File.Exists(dts.subdirkey + "stages/" + "00-Unassigned.xml") Then
            ' Opening and closing the writer creates an empty file; the stage is defined by the
            ' file's existence, not by its content.
            Dim xmlDocwriter = New System.Xml.XmlTextWriter(dts.subdirkey + "stages/" + "00-Unassigned.xml", Nothing)
            xmlDocwriter.Close()
        End If
        Dim dir As New IO.DirectoryInfo(dts.subdirkey + "stages/")
        Dim files() As IO.FileInfo
        files = dir.GetFiles("*.*")

        Array.Sort(files, New clsCompareFileInfo)

        ComboBox1.Items.Clear()
        ComboBox2.Items.Clear()

        ' Stores the count of stage files, "00-Unassigned" included, found by this call.
        stages_count = files.Count

        For Each f In files
            ' The name is cut at the first ".xml", so each file here is expected to contain ".xml"
            ' in its name.
            ComboBox1.Items.Add(f.Name.Substring(0, f.Name.IndexOf(".xml")))
            ComboBox2.Items.Add(f.Name.Substring(0, f.Name.IndexOf(".xml")))
        Next
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' Comparing with "" using `>` is true for any non-empty text.
        If ComboBox2.Text > "" Then
            ' adds a Workflow stage folder
            If Not IO.Directory.Exists(dts.subdirkey + "stages/") Then
                IO.Directory.CreateDirectory(dts.subdirkey + "stages/")
            End If
            ' A stage is added only when no file of that name exists; afterward both the combo
            ' boxes and the lists are rebuilt so they show the new stage.
            If Not IO.File.Exists(dts.subdirkey + "stages/" + ComboBox2.Text + ".xml") Then
                Dim xmlDocwriter = New System.Xml.XmlTextWriter(dts.subdirkey + "stages/" + ComboBox2.Text + ".xml", Nothing)
                xmlDocwriter.Close()
                MsgBox("Stage Added")
                list_stages()
                fill_checklistboxes()
            Else
                MsgBox("This Workflow stage already exists.")
            End If
        Else
            MsgBox("Field cannot be blank")
        End If
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        If ComboBox2.Text > "" Then
            'delete a workflow stage folder
            If ComboBox2.Text <> "00-Unassigned" Then
                If IO.File.Exists(dts.subdirkey + "stages/" + ComboBox2.Text + ".xml") Then
                    Dim dir As New IO.DirectoryInfo(dts.subdir)
                    Dim files() As IO.FileInfo
                    ' Counts files tagged with this stage; a stage with any record in it is kept.
                    files = dir.GetFiles(ComboBox2.Text + "_tg_*.*")

                    If files.Count = 0 Then
                        If MsgBox("Delete Stage? Ok to delete.", MsgBoxStyle.OkCancel) = MsgBoxResult.Ok Then
                            IO.File.Delete(dts.subdirkey + "stages/" + ComboBox2.Text + ".xml")
                            MsgBox("Stage Deleted")
                            ' The text is cleared before the rebuild because `list_stages` empties
                            ' the combo box items.
                            ComboBox2.Text = ""
                            list_stages()
                            fill_checklistboxes()
                        End If
                    Else
                        MsgBox("Stage has data records in it and so cannot be deleted. Please reassign all data to another folder and then try again")
                    End If
                Else
                    MsgBox("This Workflow stage doesn't exist.")
                End If
            Else
                MsgBox("00-Unassigned Stage cannot be deleted")
            End If
        Else
            MsgBox("Field cannot be blank")
        End If
    End Sub

    ''' <summary>
    ''' Moves every checked record to the stage chosen in `ComboBox1` by renaming its file. It
    ''' depends on `fill_checklistboxes` having created a list named after each stage file.
    ''' </summary>
    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        'move data records
        If ComboBox1.Text > "" Then

            Dim dir As New IO.DirectoryInfo(dts.subdirkey + "stages/")
            Dim files() As IO.FileInfo
            files = dir.GetFiles("*.*")

            Array.Sort(files, New clsCompareFileInfo)

            For x As Integer = 0 To files.Count - 1

                Dim find_me() As Control
                ' Looks up the stage's list by its name; the first match is taken as that stage's
                ' `CheckedListBox`.
                find_me = flp_main.Controls.Find(files(x).Name.Substring(0, files(x).Name.IndexOf(".xml")), True)
                Dim CheckedListBox1 As CheckedListBox
                CheckedListBox1 = find_me(0)
                If CheckedListBox1.CheckedItems.Count > 0 Then
                    For y As Integer = 0 To CheckedListBox1.CheckedItems.Count - 1

                        Dim new_file As String
                        Dim old_file As String

                        ' Four cases build the names. Unassigned to unassigned gives identical
                        ' names, so the copy below is skipped. Moving "client.xml" from
                        ' "02-Review" to "03-Done" gives old "02-Review_tg_client.xml" and new
                        ' "03-Done_tg_client.xml". Moving to "00-Unassigned" drops the prefix,
                        ' giving new "client.xml".
                        If files(x).Name.Substring(0, files(x).Name.IndexOf(".xml")) = "00-Unassigned" And ComboBox1.SelectedItem.ToString = "00-Unassigned" Then
                            new_file = CheckedListBox1.CheckedItems(y).ToString
                            old_file = CheckedListBox1.CheckedItems(y).ToString
                        ElseIf files(x).Name.Substring(0, files(x).Name.IndexOf(".xml")) = "00-Unassigned" Then
                            new_file = ComboBox1.SelectedItem.ToString + "_tg_" + CheckedListBox1.CheckedItems(y).ToString
                            old_file = CheckedListBox1.CheckedItems(y).ToString
                        ElseIf ComboBox1.SelectedItem.ToString = "00-Unassigned" Then
                            new_file = CheckedListBox1.CheckedItems(y).ToString
                            old_file = CheckedListBox1.Name + "_tg_" + CheckedListBox1.CheckedItems(y).ToString
                        Else
                            new_file = ComboBox1.SelectedItem.ToString + "_tg_" + CheckedListBox1.CheckedItems(y).ToString
                            old_file = CheckedListBox1.Name + "_tg_" + CheckedListBox1.CheckedItems(y).ToString
                        End If

                        ' The file is moved only when the target name is free and the source
                        ' exists; otherwise that item is left as it is, with no message.
                        If Not IO.File.Exists(dts.subdir + new_file) And IO.File.Exists(dts.subdir + old_file) Then
                            IO.File.Copy(dts.subdir + old_file, dts.subdir + new_file)
                            IO.File.Delete(dts.subdir + old_file)
                        End If

                        'copy encrypted file too, if it exists
                        If Not IO.File.Exists(dts.subdir + "enc/" + new_file) And IO.File.Exists(dts.subdir + "enc/" + old_file) Then
                            IO.File.Copy(dts.subdir + "enc/" + old_file, dts.subdir + "enc/" + new_file)
                            IO.File.Delete(dts.subdir + "enc/" + old_file)
                        End If
                    Next  'for y
                End If
            Next ' for x
            ' Rebuilt because the moved files now match different stage patterns.
            fill_checklistboxes()
        Else
            MsgBox("Please select a folder to move to")
        End If
    End Sub

    ''' <summary>
    ''' Writes a text summary listing each non-empty stage and its items, then opens the file with
    ''' the program the system associates with ".txt".
    ''' </summary>
    Private Sub Button5_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5.Click
        'print summary
        Dim objWriter As New System.IO.StreamWriter(dts.maindirprint + "Print_Workflow_Summary.txt")
        objWriter.WriteLine(dts.LabelApp.Text + " as of " + Now)
        objWriter.WriteLine("")

        Dim dir As New IO.DirectoryInfo(dts.subdirkey + "stages/")
        Dim files() As IO.FileInfo
        files = dir.GetFiles("*.*")

        Array.Sort(files, New clsCompareFileInfo)

        For x As Integer = 0 To files.Count - 1

            Dim find_me() As Control
            find_me = flp_main.Controls.Find(files(x).Name.Substring(0, files(x).Name.IndexOf(".xml")), True)
            Dim CheckedListBox1 As CheckedListBox
            CheckedListBox1 = find_me(0)
            If CheckedListBox1.Items.Count > 0 Then
                If files(x).Name.ToString.IndexOf(".xml") = -1 Then
                    objWriter.WriteLine(files(x).Name.ToString)
                Else
                    objWriter.WriteLine(files(x).Name.ToString.Substring(0, files(x).Name.ToString.IndexOf(".xml")))
                End If
                For jj As Integer = 0 To CheckedListBox1.Items.Count - 1
                    If CheckedListBox1.Items(jj).ToString.IndexOf(".xml") = -1 Then
                        ' Items without ".xml" are reported as attachments; records are shown
                        ' without their extension.
                        objWriter.WriteLine("   " + CheckedListBox1.Items(jj).ToString + " - attachment")
                    Else
                        objWriter.WriteLine("   " + CheckedListBox1.Items(jj).ToString.Substring(0, CheckedListBox1.Items(jj).ToString.IndexOf(".xml")))
                    End If
                Next ' for jj
                objWriter.WriteLine("")
            End If
        Next ' for x
        objWriter.Close()
        System.Diagnostics.Process.Start(dts.maindirprint + "Print_Workflow_Summary.txt")

    End Sub

    ''' <summary>
    ''' Like the summary, but each XML record is loaded and every child element of its root is
    ''' written as "name: text".
    ''' </summary>
    Private Sub Button6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button6.Click
        'print details

        Dim objWriter As New System.IO.StreamWriter(dts.maindirprint + "Print_Workflow_Details.txt")
        objWriter.WriteLine(dts.LabelApp.Text + " as of " + Now)
        objWriter.WriteLine("")

        Dim dir As New IO.DirectoryInfo(dts.subdirkey + "stages/")
        Dim files() As IO.FileInfo
        files = dir.GetFiles("*.*")

        Array.Sort(files, New clsCompareFileInfo)

        For x As Integer = 0 To files.Count - 1

            Dim find_me() As Control
            find_me = flp_main.Controls.Find(files(x).Name.Substring(0, files(x).Name.IndexOf(".xml")), True)
            Dim CheckedListBox1 As CheckedListBox
            CheckedListBox1 = find_me(0)
            If CheckedListBox1.Items.Count > 0 Then
                If files(x).Name.ToString.IndexOf(".xml") = -1 Then
                    objWriter.WriteLine(files(x).Name.ToString)
                Else
                    objWriter.WriteLine(files(x).Name.ToString.Substring(0, files(x).Name.ToString.IndexOf(".xml")))
                End If


                For jj As Integer = 0 To CheckedListBox1.Items.Count - 1

                    Dim func_filename As String
                    If files(x).Name.Substring(0, files(x).Name.IndexOf(".xml")) = "00-Unassigned" Then
                        func_filename = CheckedListBox1.Items(jj).ToString
                    Else
                        ' Restores the full file name on disk from the displayed name, as in the
                        ' move handler.
                        func_filename = CheckedListBox1.Name + "_tg_" + CheckedListBox1.Items(jj).ToString
                    End If

                    ' Only the text after the last dot is compared, so "report.xml" and "a.b.xml"
                    ' are both parsed as records.
                    If func_filename.Substring(func_filename.LastIndexOf(".") + 1) = "xml" Then

                        objWriter.WriteLine("         " + CheckedListBox1.Items(jj).ToString.Substring(0, CheckedListBox1.Items(jj).ToString.IndexOf(".xml")))

                        Dim doc As New System.Xml.XmlDocument
                        ' With no resolver set, external resources referenced by a record are not
                        ' fetched while it loads.
                        doc.XmlResolver = Nothing

                        doc.Load(dts.subdir + func_filename)
                        Dim root As System.Xml.XmlNode = doc.DocumentElement
                        For xx As Integer = 0 To root.ChildNodes.Count() - 1
                            ' Underscores in element names are shown as spaces, so "Due_Date" is
                            ' printed as "Due Date".
                            objWriter.Write("                  " + Replace(root.ChildNodes.Item(xx).Name.ToString(), "_", " ") + ": ")
                            ' Values are decrypted only when an "enc/" copy of the record exists
                            ' and a password has been entered; otherwise the stored text is
                            ' written unchanged.
                            If IO.File.Exists(dts.subdir + "enc/" + func_filename) Then
                                If dts.password > "" Then
                                    objWriter.WriteLine(dts.SymmetricDecryption(root.ChildNodes.Item(xx).InnerText.ToString()))
                                Else
                                    objWriter.WriteLine(root.ChildNodes.Item(xx).InnerText.ToString())
                                End If
                            Else
                                objWriter.WriteLine(root.ChildNodes.Item(xx).InnerText.ToString())
                            End If

                        Next
                        objWriter.WriteLine("")
                    Else
                        objWriter.WriteLine("         " + CheckedListBox1.Items(jj).ToString + " - attachment")
                    End If
                Next ' for jj
                objWriter.WriteLine("")
            End If

        Next ' for x
        objWriter.Close()
        ' Opens the finished report after the writer is closed, so the whole file is on disk.
        System.Diagnostics.Process.Start(dts.maindirprint + "Print_Workflow_Details.txt")


    End Sub

    Private Sub LinkLabel1_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel1.LinkClicked
        ' Refreshes the main list in `dts` before closing, so moved or renamed records show there.
        dts.fill_list()
        Me.Close()
    End Sub

    Private Sub LinkLabel2_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel2.LinkClicked
        ' Same refresh-and-close path as the other link.
        dts.fill_list()
        Me.Close()
    End Sub

End Class
