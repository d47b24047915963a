Imports System.Text.RegularExpressions
Imports System.IO
Imports System.Security.Cryptography
Imports System.Xml
Partial Public Class dts1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Saves, attaches, prints, emails and exports data records, where each record is an XML file
    ''' in subdir named from the first three detail fields. ButtonSave_Click writes the label/value
    ''' pairs of tlp_detail as XML elements and passes each value through SymmetricEncryption, which
    ''' encrypts with DES only while chkbox_enc is checked. An encrypted save also leaves an empty
    ''' file of the same name in the enc subfolder, and a plain save deletes it. The print, email
    ''' and HTML export routines check for that marker file to decide whether to run
    ''' SymmetricDecryption on each value. Most of the remaining handlers are menu items or links
    ''' that forward to these routines, show help text, or open a generated file.
    ''' </summary>
    Public Key(7) As Byte
    ''' <summary>
    ''' Fixed 8-byte initialisation vector used together with Key, whose bounds 0 to 7 also give 8
    ''' bytes, the sizes DES needs. The same Key and iv must be in place at save time and at read
    ''' time, otherwise decryption throws and SymmetricDecryption returns an empty string.
    ''' </summary>
    Public iv() As Byte = {&H23, &H75, &H21, &HAA, &H44, &H36, &H33, &HAB}
    ''' <summary>
    ''' Mode switch for saving: Button3 and Button4 set it before calling ButtonSave_Click.
    ''' SymmetricEncryption reads it to choose between encrypting and returning the text unchanged.
    ''' </summary>
    Dim chkbox_enc As New CheckBox
    Public maindirprint As String
    Public sort_col, sort_num As Integer
    Public app_folder As String
    Public stage_name As String
    Public dir, dirv3, selected_filename, selected_folder, main_app, selection As String
    Public online_app_id As String
    Public prev_sort_num, max_allowed, trial_days As Integer
    Public continue_status As Boolean

    Friend WithEvents ListView1 As System.Windows.Forms.ListView

    ''' <summary>
    ''' Builds the record's file name from the first three value controls, asks before overwriting,
    ''' writes every label/value pair as an XML element, then creates or removes the enc marker and
    ''' refreshes the list. Nothing is written when the password is missing for an encrypted save or
    ''' when validation fails.
    ''' </summary>
    Private Sub ButtonSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

        Dim doc_name As String 'Data in XML
        ' Any single character outside A-Z, a-z and 0-9 becomes one space, so the name keeps its
        ' length but holds only letters, digits and spaces.
        Dim myregexp As New Regex("[^A-Za-z0-9]")

        If chkbox_enc.Checked = True Then
            If password = "" Then
                MsgBox("To use the encryption feature, Password protection has to be on. Please setup using link on main screen or you can use the Save non-encrypted button." & Chr(13) & "Note that encrypted data will be lost if the password is lost.")
            Else
                ' CreateKey is run with the password before any field is written, since
                ' SymmetricEncryption reads Key and iv while the XML is built.
                Call CreateKey(password)
            End If
        End If

        ' Proceeds for a plain save, or for an encrypted save only when a password exists;
        ' password > "" is true for any non-empty string.
        If (chkbox_enc.Checked = True And password > "") Or (chkbox_enc.Checked = False) Then

            ' Controls 1, 3 and 5 are the value boxes of the first three label/value pairs. A
            ' combined length of 200 passes and 201 is rejected, as is any empty one of the three.
            If tlp_detail.Controls(1).Text = "" Or tlp_detail.Controls(3).Text = "" Or tlp_detail.Controls(5).Text = "" Or (tlp_detail.Controls(1).Text.Length + tlp_detail.Controls(3).Text.Length + tlp_detail.Controls(5).Text.Length) > 200 Then
                MsgBox("First 3 fields are required and total cumulative length of first 3 fields should be less than 200 characters.")
            Else

                '===============Removing special characters=================
                doc_name = myregexp.Replace(tlp_detail.Controls(1).Text, " ")
                ' Example: values "Bank", "Acct #1" and "Main" give "Bank Acct  1 Main", because
                ' both the '#' and the existing space turn into spaces.
                doc_name = doc_name & " " & myregexp.Replace(tlp_detail.Controls(3).Text, " ")
                doc_name = doc_name & " " & myregexp.Replace(tlp_detail.Controls(5).Text, " ")
                ' With stage_name "Active" the name becomes "Active_tg_Bank Acct  1 Main.xml". The
                ' readers below rebuild this name from the list's stage column and item text.
                doc_name = doc_name & ".xml" 'Adding a XML extenion
                '============================================================

                doc_name = stage_name & "_tg_" & doc_name

                ' The bare name, without directory, is kept so the marker path subdir & "enc/" &
                ' name can be built below.
                only_filename_data = doc_name 'for save-encrypt, this variable only has filename (for other purposes)
                doc_name = subdir & doc_name  '==> Adding a specific directory and filename

                Dim msg_run As Integer = 1
                If File.Exists(doc_name) Then
                    ' The default button is Cancel, so pressing Enter keeps the existing record;
                    ' msg_run 0 skips the write, the marker handling and the refresh.
                    If MessageBox.Show("Data Record already exists, Overwrite?", "File Exists", MessageBoxButtons.OKCancel, MessageBoxIcon.None, MessageBoxDefaultButton.Button2) = DialogResult.Cancel Then
                        msg_run = 0
                    End If
                End If
                If msg_run = 1 Then
                    '========================================================================
                    Dim writer As XmlTextWriter
                    ' A Nothing encoding makes XmlTextWriter write UTF-8, and opening the path
                    ' replaces any existing file with the new content.
                    writer = New XmlTextWriter(doc_name, Nothing)

                    With writer

                        'Formatting - for indentation
                        .Formatting = Formatting.Indented

                        'Write the Header Element of XML doc
                        .WriteStartDocument()
                        ' The root element is the app label with spaces turned to underscores,
                        ' e.g. "Bank Accounts" becomes <Bank_Accounts>, so the label is a valid
                        ' element name.
                        .WriteStartElement(Replace(LabelApp.Text, " ", "_"))

                        ' Controls are laid out in pairs: even index is the label and the next
                        ' index is its value, so each pass writes one element named from the
                        ' label.
                        For ctr As Integer = 0 To tlp_detail.Controls.Count - 1 Step 2
                            .WriteStartElement(Replace(tlp_detail.Controls(ctr).Text, " ", "_"))
                            ' With encryption on, each value is encrypted separately and stored as
                            ' Base64 text; otherwise the text is written as typed.
                            .WriteString(SymmetricEncryption(tlp_detail.Controls(ctr + 1).Text))
                            .WriteEndElement()
                        Next

                        'Close the Header Element of my XML doc
                        .WriteEndElement()

                        'Finished Construction of my simple XML doc
                        .WriteEndDocument()

                        'No rocket science, just closing the Writer
                        .Close()

                    End With

                    ' The marker is an empty file of the same name under enc: opening and closing
                    ' a writer without writing anything leaves zero bytes. Its existence alone
                    ' tells the readers to decrypt.
                    If chkbox_enc.Checked = True Then 'encrypt file in enc folder
                        If Directory.Exists(subdir & "enc") Then
                        Else
                            Directory.CreateDirectory(subdir & "enc")
                        End If
                        ' An existing marker is left as is; only a missing one is created.
                        If File.Exists(subdir & "enc/" & only_filename_data) Then 'This line is not needed but still, adding for visibility
                        Else

                            Dim writer_enc As XmlTextWriter
                            writer_enc = New XmlTextWriter(subdir & "enc/" & only_filename_data, Nothing)
                            writer_enc.Close()
                        End If

                    ElseIf chkbox_enc.Checked = False Then 'delete file in enc folder
                        ' A plain save still makes sure the enc folder exists, then removes any
                        ' marker so an overwritten, formerly encrypted record is read back as
                        ' plain text.
                        If Directory.Exists(subdir & "enc") Then
                        Else
                            Directory.CreateDirectory(subdir & "enc")
                        End If
                        If File.Exists(subdir & "enc/" & only_filename_data) Then 'This line is not needed but still, adding for visibility
                            File.Delete(subdir & "enc/" & only_filename_data)
                        End If

                    End If
                    ' Sort settings are set before fill_list rebuilds the list after the save.
                    sort_col = 3
                    sort_num = 41
                    fill_list()
                End If
            End If
        End If
    End Sub
    ''' <summary>
    ''' Writes the checked XML records to Print_Selections.txt as a heading line, then per record a
    ''' blank gap, its stage name and tab-indented "Field: value" lines, and opens the file with its
    ''' default program.
    ''' </summary>
    Private Sub ButtonPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If ListView1.CheckedItems.Count > 0 Then
            ' The file is recreated on every run, so only the latest selection is kept.
            Dim writer As New StreamWriter(maindirprint & "Print_Selections.txt") 'Output file

            writer.Write(LabelApp.Text)

            For i As Integer = 0 To ListView1.CheckedItems.Count - 1

                ' Only items whose text after the first dot is exactly "xml" are read as records;
                ' attachments are skipped.
                If ListView1.CheckedItems(i).Text.Substring(ListView1.CheckedItems(i).Text.IndexOf(".") + 1) = "xml" Then

                    Dim doc_name As String

                    'newline char
                    writer.WriteLine()
                    writer.WriteLine()
                    ' SubItems(2) holds the stage part of the file name and is printed as a
                    ' heading for the record.
                    writer.WriteLine(ListView1.CheckedItems(i).SubItems(2).Text)

                    ' Rebuilds the stored name the way ButtonSave_Click made it: without a stage
                    ' the item text is the whole name, otherwise stage & "_tg_" & text.
                    If ListView1.CheckedItems(i).SubItems(2).Text = "" Then
                        doc_name = ListView1.CheckedItems(i).Text
                    Else
                        doc_name = ListView1.CheckedItems(i).SubItems(2).Text & "_tg_" & ListView1.CheckedItems(i).Text
                    End If

                    'data structure
                    Dim doc As New XmlDocument()
                    doc.Load(subdir & doc_name)
                    ' Keeps the bare name so the enc marker for this record can be found below; it
                    ' overwrites the value left by earlier calls.
                    only_filename_data = doc_name '=================For decryption of encrypted files

                    'data structure - for details within a record
                    Dim document_root As XmlNode = doc.DocumentElement

                    For j As Integer = 0 To document_root.ChildNodes.Count - 1 'inner loop

                        ' Element names are turned back into labels, e.g. <Account_Number> prints
                        ' as "Account Number: ".
                        writer.Write(Chr(9) & Replace(document_root.ChildNodes.Item(j).Name.ToString, "_", " ") & ": ")

                        ' Values are decrypted only when the record has an enc marker and a
                        ' password is set. With a marker but no password the stored Base64 text is
                        ' printed as is; without a marker the plain value is printed.
                        If File.Exists(subdir & "enc/" & only_filename_data) Then
                            If password > "" Then
                                writer.WriteLine(SymmetricDecryption(document_root.ChildNodes.Item(j).InnerText.ToString))
                            Else
                                writer.WriteLine(document_root.ChildNodes.Item(j).InnerText.ToString)
                            End If
                        Else
                            writer.WriteLine(document_root.ChildNodes.Item(j).InnerText.ToString)
                        End If

                    Next
                End If
            Next

            writer.Close()

            ' Opens the text file with the program associated with .txt.
            System.Diagnostics.Process.Start(maindirprint & "Print_Selections.txt")

        Else
            MsgBox("Please check at least 1 item from the list below and try again.", MsgBoxStyle.OkOnly, app_folder)
        End If
    End Sub
    ''' <summary>
    ''' Produces the same text layout as ButtonPrint_Click, but names the file after the app label
    ''' in subdirkey, tells the user to save or paste it into an email, then opens it.
    ''' </summary>
    Private Sub ButtonEmail_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

        If ListView1.CheckedItems.Count > 0 Then

            ' The file is named after LabelApp.Text, so each app has its own email file,
            ' overwritten on every run.
            Dim writer As New StreamWriter(subdirkey & LabelApp.Text & ".txt") 'Output file

            writer.Write(LabelApp.Text)

            For i As Integer = 0 To ListView1.CheckedItems.Count - 1

                If ListView1.CheckedItems(i).Text.Substring(ListView1.CheckedItems(i).Text.IndexOf(".") + 1) = "xml" Then

                    Dim doc_name As String

                    'newline char
                    writer.WriteLine()
                    writer.WriteLine()
                    writer.WriteLine(ListView1.CheckedItems(i).SubItems(2).Text)

                    If ListView1.CheckedItems(i).SubItems(2).Text = "" Then
                        doc_name = ListView1.CheckedItems(i).Text
                    Else
                        doc_name = ListView1.CheckedItems(i).SubItems(2).Text & "_tg_" & ListView1.CheckedItems(i).Text
                    End If

                    'data structure
                    Dim doc As New XmlDocument()
                    doc.Load(subdir & doc_name)
                    only_filename_data = doc_name '=================For decryption of encrypted files

                    'data structure - for details within a record
                    Dim document_root As XmlNode = doc.DocumentElement

                    For j As Integer = 0 To document_root.ChildNodes.Count - 1 'inner loop

                        writer.Write(Chr(9) & Replace(document_root.ChildNodes.Item(j).Name.ToString, "_", " ") & ": ")


                        ' Uses the same marker and password test as printing to choose between
                        ' decrypted and stored text.
                        If File.Exists(subdir & "enc/" & only_filename_data) Then
                            If password > "" Then
                                writer.WriteLine(SymmetricDecryption(document_root.ChildNodes.Item(j).InnerText.ToString))
                            Else
                                writer.WriteLine(document_root.ChildNodes.Item(j).InnerText.ToString)
                            End If
                        Else
                            writer.WriteLine(document_root.ChildNodes.Item(j).InnerText.ToString)
                        End If

                    Next
                End If
            Next

            writer.Close()

            MsgBox("A Text file with data selected should open. Please save file (or copy and paste data) and then email using your preferred email option", MsgBoxStyle.OkOnly, app_folder)
            ' The message box is modal, so the file only opens after the user dismisses it.
            System.Diagnostics.Process.Start(subdirkey & LabelApp.Text & ".txt")

        Else
            MsgBox("Please check at least 1 item from the list below and try again.", MsgBoxStyle.OkOnly, app_folder)
        End If
    End Sub
    ''' <summary>
    ''' Copies a chosen non-XML file into subdir under a name that links it to the current record,
    ''' using the same stage prefix and cleaned field text as a save but without ".xml".
    ''' </summary>
    Private Sub ButtonAttach_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click

        ' Only the three required fields are checked here; there is no length test.
        If tlp_detail.Controls(1).Text = "" Or tlp_detail.Controls(3).Text = "" Or tlp_detail.Controls(5).Text = "" Then
            MsgBox("First 3 fields are required")
        Else

            Dim doc_name As String
            Dim myregexp As New Regex("[^A-Za-z0-9]")

            doc_name = myregexp.Replace(tlp_detail.Controls(1).Text, " ")
            doc_name = doc_name & " " & myregexp.Replace(tlp_detail.Controls(3).Text, " ")
            doc_name = doc_name & " " & myregexp.Replace(tlp_detail.Controls(5).Text, " ")

            doc_name = stage_name & "_tg_" & doc_name
            ' Example: stage "Active" with fields "Bank", "Acct #1", "Main" gives subdir &
            ' "Active_tg_Bank Acct  1 Main".
            doc_name = subdir & doc_name

            Dim FD As New OpenFileDialog

            If FD.ShowDialog = Windows.Forms.DialogResult.OK Then
                ' XML files are refused because the list routines treat every entry ending in xml
                ' as a data record and would try to load it.
                If FD.FileName.Substring(FD.FileName.LastIndexOf(".") + 1) = "xml" Then
                    MsgBox("Attachments cannot be .xml files.")
                Else
                    Dim copy_filename As String = Path.GetFileName(FD.FileName)
                    ' Example: choosing C:\docs\report.pdf gives "Active_tg_Bank Acct  1 Main
                    ' report.pdf".
                    doc_name = doc_name & " " & copy_filename
                    ' An existing file of the same name is never overwritten, and File.Copy is not
                    ' reached in that case.
                    If File.Exists(doc_name) Then
                        MsgBox("File Already exists as an attachment to this record, please select a different data record if needed.")
                    Else
                        File.Copy(FD.FileName, doc_name)
                        ' The list is refreshed before the success message so the new attachment
                        ' shows at once.
                        fill_list()
                        MsgBox("File Attached successfully")
                    End If
                End If
            End If
        End If

    End Sub
    ''' <summary>
    ''' Writes every XML record in the list, checked or not, into one HTML table in showall.html and
    ''' opens it. The header row is taken from the first record's element names.
    ''' </summary>
    Private Sub buttonall_click()

        Dim ctr As Integer = 1
        If ListView1.Items.Count > 0 Then
            ' Output goes under maindirprint and is replaced on each run.
            Dim writer As New StreamWriter(maindirprint & "showall.html") 'Output file
            For i As Integer = 0 To ListView1.Items.Count - 1

                If ListView1.Items(i).Text.Substring(ListView1.Items(i).Text.IndexOf(".") + 1) = "xml" Then

                    Dim doc_name As String

                    If ListView1.Items(i).SubItems(2).Text = "" Then
                        doc_name = ListView1.Items(i).Text
                    Else
                        doc_name = ListView1.Items(i).SubItems(2).Text & "_tg_" & ListView1.Items(i).Text
                    End If

                    'data structure
                    Dim doc As New XmlDocument()
                    doc.Load(subdir & doc_name)
                    only_filename_data = doc_name '=================For decryption of encrypted files

                    'data structure - for details within a record
                    Dim document_root As XmlNode = doc.DocumentElement

                    ' ctr starts at 1 and is raised after the first record, so the page start,
                    ' title and header row are written only once, using the first record's fields.
                    If ctr = 1 Then
                        writer.Write("<html><head><title>" & LabelApp.Text & "</title></head><body><table border=1>")
                        writer.Write(LabelApp.Text)
                        writer.WriteLine()
                        writer.Write("<tr>")
                        For j As Integer = 0 To document_root.ChildNodes.Count - 1
                            writer.Write("<th>" & Replace(document_root.ChildNodes.Item(j).Name.ToString, "_", " ") & "</th>")
                        Next
                        writer.Write("</tr>")
                        ctr = ctr + 1
                    End If

                    writer.Write("<tr>")
                    ' Each record adds one row with one cell per element in document order,
                    ' decrypted under the same marker and password test as printing.
                    For j As Integer = 0 To document_root.ChildNodes.Count - 1 'inner loop

                        If File.Exists(subdir & "enc/" & only_filename_data) Then
                            If password > "" Then
                                writer.WriteLine("<td valign=top>" & SymmetricDecryption(document_root.ChildNodes.Item(j).InnerText.ToString) & "</td>")
                            Else
                                writer.WriteLine("<td valign=top>" & document_root.ChildNodes.Item(j).InnerText.ToString & "</td>")
                            End If
                        Else
                            writer.WriteLine("<td valign=top>" & document_root.ChildNodes.Item(j).InnerText.ToString & "</td>")
                        End If

                    Next
                    writer.Write("</tr>")

                End If
            Next

            ' If the list holds no XML records, the file holds only these closing tags.
            writer.Write("</table></body></html>")

            writer.Close()

            System.Diagnostics.Process.Start(maindirprint & "showall.html")
        Else
            MsgBox("No data records available for this App.")
        End If
    End Sub
    ''' <summary>
    ''' Same table export as buttonall_click, but limited to checked items, written to
    ''' exportall.html, and with a leading Category column filled from each item's stage text.
    ''' </summary>
    Private Sub ButtonAllData_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        'Save Copy as a file to create an output file to allow to save or send to email.
        'This should be somewhat safe and won't affect the production file

        Dim ctr As Integer = 1
        If ListView1.CheckedItems.Count > 0 Then
            Dim writer As New StreamWriter(maindirprint & "exportall.html") 'Output file

            For i As Integer = 0 To ListView1.CheckedItems.Count - 1

                If ListView1.CheckedItems(i).Text.Substring(ListView1.CheckedItems(i).Text.IndexOf(".") + 1) = "xml" Then

                    Dim doc_name As String

                    If ListView1.CheckedItems(i).SubItems(2).Text = "" Then
                        doc_name = ListView1.CheckedItems(i).Text
                    Else
                        doc_name = ListView1.CheckedItems(i).SubItems(2).Text & "_tg_" & ListView1.CheckedItems(i).Text
                    End If

                    'data structure
                    Dim doc As New XmlDocument()
                    doc.Load(subdir & doc_name)
                    only_filename_data = doc_name '=================For decryption of encrypted files

                    'data structure - for details within a record
                    Dim document_root As XmlNode = doc.DocumentElement

                    If ctr = 1 Then
                        writer.Write("<html><head><title>" & LabelApp.Text & "</title></head><body><table border=1>")
                        writer.Write(LabelApp.Text)
                        writer.WriteLine()
                        writer.Write("<tr>")
                        ' The extra Category header keeps the header in line with the stage cell
                        ' added at the start of every row.
                        writer.Write("<th>Category</th>")
                        For j As Integer = 0 To document_root.ChildNodes.Count - 1
                            writer.Write("<th>" & Replace(document_root.ChildNodes.Item(j).Name.ToString, "_", " ") & "</th>")
                        Next
                        writer.Write("</tr>")
                        ctr = ctr + 1
                    End If

                    writer.Write("<tr>")
                    ' An item without a stage gets an empty Category cell.
                    writer.WriteLine("<td valign=top>" & ListView1.CheckedItems(i).SubItems(2).Text & "</td>")
                    For j As Integer = 0 To document_root.ChildNodes.Count - 1 'inner loop

                        If File.Exists(subdir & "enc/" & only_filename_data) Then
                            If password > "" Then
                                writer.WriteLine("<td valign=top>" & SymmetricDecryption(document_root.ChildNodes.Item(j).InnerText.ToString) & "</td>")
                            Else
                                writer.WriteLine("<td valign=top>" & document_root.ChildNodes.Item(j).InnerText.ToString & "</td>")
                            End If
                        Else
                            writer.WriteLine("<td valign=top>" & document_root.ChildNodes.Item(j).InnerText.ToString & "</td>")
                        End If

                    Next
                    writer.Write("</tr>")

                End If
            Next

            writer.Write("</table></body></html>")

            writer.Close()

            System.Diagnostics.Process.Start(maindirprint & "exportall.html")
        Else
            MsgBox("Please check at least 1 item from the list below and try again.", MsgBoxStyle.OkOnly, app_folder)
        End If
    End Sub
    ''' <summary>
    ''' Writes each label/value pair of the current detail form as "Label : value" lines to
    ''' Reading_mode.txt, then opens it, so the whole record can be read without scrolling.
    ''' </summary>
    Private Sub ButtonCopy_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LinkLabel9.LinkClicked
        'This is a reading mode help (without scrolling)

        Dim str As String = ""
        ' Steps by two over the label/value control pairs, the same layout ButtonSave_Click relies
        ' on.
        For i As Integer = 0 To tlp_detail.Controls.Count - 1 Step 2
            str = str & tlp_detail.Controls(i).Text & " : " & tlp_detail.Controls(i + 1).Text & vbCrLf
        Next
        Dim writer As New StreamWriter(maindirprint & "Reading_mode.txt")
        writer.Write(str)
        writer.Close()
        System.Diagnostics.Process.Start(maindirprint & "Reading_mode.txt") 'write to a file and open in default application

    End Sub
    Private Sub ButtonGo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button7.Click
        fill_list()
    End Sub
    ''' <summary>
    ''' Sets every list item's check mark to match CheckBox2, whichever control raised the event.
    ''' </summary>
    Private Sub CheckBox1_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim x, d As Object
        If CheckBox2.Checked = True Then
            ' The items are handled as Object, so Checked is resolved late at run time.
            For Each x In ListView1.Items
                x.checked = True
            Next
        Else
            For Each d In ListView1.Items
                d.checked = False
            Next
        End If

    End Sub
    ''' <summary>
    ''' Clears the search text and all check marks before fill_list rebuilds the list.
    ''' </summary>
    Private Sub ButtonShowAll_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        'have to blank search box
        'have to uncheck all records

        TextBoxSearch.Text = ""
        Dim x As Object
        For Each x In ListView1.Items
            x.checked = False
        Next
        fill_list()
    End Sub
    Private Sub ExitToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        If MsgBox("If all data has been saved, please click ok to quit", MsgBoxStyle.OkCancel, "Exit Data Tracking Apps") = MsgBoxResult.Ok Then
            Me.Close()
            ' Me.Close alone may leave the process running if other forms are open;
            ' Application.Exit ends the message loop for all of them.
            Application.Exit() 'to terminate process
        End If
    End Sub
    ''' <summary>
    ''' The menu handlers below forward to the matching button routines so menus and buttons share
    ''' one code path.
    ''' </summary>
    Private Sub PrintCurrentRecordToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        ButtonPrint_Click(sender, e)
    End Sub
    Private Sub PrintAllRecordsToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        buttonall_click()
    End Sub
    Private Sub EmailCurrentRecordToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        ButtonEmail_Click(sender, e)
    End Sub
    Private Sub ExportCheckedItemsToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        ButtonAllData_Click(sender, e)
    End Sub
    Private Sub SearchToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        ButtonGo_Click(sender, e)
    End Sub
    Private Sub CheckAllRecordsToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        ' Toggles CheckBox2 and then applies the state to the list. Setting Checked also raises
        ' CheckBox2_CheckedChanged, so the same state is applied twice with the same result.
        If CheckBox2.Checked = True Then
            CheckBox2.Checked = False
        Else
            CheckBox2.Checked = True
        End If
        CheckBox1_CheckedChanged(sender, e)
    End Sub
    ''' <summary>
    ''' Returns the Base64 text of the DES-encrypted UTF-8 bytes of str when chkbox_enc is checked,
    ''' and str unchanged otherwise. Any failure returns an empty string, which is then stored as
    ''' the field value.
    ''' </summary>
    Private Function SymmetricEncryption(ByVal str As String) As String
        Dim Value As String

        If chkbox_enc.Checked = True Then

            Dim ms As New MemoryStream
            Dim cs As CryptoStream
            Try
                Dim des As New DESCryptoServiceProvider
                ' Encrypts with the current Key and iv; the CBC mode and PKCS7 padding defaults of
                ' DESCryptoServiceProvider are used.
                cs = New CryptoStream(ms, des.CreateEncryptor(Key, iv), CryptoStreamMode.Write)
                Dim sw As New StreamWriter(cs)
                sw.Write(str)
                ' Closing the writer closes the crypto stream, which flushes the final padded
                ' block into ms; ToArray still works on the closed MemoryStream.
                sw.Close()
                cs.Close()
                ' Padding rounds up to whole 8-byte blocks: an empty or 3-character value gives 8
                ' bytes, or 12 Base64 characters, and an 8-character value gives 16 bytes, or 24
                ' characters.
                Value = Convert.ToBase64String(ms.ToArray())
            Catch ex As Exception
                Console.WriteLine(ex.ToString)
                Value = String.Empty
            End Try
        Else
            Value = str
        End If
        Return Value
    End Function
    ''' <summary>
    ''' Reverses SymmetricEncryption: decodes Base64, decrypts with Key and iv built from the
    ''' current password, and reads the text back. Without a password the input is returned
    ''' unchanged.
    ''' </summary>
    Public Function SymmetricDecryption(ByVal str As String) As String

        Dim Value As String
        If password > "" Then
            ' CreateKey runs on every call, so each field is decrypted with the current password
            ' rather than whatever Key held before.
            Call CreateKey(password)

            Try
                ' Text that is not valid Base64, or a wrong password that breaks the padding
                ' check, throws and falls to the Catch.
                Dim buffer As Byte() = Convert.FromBase64String(str)
                Dim ms As New System.IO.MemoryStream(buffer)
                Dim des As New DESCryptoServiceProvider
                Dim cs As New CryptoStream(ms, des.CreateDecryptor(Key, iv), CryptoStreamMode.Read)
                Dim sr As New StreamReader(cs)
                Dim val As String = sr.ReadToEnd()
                sr.Close()
                Value = val
            Catch ex As Exception
                Console.WriteLine(ex.ToString)
                ' A failed decryption yields an empty string, so the value shows as blank in
                ' reports and the error goes only to the console.
                Value = String.Empty
            End Try
        Else
            Value = str
        End If
        Return Value
    End Function
    ''' <summary>
    ''' Forwards to the workflow, to-do and due-date routines that live in other parts of this form
    ''' class.
    ''' </summary>
    Private Sub FoldersWorkflowToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        ButtonWorkflow_Click(sender, e)
    End Sub
    Private Sub ToDoListsToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        ButtonToDo_Click(sender, e)
    End Sub
    Private Sub PastDueToDoListToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        buttontodoALL_Click()
    End Sub
    Private Sub DueWithin30DaysToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        buttontodo_duein30_Click()
    End Sub
    Private Sub RegisterToolStripMenuItem1_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        ' Opens the registration web page in the default browser.
        System.Diagnostics.Process.Start("http://www.EvraNo.example/register.aspx")
    End Sub
    Private Sub VisitWebsiteToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        System.Diagnostics.Process.Start("http://www.EvraNo.example")
    End Sub
    Private Sub AboutToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        My.Forms.AboutBox1.ShowDialog()
    End Sub
    Private Sub OnlineHelpToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        ' The app label is passed as the id query value, so the help page opened depends on the
        ' current app.
        System.Diagnostics.Process.Start("http://www.EvraNo.example/products/help_main.aspx?id=" & LabelApp.Text)
    End Sub
    Private Sub PasswordProtectionToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        ' Help text only; no password setting happens here.
        MsgBox("Use Main Screen link to set password. This password cannot be reset since it is also used for encrypting data." & Chr(13) & " Encrypted data will be lost if password is forgotten. Please store password in a safe place. ", MsgBoxStyle.OkOnly, "Help on Password Protection")
    End Sub
    Private Sub CustomAppsToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        MsgBox("Custom Apps allow you to store your data your way. Create your own template for any data you want to store and all the software features are then available for your custom data." & Chr(13) & " 10 Custom templates are available, however each one has to be bought seperately from http://www.EvraNo.example .", MsgBoxStyle.OkOnly, "Help on Custom Apps")
    End Sub
    Private Sub UnlockingAppsToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        MsgBox("Buy unlock key from http://www.EvraNo.example", MsgBoxStyle.OkOnly, "Help on Unlocking Apps")
    End Sub
    ''' <summary>
    ''' Link labels forward to the same routines as the buttons and menu items.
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
    ''' <summary>
    ''' Keeps the list's check marks in step with CheckBox2 whenever its state changes.
    ''' </summary>
    Private Sub CheckBox2_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox2.CheckedChanged
        CheckBox1_CheckedChanged(sender, e)
    End Sub
    Private Sub Panel2_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs)
    End Sub
    Private Sub Panel1_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Panel1.Paint
    End Sub
    Private Sub SplitContainer4_Panel2_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles SplitContainer4.Paint
    End Sub
    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        ' Plain save: the flag is cleared first so SymmetricEncryption writes values as typed and
        ' the save removes any enc marker.
        chkbox_enc.Checked = False
        ButtonSave_Click(sender, e)

    End Sub
    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        ' Encrypted save: the flag is set first, so ButtonSave_Click asks for a password and
        ' creates the enc marker.
        chkbox_enc.Checked = True
        ButtonSave_Click(sender, e)

    End Sub
    Private Sub LinkLabel7_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel7.LinkClicked
        ' Forwards to the reset routine for the detail form.
        ButtonReset_Click(sender, e)
    End Sub
End Class
