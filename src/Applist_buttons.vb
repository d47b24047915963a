' Acts as a launcher form with forty numbered app buttons and a photo button. On load it sets up
' the data folder layout, then fills the ten custom button captions from text files. It disables
' every numbered button except the one main_button_id names, and if a password file exists it runs
' check_pass and exits when that fails. To set up the folders, it moves an older folder from the
' drive root into the shared data folder, or creates a fresh one and marks a first install. Each
' numbered button's click handler stores a display name in dts.main_app and an id in
' dts1.online_app_id, then passes a pair of numbers to check_trial. State moves through shared
' members such as dts, dts1, dirv3, password and continue_status rather than through return
' values, so the order of steps in Form2_Load matters.
Partial Public Class Applist_buttons
    Inherits System.Windows.Forms.Form

    Friend WithEvents Button29 As System.Windows.Forms.Button
    Friend WithEvents Button30 As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents FlowLayoutPanel1 As System.Windows.Forms.FlowLayoutPanel
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents LinkLabel1 As System.Windows.Forms.LinkLabel
    Friend WithEvents LinkLabel2 As System.Windows.Forms.LinkLabel
    Friend WithEvents CheckBox2 As System.Windows.Forms.CheckBox
    Friend WithEvents Buttonhead As System.Windows.Forms.Button
    Friend WithEvents LinkLabel9 As System.Windows.Forms.LinkLabel
    Friend WithEvents Buttonphoto As System.Windows.Forms.Button
    Friend WithEvents SetPasswordToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents HelpToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PurchaseAnyAppOnSaleToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AboutToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CustomAppsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' Button1 through Button40 must all exist under exactly these names. disable_other_buttons and
    ''' enable_other_buttons find them by the text "Button" plus a number and take the first match
    ''' without checking that one was found, so a renamed or removed button throws during load.
    ''' </summary>
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents Button4 As System.Windows.Forms.Button
    Friend WithEvents Button5 As System.Windows.Forms.Button
    Friend WithEvents Button6 As System.Windows.Forms.Button
    Friend WithEvents Button7 As System.Windows.Forms.Button
    Friend WithEvents Button8 As System.Windows.Forms.Button
    Friend WithEvents Button9 As System.Windows.Forms.Button
    Friend WithEvents Button10 As System.Windows.Forms.Button
    Friend WithEvents Button11 As System.Windows.Forms.Button
    Friend WithEvents Button12 As System.Windows.Forms.Button
    Friend WithEvents Button13 As System.Windows.Forms.Button
    Friend WithEvents Button14 As System.Windows.Forms.Button
    Friend WithEvents Button15 As System.Windows.Forms.Button
    Friend WithEvents Button16 As System.Windows.Forms.Button
    Friend WithEvents Button17 As System.Windows.Forms.Button
    Friend WithEvents Button18 As System.Windows.Forms.Button
    Friend WithEvents Button19 As System.Windows.Forms.Button
    Friend WithEvents Button20 As System.Windows.Forms.Button
    Friend WithEvents Button21 As System.Windows.Forms.Button
    Friend WithEvents Button22 As System.Windows.Forms.Button
    Friend WithEvents Button23 As System.Windows.Forms.Button
    Friend WithEvents Button24 As System.Windows.Forms.Button
    Friend WithEvents Button25 As System.Windows.Forms.Button
    Friend WithEvents Button26 As System.Windows.Forms.Button
    Friend WithEvents Button27 As System.Windows.Forms.Button
    Friend WithEvents Button28 As System.Windows.Forms.Button
    Friend WithEvents Button31 As System.Windows.Forms.Button
    Friend WithEvents Button32 As System.Windows.Forms.Button
    Friend WithEvents Button33 As System.Windows.Forms.Button
    Friend WithEvents Button34 As System.Windows.Forms.Button
    Friend WithEvents Button35 As System.Windows.Forms.Button
    Friend WithEvents Button36 As System.Windows.Forms.Button
    Friend WithEvents Button37 As System.Windows.Forms.Button
    Friend WithEvents Button38 As System.Windows.Forms.Button
    Friend WithEvents Button39 As System.Windows.Forms.Button
    Friend WithEvents Button40 As System.Windows.Forms.Button

    ''' <summary>
    ''' The order here matters: dirv3 must be assigned, and any migration done, before
    ''' get_custom_button_names reads from it and before the password file under dirv3 is checked.
    ''' </summary>
    Private Sub Form2_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' dir is the shared root, dirv3 is the current data folder nested inside it, and dirv3_old
        ' is the older location directly on the drive root that gets migrated.
        dir = "C:/EvraNo Data Tracking Apps/"
        dirv3 = dir + "EvraNo Data Tracking Apps v3/"
        dirv3_old = "C:/EvraNo Data Tracking Apps v3/"
        first_time_install = False
        subs.cd(dir)

        ' When the nested folder is missing, an existing old-location folder is moved in whole,
        ' keeping its data. Only when neither exists is first_time_install set and an empty layout
        ' created with its customnames, settings and print subfolders.
        If IO.Directory.Exists(dirv3) = False Then
            If IO.Directory.Exists(dirv3_old) Then
                IO.Directory.Move(dirv3_old, dirv3)
            Else
                first_time_install = True
                IO.Directory.CreateDirectory(dirv3)
                subs.cd(dirv3 + "customnames")
                subs.cd(dirv3 + "settings")
                subs.cd(dirv3 + "print")
            End If
        End If

        ' The same move-or-create rule applies to the first custom app's folder. In both branches
        ' the key subfolder is passed to subs.cd after the main folder is settled.
        If IO.Directory.Exists(dir + "EvraNo Custom 1") = False Then
            If System.IO.Directory.Exists("C:/EvraNo Custom 1") Then
                IO.Directory.Move("C:/EvraNo Custom 1", dir + "EvraNo Custom 1")
                subs.cd(dir + "EvraNo Custom 1/key")
            Else
                subs.cd(dir + "EvraNo Custom 1")
                subs.cd(dir + "EvraNo Custom 1/key")
            End If
        End If
        ' This runs after the migration so that name files moved from the old location are already
        ' in place under dirv3 when the captions are read.
        get_custom_button_names()

        ' Button16 stays enabled because main_button_id is 16. default_id 48 equals the
        ' online_app_id that Button16_Click assigns, and app_name matches the first part of that
        ' handler's main_app text.
        main_button_id = 16
        default_id = 48
        app_name = "Personal Address History"

        disable_other_buttons(main_button_id)


        ' Passing True makes Find search child containers too, so Buttonhead is found even when it
        ' sits inside another control rather than directly on the form. Index 0 is the first
        ' match.
        Dim btn = Me.Controls.Find("Buttonhead", True)
        DirectCast(btn(0), Button).Text = app_name
        DirectCast(btn(0), Button).Width = 300
        DirectCast(btn(0), Button).Height = 77
        DirectCast(btn(0), Button).Font = New Font("", 14)


        ' The password prompt appears only when key/pwd.txt exists under dirv3. Without that file
        ' the form opens with no check, and check_pass is never called.
        If System.IO.File.Exists(dirv3 + "key/pwd.txt") Then
            check_pass()
            ' check_pass reports failure through the shared continue_status flag rather than a
            ' return value. A False here closes the form and ends the application.
            If continue_status = False Then
                Me.Close()
                Application.Exit()
            End If

        End If

        ' If check_pass ran and succeeded, dts.password holds the entered password at this point,
        ' so dts1 receives it. If no password file exists, whatever dts.password already held is
        ' passed on.
        dts1.password = dts.password
    End Sub

    ''' <summary>
    ''' Example: with btn_main = 16, Button1–Button15 and Button17–Button40 are disabled and
    ''' Button16 stays clickable. The photo button and the two labels are disabled as well.
    ''' </summary>
    Private Sub disable_other_buttons(ByVal btn_main)
        ' CheckBox2 mirrors the lock state: it is cleared here and set again by
        ' enable_other_buttons.
        CheckBox2.Checked = False
        For i = 1 To 40
            If Not (i = btn_main) Then
                Dim btn = Me.Controls.Find("Button" + i.ToString, True)
                DirectCast(btn(0), Button).Enabled = False
            End If
        Next
        Buttonphoto.Enabled = False
        Label5.Enabled = False
        Label3.Enabled = False

    End Sub
    ''' <summary>
    ''' This reverses disable_other_buttons. It enables every numbered button except btn_main, which
    ''' it leaves as it is, along with the photo button and labels, and then checks CheckBox2.
    ''' </summary>
    Private Sub enable_other_buttons(ByVal btn_main)
        For i = 1 To 40
            If Not (i = btn_main) Then
                Dim btn = Me.Controls.Find("Button" + i.ToString, True)
                DirectCast(btn(0), Button).Enabled = True
            End If

        Next
        Buttonphoto.Enabled = True
        Label5.Enabled = True
        Label3.Enabled = True

        CheckBox2.Checked = True
    End Sub
    ''' <summary>
    ''' Forwards the same sender and e to Button4_Click, so calling this behaves exactly like a
    ''' click on Button4.
    ''' </summary>
    Private Sub direct_to_app(ByVal sender, ByVal e)
        Button4_Click(sender, e)
    End Sub
    ''' <summary>
    ''' Refresh only repaints the ten custom buttons and does not reread the name files. To show
    ''' renamed captions, call get_custom_button_names first.
    ''' </summary>
    Private Sub refresh_custom_button_names()
        Button31.Refresh()
        Button32.Refresh()
        Button33.Refresh()
        Button34.Refresh()
        Button35.Refresh()
        Button36.Refresh()
        Button37.Refresh()
        Button38.Refresh()
        Button39.Refresh()
        Button40.Refresh()
    End Sub
    ''' <summary>
    ''' Maps Button31–Button40 to name1.txt–name10.txt. For example, Button35 gets get_name(5), read
    ''' from customnames/name5.txt.
    ''' </summary>
    Private Sub get_custom_button_names()
        Button31.Text = get_name(1)
        Button32.Text = get_name(2)
        Button33.Text = get_name(3)
        Button34.Text = get_name(4)
        Button35.Text = get_name(5)
        Button36.Text = get_name(6)
        Button37.Text = get_name(7)
        Button38.Text = get_name(8)
        Button39.Text = get_name(9)
        Button40.Text = get_name(10)
    End Sub
    ''' <summary>
    ''' Returns the first line of customnames/name&lt;number&gt;.txt under dirv3, or "Custom
    ''' &lt;number&gt;" when that file does not exist. For example, get_name(3) with no file gives
    ''' "Custom 3".
    ''' </summary>
    Public Function get_name(ByVal number)
        If System.IO.File.Exists(dirv3 + "customnames/name" & number & ".txt") Then
            Dim fs As New System.IO.FileStream(dirv3 + "customnames/name" & number & ".txt", IO.FileMode.Open, IO.FileAccess.Read)
            Dim sr As System.IO.StreamReader
            sr = New System.IO.StreamReader(fs)
            sr.BaseStream.Seek(0, IO.SeekOrigin.Begin)
            ' Only the first line is used. For an empty file ReadLine returns Nothing, which
            ' leaves the caller's button with empty text.
            Dim text As String = sr.ReadLine()
            sr.Close()
            fs.Close()
            Return (text)
        Else
            Return ("Custom " & number)
        End If

    End Function
    ''' <summary>
    ''' Sets continue_status to True only when a non-empty password of at most 8 characters is given
    ''' and passes the comparison below. Each failing path shows a message, sets continue_status to
    ''' False and returns before dts.password is set.
    ''' </summary>
    Sub check_pass()
        ' Clearing dts.password first means a failed check leaves it empty rather than holding an
        ' earlier value.
        dts.password = ""
        ' The dialog is modal, so password is read only after the user closes it.
        get_pass.ShowDialog()


        If password = "" Then
            MsgBox("No password Entered, please start application again.")
            continue_status = False
            Return
        End If

        ' Lengths 1 through 8 pass. For example, a 9-character entry stops here and never reaches
        ' the file comparison.
        If password.Length > 8 Then
            MsgBox("Password has to be less than 8 characters, please start application again.")
            continue_status = False
            Return
        End If

        ' Only the first line of pwd.txt is compared. Any further lines are ignored.
        Dim fs As New System.IO.FileStream(dirv3 + "key/pwd.txt", IO.FileMode.Open, IO.FileAccess.Read)

        Dim sr As System.IO.StreamReader
        sr = New System.IO.StreamReader(fs)
        sr.BaseStream.Seek(0, IO.SeekOrigin.Begin)
        Dim text As String = sr.ReadLine()
        sr.Close()
        fs.Close()
        ' After CreateKey(password) runs, the Base64 text of Key must equal that stored line
        ' exactly. Any difference, including case or trailing characters, counts as incorrect.
        CreateKey(password)

        If text <> System.Convert.ToBase64String(Key) Then
            MsgBox("Incorrect Password, Application Terminating")
            continue_status = False
            Return
        End If
        ' The password is stored only after a match, and Form2_Load then copies it on to dts1.
        dts.password = password

        continue_status = True
    End Sub

    ''' <summary>
    ''' Clears dts.main_app and makes sure main_dir, photo_dir and photo_data_dir exist. It then
    ''' opens photo_view only if subs.check_key_photo returns True.
    ''' </summary>
    Private Sub Buttonphoto_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Buttonphoto.Click

        dts.main_app = ""

        If IO.Directory.Exists(main_dir) = False Then
            IO.Directory.CreateDirectory(main_dir)
        End If
        If IO.Directory.Exists(photo_dir) = False Then
            IO.Directory.CreateDirectory(photo_dir)
        End If

        ' The photo_folder dialog, and the photo_first_time flag, are triggered only on the click
        ' that creates photo_data_dir. Later clicks skip straight to the key check.
        If IO.Directory.Exists(photo_data_dir) = False Then
            IO.Directory.CreateDirectory(photo_data_dir)
            photo_first_time = True
            photo_folder.ShowDialog()
        End If
        ' photo_view opens only when check_key_photo returns True. Otherwise the click ends with
        ' nothing shown.
        If subs.check_key_photo(photo_dir, 88, 65) Then
            photo_view.ShowDialog()
        End If
    End Sub

    ''' <summary>
    ''' Every numbered handler follows this pattern. It stores a "short name -long name" string in
    ''' dts.main_app and an id in dts1.online_app_id, then calls check_trial with a number pair
    ''' specific to that button. Both fields must be set before check_trial is called.
    ''' </summary>
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click

        dts.main_app = "Home Repair -Home Maintenance Recordkeeping"
        dts1.online_app_id = 3

        check_trial(87, 37)
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click

        dts.main_app = "Health Records -DeskTop Health Records"
        dts1.online_app_id = 1
        check_trial(89, 45)
    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click

        dts.main_app = "Car Servicing -Car Servicing Catalog"
        dts1.online_app_id = 4
        check_trial(77, 46)
    End Sub

    ''' <summary>
    ''' This handler is also reached through direct_to_app, so its main_app text and id 39 are what
    ''' that path sets.
    ''' </summary>
    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click

        dts.main_app = "Passwords Storage -Passwords Info Recordkeeping"
        dts1.online_app_id = 39
        check_trial(77, 72)
    End Sub

    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5.Click

        dts.main_app = "Book Reading -Book Reading Records"
        dts1.online_app_id = 11
        check_trial(77, 42)
    End Sub

    Private Sub Button6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button6.Click

        dts.main_app = "Allergies -Suspected Allergy Tracking software"
        dts1.online_app_id = 20
        check_trial(62, 37)
    End Sub

    Private Sub Button7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button7.Click
        dts.main_app = "Shopping Lists -Current Shopping List Tracking"
        dts1.online_app_id = 44
        check_trial(99, 57)
    End Sub

    Private Sub Button8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button8.Click
        dts.main_app = "Outstanding Debt -Outstanding Debt Tracker"
        dts1.online_app_id = 41
        check_trial(76, 45)
    End Sub

    Private Sub Button9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button9.Click
        dts.main_app = "Jobs -Job Opportunities Recordkeeping"
        dts1.online_app_id = 2
        check_trial(86, 77)
    End Sub

    Private Sub Button10_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button10.Click
        dts.main_app = "Retirement Accounts -Retirement Savings Acct Info"
        dts1.online_app_id = 40
        check_trial(89, 55)
    End Sub

    Private Sub Button11_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button11.Click
        dts.main_app = "Kids Activities -Kids Activities Recordkeeping"
        dts1.online_app_id = 43
        check_trial(74, 61)
    End Sub

    Private Sub Button12_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button12.Click
        dts.main_app = "Weight and Exercise -Weight and Exercise Recordkeeping"
        dts1.online_app_id = 42
        check_trial(86, 49)
    End Sub

    Private Sub Button13_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button13.Click

        dts.main_app = "Travel Records -Travel Log Software"
        dts1.online_app_id = 6
        check_trial(87, 78)

    End Sub

    Private Sub Button14_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button14.Click

        dts.main_app = "Student Coursework -Student Coursework Tracker"
        dts1.online_app_id = 15
        check_trial(88, 77)
    End Sub

    Private Sub Button15_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button15.Click

        dts.main_app = "Friends Addresses -Friends addresses Tracker"
        dts1.online_app_id = 23
        check_trial(72, 66)
    End Sub

    ''' <summary>
    ''' These values line up with Form2_Load: Button16 is the button main_button_id keeps enabled,
    ''' and its id 48 equals default_id.
    ''' </summary>
    Private Sub Button16_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button16.Click

        dts.main_app = "Personal Address History -Personal Address History Tracker"
        dts1.online_app_id = 48
        check_trial(79, 45)
    End Sub

    Private Sub Button17_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button17.Click

        dts.main_app = "Sales Leads -Sales Leads Information Tracker"
        dts1.online_app_id = 10
        check_trial(72, 42)
    End Sub

    Private Sub Button18_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button18.Click

        dts.main_app = "Marketing Events -Marketing Events Recordkeeping"
        dts1.online_app_id = 9
        check_trial(76, 29)
    End Sub

    Private Sub Button19_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button19.Click

        dts.main_app = "Weekly Tasks -Weekly Task Log"
        dts1.online_app_id = 7
        check_trial(87, 27)
    End Sub

    Private Sub Button20_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button20.Click

        dts.main_app = "Executive Info Records -Executive Information Records"
        dts1.online_app_id = 5
        check_trial(88, 69)
    End Sub

    Private Sub Button21_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button21.Click

        dts.main_app = "Email Templates -Email Templates Records"
        dts1.online_app_id = 65
        check_trial(67, 45)

    End Sub

    Private Sub Button22_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button22.Click

        dts.main_app = "Journalist Info Mgmt -Journalist Info Mgmt"
        dts1.online_app_id = 66
        check_trial(91, 79)

    End Sub

    Private Sub Button23_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button23.Click

        dts.main_app = "Football data -Personal Football Notes"
        dts1.online_app_id = 25
        check_trial(65, 47)

    End Sub

    Private Sub Button24_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button24.Click


        dts.main_app = "Basketball data -Personal Basketball Notes"
        dts1.online_app_id = 27
        check_trial(91, 77)
    End Sub

    Private Sub Button25_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button25.Click

        dts.main_app = "Baseball data -Personal Baseball Notes"
        dts1.online_app_id = 26
        check_trial(62, 49)
    End Sub

    Private Sub Button26_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button26.Click

        dts.main_app = "Hockey data -Personal Hockey Notes"
        dts1.online_app_id = 28
        check_trial(92, 63)
    End Sub

    Private Sub Button27_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button27.Click

        dts.main_app = "Golf data -Personal Golf Notes"
        dts1.online_app_id = 67
        check_trial(87, 52)

    End Sub

    Private Sub Button28_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button28.Click
        dts.main_app = "Soccer data -Personal Soccer Notes"
        dts1.online_app_id = 29
        check_trial(83, 71)
    End Sub

    Private Sub Button29_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button29.Click
        dts.main_app = "Cricket data -Personal Cricket Notes"
        dts1.online_app_id = 32
        check_trial(77, 61)

    End Sub

    Private Sub Button30_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button30.Click

        dts.main_app = "Other sports -Personal Other Sports Notes"
        dts1.online_app_id = 68
        check_trial(86, 59)
    End Sub

    ''' <summary>
    ''' Button31 through Button40 all use online_app_id 3, the same value Button2 uses. They differ
    ''' only in the main_app text and the check_trial pair.
    ''' </summary>
    Private Sub Button31_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button31.Click

        dts.main_app = "Custom 1 -EvraNo Custom 1"
        dts1.online_app_id = 3
        check_trial(77, 67)
    End Sub

    Private Sub Button32_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button32.Click

        dts.main_app = "Custom 2 -EvraNo Custom 2"
        dts1.online_app_id = 3
        check_trial(79, 69)
    End Sub

    ''' <summary>
    ''' Here the id is set before main_app, unlike the other handlers. The result is the same
    ''' because both are assigned before check_trial runs.
    ''' </summary>
    Sub Button33_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button33.Click
        dts1.online_app_id = 3
        dts.main_app = "Custom 3 -EvraNo Custom 3"
        check_trial(78, 68)
    End Sub

    Sub Button34_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button34.Click
        dts.main_app = "Custom 4 -EvraNo Custom 4"
        dts1.online_app_id = 3
        check_trial(67, 57)
    End Sub

    Sub Button35_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button35.Click
        dts.main_app = "Custom 5 -EvraNo Custom 5"
        dts1.online_app_id = 3
        check_trial(69, 59)
    End Sub

    Sub Button36_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button36.Click
        dts.main_app = "Custom 6 -EvraNo Custom 6"
        dts1.online_app_id = 3
        check_trial(71, 67)
    End Sub

    Sub Button37_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button37.Click
        dts.main_app = "Custom 7 -EvraNo Custom 7"
        dts1.online_app_id = 3
        check_trial(84, 74)
    End Sub

    Sub Button38_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button38.Click
        dts.main_app = "Custom 8 -EvraNo Custom 8"
        dts1.online_app_id = 3
        check_trial(85, 69)
    End Sub

    Sub Button39_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button39.Click
        dts.main_app = "Custom 9 -EvraNo Custom 9"
        dts1.online_app_id = 3
        check_trial(81, 67)
    End Sub

    Sub Button40_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button40.Click
        dts.main_app = "Custom 10 -EvraNo Custom 10"
        dts1.online_app_id = 3
        check_trial(57, 47)

    End Sub


    ''' <summary>
    ''' Hands the hard-coded web address to Process.Start, which opens it with the system's default
    ''' handler for web links.
    ''' </summary>
    Private Sub LinkLabel9_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel9.LinkClicked
        System.Diagnostics.Process.Start("http://www.evrano.com")
    End Sub

End Class
