Public Class DTS_move_cat
    Public sel_stage As String
    Private Sub DTS_move_cat_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Text = dts1.app_folder & " - Move data between Categories"
        list_stages()
        ' Setting the first item raises SelectedIndexChanged, which fills the centre list and both
        ' side panels. Items(0) throws if the stages folder holds no files.
        ComboBox1.SelectedItem = ComboBox1.Items(0)
        ' This works only because list_stages fills both combo boxes with the same names in the
        ' same order, so index 0 of ComboBox1 is also an item of ComboBox2.
        ComboBox2.SelectedItem = ComboBox1.Items(0)
    End Sub
    Private Sub list_stages()
        'lists all of the tasks in the project folders 
        Dim dir As New IO.DirectoryInfo(dts.subdirkey & "stages/")  'set the current directory
        Dim files() As IO.FileInfo = dir.GetFiles("*.*") 'sets an optional file extension parameter
        Dim nextFileInfo As IO.FileInfo
        Array.Sort(files, New clsCompareFileInfo())
        ComboBox1.Items.Clear()
        For Each nextFileInfo In files
            ' Every file in the stages folder must contain ".xml" in its name. Otherwise IndexOf
            ' returns -1 and Substring throws.
            ComboBox1.Items.Add(nextFileInfo.Name.Substring(0, nextFileInfo.Name.IndexOf(".xml")))
            ComboBox2.Items.Add(nextFileInfo.Name.Substring(0, nextFileInfo.Name.IndexOf(".xml")))
        Next nextFileInfo
    End Sub
    Private Sub fill_checklistboxes(ByVal sel_stage)
        'first clears both list items".
        CheckedListBox1.Items.Clear()

        DataGridView1.Rows.Clear()
        'this routine fills the checklistbox and the preview table
        Dim dir As New IO.DirectoryInfo(dts.subdir) 'lists all files on the subdir directory 
        Dim files() As IO.FileInfo = Nothing
        files = dir.GetFiles(sel_stage & "_tg_" & "*.*") 'determines if the filename includes the selected stage 
        Array.Sort(files, New ListSort(dts.sort_num)) 'sorts the files list based on the sort_num value
        Dim rownum As Integer = 1

        For Each file1 As System.IO.FileInfo In files
            If file1.Extension = ".xml" Then
                ' The text after "_tg_" (4 characters) is kept with its extension, e.g.
                ' "Open_tg_Item1.xml" gives "Item1.xml". move_to_stage rebuilds the full file name
                ' by putting the stage and "_tg_" in front of it.
                CheckedListBox1.Items.Add(file1.Name.Substring(file1.Name.IndexOf("_tg_") + 4))
                fill_preview_table(file1, rownum)
                rownum = rownum + 1
            Else
                CheckedListBox1.Items.Add(file1.Name.Substring(file1.Name.IndexOf("_tg_") + 4))
            End If
        Next

        'sets labels and creates flows of label text to act as selection menu for moving items
        Label2.Text = "" : Label3.Text = ""
        ' Index 0 has no previous category, so the left panel is cleared and "<" is disabled.
        If ComboBox1.SelectedIndex > 0 Then 'if the not first item 
            Label2.Text = ComboBox1.Items(ComboBox1.SelectedIndex - 1) 'change the text of the label to the name of the stage
            fill_flp(Label2.Text, FlowLayoutPanel2)
            Button2.Enabled = True
        Else
            FlowLayoutPanel2.Controls.Clear()
            Button2.Enabled = False
        End If
        ' The last category has no next one, so ">" is disabled.
        If ComboBox1.SelectedIndex < ComboBox1.Items.Count - 1 Then
            Label3.Text = ComboBox1.Items(ComboBox1.SelectedIndex + 1) 'changes the text of the label to the name of the stage
            fill_flp(Label3.Text, FlowLayoutPanel3)
            Button1.Enabled = True
        Else
            FlowLayoutPanel3.Controls.Clear()
            Button1.Enabled = False
        End If
    End Sub

    Private Sub fill_preview_table(ByRef file1 As System.IO.FileInfo, ByVal rownum As Integer)
        'displays each row of preview
        Dim doc_1 As New Xml.XmlDocument
        doc_1.Load(file1.FullName)
        Dim rootitem As Xml.XmlNode = doc_1.DocumentElement
        ' ColumnCount is set by the first file and only grows after it, so a shorter file does not
        ' remove the columns of rows already shown.
        If rownum = 1 Or DataGridView1.ColumnCount < rootitem.ChildNodes.Count Then DataGridView1.ColumnCount = rootitem.ChildNodes.Count 'sets the column number
        ' VB array bounds are upper indexes, so itemarray has one slot more than there are child
        ' nodes. That last slot stays Nothing.
        Dim itemarray(rootitem.ChildNodes.Count) As String
        'sets the column names
        For i = 0 To rootitem.ChildNodes.Count - 1
            ' Column names come only from the first .xml file. Later files with other child names
            ' are shown under those headers.
            If rownum = 1 Then
                DataGridView1.Columns(i).Name = rootitem.ChildNodes.Item(i).Name.ToString
            End If
            'for each column in row1 set the value of the table
            If System.IO.File.Exists(dts.subdir & "enc/" & file1.Name) = True Then
                If dts.password > "" Then
                    itemarray(i) = dts.SymmetricDecryption(rootitem.ChildNodes.Item(i).InnerText.ToString) 'loads the table
                Else
                    itemarray(i) = rootitem.ChildNodes.Item(i).InnerText.ToString 'loads the table
                End If
            Else
                itemarray(i) = rootitem.ChildNodes.Item(i).InnerText.ToString 'loads the table
            End If
        Next i
        'set the row value for the row that was just read
        DataGridView1.Rows.Add(itemarray)
    End Sub
    Private Sub fill_flp(ByVal stage As String, ByRef flp As FlowLayoutPanel)
        'Fills the flow layout panel flp(in this case flp2 or flp3)with all of the tasks in a given stage other than the select stage
        Dim lbl1 As Label
        flp.Controls.Clear()
        Dim dir As New IO.DirectoryInfo(dts.subdir) 'lists all files on the subdir directory 
        Dim files() As IO.FileInfo = Nothing
        files = dir.GetFiles(stage & "_tg_" & "*.*") 'determines if the filename includes the selected stage 
        Array.Sort(files, New ListSort(dts.sort_num)) 'sorts the files list based on the sort_num value
        For Each file1 As System.IO.FileInfo In files
            lbl1 = New Label
            lbl1.Text = file1.Name.Substring(file1.Name.IndexOf("_tg_") + 4)
            lbl1.AutoSize = True
            flp.Controls.Add(lbl1)
        Next file1
    End Sub
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        move_to_stage(Label3.Text)
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        move_to_stage(Label2.Text)
    End Sub
    Private Sub move_to_stage(ByVal target_stage)
        'target_stage is the stage that we are moving the item to, and coming from the ccombobox1.selecteditem
        If CheckedListBox1.CheckedItems.Count > 0 Then 'if any are selcted items in the checklist box
            ' The list is not refreshed until the loop ends, so CheckedItems keeps its indexes
            ' while files are renamed.
            For z = 0 To CheckedListBox1.CheckedItems.Count - 1 'go through each selected item
                ' RenameFile takes only a new name, so each file stays in its own folder. The
                ' plain file and the enc copy are each renamed only if they exist and the target
                ' name is free, so a move to the same category or onto a taken name leaves both;
                ' the enc copy follows only a plain file that has moved.
                If System.IO.File.Exists(dts1.subdir & ComboBox1.SelectedItem & "_tg_" & CheckedListBox1.CheckedItems(z).ToString) And Not System.IO.File.Exists(dts1.subdir & target_stage & "_tg_" & CheckedListBox1.CheckedItems(z).ToString) Then
                    'renames the file
                    My.Computer.FileSystem.RenameFile(dts1.subdir & ComboBox1.SelectedItem & "_tg_" & CheckedListBox1.CheckedItems(z).ToString, target_stage & "_tg_" & CheckedListBox1.CheckedItems(z).ToString)
                End If
                If System.IO.File.Exists(dts1.subdir & "enc\" & ComboBox1.SelectedItem & "_tg_" & CheckedListBox1.CheckedItems(z).ToString) And Not System.IO.File.Exists(dts1.subdir & ComboBox1.SelectedItem & "_tg_" & CheckedListBox1.CheckedItems(z).ToString) And Not System.IO.File.Exists(dts1.subdir & "enc\" & target_stage & "_tg_" & CheckedListBox1.CheckedItems(z).ToString) Then
                    'renames the file
                    My.Computer.FileSystem.RenameFile(dts1.subdir & "enc\" & ComboBox1.SelectedItem & "_tg_" & CheckedListBox1.CheckedItems(z).ToString, target_stage & "_tg_" & CheckedListBox1.CheckedItems(z).ToString)
                End If
            Next z
        Else
            MsgBox("Please check any items in the center box and try again")
        End If
        ' The refresh runs even when nothing was checked.
        fill_checklistboxes(ComboBox1.SelectedItem) 'refresh the list so it does not show the updated item 
    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        move_to_stage(ComboBox2.SelectedItem.ToString)
    End Sub

    Private Sub ComboBox1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBox1.SelectedIndexChanged
        sel_stage = ComboBox1.SelectedItem
        fill_checklistboxes(ComboBox1.SelectedItem)

    End Sub

    Private Sub LinkLabel1_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs)
        'launches the category screen - no need for this control since it is already open
        dts1.stage_name = ComboBox1.SelectedItem
        dts1.ShowDialog()
        'refreshes the center item if a new category is added
        fill_checklistboxes(ComboBox1.SelectedItem)

    End Sub

    Private Sub LinkLabel2_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel2.LinkClicked
        'closes the screen
        Me.Close()
    End Sub

    Private Sub LinkLabel3_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs)
        'launches the category screen
        dts1.stage_name = ComboBox1.SelectedItem
        dts1.ShowDialog()
        'refreshes the center item if a new category is added
        fill_checklistboxes(ComboBox1.SelectedItem)

    End Sub
End Class
