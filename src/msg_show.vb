Imports System.IO
Public Class msg_show
    Public msg1 As String
    Public msgnum As Integer
    ''' <summary>
    ''' Values for msgnum; 2 makes the marker file 2.txt.
    ''' </summary>
    Public msg_new_photobook As Integer = 1
    Public msg_view_photobook As Integer = 2
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        If CheckBox1.Checked = True Then
            subs.cd(Applist.photo_flag_dir)
            ' The file name must match the path msg_toshow checks, or the message keeps showing.
            subs.cf(Applist.photo_flag_dir, msgnum & ".txt")
        End If
        Me.Close()
    End Sub

  
    Private Sub msg_show_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Label1.Text = msg1
        CheckBox1.Checked = False
        Me.Text = msg1
    End Sub

    ''' <summary>
    ''' Any existing file with that name hides the message; its content is never read.
    ''' </summary>
    Public Function msg_toshow(ByVal msg_num) 'this function returns true if msg has to be shown 
        'if there is a file called msg number.txt it means we have to stop showing it 
        If (File.Exists(Applist.photo_flag_dir & msg_num & ".txt")) Then Return False Else Return True
    End Function

End Class
