Imports System.Reflection

''' <summary>
''' Jobs D1-D19: Health Records (launcher Button1) opened after a first start, in its trial;
''' every step goes through DTS_grid and the forms it opens.
''' </summary>
Public Class DataAppTests

    ''' <summary>
    ''' Drives the Health Records app end to end. Each test starts the launcher with a password and
    ''' queues answers for the dialogs the app will show. It then clicks through DTS_grid into the
    ''' records form dts1, the reminder forms, DTS_set_cat or workflow, and checks the files left
    ''' under dts.subdir, dts.subdirkey and dts.maindirprint. Answers are queued on a Dialogs object
    ''' before the click that shows their form, and each test asserts that none failed. Rec is the
    ''' name the fields Ann, Jan and Cough give in 020-Rx: category, "_tg_", the fields joined by
    ''' spaces, ".xml".
    ''' </summary>
    Private Const Rec As String = "020-Rx_tg_Ann Jan Cough.xml"

    ''' <summary>Opens Health Records from the launcher; inGrid drives the shown DTS_grid, which is closed after.</summary>
    Private Sub Open(ByVal d As Dialogs, ByVal app As Applist, ByVal inGrid As Action(Of DTS_grid))
        ' Opening in the trial shows the prompt_enc tip and maxlimit before the grid, so both
        ' answers are queued first, with no body. D18 counts this maxlimit showing.
        d.Answer("prompt_enc")
        d.Answer("maxlimit")
        InDialog(Of DTS_grid)(d, app.Button1, inGrid)
    End Sub

    Private Sub OpenApp(ByVal d As Dialogs, ByVal inGrid As Action(Of DTS_grid))
        ' Every test using OpenApp starts fresh with password abc12. Only the password test starts
        ' the app more than once.
        Open(d, FirstStart(d, "abc12"), inGrid)
    End Sub

    ''' <summary>Clicks opener; body answers the modal form T it opens, which is closed after.</summary>
    Private Sub InDialog(Of T As Form)(ByVal d As Dialogs, ByVal opener As Control, ByVal body As Action(Of T))
        ' The answer is registered before the click because the click does not return while the
        ' modal form is open. The body runs inside the form, which is then closed unless the body
        ' already closed it, so control returns to the opener.
        d.Answer(GetType(T).Name, Sub(f)
            body(CType(f, T))
            If f.Visible Then f.Close()
        End Sub)
        Ui.Click(opener)
    End Sub

    ''' <summary>The grid's link in column col (1 records, 3 reminders, -1 quick links) whose data is data.</summary>
    Private Function GridLink(ByVal g As DTS_grid, ByVal data As String, ByVal col As Integer) As LinkLabel
        ' Grid links are told apart by LinkData and column. Category links carry the category name
        ' and quick links carry the record file name, so "020-Rx" matches both the records link in
        ' column 1 and the reminders link in column 3. First throws when nothing matches, failing
        ' the test.
        Return Dialogs.All(Of LinkLabel)(g.TableLayoutPanel1).First(Function(l) CStr(l.Links(0).LinkData) = data AndAlso g.TableLayoutPanel1.GetColumn(l) = col)
    End Function

    Private Sub InRecords(ByVal d As Dialogs, ByVal g As DTS_grid, ByVal category As String, ByVal body As Action(Of dts1))
        InDialog(d, GridLink(g, category, 1), body)
    End Sub

    Private Function Fields(ByVal r As dts1) As List(Of TextBox)
        ' The template fields are the text boxes whose names start with TB_, in the order
        ' Dialogs.All returns them. Indexes 0 to 2 are the three header fields: patient name,
        ' start date and symptom, as D14's reading-mode lines show.
        Return Dialogs.All(Of TextBox)(r).Where(Function(t) t.Name.StartsWith("TB_")).ToList()
    End Function

    ''' <summary>Fills the first fields with values and presses Save (or Save Encrypted).</summary>
    Private Sub Save(ByVal r As dts1, ByVal encrypted As Boolean, ByVal ParamArray values As String())
        For i = 0 To values.Length - 1
            Fields(r)(i).Text = values(i)
        Next
        ' Button4 is Save Encrypted and Button3 is plain Save. Fields beyond values keep whatever
        ' text they already had.
        If encrypted Then r.Button4.PerformClick() Else r.Button3.PerformClick()
    End Sub

    Private Sub SaveRecord(ByVal d As Dialogs, ByVal g As DTS_grid, ByVal encrypted As Boolean)
        ' Ann, Jan and Cough in 020-Rx produce the file name held in Rec.
        InRecords(d, g, "020-Rx", Sub(r) Save(r, encrypted, "Ann", "Jan", "Cough"))
    End Sub

    ''' <summary>Adds a reminder through Add New (todo2) of the reminder list, due days from today.</summary>
    Private Sub Remind(ByVal d As Dialogs, ByVal t As DTS_todo, ByVal text As String, ByVal days As Integer)
        ' The due date is set relative to Today, so the file-name and status checks hold on any
        ' run date.
        InDialog(Of todo2)(d, t.LinkLabel2, Sub(f)
            f.TextBox1.Text = text
            f.DateTimePicker1.Value = Today.AddDays(days)
            f.Button1.PerformClick()
        End Sub)
    End Sub

    ''' <summary>The Delete or Rename link (text) of category name in DTS_set_cat.</summary>
    Private Function CatLink(ByVal f As DTS_set_cat, ByVal name As String, ByVal text As String) As LinkLabel
        ' DTS_set_cat names each link after its category and labels it Delete or Rename, so the
        ' name-and-text pair picks exactly one link.
        Return Dialogs.All(Of LinkLabel)(f.TableLayoutPanel1).First(Function(l) l.Name = name AndAlso l.Text = text)
    End Function

    Private Function Column(ByVal lv As ListView, ByVal col As Integer) As String()
        Return lv.Items.Cast(Of ListViewItem)().Select(Function(i) i.SubItems(col).Text).ToArray()
    End Function

    ''' <summary>Runs a job that writes its file and then hands it to Process.Start, which fails under Mono.</summary>
    Private Function Printed(ByVal name As String) As String
        ' The job writes its file before handing it to Process.Start, so the file is complete even
        ' when that launch fails.
        Return File.ReadAllText(dts.maindirprint & name)
    End Function

    Private Sub Protected_(ByVal c As Control, ByVal method As String, ByVal e As EventArgs)
        ' Raises events that have no public trigger, such as OnItemActivate or OnColumnClick, by
        ' calling the control's protected On method through reflection. A misspelt name makes
        ' GetMethod return Nothing, and Invoke then throws.
        c.GetType().GetMethod(method, BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(c, {e})
    End Sub

    <Fact>
    Public Sub D1_grid_shows_each_category_with_its_record_count_and_quick_links()
        Ui.Run(Sub()
            Using d As New Dialogs
                OpenApp(d, Sub(g)
                    ' Category names are the plain labels below the header row, read in row order.
                    ' LinkLabel derives from Label, so links have to be filtered out.
                    Dim names = Function() Dialogs.All(Of Label)(g.TableLayoutPanel1).Where(Function(l) Not TypeOf l Is LinkLabel AndAlso g.TableLayoutPanel1.GetRow(l) > 0).OrderBy(Function(l) g.TableLayoutPanel1.GetRow(l)).Select(Function(l) l.Text).ToArray()
                    ' Every file in stages must appear as a category, in ordinal order; a first
                    ' start has 12 of them.
                    Dim stages = Directory.GetFiles(dts.subdirkey & "stages").Select(Function(s) Path.GetFileNameWithoutExtension(s)).OrderBy(Function(s) s, StringComparer.Ordinal)
                    Assert.Equal(12, names().Length)
                    Assert.Equal(stages, names())
                    Assert.Equal("Add Record", GridLink(g, "020-Rx", 1).Text)
                    Assert.Equal("Add ToDo", GridLink(g, "020-Rx", 3).Text)
                    ' Saving one record turns the category's Add Record link into a record count.
                    SaveRecord(d, g, False)
                    Assert.Equal("1 Record(s)", GridLink(g, "020-Rx", 1).Text)
                    ' The quick link shows the first field by default, and the whole header once
                    ' CheckBox1 is ticked.
                    Assert.Equal("Ann", GridLink(g, Rec, -1).Text)
                    g.CheckBox1.Checked = True
                    Assert.Equal("Ann Jan Cough", GridLink(g, Rec, -1).Text)
                    ' A record written straight into the folder appears once toggling CheckBox1
                    ' rebuilds the grid. Its link text is the part of the name between _tg_ and
                    ' .xml.
                    File.WriteAllText(dts.subdir & "020-Rx_tg_Bob.xml", "<r/>")
                    g.CheckBox1.Checked = False
                    Assert.Equal("Bob", GridLink(g, "020-Rx_tg_Bob.xml", -1).Text)
                End Sub)
                ' A Pending count of 0 means every queued answer was used, so the app showed
                ' exactly the dialogs expected.
                Assert.Empty(d.Failures)
                Assert.Equal(0, d.Pending)
            End Using
        End Sub)
    End Sub

    <Fact>
    Public Sub D2_add_record_builds_the_template_fields_and_saves_the_record()
        Ui.Run(Sub()
            Using d As New Dialogs
                OpenApp(d, Sub(g)
                    InRecords(d, g, "020-Rx", Sub(r)
                        ' The form builds one TB_ field for each element under temp.xml's root, 14
                        ' in all, and takes its labels from the template.
                        Dim template = XDocument.Load(dts.subdirkey & "temp.xml").Root.Elements().ToList()
                        Assert.Equal(14, template.Count)
                        Assert.Equal(template.Count, Fields(r).Count)
                        Assert.Contains(Dialogs.All(Of Label)(r), Function(l) l.Text = "Symptom Name")
                        Save(r, False, "Ann", "Jan", "Cough", "Dry")
                        ' The list shows the file name without its category prefix, and the type
                        ' column reads "data" for a plain record.
                        Assert.Equal({"Ann Jan Cough.xml"}, Column(r.ListView1, 0))
                        Assert.Equal({"data"}, Column(r.ListView1, 1))
                    End Sub)
                End Sub)
                Assert.Empty(d.Failures)
                Dim saved = XDocument.Load(dts.subdir & Rec).Root
                Assert.Equal("DeskTop_Health_Records", saved.Name.LocalName)
                ' Values are stored in template order. The fifth field, left blank, is saved as an
                ' empty element.
                Assert.Equal({"Ann", "Jan", "Cough", "Dry", ""}, saved.Elements().Take(5).Select(Function(x) x.Value))
                ' A plain save leaves no marker in enc/, which sets it apart from the encrypted
                ' case in D3.
                Assert.False(File.Exists(dts.subdir & "enc/" & Rec))
            End Using
        End Sub)
    End Sub

    <Fact>
    Public Sub D3_save_encrypted_stores_the_fields_encrypted_with_a_marker()
        Ui.Run(Sub()
            Using d As New Dialogs
                OpenApp(d, Sub(g) InRecords(d, g, "020-Rx", Sub(r)
                    Save(r, True, "Ann", "Jan", "Cough")
                    ' Encryption shows as "data_encrypted" in the type column.
                    Assert.Equal({"data_encrypted"}, Column(r.ListView1, 1))
                End Sub))
                Assert.Empty(d.Failures)
                Dim values = XDocument.Load(dts.subdir & Rec).Root.Elements().Select(Function(x) x.Value).ToList()
                Assert.DoesNotContain("Ann", values)
                ' Every stored value, empty ones included, must decode as Base64; FromBase64String
                ' throws otherwise, failing Assert.All. The enc/ file marks the record as
                ' encrypted.
                Assert.All(values, Sub(v) Convert.FromBase64String(v))
                Assert.True(File.Exists(dts.subdir & "enc/" & Rec))
            End Using
        End Sub)
    End Sub

    <Fact>
    Public Sub D4_a_record_opens_decrypted_from_the_quick_link_and_from_the_list()
        Ui.Run(Sub()
            Using d As New Dialogs
                Dim shown As New List(Of String)
                OpenApp(d, Sub(g)
                    SaveRecord(d, g, True)
                    ' The same record in a category whose name holds a dot.
                    For Each f In {"", "enc/"}
                        File.Copy(dts.subdir & f & Rec, dts.subdir & f & "02.5-Rx_tg_Ann Jan Cough.xml")
                    Next
                    File.WriteAllText(dts.subdirkey & "stages/02.5-Rx.xml", "")
                    ' The same record is read three times: once from the quick link, then once
                    ' from each category's list. Nine values repeating Ann, Jan, Cough mean every
                    ' path decrypted it.
                    InDialog(Of dts1)(d, GridLink(g, Rec, -1), Sub(r) shown.AddRange(Fields(r).Take(3).Select(Function(t) t.Text)))
                    For Each cat In {"020-Rx", "02.5-Rx"}
                        InRecords(d, g, cat, Sub(r)
                            ' Activation acts on the selected item, so the item is selected before
                            ' OnItemActivate is raised.
                            r.ListView1.Items(0).Selected = True
                            Protected_(r.ListView1, "OnItemActivate", EventArgs.Empty)
                            shown.AddRange(Fields(r).Take(3).Select(Function(t) t.Text))
                        End Sub)
                    Next
                End Sub)
                Assert.Empty(d.Failures)
                Assert.Equal({"Ann", "Jan", "Cough", "Ann", "Jan", "Cough", "Ann", "Jan", "Cough"}, shown)
            End Using
        End Sub)
    End Sub

    <Fact>
    Public Sub D5_new_clears_the_form_to_a_blank_template()
        Ui.Run(Sub()
            Using d As New Dialogs
                Dim before, after As String()
                OpenApp(d, Sub(g)
                    SaveRecord(d, g, False)
                    InDialog(Of dts1)(d, GridLink(g, Rec, -1), Sub(r)
                        before = Fields(r).Select(Function(t) t.Text).ToArray()
                        ' LinkLabel7, New, blanks all 14 fields, not only the ones that held text.
                        Ui.Click(r.LinkLabel7)
                        after = Fields(r).Select(Function(t) t.Text).ToArray()
                    End Sub)
                End Sub)
                Assert.Empty(d.Failures)
                Assert.Equal("Ann", before(0))
                Assert.Equal(14, after.Length)
                Assert.All(after, Sub(t) Assert.Equal("", t))
            End Using
        End Sub)
    End Sub

    <Fact>
    Public Sub D6_delete_removes_the_checked_records_and_their_markers()
        Ui.Run(Sub()
            Using d As New Dialogs
                Dim left As String()
                OpenApp(d, Sub(g) InRecords(d, g, "020-Rx", Sub(r)
                    ' Ann is saved encrypted and Bob plain. Deleting Ann must remove both the
                    ' record and its enc/ marker, while Bob's file stays.
                    Save(r, True, "Ann", "Jan", "Cough")
                    Save(r, False, "Bob", "Feb", "Fever")
                    r.ListView1.Items.Cast(Of ListViewItem)().First(Function(i) i.Text.StartsWith("Ann")).Checked = True
                    ' The confirmation is answered Yes; its text is checked in Seen afterwards.
                    d.Answer("MsgBox", Sub(m) Dialogs.Press(m, "Yes"))
                    Ui.Click(r.LinkLabel3)
                    left = Column(r.ListView1, 0)
                End Sub))
                Assert.Empty(d.Failures)
                Assert.Contains("Delete Checked Data records? Please Confirm.", d.Seen)
                Assert.Equal({"Bob Feb Fever.xml"}, left)
                Assert.False(File.Exists(dts.subdir & Rec))
                Assert.False(File.Exists(dts.subdir & "enc/" & Rec))
                Assert.True(File.Exists(dts.subdir & "020-Rx_tg_Bob Feb Fever.xml"))
            End Using
        End Sub)
    End Sub

    <Fact>
    Public Sub D7_search_lists_the_records_whose_header_starts_with_the_text()
        Ui.Run(Sub()
            Using d As New Dialogs
                Dim found, all As String()
                OpenApp(d, Sub(g) InRecords(d, g, "020-Rx", Sub(r)
                    Save(r, False, "Ann", "Jan", "Cough")
                    Save(r, False, "Bob", "Feb", "Fever")
                    ' Search matches the start of the shown header, so "Bob" finds only Bob Feb
                    ' Fever. An empty search lists both records again.
                    r.TextBoxSearch.Text = "Bob"
                    r.Button7.PerformClick()
                    found = Column(r.ListView1, 0)
                    r.TextBoxSearch.Text = ""
                    r.Button7.PerformClick()
                    all = Column(r.ListView1, 0)
                End Sub))
                Assert.Empty(d.Failures)
                Assert.Equal({"Bob Feb Fever.xml"}, found)
                Assert.Equal(2, all.Length)
            End Using
        End Sub)
    End Sub

    <Fact>
    Public Sub D8_column_clicks_sort_by_header_type_and_date_and_a_second_click_reverses()
        Ui.Run(Sub()
            Using d As New Dialogs
                Dim orders As New List(Of String)
                OpenApp(d, Sub(g)
                    ' a: encrypted record, b: attachment, c: record; modified a, c, b.
                    For Each n In {"a x.xml", "b x.txt", "c x.xml"}
                        File.WriteAllText(dts.subdir & "020-Rx_tg_" & n, "<r/>")
                    Next
                    File.WriteAllText(dts.subdir & "enc/020-Rx_tg_a x.xml", "")
                    File.SetLastWriteTime(dts.subdir & "020-Rx_tg_a x.xml", New Date(2020, 1, 1))
                    File.SetLastWriteTime(dts.subdir & "020-Rx_tg_c x.xml", New Date(2020, 1, 2))
                    File.SetLastWriteTime(dts.subdir & "020-Rx_tg_b x.txt", New Date(2020, 1, 3))
                    InRecords(d, g, "020-Rx", Sub(r)
                        ' Each column is clicked twice. By name, a b c then reversed. By type,
                        ' attachment, data, data_encrypted gives b c a, reversed a c b. By
                        ' modified date in column 3, oldest first gives a c b, reversed b c a.
                        For Each col In {0, 0, 1, 1, 3, 3}
                            Protected_(r.ListView1, "OnColumnClick", New ColumnClickEventArgs(col))
                            orders.Add(String.Concat(Column(r.ListView1, 0).Select(Function(t) t.Substring(0, 1))))
                        Next
                    End Sub)
                End Sub)
                Assert.Empty(d.Failures)
                Assert.Equal({"abc", "cba", "bca", "acb", "acb", "bca"}, orders)
            End Using
        End Sub)
    End Sub

    <Fact>
    Public Sub D9_print_writes_the_checked_records_decrypted()
        Ui.Run(Sub()
            Using d As New Dialogs
                OpenApp(d, Sub(g) InRecords(d, g, "020-Rx", Sub(r)
                    Save(r, True, "Ann", "Jan", "Cough")
                    r.ListView1.Items(0).Checked = True
                    ' LinkLabel4 prints the checked records. Encrypted values come out decrypted,
                    ' as tab-indented "Label: value" lines under a title.
                    Ui.Desktop(Sub() Ui.Click(r.LinkLabel4))
                End Sub))
                Assert.Empty(d.Failures)
                Dim text = Printed("Print_Selections.txt")
                Assert.StartsWith("DeskTop Health Records", text)
                Assert.Contains(vbTab & "Patient Name: Ann", text)
                Assert.Contains(vbTab & "Symptom Name: Cough", text)
            End Using
        End Sub)
    End Sub

    <Fact>
    Public Sub D10_email_writes_the_checked_records_to_the_app_text_file()
        Ui.Run(Sub()
            Using d As New Dialogs
                OpenApp(d, Sub(g) InRecords(d, g, "020-Rx", Sub(r)
                    Save(r, True, "Ann", "Jan", "Cough")
                    r.ListView1.Items(0).Checked = True
                    ' The email job reports through a message box and writes its text to "DeskTop
                    ' Health Records.txt" in dts.subdirkey.
                    d.Answer("MsgBox")
                    Ui.Desktop(Sub() Ui.Click(r.LinkLabel5))
                End Sub))
                Assert.Empty(d.Failures)
                Assert.Contains(d.Seen, Function(s) s.StartsWith("A Text file with data selected should open"))
                Assert.Contains(vbTab & "Patient Name: Ann", File.ReadAllText(dts.subdirkey & "DeskTop Health Records.txt"))
            End Using
        End Sub)
    End Sub

    <Fact>
    Public Sub D11_export_writes_the_checked_records_as_an_html_table()
        Ui.Run(Sub()
            Using d As New Dialogs
                OpenApp(d, Sub(g) InRecords(d, g, "020-Rx", Sub(r)
                    Save(r, True, "Ann", "Jan", "Cough")
                    Save(r, False, "Bob", "Feb", "Fever")
                    ' CheckBox2 checks every record, so the export holds both the encrypted Ann
                    ' row and the plain Bob row. The header row starts with Category, followed by
                    ' the field labels.
                    r.CheckBox2.Checked = True
                    Ui.Desktop(Sub() Ui.Click(r.LinkLabel6))
                End Sub))
                Assert.Empty(d.Failures)
                Dim html = Printed("exportall.html")
                Assert.Contains("<th>Category</th><th>Patient Name</th>", html)
                Assert.Contains("<td valign=top>Ann</td>", html)
                Assert.Contains("<td valign=top>Fever</td>", html)
                Assert.EndsWith("</table></body></html>", html)
            End Using
        End Sub)
    End Sub

    <Fact>
    Public Sub D12_select_all_checks_and_unchecks_every_record()
        Ui.Run(Sub()
            Using d As New Dialogs
                Dim counts As New List(Of Integer)
                OpenApp(d, Sub(g) InRecords(d, g, "020-Rx", Sub(r)
                    Save(r, False, "Ann", "Jan", "Cough")
                    Save(r, False, "Bob", "Feb", "Fever")
                    ' Ticking and then clearing CheckBox2 sets the checked state of every item,
                    ' giving counts of 2 and then 0.
                    r.CheckBox2.Checked = True
                    counts.Add(r.ListView1.CheckedItems.Count)
                    r.CheckBox2.Checked = False
                    counts.Add(r.ListView1.CheckedItems.Count)
                End Sub))
                Assert.Empty(d.Failures)
                Assert.Equal({2, 0}, counts)
            End Using
        End Sub)
    End Sub

    <Fact>
    Public Sub D13_attach_copies_the_chosen_file_beside_the_record_and_lists_it()
        Ui.Run(Sub()
            Using d As New Dialogs
                ' The file to attach is written in the working directory and picked by its full
                ' path.
                File.WriteAllText("note.txt", "hello")
                Dim types As String()
                OpenApp(d, Sub(g) InRecords(d, g, "020-Rx", Sub(r)
                    Save(r, False, "Ann", "Jan", "Cough")
                    d.Answer("InputBox", Sub(fd) ' Mono's OpenFileDialog: a Form without a name
                        Dialogs.All(Of ComboBox)(fd).First(Function(c) c.DropDownStyle = ComboBoxStyle.DropDown).Text = Path.GetFullPath("note.txt")
                        Dialogs.Press(fd, "Open")
                    End Sub)
                    d.Answer("MsgBox")
                    ' Button2 copies the chosen file beside the record, named as the record's
                    ' header plus a space and the original file name. It lists the copy with type
                    ' "attachment".
                    r.Button2.PerformClick()
                    types = Column(r.ListView1, 1)
                    r.ListView1.Items.Cast(Of ListViewItem)().First(Function(i) i.SubItems(1).Text = "attachment").Selected = True
                    ' Activating an attachment asks before opening it in its associated
                    ' application. The launch itself runs inside Ui.Desktop.
                    d.Answer("MsgBox", Sub(m) Dialogs.Press(m, "OK"))
                    Ui.Desktop(Sub() Protected_(r.ListView1, "OnItemActivate", EventArgs.Empty))
                End Sub))
                Assert.Empty(d.Failures)
                Assert.Contains("File Attached successfully", d.Seen)
                Assert.Equal("hello", File.ReadAllText(dts.subdir & "020-Rx_tg_Ann Jan Cough note.txt"))
                ' Item order in the list is not fixed, so the types are sorted before comparing.
                Assert.Equal({"attachment", "data"}, types.OrderBy(Function(t) t))
                Assert.Contains("Open file in associated application for the type of file", d.Seen)
            End Using
        End Sub)
    End Sub

    <Fact>
    Public Sub D14_reading_mode_writes_the_shown_record_as_text()
        Ui.Run(Sub()
            Using d As New Dialogs
                OpenApp(d, Sub(g)
                    SaveRecord(d, g, True)
                    ' LinkLabel9 writes the shown record decrypted, as "Label : value" lines
                    ' joined by CR LF.
                    InDialog(Of dts1)(d, GridLink(g, Rec, -1), Sub(r) Ui.Desktop(Sub() Ui.Click(r.LinkLabel9)))
                End Sub)
                Assert.Empty(d.Failures)
                Dim lines = Printed("Reading_mode.txt").Split({vbCrLf}, StringSplitOptions.None)
                Assert.Equal({"Patient Name : Ann", "Date Symptom Started : Jan", "Symptom Name : Cough"}, lines.Take(3))
            End Using
        End Sub)
    End Sub

    <Fact>
    Public Sub D15_categories_are_created_renamed_and_deleted()
        Ui.Run(Sub()
            Using d As New Dialogs
                Dim stages = Function() Directory.GetFiles(dts.subdirkey & "stages").Select(Function(s) Path.GetFileName(s)).ToArray()
                OpenApp(d, Sub(g)
                    ' LinkLabel4 adds a category typed into an InputBox; each category is a file
                    ' in stages named after it.
                    InDialog(Of DTS_set_cat)(d, g.LinkLabel1, Sub(f)
                        d.Answer("InputBox", Sub(i) Dialogs.Type(i, "120-Allergy"))
                        Ui.Click(f.LinkLabel4)
                        Assert.Contains("120-Allergy.xml", stages())
                        d.Answer("InputBox", Sub(i) Dialogs.Type(i, "125-Allergies"))
                        ' Rename renames the stages file. Renaming onto an existing name such as
                        ' 020-Rx is refused with a message and leaves the file as it was.
                        Ui.Click(CatLink(f, "120-Allergy", "Rename"))
                        Assert.Contains("125-Allergies.xml", stages())
                        Assert.DoesNotContain("120-Allergy.xml", stages())
                        d.Answer("InputBox", Sub(i) Dialogs.Type(i, "020-Rx"))
                        d.Answer("MsgBox")
                        Ui.Click(CatLink(f, "125-Allergies", "Rename"))
                        Assert.Contains("125-Allergies.xml", stages())
                        ' Delete asks for confirmation, answered OK. After the add, rename and
                        ' delete, the original 12 stages remain.
                        d.Answer("MsgBox", Sub(m) Dialogs.Press(m, "OK"))
                        Ui.Click(CatLink(f, "125-Allergies", "Delete"))
                        Assert.DoesNotContain("125-Allergies.xml", stages())
                    End Sub)
                End Sub)
                Assert.Empty(d.Failures)
                Assert.Contains("Delete Category? Ok to delete.", d.Seen)
                Assert.Contains("This Workflow Category already exists.", d.Seen)
                Assert.Equal(12, stages().Length)
            End Using
        End Sub)
    End Sub

    <Fact>
    Public Sub D16_reminders_are_added_completed_deleted_and_printed()
        Ui.Run(Sub()
            Using d As New Dialogs
                Dim todo = Function() Directory.GetFiles(dts.subdirkey & "todo").Select(Function(s) Path.GetFileName(s)).ToArray()
                Dim done = Function() Directory.GetFiles(dts.subdirkey & "done").Select(Function(s) Path.GetFileName(s)).ToArray()
                ' A reminder's file name holds its category, due date and text, so due is the date
                ' part expected in the name.
                Dim due = Today.AddDays(3).ToString("yyyy-MM-dd")
                OpenApp(d, Sub(g) InDialog(Of DTS_todo)(d, GridLink(g, "020-Rx", 3), Sub(t)
                    Remind(d, t, "Refill pills", 3)
                    Remind(d, t, "Book visit", 5)
                    Assert.Equal({"020-Rx_tg_" & due & "_Refill pills.xml"}, todo().Where(Function(n) n.Contains("Refill")))
                    ' Column 1 of the reminder list holds the category.
                    Assert.Equal({"020-Rx", "020-Rx"}, Column(t.ListView1, 1))
                    ' LinkLabel3 prints the open reminders before any is completed, so
                    ' Print_Reminder.txt lists Refill pills with its due date.
                    Ui.Desktop(Sub() Ui.Click(t.LinkLabel3))
                    t.ListView1.Items(0).Checked = True
                    t.Button2.PerformClick()
                    ' Completing a reminder moves it to done and puts today's date in place of the
                    ' due date.
                    Assert.Equal({"020-Rx_tg_" & Today.ToString("yyyy-MM-dd") & "_Refill pills.xml"}, done())
                    Ui.Desktop(Sub() Ui.Click(t.LinkLabel6))
                    t.ListView1.Items(0).Checked = True
                    d.Answer("MsgBox", Sub(m) Dialogs.Press(m, "Yes"))
                    t.Button4.PerformClick()
                    Assert.Empty(todo())
                    Assert.Equal(0, t.ListView1.Items.Count)
                End Sub))
                Assert.Empty(d.Failures)
                Dim open = Printed("Print_Reminder.txt")
                Assert.Contains(vbTab & vbTab & "Refill pills - Due By: " & due, open)
                Assert.Contains(vbTab & "020-Rx", open)
                Assert.Contains(vbTab & "Marked Completed on: " & Today.ToString("yyyy-MM-dd") & vbTab & "Refill pills", Printed("Print_completed.txt"))
            End Using
        End Sub)
    End Sub

    <Fact>
    Public Sub D17_workflow_adds_and_deletes_folders_moves_records_and_prints()
        Ui.Run(Sub()
            Using d As New Dialogs
                Dim stages = Function() Directory.GetFiles(dts.subdirkey & "stages").Select(Function(s) Path.GetFileNameWithoutExtension(s)).ToArray()
                Dim moved = "120-Referrals_tg_Ann Jan Cough.xml"
                OpenApp(d, Sub(g) InRecords(d, g, "020-Rx", Sub(r)
                    Save(r, True, "Ann", "Jan", "Cough")
                    ' A stage named 20-Rx, the tail of 020-Rx, must get an empty list even though
                    ' the record's name contains "20-Rx_tg_".
                    File.WriteAllText(dts.subdirkey & "stages/20-Rx.xml", "")
                    InDialog(Of workflow)(d, r.LinkLabel1, Sub(w)
                        ' ComboBox1 lists every stage in default string order.
                        Assert.Equal(stages().OrderBy(Function(s) s), w.ComboBox1.Items.Cast(Of String)())
                        Assert.Empty(Dialogs.All(Of CheckedListBox)(w).First(Function(c) c.Name = "20-Rx").Items)
                        ' Button1 adds the stage typed into ComboBox2.
                        w.ComboBox2.Text = "120-Referrals"
                        d.Answer("MsgBox")
                        w.Button1.PerformClick()
                        ' Moves one record by checking it in the list named after its stage,
                        ' choosing the target and pressing Button3. The file takes the new prefix,
                        ' and its enc/ marker follows, as the final asserts show.
                        Dim move = Sub(from As String, target As String)
                                       Dim list = Dialogs.All(Of CheckedListBox)(w).First(Function(c) c.Name = from)
                                       list.SetItemChecked(list.Items.IndexOf("Ann Jan Cough.xml"), True)
                                       w.ComboBox1.SelectedItem = target
                                       w.Button3.PerformClick()
                                   End Sub
                        ' The chain passes through 000-Unassigned and 00-Unassigned, whose names
                        ' differ by one leading zero, so each move must take the record from the
                        ' exact stage.
                        move("020-Rx", "000-Unassigned")
                        Assert.True(File.Exists(dts.subdir & "000-Unassigned_tg_Ann Jan Cough.xml"))
                        move("000-Unassigned", "00-Unassigned")
                        move("00-Unassigned", "120-Referrals")
                        ' Button5 prints the summary, each stage followed by its indented record
                        ' headers. Button6 prints the details.
                        Ui.Desktop(Sub() w.Button5.PerformClick())
                        Ui.Desktop(Sub() w.Button6.PerformClick())
                        w.ComboBox2.Text = "110-Misc"
                        ' Deleting 110-Misc is confirmed with OK and then reported. Deleting
                        ' 00-Unassigned is refused with a message.
                        d.Answer("MsgBox", Sub(m) Dialogs.Press(m, "OK"))
                        d.Answer("MsgBox")
                        w.Button2.PerformClick()
                        w.ComboBox2.Text = "00-Unassigned"
                        d.Answer("MsgBox")
                        w.Button2.PerformClick()
                        Ui.Click(w.LinkLabel1)
                    End Sub)
                End Sub))
                Assert.Empty(d.Failures)
                ' The last four messages, in order, cover the stage add, the confirmed delete and
                ' the refused delete.
                Assert.Equal({"Stage Added", "Delete Stage? Ok to delete.", "Stage Deleted", "00-Unassigned Stage cannot be deleted"}, d.Seen.Skip(d.Seen.Count - 4))
                Assert.True(File.Exists(dts.subdir & moved))
                Assert.True(File.Exists(dts.subdir & "enc/" & moved))
                Assert.False(File.Exists(dts.subdir & Rec))
                Assert.Contains("120-Referrals", stages())
                Assert.DoesNotContain("110-Misc", stages())
                Assert.Contains("120-Referrals" & Environment.NewLine & "   Ann Jan Cough" & Environment.NewLine, Printed("Print_Workflow_Summary.txt"))
                Assert.Contains("Patient Name: Ann", Printed("Print_Workflow_Details.txt"))
            End Using
        End Sub)
    End Sub

    <Fact>
    Public Sub D18_to_do_list_refuses_a_new_item_in_the_trial()
        Ui.Run(Sub()
            Using d As New Dialogs
                ' The trial allows no To Do items (a licence rule): Add shows maxlimit and writes nothing.
                OpenApp(d, Sub(g) InRecords(d, g, "020-Rx", Sub(r)
                    InDialog(Of todo)(d, r.LinkLabel2, Sub(t)
                        t.TextBox1.Text = "Call doctor"
                        d.Answer("maxlimit")
                        t.Button1.PerformClick()
                        Assert.Empty(t.ListView1.Items)
                    End Sub)
                End Sub))
                Assert.Empty(d.Failures)
                ' The count of two includes the maxlimit shown when the app opened.
                Assert.Equal(2, d.Seen.Where(Function(s) s.StartsWith("maxlimit")).Count)
                Assert.Empty(Directory.GetFiles(dts.subdirkey & "todo"))
            End Using
        End Sub)
    End Sub

    <Fact>
    Public Sub D19_close_returns_to_the_grid()
        Ui.Run(Sub()
            Using d As New Dialogs
                Dim open As Boolean = True
                OpenApp(d, Sub(g)
                    InRecords(d, g, "020-Rx", Sub(r)
                        ' Enter on the focused link raises LinkClicked alone.
                        Protected_(r.LinkLabel8, "OnLinkClicked", New LinkLabelLinkClickedEventArgs(r.LinkLabel8.Links(0)))
                        ' LinkLabel8 closes the records form, while the grid behind it stays
                        ' visible.
                        open = r.Visible
                    End Sub)
                    Assert.True(g.Visible)
                End Sub)
                Assert.Empty(d.Failures)
                Assert.False(open)
            End Using
        End Sub)
    End Sub

    <Fact>
    Public Sub An_encrypted_record_reads_back_only_with_the_same_password()
        Ui.Run(Sub()
            Using d As New Dialogs
                Dim shown As New List(Of String)
                ' Reads the first field of Rec back through its quick link.
                Dim readBack As Action(Of DTS_grid) = Sub(g) InDialog(Of dts1)(d, GridLink(g, Rec, -1), Sub(r) shown.Add(Fields(r)(0).Text))
                Dim app = FirstStart(d, "abc12")
                Open(d, app, Sub(g) SaveRecord(d, g, True))
                app.Close()
                ' A later start with the same password decrypts the record to Ann.
                app = LaterStart(d, "abc12")
                Open(d, app, readBack)
                app.Close()
                ' Another password: the data folder set up anew around the same records.
                File.Delete(app.dirv3 & "key/pwd.txt")
                d.Answer("MsgBox")
                d.Answer("password_set", Sub(f)
                    Dim p = CType(f, password_set)
                    p.TextBox1.Text = "xyz98"
                    p.TextBox2.Text = "xyz98"
                    p.Button1.PerformClick()
                End Sub)
                d.Answer("MsgBox")
                Open(d, Start(), readBack)
                Assert.Empty(d.Failures)
                Assert.Equal("xyz98", dts.password)
                Assert.Equal(2, shown.Count)
                Assert.Equal("Ann", shown(0))
                ' Under xyz98 the same encrypted record no longer reads as Ann.
                Assert.NotEqual("Ann", shown(1))
            End Using
        End Sub)
    End Sub

    <Fact>
    Public Sub The_first_three_fields_are_required_and_together_under_200_characters()
        Ui.Run(Sub()
            Using d As New Dialogs
                OpenApp(d, Sub(g) InRecords(d, g, "020-Rx", Sub(r)
                    d.Answer("MsgBox")
                    ' Each refused save shows the long message and writes nothing.
                    Save(r, False, "Ann", "Jan", "")
                    d.Answer("MsgBox")
                    Save(r, True, "", "Jan", "Cough")
                    d.Answer("MsgBox")
                    ' 3 + 3 + 195 = 201 characters, which is not under 200, so this save is
                    ' refused even though all three fields are filled.
                    Save(r, False, "Ann", "Jan", New String("x"c, 195))
                    d.Answer("MsgBox")
                    Save(r, False, "Ann", "", "Cough")
                    ' The attach button is pressed last, with the second field still empty. The
                    ' last message seen is the shorter required-fields one.
                    r.Button2.PerformClick()
                End Sub))
                Assert.Empty(d.Failures)
                Dim refused = "First 3 fields are required and total cumulative length of first 3 fields should be less than 200 characters."
                Assert.Equal({refused, refused, refused, "First 3 fields are required"}, d.Seen.Skip(d.Seen.Count - 4))
                ' None of these attempts wrote an .xml record.
                Assert.Empty(Directory.GetFiles(dts.subdir, "*.xml"))
            End Using
        End Sub)
    End Sub

    <Fact>
    Public Sub A_category_in_use_is_not_deleted_and_a_renamed_one_carries_its_records_and_reminders()
        Ui.Run(Sub()
            Using d As New Dialogs
                OpenApp(d, Sub(g)
                    ' 020-Rx gets an encrypted record, an open reminder and a completed one, while
                    ' 030-Dentist Visits gets only an open reminder.
                    SaveRecord(d, g, True)
                    InDialog(Of DTS_todo)(d, GridLink(g, "020-Rx", 3), Sub(t)
                        Remind(d, t, "Refill", 1)
                        Remind(d, t, "Renew", 2)
                        t.ListView1.Items(0).Checked = True
                        t.Button2.PerformClick()
                    End Sub)
                    InDialog(Of DTS_todo)(d, GridLink(g, "030-Dentist Visits", 3), Sub(t) Remind(d, t, "Cleaning", 9))
                    InDialog(Of DTS_set_cat)(d, g.LinkLabel1, Sub(f)
                        d.Answer("MsgBox")
                        ' A category holding records is refused with one message, and one holding
                        ' only reminders with another. Both stage files remain.
                        Ui.Click(CatLink(f, "020-Rx", "Delete"))
                        d.Answer("MsgBox")
                        Ui.Click(CatLink(f, "030-Dentist Visits", "Delete"))
                        d.Answer("InputBox", Sub(i) Dialogs.Type(i, "025-Prescriptions"))
                        ' Renaming 020-Rx moves its record, the enc/ marker and both reminder
                        ' files to 025-Prescriptions. No 020-Rx_tg_ file is left anywhere, and the
                        ' grid shows the count under the new name.
                        Ui.Click(CatLink(f, "020-Rx", "Rename"))
                    End Sub)
                    Assert.Equal("1 Record(s)", GridLink(g, "025-Prescriptions", 1).Text)
                End Sub)
                Assert.Empty(d.Failures)
                Assert.Contains("Category has data records in it and so cannot be deleted. Please reassign all data to another Category from the main menu and then try again", d.Seen)
                Assert.Contains("Stage has ToDo tasks in it and so cannot be deleted. Please delete ToDo tasks from the main menu and then try again", d.Seen)
                Assert.True(File.Exists(dts.subdirkey & "stages/030-Dentist Visits.xml"))
                Assert.True(File.Exists(dts.subdirkey & "stages/025-Prescriptions.xml"))
                Assert.False(File.Exists(dts.subdirkey & "stages/020-Rx.xml"))
                Dim renamed = "025-Prescriptions_tg_Ann Jan Cough.xml"
                Assert.True(File.Exists(dts.subdir & renamed))
                Assert.True(File.Exists(dts.subdir & "enc/" & renamed))
                Assert.Empty(Directory.GetFiles(dts.subdir, "020-Rx_tg_*", SearchOption.AllDirectories))
                Assert.Empty(Directory.GetFiles(dts.subdirkey, "020-Rx_tg_*", SearchOption.AllDirectories))
                Assert.Single(Directory.GetFiles(dts.subdirkey & "todo", "025-Prescriptions_tg_*"))
                Assert.Single(Directory.GetFiles(dts.subdirkey & "done", "025-Prescriptions_tg_*"))
            End Using
        End Sub)
    End Sub

    <Fact>
    Public Sub Reminder_status_is_past_due_due_today_tomorrow_within_7_or_30_days_or_later()
        Ui.Run(Sub()
            Using d As New Dialogs
                Dim statuses As String()
                Dim grid As New List(Of String)
                OpenApp(d, Sub(g)
                    InDialog(Of DTS_todo)(d, GridLink(g, "020-Rx", 3), Sub(t)
                        ' Reminders are added from the furthest to the past-due one, and the list
                        ' shows them in reverse: -1 Past Due, 0 Due Today, 1 Due Tomorrow, 5
                        ' Within 7 days, 20 Within 30 days, 40 More than 30 days.
                        For Each days In {40, 20, 5, 1, 0, -1}
                            Remind(d, t, "In " & days, days)
                        Next
                        statuses = Column(t.ListView1, 0)
                    End Sub)
                    ' 020-Rx holds all six reminders, and its grid link shows Past Due, the status
                    ' of the earliest one.
                    grid.Add(GridLink(g, "020-Rx", 3).Text)
                    Dim cats = {"030-Dentist Visits", "040-Eye Exams", "050-Hospital Visits", "060-Surgeries", "070-Insurance Info"}
                    For i = 0 To 4
                        ' Each other category gets a single reminder. The grid words 5 and 20 days
                        ' as "Due in 7 days" and "Due in 30 days", where the list says "Within".
                        Dim days = {0, 1, 5, 20, 40}(i)
                        InDialog(Of DTS_todo)(d, GridLink(g, cats(i), 3), Sub(t) Remind(d, t, "Visit", days))
                        grid.Add(GridLink(g, cats(i), 3).Text)
                    Next
                End Sub)
                Assert.Empty(d.Failures)
                Assert.Equal({"Past Due", "Due Today", "Due Tomorrow", "Within 7 days", "Within 30 days", "More than 30 days"}, statuses)
                Assert.Equal({"Past Due", "Due Today", "Due Tomorrow", "Due in 7 days", "Due in 30 days", "More than 30 days"}, grid)
            End Using
        End Sub)
    End Sub
End Class
