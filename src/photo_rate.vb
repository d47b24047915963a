' Steps through the photos in Applist.book_for_folder one at a time, showing each one scaled in
' PictureBox1 with its caption, which the user can edit and save. From there the user can jump to
' a photo, run a timed slideshow, move or copy the photo and its caption into a chosen tag folder
' under dir1, or build an HTML PhotoBook of the folder. photo_files is read once at load, and
' photo_index is the shared position in it. Every navigation goes through load_next_photo, which
' always advances by one, so each caller first sets photo_index one below its target. Captions
' live in a "captions" subfolder as .txt files named after the photo without its extension.
Imports System.IO
Imports System.Threading

Public Class photo_rate
    ''' <summary>
    ''' Zero-based position of the shown photo in photo_files. After the last photo, load_next_photo
    ''' leaves it at photo_files.Count, one past the end, just before the form closes.
    ''' </summary>
    Dim photo_index As Integer = 0
    Dim dInfo As DirectoryInfo
    ''' <summary>
    ''' Filled once in photo_rate_Load and never re-read, so after a Move its entries can name files
    ''' that are no longer in the folder.
    ''' </summary>
    Dim photo_files() As FileInfo
    Dim slide_dir As DirectoryInfo
    Dim slide_files() As FileInfo
    ''' <summary>
    ''' Tag folder names are appended straight after this value, so it must end with a path
    ''' separator for the built paths to fall inside it.
    ''' </summary>
    Public dir1 As String = Applist.photo_data_dir
    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Me.Close()
    End Sub

    Private Sub photo_rate_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles MyBase.FormClosed
        ' Stopping the timer here keeps Timer1_Tick from advancing photos on a form that is
        ' closing.
        Timer1.Stop()
        PictureBox1.ImageLocation = Nothing
    End Sub

    ''' <summary>
    ''' Needs at least one photo in Applist.book_for_folder, since photo_files(0) is used unchecked.
    ''' Other files there (subs.photos leaves them out) are never opened as images.
    ''' </summary>
    Private Sub photo_rate_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim str As String
        photo_index = 0
        Label7.Text = ""
        TextBox1.Select()
        Me.Text = "EvraNo Photo Organizer on your PC - " & Applist.sel_tag
        get_tag_list()

        dInfo = New DirectoryInfo(Applist.book_for_folder)
        photo_files = subs.photos(dInfo.GetFiles("*.*", SearchOption.TopDirectoryOnly))

        PictureBox1.ImageLocation = photo_files(0).FullName
        ' The image is opened a second time only to read its size, then disposed so the file is
        ' not kept open. A portrait 3000x4000 photo becomes 450 wide and 450*4000/3000 = 600 high;
        ' a landscape 4000x3000 photo becomes 800x600. The quotient is rounded to Integer on
        ' assignment.
        Dim img As Image = Image.FromFile(photo_files(0).FullName)
        If img.Width < img.Height Then
            PictureBox1.Width = 450
            PictureBox1.Height = (450 * img.Height) / img.Width
        Else
            PictureBox1.Width = 800
            PictureBox1.Height = (800 * img.Height) / img.Width
        End If
        img.Dispose()
        ' Label4 shows the total, for example " of 12", beside the number chosen in ComboBox1.
        Label4.Text = " of " & photo_files.Count()
        ComboBox1.Items.Clear()
        ' The list holds 1-based Integer photo numbers, while photo_index is the 0-based index into
        ' photo_files. Photo number n is photo_files(n - 1).
        For i As Integer = 0 To photo_files.Count - 1
            ComboBox1.Items.Add(i + 1)
        Next
        ComboBox1.SelectedIndex = photo_index
        ' ComboBox2 holds the slideshow delays in seconds that Button5 reads.
        ComboBox2.SelectedIndex = 1

        str = ""
        ' The caption name cuts the file name at the first occurrence of its extension text, so
        ' "trip.jpg" gives "trip.txt" and "trip.jpg.jpg" also gives "trip.txt". Passing 0 joins
        ' the caption's lines with line breaks for the text box.
        str = read_file(Applist.book_for_folder & "\captions\" & photo_files(0).Name.Substring(0, photo_files(0).Name.IndexOf(photo_files(0).Extension)) & ".txt", 0)
        TextBox1.Text = str

    End Sub

    ''' <summary>
    ''' Lists the top-level folders under dir1 in ComboBox3 as move and copy targets and preselects
    ''' "000-Recycle Bin" when it exists; otherwise selindex stays 0 and the first folder is
    ''' selected.
    ''' </summary>
    Sub get_tag_list()
        Dim dinfoc As DirectoryInfo
        Dim dcs() As DirectoryInfo
        Dim selindex As Integer

        dinfoc = New DirectoryInfo(dir1)
        dcs = dinfoc.GetDirectories("*", SearchOption.TopDirectoryOnly)
        ComboBox3.Items.Clear()
        For i As Integer = 0 To dcs.Count - 1
            ComboBox3.Items.Add(dcs(i).Name)
            If dcs(i).Name = "000-Recycle Bin" Then
                selindex = i
            End If
        Next
        ComboBox3.SelectedIndex = selindex
    End Sub

    Private Sub slideshow(ByVal rating As Object, ByVal seconds As Object)
        ' Shows every .jpg under dir1 & rating, including subfolders, in the order GetFiles
        ' returns them. It sleeps on the calling thread for seconds × 1000 ms between images, so 3
        ' gives 3000 ms.
        slide_dir = New DirectoryInfo(dir1 & rating & "\")
        slide_files = slide_dir.GetFiles("*.jpg", SearchOption.AllDirectories)
        For Each file1 As FileInfo In slide_files
            PictureBox1.ImageLocation = file1.FullName
            Thread.Sleep(seconds * 1000)
        Next
    End Sub

    Private Sub Button1_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        TextBox1.Select()
        Label7.Text = ""
        ' The caption must be saved before load_next_photo runs, because Save_caption finds its
        ' file through photo_index, which load_next_photo changes.
        Save_caption()
        load_next_photo()

    End Sub
    Private Sub Save_caption()
        Dim caption_file As FileStream
        Dim realwrite As StreamWriter

        ' A caption is written if there is text or a caption file already exists, so clearing the
        ' text empties an old caption. The name drops the extension as read_file's callers do:
        ' "beach.jpeg" becomes "beach.txt".
        If TextBox1.Text > "" Or File.Exists(Applist.book_for_folder & "\captions\" & photo_files(photo_index).Name.Substring(0, photo_files(photo_index).Name.IndexOf(photo_files(photo_index).Extension)) & ".txt") Then
            If Not Directory.Exists(Applist.book_for_folder & "\captions\") Then
                Directory.CreateDirectory(Applist.book_for_folder & "\captions\")
            End If

            ' FileMode.Create replaces any old caption. WriteLine adds a trailing line break, but
            ' read_file does not return that as an extra empty line, so a save and reload keeps
            ' the same text.
            caption_file = New FileStream(Applist.book_for_folder & "\captions\" & photo_files(photo_index).Name.Substring(0, photo_files(photo_index).Name.IndexOf(photo_files(photo_index).Extension)) & ".txt", FileMode.Create, FileAccess.Write)
            realwrite = New StreamWriter(caption_file)
            realwrite.WriteLine(TextBox1.Text)
            ' Closing the writer flushes the text to the file.
            realwrite.Close()
            caption_file.Close()
        End If

    End Sub
    ''' <summary>
    ''' Shows photo_files(photo_index + 1), so callers set photo_index to one less than the index
    ''' they want. With photo_index = 3 it shows photo_files(4) and selects number 5.
    ''' </summary>
    Private Sub load_next_photo()
        Dim str As String

        TextBox1.Text = ""
        ' This is the 1-based number of the photo about to be shown, set before photo_index is
        ' increased.
        ComboBox1.SelectedItem = photo_index + 2

        ' Past the last photo, photo_index moves beyond the end of photo_files and the window closes.
        If photo_index >= photo_files.Count - 1 Then
            PictureBox1.ImageLocation = Nothing
            photo_index = photo_index + 1
            MsgBox("No more photos in this folder. Press Ok to continue.")
            Me.Close()
        Else
            photo_index = photo_index + 1
            PictureBox1.ImageLocation = Nothing
            If File.Exists(photo_files(photo_index).FullName) Then
                ' PictureBox1.Load reads the image at once from the path, after ImageLocation was
                ' cleared above.
                PictureBox1.Load(photo_files(photo_index).FullName)
                Dim img As Image = Image.FromFile(photo_files(photo_index).FullName)

                If img.Width < img.Height Then
                    PictureBox1.Width = 450
                    PictureBox1.Height = (450 * img.Height) / img.Width
                Else
                    PictureBox1.Width = 800
                    PictureBox1.Height = (800 * img.Height) / img.Width
                End If
                img.Dispose()

                str = ""
                ' The caption is looked up beside the photo's own folder. That is the same folder
                ' as in the other caption paths, because photo_files comes from
                ' Applist.book_for_folder.
                str = read_file(photo_files(photo_index).DirectoryName & "\captions\" & photo_files(photo_index).Name.Substring(0, photo_files(photo_index).Name.IndexOf(photo_files(photo_index).Extension)) & ".txt", 0)
                TextBox1.Text = str

            Else
                ' Reached when a listed file was moved away after photo_files was read, for example by
                ' the Move button.
                MsgBox("This photo is no longer available in this PhotoBook. It may have been moved to another Book or the Recycle Bin")
            End If
        End If
    End Sub

    ''' <summary>
    ''' Returns the file's lines joined by "&lt;br&gt;" when html converts to True (1) or by CRLF
    ''' when it is 0. A missing file gives "". An empty file gives Nothing, which VB string
    ''' comparisons treat as empty.
    ''' </summary>
    Private Function read_file(ByVal sfilename, ByVal html) As String
        Dim realfile As FileStream
        Dim realread As StreamReader
        Dim rline As String
        Dim str As String = ""
        If File.Exists(sfilename) Then
            rline = ""
            realfile = New FileStream(sfilename, FileMode.Open, FileAccess.Read)
            realread = New StreamReader(realfile)
            realread.BaseStream.Seek(0, SeekOrigin.Begin)
            rline = realread.ReadLine
            str = rline
            rline = realread.ReadLine
            Do While Not rline Is Nothing
                If html Then
                    str = str & "<br>" & rline
                Else
                    str = str & vbCrLf & rline
                End If
                rline = realread.ReadLine
            Loop
            realread.Close()
            realfile.Close()
        End If
        read_file = str
    End Function
    Private Sub Button2_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs)
    End Sub

    Private Sub Button3_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        Me.Close()
    End Sub

    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click

        Button1.Select()
        TextBox1.Select()
        'reduce by 1, to display a photo which is taken earlier

        If photo_index >= 1 Then
            ' photo_index minus 2, plus the 1 that load_next_photo adds, shows the previous photo.
            photo_index = photo_index - 2
            load_next_photo()

        Else
            MsgBox("First photo is already displayed")
        End If

    End Sub

    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5.Click
        Button1.Select()
        TextBox1.Select()
        Dim x As Integer = 2000

        ' The selected delay is converted late-bound to Integer seconds, so 5 sets an interval of
        ' 5000 ms. The tick then advances one photo per interval.
        x = ComboBox2.SelectedItem
        Timer1.Interval = (x * 1000)
        Timer1.Start()
    End Sub

    ''' <summary>
    ''' Jumps to the number chosen or typed in ComboBox1. A number above the count is clamped to the
    ''' last photo, and a negative or non-numeric entry becomes 1. Zero passes both clamps and falls
    ''' through to the "First photo" message.
    ''' </summary>
    Private Sub Button6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button6.Click
        Button1.Select()
        TextBox1.Select()

        If ComboBox1.SelectedItem > photo_files.Count Then
            ComboBox1.SelectedItem = photo_files.Count
        End If

        If ComboBox1.SelectedItem < 0 Then
            ComboBox1.SelectedItem = 1
        End If

        If Not IsNumeric(ComboBox1.SelectedItem) Then
            ComboBox1.SelectedItem = 1
        End If

        If ComboBox1.SelectedItem >= 1 Then
            ' photo_index = n - 2, plus 1 in load_next_photo, shows photo number n, which is photo_files(n -
            ' 1).
            photo_index = ComboBox1.SelectedItem - 2
            load_next_photo()
        Else
            MsgBox("First photo is already displayed")
        End If
    End Sub

    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick

        ' The selected number is the photo now shown. Setting photo_index to n - 1 moves to photo n + 1,
        ' and the timer stops once the last photo is selected.
        If ComboBox1.SelectedItem >= 1 And ComboBox1.SelectedItem <= photo_files.Count Then
            If ComboBox1.SelectedItem = photo_files.Count Then
                Timer1.Stop()
            Else
                ' With number 4 shown, photo_index becomes 3, and load_next_photo shows
                ' photo_files(4), which is number 5.
                photo_index = ComboBox1.SelectedItem - 1
                load_next_photo()
            End If
        End If
    End Sub


    Private Sub Button7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button7.Click
        ' Stops the automatic advance started by Button5; the current photo stays on screen.
        Timer1.Stop()
        Button1.Select()
        TextBox1.Select()
    End Sub


    Private Sub Button8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button8.Click
        'move function. 
        Save_caption()
        ' Target folder is dir1 & the selected tag & "\" & Applist.sel_yr. The photo keeps its
        ' file name there.
        subs.cd(dir1 & ComboBox3.SelectedItem.ToString & "\" & Applist.sel_yr)
        If Not File.Exists(dir1 & ComboBox3.SelectedItem.ToString & "\" & Applist.sel_yr & "\" & photo_files(photo_index).Name) Then
            File.Move(photo_files(photo_index).FullName, dir1 & ComboBox3.SelectedItem.ToString & "\" & Applist.sel_yr & "\" & photo_files(photo_index).Name)


        Else
            ' A photo of that name is already there, so this one and its caption stay put.
            MsgBox("A photo named " & photo_files(photo_index).Name & " is already in " & ComboBox3.SelectedItem.ToString & ", so this photo was not moved")
            Exit Sub
        End If

        If Not Directory.Exists(dir1 & ComboBox3.SelectedItem.ToString & "\" & Applist.sel_yr & "\captions\") Then
            Directory.CreateDirectory(dir1 & ComboBox3.SelectedItem.ToString & "\" & Applist.sel_yr & "\captions\")

        End If
        ' The caption moves only when the photo itself was moved and the caption file exists. It
        ' lands in the target's captions folder under the same extension-less name.
        If File.Exists(Applist.book_for_folder & "\captions\" & photo_files(photo_index).Name.Substring(0, photo_files(photo_index).Name.IndexOf(photo_files(photo_index).Extension)) & ".txt") Then

            File.Move(Applist.book_for_folder & "\captions\" & photo_files(photo_index).Name.Substring(0, photo_files(photo_index).Name.IndexOf(photo_files(photo_index).Extension)) & ".txt", dir1 & ComboBox3.SelectedItem.ToString & "\" & Applist.sel_yr & "\captions\" & photo_files(photo_index).Name.Substring(0, photo_files(photo_index).Name.IndexOf(photo_files(photo_index).Extension)) & ".txt")
        End If

        ' Shows the next photo. photo_files still lists the moved file, so going back to it
        ' reaches the "no longer available" message. If the moved photo was the last one, the form
        ' closes here.
        load_next_photo()
        Label7.Text = "Moved"

    End Sub

    Private Sub Button9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button9.Click
        'copy file
        subs.cd(dir1 & ComboBox3.SelectedItem.ToString & "\" & Applist.sel_yr)
        If Not File.Exists(dir1 & ComboBox3.SelectedItem.ToString & "\" & Applist.sel_yr & "\" & photo_files(photo_index).Name) Then
            File.Copy(photo_files(photo_index).FullName, dir1 & ComboBox3.SelectedItem.ToString & "\" & Applist.sel_yr & "\" & photo_files(photo_index).Name, True)
        End If

        If Not Directory.Exists(dir1 & ComboBox3.SelectedItem.ToString & "\" & Applist.sel_yr & "\captions\") Then
            Directory.CreateDirectory(dir1 & ComboBox3.SelectedItem.ToString & "\" & Applist.sel_yr & "\captions\")
        End If
        ' Uses the caption file as last saved: text in TextBox1 that has not been saved is not
        ' copied. An existing caption at the target is left unchanged.
        If File.Exists(Applist.book_for_folder & "\captions\" & photo_files(photo_index).Name.Substring(0, photo_files(photo_index).Name.IndexOf(photo_files(photo_index).Extension)) & ".txt") Then
            If Not File.Exists(dir1 & ComboBox3.SelectedItem.ToString & "\" & Applist.sel_yr & "\captions\" & photo_files(photo_index).Name.Substring(0, photo_files(photo_index).Name.IndexOf(photo_files(photo_index).Extension)) & ".txt") Then

                File.Copy(Applist.book_for_folder & "\captions\" & photo_files(photo_index).Name.Substring(0, photo_files(photo_index).Name.IndexOf(photo_files(photo_index).Extension)) & ".txt", dir1 & ComboBox3.SelectedItem.ToString & "\" & Applist.sel_yr & "\captions\" & photo_files(photo_index).Name.Substring(0, photo_files(photo_index).Name.IndexOf(photo_files(photo_index).Extension)) & ".txt")
            End If
        End If
        Label7.Text = "Copied"
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        ' The notice dialog appears only when msg_show.msg_toshow returns True for this message
        ' number.
        If msg_show.msg_toshow(msg_show.msg_view_photobook) Then
            msg_show.msgnum = msg_show.msg_view_photobook
            msg_show.msg1 = "PhotoBook will open in your browser shortly depending on your computer processor speed. You can then print, view or copy and paste into any other application"
            msg_show.ShowDialog()
        End If

        If Directory.Exists(Applist.book_for_folder) Then

            Dim book_dir As DirectoryInfo
            book_dir = New DirectoryInfo(Applist.book_for_folder)
            Dim book_files() As FileInfo
            book_files = subs.photos(book_dir.GetFiles("*.*"))
            If book_files.Count > 0 Then
                ' photobook.html in Applist.photo_data_dir is overwritten on each build.
                Dim realwrite As StreamWriter = New StreamWriter(Applist.photo_data_dir & "photobook.html")
                Dim capt As String
                Dim width, height As Integer
                width = 450
                height = 338
                realwrite.Write("<html><head><title>Photo Organizer PhotoBook by EvraNo LLC</title></head><body><table border=0 cellpadding=5>")
                ' Two photos per table row. With 5 photos the rows are (0,1), (2,3) and (4); the
                ' check on i < Count - 1 leaves out the missing second cell.
                For i As Integer = 0 To book_files.Count - 1 Step 2
                    realwrite.Write("<tr>")
                    capt = ""
                    ' Passing 1 joins caption lines with "<br>". The caption text is written into
                    ' the page unchanged.
                    capt = read_file(book_files(i).DirectoryName & "\captions\" & book_files(i).Name.Substring(0, book_files(i).Name.IndexOf(book_files(i).Extension)) & ".txt", 1)

                    Dim img As Image = Image.FromFile(book_files(i).FullName)
                    If img.Width < img.Height Then
                        ' Landscape 4000x3000 gives width 450 and height 450*3000/4000 = 337.5,
                        ' which rounds to 338. Portrait 3000x4000 gives height 338 and then width
                        ' 338*3000/4000 = 253.5, which rounds to 254.
                        height = (450 * img.Width) / img.Height
                        width = (height * img.Width) / img.Height
                    Else
                        height = (450 * img.Height) / img.Width
                        width = 450
                    End If
                    img.Dispose()

                    realwrite.WriteLine("<td valign=top width=450> <img src=""file:///" & book_files(i).FullName & """ width=" & width & " height=" & height & " ><br>" & capt & "</td>")
                    If i < book_files.Count - 1 Then
                        capt = ""
                        capt = read_file(book_files(i + 1).DirectoryName & "\captions\" & book_files(i + 1).Name.Substring(0, book_files(i + 1).Name.IndexOf(book_files(i + 1).Extension)) & ".txt", 1)
                        Dim img1 As Image = Image.FromFile(book_files(i + 1).FullName)
                        If img1.Width < img1.Height Then
                            height = (450 * img1.Width) / img1.Height
                            width = (height * img1.Width) / img1.Height
                        Else
                            height = (450 * img1.Height) / img1.Width
                            width = 450
                        End If
                        img1.Dispose()
                        realwrite.WriteLine("<td valign=top width=450><img src=""file:///" & book_files(i + 1).FullName & """ width=" & width & " height=" & height & " ><br>" & capt & "</td>")
                    End If
                    realwrite.Write("</tr>")
                Next
                realwrite.Write("</table></body></html>")
                realwrite.Close()

                ' Opens the page with the program Windows has registered for .html files.
                Process.Start(Applist.photo_data_dir & "photobook.html")

            Else
                MsgBox("No photos found for PhotoBook. Please check the Year selection for PhotoBook on top.")
            End If
        Else
            MsgBox("No photos found for PhotoBook. Please check the Year selection for PhotoBook on top.")

        End If
    End Sub
End Class
