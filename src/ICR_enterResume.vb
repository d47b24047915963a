' A form for picking, viewing, editing and saving resumes, stored as .txt files in
' ICR_main.subdirresumes, and for comparing a job description's words against the current resume.
' ICR_main.selected_resume and selected_resumename are shared state: saving and selecting both
' write them, and load_resumes reads them to restore the last choice. On load the list is filled
' first, and only then does intelli run, when ICR_main.intelli is set. Setting
' ComboBox1.SelectedItem to a listed name raises ComboBox1_SelectedIndexChanged, which loads that
' file into TextBox1.
Imports System.IO
Imports System.Text.RegularExpressions

Public Class ICR_enterResume
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        'Save Resume as Text File

        Dim resumename As String

        ' In VB a Nothing string compares equal to "", so this test means "typed text is
        ' non-empty". Typed text wins over the list selection.
        If ComboBox1.Text > "" Then
            resumename = ComboBox1.Text
        Else
            resumename = ComboBox1.SelectedItem
        End If

        If resumename > "" Then
            Dim proceed As Boolean
            ' Every character that is not an ASCII letter or digit becomes a space, so "My-CV.v2"
            ' is saved as "My CV v2.txt".
            Dim r As Regex = New Regex("[^A-Za-z0-9]")
            resumename = r.Replace(resumename, " ")
            If File.Exists(ICR_main.subdirresumes & resumename & ".txt") Then
                If MsgBox("File with same name already exists, Overwrite?", MsgBoxStyle.OkCancel) = MsgBoxResult.Ok Then
                    proceed = True
                Else
                    proceed = False
                End If
            Else
                proceed = True
            End If
            If proceed = True Then



                Dim fs As FileStream
                Dim Writer As StreamWriter
                Dim resume_string As String
                Dim ex As Exception

                Try

                    ' FileMode.Create truncates an existing file, which is why the overwrite
                    ' prompt comes first.
                    fs = New FileStream(ICR_main.subdirresumes & resumename & ".txt", FileMode.Create, FileAccess.Write)
                    Writer = New StreamWriter(fs)


                    For Each resume_string In TextBox1.Lines
                        If resume_string.Length > 0 Then
                            ' Only lines that start with a character other than tab or space are
                            ' checked. Of those, any line whose first character is not a letter or
                            ' digit has that character swapped for "*", so "•Led team" is written
                            ' as "*Led team". Empty lines are written unchanged.
                            If resume_string(0) <> Chr(9) And resume_string(0) <> Chr(32) Then
                                If Not UCase(resume_string(0)) Like "[ABCDEFGHIJKLMNOPQRSTUVWXYZ0123456789]" Then
                                    resume_string = "*" & resume_string.Substring(1, resume_string.Length - 1)
                                End If
                            End If
                        End If

                        Writer.WriteLine(resume_string)
                    Next

                    ' The shared copy is the box text as typed, without the "*" substitutions.
                    ICR_main.selected_resume = TextBox1.Text
                    ICR_main.selected_resumename = resumename & ".txt"

                    Writer.Close()
                    fs.Close()

                    ' Reloading adds the new name to the list and reselects it through
                    ' selected_resumename.
                    load_resumes()

                    MsgBox("Resume Saved, Save another resume or Close screen")

                Catch ex

                    MsgBox("Error writing to file. " & ex.Message)

                End Try

            End If
        End If
    End Sub

    Private Sub ICR_enterResume_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        load_resumes()

        If ICR_main.intelli Then
            intelli()
        End If

    End Sub
    Sub load_resumes()

        ComboBox1.Items.Clear()

        Dim resume_dir As New System.IO.DirectoryInfo(ICR_main.subdirresumes) 'Set the directory
        Dim [resume] As System.IO.FileInfo
        For Each [resume] In resume_dir.GetFiles("*.txt")
            ' The display name is everything before the first ".txt" in the file name.
            ComboBox1.Items.Add([resume].Name.Substring(0, [resume].Name.IndexOf(".txt")))
        Next

        If ICR_main.selected_resumename > "" Then
            ComboBox1.SelectedItem = ICR_main.selected_resumename.Substring(0, ICR_main.selected_resumename.IndexOf(".txt"))
            TextBox1.Text = ICR_main.selected_resume
        Else
            ComboBox1.SelectedItem = "Sample Resume"
        End If


        ' This puts the caret at the start so the text is not left highlighted.
        TextBox1.SelectionStart = 0
        TextBox1.SelectionLength = 0

    End Sub

    Private Sub LinkLabel1_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel1.LinkClicked

        Me.Close()

    End Sub

    Sub intelli()
        ' The analysis needs both a resume and a job description chosen on the main form.
        If ICR_main.selected_resumename > "" And ICR_main.selected_jobdesc > "" Then
            Dim sepchars As String = "'.,;()"

            ListBox1.Items.Clear()
            ListBox2.Items.Clear()
            ListBox3.Items.Clear()
            Dim jobdescedit As String

            ' Line breaks and tabs become spaces. The regex below then turns every remaining
            ' non-alphanumeric character into a space as well.
            jobdescedit = ICR_main.selected_jobdesc.Replace(vbCrLf, Chr(32))
            jobdescedit = jobdescedit.Replace(vbLf, Chr(32))
            jobdescedit = jobdescedit.Replace(vbCr, Chr(32))
            jobdescedit = jobdescedit.Replace(vbTab, Chr(32))
            jobdescedit = jobdescedit.Replace(vbCrLf, Chr(32))

            Dim r As Regex = New Regex("[^A-Za-z0-9]")
            jobdescedit = r.Replace(jobdescedit, " ")

            ' Splitting on a single space leaves empty entries wherever spaces repeat. The length
            ' check below drops them.
            Dim jobd As Array = Split(jobdescedit.Trim(sepchars.ToCharArray), " ")

            ' Case-insensitive repeats are skipped by comparing each word with the previous one.
            ' This only works if the sort places repeated words next to each other.
            Array.Sort(jobd, New clsCompareWords)

            For jd = 0 To jobd.Length - 1

                If jd > 0 Then
                    If UCase(jobd(jd)) = UCase(jobd(jd - 1)) Then


                    Else
                        ' Only words longer than three characters count. The match is a
                        ' case-insensitive substring test, so "test" is found in "testing". Found
                        ' words go to ListBox1 and missing words to ListBox2.
                        If jobd(jd).length > 3 Then
                            If UCase(ICR_main.selected_resume).Contains(UCase(jobd(jd))) Then
                                ListBox1.Items.Add(jobd(jd))
                            Else
                                ListBox2.Items.Add(jobd(jd))

                            End If

                        End If
                    End If
                Else
                    ' The first word has no predecessor, so it is never treated as a repeat.
                    If jobd(jd).length > 3 Then


                        If UCase(ICR_main.selected_resume).Contains(UCase(jobd(jd))) Then
                            ListBox1.Items.Add(jobd(jd))
                        Else
                            ListBox2.Items.Add(jobd(jd))
                        End If


                    End If

                End If

            Next
        Else
            MsgBox("Select a Jobname and Resume from list on main screen to perform the IntelliMATCH Analysis")
        End If

    End Sub

    Private Sub ListBox2_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListBox2.SelectedIndexChanged

        ' Choosing a missing word copies it into ListBox3.
        ListBox3.Items.Add(ListBox2.SelectedItem)

    End Sub

    Private Sub ComboBox1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBox1.SelectedIndexChanged

        'Show Resume from Text File

        Dim resumename As String

        If ComboBox1.SelectedItem > "" Then
            resumename = ComboBox1.SelectedItem
        Else
            resumename = ComboBox1.Text
        End If

        If resumename > "" Then
            Dim fs As FileStream
            Dim Reader As StreamReader
            Dim resume_file As String
            Dim ex As Exception

            Try

                ' With OpenOrCreate, a name that has no file yet gets an empty file created, and
                ' the box is shown blank.
                fs = New FileStream(ICR_main.subdirresumes & resumename & ".txt", FileMode.OpenOrCreate, FileAccess.Read)
                Reader = New StreamReader(fs)
                Reader.BaseStream.Seek(0, SeekOrigin.Begin)

                resume_file = ""
                Do While Reader.Peek() > -1
                    ' Each line is rebuilt with vbCrLf, so the loaded text always ends with a line
                    ' break.
                    resume_file = resume_file & Reader.ReadLine & vbCrLf

                Loop


                TextBox1.Text = resume_file
                ICR_main.selected_resume = resume_file
                ICR_main.selected_resumename = resumename & ".txt"

                Reader.Close()
                fs.Close()

            Catch ex

                MsgBox("Error accessing Resume file. " & ex.Message)

            End Try
        End If

    End Sub
End Class
