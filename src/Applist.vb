' Start-up window that prepares the data folders, asks for or creates the access password, and
' launches the individual tracking apps from its buttons. On load it sets the shared path
' variables, migrates older folders under one root, labels the ten custom buttons from text files,
' then either checks the stored password or opens the dialog to set one; a failed check closes the
' form. check_pass compares the first line of key/pwd.txt with the Base64 text of Key after
' CreateKey runs on the entered password, and stores the accepted password in dts, from which the
' load handler copies it to dts1. Each app button records its label and online id in shared
' objects before a key or trial check runs. The photo button also prepares its own folders and
' shows a folder picker on its first unlocked open.
Imports System.Security.Cryptography
Imports System.IO
Partial Public Class Applist
    Inherits System.Windows.Forms.Form

    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Button43 As System.Windows.Forms.Button
    Friend WithEvents Button44 As System.Windows.Forms.Button
    Friend WithEvents Button45 As System.Windows.Forms.Button
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Panel4 As System.Windows.Forms.Panel
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Panel5 As System.Windows.Forms.Panel
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Panel6 As System.Windows.Forms.Panel
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents FlowLayoutPanel1 As System.Windows.Forms.FlowLayoutPanel
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents FlowLayoutPanel2 As System.Windows.Forms.FlowLayoutPanel
    Friend WithEvents TabPage3 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage4 As System.Windows.Forms.TabPage
    Friend WithEvents FlowLayoutPanel3 As System.Windows.Forms.FlowLayoutPanel
    Friend WithEvents FlowLayoutPanel4 As System.Windows.Forms.FlowLayoutPanel
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents Button41 As System.Windows.Forms.Button
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents LinkLabel1 As System.Windows.Forms.LinkLabel
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents LinkLabel2 As System.Windows.Forms.LinkLabel
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label

    ''' <summary>
    ''' Entered password, read by check_pass once the get_pass dialog closes; the check relies on it
    ''' holding the user's input by then.
    ''' </summary>
    Public password As String
    ''' <summary>
    ''' Result of the last check_pass call; False makes the load handler close the form.
    ''' </summary>
    Public continue_status As Boolean
    ''' <summary>
    ''' Set only when neither the v3 folder nor its older location exists, which triggers the email
    ''' dialog.
    ''' </summary>
    Public first_time_install As Boolean
    
    ''' <summary>
    ''' Path variables are assigned first because get_name, check_pass and the button handlers all
    ''' build their paths from dir, dirv3 and photo_dir.
    ''' </summary>
    Private Sub Form2_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' GetFullPath turns the forward slashes into backslashes and keeps the trailing separator,
        ' so names can be appended directly; later parts mix "/" and "\", which Windows path APIs
        ' accept.
        dir = IO.Path.GetFullPath("C:/EvraNo Data Tracking Apps/")
        dirv3 = dir & "EvraNo Data Tracking Apps v3/"
        main_dir = dir
        photo_dir = dir & "EvraNo Photo Organizer" & "/"
        photo_data_dir = photo_dir & "data\"
        photo_flag_dir = photo_dir & "flags\"
        ' Older v3 location at the drive root, outside the current root folder.
        dirv3_old = "C:/EvraNo Data Tracking Apps v3/"
        first_time_install = False

        subs.cd(dir)
        ' Three cases: the v3 folder already exists under the root and nothing happens; it exists
        ' at the old location and is moved whole, keeping its data and key, with
        ' first_time_install left False; or neither exists and it counts as a fresh install.
        If Not (IO.Directory.Exists(dirv3)) Then
            If IO.Directory.Exists(dirv3_old) Then
                Directory.Move(dirv3_old, dirv3)
            Else
                first_time_install = True
                IO.Directory.CreateDirectory(dirv3)
                subs.cd(dirv3 & "customnames")
                subs.cd(dirv3 & "settings")
                subs.cd(dirv3 & "print")
                subs.cd(dirv3 & "key")
            End If
        End If

        ' Runs only on a fresh install, never after a migration.
        If first_time_install = True Then
            get_emailid.ShowDialog()
        End If

        ' Same move-or-create pattern for the first custom app's folder; both branches end by
        ' passing its key subfolder to subs.cd.
        If Not (IO.Directory.Exists(dir & "EvraNo Custom 1")) Then
            If IO.Directory.Exists("C:/EvraNo Custom 1") Then
                Directory.Move("C:/EvraNo Custom 1", dir & "EvraNo Custom 1")
                subs.cd(dir & "EvraNo Custom 1/key")
            Else
                subs.cd(dir & "EvraNo Custom 1")
                subs.cd(dir & "EvraNo Custom 1/key")
            End If
        End If


        get_custom_button_names()


        ' Whether pwd.txt exists decides between checking an existing password and setting a new
        ' one.
        If IO.File.Exists(dirv3 & "key/pwd.txt") Then
            check_pass()
            If continue_status = False Then
                ' Closing is posted with BeginInvoke so it runs after the Load handler returns
                ' instead of inside it.
                BeginInvoke(New MethodInvoker(AddressOf Me.Close))
                Exit Sub
            End If
        Else
            MsgBox("For security reasons, you have to create a password (will be used for encryption and access), Click Ok to continue")
            password_set.ShowDialog()
        End If
        ' Reached after a successful check or after password_set, so dts1 receives whatever
        ' dts.password holds at that point.
        dts1.password = dts.password


    End Sub

    ''' <summary>
    ''' Repaints buttons 31 to 40 without rereading names; changed names need
    ''' get_custom_button_names first.
    ''' </summary>
    Private Sub refresh_custom_button_names()
        Me.Button31.Refresh()
        Me.Button32.Refresh()
        Me.Button33.Refresh()
        Me.Button34.Refresh()
        Me.Button35.Refresh()
        Me.Button36.Refresh()
        Me.Button37.Refresh()
        Me.Button38.Refresh()
        Me.Button39.Refresh()
        Me.Button40.Refresh()
    End Sub
    ''' <summary>
    ''' Each of the ten custom buttons takes its label from get_name, numbered 1 to 10 in button
    ''' order.
    ''' </summary>
    Private Sub get_custom_button_names()

        Me.Button31.Text = get_name(1)
        Me.Button32.Text = get_name(2)
        Me.Button33.Text = get_name(3)
        Me.Button34.Text = get_name(4)
        Me.Button35.Text = get_name(5)
        Me.Button36.Text = get_name(6)
        Me.Button37.Text = get_name(7)
        Me.Button38.Text = get_name(8)
        Me.Button39.Text = get_name(9)
        Me.Button40.Text = get_name(10)

    End Sub

    ''' <summary>
    ''' number is untyped, so it arrives as Object and is concatenated as text: 3 gives
    ''' customnames/name3.txt. Only the first line is returned; if the file is missing the label is
    ''' "Custom 3", and an empty file makes ReadLine return Nothing.
    ''' </summary>
    Public Function get_name(ByVal number)
        If IO.File.Exists(dirv3 & "customnames/name" & number & ".txt") Then
            Dim fs1 As FileStream, sr1 As StreamReader
            fs1 = New FileStream(dirv3 & "customnames/name" & number & ".txt", FileMode.Open, FileAccess.Read)
            sr1 = New StreamReader(fs1)
            sr1.BaseStream.Seek(0, SeekOrigin.Begin)
            Dim line
            line = sr1.ReadLine()
            sr1.Close()
            fs1.Close()
            Return (line)
        Else
            Return ("Custom " & number)

        End If
    End Function

    Public Sub check_pass()
        ' Cleared first so that a rejected attempt never leaves an earlier password on dts.
        dts.password = ""
        get_pass.ShowDialog()
        ' Empty input or more than 8 characters ends the check: "abcdefgh" (8) continues,
        ' "abcdefghi" (9) is rejected.
        If password = "" Then
            MsgBox("No password Entered, please start application again.")
            continue_status = False
            Exit Sub
        ElseIf password.Length > 8 Then
            MsgBox("Password has to be less than 8 characters, please start application again.")
            continue_status = False
            Exit Sub
        End If
        Dim fs1 As FileStream, sr1 As StreamReader
        fs1 = New FileStream(dirv3 & "key/pwd.txt", FileMode.Open, FileAccess.Read)
        sr1 = New StreamReader(fs1)
        sr1.BaseStream.Seek(0, SeekOrigin.Begin)
        Dim line As String
        line = sr1.ReadLine()
        sr1.Close()
        fs1.Close()
        ' The match depends on CreateKey setting Key from the entered password; the stored line
        ' must equal that Key as Base64 text.
        CreateKey(password)
        If line <> Convert.ToBase64String(Key) Then
            MsgBox("Incorrect Password, Application Terminating")
            continue_status = False
        Else
            ' Only an accepted password reaches dts, from which the load handler passes it to
            ' dts1.
            dts.password = password
            continue_status = True
        End If
    End Sub

    Private Sub Buttonphoto_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Buttonphoto.Click
        ' Left empty here, unlike the other app buttons, which set a title.
        dts.main_app = ""
        If Not IO.Directory.Exists(main_dir) Then IO.Directory.CreateDirectory(main_dir)
        If Not IO.Directory.Exists(photo_dir) Then IO.Directory.CreateDirectory(photo_dir)
        subs.cd(photo_dir & "key/")
        ' photo_first_time is True while the data folder does not exist yet. It is created with
        ' the folder picker, so the picker appears once, on the first unlocked open.
        If Not (IO.Directory.Exists(photo_data_dir)) Then
            photo_first_time = True
        Else
            photo_first_time = False
        End If
        ' App name and id are set before the checks below, which run after them.
        dts1.online_app_id = 1
        dts1.app_name = "Photo Organizer"
        dts.app_folder = "Photo Organizer"
        check_master_key()
        ' Checks cascade: the one-app key is tried only if the master key failed, and the trial
        ' period only if both failed; the first that sets valid_key True stops the chain.
        If valid_key = False Then
            check_key_oneapp(photo_dir, 88, 65, "EvraNo Photo Organizer")
        End If
        If valid_key = False Then
            check_trial_period()
        End If

        If valid_key = True Then
            ' The folder picker is shown only after the key or trial check passes. A first click
            ' that fails leaves the data folder uncreated, so the next unlocked click still asks.
            If photo_first_time = True Then
                IO.Directory.CreateDirectory(photo_data_dir)
                photo_folder.ShowDialog()
            End If
            ' photo_view opens on every unlocked click, after the picker when one is shown.
            photo_view.ShowDialog()
        Else
            ' Any path that leaves valid_key False ends here and never opens photo_view.
            maxlimit.Label2.Text = "Your trial period has expired, please buy an unlock key using links below or visiting http://www.unlockkeys.example"
            maxlimit.ShowDialog()
        End If
    End Sub
    ''' <summary>
    ''' Same pattern as the handlers below: set a "short name -long title" label in dts.main_app,
    ''' set dts1.online_app_id, then pass this button's own number pair to check_trial, where all
    ''' key and trial handling happens.
    ''' </summary>
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        dts.main_app = "Home Repair -Home Maintenance Recordkeeping"
        dts1.online_app_id = 3
        check_trial(87, 37)
    End Sub
    ''' <summary>
    ''' online_app_id 1 is also the value the photo button sets.
    ''' </summary>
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
    
    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        dts.main_app = "Passwords Storage -Passwords Info Recordkeeping"
        ' Ids do not follow button order, so each handler's id has to be read from its own body.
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
    ''' <summary>
    ''' Same steps as the handlers above, with id 66 and its own pair for check_trial.
    ''' </summary>
    Private Sub Button22_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button22.Click
        dts.main_app = "Journalist Info Mgmt -Journalist Info Mgmt"
        dts1.online_app_id = 66
        check_trial(91, 79)
    End Sub




End Class
