Imports System.IO
''' <summary>
''' Shown once, on a first install. The address is optional: OK saves what was typed to
''' settings/emailid.txt, Skip closes without saving.
''' </summary>
Public Class get_emailid

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Dim fs1 As New FileStream(Applist.dirv3 & "settings/emailid.txt", FileMode.Create, FileAccess.Write)
        Dim sw1 As New StreamWriter(fs1)
        sw1.WriteLine(TextBox1.Text)
        sw1.Close()
        fs1.Close()
        Me.Close()
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Me.Close()
    End Sub
End Class
