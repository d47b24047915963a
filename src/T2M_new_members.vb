Imports System.Text.RegularExpressions
Public Class T2M_new_members

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        'Add a team member. Each member is a folder under the data folder,
        'T2M_main makes a row of buttons for each of these folders
        Dim r As Regex = New Regex("[^A-Za-z0-9]")
        Dim member_name As String = r.Replace(TextBox1.Text, " ")

        If System.IO.Directory.Exists(T2M_main.data_dir & member_name) Then
            MsgBox("This member already exists")
        Else
            subs.cd(T2M_main.data_dir & member_name)
            MsgBox("Member added: " & member_name)
            TextBox1.Text = ""
        End If
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Me.Close()
    End Sub
End Class
