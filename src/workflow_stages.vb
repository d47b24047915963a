Public Class workflow_stages

    ''' <summary>
    ''' The stage table is built before the to-do list. list_stages first tags any untagged record
    ''' files, so the counts and prefixes it shows already include them.
    ''' </summary>
    Private Sub workflow_stages_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Text = "Workflow Stages - " & dts1.app_name
        list_stages()
        fill_todo_list()
    End Sub

    Private Sub list_stages()

        ' The stages folder is created on demand, so the GetFiles call further down always has a
        ' folder to read.
        If Not System.IO.Directory.Exists(dts1.subdirkey & "stages/") Then
            System.IO.Directory.CreateDirectory(dts1.subdirkey & "stages/")
        End If
        Dim tw As System.Xml.XmlTextWriter
        ' Untagged files are later renamed with the "000-Unassigned" prefix, so this stage file
        ' must exist or those records would belong to no listed stage. The writer is closed
        ' without writing, which leaves an empty file.
        If Not System.IO.File.Exists(dts1.subdirkey & "stages/000-Unassigned.xml") Then
            tw = New System.Xml.XmlTextWriter(dts1.subdirkey & "stages/000-Unassigned.xml", Nothing)
            tw.Close()
        End If
        ' Any stage file named 00-Unassigned.xml is removed here, so it is never listed beside
        ' 000-Unassigned.
        If System.IO.File.Exists(dts1.subdirkey & "stages/00-Unassigned.xml") Then
            System.IO.File.Delete(dts1.subdirkey & "stages/00-Unassigned.xml")
        End If

        ' This runs before the rows are built, so each button count below already includes files
        ' that have just been tagged. Both the data folder and its enc subfolder are tagged,
        ' because later code pairs a record with a file of the same name in enc.
        rename_all_files_in_dir(dts1.subdir)
        rename_all_files_in_dir(dts1.subdir & "/enc")

        Dim objDirInfo As New System.IO.DirectoryInfo(dts1.subdirkey & "stages/")
        Dim ObjFilAry() As System.IO.FileInfo = objDirInfo.GetFiles("*.*")
        ' Rows follow the order set by clsCompareFileInfo. The add_stage prompt asks for a
        ' numbered prefix so that this order is meaningful.
        Array.Sort(ObjFilAry, New clsCompareFileInfo)
        Dim start_cnt As Integer = 0

        ' The panel is hidden while every row is removed and re-added, and shown again after the
        ' loop.
        TableLayoutPanel1.Visible = False
        TableLayoutPanel1.Controls.Clear()
        Dim fi As System.IO.FileInfo
        Dim LinkLabelDel As LinkLabel
        Dim ButtonStage As Button
        Dim LinkLabelPrint, LinkLabelMove, LinkLabelRen, LinkLabelAttach, LinkLabelTodo As LinkLabel

        ' Every control in a row is given the stage name as its Name. The shared handlers read
        ' sender.name to learn which stage was clicked.
        For Each fi In ObjFilAry
            LinkLabelDel = New LinkLabel
            LinkLabelDel.AutoSize = True
            ' Substring needs ".xml" in the name. A file in the stages folder without it makes
            ' IndexOf return -1, and Substring(0, -1) throws.
            LinkLabelDel.Name = fi.Name.Substring(0, fi.Name.IndexOf(".xml"))
            LinkLabelDel.ForeColor = Color.DarkMagenta
            AddHandler LinkLabelDel.LinkClicked, AddressOf delete_stage
            LinkLabelDel.Text = "Delete"
            LinkLabelDel.LinkBehavior = LinkBehavior.NeverUnderline
            LinkLabelDel.Font = New Font("Arial", 10, FontStyle.Regular)
            ' Only the first sorted stage file gets no Delete link, so that stage can't be removed
            ' from this form.
            If start_cnt > 0 Then
                TableLayoutPanel1.Controls.Add(LinkLabelDel, 0, start_cnt)
            End If

            LinkLabelRen = New LinkLabel
            LinkLabelRen.AutoSize = True
            LinkLabelRen.Name = fi.Name.Substring(0, fi.Name.IndexOf(".xml"))
            LinkLabelRen.ForeColor = Color.DarkMagenta
            AddHandler LinkLabelRen.LinkClicked, AddressOf rename_stage
            LinkLabelRen.Text = "Rename"
            LinkLabelRen.LinkBehavior = LinkBehavior.NeverUnderline
            LinkLabelRen.Font = New Font("Arial", 10, FontStyle.Regular)
            ' As with Delete, the first sorted stage gets no Rename link.
            If start_cnt > 0 Then
                TableLayoutPanel1.Controls.Add(LinkLabelRen, 1, start_cnt)
            End If

            ButtonStage = New Button
            ButtonStage.TextAlign = ContentAlignment.MiddleLeft
            ButtonStage.Name = fi.Name.Substring(0, fi.Name.IndexOf(".xml"))
            ButtonStage.ForeColor = Color.DarkMagenta
            AddHandler ButtonStage.Click, AddressOf add_data
            ' The count is the number of top-level files in subdir whose names start with the
            ' stage name and "_tg_".
            ButtonStage.Text = fi.Name.Substring(0, fi.Name.IndexOf(".xml")) & " (" & My.Computer.FileSystem.GetFiles(dts1.subdir, Microsoft.VisualBasic.FileIO.SearchOption.SearchTopLevelOnly, fi.Name.Substring(0, fi.Name.IndexOf(".xml")) & "_tg_*.*").Count & ")"
            ButtonStage.Font = New Font("Arial", 10, FontStyle.Regular)
            ButtonStage.Width = 300
            TableLayoutPanel1.Controls.Add(ButtonStage, 2, start_cnt)

            LinkLabelMove = New LinkLabel
            LinkLabelMove.AutoSize = True
            LinkLabelMove.Name = fi.Name.Substring(0, fi.Name.IndexOf(".xml"))
            LinkLabelMove.ForeColor = Color.DarkMagenta
            ' view_workflow opens the stage's records only when at least one "<stage>_tg_" file
            ' exists in the data folder.
            AddHandler LinkLabelMove.LinkClicked, AddressOf view_workflow
            LinkLabelMove.Text = "<--->"
            LinkLabelMove.Anchor = AnchorStyles.None
            LinkLabelMove.Font = New Font("Arial", 10, FontStyle.Regular)
            LinkLabelMove.LinkBehavior = LinkBehavior.NeverUnderline
            TableLayoutPanel1.Controls.Add(LinkLabelMove, 3, start_cnt)

            LinkLabelPrint = New LinkLabel
            LinkLabelPrint.AutoSize = True
            ' "_tg_" is appended so print_details can match "<stage>_tg_*" exactly. Without it,
            ' stage "01-A" would also print files of stage "01-AB".
            LinkLabelPrint.Name = fi.Name.Substring(0, fi.Name.IndexOf(".xml")) & "_tg_"
            LinkLabelPrint.ForeColor = Color.DarkMagenta
            AddHandler LinkLabelPrint.LinkClicked, AddressOf print_details
            LinkLabelPrint.Text = "Print"
            LinkLabelPrint.Anchor = AnchorStyles.None
            LinkLabelPrint.LinkBehavior = LinkBehavior.NeverUnderline
            LinkLabelPrint.Font = New Font("Arial", 10, FontStyle.Regular)
            TableLayoutPanel1.Controls.Add(LinkLabelPrint, 4, start_cnt)

            LinkLabelAttach = New LinkLabel
            LinkLabelAttach.AutoSize = True
            LinkLabelAttach.Name = fi.Name.Substring(0, fi.Name.IndexOf(".xml"))
            LinkLabelAttach.ForeColor = Color.DarkMagenta
            AddHandler LinkLabelAttach.LinkClicked, AddressOf attach_files
            LinkLabelAttach.Text = "Attach"
            LinkLabelAttach.Anchor = AnchorStyles.None
            LinkLabelAttach.LinkBehavior = LinkBehavior.NeverUnderline
            LinkLabelAttach.Font = New Font("Arial", 10, FontStyle.Regular)
            TableLayoutPanel1.Controls.Add(LinkLabelAttach, 5, start_cnt)

            LinkLabelTodo = New LinkLabel
            LinkLabelTodo.AutoSize = True
            LinkLabelTodo.Name = fi.Name.Substring(0, fi.Name.IndexOf(".xml"))
            LinkLabelTodo.ForeColor = Color.DarkMagenta
            AddHandler LinkLabelTodo.LinkClicked, AddressOf add_todo
            LinkLabelTodo.Text = "Add ToDo"
            LinkLabelTodo.Anchor = AnchorStyles.None
            LinkLabelTodo.LinkBehavior = LinkBehavior.NeverUnderline
            LinkLabelTodo.Font = New Font("Arial", 10, FontStyle.Regular)
            TableLayoutPanel1.Controls.Add(LinkLabelTodo, 6, start_cnt)


            ' start_cnt is both the table row and the "not first stage" test used above.
            start_cnt = start_cnt + 1

        Next


        TableLayoutPanel1.Visible = True

    End Sub

    ''' <summary>
    ''' Only top-level files are renamed. A file with no "_tg_" gets the default stage prefix, so
    ''' "notes.txt" becomes "000-Unassigned_tg_notes.txt". Files already tagged keep their names.
    ''' RenameFile throws if the new name is taken.
    ''' </summary>
    Private Sub rename_all_files_in_dir(ByVal dir As String)
        Dim objDirInfo As New System.IO.DirectoryInfo(dir)
        Dim ObjFilAry() As System.IO.FileInfo = objDirInfo.GetFiles("*.*")
        Dim fi As System.IO.FileInfo
        For Each fi In ObjFilAry
            If fi.Name.IndexOf("_tg_") = -1 Then
                My.Computer.FileSystem.RenameFile(fi.FullName, "000-Unassigned_tg_" & fi.Name)
            End If
        Next
    End Sub

    ''' <summary>
    ''' Puts a bold label in row 0 of the given column, the same row the first stage occupies.
    ''' </summary>
    Private Sub add_label(ByVal text As String, ByVal col_cnt As Integer)
        Dim lbl As New Label
        lbl.Text = text
        lbl.AutoSize = True
        lbl.Font = New Font("Arial", 10, FontStyle.Bold)
        TableLayoutPanel1.Controls.Add(lbl, col_cnt, 0)
    End Sub

    ''' <summary>
    ''' dts1 shows the data of the stage set in stage_name just before it opens modally.
    ''' </summary>
    Private Sub add_data(ByVal sender As System.Object, ByVal e As System.EventArgs)
        dts1.stage_name = sender.name
        dts1.ShowDialog()
    End Sub

    Private Sub view_workflow(ByVal sender As System.Object, ByVal e As System.EventArgs)
        DTS_move_cat.sel_stage = sender.name
        ' This counts the same files as the button text: records and attachments alike.
        If System.IO.Directory.GetFiles(dts1.subdir, sender.name & "_tg_" & "*.*").Length > 0 Then
            DTS_move_cat.ShowDialog()
        Else
            MsgBox("No detailed data records exist for this Stage, please add records using the button on the left")
        End If
    End Sub

    ''' <summary>
    ''' Cancelling InputBox returns "", and the &gt; "" test treats that as no input. An existing
    ''' name is refused rather than overwritten. The new stage is an empty file, so it starts with
    ''' no records.
    ''' </summary>
    Private Sub add_stage(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim stage_name As String = InputBox("New Stage Name, Prefix with numbering so sorting of stage is appropriate", , "")
        If stage_name > "" Then
            If Not System.IO.File.Exists(dts.subdirkey & "stages/" & stage_name & ".xml") Then
                Dim tw As New System.Xml.XmlTextWriter(dts.subdirkey & "stages/" & stage_name & ".xml", Nothing)
                tw.Close()
                list_stages()
            Else
                MsgBox("This Workflow stage already exists.")
            End If
        End If
    End Sub

    ''' <summary>
    ''' A stage is deleted only when no data file and no to-do file carries its prefix. Only then is
    ''' the user asked to confirm, and only the stage file itself is deleted.
    ''' </summary>
    Private Sub delete_stage(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim objDirInfo As New System.IO.DirectoryInfo(dts1.subdir)
        Dim cnt_files As System.IO.FileInfo() = objDirInfo.GetFiles(sender.name & "_tg_" & "*.*")
        If cnt_files.Count = 0 Then
            If System.IO.Directory.GetFiles(dts1.subdirkey & "todo\", sender.name & "_tg_" & "*.*").Length = 0 Then
                If MsgBox("Delete Stage? Ok to delete.", MsgBoxStyle.OkCancel) = MsgBoxResult.Ok Then
                    System.IO.File.Delete(dts1.subdirkey & "stages/" & sender.name & ".xml")
                    list_stages()
                End If
            Else
                MsgBox("Stage has ToDo tasks in it and so cannot be deleted. Please delete ToDo tasks and then try again")
            End If
        Else
            MsgBox("Stage has data records in it and so cannot be deleted. Please reassign all data to another Stage and then try again")
        End If
    End Sub

    Private Sub rename_stage(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim stage_name As String = ""

        ' The prompt starts with the current name. Cancel gives "", and keeping the same name is
        ' excluded by both branches, so in those cases nothing changes.
        stage_name = InputBox("Please enter new Stage name", sender.name, sender.name)

        ' A different name that already has a stage file is refused. Without this check, two
        ' stages would share the renamed records.
        If System.IO.File.Exists(dts1.subdirkey & "stages/" & stage_name & ".xml") And Not stage_name = sender.name Then
            MsgBox("This Workflow stage already exists.")
        ElseIf stage_name > "" And Not stage_name = sender.name Then
            My.Computer.FileSystem.RenameFile(dts1.subdirkey & "stages\" & sender.name & ".xml", stage_name & ".xml")
            Dim objDirInfo As New System.IO.DirectoryInfo(dts1.subdir)
            Dim cnt_files As System.IO.FileInfo() = objDirInfo.GetFiles(sender.name & "_tg_" & "*.*")
            If cnt_files.Count > 0 Then
                For Each fi In cnt_files
                    ' Only the part before "_tg_" is replaced. For example,
                    ' "010-Review_tg_Smith.xml" renamed to stage "020-Check" becomes
                    ' "020-Check_tg_Smith.xml".
                    My.Computer.FileSystem.RenameFile(fi.FullName, stage_name & fi.Name.Substring(fi.Name.IndexOf("_tg_")))
                Next
            End If

            objDirInfo = New System.IO.DirectoryInfo(dts1.subdir & "enc\")
            cnt_files = objDirInfo.GetFiles(sender.name & "_tg_" & "*.*")
            If cnt_files.Count > 0 Then
                For Each fi In cnt_files
                    My.Computer.FileSystem.RenameFile(fi.FullName, stage_name & fi.Name.Substring(fi.Name.IndexOf("_tg_")))
                Next
            End If

            objDirInfo = New System.IO.DirectoryInfo(dts1.subdirkey & "todo\")
            cnt_files = objDirInfo.GetFiles(sender.name & "_tg_" & "*.*")
            If cnt_files.Count > 0 Then
                For Each fi In cnt_files
                    My.Computer.FileSystem.RenameFile(fi.FullName, stage_name & fi.Name.Substring(fi.Name.IndexOf("_tg_")))
                Next
            End If

            subs.cd(dts1.subdirkey & "done\")
            objDirInfo = New System.IO.DirectoryInfo(dts1.subdirkey & "done\")
            cnt_files = objDirInfo.GetFiles(sender.name & "_tg_" & "*.*")
            If cnt_files.Count > 0 Then
                For Each fi In cnt_files
                    My.Computer.FileSystem.RenameFile(fi.FullName, stage_name & fi.Name.Substring(fi.Name.IndexOf("_tg_")))
                Next
            End If

            ' Both views are rebuilt, because button counts, control names and to-do Stage cells
            ' all carry the old name.
            list_stages()
            fill_todo_list()

        End If
    End Sub

    ''' <summary>
    ''' Writes a text report of one stage's files to the print folder, then opens it with the
    ''' program associated with .txt files. Each run overwrites the previous report.
    ''' </summary>
    Private Sub print_details(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim fp As New System.IO.StreamWriter(dts.maindirprint & "Print_Workflow_Details.txt")
        ' sender.name ends in "_tg_", so the text before it is the stage name used in the heading.
        fp.WriteLine(dts1.LabelApp.Text & " - " & (sender.name.ToString.Substring(0, sender.name.ToString.IndexOf("_tg_"))) & " as of " & Now())
        fp.WriteLine("")

        Dim objDirInfo As New System.IO.DirectoryInfo(dts.subdir)
        Dim ObjFilAry() As System.IO.FileInfo = objDirInfo.GetFiles(sender.name & "*.*")
        Array.Sort(ObjFilAry, New clsCompareFileInfo)

        Dim fi As System.IO.FileInfo
        For Each fi In ObjFilAry
            ' A file without ".xml" is listed as an attachment under the name after "_tg_". Record
            ' files are listed without the prefix or the extension.
            If fi.Name.ToString.IndexOf(".xml") = -1 Then
                fp.WriteLine(fi.Name.ToString.Substring(fi.Name.ToString.IndexOf("_tg_") + 4) & " - attachment")
            Else
                fp.WriteLine((fi.Name.ToString.Substring(fi.Name.ToString.IndexOf("_tg_") + 4).Substring(0, fi.Name.ToString.Substring(fi.Name.ToString.IndexOf("_tg_") + 4).ToString.IndexOf(".xml"))))
            End If

            ' For each child of the root element, the element name is printed with underscores
            ' shown as spaces, followed by its text. For example, <First_Name>Ann</First_Name>
            ' prints "First Name: Ann".
            If fi.Extension = ".xml" Then
                Dim objXmlDocument As New System.Xml.XmlDocument
                objXmlDocument.Load(fi.FullName)
                Dim xmlnode As System.Xml.XmlNode
                Dim i As Integer

                xmlnode = objXmlDocument.DocumentElement
                For i = 0 To xmlnode.ChildNodes.Count - 1
                    fp.Write("                  " & Replace(xmlnode.ChildNodes.Item(i).Name.ToString, "_", " ") & ": ")
                    ' A record counts as encrypted when a file of the same name exists in the enc
                    ' folder. Its values are decrypted only when dts.password is non-empty;
                    ' otherwise the stored text is printed as it is.
                    If System.IO.File.Exists(dts.subdir & "enc/" & fi.Name) Then
                        If dts.password > "" Then
                            fp.WriteLine(dts.SymmetricDecryption(xmlnode.ChildNodes.Item(i).InnerText.ToString))
                        Else
                            fp.WriteLine(xmlnode.ChildNodes.Item(i).InnerText.ToString)
                        End If
                    Else
                        fp.WriteLine(xmlnode.ChildNodes.Item(i).InnerText.ToString)
                    End If
                Next
                fp.WriteLine("")
            End If
        Next
        fp.Close()
        System.Diagnostics.Process.Start(dts.maindirprint & "Print_Workflow_Details.txt")
    End Sub

    Private Sub attach_files(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim filepath As String = sender.name & "_tg_"
        filepath = dts1.subdir & filepath
        Dim fd As New OpenFileDialog
        If fd.ShowDialog() = Windows.Forms.DialogResult.OK Then
            ' Extensions are compared exactly. Files ending in "xml" are refused because the print
            ' and record code treats every .xml file in the data folder as a record.
            If fd.FileName.Substring(fd.FileName.LastIndexOf(".") + 1) = "xml" Then
                MsgBox("Attachments cannot be .xml files.")
            Else
                filepath &= " " & fd.FileName.Substring(fd.FileName.LastIndexOf("\") + 1)
                If Not System.IO.File.Exists(filepath) Then
                    System.IO.File.Copy(fd.FileName, filepath)
                    MsgBox("File Attached successfully. To view attachments, click on Stage Button in Column 3")
                Else
                    MsgBox("File Already exists as an attachment to this stage, please select a different file.")
                End If
            End If
        End If
    End Sub

    Private Sub add_todo(ByVal sender As System.Object, ByVal e As System.EventArgs)
        todo2.stage_name = sender.name
        todo2.ShowDialog()
        fill_todo_list()
    End Sub

    Private Sub LinkLabel1_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel1.LinkClicked
        Me.Close()
    End Sub

    ''' <summary>
    ''' Opens the new-stage prompt.
    ''' </summary>
    Private Sub LinkLabel4_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel4.LinkClicked
        add_stage(sender, e)
    End Sub

    ''' <summary>
    ''' Like print_details, but over every file in the data folder. The stage name is written as a
    ''' heading whenever it differs from the previous file's. Each file name must contain "_tg_", or
    ''' Substring(0, -1) throws.
    ''' </summary>
    Private Sub LinkLabel5_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel5.LinkClicked
        Dim fp As New System.IO.StreamWriter(dts.maindirprint & "Print_all_Details.txt")
        fp.WriteLine(dts1.LabelApp.Text & " -  as of " & Now())
        fp.WriteLine("")

        Dim objDirInfo As New System.IO.DirectoryInfo(dts.subdir)
        Dim ObjFilAry() As System.IO.FileInfo = objDirInfo.GetFiles("*.*")
        Array.Sort(ObjFilAry, New clsCompareFileInfo)

        Dim fi As System.IO.FileInfo
        Dim sortbystagefirst As String = ""
        For Each fi In ObjFilAry
            ' Headings depend on the sort keeping a stage's files next to each other. If they are
            ' not adjacent, the same heading is written again.
            If fi.Name.ToString.Substring(0, fi.Name.ToString.IndexOf("_tg_")) <> sortbystagefirst Then
                fp.WriteLine(fi.Name.ToString.Substring(0, fi.Name.ToString.IndexOf("_tg_")))
                sortbystagefirst = fi.Name.ToString.Substring(0, fi.Name.ToString.IndexOf("_tg_"))
            End If

            If fi.Name.ToString.IndexOf(".xml") = -1 Then
                fp.WriteLine(vbTab & fi.Name.ToString.Substring(fi.Name.ToString.IndexOf("_tg_") + 4) & " - attachment")
            Else
                fp.WriteLine(vbTab & (fi.Name.ToString.Substring(fi.Name.ToString.IndexOf("_tg_") + 4).Substring(0, fi.Name.ToString.Substring(fi.Name.ToString.IndexOf("_tg_") + 4).ToString.IndexOf(".xml"))))
            End If

            If fi.Extension = ".xml" Then
                Dim objXmlDocument As New System.Xml.XmlDocument
                objXmlDocument.Load(fi.FullName)
                Dim xmlnode As System.Xml.XmlNode
                Dim i As Integer

                xmlnode = objXmlDocument.DocumentElement
                For i = 0 To xmlnode.ChildNodes.Count - 1
                    fp.Write(vbTab & vbTab & Replace(xmlnode.ChildNodes.Item(i).Name.ToString, "_", " ") & ": ")
                    If System.IO.File.Exists(dts.subdir & "enc/" & fi.Name) Then
                        If dts.password > "" Then
                            fp.WriteLine(dts.SymmetricDecryption(xmlnode.ChildNodes.Item(i).InnerText.ToString))
                        Else
                            fp.WriteLine(xmlnode.ChildNodes.Item(i).InnerText.ToString)
                        End If
                    Else
                        fp.WriteLine(xmlnode.ChildNodes.Item(i).InnerText.ToString)
                    End If
                Next
                fp.WriteLine("")
            End If
        Next
        fp.Close()
        System.Diagnostics.Process.Start(dts.maindirprint & "Print_all_Details.txt")
    End Sub

    ''' <summary>
    ''' Rebuilds the stage table, which also picks up files added to the folders since the last
    ''' build.
    ''' </summary>
    Private Sub LinkLabel2_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel2.LinkClicked
        list_stages()
    End Sub

    ''' <summary>
    ''' To-do file names follow "&lt;stage&gt;_tg_&lt;yyyy-MM-dd&gt;_&lt;description&gt;.xml". The
    ''' date starts 4 characters after "_tg_", and the description starts 15 characters after it: 4
    ''' for the tag, 10 for the date and 1 for the underscore.
    ''' </summary>
    Private Sub fill_todo_list()
        subs.cd(dts1.subdirkey & "todo/")
        Dim directory As New System.IO.DirectoryInfo(dts1.subdirkey & "todo/")
        Dim filelist As System.IO.FileInfo() = directory.GetFiles("*.*")
        Dim item As System.IO.FileInfo
        Dim NewCase As ListViewItem
        For Each item In filelist
            ' Untagged files get the default stage prefix first. A name whose 11th character is
            ' "-" is moved to the done folder; any other is renamed in place. Names shorter than
            ' 11 characters make this Substring throw.
            If item.Name.IndexOf("_tg_") = -1 Then
                If item.Name.Substring(10, 1) = "-" Then
                    My.Computer.FileSystem.MoveFile(item.FullName, dts1.subdirkey & "done/" & "000-Unassigned_tg_" & item.Name)
                Else
                    My.Computer.FileSystem.RenameFile(item.FullName, "000-Unassigned_tg_" & item.Name)
                End If
            End If
        Next

        Dim objDirInfo As New System.IO.DirectoryInfo(dts1.subdirkey & "todo/")
        Dim ObjFilAry() As System.IO.FileInfo = objDirInfo.GetFiles("*.*")
        Array.Sort(ObjFilAry, New ListSort(51))
        ListView1.Items.Clear()
        ListView1.Columns.Clear()
        ListView1.View = View.Details
        ListView1.Columns.Add("Status", 100, HorizontalAlignment.Left)
        ListView1.Columns.Add("Stage", 100, HorizontalAlignment.Left)
        ListView1.Columns.Add("Description", 200, HorizontalAlignment.Left)
        ListView1.Columns.Add("Due By", 75, HorizontalAlignment.Left)

        Dim sortbystagefirst As String = ""

        Dim i As Integer
        ' Only .xml files become rows. Column 0 holds the status, and the sub-items are 1 = stage,
        ' 2 = description, 3 = due date. Button2 and Button4 rebuild file names from these.
        For i = 0 To ObjFilAry.Count - 1
            If ObjFilAry(i).Extension = ".xml" Then
                ' Zero-padded yyyy-MM-dd strings sort in date order, so string comparison picks
                ' the bucket. The first test that matches wins. An item due in exactly 7 days is
                ' not below today+7, so it shows as "Within 30 days".
                If ObjFilAry(i).Name.Substring(ObjFilAry(i).Name.IndexOf("_tg_") + 4, 10) < Today.ToString("yyyy-MM-dd") Then
                    NewCase = ListView1.Items.Add("Past Due")
                    NewCase.BackColor = Color.Red
                ElseIf ObjFilAry(i).Name.Substring(ObjFilAry(i).Name.IndexOf("_tg_") + 4, 10) = Today.ToString("yyyy-MM-dd") Then
                    NewCase = ListView1.Items.Add("Due Today")
                    NewCase.BackColor = Color.Orange
                ElseIf ObjFilAry(i).Name.Substring(ObjFilAry(i).Name.IndexOf("_tg_") + 4, 10) = Today.AddDays(1).ToString("yyyy-MM-dd") Then
                    NewCase = ListView1.Items.Add("Due Tomorrow")
                ElseIf ObjFilAry(i).Name.Substring(ObjFilAry(i).Name.IndexOf("_tg_") + 4, 10) < Today.AddDays(7).ToString("yyyy-MM-dd") Then
                    NewCase = ListView1.Items.Add("Within 7 days")
                ElseIf ObjFilAry(i).Name.Substring(ObjFilAry(i).Name.IndexOf("_tg_") + 4, 10) < Today.AddDays(30).ToString("yyyy-MM-dd") Then
                    NewCase = ListView1.Items.Add("Within 30 days")
                Else
                    NewCase = ListView1.Items.Add("More than 30 days")
                End If
                NewCase.SubItems.Add(ObjFilAry(i).Name.Substring(0, ObjFilAry(i).Name.IndexOf("_tg_")))
                ' For example, if "_tg_" is at index 10 and ".xml" at index 40, the description
                ' starts at 25 and is 40 − 10 − 15 = 15 characters long.
                NewCase.SubItems.Add(ObjFilAry(i).Name.Substring(ObjFilAry(i).Name.IndexOf("_tg_") + 15, ObjFilAry(i).Name.IndexOf(".xml") - ObjFilAry(i).Name.IndexOf("_tg_") - 15))
                NewCase.SubItems.Add(ObjFilAry(i).Name.Substring(ObjFilAry(i).Name.IndexOf("_tg_") + 4, 10))
            End If
        Next

    End Sub

    ''' <summary>
    ''' Writes the reminder list in ListView order and opens it. A status or stage heading is
    ''' written only when it differs from the previous row's, or a new status begins.
    ''' </summary>
    Private Sub LinkLabel3_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel3.LinkClicked
        Dim fp As New System.IO.StreamWriter(dts1.maindirprint & "Print_Reminder.txt")
        fp.WriteLine(dts1.LabelApp.Text & " - To Do List as of " & Today)
        Dim sortbystagefirst As String = ""
        Dim sortbytagsecond As String = ""

        Dim i As Integer
        ' Rows are read in ListView order, which fill_todo_list sorted, so the heading checks
        ' group consecutive rows only.
        For i = 0 To ListView1.Items.Count - 1
            If Not sortbystagefirst = ListView1.Items(i).Text Then
                fp.WriteLine(vbCrLf & ListView1.Items(i).Text)
                sortbystagefirst = ListView1.Items(i).Text
                sortbytagsecond = ""
            End If
            If Not sortbytagsecond = ListView1.Items(i).SubItems(1).Text Then
                fp.WriteLine(vbTab & ListView1.Items(i).SubItems(1).Text)
                sortbytagsecond = ListView1.Items(i).SubItems(1).Text
            End If
            fp.WriteLine(vbTab & vbTab & ListView1.Items(i).SubItems(2).Text & " - Due By: " & ListView1.Items(i).SubItems(3).Text)
        Next

        fp.Close()
        System.Diagnostics.Process.Start(dts.maindirprint & "Print_Reminder.txt")
    End Sub

    ''' <summary>
    ''' Marks checked items as done by moving each file to the done folder. The due date in its name
    ''' is replaced with today's date.
    ''' </summary>
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        If ListView1.CheckedItems.Count > 0 Then
            Dim sourcefile, targetfile As String

            subs.cd(dts1.subdirkey & "done/")

            Dim itm As ListViewItem
            For Each itm In ListView1.CheckedItems
                ' The source path is rebuilt from the Stage, Due By and Description cells, so it
                ' matches only if the name follows the pattern fill_todo_list parsed.
                sourcefile = dts1.subdirkey & "todo/" & itm.SubItems(1).Text & "_tg_" & itm.SubItems(3).Text & "_" & itm.SubItems(2).Text & ".xml"
                targetfile = dts1.subdirkey & "done/" & itm.SubItems(1).Text & "_tg_" & Today.ToString("yyyy-MM-dd") & "_" & itm.SubItems(2).Text & ".xml"
                ' If the same stage and description was already completed today, the move is
                ' skipped and the item stays in the to-do list without a message.
                If Not System.IO.File.Exists(targetfile) Then
                    My.Computer.FileSystem.MoveFile(sourcefile, targetfile)
                End If
            Next
            fill_todo_list()
        Else
            MsgBox("Please select any item above and try again")
        End If
    End Sub

    ''' <summary>
    ''' Checked items are deleted only after a Yes answer. The path is rebuilt from the cells the
    ''' same way as in Button2, and DeleteFile throws if that file is not there.
    ''' </summary>
    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        If ListView1.CheckedItems.Count > 0 Then
            If MsgBox("Delete selected ToDo items? Please confirm.", MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                Dim itm As ListViewItem
                For Each itm In ListView1.CheckedItems
                    My.Computer.FileSystem.DeleteFile(dts1.subdirkey & "todo/" & itm.SubItems(1).Text & "_tg_" & itm.SubItems(3).Text & "_" & itm.SubItems(2).Text & ".xml")
                Next
                fill_todo_list()
            End If
        Else
            MsgBox("Please select any item above and try again")
        End If
    End Sub

    ''' <summary>
    ''' Writes a report of the done folder grouped by stage: a heading when the prefix changes, then
    ''' each item's completion date and description.
    ''' </summary>
    Private Sub LinkLabel6_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel6.LinkClicked
        subs.cd(dts1.subdirkey & "done/")
        Dim directory As New System.IO.DirectoryInfo(dts1.subdirkey & "done/")
        Dim filelist As System.IO.FileInfo() = directory.GetFiles("*.*")
        Array.Sort(filelist, New ListSort(51))

        Dim fp As New System.IO.StreamWriter(dts1.maindirprint & "Print_completed.txt")
        fp.WriteLine(dts1.LabelApp.Text & " - Completed Items List as of " & Today)

        Dim item As System.IO.FileInfo
        Dim sortbystagefirst As String = ""

        For Each item In filelist
            If item.Name.Substring(0, item.Name.IndexOf("_tg_")) <> sortbystagefirst Then
                fp.WriteLine(vbCrLf & item.Name.Substring(0, item.Name.IndexOf("_tg_")))
                sortbystagefirst = item.Name.Substring(0, item.Name.IndexOf("_tg_"))
            End If
            ' The offsets are those of the to-do names. The date after "_tg_" is the completion
            ' date that Button2 wrote, and every file here must contain both "_tg_" and ".xml".
            fp.WriteLine(vbTab & "Marked Completed on: " & item.Name.Substring(item.Name.IndexOf("_tg_") + 4, 10) & vbTab & item.Name.Substring(item.Name.IndexOf("_tg_") + 15, item.Name.IndexOf(".xml") - item.Name.IndexOf("_tg_") - 15))
        Next

        fp.Close()
        System.Diagnostics.Process.Start(dts.maindirprint & "Print_completed.txt")
    End Sub

    ''' <summary>
    ''' Opens a web page in the default browser, passing online_app_id in the query string.
    ''' </summary>
    Private Sub LinkLabel7_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel7.LinkClicked
        System.Diagnostics.Process.Start("http://www.onlinestore.example?src=downloadapp&app_id=" & dts1.online_app_id & "#online")
    End Sub
End Class
