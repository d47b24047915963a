Imports System.IO
Imports System.Xml
Imports System.Security.Cryptography
Imports System.Text
''' <summary>
''' Form that lists the record files of one data folder, shows a chosen XML record or an empty
''' template as label and text box pairs, and can send the shown values to an online page as query
''' parameters. Paths, password and app id are copied from dts1 and Applist when the form loads.
''' </summary>
Public Class DTS_to_online
    Public main_app As String
    Public online_app_id As String
    Public photo_app As Boolean = False
    Public app_name As String
    ''' <summary>
    ''' Eight-byte DES key. CreateKey fills it from a password string, and both SymmetricEncryption
    ''' and SymmetricDecryption pass it to the provider together with iv.
    ''' </summary>
    Public Key(7) As Byte
    Dim app_click_count As Integer = 0
    ''' <summary>
    ''' Fixed eight-byte initialization vector, the block size DES requires. The same value is used
    ''' for every encryption and decryption.
    ''' </summary>
    Public iv() As Byte = {&H23, &H75, &H21, &HAA, &H44, &H36, &H33, &HAB}
    ''' <summary>
    ''' SymmetricEncryption encrypts only while this box is checked; otherwise it returns its input
    ''' unchanged.
    ''' </summary>
    Dim chkbox_enc As New CheckBox
    Public password As String
    Public LabelApp As New Label
    ''' <summary>
    ''' Two-column grid that holds one row per XML field: a Label in column 0 and a TextBox in
    ''' column 1. Because they are added in that order, controls alternate label, text box, which
    ''' LinkLabel1_LinkClicked relies on.
    ''' </summary>
    Private tlp_detail As New TableLayoutPanel
    Public dir As String
    Public subdir As String
    Public subdirkey As String
    Public maindirprint As String
    ''' <summary>
    ''' Index of the list column last clicked. Column 3 is "Date Modified".
    ''' </summary>
    Public sort_col As Integer = 3
    ''' <summary>
    ''' Sort code passed to ListSort: tens digit is the column plus one, last digit 0 or 1. The
    ''' initial 41 selects the Date Modified column with last digit 1.
    ''' </summary>
    Public sort_num As Integer = 41
    Dim emailid As String = ""
    ''' <summary>
    ''' Sort code used by the latest fill_list. ListView1_ColumnClick compares against it so that a
    ''' second click on the same column flips the last digit.
    ''' </summary>
    Public prev_sort_num As Integer
    Private ButtonSave As New Button
    Private Buttonback As New Button
    Private ButtonEdit As New Button
    Private ButtonCopy As New Button
    Private ButtonAttach As New Button
    Private Buttonreset As New Button
    Private CheckBox1 As New CheckBox
    ''' <summary>
    ''' Text built while a record is shown, as a line break followed by "Field name: value" for each
    ''' field. ButtonCopy_Click writes it to a file.
    ''' </summary>
    Dim for_clipboard As String = ""
    Public continue_status As Boolean
    Public key_num As Integer
    Public key_den As Integer
    Public valid_key As Boolean
    Public app_folder As String
    Public max_allowed As Integer
    ''' <summary>
    ''' On-disk name of the open record, including any "Folder_tg_" prefix. It is used to look up
    ''' the matching marker in the enc folder.
    ''' </summary>
    Dim only_filename_data As String
    Dim todo_flag As Boolean = False
    Public first_time_install As Boolean
    Public cust_info As String = ""
    Public Sub set_max_allowed()
        max_allowed = 20000
        trial_days = 7
    End Sub
    Dim labelAppName As New Label
    Dim count_past_due As Integer = 0
    Dim count_due_in_30 As Integer = 0
    Public prim_app As String = "Health Records -DeskTop Health Records"
    Public selection As String
    Public trial_days As Integer
    Public dirv3 As String
    Public stage_name As String
    ''' <summary>
    ''' The values copied from dts1 and Applist must be in place before fill_list and
    ''' show_empty_form run, because those read subdir and subdirkey. show_empty_form may close the
    ''' form if no template exists.
    ''' </summary>
    Private Sub DTS_to_online_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        dir = "C:/"
        dirv3 = Applist.dirv3
        maindirprint = dirv3 & "print/"
        sort_col = 3
        subdir = dts1.subdir
        subdirkey = dts1.subdirkey
        app_folder = dts1.app_folder
        password = dts1.password
        online_app_id = dts1.online_app_id
        LabelApp.Text = app_folder
        TextBoxSearch.Text = ""
        fill_list()
        show_empty_form()
        Me.Text = LabelApp.Text
        setup_right_panel()
    End Sub
    ''' <summary>
    ''' Rebuilds the list from the files in subdir that match the search text, sorted by sort_num. A
    ''' name such as "Work_tg_Car.xml" shows Header "Car.xml", Type "data" or "data_encrypted", and
    ''' Folder "Work". A name without "_tg_" gets an empty Folder. If subdir does not exist, the
    ''' list is left as it was.
    ''' </summary>
    Public Sub fill_list()
        If System.IO.Directory.Exists(subdir) Then
            ' Columns are cleared and added again on every call so repeated refreshes do not stack
            ' duplicate columns.
            ListView1.Columns.Clear()
            ListView1.Items.Clear()
            ListView1.View = View.Details
            ListView1.AllowColumnReorder = True
            ListView1.Columns.Add("Header", 170, HorizontalAlignment.Left)
            ListView1.Columns.Add("Type", 80, HorizontalAlignment.Left)
            ListView1.Columns.Add("Folder", 120, HorizontalAlignment.Left)
            ListView1.Columns.Add("Date Modified", 120, HorizontalAlignment.Left)
            Dim dinfo As DirectoryInfo = New DirectoryInfo(subdir)
            Dim arrFI As FileInfo()
            Dim fi As FileInfo
            ' Search text "car" becomes the pattern "*car*.*". An empty box gives "**.*", which
            ' lists every file.
            arrFI = dinfo.GetFiles("*" & TextBoxSearch.Text & "*.*")
            ' Sorting happens before items are added, so list order follows ListSort and not the
            ' ListView.
            System.Array.Sort(arrFI, New ListSort(sort_num))
            prev_sort_num = sort_num
            Dim lvi As ListViewItem
            For Each fi In arrFI
                ' Only the first "_tg_" splits the name; adding 4 skips the marker itself.
                If fi.Name.IndexOf("_tg_") <> -1 Then
                    lvi = ListView1.Items.Add(fi.Name.Substring(fi.Name.IndexOf("_tg_") + 4))
                Else
                    lvi = ListView1.Items.Add(fi.Name)
                End If
                ' The text after the last dot is taken as the extension. A name with no dot yields
                ' the whole name, so it is shown as an attachment.
                If fi.Name.Substring(fi.Name.LastIndexOf(".") + 1) <> "xml" Then
                    lvi.SubItems.Add("attachment")
                    lvi.BackColor = Color.AntiqueWhite
                Else
                    ' A record counts as encrypted when a file of the same name exists in the enc
                    ' subfolder. Only its existence is checked, never its content.
                    If System.IO.File.Exists(subdir & "enc/" & fi.Name) Then
                        lvi.SubItems.Add("data_encrypted")
                    Else
                        lvi.SubItems.Add("data")
                    End If
                End If
                If fi.Name.IndexOf("_tg_") <> -1 Then
                    lvi.SubItems.Add(fi.Name.Substring(0, fi.Name.IndexOf("_tg_")))
                Else
                    lvi.SubItems.Add("")
                End If
                ' The date is converted with the current culture's format.
                lvi.SubItems.Add(CStr(fi.LastWriteTime))
            Next
        End If
    End Sub
    Private Sub setup_right_panel()
        Panel1.Controls.Add(tlp_detail)
        tlp_detail.Dock = DockStyle.Fill
        tlp_detail.AutoScroll = True
        tlp_detail.GrowStyle = TableLayoutPanelGrowStyle.AddRows
        tlp_detail.ColumnCount = 2
        SplitContainer3.Panel1.AutoScroll = True
    End Sub
    Private Sub ListView1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ListView1.Click
    End Sub
    ''' <summary>
    ''' Maps the clicked column to sort codes 10/11, 20/21, 30/31 or 40/41. Clicking the column
    ''' whose code was last applied switches to the other code of the pair; any other click starts
    ''' at the code ending in 0. The list is then rebuilt.
    ''' </summary>
    Private Sub ListView1_ColumnClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ColumnClickEventArgs) Handles ListView1.ColumnClick
        sort_col = e.Column
        Select Case sort_col
            Case 0
                If prev_sort_num = 10 Then
                    sort_num = 11
                Else
                    sort_num = 10
                End If
            Case 1
                If prev_sort_num = 20 Then
                    sort_num = 21
                Else
                    sort_num = 20
                End If
            Case 2
                If prev_sort_num = 30 Then
                    sort_num = 31
                Else
                    sort_num = 30
                End If
            Case 3
                If prev_sort_num = 40 Then
                    sort_num = 41
                Else
                    sort_num = 40
                End If
        End Select
        fill_list()
    End Sub
    ''' <summary>
    ''' Copies the ASCII bytes of strKey into an eight-byte buffer, padding shorter strings with
    ''' zero bytes. It hashes those eight bytes with SHA-1 and keeps the first 8 of the 20 hash
    ''' bytes as Key. The string must fit into the eight-byte buffer.
    ''' </summary>
    Sub CreateKey(ByVal strKey As String)
        Dim arrayKey(7) As Byte
        Dim hashBytes As Byte()
        Dim encoding As New ASCIIEncoding
        Dim sha1Provider As SHA1CryptoServiceProvider
        Dim index As Integer = 0
        encoding.GetBytes(strKey, index, strKey.Length, arrayKey, index)
        sha1Provider = New SHA1CryptoServiceProvider
        hashBytes = sha1Provider.ComputeHash(arrayKey)
        For index = 0 To 7
            Key(index) = hashBytes(index)
        Next
    End Sub
    ''' <summary>
    ''' Rebuilds the file name from the Folder and Header columns, reversing the split done in
    ''' fill_list. Non-XML files are opened by the shell after confirmation. An XML record is loaded
    ''' and each child element of its root becomes a read-only row.
    ''' </summary>
    Private Sub ListView1_ItemActivate(ByVal sender As Object, ByVal e As System.EventArgs) Handles ListView1.ItemActivate
        If ListView1.Items.Count > 0 Then
            Dim filename As String
            ' An empty Folder column means the file name had no "_tg_" part.
            If ListView1.SelectedItems(0).SubItems(2).Text = "" Then
                filename = ListView1.SelectedItems(0).Text
            Else
                filename = ListView1.SelectedItems(0).SubItems(2).Text & "_tg_" & ListView1.SelectedItems(0).Text
            End If
            ' Same extension test as in fill_list, so the Type column and this branch agree.
            If filename.Substring(filename.LastIndexOf(".") + 1) <> "xml" Then
                If MessageBox.Show("Open file in associated application for the type of file", "Open file", MessageBoxButtons.OKCancel, MessageBoxIcon.None, MessageBoxDefaultButton.Button1) = DialogResult.OK Then
                    Process.Start(subdir & filename)
                End If
            Else
                tlp_detail.Controls.Clear()
                for_clipboard = ""
                ButtonCopy.Visible = True
                tlp_detail.Controls.Clear()
                Dim xdoc As XmlDocument
                only_filename_data = filename
                xdoc = New XmlDocument
                xdoc.Load(subdir & filename)
                Dim root As XmlNode
                root = xdoc.DocumentElement
                ' Each child element of the root gives row i. The element name with underscores
                ' turned into spaces is the label, and its inner text is the value.
                For i As Integer = 0 To root.ChildNodes.Count - 1
                    Dim new_label As New Label
                    new_label.Size = New Size(180, 40)
                    new_label.Font = New Font("Arial", 10.0!, FontStyle.Regular)
                    new_label.Name = "label_" & i
                    new_label.Text = Replace(root.ChildNodes.Item(i).Name.ToString, "_", " ")
                    for_clipboard &= vbCrLf & Replace(root.ChildNodes.Item(i).Name.ToString, "_", " ") & ": "
                    tlp_detail.Controls.Add(new_label, 0, i)
                    Dim new_textbox As New TextBox
                    new_textbox.Size = New Size(300, 40)
                    new_textbox.ScrollBars = ScrollBars.Vertical
                    new_textbox.WordWrap = True
                    new_textbox.Multiline = True
                    ' Text boxes are disabled, so the record is shown for reading only.
                    new_textbox.Enabled = False
                    new_textbox.Font = New Font("Arial", 10.0!, FontStyle.Regular)
                    new_textbox.Name = "TB__" & i
                    ' Decryption runs only when the enc marker exists and a password is set.
                    ' Without a password, the stored text (Base64 for encrypted records) is shown
                    ' as is.
                    If System.IO.File.Exists(subdir & "enc/" & only_filename_data) Then
                        If password > "" Then
                            ' SymmetricDecryption is called separately for the text box and for
                            ' for_clipboard, so each field is decrypted twice. A field that fails
                            ' to decrypt shows an empty string.
                            new_textbox.Text = SymmetricDecryption(root.ChildNodes.Item(i).InnerText.ToString)
                            for_clipboard &= SymmetricDecryption(root.ChildNodes.Item(i).InnerText.ToString)
                        Else
                            new_textbox.Text = root.ChildNodes.Item(i).InnerText.ToString
                            for_clipboard &= root.ChildNodes.Item(i).InnerText.ToString
                        End If
                    Else
                        new_textbox.Text = root.ChildNodes.Item(i).InnerText.ToString
                        for_clipboard &= root.ChildNodes.Item(i).InnerText.ToString
                    End If
                    tlp_detail.Controls.Add(new_textbox, 1, i)
                Next
            End If
        Else
            show_empty_form()
        End If
    End Sub
    ''' <summary>
    ''' Opens the workflow form modally. The menu item handler calls this method.
    ''' </summary>
    Private Sub ButtonWorkflow_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        workflow.ShowDialog()
    End Sub
    ''' <summary>
    ''' Shows the fields of the template temp.xml under subdirkey as empty rows, using the same
    ''' label and text box layout as a record. The Copy button is hidden because there is no record
    ''' text. If the template is missing, a message is shown and the form closes, including when
    ''' this is called from the Load handler.
    ''' </summary>
    Private Sub show_empty_form()
        tlp_detail.Controls.Clear()
        ButtonCopy.Visible = False
        Dim template_file As String = subdirkey & "temp.xml"
        If System.IO.File.Exists(template_file) Then
            Dim xdoc2 As XmlDocument
            xdoc2 = New XmlDocument
            xdoc2.Load(template_file)
            Dim root2 As XmlNode
            root2 = xdoc2.DocumentElement
            For i As Integer = 0 To root2.ChildNodes.Count - 1
                Dim new_label As New Label
                new_label.Size = New Size(180, 40)
                new_label.Font = New Font("Arial", 10.0!, FontStyle.Regular)
                new_label.Name = "label_" & i
                new_label.Text = Replace(root2.ChildNodes.Item(i).Name.ToString, "_", " ")
                tlp_detail.Controls.Add(new_label, 0, i)
                Dim new_textbox As New TextBox
                new_textbox.Size = New Size(300, 40)
                new_textbox.ScrollBars = ScrollBars.Vertical
                new_textbox.WordWrap = True
                new_textbox.Multiline = True
                new_textbox.AutoSize = True
                new_textbox.Enabled = False
                new_textbox.Font = New Font("Arial", 10.0!, FontStyle.Regular)
                new_textbox.Name = "TB_" & i
                new_textbox.Text = ""
                ' The first text box gets tab index 0 so tabbing starts at the first field.
                If i = 0 Then
                    new_textbox.Focus()
                    new_textbox.SelectAll()
                    new_textbox.TabIndex = 0
                End If
                tlp_detail.Controls.Add(new_textbox, 1, i)
            Next
        Else
            MsgBox("No template exists for this selection.")
            Me.Close()
        End If
    End Sub
    Private Sub ButtonReset_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        show_empty_form()
    End Sub
    Private Sub Buttonback_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Me.Close()
    End Sub
    ''' <summary>
    ''' Writes for_clipboard to Reading_mode.txt in the print folder, replacing any earlier content,
    ''' and opens the file with its associated application. Until a record is opened the text is
    ''' empty.
    ''' </summary>
    Private Sub ButtonCopy_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim objWriter As New System.IO.StreamWriter(maindirprint & "Reading_mode.txt")
        objWriter.Write(for_clipboard)
        objWriter.Close()
        Process.Start(maindirprint & "Reading_mode.txt")
    End Sub
    Private Sub ButtonGo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        fill_list()
    End Sub
    ''' <summary>
    ''' Clears the search text and unchecks every item through late binding. It then rebuilds the
    ''' list, which now shows all files.
    ''' </summary>
    Private Sub ButtonShowAll_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        TextBoxSearch.Text = ""
        Dim lvi As Object
        For Each lvi In ListView1.Items
            lvi.checked = False
        Next
        fill_list()
    End Sub
    ''' <summary>
    ''' Asks for confirmation, then closes this form and ends the application.
    ''' </summary>
    Private Sub ExitToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If MsgBox("If all data has been saved, please click ok to quit", MsgBoxStyle.OkCancel, "Exit Data Tracking Apps") = MsgBoxResult.Ok Then
            Me.Close()
            Application.Exit()
        End If
    End Sub
    Private Sub SearchToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ButtonGo_Click(sender, e)
    End Sub
    ''' <summary>
    ''' DES-encrypts str with Key and iv, writing through a StreamWriter (UTF-8 by default), and
    ''' returns the cipher bytes as Base64. Key must already be set, because this method does not
    ''' call CreateKey. Any exception is written to the console and an empty string is returned.
    ''' When chkbox_enc is unchecked, str comes back unchanged.
    ''' </summary>
    Private Function SymmetricEncryption(ByVal str As String) As String
        If chkbox_enc.Checked = True Then
            Dim memorystream As New MemoryStream
            Try
                Dim des As New DESCryptoServiceProvider
                Dim crystream As New CryptoStream(memorystream, des.CreateEncryptor(Key, iv), CryptoStreamMode.Write)
                Dim streamwriter As New StreamWriter(crystream)
                streamwriter.Write(str)
                ' Closing the writer flushes the final padded block into memorystream; reading
                ' ToArray before that would give incomplete ciphertext.
                streamwriter.Close()
                crystream.Close()
                Return Convert.ToBase64String(memorystream.ToArray)
            Catch ex As Exception
                Console.WriteLine(ex.ToString)
                Return String.Empty
            End Try
        End If
        Return str
    End Function
    ''' <summary>
    ''' When a password is set, the key is derived again from it on every call. The method then
    ''' decodes str from Base64, DES-decrypts it with Key and iv, and reads the result as text.
    ''' Invalid Base64 or a wrong password raises an exception that is caught, giving an empty
    ''' string. With no password, str is returned unchanged.
    ''' </summary>
    Public Function SymmetricDecryption(ByVal str As String) As String
        If password > "" Then
            CreateKey(password)
            Try
                Dim buffer() As Byte = Convert.FromBase64String(str)
                Dim memorystream As New MemoryStream(buffer)
                Dim des As New DESCryptoServiceProvider
                Dim crystream As New CryptoStream(memorystream, des.CreateDecryptor(Key, iv), CryptoStreamMode.Read)
                Dim streamReader As New StreamReader(crystream)
                Dim retstr As String = streamReader.ReadToEnd()
                streamReader.Close()
                Return retstr
            Catch ex As Exception
                Console.WriteLine(ex.ToString)
                Return String.Empty
            End Try
        Else
            Return str
        End If
    End Function
    Private Sub FoldersWorkflowToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ButtonWorkflow_Click(sender, e)
    End Sub
    ''' <summary>
    ''' Opens the registration page in the default browser.
    ''' </summary>
    Private Sub RegisterToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Process.Start("http://www.EvraNo.example/register.aspx")
    End Sub
    Private Sub VisitWebsiteToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Process.Start("http://www.EvraNo.example")
    End Sub
    Private Sub AboutToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        AboutBox1.ShowDialog()
    End Sub
    ''' <summary>
    ''' Opens the help page, passing the app folder name shown in LabelApp as the id query value.
    ''' </summary>
    Private Sub OnlineHelpToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Process.Start("http://www.EvraNo.example/products/help_main.aspx?id=" & LabelApp.Text)
    End Sub
    Private Sub PasswordProtectionToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        MsgBox("Use Main Screen link to set password. This password cannot be reset since it is also used for encrypting data." & Chr(13) & " Encrypted data will be lost if password is forgotten. Please store password in a safe place. ", , "Help on Password Protection")
    End Sub
    Private Sub EncryptionOfDataToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        MsgBox("Use Save Encrypted button for more secure storage for specific data records. By using this, you can store encrypted data so it is totally secure." & Chr(13) & " Encryption is done using the Password set and data will be lost if password is forgotten." & Chr(13) & "Data inside the files is encrypted but the filename (using the first 3 fields) is not and can be read directly from Windows. Please store sensitive data in fields 4 through 13.", , "Help Encrypting data")
    End Sub
    Private Sub CustomAppsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        MsgBox("Custom Apps allow you to store your data your way. Create your own template for any data you want to store and all the software features are then available for your custom data." & Chr(13) & " 10 Custom templates are available, however each one has to be bought seperately from http://www.EvraNo.example .", , "Help on Custom Apps")
    End Sub
    Private Sub UnlockingAppsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        MsgBox("Buy unlock key from http://www.EvraNo.example", , "Help on Unlocking Apps")
    End Sub
    ''' <summary>
    ''' Link that clears the detail panel back to the empty template.
    ''' </summary>
    Private Sub LinkLabel7_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs)
        ButtonReset_Click(sender, e)
    End Sub
    Private Sub LinkLabel9_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs)
        ButtonCopy_Click(sender, e)
    End Sub
    ''' <summary>
    ''' Search button; refreshes the list with the current search text.
    ''' </summary>
    Private Sub Button7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button7.Click
        ButtonGo_Click(sender, e)
    End Sub
    Private Sub BuyToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        maxlimit.ShowDialog()
    End Sub
    Private Sub LinkLabel8_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel8.LinkClicked
        Me.Close()
    End Sub
    ''' <summary>
    ''' Builds a query URL with the app id and one parameter per text box: the first row's value is
    ''' v1, the second v2, and so on. Values are percent-escaped. It then renumbers some parameters
    ''' for the given app id and opens the URL in the browser.
    ''' </summary>
    Private Sub LinkLabel1_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel1.LinkClicked
        Dim query_url As String = "http://www.records-portal.example/MyDataOnline.aspx?app_id=" & online_app_id
        Dim col_in_app_name As Integer = 1
        ' Step 2 with index i + 1 reads only the text boxes, because tlp_detail holds label, text
        ' box, label, text box in row order. Five rows give v1 through v5.
        For i As Integer = 0 To tlp_detail.Controls.Count - 1 Step 2
            query_url &= "&v" & col_in_app_name & "=" & Uri.EscapeDataString(tlp_detail.Controls(i + 1).Text)
            col_in_app_name += 1
        Next
        ' The "#online" fragment goes after all parameters, so the renumbering below only touches
        ' parameter names and values.
        query_url &= "#online"
        ' Each case moves trailing fields to higher parameter numbers with plain substring
        ' replacement. For id 5 and nine fields, v8 becomes v13 and v9 becomes v14. Ids not listed
        ' keep the v1..vN numbering.
        Select Case online_app_id
            Case Is = 2
                ' Replacements run from the highest number down (v14 to v15 before v13 to v14) so
                ' a parameter already moved is not moved a second time.
                query_url = query_url.Replace("v14", "v15").Replace("v13", "v14").Replace("v12", "v13")
            Case Is = 3
                query_url = query_url.Replace("v11", "v13")
            Case Is = 4
                query_url = query_url.Replace("v11", "v13")
            Case Is = 5
                query_url = query_url.Replace("v8", "v13").Replace("v9", "v14")
            Case Is = 6
                query_url = query_url.Replace("v10", "v13").Replace("v11", "v14")
            Case Is = 7
                query_url = query_url.Replace("v9", "v13").Replace("v10", "v14")
            Case Is = 9
                query_url = query_url.Replace("v14", "v15").Replace("v13", "v14").Replace("v12", "v13")
            Case Is = 10
                query_url = query_url.Replace("v9", "v13").Replace("v10", "v14")
            Case Is = 11
                query_url = query_url.Replace("v8", "v13").Replace("v9", "v14").Replace("v10", "v15")
            Case Is = 12
                query_url = query_url.Replace("v8", "v13").Replace("v9", "v14").Replace("v10", "v15")
            Case Is = 13
                query_url = query_url.Replace("v11", "v13").Replace("v12", "v14")
            Case Is = 15
                query_url = query_url.Replace("v11", "v13").Replace("v12", "v14")
            Case Is = 16
                query_url = query_url.Replace("v7", "v13").Replace("v8", "v14")
            Case Is = 17
                query_url = query_url.Replace("v10", "v13").Replace("v11", "v14")
            Case Is = 18
                query_url = query_url.Replace("v11", "v13").Replace("v12", "v14")
            Case Is = 19
                query_url = query_url.Replace("v10", "v13").Replace("v11", "v14")
            Case Is = 20
                query_url = query_url.Replace("v11", "v13").Replace("v12", "v14")
            Case Is = 22
                query_url = query_url.Replace("v10", "v13").Replace("v11", "v14").Replace("v12", "v15")
            Case Is = 23
                query_url = query_url.Replace("v11", "v13").Replace("v12", "v14")
            Case Is = 24
                query_url = query_url.Replace("v9", "v13").Replace("v10", "v14")
            Case Is = 25
                ' Order matters here. Doing v11 to v13 first would let the following v13 to v15
                ' step move that field again. Running v13 to v15, then v12 to v14, then v11 to v13
                ' moves each field once.
                query_url = query_url.Replace("v13", "v15").Replace("v12", "v14").Replace("v11", "v13")
            Case Is = 26
                query_url = query_url.Replace("v13", "v15").Replace("v12", "v14").Replace("v11", "v13")
            Case Is = 27
                query_url = query_url.Replace("v13", "v15").Replace("v12", "v14").Replace("v11", "v13")
            Case Is = 28
                query_url = query_url.Replace("v13", "v15").Replace("v12", "v14").Replace("v11", "v13")
            Case Is = 29
                query_url = query_url.Replace("v13", "v15").Replace("v12", "v14").Replace("v11", "v13")
            Case Is = 30
                query_url = query_url.Replace("v13", "v15").Replace("v12", "v14").Replace("v11", "v13")
            Case Is = 31
                query_url = query_url.Replace("v13", "v15").Replace("v12", "v14").Replace("v11", "v13")
            Case Is = 32
                query_url = query_url.Replace("v13", "v15").Replace("v12", "v14").Replace("v11", "v13")
            Case Is = 33
                query_url = query_url.Replace("v13", "v15").Replace("v12", "v14").Replace("v11", "v13")
            Case Is = 34
                query_url = query_url.Replace("v9", "v13").Replace("v10", "v14")
            Case Is = 35
                query_url = query_url.Replace("v9", "v13").Replace("v10", "v14")
            Case Is = 36
                query_url = query_url.Replace("v6", "v13").Replace("v7", "v14").Replace("v8", "v15")
            Case Is = 37
                query_url = query_url.Replace("v10", "v13").Replace("v11", "v14")
            Case Is = 38
                query_url = query_url.Replace("v6", "v13").Replace("v7", "v14").Replace("v8", "v15")
            Case Is = 39
                ' Only the tenth field is moved, to v13; no other numbers change for this id.
                query_url = query_url.Replace("v10", "v13")
            Case Is = 40
                query_url = query_url.Replace("v10", "v13").Replace("v11", "v14")
            Case Is = 41
                query_url = query_url.Replace("v11", "v13").Replace("v12", "v14")
            Case Is = 42
                query_url = query_url.Replace("v8", "v13").Replace("v9", "v14")
            Case Is = 43
                query_url = query_url.Replace("v11", "v13").Replace("v12", "v14")
            Case Is = 44
                query_url = query_url.Replace("v10", "v13").Replace("v11", "v14")
            Case Is = 45
                query_url = query_url.Replace("v11", "v13").Replace("v12", "v14")
            Case Is = 46
                query_url = query_url.Replace("v6", "v13")
            Case Is = 47
                query_url = query_url.Replace("v8", "v13")
            Case Is = 48
                query_url = query_url.Replace("v7", "v13").Replace("v8", "v14").Replace("v9", "v15")
            Case Is = 65
                query_url = query_url.Replace("v5", "v13").Replace("v6", "v14")
            Case Is = 66
                query_url = query_url.Replace("v7", "v13").Replace("v8", "v14")
            Case Is = 67
                ' v13 is moved to v14 before v12 takes v13, so the two fields do not collide.
                query_url = query_url.Replace("v13", "v14").Replace("v12", "v13")
            Case Is = 68
                query_url = query_url.Replace("v13", "v15").Replace("v12", "v14").Replace("v11", "v13")
        End Select
        ' The finished URL is opened with the system's default handler.
        Process.Start(query_url)
    End Sub
End Class
