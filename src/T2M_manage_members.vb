Imports System.IO
Public Class T2M_manage_members

    Private Sub T2M_manage_members_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        'T2M_main.subdir is the member folder followed by "/"
        Label1.Text = "Entries of " & Replace(T2M_main.subdir, "/", "")
        ' The same load_files call refreshes the list again after each delete.
        load_files()
    End Sub

    Sub load_files()
        'list the files in the member folder
        ListBox1.Items.Clear()
        TextBox1.Text = ""
        ' The path is a plain concatenation, so data_dir must end with a folder separator.
        Dim mdir As New DirectoryInfo(T2M_main.data_dir & T2M_main.subdir)
        ' The list holds bare file names, and the handlers below rebuild paths and read files from
        ' these names.
        For Each mfile As FileInfo In mdir.GetFiles("*.*")
            ListBox1.Items.Add(mfile.Name)
        Next
    End Sub

    Private Sub ListBox1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListBox1.SelectedIndexChanged
        'show the chosen entry decrypted
        If ListBox1.SelectedIndex > -1 Then
            ' The selected item is the file name exactly as it was listed.
            TextBox1.Text = T2M_main.read_member_file(ListBox1.SelectedItem)
        End If
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        'delete the chosen entry
        If ListBox1.SelectedIndex > -1 Then
            If MsgBox("Delete " & ListBox1.SelectedItem & "? Please Confirm.", MsgBoxStyle.OkCancel, "Delete entry") = MsgBoxResult.Ok Then
                ' The trailing "/" in subdir separates the folder from the listed name.
                File.Delete(T2M_main.data_dir & T2M_main.subdir & ListBox1.SelectedItem)
                ' Reloading clears the selection and the text box, so the deleted entry's text
                ' does not stay on screen.
                load_files()
            End If
        End If
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Me.Close()
    End Sub
End Class
