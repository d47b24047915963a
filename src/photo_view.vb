' Builds a grid of albums by year from the subfolders of Applist.photo_data_dir, with one row per
' album and one column per year. Each year cell holds a photo count link. Clicking it passes the
' folder, year and album name to photo_rate through shared Applist fields, and the grid is rebuilt
' when that dialog closes. Other handlers write an HTML page of photos with captions and open it
' with the system's default handler. Closing the form deletes the temp_exclude folder.
Imports System.IO

Public Class photo_view
    ''' <summary>
    ''' Set once when the form is created. Link data is built from it, and the handlers cut album
    ''' names from paths by its length, so every link path must start with it.
    ''' </summary>
    Dim dir1 As String = Applist.photo_data_dir

    Private Sub photo_view_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        ' The folder is deleted with everything in it each time the form closes, whether or not
        ' any dialog used it.
        If Directory.Exists(Applist.photo_dir & "temp_exclude\") Then
            Directory.Delete(Applist.photo_dir & "temp_exclude\", True)
        End If

    End Sub

    ''' <summary>
    ''' Other handlers also call this directly after a dialog closes, which is why it clears the
    ''' panel and rebuilds the whole grid from disk.
    ''' </summary>
    Sub photo_view_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Button1.Select()
        subs.cd(Applist.photo_data_dir & "000-Recycle Bin")
        Dim dirinfo = New IO.DirectoryInfo(dir1)

        ' Only first-level folders become album rows; year folders inside them are probed by name
        ' below.
        Dim subdirs = dirinfo.GetDirectories("*", SearchOption.TopDirectoryOnly)


        ' The panel stays hidden while controls are added and is shown again at the end, so the
        ' grid is only displayed once it is complete.
        TableLayoutPanel1.Visible = False
        TableLayoutPanel1.Controls.Clear()
        create_header("PhotoBooks", 0)
        ' Column 0 holds the album names, and columns 1 to 20 count down from the current year.
        For i = 1 To 20
            create_header(Today.Year + 1 - i, i)
        Next

        ' Row 0 holds the headers, so album r goes in row r + 1; for example, the third folder (r
        ' = 2) fills row 3.
        For r = 0 To subdirs.Count - 1
            Dim l1 = New Label
            l1.AutoSize = True
            l1.Text = subdirs(r).Name
            l1.Font = New Font("Arial", 10, FontStyle.Regular)
            l1.ForeColor = Color.DarkMagenta
            TableLayoutPanel1.Controls.Add(l1, 0, r + 1)

            Dim col_num As Integer = 1
            ' Runs over the same 20 years as the headers, from the current year back 19 years.
            For i = Today.Year To Today.Year - 19 Step -1
                If Directory.Exists(dir1 & subdirs(r).Name & "\" & i) = True Then
                    Call create_link(subdirs(r).Name, i, r + 1, col_num)
                End If
                ' col_num advances even when the year folder is missing, so each link stays under its
                ' own year header. Column 1 is the current year.
                col_num = col_num + 1
            Next
        Next
        TableLayoutPanel1.Visible = True

    End Sub
    ''' <summary>
    ''' The parameters are untyped, so the year passed as an Integer is shown as its text.
    ''' </summary>
    Private Sub create_header(ByVal tagname, ByVal col1)

        Dim l1 = New Label
        l1.Font = New Font("Arial", 10, FontStyle.Bold)
        l1.Text = tagname
        l1.AutoSize = True
        TableLayoutPanel1.Controls.Add(l1, col1, 0)

    End Sub
    ''' <summary>
    ''' The link data is the album folder only, and view_photobook appends the chosen year to it.
    ''' </summary>
    Private Sub create_view_link(ByVal tag_name, i, col_num)

        Dim vlink = New LinkLabel
        vlink.AutoSize = True
        vlink.ForeColor = Color.DarkMagenta
        AddHandler vlink.LinkClicked, AddressOf view_photobook
        vlink.Links(0).LinkData = dir1 & tag_name

        vlink.Text = "PhotoBook"
        vlink.Font = New Font("Arial", 12, FontStyle.Regular)
        TableLayoutPanel1.Controls.Add(vlink, col_num, i)

    End Sub

    Private Sub create_link(ByVal tag_name, ByVal yr, ByVal i, ByVal col_num)

        Dim flink = New LinkLabel
        flink.ForeColor = Color.DarkMagenta
        AddHandler flink.LinkClicked, AddressOf flink2_LinkClicked
        ' Holds the full year folder path, which flink2_LinkClicked splits back into album and
        ' year.
        flink.Links(0).LinkData = dir1 & tag_name & "\" & yr
        Dim dirinfo As New DirectoryInfo(dir1 & tag_name & "\" & yr)
        Dim fileinfo() As FileInfo = subs.photos(dirinfo.GetFiles("*.*"))
        flink.Font = New Font("Arial", 12, FontStyle.Regular)
        ' Only the top-level photos are counted, as photo_rate lists them. A year folder with no
        ' photos gets no link.
        If fileinfo.Count > 0 Then
            ' One photo reads "1 Photo", and three read "3 Photos".
            If fileinfo.Count > 1 Then
                flink.Text = fileinfo.Count.ToString & " Photos"
            Else
                flink.Text = fileinfo.Count.ToString & " Photo"
            End If
            TableLayoutPanel1.Controls.Add(flink, col_num, i) 'Yearly Link
        End If

    End Sub

    ''' <summary>
    ''' Hands the path to the shell, which opens it with the default handler.
    ''' </summary>
    Private Sub flink3_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs)
        Process.Start(e.Link.LinkData)
    End Sub

    Private Sub flink_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs)
        ' Same path splitting as flink2_LinkClicked, without the grid reload afterwards.
        Applist.book_for_folder = e.Link.LinkData
        Applist.sel_yr = Applist.book_for_folder.Substring(Applist.book_for_folder.LastIndexOf("\") + 1)
        Applist.sel_tag = Applist.book_for_folder.Substring(dir1.Length, (Applist.book_for_folder.LastIndexOf("\") - dir1.Length))
        photo_rate.ShowDialog()

    End Sub

    Private Sub flink2_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs)
        Applist.book_for_folder = e.Link.LinkData
        ' If dir1 is "C:\P\" and the link is "C:\P\Trip\2019", the year is the text after the last
        ' backslash ("2019"), and the album is Substring(5, 9 - 5) = "Trip".
        Applist.sel_yr = Applist.book_for_folder.Substring(Applist.book_for_folder.LastIndexOf("\") + 1)
        Applist.sel_tag = Applist.book_for_folder.Substring(dir1.Length, (Applist.book_for_folder.LastIndexOf("\") - dir1.Length))
        ' ShowDialog blocks until photo_rate closes, and then the grid is reloaded so the counts
        ' show any changes made there.
        photo_rate.ShowDialog()
        photo_view_Load(sender, e)
    End Sub
    Private Sub view_photobook(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs)
        If msg_show.msg_toshow(msg_show.msg_view_photobook) Then      'Display message one time 
            msg_show.msgnum = msg_show.msg_view_photobook
            msg_show.msg1 = "PhotoBook will open in your browser shortly depending on your computer processor speed. You can then print, view or copy and paste into any other application"
            msg_show.ShowDialog()
        End If

        Dim year_select As ComboBox
        ' Find searches nested controls by Name, and the first control named "Year" supplies the
        ' selected year.
        Dim a1() As Control = TableLayoutPanel1.Controls.Find("Year", True)
        year_select = a1(0)

        Applist.sel_yr = year_select.SelectedItem.ToString
        Applist.book_for_folder = e.Link.LinkData & "\" & Applist.sel_yr

        If Directory.Exists(Applist.book_for_folder) Then
            Dim dirinfo As New DirectoryInfo(Applist.book_for_folder)
            Dim fileinfo() As FileInfo = subs.photos(dirinfo.GetFiles("*.*"))

            If fileinfo.Count > 0 Then

                ' The same photobook.html in the data folder is overwritten on every run.
                Dim photobook As New StreamWriter(Applist.photo_data_dir & "photobook.html")

                Dim width As Integer = 450
                Dim height As Integer = 338
                Dim tdata_str As String
                photobook.Write("<html><head><title>Photo Organizer PhotoBook by EvraNo LLC</title></head><body><table border=0 cellpadding=5>")
                ' Two photos go in each table row. With 5 photos, x takes 0, 2 and 4, and the last
                ' row gets one cell because 4 < 4 is false.
                For x As Integer = 0 To fileinfo.Count - 1 Step 2
                    photobook.Write("<tr>")

                    tdata_str = ""
                    ' The caption comes from captions\<base name>.txt next to the photo, with
                    ' lines joined by <br>, and is empty if that file does not exist.
                    tdata_str = read_file(fileinfo(x).DirectoryName & "\captions\" & fileinfo(x).Name.Substring(0, fileinfo(x).Name.IndexOf(fileinfo(x).Extension)) & ".txt", 1)
                    Dim image0 As Image = Image.FromFile(fileinfo(x).FullName)

                    ' Landscape or square photos get width 450 and a scaled height; for example,
                    ' 1600x1200 gives CInt(450 * 1200 / 1600) = CInt(337.5) = 338.
                    If image0.Width < image0.Height Then
                        height = CInt((450 * (image0.Width) / (image0.Height)))
                        width = (height * (image0.Width) / (image0.Height))
                    Else
                        height = CInt((450 * (image0.Height) / (image0.Width)))
                        width = 450
                    End If
                    ' Image.FromFile keeps the file open until the image is disposed, so it is
                    ' released before the next photo is loaded.
                    image0.Dispose()
                    photobook.WriteLine("<td valign=top width=450> <img src=" & """" & "file:///" & fileinfo(x).FullName & """" & " width=" & width & """" & " height=" & height & " ><br>" & tdata_str & "</td>")
                    If x < fileinfo.Count - 1 Then
                        tdata_str = ""
                        ' Same caption read and sizing as above, for the second cell of the row.
                        tdata_str = read_file(fileinfo(x + 1).DirectoryName & "\captions\" & fileinfo(x + 1).Name.Substring(0, fileinfo(x + 1).Name.IndexOf(fileinfo(x + 1).Extension)) & ".txt", 1)
                        Dim image1 As Image = Image.FromFile(fileinfo(x + 1).FullName)
                        If image1.Width < image1.Height Then
                            height = CInt((450 * (image1.Width) / (image1.Height)))
                            width = (height * (image1.Width) / (image1.Height))
                        Else
                            height = CInt((450 * (image1.Height) / (image1.Width)))
                            width = 450
                        End If
                        image1.Dispose()
                        photobook.WriteLine("<td valign=top width=450><img src=" & """" & "file:///" & fileinfo(x + 1).FullName & """" & " width=" & width & """" & " height=" & height & " ><br>" & tdata_str & "</td>")
                    End If
                    photobook.Write("</tr>")
                Next
                photobook.Write("</table></body></html>")
                photobook.Close()
                Process.Start(Applist.photo_data_dir & "photobook.html")
            Else
                MsgBox("No photos found for PhotoBook. Please check the Year selection for PhotoBook on top.")
            End If
        Else
            MsgBox("No photos found for PhotoBook. Please check the Year selection for PhotoBook on top.")
        End If

    End Sub
    ''' <summary>
    ''' Returns "" when the file is missing. Otherwise it returns the first line followed by each
    ''' later line, joined by "&lt;br&gt;" when html is true or by CRLF when it is false.
    ''' </summary>
    Private Function read_file(ByVal sfilename, ByVal html) As String
        Dim file_data As String = ""
        If System.IO.File.Exists(sfilename) = True Then
            Dim sline As String = ""
            Dim fs As New System.IO.FileStream(sfilename, IO.FileMode.Open, IO.FileAccess.Read)
            Dim sr As New System.IO.StreamReader(fs)
            sr.BaseStream.Seek(0, SeekOrigin.Begin)
            ' The first line is taken without a separator, so separators only go between lines.
            sline = sr.ReadLine()

            file_data = sline
            sline = sr.ReadLine()
            Do While Not sline Is Nothing
                If html Then
                    file_data = file_data & "<br>" & sline
                Else
                    file_data = file_data & vbCrLf & sline
                End If
                sline = sr.ReadLine()
            Loop
            sr.Close()
            fs.Close()
        End If
        Return file_data
    End Function
    Private Sub flinka_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs)
        ' Unlike view_photobook, this lists every file in the folder without the subs.photos step
        ' and writes the page to photo_rate.dir1.
        Dim dirinfo As New DirectoryInfo(e.Link.LinkData)
        Dim fileinfo() As FileInfo = dirinfo.GetFiles("*.*")
        Dim sw As New System.IO.StreamWriter(photo_rate.dir1 & "photobook.html")
        sw.Write("<html><head><title>Photo Organizer PhotoBook by EvraNo LLC</title></head><body><table border=0>")
        For i As Integer = 0 To fileinfo.Count - 1 Step 2
            sw.Write("<tr>")
            ' InStr is 1-based, so subtracting 1 gives the length of the name before the
            ' extension, which is used as the caption.
            sw.WriteLine("<td valign=top> <br>" & fileinfo(i).Name.Substring(0, (InStr(fileinfo(i).Name, fileinfo(i).Extension)) - 1) & " <br> <img src=" & """" & "file:///" & e.Link.LinkData & "\" & fileinfo(i).Name & """" & " width=500 >" & "</td>")

            If i < fileinfo.Count - 1 Then
                sw.WriteLine("<td valign=top> <br>" & fileinfo(i + 1).Name.Substring(0, (InStr(fileinfo(i + 1).Name, fileinfo(i + 1).Extension)) - 1) & "<br> <img src=" & """" & "file:///" & e.Link.LinkData & "\" & fileinfo(i + 1).Name & """" & " width=500 >" & "</td>")
            End If
            sw.Write("</tr>")
        Next
        sw.Write("</table></body></html>")
        sw.Close()
        Process.Start(photo_rate.dir1 & "photobook.html")
    End Sub

    Private Sub Button1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' The grid is rebuilt after the folder dialog in case folders changed.
        photo_folder.ShowDialog()
        photo_view_Load(sender, e)
    End Sub

    Private Sub Button2_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button2.Click
        Dim folder_name As String = ""
        folder_name = InputBox("Enter new PhotoBook Name", "Create New PhotoBook")
        ' A name with a character that is not allowed in file names is rejected before any folder
        ' is made.
        If folder_name.IndexOfAny(Path.GetInvalidFileNameChars()) >= 0 Then
            MsgBox("A PhotoBook name cannot contain any of \ / : * ? "" < > |, select a different name")
        ElseIf folder_name > "" Then

            ' The album name gets the "000-" prefix, the same prefix the recycle bin folder uses.
            Call photo_folder.create_time_dir("000-" & folder_name)

            If msg_show.msg_toshow(msg_show.msg_new_photobook) Then      'Display message one time 
                msg_show.msgnum = msg_show.msg_new_photobook
                msg_show.msg1 = "PhotoBook created. To add photos to it, please go to any existing Yearly photos link and add any photos you like from there."
                msg_show.ShowDialog()
            End If
            photo_view_Load(sender, e)

        End If
    End Sub

    Private Sub LinkLabel1_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel1.LinkClicked
        photo_tags.ShowDialog()
        ' Reloads after the tags dialog so the grid matches the folders on disk.
        photo_view_Load(sender, e)
    End Sub

    Private Sub LinkLabel2_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel2.LinkClicked
        ' Only rebuilds the grid from the current folders.
        photo_view_Load(sender, e)
    End Sub

    Private Sub LinkLabel3_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel3.LinkClicked
        Close()
    End Sub
End Class
