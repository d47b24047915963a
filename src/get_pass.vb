''' <summary>
''' Start-up password prompt. Only OK hands the text to Applist.password; Cancel or closing the
''' window leaves it empty, so check_pass reports that no password was entered.
''' </summary>
Public Class get_pass

    Private Sub get_pass_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The default instance is reused, so both the box and any earlier entry are cleared here.
        Applist.password = ""
        TextBox1.Text = ""
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Applist.password = TextBox1.Text
        Me.Close()
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Me.Close()
    End Sub
End Class
