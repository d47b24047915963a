''' <summary>
''' Manages PhotoBooks, which are the subfolders of a photo directory, through a form that lists
''' them by name. get_tag_list refills ListBox1 from disk on load and again after a rename or delete
''' succeeds, so the list follows the folders. Rename and delete act on exactly one selected entry
''' and build each path by appending the entry's name to dir1. The merge handler moves year
''' subfolders from every other selected PhotoBook into the first selected one under
''' Applist.photo_data_dir.
''' </summary>
Public Class photo_tags
    ''' <summary>
    ''' Captures photo_rate.dir1 when the form is created, and every path here is built as dir1 plus
    ''' a bare folder name, so dir1 is expected to end with a path separator.
    ''' </summary>
    Dim dir1 As String = photo_rate.dir1
    Sub get_tag_list()

        Dim di1 As New IO.DirectoryInfo(photo_rate.dir1)
        Dim aryDi1() As IO.DirectoryInfo
        ' The "*" pattern returns every immediate subfolder, and each one is a PhotoBook.
        aryDi1 = di1.GetDirectories("*")
        ListBox1.Items.Clear()
        Dim i As Integer

        For i = 0 To aryDi1.Count - 1
            ListBox1.Items.Add(aryDi1(i).Name)
        Next
    End Sub

    Private Sub photo_tags_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        get_tag_list()
    End Sub

    Private Sub LinkLabel2_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel2.LinkClicked
        If ListBox1.SelectedItems.Count = 1 Then
            Dim new_name As String = ""
            ' The current name is offered as the default, and Cancel returns an empty string, so
            ' neither branch below runs.
            new_name = InputBox("Rename PhotoBook - " & ListBox1.SelectedItems(0).ToString(), "Rename PhotoBook", ListBox1.SelectedItems(0))
            If new_name.IndexOfAny(IO.Path.GetInvalidFileNameChars()) >= 0 Then
                MsgBox("A PhotoBook name cannot contain any of \ / : * ? "" < > |, select a different name")
            ElseIf new_name > "" Then
                If IO.Directory.Exists(dir1 & new_name) = False Then
                    FileIO.FileSystem.MoveDirectory(dir1 & ListBox1.SelectedItems(0).ToString, dir1 & new_name)
                    get_tag_list()
                Else
                    MsgBox("Directory already exists, select a different name")
                End If
            End If
        Else
            MsgBox("To rename, please select only 1 PhotoBook below")
        End If

    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Me.Close()
    End Sub

    Private Sub LinkLabel3_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel3.LinkClicked
        If ListBox1.SelectedItems.Count = 1 Then
            If MsgBox("Delete PhotoBook " & ListBox1.SelectedItems(0) & " , Are you Sure, this will only delete copies of your photos in this Photobook but your original photos will be intact.", MsgBoxStyle.OkCancel) = MsgBoxResult.Ok Then
                ' The True argument deletes the folder together with all of its contents.
                IO.Directory.Delete(dir1 & ListBox1.SelectedItems(0), True)
                get_tag_list()
            End If
        Else
            MsgBox("To delete, please select only 1 PhotoBook below")
        End If
    End Sub

    Private Sub LinkLabel4_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs)
        If ListBox1.SelectedItems.Count > 1 Then
            ' Selected item 0 is the merge target, so the loop starts at index 1.
            For i1 = 1 To ListBox1.SelectedItems.Count - 1
                ' Checks 20 year folders, from the current year back to 19 years earlier, and only
                ' folders in that range are moved.
                For i2 = Today.Year To Today.Year - 19 Step -1
                    If IO.Directory.Exists(Applist.photo_data_dir & ListBox1.SelectedItems(i1) & "\" & i2) Then
                        My.Computer.FileSystem.MoveDirectory(Applist.photo_data_dir & ListBox1.SelectedItems(i1) & "\" & i2, Applist.photo_data_dir & ListBox1.SelectedItems(0) & "\" & i2)
                    End If
                Next
                ' Removes the source PhotoBook once its year folders have been moved.
                IO.Directory.Delete(Applist.photo_data_dir & ListBox1.SelectedItems(i1), True)
            Next
            MsgBox("Merge successful")
        Else
            MsgBox("Please select at least 2 PhotoBooks and try again")
        End If
    End Sub

    Private Sub LinkLabel5_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel5.LinkClicked
        Me.Close()
    End Sub
End Class
