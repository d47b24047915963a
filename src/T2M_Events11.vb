Imports System.IO
Imports System.Security.Cryptography
Imports System.Text.RegularExpressions
Public Class T2M_Events11

    Private Sub T2M_Events11_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        'T2M_main.subdir is the member folder followed by "/"
        Label1.Text = "Task for " & Replace(T2M_main.subdir, "/", "")
        TextBox1.Text = ""
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        'Save the task in the tasks folder. T2M_main.show_upcoming_tasks reads
        'the file name due_due___member___task.txt and the first line member___task
        Dim member_name As String = Replace(T2M_main.subdir, "/", "")
        Dim r As Regex = New Regex("[^A-Za-z0-9]")
        Dim due As String = DateTimePicker1.Value.ToString("yyyy-MM-dd")
        Dim filename As String

        filename = T2M_main.main_dir & "tasks/" & due & "_" & due & "___" & member_name & "___" & r.Replace(TextBox1.Text, " ") & ".txt"

        Dim fs As New FileStream(filename, FileMode.Create, FileAccess.Write)
        Dim sw As New StreamWriter(fs)
        sw.WriteLine(SymmetricEncryption(member_name & "___" & TextBox1.Text))
        sw.Close()
        fs.Close()

        MsgBox("Task saved")
    End Sub

    Private Function SymmetricEncryption(ByVal str As String) As String
        'encrypt the way dts.SymmetricDecryption decrypts (no password: plain text)
        If dts.password > "" Then
            dts.CreateKey(dts.password)
            Dim ms As New MemoryStream
            Dim des As New DESCryptoServiceProvider
            Dim cs As New CryptoStream(ms, des.CreateEncryptor(dts.Key, dts.iv), CryptoStreamMode.Write)
            Dim sw As New StreamWriter(cs)
            sw.Write(str)
            sw.Close()
            Return Convert.ToBase64String(ms.ToArray())
        Else
            Return str
        End If
    End Function

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Me.Close()
    End Sub
End Class
