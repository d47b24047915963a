Public Class T2M_profile

    Private Sub T2M_profile_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        'show the saved profile / resume of the member (T2M_main.subdir is the member folder followed by "/")
        Label1.Text = "Profile / Resume of " & Replace(T2M_main.subdir, "/", "")
        TextBox1.Text = T2M_main.read_member_file("profile.txt")
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        'save the profile encrypted
        T2M_main.save_member_file("profile.txt", TextBox1.Text)

        MsgBox("Profile saved")
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Me.Close()
    End Sub
End Class
