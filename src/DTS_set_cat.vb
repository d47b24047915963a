' Manages workflow categories, each kept as an XML file named after the category in a stages
' folder, and ties record files to a category through a name prefix ending in "_tg_". Loading the
' form runs list_stages, which prepares the folder and the default 000-Unassigned category, tags
' untagged records with that category, and rebuilds a table with one row per category file. The
' Delete and Rename links in each row carry the category name in their Name property, and
' delete_stage and rename_stage read it back from the sender. Each add, delete or rename that
' changes the folder ends by calling list_stages again, so the table matches the files on disk.
Imports System.Xml
Imports System.IO

Public Class DTS_set_cat
    Private Sub DTS_set_cat_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        Me.Text = dts1.app_name & " - Folders"
        list_stages()

    End Sub
    ''' <summary>
    ''' Rebuilds the category table from scratch. Row 0 shows only a name, so the first file in
    ''' sorted order cannot be deleted or renamed from here. Each later row has Delete in column 1
    ''' and Rename in column 2.
    ''' </summary>
    Private Sub list_stages()
        If Not Directory.Exists(dts1.subdirkey & "stages/") Then
            Directory.CreateDirectory(dts1.subdirkey & "stages/")
        End If

        ' Creating and closing the writer without writing anything leaves an empty file, which is
        ' enough for 000-Unassigned to be listed as a category.
        If Not File.Exists(dts1.subdirkey & "stages/" & "000-Unassigned.xml") Then
            Dim xmlDOC As New System.Xml.XmlTextWriter(dts1.subdirkey & "stages/" & "000-Unassigned.xml", Nothing)
            xmlDOC.Close()
        End If
        ' A 00-Unassigned.xml file is removed on every load, which leaves 000-Unassigned.xml as
        ' the category that untagged records are moved into.
        If File.Exists(dts1.subdirkey & "stages/" & "00-Unassigned.xml") Then
            File.Delete(dts1.subdirkey & "stages/" & "00-Unassigned.xml")
        End If

        ' Records are tagged before the list is built so that every record file carries a category
        ' prefix. Both the records folder and its enc subfolder are tagged.
        rename_all_files_in_dir(dts1.subdir)
        rename_all_files_in_dir(dts1.subdir & "/enc")

        Dim di As New IO.DirectoryInfo(dts1.subdirkey & "stages/")
        Dim aryFi As IO.FileInfo() = di.GetFiles("*.*")
        Dim fi As IO.FileInfo

        ' Sorting with clsCompareFileInfo fixes the row order, and so decides which file lands in
        ' the link-less row 0.
        Array.Sort(aryFi, New clsCompareFileInfo())
        Dim row As Integer = 0
        ' Hiding the panel while controls are cleared and added stops it from laying out and
        ' repainting after each control.
        TableLayoutPanel1.Visible = False
        TableLayoutPanel1.Controls.Clear()  ' clear controls from TableLayout
        For Each fi In aryFi
            Dim LinkLabelDel As New LinkLabel

            LinkLabelDel.AutoSize = True
            ' The name is the text before the first ".xml", so "010-Review.xml" gives
            ' "010-Review". delete_stage and rename_stage rely on this value matching both the
            ' category file and the record prefix.
            LinkLabelDel.Name = fi.Name.Substring(0, fi.Name.IndexOf(".xml"))
            LinkLabelDel.ForeColor = Color.DarkMagenta
            AddHandler LinkLabelDel.LinkClicked, AddressOf delete_stage
            LinkLabelDel.Text = "Delete"
            LinkLabelDel.LinkBehavior = LinkBehavior.NeverUnderline
            LinkLabelDel.Font = New Font("Arial", 10, FontStyle.Regular)
            If row > 0 Then TableLayoutPanel1.Controls.Add(LinkLabelDel, 1, row)

            Dim LinkLabelRen As New LinkLabel

            LinkLabelRen.AutoSize = True
            LinkLabelRen.Name = fi.Name.Substring(0, fi.Name.IndexOf(".xml"))
            LinkLabelRen.ForeColor = Color.DarkMagenta
            AddHandler LinkLabelRen.LinkClicked, AddressOf rename_stage
            LinkLabelRen.Text = "Rename"
            LinkLabelRen.LinkBehavior = LinkBehavior.NeverUnderline
            LinkLabelRen.Font = New Font("Arial", 10, FontStyle.Regular)
            If row > 0 Then TableLayoutPanel1.Controls.Add(LinkLabelRen, 2, row)

            Dim LabelStageName As New Label

            LabelStageName.TextAlign = ContentAlignment.MiddleLeft
            LabelStageName.Name = fi.Name.Substring(0, fi.Name.IndexOf(".xml"))
            LabelStageName.ForeColor = Color.DarkMagenta
            LabelStageName.Text = fi.Name.Substring(0, fi.Name.IndexOf(".xml"))
            LabelStageName.Font = New Font("Arial", 10, FontStyle.Regular)
            LabelStageName.Width = 300
            TableLayoutPanel1.Controls.Add(LabelStageName, 0, row)
            row += 1
        Next
        TableLayoutPanel1.Visible = True
    End Sub
    ''' <summary>
    ''' Prefixes each file whose name lacks "_tg_" with "000-Unassigned_tg_", so "report.xml"
    ''' becomes "000-Unassigned_tg_report.xml" and falls into the default category. Files that are
    ''' already tagged are left unchanged. RenameFile takes only the new name, so each file stays in
    ''' its folder.
    ''' </summary>
    Private Sub rename_all_files_in_dir(ByVal dir As String)
        Dim di As New IO.DirectoryInfo(dir)
        Dim aryFi As IO.FileInfo() = di.GetFiles("*.*")
        Dim fi As IO.FileInfo

        For Each fi In aryFi
            If fi.Name.IndexOf("_tg_") = -1 Then
                My.Computer.FileSystem.RenameFile(fi.FullName, "000-Unassigned" & "_tg_" & fi.Name)
            End If
        Next
    End Sub

    ''' <summary>
    ''' Puts a bold, auto-sized label into row 0 at the given column, which is the row that
    ''' list_stages fills with a name only.
    ''' </summary>
    Private Sub add_label(ByVal text As String, ByVal col_cnt As Integer)
        Dim label As New Label
        label.Text = text
        label.AutoSize = True
        label.Font = New Font("Arial", 10, FontStyle.Bold)
        TableLayoutPanel1.Controls.Add(label, col_cnt, 0)
    End Sub
    ''' <summary>
    ''' Passes the clicked control's name to dts1 as the stage name and shows dts1 as a modal
    ''' dialog.
    ''' </summary>
    Private Sub add_data(ByVal sender As Object, ByVal e As System.EventArgs)

        dts1.stage_name = sender.name
        dts1.ShowDialog()

    End Sub
    ''' <summary>
    ''' The typed name becomes the file name as it is, so its numeric prefix decides where the
    ''' category sorts. A blank answer or Cancel makes InputBox return "", which fails the &gt; ""
    ''' test, and nothing is added.
    ''' </summary>
    Private Sub add_stage(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim stage_name As String = InputBox("New Category Name, Prefix with numbering so sorting of Categories is appropriate")
        If stage_name > "" Then
            If Not File.Exists(dts.subdirkey & "stages/" & stage_name & ".xml") Then

                Dim xmlDOC As New System.Xml.XmlTextWriter(dts.subdirkey & "stages/" & stage_name & ".xml", Nothing)
                xmlDOC.Close()
                list_stages()
            Else
                MsgBox("This Workflow Category already exists.")
            End If
        End If
    End Sub

    Private Sub delete_stage(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim records_dir As New IO.DirectoryInfo(dts1.subdir)
        Dim record_files As IO.FileInfo() = records_dir.GetFiles(sender.name & "_tg_" & "*.*")

        If record_files.Count = 0 Then
            If System.IO.Directory.GetFiles(dts1.subdirkey & "todo\", sender.name & "_tg_" & "*.*").Length = 0 Then
                If MsgBox("Delete Category? Ok to delete.", MsgBoxStyle.OkCancel) = MsgBoxResult.Ok Then
                    File.Delete(dts1.subdirkey & "stages/" & sender.name & ".xml")
                    list_stages()
                End If
            Else
                MsgBox("Stage has ToDo tasks in it and so cannot be deleted. Please delete ToDo tasks from the main menu and then try again")
            End If
        Else
            MsgBox("Category has data records in it and so cannot be deleted. Please reassign all data to another Category from the main menu and then try again")
        End If
    End Sub
    Private Sub rename_stage(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim new_name As String = ""
        ' The current name serves as both the prompt title and the default answer, so pressing OK
        ' without editing returns the same name.
        new_name = InputBox("Please enter new Category name", sender.name, sender.Name)
        ' A rename to an empty name or to the same name is skipped, and one to a name another
        ' category already has is refused as add_stage refuses it.
        If File.Exists(dts1.subdirkey & "stages/" & new_name & ".xml") And Not new_name = sender.name Then
            MsgBox("This Workflow Category already exists.")
        ElseIf new_name > "" And Not new_name = sender.name Then
            My.Computer.FileSystem.RenameFile(dts1.subdirkey & "stages\" & sender.name & ".xml", new_name & ".xml")
            Dim records_dir As New IO.DirectoryInfo(dts1.subdir)
            Dim record_files As IO.FileInfo() = records_dir.GetFiles(sender.name & "_tg_" & "*.*")
            If record_files.Count > 0 Then
                For Each fi As IO.FileInfo In record_files
                    ' Keeps everything from the first "_tg_" onward and swaps what comes before
                    ' it. For example, renaming 010-Review to 020-Final turns
                    ' "010-Review_tg_a.xml" into "020-Final_tg_a.xml".
                    My.Computer.FileSystem.RenameFile(fi.FullName, new_name & fi.Name.Substring(fi.Name.IndexOf("_tg_")))
                Next
            End If
            Dim enc_dir As New IO.DirectoryInfo(dts1.subdir & "enc\")
            Dim enc_files As IO.FileInfo() = enc_dir.GetFiles(sender.name & "_tg_" & "*.*")
            If enc_files.Count > 0 Then
                For Each fi As IO.FileInfo In enc_files
                    My.Computer.FileSystem.RenameFile(fi.FullName, new_name & fi.Name.Substring(fi.Name.IndexOf("_tg_")))
                Next
            End If

            Dim todo_dir As New IO.DirectoryInfo(dts1.subdirkey & "todo\")
            Dim todo_files As IO.FileInfo() = todo_dir.GetFiles(sender.name & "_tg_" & "*.*")
            If todo_files.Count > 0 Then
                For Each fi As IO.FileInfo In todo_files
                    My.Computer.FileSystem.RenameFile(fi.FullName, new_name & fi.Name.Substring(fi.Name.IndexOf("_tg_")))
                Next
            End If

            subs.cd(dts1.subdirkey & "done\")
            Dim done_dir As New IO.DirectoryInfo(dts1.subdirkey & "done\")
            Dim done_files As IO.FileInfo() = done_dir.GetFiles(sender.name & "_tg_" & "*.*")
            If done_files.Count > 0 Then
                For Each fi As IO.FileInfo In done_files
                    My.Computer.FileSystem.RenameFile(fi.FullName, new_name & fi.Name.Substring(fi.Name.IndexOf("_tg_")))
                Next
            End If

            list_stages()
        End If
    End Sub

    Private Sub LinkLabel1_LinkClicked(sender As System.Object, e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel1.LinkClicked
        Me.Close()
    End Sub

    ''' <summary>
    ''' Routes the link to add_stage, which prompts for the new category name.
    ''' </summary>
    Private Sub LinkLabel4_LinkClicked(sender As System.Object, e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel4.LinkClicked
        add_stage(sender, e)
    End Sub
End Class
