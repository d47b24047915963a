''' <summary>
''' Gates continued use on a terms checkbox. The agree button, which is also the Enter key, creates
''' the application folder under dts.dir and sets dts.continue_status to True. The decline link sets
''' it to False after confirmation. Both paths close the form and leave that flag set.
''' </summary>
Public Class selectApp

    Private Sub selectApp_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Enter presses Button1, so the keyboard path still goes through the checkbox check.
        Me.AcceptButton = Button1
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click

        If CheckBox1.Checked = True Then
            ' The folder is created only on agreement, and an existing folder is left as it is.
            If Not System.IO.Directory.Exists(dts.dir & "EvraNo Data Tracking Apps v3/") Then
                Call System.IO.Directory.CreateDirectory(dts.dir & "EvraNo Data Tracking Apps v3/")
            End If

            dts.continue_status = True
            Me.Close()
        Else
            MsgBox("Checkbox to agree to the terms and conditions has to be checked to continue")
        End If

    End Sub

    Private Sub LinkLabel1_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel1.LinkClicked
        Dim resp As MsgBoxResult = MsgBox("Are you sure? Free Express Edition gives you access to Workflows, To Do lists and many data management options", MsgBoxStyle.OkCancel, "Are you sure")

        ' Cancel leaves dts.continue_status and the form untouched; only Ok records the refusal
        ' and closes.
        If resp = MsgBoxResult.Ok Then
            MsgBox("Please uninstall this software using the Windows Control Panel's Add/Remove Programs Utility")
            dts.continue_status = False
            Me.Close()
        End If

    End Sub

    Private Sub LinkLabel2_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel2.LinkClicked
        System.Diagnostics.Process.Start("http://www.EvraNo.com?src=toc")
    End Sub
End Class
