Imports System.IO
Imports System.Security.Cryptography
Imports System.Text.RegularExpressions
Public Class T2M_Events1

    Private Sub T2M_Events1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        'T2M_main.subdir is the member folder followed by "/"
        Label1.Text = "Event for " & Replace(T2M_main.subdir, "/", "")
        TextBox1.Text = ""
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        'Save the event in the events folder. T2M_main.show_upcoming_events reads
        'the file name start_end___member___description.txt and the first line member___description
        Dim member_name As String = Replace(T2M_main.subdir, "/", "")
        Dim r As Regex = New Regex("[^A-Za-z0-9]")
        Dim filename As String

        filename = T2M_main.main_dir & "events/" & DateTimePicker1.Value.ToString("yyyy-MM-dd") & "_" & DateTimePicker2.Value.ToString("yyyy-MM-dd") & "___" & member_name & "___" & r.Replace(TextBox1.Text, " ") & ".txt"

        Dim fs As New FileStream(filename, FileMode.Create, FileAccess.Write)
        Dim sw As New StreamWriter(fs)
        sw.WriteLine(SymmetricEncryption(member_name & "___" & TextBox1.Text))
        sw.Close()
        fs.Close()

        MsgBox("Event saved")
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
