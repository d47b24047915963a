Imports System.Xml
Imports System.IO.Path
Public Class DTS_grid

    Dim dir1 As String = Applist.photo_data_dir

    Private Sub DTS_grid_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed

        ' If the box was checked, unchecking it raises CheckBox1_CheckedChanged, so the grid is
        ' rebuilt and the form reopens in the horizontal, short-name layout.
        CheckBox1.Checked = False
    End Sub
    Sub DTS_grid_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' These fields are cleared on every rebuild, including the one after each dialog closes,
        ' so a stale selection is not carried into the next dialog.
        dts1.selected_filename = ""
        dts1.selected_folder = ""
        dts1.stage_name = ""
        Dim readdir As System.IO.DirectoryInfo
        Me.Text = dts1.app_folder
        Dim di As New IO.DirectoryInfo(dts.subdir)
        readdir = New IO.DirectoryInfo(dts.subdirkey + "stages/")
        Dim todo_di As New IO.DirectoryInfo(dts1.subdirkey + "todo/")
        Dim stage_files() As System.IO.FileInfo = readdir.GetFiles("*", IO.SearchOption.TopDirectoryOnly)
        ' Rows follow the categories' name order, as in dts1, DTS_set_cat and workflow.
        Array.Sort(stage_files, New clsCompareFileInfo())
        TableLayoutPanel1.Visible = False
        ' Clearing first keeps a rebuild from stacking a second copy of every row; the panel stays
        ' hidden until all rows are added.
        TableLayoutPanel1.Controls.Clear()
        ' Row 0 holds the four headers, so category j goes in row j + 1.
        create_header("Folder", 0)
        create_header("Add/Manage All", 1)
        create_header("Quick Links", 2)
        create_header("ToDo Reminders", 3)
        For j = 0 To stage_files.Count - 1
            Dim links_panel As New FlowLayoutPanel
            links_panel.Name = "flp" + j.ToString
            Dim category_label As New Label
            category_label.AutoSize = True
            ' The category name is the stage file name cut at ".xml", so "Trip.xml" gives "Trip";
            ' a stage file whose name lacks ".xml" makes IndexOf return -1 and Substring throw.
            category_label.Text = stage_files(j).Name.Substring(0, stage_files(j).Name.IndexOf(".xml"))
            category_label.Font = New System.Drawing.Font("Arial", 12, FontStyle.Regular)
            category_label.ForeColor = Color.DarkMagenta
            TableLayoutPanel1.Controls.Add(category_label, 0, j + 1)

            Dim record_files() As System.IO.FileInfo
            Dim i As Integer = 1
            ' Records match "<category>_tg_*.xml"; with none the link reads "Add Record", with
            ' three files it reads "3 Record(s)", and either link opens dts1 for the category.
            If di.GetFiles(category_label.Text + "_tg_*.xml").Count = 0 Then
                create_link(category_label.Text, "Add Record", 1, j + 1)
            Else
                create_link(category_label.Text, di.GetFiles(category_label.Text + "_tg_*.xml").Count.ToString + " Record(s)", 1, j + 1)
            End If
            If CheckBox1.Checked = True Then
                links_panel.FlowDirection = FlowDirection.TopDown
            Else
                links_panel.FlowDirection = FlowDirection.LeftToRight
            End If
            links_panel.AutoSize = True
            TableLayoutPanel1.Controls.Add(links_panel, 2, j + 1)

            record_files = di.GetFiles(category_label.Text + "_tg_*.xml", IO.SearchOption.TopDirectoryOnly)
            For Each fi As System.IO.FileInfo In record_files
                Dim record_link As New LinkLabel
                AddHandler record_link.LinkClicked, AddressOf flp_link1_LinkClicked
                record_link.Name = "flp_link" + i.ToString
                record_link.ForeColor = Color.DarkMagenta
                ' The full file name is kept as link data so flp_link1_LinkClicked can split it at
                ' "_tg_" to recover both the file and its category.
                record_link.Links(0).LinkData = fi.Name
                record_link.Font = New System.Drawing.Font("Arial", 12, FontStyle.Regular)
                record_link.AutoSize = True
                Dim record_name As String = fi.Name.Replace(category_label.Text + "_tg_", "")
                ' A name with no space after "_tg_" shows its long header in both modes.
                If CheckBox1.Checked = True Or record_name.IndexOf(" ") = -1 Then
                    ' The long header is everything after "_tg_" up to ".xml".
                    record_link.Text = record_name.Substring(0, record_name.IndexOf(".xml"))
                Else
                    ' The short header is the text before the first space. For
                    ' "Trip_tg_abc def.xml" the short header is "abc" and the long one is "abc def".
                    record_link.Text = record_name.Substring(0, record_name.IndexOf(" "))
                End If
                i = i + 1
                links_panel.Controls.Add(record_link)
            Next
            ' The Where filter keeps only an exact ".xml" extension, because a GetFiles pattern
            ' with a three-letter extension can also match longer extensions.
            Dim todo_files() As System.IO.FileInfo = todo_di.GetFiles(category_label.Text + "_tg_*.xml", IO.SearchOption.TopDirectoryOnly).Where(Function(f) f.Extension = ".xml").ToArray()
            Array.Sort(todo_files, New ListSort(51))
            If todo_files.Count > 0 Then
                If todo_files(0).Extension = ".xml" Then
                    ' The ten characters after "_tg_" are read as a yyyy-MM-dd date and compared
                    ' as strings, which follows date order because the format is fixed-width with
                    ' the year first. A date three days ahead fails the first three tests and
                    ' lands on "Due in 7 days". A date exactly seven days ahead is not below Today
                    ' + 7, so it gets "Due in 30 days".
                    If todo_files(0).Name.Substring(todo_files(0).Name.IndexOf("_tg_") + 4, 10) < Today.ToString("yyyy-MM-dd") Then
                        create_link_todo(category_label.Text, "Past Due", 3, j + 1, Color.Red)
                    ElseIf todo_files(0).Name.Substring(todo_files(0).Name.IndexOf("_tg_") + 4, 10) = Today.ToString("yyyy-MM-dd") Then
                        create_link_todo(category_label.Text, "Due Today", 3, j + 1, Color.Orange)
                    ElseIf todo_files(0).Name.Substring(todo_files(0).Name.IndexOf("_tg_") + 4, 10) = Today.AddDays(1).ToString("yyyy-MM-dd") Then
                        create_link_todo(category_label.Text, "Due Tomorrow", 3, j + 1, Color.Blue)
                    ElseIf todo_files(0).Name.Substring(todo_files(0).Name.IndexOf("_tg_") + 4, 10) < Today.AddDays(7).ToString("yyyy-MM-dd") Then
                        create_link_todo(category_label.Text, "Due in 7 days", 3, j + 1, Color.Gray)
                    ElseIf todo_files(0).Name.Substring(todo_files(0).Name.IndexOf("_tg_") + 4, 10) < Today.AddDays(30).ToString("yyyy-MM-dd") Then
                        create_link_todo(category_label.Text, "Due in 30 days", 3, j + 1, Color.White)
                    Else
                        create_link_todo(category_label.Text, "More than 30 days", 3, j + 1, Color.White)
                    End If
                End If
            Else
                create_link_todo(category_label.Text, "Add ToDo", 3, j + 1, Color.Empty)
            End If

        Next j
        TableLayoutPanel1.Visible = True
    End Sub
    ''' <summary>
    ''' Parameters are untyped, so they are passed as Object; col1 picks the column in header row 0.
    ''' </summary>
    Private Sub create_header(ByVal tagname, ByVal col1)
        Dim header_label As New Label
        header_label.Font = New System.Drawing.Font("Arial", 10, FontStyle.Bold)
        header_label.Text = tagname
        header_label.AutoSize = True
        TableLayoutPanel1.Controls.Add(header_label, col1, 0)
    End Sub
    ''' <summary>
    ''' The link data is the category name, which flink_LinkClicked copies into dts1.
    ''' </summary>
    Private Sub create_link(ByVal tag_name, ByVal display_text, ByVal col_num, ByVal i)
        Dim link3 As New LinkLabel
        link3.ForeColor = Color.DarkMagenta
        AddHandler link3.LinkClicked, AddressOf flink_LinkClicked
        link3.Links(0).LinkData = tag_name
        link3.Font = New System.Drawing.Font("Arial", 12, FontStyle.Regular)
        link3.Text = (display_text)
        TableLayoutPanel1.Controls.Add(link3, col_num, i)
    End Sub
    ''' <summary>
    ''' clr arrives as Object and is cast to Color for the status background.
    ''' </summary>
    Private Sub create_link_todo(ByVal tag_name, ByVal display_text, ByVal col_num, ByVal i, ByVal clr)
        Dim link3 As New LinkLabel
        link3.ForeColor = Color.DarkMagenta
        AddHandler link3.LinkClicked, AddressOf flink1_todo_LinkClicked
        link3.Links(0).LinkData = tag_name
        link3.Font = New System.Drawing.Font("Arial", 10, FontStyle.Regular)
        link3.Text = (display_text)
        link3.BackColor = CType(clr, Color)
        link3.AutoSize = True
        TableLayoutPanel1.Controls.Add(link3, col_num, i)
    End Sub
    Private Sub flink3_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs)
        Process.Start(e.Link.LinkData)
    End Sub
    ''' <summary>
    ''' An empty selected_filename with the category set as folder opens dts1 for the category as a
    ''' whole; the grid is rebuilt once the modal dialog returns.
    ''' </summary>
    Private Sub flink_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs)
        dts1.stage_name = CStr(e.Link.LinkData)
        dts1.selected_folder = CStr(e.Link.LinkData)
        dts1.selected_filename = ""
        dts1.ShowDialog()
        DTS_grid_Load(sender, e)
    End Sub
    Private Sub flp_link1_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs)
        dts1.selected_filename = CType(e.Link.LinkData, String)
        ' For link data "Trip_tg_abc def.xml" the folder and stage become "Trip" and the file name
        ' stays whole.
        dts1.selected_folder = e.Link.LinkData.ToString.Substring(0, e.Link.LinkData.ToString.IndexOf("_tg_"))
        dts1.stage_name = dts1.selected_folder
        dts1.ShowDialog()
        DTS_grid_Load(sender, e)
    End Sub
    ''' <summary>
    ''' Same selection as flink_LinkClicked, but it opens DTS_todo so the category's reminders can
    ''' be managed.
    ''' </summary>
    Private Sub flink1_todo_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs)
        dts1.stage_name = CStr(e.Link.LinkData)
        dts1.selected_folder = CStr(e.Link.LinkData)
        dts1.selected_filename = ""
        DTS_todo.ShowDialog()
        DTS_grid_Load(sender, e)
    End Sub
    Private Sub LinkLabel1_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel1.LinkClicked
        ' The reload after the dialog picks up stage files added or removed while it was open.
        DTS_set_cat.ShowDialog()
        DTS_grid_Load(sender, e)
    End Sub

    Private Sub LinkLabel3_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel3.LinkClicked
        Me.Close()
    End Sub


    Private Sub CheckBox1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox1.CheckedChanged
        ' Any toggle rebuilds every row, because flow direction and record link text are only set
        ' during the build.
        DTS_grid_Load(sender, e)
    End Sub
End Class
