''' <summary>
''' A menu form whose buttons each open another form as a modal dialog, and whose link closes the
''' menu. Each ShowDialog call blocks this menu until the opened form is closed, so only one of
''' these forms runs from the menu at a time.
''' </summary>
Public Class DTS_menu

    Private Sub DTS_menu_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' The title reads app_name through the dts1 default form instance, the same instance that
        ' Button2 later shows.
        Me.Text = dts1.app_name & "- Please select an activity below"

    End Sub

    Private Sub LinkLabel1_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel1.LinkClicked

        Me.Close()

    End Sub

   
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

      
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        DTS_set_cat.ShowDialog()

    End Sub

    Private Sub Button2_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        ' Opening dts1 through its default instance shows the same object whose app_name set the
        ' menu title.
        dts1.ShowDialog()

    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        DTS_todo.ShowDialog()

    End Sub

    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        DTS_to_online.ShowDialog()

    End Sub

    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5.Click
        DTS_print.ShowDialog()

    End Sub

    Private Sub Button6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button6.Click
        DTS_move_cat.ShowDialog()

    End Sub
End Class
