Imports System.Drawing.Imaging

Public Class PhotoTests
    ''' <summary>
    ''' Current year, read once per test instance. Photo dates are set to offsets of it, such as y -
    ''' 1 or y - 19, and Cell turns those years back into grid columns.
    ''' </summary>
    Private ReadOnly y As Integer = Today.Year

    ''' <summary>Writes a small real image (by its extension) with the chosen last-write year.</summary>
    Private Shared Sub Photo(ByVal file As String, ByVal year As Integer, Optional ByVal w As Integer = 40, Optional ByVal h As Integer = 30)
        ' Creates the whole folder chain first, so Save works for a nested path such as
        ' Pics/Trips/Beach/e.JPG.
        Directory.CreateDirectory(Path.GetDirectoryName(file))
        Using b As New Drawing.Bitmap(w, h)
            ' The format comes from the extension through a case-sensitive EndsWith. "b.png" is
            ' saved as PNG, while "e.JPG" and "d.bmp" fall through to JPEG.
            Dim format = ImageFormat.Jpeg
            If file.EndsWith(".png") Then format = ImageFormat.Png
            If file.EndsWith(".gif") Then format = ImageFormat.Gif
            b.Save(file, format)
        End Using
        ' The date is set after Save, because Save stamps the current time. June 1 of the given
        ' year is the date the import under test sorts the photo by.
        System.IO.File.SetLastWriteTime(file, New Date(year, 6, 1))
    End Sub

    ''' <summary>Queues the folder import that photo_folder runs for the folder src.</summary>
    Private Shared Sub Import(ByVal d As Dialogs, ByVal src As String)
        ' Presets the folder browser to the absolute path of src and clicks Button1, so the import
        ' runs on that folder without a user picking one.
        d.Answer("photo_folder", Sub(f)
            CType(f, photo_folder).FolderBrowserDialog1.SelectedPath = Path.GetFullPath(src)
            CType(f, photo_folder).Button1.PerformClick()
        End Sub)
        d.Answer("InputBox", Sub(f) Dialogs.Press(f, "OK")) ' the folder browser, preset to src
        ' Any MsgBox the import raises is answered with OK.
        d.Answer("MsgBox", Sub(f) Dialogs.Press(f, "OK"))
    End Sub

    ''' <summary>First start, a tree of photos under Pics, the first open of the organizer (trial message,
    ''' import of Pics), then body runs on photo_view, which is closed after it.</summary>
    Private Function Organizer(ByVal d As Dialogs, ByVal body As Action(Of photo_view)) As Applist
        ' Builds the source tree. Four photos are one year back in Pics and Trips, old.jpg is 19
        ' years back (the last grid column), and e.JPG sits one folder deeper with its own year.
        Photo("Pics/top.jpg", y - 1)
        Photo("Pics/Trips/a.jpg", y - 1)
        Photo("Pics/Trips/b.png", y - 1, 30, 40)
        Photo("Pics/Trips/c.gif", y - 1)
        Photo("Pics/Trips/old.jpg", y - 19)
        Photo("Pics/Trips/Beach/e.JPG", y - 2)
        ' d.bmp and notes.txt are files the import must leave out; P2 checks that only jpg, png
        ' and gif arrive in the albums.
        Photo("Pics/Trips/d.bmp", y - 1)
        File.WriteAllText("Pics/Trips/notes.txt", "not a photo")
        Dim app = FirstStart(d, "abc12")
        ' The maxlimit form is answered by default on this open; P1 checks that the trial text was
        ' seen here.
        d.Answer("maxlimit")
        Import(d, "Pics")
        ' Registered last, after the other answers. body runs while photo_view is open, so values
        ' it reads must be stored in outer variables before the form is closed.
        d.Answer("photo_view", Sub(f)
            body(CType(f, photo_view))
            f.Close()
        End Sub)
        ' Every answer is registered before this click opens the chain of forms.
        Ui.Click(app.Buttonphoto)
        Return app
    End Function

    ''' <summary>
    ''' Finds the album's label in column 0, then counts columns back from the current year: this
    ''' year is column 1, y - 1 is column 2 and y - 19 is column 20. It returns Nothing for an empty
    ''' cell and throws if the album has no label.
    ''' </summary>
    Private Shared Function Cell(ByVal v As photo_view, ByVal album As String, ByVal year As Integer) As Control
        Dim t = v.TableLayoutPanel1
        Dim label = t.Controls.Cast(Of Control)().First(Function(c) c.Text = album AndAlso t.GetColumn(c) = 0)
        Return t.GetControlFromPosition(Today.Year - year + 1, t.GetRow(label))
    End Function

    ''' <summary>Opens an album's year from its link in the grid; body runs on photo_rate, which is closed after it.</summary>
    Private Shared Sub ViewYear(ByVal d As Dialogs, ByVal v As photo_view, ByVal album As String, ByVal year As Integer, ByVal body As Action(Of photo_rate))
        ' The handler must be registered before the click on the year cell opens photo_rate.
        d.Answer("photo_rate", Sub(f)
            body(CType(f, photo_rate))
            f.Close()
        End Sub)
        Ui.Click(Cell(v, album, year))
    End Sub

    ''' <summary>Pumps events until condition holds (or the seconds pass).</summary>
    Private Shared Sub WaitFor(ByVal condition As Func(Of Boolean), Optional ByVal seconds As Double = 8)
        ' The deadline ends the loop without an exception, so the caller must assert the condition
        ' afterwards.
        Dim until = Now.AddSeconds(seconds)
        Do Until condition() OrElse Now > until
            ' DoEvents lets timer ticks on this thread run; the 20 ms sleep keeps the loop from
            ' spinning.
            Application.DoEvents()
            Threading.Thread.Sleep(20)
        Loop
    End Sub

    Private Shared Function Files(ByVal folder As String) As String()
        ' Returns only the file names directly in the folder, so the captions subfolder is not
        ' listed. The order is not sorted; P4 compares it as is against the viewer's order.
        Return New DirectoryInfo(folder).GetFiles("*.*").Select(Function(f) f.Name).ToArray()
    End Function

    <Fact>
    Public Sub P1_open_passes_the_trial_gate_asks_for_a_folder_once_and_has_a_key_folder()
        Ui.Run(Sub()
            Using d As New Dialogs
                ' The first open answers maxlimit, the photo_folder prompt and the view with their
                ' defaults.
                Dim app = FirstStart(d, "abc12")
                d.Answer("maxlimit")
                d.Answer("photo_folder")
                d.Answer("photo_view")
                Ui.Click(app.Buttonphoto)
                Assert.Contains(d.Seen, Function(s) s.Contains("Only 30 days left in your free trial"))
                ' Each of these default albums must exist under photo_data_dir after the first
                ' open.
                For Each album In {"000-Recycle Bin", "Share with Family", "Birthday Photos", "Special Photos"}
                    Assert.True(Directory.Exists(app.photo_data_dir & album), album)
                Next
                ' A later open skips the folder dialog; the organizer's key folder is there for maxlimit to store a key in.
                d.Answer("maxlimit")
                d.Answer("photo_view")
                Ui.Click(app.Buttonphoto)
                Assert.True(Directory.Exists(app.photo_dir & "key/"))
                ' Across two opens the folder prompt came once and the view twice.
                Assert.Equal(1, d.Seen.Where(Function(s) s.StartsWith("photo_folder")).Count)
                Assert.Equal(2, d.Seen.Where(Function(s) s.StartsWith("photo_view")).Count)
                Assert.Empty(d.Failures)
            End Using
        End Sub)
    End Sub

    <Fact>
    Public Sub P2_import_makes_albums_from_folder_names_and_years_from_file_dates_of_jpg_png_gif_only()
        Ui.Run(Sub()
            Using d As New Dialogs
                ' The body only refreshes the view; every check runs on the copied files after the
                ' view has closed.
                Dim data = Organizer(d, Sub(v) v.Refresh()).photo_data_dir
                ' top.jpg lies directly in Pics, so its album is named Pics: the album comes from
                ' the folder that holds the photo.
                Assert.Equal({"top.jpg"}, Files(data & "Pics/" & (y - 1)))
                Assert.Equal({"a.jpg", "b.png", "c.gif"}, Files(data & "Trips/" & (y - 1)).OrderBy(Function(n) n))
                Assert.Equal({"old.jpg"}, Files(data & "Trips/" & (y - 19)))
                ' e.JPG lies in Trips/Beach and lands in Beach rather than Trips, so only the
                ' direct parent folder counts. Its upper-case extension is still imported.
                Assert.Equal({"e.JPG"}, Files(data & "Beach/" & (y - 2)))
                Dim all = Directory.GetFiles(data, "*", SearchOption.AllDirectories).Select(Function(f) Path.GetFileName(f))
                ' Lists every file at any depth, so nothing else was created: no d.bmp and no
                ' notes.txt. The ordinal sort keeps the expected order independent of culture.
                Assert.Equal({"a.jpg", "b.png", "c.gif", "e.JPG", "old.jpg", "top.jpg"}, all.OrderBy(Function(n) n, StringComparer.Ordinal))
                Assert.Empty(d.Failures)
            End Using
        End Sub)
    End Sub

    <Fact>
    Public Sub Import_again_adds_new_photos_but_does_not_copy_a_photo_already_in_the_album()
        Ui.Run(Sub()
            Using d As New Dialogs
                Dim before As Byte() = Nothing, count As String = Nothing
                Dim data = Organizer(d, Sub(v)
                    ' The copy of a.jpg that the first import made.
                    Dim copy = Forms.Applist.photo_data_dir & "Trips/" & (y - 1) & "/a.jpg"
                    before = File.ReadAllBytes(copy)
                    ' Rewrites the source a.jpg at 80x60, so its bytes differ from the copy, and
                    ' adds a photo the album does not yet have.
                    Photo("Pics/Trips/a.jpg", y - 1, 80, 60)
                    Photo("Pics/Trips/new.jpg", y - 1)
                    Import(d, "Pics")
                    ' Button1 starts the folder import again, answered by the Import call just
                    ' above.
                    v.Button1.PerformClick()
                    count = Cell(v, "Trips", y - 1).Text
                End Sub).photo_data_dir
                ' Four photos means a, b and c plus new.jpg; the changed a.jpg did not become a
                ' second entry.
                Assert.Equal("4 Photos", count)
                ' The album copy still has the original 40x30 bytes, so it was not overwritten.
                Assert.Equal(before, File.ReadAllBytes(data & "Trips/" & (y - 1) & "/a.jpg"))
                Assert.Empty(d.Failures)
            End Using
        End Sub)
    End Sub

    <Fact>
    Public Sub P3_grid_shows_albums_by_year_under_20_year_headers_one_recycle_bin_and_refreshes()
        Ui.Run(Sub()
            Using d As New Dialogs
                Dim data = Organizer(d, Sub(v)
                    Dim t = v.TableLayoutPanel1
                    ' Header row 0 counts down from this year: i = 1 shows y and i = 20 shows y -
                    ' 19.
                    For i = 1 To 20
                        Assert.Equal((y + 1 - i).ToString, t.GetControlFromPosition(i, 0).Text)
                    Next
                    Assert.Equal("3 Photos", Cell(v, "Trips", y - 1).Text)
                    ' Exactly one photo gives the singular "1 Photo".
                    Assert.Equal("1 Photo", Cell(v, "Trips", y - 19).Text)
                    ' No cell exists for a year in which the album has no photos.
                    Assert.Null(Cell(v, "Trips", y - 2))
                    Assert.Equal("1 Photo", Cell(v, "Beach", y - 2).Text)
                    Dim albums = t.Controls.Cast(Of Control)().Where(Function(c) t.GetColumn(c) = 0).Select(Function(c) c.Text).ToList()
                    ' Only one album label mentions Recycle Bin, the default "000-Recycle Bin".
                    Assert.Equal(1, albums.Where(Function(a) a.Contains("Recycle Bin")).Count)
                    File.Copy("Pics/top.jpg", Forms.Applist.photo_data_dir & "Trips/" & (y - 19) & "/top.jpg")
                    ' desktop.ini is added next to a new photo. After the LinkLabel2 refresh the
                    ' count goes from 1 to 2, so desktop.ini is not counted.
                    File.WriteAllText(Forms.Applist.photo_data_dir & "Trips/" & (y - 19) & "/desktop.ini", "")
                    Ui.Click(v.LinkLabel2)
                    Assert.Equal("2 Photos", Cell(v, "Trips", y - 19).Text)
                End Sub).photo_data_dir
                ' No plain "Recycle Bin" folder is created beside the prefixed one.
                Assert.False(Directory.Exists(data & "Recycle Bin"))
                Assert.Empty(d.Failures)
            End Using
        End Sub)
    End Sub

    <Fact>
    Public Sub P4_photo_rate_saves_a_caption_and_goes_next_previous_and_to_a_number()
        Ui.Run(Sub()
            Using d As New Dialogs
                Dim names As String() = Nothing
                Dim shown As String = Nothing
                Dim data = Organizer(d, Sub(v)
                    ViewYear(d, v, "Trips", y - 1, Sub(r)
                    names = Files(Forms.Applist.photo_data_dir & "Trips/" & (y - 1))
                    ' The viewer opens on the first file as Files lists it.
                    Assert.EndsWith(names(0), r.PictureBox1.ImageLocation)
                    r.TextBox1.Text = "Sunset" & vbCrLf & "on the beach"
                    ' Button1 saves the caption and moves on; ComboBox1 holds the 1-based
                    ' position, now 2, and the next photo's caption box is empty.
                    r.Button1.PerformClick()
                    Assert.Equal(2, r.ComboBox1.SelectedItem)
                    Assert.EndsWith(names(1), r.PictureBox1.ImageLocation)
                    Assert.Equal("", r.TextBox1.Text)
                    ' Button4 goes back, and the saved caption is loaded again.
                    r.Button4.PerformClick()
                    Assert.Equal("Sunset" & vbCrLf & "on the beach", r.TextBox1.Text)
                    r.ComboBox1.SelectedItem = 3
                    ' Button6 jumps to the position picked in ComboBox1.
                    r.Button6.PerformClick()
                    Assert.EndsWith(names(2), r.PictureBox1.ImageLocation)
                    d.Answer("MsgBox")
                    ' Button1 on the last photo brings the end-of-folder message checked later,
                    ' after which the viewer is no longer visible.
                    r.Button1.PerformClick()
                    Assert.False(r.Visible)
                    End Sub)
                    ' A four-letter extension keeps its caption too.
                    Photo("Pics/f.jpeg", y)
                    Directory.CreateDirectory(Forms.Applist.photo_data_dir & "Special Photos/" & y)
                    File.Copy("Pics/f.jpeg", Forms.Applist.photo_data_dir & "Special Photos/" & y & "/f.jpeg")
                    ' Refreshes the grid so the new Special Photos cell for this year can be
                    ' found.
                    Ui.Click(v.LinkLabel2)
                    ViewYear(d, v, "Special Photos", y, Sub(r)
                        r.TextBox1.Text = "Jay"
                        d.Answer("MsgBox")
                        r.Button1.PerformClick()
                    End Sub)
                    ' Reopening reads back the caption saved for f.jpeg.
                    ViewYear(d, v, "Special Photos", y, Sub(r) shown = r.TextBox1.Text)
                End Sub).photo_data_dir
                Assert.Equal("Jay", shown)
                ' A two-line caption is stored as two lines in captions/<name without
                ' extension>.txt.
                Assert.Equal({"Sunset", "on the beach"}, File.ReadAllLines(data & "Trips/" & (y - 1) & "/captions/" & Path.GetFileNameWithoutExtension(names(0)) & ".txt"))
                Assert.Contains("No more photos in this folder. Press Ok to continue.", d.Seen)
                Assert.Empty(d.Failures)
            End Using
        End Sub)
    End Sub

    <Fact>
    Public Sub P5_slideshow_moves_on_by_the_chosen_seconds_until_stopped()
        Ui.Run(Sub()
            Using d As New Dialogs
                Organizer(d, Sub(v) ViewYear(d, v, "Trips", y - 1, Sub(r)
                    ' Index 0 picks the first interval; Button5 starts the slideshow, and WaitFor
                    ' pumps events until it reaches photo 2.
                    r.ComboBox2.SelectedIndex = 0
                    r.Button5.PerformClick()
                    WaitFor(Function() r.ComboBox1.SelectedItem = 2)
                    r.Button7.PerformClick()
                    ' After Button7 stops the show, a 1.5 s pause and DoEvents let any pending
                    ' tick run. The position must still be 2.
                    Threading.Thread.Sleep(1500)
                    Application.DoEvents()
                    Assert.Equal(2, r.ComboBox1.SelectedItem)
                End Sub))
                Assert.Empty(d.Failures)
            End Using
        End Sub)
    End Sub

    <Fact>
    Public Sub P6_copy_and_move_a_photo_to_another_album_the_move_takes_the_caption()
        Ui.Run(Sub()
            Using d As New Dialogs
                Dim name As String = Nothing, labels As New List(Of String)
                Dim data = Organizer(d, Sub(v)
                    ViewYear(d, v, "Trips", y - 1, Sub(r)
                        ' The name without its extension, which is also the caption file name.
                        name = Path.GetFileNameWithoutExtension(r.PictureBox1.ImageLocation)
                        r.TextBox1.Text = "Grandma"
                        r.Button1.PerformClick()
                        ' Saving moves on to photo 2, so Button4 returns to photo 1 with its
                        ' caption loaded.
                        r.Button4.PerformClick()
                        Assert.Equal("000-Recycle Bin", r.ComboBox3.SelectedItem)
                        r.ComboBox3.SelectedItem = "Birthday Photos"
                        ' Button9 copies to the album picked in ComboBox3 and sets Label7 to
                        ' "Copied".
                        r.Button9.PerformClick()
                        labels.Add(r.Label7.Text)
                        d.Answer("MsgBox")
                        ' Button8 moves, but the photo is already in Birthday Photos, so the
                        ' MsgBox text checked below appears and the position stays at 1.
                        r.Button8.PerformClick()
                        Assert.Equal(1, r.ComboBox1.SelectedItem)
                        r.TextBox1.Text = "Granny"
                        r.ComboBox3.SelectedItem = "000-Recycle Bin"
                        ' The move to the Recycle Bin takes the newly typed caption; Label7
                        ' becomes "Moved" and the viewer is at position 2.
                        r.Button8.PerformClick()
                        labels.Add(r.Label7.Text)
                        Assert.Equal(2, r.ComboBox1.SelectedItem)
                    End Sub)
                    ' After the move the Trips cell drops from 3 to 2 photos.
                    Assert.Equal("2 Photos", Cell(v, "Trips", y - 1).Text)
                End Sub).photo_data_dir
                Dim trips = data & "Trips/" & (y - 1) & "/"
                Assert.Equal({"Copied", "Moved"}, labels)
                Assert.Equal(2, Files(trips).Length)
                ' The move also removed the caption file from Trips.
                Assert.False(File.Exists(trips & "captions/" & name & ".txt"))
                For Each album In {"Birthday Photos", "000-Recycle Bin"}
                    Dim folder = data & album & "/" & (y - 1) & "/"
                    Assert.Single(Files(folder))
                    Assert.Equal(name, Path.GetFileNameWithoutExtension(Files(folder)(0)))
                    ' The copy kept "Grandma" and the moved photo took "Granny".
                    Assert.Equal(If(album = "Birthday Photos", "Grandma", "Granny"), File.ReadAllLines(folder & "captions/" & name & ".txt")(0))
                Next
                Assert.Contains(d.Seen, Function(s) s.EndsWith("is already in Birthday Photos, so this photo was not moved"))
                Assert.Empty(d.Failures)
            End Using
        End Sub)
    End Sub

    <Fact>
    Public Sub P7_photobook_page_has_one_image_per_photo_with_its_caption()
        Ui.Run(Sub()
            Using d As New Dialogs
                Dim names As String() = Nothing
                Dim data = Organizer(d, Sub(v)
                    ' Thumbs.db is placed in the album and must not be counted, so Label4 reads "
                    ' of 3" and names leaves it out.
                    File.WriteAllText(Forms.Applist.photo_data_dir & "Trips/" & (y - 1) & "/Thumbs.db", "")
                    ViewYear(d, v, "Trips", y - 1, Sub(r)
                    names = Files(Forms.Applist.photo_data_dir & "Trips/" & (y - 1)).Where(Function(n) n <> "Thumbs.db").ToArray()
                    Assert.Equal(" of 3", r.Label4.Text)
                    r.TextBox1.Text = "First" & vbCrLf & "line two"
                    r.Button1.PerformClick()
                    r.TextBox1.Text = "Second"
                    r.Button1.PerformClick()
                    d.Answer("msg_show")
                    ' Button2 builds the photobook page; the click runs inside Ui.Desktop.
                    Ui.Desktop(Sub() r.Button2.PerformClick())
                    End Sub)
                End Sub).photo_data_dir
                Dim page = File.ReadAllText(data & "photobook.html")
                ' Group 1 captures the file name after the last slash of each src, and group 2
                ' captures the caption text between <br> and </td>.
                Dim cells = Text.RegularExpressions.Regex.Matches(page, "<img src=""file:///[^""]*/([^/""]+)""[^>]*><br>(.*?)</td>")
                Assert.Equal(3, Text.RegularExpressions.Regex.Matches(page, "<img ").Count)
                ' No image in the page carries a height attribute.
                Assert.DoesNotContain(""" height=", page)
                Dim captions = cells.Cast(Of Text.RegularExpressions.Match)().ToDictionary(Function(m) m.Groups(1).Value, Function(m) m.Groups(2).Value)
                ' A line break in a caption becomes <br> on the page; the uncaptioned third photo
                ' gets an empty caption.
                Assert.Equal("First<br>line two", captions(names(0)))
                Assert.Equal("Second", captions(names(1)))
                Assert.Equal("", captions(names(2)))
                Assert.Contains(d.Seen, Function(s) s.StartsWith("msg_show: PhotoBook will open in your browser"))
                Assert.Empty(d.Failures)
            End Using
        End Sub)
    End Sub

    <Fact>
    Public Sub P8_create_a_new_album()
        Ui.Run(Sub()
            Using d As New Dialogs
                Dim shown As Boolean
                Dim data = Organizer(d, Sub(v)
                    ' "a/b" is refused with the "cannot contain" message, so no 000-a folder
                    ' appears.
                    d.Answer("InputBox", Sub(f) Dialogs.Type(f, "a/b"))
                    d.Answer("MsgBox")
                    v.Button2.PerformClick()
                    ' A valid name is created as a folder with the "000-" prefix and appears in
                    ' the grid.
                    d.Answer("InputBox", Sub(f) Dialogs.Type(f, "Wedding"))
                    d.Answer("msg_show")
                    v.Button2.PerformClick()
                    shown = v.TableLayoutPanel1.Controls.Cast(Of Control)().Any(Function(c) c.Text = "000-Wedding")
                End Sub).photo_data_dir
                Assert.True(shown)
                Assert.True(Directory.Exists(data & "000-Wedding"))
                Assert.False(Directory.Exists(data & "000-a"))
                Assert.Contains(d.Seen, Function(s) s.StartsWith("A PhotoBook name cannot contain"))
                Assert.Contains(d.Seen, Function(s) s.StartsWith("msg_show: PhotoBook created."))
                Assert.Empty(d.Failures)
            End Using
        End Sub)
    End Sub

    <Fact>
    Public Sub P9_rename_and_delete_albums_and_a_rename_cannot_take_an_existing_name()
        Ui.Run(Sub()
            Using d As New Dialogs
                Dim count As String = Nothing
                Dim data = Organizer(d, Sub(v)
                    d.Answer("photo_tags", Sub(f)
                        Dim tags = CType(f, photo_tags)
                        Dim pick = Sub(album As String)
                            ' Clears any earlier selection before choosing an album, so each
                            ' action works on the album just picked.
                            tags.ListBox1.ClearSelected()
                            tags.ListBox1.SelectedItem = album
                        End Sub
                        pick("Trips")
                        d.Answer("InputBox", Sub(g) Dialogs.Type(g, "Travel"))
                        ' LinkLabel2 renames the picked album to the typed name, here Trips to
                        ' Travel.
                        Ui.Click(tags.LinkLabel2)
                        pick("Travel")
                        d.Answer("InputBox", Sub(g) Dialogs.Type(g, "a/b"))
                        d.Answer("MsgBox")
                        Ui.Click(tags.LinkLabel2)
                        ' A rename to an existing album is refused with "Directory already
                        ' exists".
                        d.Answer("InputBox", Sub(g) Dialogs.Type(g, "Special Photos"))
                        d.Answer("MsgBox")
                        Ui.Click(tags.LinkLabel2)
                        pick("Beach")
                        d.Answer("MsgBox", Sub(g) Dialogs.Press(g, "OK"))
                        ' LinkLabel3 deletes Beach after OK is pressed on the question.
                        Ui.Click(tags.LinkLabel3)
                        Assert.Contains("Travel", tags.ListBox1.Items.Cast(Of String))
                        Assert.DoesNotContain("Beach", tags.ListBox1.Items.Cast(Of String))
                        Ui.Click(tags.LinkLabel5)
                    End Sub)
                    ' LinkLabel1 on the view opens photo_tags, whose handler is registered above.
                    Ui.Click(v.LinkLabel1)
                    count = Cell(v, "Travel", y - 1).Text
                End Sub).photo_data_dir
                ' Travel shows the three photos Trips had, so the rename keeps the album's photos.
                Assert.Equal("3 Photos", count)
                Assert.Contains("Directory already exists, select a different name", d.Seen)
                Assert.Contains(d.Seen, Function(s) s.StartsWith("A PhotoBook name cannot contain"))
                Assert.False(Directory.Exists(data & "Trips"))
                Assert.False(Directory.Exists(data & "Beach"))
                ' The refused rename into Special Photos moved no files there.
                Assert.Empty(Directory.GetFiles(data & "Special Photos", "*", SearchOption.AllDirectories))
                Assert.Empty(d.Failures)
            End Using
        End Sub)
    End Sub

    <Fact>
    Public Sub P10_a_tip_ticked_do_not_show_again_stays_away_and_the_next_tip_starts_unticked()
        Ui.Run(Sub()
            Using d As New Dialogs
                Dim ticked As Boolean = True
                Organizer(d, Sub(v)
                    d.Answer("InputBox", Sub(f) Dialogs.Type(f, "A"))
                    d.Answer("msg_show", Sub(f)
                        CType(f, msg_show).CheckBox1.Checked = True
                        Dialogs.Press(f, "Ok")
                    End Sub)
                    ' Ticks "do not show again" on the tip after album A is created; album B's
                    ' creation then shows no tip.
                    v.Button2.PerformClick()
                    d.Answer("InputBox", Sub(f) Dialogs.Type(f, "B"))
                    v.Button2.PerformClick()
                    ViewYear(d, v, "Trips", y - 1, Sub(r)
                        d.Answer("msg_show", Sub(f)
                            ' The photobook tip, a different one, is read before pressing Ok; it
                            ' must start unticked.
                            ticked = CType(f, msg_show).CheckBox1.Checked
                            Dialogs.Press(f, "Ok")
                        End Sub)
                        Ui.Desktop(Sub() r.Button2.PerformClick())
                    End Sub)
                End Sub)
                Assert.Equal(1, d.Seen.Where(Function(s) s.StartsWith("msg_show: PhotoBook created.")).Count)
                Assert.True(Directory.Exists(Forms.Applist.photo_data_dir & "000-B"))
                Assert.False(ticked)
                ' The ticked first tip left 1.txt in photo_flag_dir; the second, left unticked,
                ' left no 2.txt.
                Assert.True(File.Exists(Forms.Applist.photo_flag_dir & "1.txt"))
                Assert.False(File.Exists(Forms.Applist.photo_flag_dir & "2.txt"))
                Assert.Empty(d.Failures)
            End Using
        End Sub)
    End Sub
End Class
