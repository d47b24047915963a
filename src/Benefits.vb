''' <summary>
''' Small dialog whose button closes the form and whose link opens a subscription web page in the
''' default browser.
''' </summary>
Public Class Benefits

   Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
      Close()
   End Sub

   Private Sub LinkLabel1_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel1.LinkClicked
      System.Diagnostics.Process.Start("http://www.EvraNo.com/subscribe.aspx")
   End Sub

End Class
