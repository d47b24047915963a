''' <summary>
''' Offers a paid subscription. The button opens the subscription page in the browser and closes.
''' The existing-user link opens the account page, asks for this month's key, and records it as an
''' empty file named after the key before calling dts.set_max_allowed. The decline link closes only
''' after Ok.
''' </summary>
Public Class subscription

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click

        MsgBox("Browser should open with subscription details. If not, use http://www.EvraNo.com/subscribe.aspx?id=maxlimit")

        System.Diagnostics.Process.Start("http://www.EvraNo.com/subscribe.aspx?id=maxlimit")
        Me.Close()

    End Sub

    Private Sub LinkLabel1_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs)
        ' existing user
        System.Diagnostics.Process.Start("http://www.EvraNo.com/Login_required/subscriber_key.aspx?id=existing")
        Dim s As String = InputBox("Enter unlock key for this month." & vbCrLf & vbCrLf & _
                                   "Website should open automatically to get unlock key from your online account.", "Enter unlock key for this month.", "")

        If s > "" Then
            ' if key is entered
            ' add key to local machine's keynumber file (set_max_allowed)

            If Not System.IO.Directory.Exists(dts.dir & "EvraNo Data Tracking Apps v3/key_number/") Then
                System.IO.Directory.CreateDirectory(dts.dir & "EvraNo Data Tracking Apps v3/key_number/")
            End If

            ' The key is kept only as the file's name. If that file already exists, neither
            ' set_max_allowed nor the confirmation message runs again.
            If Not System.IO.File.Exists(dts.dir & "EvraNo Data Tracking Apps v3/key_number/" & s & ".txt") Then
                Dim fstream As New System.IO.FileStream(dts.dir & "EvraNo Data Tracking Apps v3/key_number/" & s & ".txt", System.IO.FileMode.OpenOrCreate, System.IO.FileAccess.Write)
                fstream.Close()

                dts.set_max_allowed()
                MsgBox("Key has been saved, Try Save again.")
            End If
        End If

        ' The form closes whether or not a key was saved.
        Me.Close()

    End Sub

    Private Sub LinkLabel2_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel2.LinkClicked
        ' no thanks
        If MsgBox("Click Ok to decline this limited time 99 cents per month offer for unlimited access to ALL Apps (except custom).", _
                  MsgBoxStyle.OkCancel) = MsgBoxResult.Ok Then
            Me.Close()
        End If
    End Sub
End Class
