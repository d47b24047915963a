Imports System.IO
Public Class T2M_profile

    Private Sub T2M_profile_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        'show the saved profile / resume of the member (T2M_main.subdir is the member folder followed by "/")
        Label1.Text = "Profile / Resume of " & Replace(T2M_main.subdir, "/", "")
        TextBox1.Text = ""
        If File.Exists(T2M_main.data_dir & T2M_main.subdir & "profile.txt") Then
            Dim fs As New FileStream(T2M_main.data_dir & T2M_main.subdir & "profile.txt", FileMode.Open, FileAccess.Read)
            Dim sr As New StreamReader(fs)
            TextBox1.Text = dts.SymmetricDecryption(sr.ReadToEnd())
            sr.Close()
            fs.Close()
        End If
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        'save the profile encrypted
        Dim fs As New FileStream(T2M_main.data_dir & T2M_main.subdir & "profile.txt", FileMode.Create, FileAccess.Write)
        Dim sw As New StreamWriter(fs)
        sw.Write(T2M_main.SymmetricEncryption(TextBox1.Text))
        sw.Close()
        fs.Close()

        MsgBox("Profile saved")
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Me.Close()
    End Sub
End Class
