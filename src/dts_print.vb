Imports System
Imports System.Security.Cryptography
Imports System.IO
Public Class DTS_print
    Public main_app As String
    Public online_app_id As String
    Public photo_app As Boolean = False
    Public app_name As String
    ''' <summary>
    ''' Eight-byte key buffer, the size DES requires; CreateKey fills it from the password, and
    ''' SymmetricEncryption and SymmetricDecryption both read it.
    ''' </summary>
    Public Key(7) As Byte
    Dim app_click_count As Integer = 0
    ''' <summary>
    ''' Fixed eight-byte initialisation vector, matching the DES block size; encryption and
    ''' decryption must use the same bytes or decryption fails.
    ''' </summary>
    Public iv() As Byte = {&H23, &H75, &H21, &HAA, &H44, &H36, &H33, &HAB}
    Dim chkbox_enc As New CheckBox
    Public password As String
    Public LabelApp As New Label
    Dim tlp_detail As New TableLayoutPanel
    Public dir, subdir, subdirkey, maindirprint As String
    ''' <summary>
    ''' Index of the ListView column last clicked; 3 is the Date Modified column.
    ''' </summary>
    Public sort_col As Integer = 3
    ''' <summary>
    ''' Sort code handed to ListSort by fill_list; the default 41 pairs with column 3, so the first
    ''' listing is sorted on modification date.
    ''' </summary>
    Public sort_num As Integer = 41
    Dim emailid As String = ""
    ''' <summary>
    ''' Code used by the most recent fill_list, kept so a second click on the same column can switch
    ''' to that column's other code.
    ''' </summary>
    Public prev_sort_num As Integer
    Dim ButtonSave As New Button
    Dim Buttonback As New Button
    Dim ButtonEdit As New Button
    Dim ButtonCopy As New Button
    Dim ButtonAttach As New Button
    Dim Buttonreset As New Button
    Dim CheckBox1 As New CheckBox
    Dim for_clipboard As String = ""
    Public continue_status As Boolean
    Public key_num As Integer
    Public key_den As Integer
    Public valid_key As Boolean
    Public app_folder As String
    Public max_allowed As Integer
    ''' <summary>
    ''' Full on-disk name of the record being processed; the "enc/" existence checks use it to
    ''' decide whether the record's fields need decrypting.
    ''' </summary>
    Dim only_filename_data As String
    Dim todo_flag As Boolean = False
    Public first_time_install As Boolean
    Public cust_info As String = ""
    Public selection As String
    Dim labelAppName As New Label
    Dim count_past_due As Integer = 0
    Dim count_due_in_30 As Integer = 0
    Public prim_app As String = "Health Records -DeskTop Health Records"
    Public trial_days As Integer
    Public dirv3 As String
    Sub set_max_allowed()
        max_allowed = 20000
        trial_days = 7
    End Sub
    ''' <summary>
    ''' Order matters here: subdir, password and the other paths are copied from dts1 before
    ''' fill_list runs, because fill_list reads subdir and the export methods later need password.
    ''' An empty search box at this point makes the first listing show every file.
    ''' </summary>
    Private Sub DTS_print_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        dir = "C:/"
        dirv3 = Applist.dirv3
        maindirprint = dirv3 + "print/"
        sort_col = 3
        subdir = dts1.subdir
        subdirkey = dts1.subdirkey
        app_folder = dts1.app_folder
        password = dts1.password
        online_app_id = dts1.online_app_id
        LabelApp.Text = app_folder
        TextBoxSearch.Text = ""
        fill_list()
        Me.Text = LabelApp.Text
        setup_right_panel()
        fill_categories_list()

    End Sub
    ''' <summary>
    ''' Builds the category drop-down from the file names in the "stages/" folder under
    ''' dts.subdirkey, with "All Categories" first so the unfiltered view is always available.
    ''' </summary>
    Private Sub fill_categories_list()
        Dim dirinfo As New System.IO.DirectoryInfo(dts.subdirkey & "stages/")
        Dim fileinfolist() As System.IO.FileInfo = dirinfo.GetFiles("*.*")
        Array.Sort(fileinfolist, New clsCompareFileInfo)
        ComboBox1.Items.Clear()
        ComboBox1.Items.Add("All Categories")

        For Each finfo As System.IO.FileInfo In fileinfolist
            ' Every file in the folder must have ".xml" in its name: IndexOf returns -1 otherwise,
            ' and Substring(0, -1) throws. "Work.xml" becomes the category "Work".
            ComboBox1.Items.Add(finfo.Name.Substring(0, finfo.Name.IndexOf(".xml")))
        Next
        ' Selecting the first entry raises ComboBox1_SelectedIndexChanged, which clears the search
        ' text and refills the list a second time.
        ComboBox1.SelectedItem = ComboBox1.Items(0)
    End Sub
    ''' <summary>
    ''' Rebuilds the ListView from the files in subdir that match the search text. The columns are
    ''' recreated on every call, so repeated calls never stack columns. If subdir does not exist,
    ''' the list is left untouched.
    ''' </summary>
    Public Sub fill_list()
        If System.IO.Directory.Exists(subdir) Then
            ListView1.Columns.Clear()
            ListView1.Items.Clear()
            ListView1.View = View.Details
            ListView1.AllowColumnReorder = True
            ListView1.Columns.Add("Header", 270, HorizontalAlignment.Left)
            ListView1.Columns.Add("Type", 120, HorizontalAlignment.Left)
            ListView1.Columns.Add("Folder", 150, HorizontalAlignment.Left)
            ListView1.Columns.Add("Date Modified", 120, HorizontalAlignment.Left)
            Dim dirinfo As New System.IO.DirectoryInfo(subdir)
            Dim fileinfo As System.IO.FileInfo
            ' The search text is wrapped as "*text*.*", so an empty box lists every file that has
            ' an extension, and a category name matches anywhere in a file name.
            Dim fileinfolist() As System.IO.FileInfo = dirinfo.GetFiles("*" & TextBoxSearch.Text & "*.*")
            ' Sorting is done on the FileInfo array before any rows are added, so the order comes
            ' from ListSort and not from the displayed text.
            Array.Sort(fileinfolist, New ListSort(sort_num))
            prev_sort_num = sort_num
            Dim itm As ListViewItem
            For Each fileinfo In fileinfolist
                ' A name with "_tg_" is split into a folder prefix and a display name:
                ' "Work_tg_notes.xml" shows the header "notes.xml" and the folder "Work". Names
                ' without the marker show an empty folder.
                If (fileinfo.Name.IndexOf("_tg_") <> -1) Then
                    itm = ListView1.Items.Add(fileinfo.Name.Substring(fileinfo.Name.IndexOf("_tg_") + 4))
                Else
                    itm = ListView1.Items.Add(fileinfo.Name)
                End If
                ' Everything after the last dot is compared with "xml"; any other extension marks
                ' the row as an attachment. A name with no dot is compared whole, because
                ' LastIndexOf returns -1 and the substring starts at 0.
                If fileinfo.Name.Substring(fileinfo.Name.LastIndexOf(".") + 1) <> "xml" Then
                    itm.SubItems.Add("attachment")
                    itm.BackColor = Color.AntiqueWhite
                Else
                    ' A same-named file in the "enc/" subfolder marks the record as encrypted; the
                    ' print and export methods check for that file the same way.
                    If System.IO.File.Exists(subdir & "enc/" & fileinfo.Name) Then
                        itm.SubItems.Add("data_encrypted")
                    Else
                        itm.SubItems.Add("data")
                    End If
                End If

                If (fileinfo.Name.IndexOf("_tg_") <> -1) Then
                    itm.SubItems.Add(fileinfo.Name.Substring(0, fileinfo.Name.IndexOf("_tg_")))
                Else
                    itm.SubItems.Add("")
                End If

                ' SubItems order is Type (1), Folder (2), Date (3). The other methods read the
                ' folder back from SubItems(2).
                itm.SubItems.Add(fileinfo.LastWriteTime)
            Next
        End If
    End Sub
    Private Sub setup_right_panel()
        SplitContainer3.Panel1.AutoScroll = True

    End Sub
    ''' <summary>
    ''' Each column has two codes, and a click on the same column alternates between them. Example:
    ''' the default is 41, so clicking Date gives 40 and clicking it again gives 41; clicking Header
    ''' afterwards gives 10, because prev_sort_num is not 10.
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
    ''' Derives the 8-byte DES key: the ASCII bytes of strKey go into an 8-byte array, the array is
    ''' hashed with SHA-1, and the first 8 hash bytes are copied into Key. The same password always
    ''' gives the same key.
    ''' </summary>
    Public Sub CreateKey(ByVal strKey As String)
        Dim arrayKey(7) As Byte
        Dim bytes8() As Byte
        Dim encoding As New System.Text.ASCIIEncoding()
        Dim objHashSHA1 As SHA1CryptoServiceProvider
        Dim indexKey As Integer = 0
        ' copy the key text into the byte array and then compute hash of arraykey
        encoding.GetBytes(strKey, indexKey, strKey.Length, arrayKey, indexKey)
        objHashSHA1 = New SHA1CryptoServiceProvider
        ' SHA-1 yields 20 bytes; only bytes 0 to 7 are kept.
        bytes8 = objHashSHA1.ComputeHash(arrayKey)
        For indexKey = 0 To 7
            Key(indexKey) = bytes8(indexKey)
        Next
    End Sub
    ''' <summary>
    ''' Deletes each checked record after a confirmation whose default button is No. An encrypted
    ''' record's companion file in "enc/" is deleted too.
    ''' </summary>
    Private Sub ButtonDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If ListView1.CheckedItems.Count > 0 Then

            If MessageBox.Show("Delete Checked Data records? Please Confirm.", "Delete data records", MessageBoxButtons.YesNo, MessageBoxIcon.None, MessageBoxDefaultButton.Button2) = DialogResult.Yes Then
                Dim filepath As String
                For i As Integer = 0 To ListView1.CheckedItems.Count - 1
                    ' Rebuilds the on-disk name from the Folder and Header columns, reversing the
                    ' split made in fill_list: "Work" and "notes.xml" give "Work_tg_notes.xml".
                    If ListView1.CheckedItems(i).SubItems(2).Text = "" Then
                        filepath = ListView1.CheckedItems(i).Text
                    Else
                        filepath = ListView1.CheckedItems(i).SubItems(2).Text & "_tg_" & ListView1.CheckedItems(i).Text
                    End If
                    only_filename_data = filepath
                    System.IO.File.Delete(subdir & filepath)
                    If System.IO.File.Exists(subdir & "enc/" & only_filename_data) Then
                        System.IO.File.Delete(subdir & "enc/" & only_filename_data)
                    End If
                Next
                ' Refresh the list so the deleted rows disappear and no CheckedItems refer to
                ' removed files.
                fill_list()

            End If
        Else
            MsgBox("Please check at least 1 item from the list below and try again.")
        End If
    End Sub
    ''' <summary>
    ''' Writes the checked XML records to Print_Selections.txt in the print folder and opens it.
    ''' Each record is written as its folder line, then one "name: value" line per child element of
    ''' the root.
    ''' </summary>
    Private Sub ButtonPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If ListView1.CheckedItems.Count > 0 Then
            Dim fn As String
            ' This StreamWriter constructor overwrites the file, so each print starts from an
            ' empty file.
            Dim writer As New StreamWriter(maindirprint & "Print_Selections.txt")
            writer.Write(LabelApp.Text)
            For i As Integer = 0 To ListView1.CheckedItems.Count - 1
                ' Only text after the first dot is compared with "xml", so a checked attachment
                ' such as "scan.pdf" is skipped.
                If ListView1.CheckedItems(i).Text.Substring(ListView1.CheckedItems(i).Text.IndexOf(".") + 1) = "xml" Then
                    writer.WriteLine()
                    writer.WriteLine()
                    writer.WriteLine(ListView1.CheckedItems(i).SubItems(2).Text)
                    If ListView1.CheckedItems(i).SubItems(2).Text = "" Then
                        fn = ListView1.CheckedItems(i).Text
                    Else
                        fn = ListView1.CheckedItems(i).SubItems(2).Text & "_tg_" & ListView1.CheckedItems(i).Text
                    End If
                    Dim doc As New Xml.XmlDocument
                    doc.Load(subdir & fn)
                    only_filename_data = fn
                    Dim xNod As Xml.XmlNode = doc.DocumentElement
                    For j As Integer = 0 To xNod.ChildNodes.Count - 1
                        ' Element names use underscores for spaces, so "Due_Date" prints as "Due
                        ' Date".
                        writer.Write(vbTab & Replace(xNod.ChildNodes.Item(j).Name.ToString, "_", " ") & ": ")
                        ' A field is decrypted only when the record has its "enc/" marker file and
                        ' a password is set; otherwise the stored text is written as is.
                        If System.IO.File.Exists(subdir & "enc/" & only_filename_data) Then
                            If password > "" Then
                                writer.WriteLine(SymmetricDecryption(xNod.ChildNodes.Item(j).InnerText.ToString))
                            Else
                                writer.WriteLine(xNod.ChildNodes.Item(j).InnerText.ToString)
                            End If
                        Else
                            writer.WriteLine(xNod.ChildNodes.Item(j).InnerText.ToString)
                        End If


                    Next
                End If
            Next
            writer.Close()
            ' Process.Start on a file path opens it in the program Windows associates with .txt.
            System.Diagnostics.Process.Start(maindirprint & "Print_Selections.txt")

        Else
            MsgBox("Please check at least 1 item from the list below and try again.")
        End If

    End Sub

    ''' <summary>
    ''' Same record format as ButtonPrint_Click, but the file is written under subdirkey and named
    ''' after LabelApp.Text. The user then attaches it to an email by hand; nothing is sent from
    ''' here.
    ''' </summary>
    Private Sub ButtonEmail_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If ListView1.CheckedItems.Count > 0 Then
            Dim fn As String
            Dim writer As New StreamWriter(subdirkey & LabelApp.Text & ".txt")
            writer.Write(LabelApp.Text)
            For i As Integer = 0 To ListView1.CheckedItems.Count - 1
                If ListView1.CheckedItems(i).Text.Substring(ListView1.CheckedItems(i).Text.IndexOf(".") + 1) = "xml" Then
                    writer.WriteLine()
                    writer.WriteLine()
                    writer.WriteLine(ListView1.CheckedItems(i).SubItems(2).Text)
                    If ListView1.CheckedItems(i).SubItems(2).Text = "" Then
                        fn = ListView1.CheckedItems(i).Text
                    Else
                        fn = ListView1.CheckedItems(i).SubItems(2).Text & "_tg_" & ListView1.CheckedItems(i).Text
                    End If
                    Dim doc As New Xml.XmlDocument
                    doc.Load(subdir & fn)
                    only_filename_data = fn
                    Dim xNod As Xml.XmlNode = doc.DocumentElement
                    For j As Integer = 0 To xNod.ChildNodes.Count - 1
                        writer.Write(vbTab & Replace(xNod.ChildNodes.Item(j).Name.ToString, "_", " ") & ": ")
                        If System.IO.File.Exists(subdir & "enc/" & only_filename_data) Then
                            If password > "" Then
                                writer.WriteLine(SymmetricDecryption(xNod.ChildNodes.Item(j).InnerText.ToString))
                            Else
                                writer.WriteLine(xNod.ChildNodes.Item(j).InnerText.ToString)
                            End If
                        Else
                            writer.WriteLine(xNod.ChildNodes.Item(j).InnerText.ToString)
                        End If
                    Next
                End If
            Next
            writer.Close()
            MsgBox("A Text file with data selected should open. Please email file using your preferred email option")
            System.Diagnostics.Process.Start(subdirkey & LabelApp.Text & ".txt")
        Else
            MsgBox("Please check at least 1 item from the list below and try again.")
        End If


    End Sub
    ''' <summary>
    ''' Writes every XML row in the list, checked or not, as one HTML table in showall.html and
    ''' opens it. Column headings come from the first XML record's child elements, so later records
    ''' are assumed to have the same fields in the same order.
    ''' </summary>
    Private Sub buttonall_click()

        Dim i As Integer = 1

        If ListView1.Items.Count > 0 Then
            Dim writer As New StreamWriter(maindirprint & "showall.html")
            Dim fn As String
            Dim indexrow As Integer

            For indexrow = 0 To ListView1.Items.Count - 1
                If ListView1.Items(indexrow).Text.Substring(ListView1.Items(indexrow).Text.IndexOf(".") + 1) = "xml" Then
                    If ListView1.Items(indexrow).SubItems(2).Text = "" Then
                        fn = ListView1.Items(indexrow).Text
                    Else
                        fn = ListView1.Items(indexrow).SubItems(2).Text & "_tg_" & ListView1.Items(indexrow).Text
                    End If
                    Dim doc As New Xml.XmlDocument
                    doc.Load(subdir & fn)
                    only_filename_data = fn
                    Dim xNod As Xml.XmlNode = doc.DocumentElement
                    Dim j As Integer
                    ' i works as a first-record flag: the page header and heading row are written
                    ' once, then i becomes 2.
                    If i = 1 Then
                        writer.Write("<html><head><title>" & LabelApp.Text & "</title></head><body><table border=1>")
                        writer.Write(LabelApp.Text)
                        writer.WriteLine()
                        writer.Write("<tr>")
                        For j = 0 To xNod.ChildNodes.Count - 1
                            writer.Write("<th>" & Replace(xNod.ChildNodes.Item(j).Name.ToString, "_", " ") & "</th>")
                        Next
                        writer.Write("</tr>")
                        i = i + 1
                    End If
                    writer.Write("<tr>")
                    For j = 0 To xNod.ChildNodes.Count - 1
                        If System.IO.File.Exists(subdir & "enc/" & only_filename_data) Then
                            If password > "" Then
                                writer.WriteLine("<td valign=top>" & SymmetricDecryption(xNod.ChildNodes.Item(j).InnerText.ToString) & "</td>")
                            Else
                                writer.WriteLine("<td valign=top>" & xNod.ChildNodes.Item(j).InnerText.ToString & "</td>")
                            End If
                        Else
                            writer.WriteLine("<td valign=top>" & xNod.ChildNodes.Item(j).InnerText.ToString & "</td>")
                        End If
                    Next
                    writer.Write("</tr>")
                End If
            Next
            ' The closing tags are written even when no listed row is XML, which gives a page with
            ' no table rows.
            writer.Write("</table></body></html>")
            writer.Close()
            System.Diagnostics.Process.Start(maindirprint & "showall.html")
        Else
            MsgBox("No data records available for this App.")
        End If

    End Sub
    ''' <summary>
    ''' Like buttonall_click, but only checked rows are written, a leading Category column is added,
    ''' and the output goes to exportall.html.
    ''' </summary>
    Private Sub ButtonAllData_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

        Dim i As Integer = 1

        If ListView1.CheckedItems.Count > 0 Then
            Dim writer As New StreamWriter(maindirprint & "exportall.html")
            Dim fn As String
            Dim indexrow As Integer

            For indexrow = 0 To ListView1.CheckedItems.Count - 1
                If ListView1.CheckedItems(indexrow).Text.Substring(ListView1.CheckedItems(indexrow).Text.IndexOf(".") + 1) = "xml" Then
                    If ListView1.CheckedItems(indexrow).SubItems(2).Text = "" Then
                        fn = ListView1.CheckedItems(indexrow).Text
                    Else
                        fn = ListView1.CheckedItems(indexrow).SubItems(2).Text & "_tg_" & ListView1.CheckedItems(indexrow).Text
                    End If
                    Dim doc As New Xml.XmlDocument
                    doc.Load(subdir & fn)
                    only_filename_data = fn
                    Dim xNod As Xml.XmlNode = doc.DocumentElement
                    Dim j As Integer
                    If i = 1 Then
                        writer.Write("<html><head><title>" & LabelApp.Text & "</title></head><body><table border=1>")
                        writer.Write(LabelApp.Text)
                        writer.WriteLine()
                        writer.Write("<tr>")
                        writer.Write("<th>Category</th>")
                        For j = 0 To xNod.ChildNodes.Count - 1
                            writer.Write("<th>" & Replace(xNod.ChildNodes.Item(j).Name.ToString, "_", " ") & "</th>")
                        Next
                        writer.Write("</tr>")
                        i = i + 1
                    End If
                    writer.Write("<tr>")
                    ' The Category cell shows the row's Folder value, which is empty for names
                    ' without "_tg_".
                    writer.WriteLine("<td valign=top>" & ListView1.CheckedItems(indexrow).SubItems(2).Text & "</td>")

                    For j = 0 To xNod.ChildNodes.Count - 1
                        If System.IO.File.Exists(subdir & "enc/" & only_filename_data) Then
                            If password > "" Then
                                writer.WriteLine("<td valign=top>" & SymmetricDecryption(xNod.ChildNodes.Item(j).InnerText.ToString) & "</td>")
                            Else
                                writer.WriteLine("<td valign=top>" & xNod.ChildNodes.Item(j).InnerText.ToString & "</td>")
                            End If
                        Else
                            writer.WriteLine("<td valign=top>" & xNod.ChildNodes.Item(j).InnerText.ToString & "</td>")
                        End If
                    Next
                    writer.Write("</tr>")
                End If
            Next
            writer.Write("</table></body></html>")
            writer.Close()
            System.Diagnostics.Process.Start(maindirprint & "exportall.html")
        Else
            MsgBox("Please check at least 1 item from the list below and try again.")
        End If

    End Sub

    Private Sub ButtonGo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        fill_list()
    End Sub


    ''' <summary>
    ''' Sets every row's check mark to match CheckBox2; CheckBox2's own CheckedChanged handler
    ''' routes here.
    ''' </summary>
    Private Sub CheckBox1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If CheckBox2.Checked Then
            For Each X In ListView1.Items
                X.checked = True
            Next

        Else
            For Each X In ListView1.Items
                X.checked = False
            Next
        End If

    End Sub
    ''' <summary>
    ''' Clears the search filter and every check mark, then reloads the full file list.
    ''' </summary>
    Private Sub ButtonShowAll_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        TextBoxSearch.Text = ""
        For Each X In ListView1.Items
            X.checked = False
        Next
        fill_list()
    End Sub
    Private Sub ExitToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' Me.Close is followed by Application.Exit, so confirming ends the whole application and
        ' not only this form.
        If MsgBox("If all data has been saved, please click ok to quit", MsgBoxStyle.OkCancel, "Exit Data Tracking Apps") = vbOK Then
            Me.Close()
            Application.Exit()
        End If
    End Sub
    Private Sub PrintCurrentRecordToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

        ButtonPrint_Click(sender, e)

    End Sub
    Private Sub PrintAllRecordsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

        buttonall_click()

    End Sub
    Private Sub EmailCurrentRecordToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

        ButtonEmail_Click(sender, e)

    End Sub
    Private Sub ExportCheckedItemsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

        ButtonAllData_Click(sender, e)

    End Sub
    Private Sub SearchToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

        ButtonGo_Click(sender, e)

    End Sub
    ''' <summary>
    ''' Flips CheckBox2, whose change handler already updates the rows; the direct call that follows
    ''' applies the same state again.
    ''' </summary>
    Private Sub CheckAllRecordsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If CheckBox2.Checked Then
            CheckBox2.Checked = False
        Else
            CheckBox2.Checked = True
        End If
        CheckBox1_CheckedChanged(sender, e)

    End Sub
    ''' <summary>
    ''' Returns Base64 DES ciphertext when chkbox_enc is checked, and the input unchanged otherwise.
    ''' </summary>
    Private Function SymmetricEncryption(ByVal str As String) As String
        ' perform encryption if checkbox says to.
        If chkbox_enc.Checked = True Then
            Dim ms As New MemoryStream
            Try
                Dim des As New DESCryptoServiceProvider
                ' Me.Key must already hold a derived key, because this method does not call
                ' CreateKey; in this class only SymmetricDecryption fills it.
                Dim cs As New CryptoStream(ms, des.CreateEncryptor(Me.Key, iv), CryptoStreamMode.Write)
                Dim sw As New StreamWriter(cs)
                sw.Write(str)
                sw.Close()
                cs.Close()
                ' Closing the writer and the CryptoStream first flushes the final padded block
                ' into ms; ToArray before that would miss it.
                Return Convert.ToBase64String(ms.ToArray())
            Catch ex As Exception
                Console.WriteLine(ex.ToString)
                ' Any failure is written to the console and returns an empty string, so the caller
                ' gets no exception.
                Return String.Empty
            End Try
        Else
            'no encrpytion so return the input string 
            Return str
        End If
    End Function
    ''' <summary>
    ''' Reverses SymmetricEncryption: Base64 decode, then DES decrypt with Key and iv. Without a
    ''' password, the text is returned as stored.
    ''' </summary>
    Public Function SymmetricDecryption(ByVal str As String) As String
        If password > "" Then
            ' decrypt any encrypted file.
            CreateKey(password)
            Try
                Dim buffer() As Byte = Convert.FromBase64String(str)
                Dim ms As New MemoryStream(buffer)
                Dim des As New DESCryptoServiceProvider
                Dim cs As New CryptoStream(ms, des.CreateDecryptor(Me.Key, iv), CryptoStreamMode.Read)
                Dim sr As New StreamReader(cs)
                Dim retstr As String = sr.ReadToEnd()
                sr.Close()
                Return retstr
            Catch ex As Exception
                Console.WriteLine(ex.ToString)
                ' Bad Base64 or a wrong key ends here, so the print and export output shows an
                ' empty field instead of failing.
                Return String.Empty
            End Try
        Else
            Return str
        End If

    End Function
    Private Sub RegisterToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Process.Start("http://www.EvraNo.example/register.aspx")

    End Sub
    Private Sub VisitWebsiteToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Process.Start("http://www.EvraNo.example")

    End Sub
    Private Sub AboutToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        AboutBox1.ShowDialog()

    End Sub


    Private Sub OnlineHelpToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Process.Start("http://www.EvraNo.example/products/help_main.aspx?id=" + LabelApp.Text)
    End Sub
    Private Sub PasswordProtectionToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        MsgBox("Use Main Screen link to set password. This password cannot be reset since it is also used for encrypting data." & vbCr & " Encrypted data will be lost if password is forgotten. Please store password in a safe place. ", MsgBoxStyle.OkOnly, "Help on Password Protection")
    End Sub
    Private Sub EncryptionOfDataToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        MsgBox("Use Save Encrypted button for more secure storage for specific data records. By using this, you can store encrypted data so it is totally secure." & vbCr & " Encryption is done using the Password set and data will be lost if password is forgotten." & vbCr & "Data inside the files is encrypted but the filename (using the first 3 fields) is not and can be read directly from Windows. Please store sensitive data in fields 4 through 13.", MsgBoxStyle.OkOnly, "Help Encrypting data")
    End Sub
    Private Sub CustomAppsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        MsgBox("Custom Apps allow you to store your data your way. Create your own template for any data you want to store and all the software features are then available for your custom data." & vbCr & " 10 Custom templates are available, however each one has to be bought seperately from http://www.EvraNo.example .", MsgBoxStyle.OkOnly, "Help on Custom Apps")
    End Sub


    Private Sub UnlockingAppsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        MsgBox("Buy unlock key from http://www.EvraNo.example", MsgBoxStyle.OkOnly, "Help on Unlocking Apps")
    End Sub

    ''' <summary>
    ''' The link labels forward to the button handlers, so a link and its menu item run the same
    ''' code.
    ''' </summary>
    Private Sub LinkLabel5_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel5.LinkClicked
        ButtonEmail_Click(sender, e)
    End Sub

    Private Sub LinkLabel3_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel3.LinkClicked
        ButtonDelete_Click(sender, e)
    End Sub

    Private Sub LinkLabel4_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel4.LinkClicked
        ButtonPrint_Click(sender, e)
    End Sub

    Private Sub LinkLabel6_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel6.LinkClicked
        ButtonAllData_Click(sender, e)
    End Sub
    Private Sub CheckBox2_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox2.CheckedChanged
        CheckBox1_CheckedChanged(sender, e)
    End Sub
    Private Sub Panel2_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs)

    End Sub

    Private Sub Panel1_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs)

    End Sub
    Private Sub SplitContainer4_Panel2_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles SplitContainer4.Panel2.Paint

    End Sub

    Private Sub SplitContainer3_Panel1_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles SplitContainer3.Panel1.Paint

    End Sub

    Private Sub Button7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button7.Click
        ButtonGo_Click(sender, e)
    End Sub
    Private Sub BuyToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        maxlimit.ShowDialog()
    End Sub
    ''' <summary>
    ''' Category last chosen in ComboBox1.
    ''' </summary>
    Public stage_name As String
    Private Sub LinkLabel8_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel8.LinkClicked
        Me.Close()
    End Sub

    ''' <summary>
    ''' A category filters by putting its name into the search box; fill_list then lists every file
    ''' whose name contains it. "All Categories" clears the filter.
    ''' </summary>
    Private Sub ComboBox1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBox1.SelectedIndexChanged
        stage_name = ComboBox1.SelectedItem
        If stage_name = "All Categories" Then
            TextBoxSearch.Text = ""
        Else
            TextBoxSearch.Text = stage_name
        End If
        fill_list()

    End Sub

    Private Sub ListView1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListView1.SelectedIndexChanged

    End Sub
End Class
