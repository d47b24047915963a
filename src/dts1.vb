Imports System
Imports System.IO
Imports System.Text
Imports System.Data
Imports System.Data.OleDb
Imports System.Security.Cryptography
Imports Microsoft.Win32
Imports System.Windows.Forms
Imports System.Xml
Partial Public Class dts1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Declared WithEvents so that Handles clauses in this class can bind to these controls, as
    ''' LinkLabel2.LinkClicked does for ButtonToDo_Click.
    ''' </summary>
    Friend WithEvents SplitContainer4 As System.Windows.Forms.SplitContainer
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents flp_summary As System.Windows.Forms.FlowLayoutPanel
    Friend WithEvents LinkLabel5 As System.Windows.Forms.LinkLabel
    Friend WithEvents LinkLabel4 As System.Windows.Forms.LinkLabel
    Friend WithEvents LinkLabel3 As System.Windows.Forms.LinkLabel
    Friend WithEvents CheckBox2 As System.Windows.Forms.CheckBox
    Friend WithEvents LinkLabel6 As System.Windows.Forms.LinkLabel
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Button4 As System.Windows.Forms.Button
    Friend WithEvents LinkLabel7 As System.Windows.Forms.LinkLabel
    Friend WithEvents LinkLabel9 As System.Windows.Forms.LinkLabel
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents TextBoxSearch As System.Windows.Forms.TextBox
    Friend WithEvents Button7 As System.Windows.Forms.Button
    Friend WithEvents LinkLabel8 As System.Windows.Forms.LinkLabel
    Friend WithEvents LinkLabel1 As System.Windows.Forms.LinkLabel
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents ComboBox1 As System.Windows.Forms.ComboBox
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents LinkLabel2 As System.Windows.Forms.LinkLabel

    ''' <summary>
    ''' Assigns fixed values to the shared fields max_allowed and trial_days. Nothing else in this
    ''' class reads them.
    ''' </summary>
    Public Sub set_max_allowed()
        max_allowed = 20000
        trial_days = 7
    End Sub
    ''' <summary>
    ''' Unchecks CheckBox2 whenever the form closes, so the box starts cleared on the next opening
    ''' of this form instance.
    ''' </summary>
    Private Sub dts1_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        CheckBox2.Checked = False
    End Sub
    ''' <summary>
    ''' The order matters: paths are set first, then the records list, then the detail form, then
    ''' the caption, then the panel layout, and finally the category list.
    ''' </summary>
    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        dir = "C:/"
        dirv3 = Applist.dirv3
        maindirprint = dirv3 + "print/"
        sort_col = 3
        LabelApp.Text = app_folder
        ' A missing temp.xml is treated as the first run. The three template files are created,
        ' and an app folder whose label starts with "EvraNo Cus" also shows the Custom dialog.
        If Not System.IO.File.Exists(subdirkey + "temp.xml") Then
            Set_temp_file()
            Set_temp_file_business()
            Set_temp_file_sports()
            If LabelApp.Text.Substring(0, 10) = "EvraNo Cus" Then
                Custom.ShowDialog()
            End If
        End If
        fill_list()
        ' When selected_filename holds a name, that record is loaded into the detail panel.
        ' Otherwise blank fields are built from temp.xml.
        If (selected_filename > "") Then
            show_loaded_form(selected_filename)
        Else
            show_empty_form()
        End If
        Me.Text = LabelApp.Text + "-" + stage_name
        setup_right_panel()
        fill_categories_list()
    End Sub
    ''' <summary>
    ''' Fills ComboBox1 with one entry per file in the stages folder, ordered by clsCompareFileInfo.
    ''' Each entry is the file name up to ".xml", so "Sales.xml" becomes "Sales". The first entry is
    ''' then selected.
    ''' </summary>
    Private Sub fill_categories_list()
        Dim folder As DirectoryInfo = New DirectoryInfo(dts.subdirkey + "stages/")
        Dim stagefiles As FileInfo()
        ' Put each FileInfo object into an array.
        stagefiles = folder.GetFiles("*.*")

        Array.Sort(stagefiles, New clsCompareFileInfo())
        ' Loop through array
        Me.ComboBox1.Items.Clear()
        Dim stagefile As FileInfo
        For Each stagefile In stagefiles
            ComboBox1.Items.Add(stagefile.Name.Substring(0, stagefile.Name.IndexOf(".xml")))
        Next stagefile

        ComboBox1.SelectedItem = ComboBox1.Items.Item(0)
    End Sub

    ''' <summary>
    ''' Rebuilds the four-column list from scratch on every call. Column sorts and searches reuse
    ''' it, and nothing happens if subdir does not exist.
    ''' </summary>
    Public Sub fill_list()
        If IO.Directory.Exists(subdir) Then
            Me.ListView1.Columns.Clear()
            Me.ListView1.Items.Clear()
            Me.ListView1.View = View.Details
            Me.ListView1.AllowColumnReorder = True
            Me.ListView1.Columns.Add("Header", 200, HorizontalAlignment.Left)
            Me.ListView1.Columns.Add("Type", 120, HorizontalAlignment.Left)
            Me.ListView1.Columns.Add("Folder", 200, HorizontalAlignment.Left)
            Me.ListView1.Columns.Add("Date Modified", 100, HorizontalAlignment.Left)
            Dim recorddir As New System.IO.DirectoryInfo(subdir)
            Dim recordfile As FileInfo
            Dim recordfiles As FileInfo()
            Dim lvitem As ListViewItem
            ' Only names containing stage_name, then "_tg_", then the search text are matched. An
            ' empty search box lists every record of the stage.
            recordfiles = recorddir.GetFiles("*" + stage_name + "_tg_" + TextBoxSearch.Text + "*.*")

            ' prev_sort_num remembers the order just applied, which lets ListView1_ColumnClick
            ' toggle the direction on a repeated click.
            Array.Sort(recordfiles, New ListSort(sort_num))
            prev_sort_num = sort_num
            For Each recordfile In recordfiles
                'Determine if .xml and if encrypted

                If recordfile.Name.IndexOf("_tg_") <> -1 Then
                    lvitem = ListView1.Items.Add(recordfile.Name.Substring(recordfile.Name.IndexOf("_tg_") + 4))
                Else
                    lvitem = ListView1.Items.Add(recordfile.Name)
                End If

                ' Any extension other than "xml" marks the row as an attachment and tints it. An
                ' xml record counts as encrypted when a file of the same name exists under enc/.
                If (recordfile.Name.Substring(recordfile.Name.LastIndexOf(".") + 1) <> "xml") Then
                    lvitem.SubItems.Add("attachment")
                    lvitem.BackColor = Color.AntiqueWhite
                Else
                    If File.Exists(subdir + "enc/" + recordfile.Name) Then
                        lvitem.SubItems.Add("data_encrypted")
                    Else
                        lvitem.SubItems.Add("data")
                    End If

                End If
                If recordfile.Name.IndexOf("_tg_") <> -1 Then
                    lvitem.SubItems.Add(recordfile.Name.Substring(0, recordfile.Name.IndexOf("_tg_")))
                Else
                    lvitem.SubItems.Add("")
                End If
                lvitem.SubItems.Add(CStr(recordfile.LastWriteTime))
            Next
        End If
    End Sub

    Private Sub buttontodoALL_Click()
        If Not IO.Directory.Exists(Applist.dir + "EvraNo Custom 1/todoall/") Then
            IO.Directory.CreateDirectory(Applist.dir + "EvraNo Custom 1/todoall/")
        End If
        Dim recorddir As New System.IO.DirectoryInfo(Applist.dir + "EvraNo Custom 1/todoall/")
        Dim todofiles As FileInfo() = recorddir.GetFiles("*.*")
        If todofiles.Count = 0 Then
            MsgBox("No items added yet. Please use the Button To Do Lists / Planning on any App to enter To Do items")
            Exit Sub
        End If
        Dim todoout As StreamWriter = New StreamWriter(maindirprint + "Todo_pastdue" + ".txt")
        Dim j As Integer = 1
        todoout.WriteLine("Past Due Items for all Apps as of " + Today.ToString("yyyy-MM-dd"))
        todoout.WriteLine("")
        For i As Integer = 0 To todofiles.Count - 1
            ' File names are expected to begin with a yyyy-MM-dd date followed by "_". Because
            ' that format sorts as text in date order, a plain string compare against today's date
            ' finds earlier dates. The title is the text between position 11 and ".xml".
            If (todofiles(i).Name.Substring(0, 10) < Today.ToString("yyyy-MM-dd") And todofiles(i).Name.Substring(10, 1) = "_") Then
                todoout.WriteLine("   " & j & ") " + todofiles(i).Name.Substring(11, todofiles(i).Name.IndexOf(".xml") - 11) & " - Due By " & todofiles(i).Name.Substring(0, 10))
                ' j counts only the matching files, so the printed numbering has no gaps for
                ' skipped files.
                j += 1
            End If
        Next
        todoout.Close()

        If File.Exists(maindirprint + "Todo_pastdue" + ".txt") Then
            System.Diagnostics.Process.Start(maindirprint + "Todo_pastdue" + ".txt")
        End If
    End Sub
    ''' <summary>
    ''' Works the same way as the past-due report, but keeps items dated from today through today
    ''' plus 30 days, both ends inclusive, again using text comparison of yyyy-MM-dd.
    ''' </summary>
    Private Sub buttontodo_duein30_Click()
        If Not IO.Directory.Exists(Applist.dir + "EvraNo Custom 1/todoall/") Then
            IO.Directory.CreateDirectory(Applist.dir + "EvraNo Custom 1/todoall/")
        End If
        Dim recorddir As New System.IO.DirectoryInfo(Applist.dir + "EvraNo Custom 1/todoall/")
        Dim todofiles As FileInfo() = recorddir.GetFiles("*.*")
        If todofiles.Count = 0 Then
            MsgBox("No items added yet. Please use the Button To Do Lists / Planning on any App to enter To Do items")
            Exit Sub
        End If
        Dim todoout As StreamWriter = New StreamWriter(maindirprint + "Todo_duewithin30days" + ".txt")
        Dim j As Integer = 1
        todoout.WriteLine("Items due within 30 days for all Apps as of " + Today.ToString("yyyy-MM-dd"))
        todoout.WriteLine("")
        For i As Integer = 0 To todofiles.Count - 1
            If (todofiles(i).Name.Substring(0, 10) <= Today.AddDays(30).ToString("yyyy-MM-dd") And todofiles(i).Name.Substring(0, 10) >= Today.ToString("yyyy-MM-dd") And todofiles(i).Name.Substring(10, 1) = "_") Then
                todoout.WriteLine("   " & j & ") " + todofiles(i).Name.Substring(11, todofiles(i).Name.IndexOf(".xml") - 11) & " - Due By " & todofiles(i).Name.Substring(0, 10))
                j += 1
            End If
        Next
        todoout.Close()

        If File.Exists(maindirprint + "Todo_duewithin30days" + ".txt") Then
            System.Diagnostics.Process.Start(maindirprint + "Todo_duewithin30days" + ".txt")
        End If
    End Sub

    ''' <summary>
    ''' Places tlp_detail in Panel1 as a two-column grid that adds rows as it grows. This lets
    ''' show_empty_form place each label in column 0 and each text box in column 1 of row count.
    ''' </summary>
    Private Sub setup_right_panel()
        Panel1.Controls.Add(tlp_detail)
        tlp_detail.Dock = DockStyle.Fill
        tlp_detail.AutoScroll = True
        tlp_detail.GrowStyle = TableLayoutPanelGrowStyle.AddRows
        tlp_detail.ColumnCount = 2
        SplitContainer3.Panel1.AutoScroll = True
    End Sub

    Private Sub ListView1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListView1.Click
    End Sub
    ''' <summary>
    ''' Each column n maps to the sort code (n+1)*10. Clicking the same column again switches to
    ''' code+1, and a third click returns to the code. For example, clicking Type three times gives
    ''' 20, then 21, then 20.
    ''' </summary>
    Private Sub ListView1_ColumnClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ColumnClickEventArgs) Handles ListView1.ColumnClick
        sort_col = e.Column
        Select Case sort_col
            Case 0 : If prev_sort_num = 10 Then sort_num = 11 Else sort_num = 10
            Case 1 : If prev_sort_num = 20 Then sort_num = 21 Else sort_num = 20
            Case 2 : If prev_sort_num = 30 Then sort_num = 31 Else sort_num = 30
            Case 3 : If prev_sort_num = 40 Then sort_num = 41 Else sort_num = 40
        End Select
        fill_list()
    End Sub
    ''' <summary>
    ''' The ASCII bytes of strKey fill an 8-byte array, and positions past the string's length stay
    ''' zero. The array is hashed with SHA-1, and the first 8 of the 20 hash bytes are copied into
    ''' Key.
    ''' </summary>
    Public Sub CreateKey(ByVal strKey As String)
        Dim arrbKey(7) As Byte                                '  Create key array 
        Dim arrbHashedKey() As Byte                          ' Hash key
        Dim encASCII As New System.Text.ASCIIEncoding()        ' Convert String to byte array
        Dim nCount As Integer = 0
        ' strKey must not be longer than the 8-byte array, or GetBytes cannot fit the bytes into
        ' it.
        encASCII.GetBytes(strKey, nCount, strKey.Length, arrbKey, nCount)

        ' Using a hash function, convert Strt Hash 
        Dim sha1Provider As New SHA1CryptoServiceProvider()

        arrbHashedKey = sha1Provider.ComputeHash(arrbKey)
        For nCount = 0 To 7
            Key(nCount) = arrbHashedKey(nCount)
        Next nCount
    End Sub

    Private Sub ListView1_ItemActivate(ByVal sender As Object, ByVal e As System.EventArgs) Handles ListView1.ItemActivate
        If ListView1.Items.Count > 0 Then
            Dim myfile As String
            ' The full file name is rebuilt from the Folder and Header columns as Folder + "_tg_"
            ' + Header, which reverses the split done in fill_list. Rows with an empty Folder use
            ' the Header as it is.
            If ListView1.SelectedItems(0).SubItems(2).Text = "" Then
                myfile = ListView1.SelectedItems(0).Text
            Else
                myfile = ListView1.SelectedItems(0).SubItems(2).Text + "_tg_" + ListView1.SelectedItems(0).Text

            End If
            ' A non-xml file opens in its associated program from subdir only after the user
            ' confirms. An xml record first selects its folder in ComboBox1 and is then loaded
            ' into the detail panel.
            If myfile.Substring(myfile.LastIndexOf(".") + 1) <> "xml" Then
                If MessageBox.Show("Open file in associated application for the type of file", "Open file", MessageBoxButtons.OKCancel) = _
 DialogResult.OK Then

                    System.Diagnostics.Process.Start(subdir + myfile)
                End If
            Else
                Me.ComboBox1.SelectedItem = Me.ListView1.SelectedItems(0).SubItems(2).Text

                show_loaded_form(myfile)
            End If
        Else

            show_empty_form()

        End If
    End Sub
    Private Sub ButtonWorkflow_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        workflow.ShowDialog()
    End Sub
    Private Sub ButtonToDo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LinkLabel2.LinkClicked
        todo.ShowDialog()
    End Sub

    ''' <summary>
    ''' Builds one editable row per child element of the root in temp.xml. For example, a child
    ''' named "Due_Date" at index 3 becomes a label reading "Due Date" beside an empty text box
    ''' named "TB_3".
    ''' </summary>
    Private Sub show_empty_form()
        tlp_detail.Controls.Clear()
        Me.ButtonCopy.Visible = False
        Dim template_file As String = subdirkey + "temp.xml"

        If IO.File.Exists(template_file) Then
            Dim doc1 As XmlDocument = New XmlDocument()

            Dim count As Integer
            doc1.Load(template_file)

            Dim node1 As XmlNode
            node1 = doc1.DocumentElement

            For count = 0 To node1.ChildNodes.Count - 1
                Dim fieldLabel As New Label()
                fieldLabel.Size = New Size(180, 40)
                fieldLabel.Font = New Font("Arial", 10, FontStyle.Regular)
                ' Controls are named by index ("label_n", "TB_n"), so any code that reads them
                ' back depends on the element order in the template.
                fieldLabel.Name = "label_" + (count).ToString
                fieldLabel.Text = Replace(node1.ChildNodes.Item(count).Name.ToString, "_", " ")
                tlp_detail.Controls.Add(fieldLabel, 0, count)
                Dim fieldBox As New TextBox()
                fieldBox.Size = New Size(300, 40)
                fieldBox.ScrollBars = ScrollBars.Vertical
                fieldBox.WordWrap = True
                fieldBox.Multiline = True
                fieldBox.AutoSize = True
                fieldBox.Font = New Font("Arial", 10, FontStyle.Regular)
                fieldBox.Name = "TB_" + count.ToString
                fieldBox.Text = ""
                ' Only the first text box gets tab index 0, focus and a full selection, so typing
                ' can begin in the first field.
                If count = 0 Then
                    fieldBox.Focus()
                    fieldBox.SelectAll()
                    fieldBox.TabIndex = 0
                End If


                tlp_detail.Controls.Add(fieldBox, 1, count)
            Next
        Else
            ' Without a template there are no fields to build, so the form is closed after the
            ' message.
            MsgBox("No template exists for this selection.")
            Me.Close()
        End If
    End Sub
End Class
