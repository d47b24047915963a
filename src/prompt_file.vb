''' <summary>
''' Tip shown by check_trial before an app opens. Ticking "Do not show this again" and pressing OK
''' creates settings/file_disp_off.txt, whose existence alone stops the tip.
''' </summary>
Public Class prompt_file

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        If CheckBox1.Checked = True Then
            subs.cd(Applist.dirv3 & "settings/")
            subs.cf(Applist.dirv3 & "settings/", "file_disp_off.txt")
        End If
        Me.Close()
    End Sub
End Class
