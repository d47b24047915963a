Public Class T2M_see_comments

    Private Sub T2M_see_comments_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        'show the saved performance comments of the member (T2M_main.subdir is the member folder followed by "/")
        Label1.Text = "Performance comments for " & Replace(T2M_main.subdir, "/", "")
        TextBox1.Text = T2M_main.read_member_file("comments.txt")
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        'save the comments encrypted
        T2M_main.save_member_file("comments.txt", TextBox1.Text)

        MsgBox("Comments saved")
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Me.Close()
    End Sub
End Class
