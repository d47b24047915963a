' Shows the photos of the folder in Applist.book_for_folder as a two-column photo book, each with
' an editable caption kept as a text file in that folder's captions subfolder, and exports the
' book as an HTML page. Loading and export both list the folder's photos through subs.photos and
' put landscape photos before portrait ones, so the form and the page share one order. Captions go
' from disk into text boxes through read_file and back through Save_captions. Removing a photo and
' exporting both save the boxes first, so edits on screen are not lost.
Imports System.IO

Public Class photo_book
    ''' <summary>
    ''' Folder and photo list from the last load; after sorting, files1 is in the same order as the
    ''' panels on screen.
    ''' </summary>
    Dim dinfo1 As DirectoryInfo
    Dim files1() As FileInfo


    Private Sub photo_book_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        dinfo1 = New DirectoryInfo(Applist.book_for_folder)
        files1 = subs.photos(dinfo1.GetFiles("*.*"))
        Dim img As Image
        Dim b1 As Button
        Dim caption_name As String
        Dim sample_image As Image
        Dim photo_image As PictureBox

        Dim flp As FlowLayoutPanel
        Dim m As Integer
        ' Sort keys parallel to files1: 1 for a portrait photo, 0 for any other.
        Dim temp_portrait(Files1.Count - 1) As Integer

        For fcount = 0 To Files1.Count - 1
            ' Only the folder's photos are listed (subs.photos), so a settings or thumbnail cache
            ' file is never opened as an image.
            img = Image.FromFile(Files1(fcount).FullName)
            ' A square image has width equal to height, so it counts as landscape.
            If (img.Width < img.Height) Then
                temp_portrait(fcount) = 1
            Else
                temp_portrait(fcount) = 0
            End If
            img.Dispose()
        Next

        ' Sorts the keys and moves the files with them, so landscape photos (key 0) come first;
        ' keys [1,0,1] put the middle file at the front.
        Array.Sort(temp_portrait, Files1)

        ' The remove handler calls this method again, and without this the new controls would be
        ' added after the old ones.
        TableLayoutPanel1.Controls.Clear()

        Dim i As Integer = 0

        For nPagePhotos = 0 To Files1.Count - 1
            ' Even indexes go to column 0 and odd indexes to column 1.
            m = nPagePhotos Mod 2

            b1 = New Button
            b1.Text = "Remove from PhotoBook"
            b1.AutoSize = True
            ' The button's Name holds the photo's full path, which b1_click uses to find the file
            ' to delete.
            b1.Name = files1(nPagePhotos).FullName
            b1.TabStop = False
            AddHandler b1.Click, AddressOf b1_click

            photo_image = New PictureBox
            photo_image.SizeMode = PictureBoxSizeMode.StretchImage
            photo_image.ImageLocation = files1(nPagePhotos).FullName
            ' Opened only to read the size and disposed at once; the PictureBox loads its own copy
            ' through ImageLocation.
            sample_image = Image.FromFile(files1(nPagePhotos).FullName)

            If (sample_image.Width < sample_image.Height) Then
                photo_image.Size = New Size(300, 400)
            Else
                photo_image.Size = New Size(400, 300)

            End If
            sample_image.Dispose()

            photo_image.Padding = New Padding(0, 10, 10, 0)

            flp = New FlowLayoutPanel
            flp.AutoSize = True
            flp.FlowDirection = FlowDirection.TopDown
            flp.Controls.Add(photo_image)
            flp.Controls.Add(b1)

            ' The photo goes in row i and its caption in row i+1. Photos 0 and 1 use rows 0–1, and
            ' photo 2 starts at row 2.
            TableLayoutPanel1.Controls.Add(flp, m, i)

            Dim tb = New TextBox
            tb.Width = 400
            tb.Multiline = True
            tb.Height = 40

            ' The file name without its extension, "beach.jpg" giving "beach". Save_captions uses
            ' it to name the caption file.
            tb.Name = files1(nPagePhotos).Name.Substring(0, files1(nPagePhotos).Name.IndexOf(files1(nPagePhotos).Extension))
            caption_name = ""
            ' A html value of 0 joins caption lines with CRLF for the multiline box.
            caption_name = read_file(files1(nPagePhotos).DirectoryName & "\captions\" & files1(nPagePhotos).Name.Substring(0, files1(nPagePhotos).Name.IndexOf(files1(nPagePhotos).Extension)) & ".txt", 0)
            tb.Text = caption_name
            tb.Font = New Font("Arial", 14, FontStyle.Regular)
            TableLayoutPanel1.Controls.Add(tb, m, i + 1)
            If m = 1 Then i = i + 2

        Next

    End Sub

    Private Sub b1_click(ByVal sender As System.Object, ByVal e As System.EventArgs)

        If MsgBox("Confirm removal of photo from PhotoBook", MsgBoxStyle.OkCancel) = MsgBoxResult.Ok Then
            If (File.Exists(sender.Name)) Then
                File.Delete(sender.Name)
                ' Captions are saved before the reload, because the reload rebuilds the boxes from
                ' the caption files.
                Save_captions()
                photo_book_Load(sender, e)
            End If
        End If


    End Sub

    Private Sub Save_captions()

        For Each c As Control In TableLayoutPanel1.Controls
            If (TypeOf (c) Is TextBox) Then
                ' A file is written if the box has text or a caption file already exists, so
                ' clearing a box empties its file, and an empty box with no file creates nothing.
                If (c.Text > "" Or File.Exists(Applist.book_for_folder & "\captions\" & c.Name & ".txt")) Then
                    If Not Directory.Exists(Applist.book_for_folder & "\captions\") Then
                        Directory.CreateDirectory(Applist.book_for_folder & "\captions\")
                    End If
                    Dim fs1 As New FileStream(Applist.book_for_folder & "\captions\" & c.Name & ".txt", FileMode.Create, FileAccess.Write)
                    Dim sw1 As StreamWriter = New StreamWriter(fs1)
                    sw1.WriteLine(c.Text)
                    sw1.Close()
                    fs1.Close()
                End If
            End If
        Next

    End Sub

    Private Sub write_file(ByVal name As Object)

    End Sub
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        ' Saves first so the page shows the captions as currently edited.
        Call Save_captions()

        Dim caption_name As String

        Dim dinf As New DirectoryInfo(Applist.book_for_folder)
        Dim files() As FileInfo = subs.photos(dinf.GetFiles("*.*"))

        Dim temp_portrait(Files.Count - 1) As Integer
        For fcount = 0 To Files.Count - 1
            Dim img As Image
            img = Image.FromFile(Files(fcount).FullName)
            If (img.Width < img.Height) Then
                temp_portrait(fcount) = 1
            Else
                temp_portrait(fcount) = 0
            End If
            img.Dispose()
        Next

        ' The same landscape-first order as the form.
        Array.Sort(temp_portrait, Files)

        Dim sw As StreamWriter

        sw = New StreamWriter(photo_rate.dir1 & "photobook.html")
        Dim n As Integer
        ' Pixel width used for each cell and its image.
        n = 450
        sw.Write("<html><head><title>Photo Organizer PhotoBook by EvraNo LLC</title></head><body><table border=0 cellpadding=5>")
        ' Each row takes two photos. With 3 photos, i=0 writes photos 0 and 1, and i=2 writes only
        ' photo 2 because of the check below.
        For i = 0 To Files.Count - 1 Step 2
            sw.Write("<tr>")
            caption_name = ""
            ' A html value of 1 joins caption lines with <br> for the page.
            caption_name = read_file(Files(i).DirectoryName & "\captions\" & Files(i).Name.Substring(0, Files(i).Name.IndexOf(Files(i).Extension)) + ".txt", 1)
            sw.WriteLine("<td valign=top width=" & n & "> <img src=""file:///" & Files(i).FullName & """ width=" & n & " ><br>" & caption_name & "</td>")
            If (i < Files.Count - 1) Then
                caption_name = ""
                caption_name = read_file(Files(i + 1).DirectoryName & "\captions\" & Files(i + 1).Name.Substring(0, Files(i + 1).Name.IndexOf(Files(i + 1).Extension)) + ".txt", 1)
                sw.WriteLine("<td valign=top width=" & n & "><img src=""file:///" & Files(i + 1).FullName & """ width=" & n & " ><br>" & caption_name & "</td>")
            End If
            sw.Write("</tr>")
        Next
        sw.Write("</table></body></html>")
        sw.Close()
        ' Opening the file path hands the page to the program associated with .html files.
        Process.Start(photo_rate.dir1 & "photobook.html")
    End Sub

    ''' <summary>
    ''' Returns the first line, then adds each later line after a &lt;br&gt; when html is true, or
    ''' after CRLF when it is false; a missing file gives "".
    ''' </summary>
    Private Function read_file(ByVal sfilename, ByVal html) As String


        If File.Exists(sfilename) Then
            Dim sline As String
            sline = ""
            Dim fs2 As New FileStream(sfilename, FileMode.Open, FileAccess.Read)
            Dim sr2 As New StreamReader(fs2)
            sr2.BaseStream.Seek(0, SeekOrigin.Begin)

            sline = sr2.ReadLine
            read_file = sline

            sline = sr2.ReadLine
            While (Not sline Is Nothing)
                If (html) Then
                    read_file = read_file & "<br>" & sline
                Else
                    read_file = read_file & vbCrLf & sline
                End If

                sline = sr2.ReadLine
            End While
            sr2.Close()
            fs2.Close()
        Else
            read_file = ""
        End If


    End Function

End Class
