' Handles the menus, links and buttons of the app-list form: some open web pages with the system's
' default handler, and others show help messages or the about dialog. The remaining handlers
' unlock the other app buttons, either from the free-trial checkbox or from an unlock code that is
' kept in a key file. The fields code, default_id and main_button_id are shared by these handlers.
' They must be set before the link, checkbox and header-button handlers run, because those
' handlers read them.
Partial Public Class Applist_buttons
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Holds the unlock code the user entered. An empty string means no accepted code yet, and
    ''' code_for_enabling_buttons only prompts while it is empty.
    ''' </summary>
    Dim code As String
    ''' <summary>
    ''' Appended as the app_id query value of the web links, so the opened page knows which app sent
    ''' the user.
    ''' </summary>
    Dim default_id As Integer
    ''' <summary>
    ''' Suffix of the main app button's control name, so "Button" &amp; main_button_id locates it.
    ''' It is also passed to enable_other_buttons.
    ''' </summary>
    Dim main_button_id As String

    Private Sub PurchaseAnyAppOnSaleToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PurchaseAnyAppOnSaleToolStripMenuItem.Click
        System.Diagnostics.Process.Start("http://www.evrano.com/paymentsale.aspx?src=app44")
    End Sub

    Private Sub AboutToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AboutToolStripMenuItem.Click
        AboutBox1.ShowDialog()

    End Sub

    Private Sub CustomAppsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CustomAppsToolStripMenuItem.Click
        MsgBox("Custom Apps allow you to store your data your way. Create your own template by clicking on Custom buttons below for any data you want to store and all the software features are then available for your custom data." + Chr(13) + " 10 Custom templates are available below", , "Help on Custom Apps")

    End Sub

    Private Sub HelpToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles HelpToolStripMenuItem1.Click
        MsgBox("After you set a password, the password cannot be reset since it is also used for encrypting data." + Chr(13) + " Encrypted data will be lost if password is forgotten. Please store password in a safe place. ", , "Help on Password Protection")


    End Sub

    Private Sub SetPasswordToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SetPasswordToolStripMenuItem.Click
        ' Password setup happens in set_pass. The help item above warns that the password also
        ' encrypts data and cannot be reset.
        set_pass()

    End Sub

    ''' <summary>
    ''' Has no Handles clause, so it runs only if wired up elsewhere. It records the chosen app in
    ''' dts.main_app before check_trial runs, so check_trial can read it.
    ''' </summary>
    Private Sub Button41_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        dts.main_app = "Marketing Events -Marketing Events Recordkeeping"
        check_trial(76, 29)


    End Sub

    Private Sub LinkLabel1_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel1.LinkClicked
        System.Diagnostics.Process.Start("http://www.EvraNo.com?src=dts_link")

    End Sub

    Private Sub LinkLabel2_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel2.LinkClicked
        System.Diagnostics.Process.Start("http://www.EvraNo.com?src=dts_link&app_id=" & default_id)

    End Sub

    Private Sub CheckBox2_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox2.CheckedChanged
        If CheckBox2.Checked Then
            If MsgBox("Click OK to enable ALL Apps below for Free Trial." + Chr(13) + Chr(13) + "Browser will also open with EvraNo's ONLINE" + app_name + " App for your review.", MsgBoxStyle.OkCancel) = MsgBoxResult.Ok Then
                System.Diagnostics.Process.Start("http://www.EvraNo.com?src=dts_enable_link&app_id=" & default_id)
                ' Waits one second on the UI thread after starting the browser before the buttons
                ' are enabled. The form does not respond during that pause.
                Threading.Thread.Sleep(1000)
                enable_other_buttons(main_button_id)
            Else
                ' Unchecking raises CheckedChanged again, but Checked is then False, so the prompt
                ' does not repeat.
                CheckBox2.Checked = False

            End If


        End If


    End Sub

    Private Sub code_for_enabling_buttons()
        ' Prompts only when no code has been accepted yet and the trial checkbox is ticked.
        ' Otherwise the method does nothing.
        If code = "" Then
            If CheckBox2.Checked Then
                If MsgBox("Try our ONLINE Sales Leads App for FREE to receive a code to unlock free trial of ALL Apps below. Click OK to goto EvraNo's website and get code with free registration. Click Cancel to Cancel.", MsgBoxStyle.OkCancel) = MsgBoxResult.Ok Then
                    System.Diagnostics.Process.Start("http://www.EvraNo.com?src=dts_link&app_id=" & default_id)
                    code = InputBox("Enter Code to unlock free trial of ALL Apps below:")

                    ' String comparison, true for any non-empty entry. A cancelled InputBox
                    ' returns an empty string, which falls to the rejection branch.
                    If code > "" Then
                        ' Only an exact match with this fixed literal unlocks the buttons. That
                        ' entry is then written to key/buttons_enable.txt under dirv3.
                        If code = "48210651485" Then
                            enable_other_buttons(main_button_id)
                            subs.cd(dirv3 + "key/")
                            Dim fs2 As New IO.FileStream(dirv3 + "key/buttons_enable.txt", IO.FileMode.OpenOrCreate, IO.FileAccess.Write)
                            Dim writer2 As New System.IO.StreamWriter(fs2)
                            writer2.WriteLine(code)
                            writer2.Close()
                            fs2.Close()
                        Else
                            MsgBox("Key not accepted")
                            ' Every rejection path clears code and unchecks the box, so the next
                            ' attempt prompts again from scratch.
                            code = ""
                            CheckBox2.Checked = False

                        End If
                    Else
                        MsgBox("Key not accepted")
                        CheckBox2.Checked = False
                        code = ""

                    End If
                Else
                    CheckBox2.Checked = False

                    code = ""

                End If
            End If
        End If
    End Sub

    Private Sub Buttonhead_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Buttonhead.Click
        ' Searches all nested controls. If no control has that name, c(0) throws, so
        ' main_button_id must name an existing Button.
        Dim c As Control() = Me.Controls.Find("Button" & main_button_id, True)
        CType(c(0), Button).PerformClick()

    End Sub

End Class
