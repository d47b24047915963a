Imports System.Xml
Imports System.IO.Path
Public Class DTS_grid

    Dim dir1 As String = Applist.photo_data_dir

    Private Sub DTS_grid_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed

        ' If the box was checked, this fires CheckedChanged and rebuilds the grid, and the next
        ' opening starts with short headers.
        CheckBox1.Checked = False
    End Sub
    Sub DTS_grid_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The click handlers set these before opening a dialog, so clearing them here keeps an old
        ' selection from carrying over.
        dts1.selected_filename = ""
        dts1.selected_folder = ""
        dts1.stage_name = ""
        Dim readdir As System.IO.DirectoryInfo
        Me.Text = dts1.app_folder
        Dim di As New IO.DirectoryInfo(dts.subdir)
        readdir = New IO.DirectoryInfo(dts.subdirkey + "stages/")
        Dim todo_di As New IO.DirectoryInfo(dts1.subdirkey + "todo/")
        Dim diar1() As System.IO.FileInfo = readdir.GetFiles("*", IO.SearchOption.TopDirectoryOnly)
        ' Rows follow the categories' name order, as in dts1, DTS_set_cat and workflow.
        Array.Sort(diar1, New clsCompareFileInfo())
        ' The table stays hidden while it is rebuilt, so it is not redrawn after every control is
        ' added.
        TableLayoutPanel1.Visible = False
        ' Load runs again after every dialog and checkbox change, so old rows must be cleared or
        ' they would pile up.
        TableLayoutPanel1.Controls.Clear()
        create_header("Folder", 0)
        create_header("Add/Manage All", 1)
        create_header("Quick Links", 2)
        create_header("ToDo Reminders", 3)
        ' Row 0 holds the headers, so folder j goes in row j + 1.
        For j = 0 To diar1.Count - 1
            Dim flp1 As New FlowLayoutPanel
            flp1.Name = "flp" + j.ToString
            Dim read1 As New Label
            read1.AutoSize = True
            ' Every file in the stages folder needs ".xml" in its name, or IndexOf returns -1 and
            ' Substring throws.
            read1.Text = diar1(j).Name.Substring(0, diar1(j).Name.IndexOf(".xml"))
            read1.Font = New System.Drawing.Font("Arial", 12, FontStyle.Regular)
            read1.ForeColor = Color.DarkMagenta
            TableLayoutPanel1.Controls.Add(read1, 0, j + 1)

            Dim diar4() As System.IO.FileInfo
            Dim i As Integer = 1
            If di.GetFiles(read1.Text + "_tg_*.xml").Count = 0 Then
                create_link(read1.Text, "Add Record", 1, j + 1)
            Else
                create_link(read1.Text, di.GetFiles(read1.Text + "_tg_*.xml").Count.ToString + " Record(s)", 1, j + 1)
            End If
            If CheckBox1.Checked = True Then
                flp1.FlowDirection = FlowDirection.TopDown
            Else
                flp1.FlowDirection = FlowDirection.LeftToRight
            End If
            flp1.AutoSize = True
            TableLayoutPanel1.Controls.Add(flp1, 2, j + 1)

            diar4 = di.GetFiles(read1.Text + "_tg_*.xml", IO.SearchOption.TopDirectoryOnly)
            For Each fi As System.IO.FileInfo In diar4
                Dim flp11 As New LinkLabel
                AddHandler flp11.LinkClicked, AddressOf flp_link1_LinkClicked
                flp11.Name = "flp_link" + i.ToString
                flp11.ForeColor = Color.DarkMagenta
                ' The full file name is stored so the click handler can take the folder back out
                ' as the text before "_tg_".
                flp11.Links(0).LinkData = fi.Name
                flp11.Font = New System.Drawing.Font("Arial", 12, FontStyle.Regular)
                flp11.AutoSize = True
                Dim name1 As String = fi.Name.Replace(read1.Text + "_tg_", "")
                ' A name with no space after "_tg_" shows its long header in both modes.
                If CheckBox1.Checked = True Or name1.IndexOf(" ") = -1 Then
                    flp11.Text = name1.Substring(0, name1.IndexOf(".xml"))
                Else
                    ' The short header is the text before the first space. For
                    ' "Trip_tg_abc def.xml" the short header is "abc" and the long one is "abc def".
                    flp11.Text = name1.Substring(0, name1.IndexOf(" "))
                End If
                i = i + 1
                flp1.Controls.Add(flp11)
            Next
            Dim diar3() As System.IO.FileInfo = todo_di.GetFiles(read1.Text + "_tg_*.xml", IO.SearchOption.TopDirectoryOnly).Where(Function(f) f.Extension = ".xml").ToArray()
            ' Only the first file after this sort is checked, so the sort order decides which
            ' reminder the row shows.
            Array.Sort(diar3, New ListSort(51))
            If diar3.Count > 0 Then
                ' A "*.xml" search pattern also matches longer extensions such as ".xmlx", so the
                ' first file's extension is checked again here.
                If diar3(0).Extension = ".xml" Then
                    ' Fixed-width year-month-day text sorts in date order, so comparing strings
                    ' gives the same result as comparing dates. The 10 characters right after
                    ' "_tg_" must hold that date.
                    If diar3(0).Name.Substring(diar3(0).Name.IndexOf("_tg_") + 4, 10) < Today.ToString("yyyy-MM-dd") Then
                        create_link_todo(read1.Text, "Past Due", 3, j + 1, Color.Red)
                    ElseIf diar3(0).Name.Substring(diar3(0).Name.IndexOf("_tg_") + 4, 10) = Today.ToString("yyyy-MM-dd") Then
                        create_link_todo(read1.Text, "Due Today", 3, j + 1, Color.Orange)
                    ElseIf diar3(0).Name.Substring(diar3(0).Name.IndexOf("_tg_") + 4, 10) = Today.AddDays(1).ToString("yyyy-MM-dd") Then
                        create_link_todo(read1.Text, "Due Tomorrow", 3, j + 1, Color.Blue)
                    ElseIf diar3(0).Name.Substring(diar3(0).Name.IndexOf("_tg_") + 4, 10) < Today.AddDays(7).ToString("yyyy-MM-dd") Then
                        create_link_todo(read1.Text, "Due in 7 days", 3, j + 1, Color.Gray)
                    ElseIf diar3(0).Name.Substring(diar3(0).Name.IndexOf("_tg_") + 4, 10) < Today.AddDays(30).ToString("yyyy-MM-dd") Then
                        create_link_todo(read1.Text, "Due in 30 days", 3, j + 1, Color.White)
                    Else
                        create_link_todo(read1.Text, "More than 30 days", 3, j + 1, Color.White)
                    End If
                End If
            Else
                create_link_todo(read1.Text, "Add ToDo", 3, j + 1, Color.Empty)
            End If

        Next j
        TableLayoutPanel1.Visible = True
    End Sub
    Private Sub create_header(ByVal tagname, ByVal col1)
        Dim read1 As New Label
        read1.Font = New System.Drawing.Font("Arial", 10, FontStyle.Bold)
        read1.Text = tagname
        read1.AutoSize = True
        TableLayoutPanel1.Controls.Add(read1, col1, 0)
    End Sub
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
    ''' When clr is Color.Empty, the link keeps its default back colour.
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
    Private Sub flink_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs)
        dts1.stage_name = CStr(e.Link.LinkData)
        dts1.selected_folder = CStr(e.Link.LinkData)
        dts1.selected_filename = ""
        dts1.ShowDialog()
        ' The grid is reloaded so record counts and reminders show what changed in the dialog.
        DTS_grid_Load(sender, e)
    End Sub
    Private Sub flp_link1_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs)
        dts1.selected_filename = CType(e.Link.LinkData, String)
        dts1.selected_folder = e.Link.LinkData.ToString.Substring(0, e.Link.LinkData.ToString.IndexOf("_tg_"))
        dts1.stage_name = dts1.selected_folder
        dts1.ShowDialog()
        DTS_grid_Load(sender, e)
    End Sub
    Private Sub flink1_todo_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs)
        dts1.stage_name = CStr(e.Link.LinkData)
        dts1.selected_folder = CStr(e.Link.LinkData)
        dts1.selected_filename = ""
        DTS_todo.ShowDialog()
        DTS_grid_Load(sender, e)
    End Sub
    Private Sub LinkLabel1_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel1.LinkClicked
        DTS_set_cat.ShowDialog()
        DTS_grid_Load(sender, e)
    End Sub

    Private Sub LinkLabel3_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel3.LinkClicked
        Me.Close()
    End Sub


    Private Sub CheckBox1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox1.CheckedChanged
        DTS_grid_Load(sender, e)
    End Sub
End Class
