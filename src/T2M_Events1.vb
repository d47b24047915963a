Imports System.IO
Imports System.Text.RegularExpressions
Public Class T2M_Events1

    ''' <summary>
    ''' Replace strips every slash, not only the trailing one, so the label shows the bare member
    ''' folder name.
    ''' </summary>
    Private Sub T2M_Events1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        'T2M_main.subdir is the member folder followed by "/"
        Label1.Text = "Event for " & Replace(T2M_main.subdir, "/", "")
        TextBox1.Text = ""
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        'Save the event in the events folder. T2M_main.show_upcoming_events reads
        'the file name start_end___member___description.txt and the first line member___description
        Dim member_name As String = Replace(T2M_main.subdir, "/", "")
        ' Each character that is not an ASCII letter or digit becomes a space in the file name's
        ' description. This removes underscores, so the ___ separators stay unambiguous; for
        ' example "Dr. visit" becomes "Dr  visit".
        Dim r As Regex = New Regex("[^A-Za-z0-9]")
        Dim filename As String

        ' The yyyy-MM-dd dates make names sort by start date.
        filename = T2M_main.main_dir & "events/" & DateTimePicker1.Value.ToString("yyyy-MM-dd") & "_" & DateTimePicker2.Value.ToString("yyyy-MM-dd") & "___" & member_name & "___" & r.Replace(TextBox1.Text, " ") & ".txt"

        ' FileMode.Create overwrites an event with the same dates, member and cleaned description.
        Dim fs As New FileStream(filename, FileMode.Create, FileAccess.Write)
        Dim sw As New StreamWriter(fs)
        ' Only the file's content line is encrypted, and it keeps the description uncleaned.
        sw.WriteLine(T2M_main.SymmetricEncryption(member_name & "___" & TextBox1.Text))
        sw.Close()
        fs.Close()

        MsgBox("Event saved")
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Me.Close()
    End Sub
End Class
