Imports System.IO
Public Class ICR_main
    Public first_time_install As Boolean
    Public intelli As Boolean
    Public subdirresumes As String
    Public selected_resume As String
    Public selected_resumename As String
    Public selected_jobdesc As String

    Private Sub ICR_main_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        'the resumes are text files in the resumes folder of the app folder made by Applist.Button43_Click
        subdirresumes = Applist.dir & "IntelliCustomResumes by EvraNo/resumes/"
        subs.cd(subdirresumes)
        first_time_install = False

        load_resumes()
    End Sub

    Sub load_resumes()
        'list the saved resumes without the .txt
        ListBox1.Items.Clear()
        Dim rdir As New DirectoryInfo(subdirresumes)
        For Each rfile As FileInfo In rdir.GetFiles("*.txt")
            ListBox1.Items.Add(rfile.Name.Substring(0, rfile.Name.IndexOf(".txt")))
        Next
    End Sub

    Private Sub ListBox1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListBox1.SelectedIndexChanged
        'the chosen resume is the one ICR_enterResume shows and IntelliMATCH uses
        If ListBox1.SelectedIndex > -1 Then
            selected_resumename = ListBox1.SelectedItem & ".txt"
            Dim fs As New FileStream(subdirresumes & selected_resumename, FileMode.Open, FileAccess.Read)
            Dim sr As New StreamReader(fs)
            selected_resume = sr.ReadToEnd()
            sr.Close()
            fs.Close()
        End If
    End Sub

    Private Sub TextBox1_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox1.TextChanged
        selected_jobdesc = TextBox1.Text
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        'Enter / Edit Resume
        intelli = False
        ICR_enterResume.ShowDialog()
        load_resumes()
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        'IntelliMATCH: compare the selected resume with the job description
        intelli = True
        ICR_enterResume.ShowDialog()
        load_resumes()
    End Sub

    Private Sub LinkLabel1_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel1.LinkClicked
        Me.Close()
    End Sub
End Class
