Imports System.IO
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
        ' The pattern matches every character that is not an ASCII letter or digit. Each one is
        ' replaced by a space, so the task text can be used in a file name.
        Dim r As Regex = New Regex("[^A-Za-z0-9]")
        ' The yyyy-MM-dd form makes the names sort in date order as plain text.
        Dim due As String = DateTimePicker1.Value.ToString("yyyy-MM-dd")
        Dim filename As String

        filename = T2M_main.main_dir & "tasks/" & due & "_" & due & "___" & member_name & "___" & r.Replace(TextBox1.Text, " ") & ".txt"

        ' FileMode.Create overwrites an existing file, so saving the same member, date and cleaned
        ' task again keeps only the last save.
        Dim fs As New FileStream(filename, FileMode.Create, FileAccess.Write)
        Dim sw As New StreamWriter(fs)
        ' The encrypted line holds the raw task text, while the file name holds the cleaned copy.
        sw.WriteLine(T2M_main.SymmetricEncryption(member_name & "___" & TextBox1.Text))
        sw.Close()
        fs.Close()

        MsgBox("Task saved")
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Me.Close()
    End Sub
End Class
