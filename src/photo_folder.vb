' Copies JPG, PNG and GIF photos from a folder tree the user picks into the photo data directory,
' sorted first by source folder name and then by each file's last-write year. The button handler
' copies the chosen folder's own files, then walks every nested subfolder and copies each one's
' files. Loading the form makes sure the recycle-bin folder exists, and creates default category
' folders on first use. Paths join dir1 directly to folder names, so dir1 needs a trailing
' separator.
Imports System.IO

Public Class photo_folder
    Public ext1 As String
    ''' <summary>
    ''' Destination root, read from Applist when the form is created.
    ''' </summary>
    Dim dir1 As String = Applist.photo_data_dir
    Public Dire() As System.IO.DirectoryInfo
    ''' <summary>
    ''' One-based count of subfolders processed so far; it is not read in this class.
    ''' </summary>
    Dim dir_count As Integer

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Dim Directory1 As System.IO.DirectoryInfo
        Dim i As Integer

        If FolderBrowserDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
            If MsgBox("Processing could take a few minutes depending on volume of photos and computer processing power.", MsgBoxStyle.OkCancel) = MsgBoxResult.Ok Then
                Directory1 = New IO.DirectoryInfo(FolderBrowserDialog1.SelectedPath)
                ' The top folder's files go in first. Unlike copy_photos, no create_time_dir call
                ' is made, but CreateDirectory on the year path builds the missing parent as well.
                copy_photos_top(Directory1.FullName, Directory1.Name)
                ' This gives every nested folder as one flat list, and only its Name is used for
                ' the destination. So C:\Pics\A\Beach and C:\Pics\B\Beach both merge into dir1 &
                ' "Beach".
                Dire = Directory1.GetDirectories("*", SearchOption.AllDirectories)
                For i = 0 To Dire.Count - 1
                    dir_count = i + 1
                    copy_photos(Dire(i).FullName, Dire(i).Name)
                Next
                ' The form closes after copying or when folder browsing is cancelled. Cancelling
                ' the message box leaves it open.
                Me.Close()
            End If
        Else
            Me.Close()
        End If

    End Sub

    Public Sub copy_photos(ByVal dir_fullname, ByVal dir_name)
        Dim Directory1 As System.IO.DirectoryInfo
        Dim Files As FileInfo()
        Dim file_year As String
        Dim j As Integer

        Directory1 = New IO.DirectoryInfo(dir_fullname)
        Files = Directory1.GetFiles("*", SearchOption.TopDirectoryOnly)
        If Files.Count > 0 Then
            create_time_dir(dir_name)
            For j = 0 To Files.Count - 1
                ' The year becomes a string here, so a file last written in 2018 lands in dir1 &
                ' dir_name & "\2018".
                file_year = Files(j).LastWriteTime.Year
                ' The year folder is made for every file, whatever its extension, so a folder of
                ' non-photos still gets empty year folders.
                If Not Directory.Exists(dir1 & dir_name & "\" & file_year) Then
                    Directory.CreateDirectory(dir1 & dir_name & "\" & file_year)
                End If
                ' Matching on extension ignores case. Files already at the destination are
                ' skipped, so running this again copies only new names.
                If Not File.Exists(dir1 & dir_name & "\" & file_year & "\" & Files(j).Name) And (Files(j).Extension.ToUpper = ".JPG" Or Files(j).Extension.ToUpper = ".PNG" Or Files(j).Extension.ToUpper = ".GIF") Then
                    File.Copy(Files(j).FullName, dir1 & dir_name & "\" & file_year & "\" & Files(j).Name, True)

                End If
            Next
        End If

    End Sub

    Private Sub copy_photos_top(ByVal dir_fullname, ByVal dir_name)
        Dim Directory1 As System.IO.DirectoryInfo
        Dim Files As FileInfo()
        Dim file_year As String
        Dim j As Integer

        Directory1 = New IO.DirectoryInfo(dir_fullname)
        Files = Directory1.GetFiles("*", SearchOption.TopDirectoryOnly)
        If Files.Count > 0 Then
            For j = 0 To Files.Count - 1
                file_year = Files(j).LastWriteTime.Year
                If Not Directory.Exists(dir1 & dir_name & "\" & file_year) Then
                    Directory.CreateDirectory(dir1 & dir_name & "\" & file_year)
                End If
                If Not File.Exists(dir1 & dir_name & "\" & file_year & "\" & Files(j).Name) And (Files(j).Extension.ToUpper = ".JPG" Or Files(j).Extension.ToUpper = ".PNG" Or Files(j).Extension.ToUpper = ".GIF") Then
                    File.Copy(Files(j).FullName, dir1 & dir_name & "\" & file_year & "\" & Files(j).Name, True)

                End If
            Next
        End If

    End Sub

    Private Sub photo_folder_FormClosed(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles MyBase.FormClosed

    End Sub


    Private Sub photo_folder_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' This runs on every load. The repeat inside the first-time branch does nothing, because
        ' create_time_dir skips existing folders.
        create_time_dir("000-Recycle Bin")
        If Applist.photo_first_time = True Then
            create_time_dir("000-Recycle Bin")
            create_time_dir("Share with Family")
            create_time_dir("Share with Friends")
            create_time_dir("Birthday Photos")
            create_time_dir("Intl Travel Photos")
            create_time_dir("Home Party Photos")
            create_time_dir("Special Photos")

        End If

    End Sub

    ''' <summary>
    ''' The numbered subfolders 1 to 5 are made only when the tag folder is new; an existing tag
    ''' folder gets none added.
    ''' </summary>
    Public Sub create_5_dir(ByVal new_tag)
        'I know this is ugly but this ensures that in alphabetical order/sequential order tags at 1-5 appear higher/first so also tells which tags are most important
        If Not Directory.Exists(dir1 & new_tag) Then
            Directory.CreateDirectory(dir1 & new_tag)
            If Not Directory.Exists(dir1 & new_tag & "\1") Then
                Directory.CreateDirectory(dir1 & new_tag & "\1")
            End If
            If Not Directory.Exists(dir1 & new_tag & "\2") Then
                Directory.CreateDirectory(dir1 & new_tag & "\2")
            End If
            If Not Directory.Exists(dir1 & new_tag & "\3") Then
                Directory.CreateDirectory(dir1 & new_tag & "\3")
            End If
            If Not Directory.Exists(dir1 & new_tag & "\4") Then
                Directory.CreateDirectory(dir1 & new_tag & "\4")
            End If
            If Not Directory.Exists(dir1 & new_tag & "\5") Then
                Directory.CreateDirectory(dir1 & new_tag & "\5")
            End If
        End If
    End Sub

    ''' <summary>
    ''' Creates one folder directly under dir1, or does nothing if it already exists.
    ''' </summary>
    Public Sub create_time_dir(ByVal new_tag)
        If Not Directory.Exists(dir1 & new_tag) Then
            Directory.CreateDirectory(dir1 & new_tag)
        End If
    End Sub

End Class
