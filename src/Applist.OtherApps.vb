Imports System.Net.Mail
Imports System.IO
Imports System.Math
Imports Microsoft
Imports Microsoft.VisualBasic
Imports System.Security.Cryptography
Partial Public Class Applist
    Inherits System.Windows.Forms.Form

    Dim code As String
    ''' <summary>
    ''' Reset to False by check_subscription_codes; only check_1_month, on a matching month and key
    ''' file, turns it True.
    ''' </summary>
    Public sub_valid As Boolean
    ''' <summary>
    ''' Set only by check_1_day; nothing shown here resets it.
    ''' </summary>
    Public sub_valid_day As Boolean

    Private Sub PurchaseAnyAppOnSaleToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PurchaseAnyAppOnSaleToolStripMenuItem.Click
        ' Opens the purchase page through the shell, which uses the default browser.
        System.Diagnostics.Process.Start("http://www.evrano.example/paymentsale.aspx?src=app_topmenu")

    End Sub

    Private Sub AboutToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AboutToolStripMenuItem.Click
        ' ShowDialog blocks this form until the about box is closed.
        AboutBox1.ShowDialog()
    End Sub

    Private Sub CustomAppsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CustomAppsToolStripMenuItem.Click
        ' vbCr only starts a new line inside the message box text.
        MsgBox("Custom Apps allow you to store your data your way. Create your own template by clicking on Custom buttons below for any data you want to store and all the software features are then available for your custom data." & vbCr & " 10 Custom templates are available below", MsgBoxStyle.OkOnly, "Help on Custom Apps")
    End Sub

    Private Sub HelpToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles HelpToolStripMenuItem1.Click
        MsgBox("After you set a password, the password cannot be reset since it is also used for encrypting data." & vbCr & " Encrypted data will be lost if password is forgotten. Please store password in a safe place. ", MsgBoxStyle.OkOnly, "Help on Password Protection")
    End Sub

    ''' <summary>
    ''' Offers the password dialog only until key/pwd.txt exists, which is the same guard set_pass
    ''' uses.
    ''' </summary>
    Private Sub SetPasswordToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SetPasswordToolStripMenuItem.Click
        If Not File.Exists(dirv3 & "key/pwd.txt") Then
            password_set.ShowDialog()
        Else
            MsgBox("Password already exists and cannot be reset for security reasons")
        End If
    End Sub


    ''' <summary>
    ''' Same launch path as the sport buttons: check_trial splits main_app at the hyphen and checks
    ''' the app key with factors 76 and 29. online_app_id is not set here, so dts1 keeps the value
    ''' left by the previous launch.
    ''' </summary>
    Private Sub Button41_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        dts.main_app = "Marketing Events -Marketing Events Recordkeeping"
        check_trial(76, 29)
    End Sub

    ''' <summary>
    ''' Accepts the extend code once. The input must equal a fixed literal, and a marker file named
    ''' after it in the key folder records its use. While that file exists the prompt is not shown
    ''' again.
    ''' </summary>
    Private Sub ExtendTrialToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim code2 As String
        subs.cd(dirv3 & "key/")
        If Not File.Exists(dirv3 & "key/86512371420.txt") Then
            code2 = InputBox("Please enter extend trial code obtained by email from GardeDex.example")
            If code2 > "" And code2 = "86512371420" Then
                File.Create(dirv3 & "key/86512371420.txt")
            Else
                MsgBox("Extend trial code is invalid")
            End If
        Else
            MsgBox("Trial has already been extended to maximum limit")
        End If

    End Sub

    ''' <summary>
    ''' Grants sub_valid when the current year-month string equals mnth and key_number holds a file
    ''' named after key_num. It never sets sub_valid False, so one match anywhere in the list is
    ''' enough. Both tests run on every call, because And does not short-circuit.
    ''' </summary>
    Private Sub check_1_month(ByVal current_yyyymm, ByVal mnth, ByVal key_num)
        If current_yyyymm = mnth And File.Exists(dirv3 & "key_number/" & key_num & ".txt") Then
            sub_valid = True
        End If

    End Sub

    ''' <summary>
    ''' Resets sub_valid and compares the current month against each listed month; for any month not
    ''' in the list, sub_valid stays False.
    ''' </summary>
    Public Sub check_subscription_codes()
        Dim current_yyyymm As String

        sub_valid = False

        subs.cd(dirv3 & "key_number")
        ' Year and month are joined without zero padding, so month 3 appends "3" and month 10
        ' appends "10". The mnth strings below follow the same form, which keeps each month
        ' distinct.
        current_yyyymm = Now.Date.Year & Now.Date.Month
        check_1_month(current_yyyymm, "20133", "34834638383")
        check_1_month(current_yyyymm, "20134", "99848848488")
        check_1_month(current_yyyymm, "20135", "35355353763")
        check_1_month(current_yyyymm, "20136", "94826474774")
        check_1_month(current_yyyymm, "20137", "93884772728")
        check_1_month(current_yyyymm, "20138", "22222449199")
        check_1_month(current_yyyymm, "20139", "38839288282")
        check_1_month(current_yyyymm, "201310", "11839399398")
        check_1_month(current_yyyymm, "201311", "88844848844")
        check_1_month(current_yyyymm, "201312", "54646464774")
        check_1_month(current_yyyymm, "20141", "64546467773")
        check_1_month(current_yyyymm, "20142", "53993838838")
        check_1_month(current_yyyymm, "20143", "82772882882")
        check_1_month(current_yyyymm, "20144", "92883777744")
        check_1_month(current_yyyymm, "20145", "72663647477")
        check_1_month(current_yyyymm, "20146", "22289499494")
        check_1_month(current_yyyymm, "20147", "94848848484")
        check_1_month(current_yyyymm, "20148", "27277277277")
        check_1_month(current_yyyymm, "20149", "28384849949")
        check_1_month(current_yyyymm, "201410", "37474785858")
        check_1_month(current_yyyymm, "201411", "38288299299")
        check_1_month(current_yyyymm, "201412", "39994494949")

        check_1_month(current_yyyymm, "20151", "47487889883")
        check_1_month(current_yyyymm, "20152", "87392389283")
        check_1_month(current_yyyymm, "20153", "84893992883")
        check_1_month(current_yyyymm, "20154", "87394322883")
        check_1_month(current_yyyymm, "20155", "82444463283")
        check_1_month(current_yyyymm, "20156", "66678834455")
        check_1_month(current_yyyymm, "20157", "89376984483")
        check_1_month(current_yyyymm, "20158", "23456644443")
        check_1_month(current_yyyymm, "20159", "34556669334")
        check_1_month(current_yyyymm, "201510", "77847829388")
        check_1_month(current_yyyymm, "201511", "74389338388")
        check_1_month(current_yyyymm, "201512", "95955696996")

        check_1_month(current_yyyymm, "20161", "74837383838")
        check_1_month(current_yyyymm, "20162", "47742929949")
        check_1_month(current_yyyymm, "20163", "95958573727")
        check_1_month(current_yyyymm, "20164", "43838948948")
        check_1_month(current_yyyymm, "20165", "43738787348")
        check_1_month(current_yyyymm, "20166", "74874838383")
        check_1_month(current_yyyymm, "20167", "11189898993")
        check_1_month(current_yyyymm, "20168", "92874883991")
        check_1_month(current_yyyymm, "20169", "89384983939")
        check_1_month(current_yyyymm, "201610", "48848484888")
        check_1_month(current_yyyymm, "201611", "23647489999")
        check_1_month(current_yyyymm, "201612", "92883883767")

    End Sub

    Private Sub LinkLabel16_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs)
        ' Opens the subscription purchase page in the default browser.
        System.Diagnostics.Process.Start("http://www.GardeDex.example/paymentsale.aspx?src=subscription_main")

    End Sub

    Private Sub LinkLabel17_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs)
        System.Diagnostics.Process.Start("http://www.GardeDex.example/Login_required/subscriber_key.aspx?src=main")

    End Sub

    ''' <summary>
    ''' Opens the resume app in the same order as the email templates button. It moves or sets up
    ''' the folder, then tries the master key, then its own key file with factors 94 and 45, then
    ''' the shared trial.
    ''' </summary>
    Private Sub Button43_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button43.Click
        Dim subdir, subdirkey As String
        dts.main_app = ""
        subdir = dir + "IntelliCustomResumes by EvraNo/"
        subdirkey = subdir & "key/"
        If Not Directory.Exists(subdir) Then
            If Directory.Exists("C:/IntelliCustomResumes by EvraNo/") Then
                Directory.Move("C:/IntelliCustomResumes by EvraNo/", subdir)
                subs.cd(subdirkey)
            Else
                subs.cd(subdir)
                subs.cd(subdirkey)
                ' first_time_install is set only when neither the new nor the old folder existed.
                ICR_main.first_time_install = True
            End If

        End If

        ' dts1 gets the id and name even though ICR_main, not the grid, opens next.
        dts1.online_app_id = 2
        dts1.app_name = "Intelli Custom Resumes"
        check_master_key()
        If (Not valid_key) Then
            check_key_oneapp(subdir, 94, 45, "IntelliCustomResumes by EvraNo")
        End If
        If (Not valid_key) Then
            check_trial_period()
        End If
        If valid_key = True Then
            ICR_main.ShowDialog()
        Else
            maxlimit.Label2.Text = "Your trial period has expired, please buy an unlock key using links below or visiting http://www.GardeDex.example"
            maxlimit.ShowDialog()
        End If

    End Sub

    ''' <summary>
    ''' Checks one app's key.txt in subdir's key folder: the line must be 11 digits, and CInt of the
    ''' first five times key_num divided by key_den must equal the last six. It also points dts at
    ''' this app's folder and key factors for later dts code. valid_key receives 0 or 1, which
    ''' convert to False or True, and max_allowed is left untouched.
    ''' </summary>
    Sub check_key_oneapp(ByVal subdir, ByVal key_num, ByVal key_den, ByVal folder)
        Dim fs As FileStream
        Dim sr As StreamReader
        Dim key As String
        Dim num1, num2 As Integer

        dts.subdir = subdir
        ' The key folder is built with a backslash while callers build theirs with a forward
        ' slash; Windows file APIs accept both separators.
        dts.subdirkey = subdir & "key\"
        dts.key_num = key_num
        dts.key_den = key_den
        dts.app_folder = folder
        If File.Exists(dts.subdirkey + "key.txt") Then
            fs = New FileStream(dts.subdirkey + "key.txt", FileMode.Open, FileAccess.Read)
            sr = New StreamReader(fs)
            sr.BaseStream.Seek(0, SeekOrigin.Begin)
            key = sr.ReadLine
            sr.Close()
            fs.Close()
            If (IsNumeric(key)) AndAlso key.Length = 11 Then
                num1 = key.Substring(0, 5)
                num2 = key.Substring(5, 6)
                ' Example: key_num 94 over key_den 45 multiplies the first five digits by about
                ' 2.09, so a first part over 47846 gives a quotient too large for the six-digit
                ' second part and cannot match.
                If (CInt(num1 * key_num / key_den) <> num2) Then
                    MsgBox("Invalid key found in key file.")
                    valid_key = 0
                Else
                    valid_key = 1
                End If
            Else
                MsgBox("Invalid key found in key file. ")
                valid_key = 0
            End If
        Else
            valid_key = 0
        End If

    End Sub

    ''' <summary>
    ''' Opens the budgeting app with the same launch sequence, using key factors 88 and 57.
    ''' </summary>
    Private Sub Button44_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button44.Click
        Dim subdir, subdirkey As String
        dts.main_app = ""
        subdir = dir + "Save2Spend by EvraNo LLC/"
        subdirkey = subdir & "key/"
        If Not Directory.Exists(subdir) Then
            ' An existing folder on C: with the old name is moved under dir rather than copied.
            If Directory.Exists("C:/Save2Spend by EvraNo LLC/") Then
                Directory.Move("C:/Save2Spend by EvraNo LLC/", subdir)
                subs.cd(subdirkey)
            Else
                subs.cd(subdir)
                subs.cd(subdirkey)
            End If

        End If

        dts1.online_app_id = 41
        dts1.app_name = "Save2Spend Budgeting"
        dts.app_folder = "Save2Spend Budgeting"
        check_master_key()
        If (Not valid_key) Then
            check_key_oneapp(subdir, 88, 57, "Save2Spend by EvraNo LLC")
        End If
        If (Not valid_key) Then
            check_trial_period()
        End If
        ' check_trial_period sets valid_key True while the shared trial lasts, so this app opens
        ' during the trial even without a key.
        If valid_key = True Then
            S2S_main.ShowDialog()
        Else
            maxlimit.Label2.Text = "Your trial period has expired, please buy an unlock key using links below or visiting http://www.GardeDex.example"
            maxlimit.ShowDialog()
        End If
    End Sub

    ''' <summary>
    ''' Returns True only when max_all0wed0 ends at 20000. The earliest time is the smaller of
    ''' subdir's creation time and the last write of every file below it. With trial_period at -1,
    ''' any earliest time today or earlier exceeds it, so the key file named by the subdirkey
    ''' argument is then required. An earliest time on a later day skips the key check and returns
    ''' True. The local valid_key hides the field, so the field is unchanged.
    ''' </summary>
    Function check_key_s2s(ByVal subdir, ByVal subdirkey, ByVal key_num, ByVal key_den)
        Dim fs As FileStream
        Dim sr As StreamReader
        Dim key As String
        Dim num1, num2, num3 As Integer
        Dim max_all0wed0 As Integer = 20000
        Dim trial_period As Integer = -1
        Dim valid_key As Boolean

        dts.subdir = subdir
        ' Rebuilt from subdir, not copied from the subdirkey argument that the key file is read
        ' from.
        dts.subdirkey = subdir & "key\"
        dts.key_num = key_num
        dts.key_den = key_den
        dts.trial_days = trial_period
        dts.app_folder = "Save2Spend Home Budgeting"
        valid_key = True

        Dim creation_time As Date = Directory.GetCreationTime(subdir)
        Dim diInfo As New DirectoryInfo(subdir)

        ' Every file type is scanned here, unlike check_trial_period, which looks only at .xml and
        ' .txt under main_dir.
        Dim fiAlls As FileInfo() = diInfo.GetFiles("*.*", System.IO.SearchOption.AllDirectories)
        For Each i As FileInfo In fiAlls
            If i.LastWriteTime < creation_time Then
                creation_time = i.LastWriteTime
            End If
        Next i

        If DateDiff("d", creation_time, Now) > trial_period Then
            max_all0wed0 = -1

            If File.Exists(subdirkey & "key.txt") Then

                fs = New FileStream(subdirkey & "key.txt", FileMode.Open, FileAccess.Read)
                sr = New StreamReader(fs)
                sr.BaseStream.Seek(0, SeekOrigin.Begin)
                key = sr.ReadLine
                sr.Close()
                fs.Close()
                If (IsNumeric(key)) And key.Length = 11 Then
                    num1 = key.Substring(0, 5)
                    num2 = key.Substring(5, 6)
                    ' num3 is an Integer, so the Double quotient is rounded on assignment the same
                    ' way CInt rounds, with halves going to the even neighbour.
                    num3 = num1 * key_num / key_den
                    If (num3 <> num2) Then
                        MsgBox("Invalid key found in key file.")
                        valid_key = 0
                    Else
                        valid_key = 1
                        max_all0wed0 = 20000

                    End If
                Else
                    MsgBox("Invalid key found in key file. ")
                    valid_key = 0
                End If
            Else
                ' With no key file, dts.max_allowed becomes -1 and the function returns False.
                valid_key = 0
                dts.max_allowed = -1
            End If
        End If
        ' Only the key branch lowers max_all0wed0, so the result depends on the date test and the
        ' key test alone.
        If max_all0wed0 = 20000 Then
            Return True

        Else
            Return False
        End If
    End Function

    ''' <summary>
    ''' Opens the team app with factors 99 and 89. online_app_id 7 is the same value the email
    ''' templates button sets.
    ''' </summary>
    Private Sub Button45_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button45.Click
        Dim subdir, subdirkey As String
        dts.main_app = ""
        subdir = dir & "Team2Manage/"
        subdirkey = subdir & "key/"
        If Not Directory.Exists(subdir) Then
            If Directory.Exists("C:/Team2Manage/") Then
                Directory.Move("C:/Team2Manage/", subdir)
                subs.cd(subdirkey)
            Else
                ' first_time_install is flagged only when no folder, new or old, was found.
                T2M_main.first_time_install = True
                subs.cd(subdir)
                subs.cd(subdirkey)
            End If


        End If

        dts1.online_app_id = 7
        dts1.app_name = "Team2Manage for Managers"
        dts.app_folder = "Team2Manage for Managers"
        check_master_key()
        If (Not valid_key) Then
            check_key_oneapp(subdir, 99, 89, "Team2Manage")
        End If
        If (Not valid_key) Then
            check_trial_period()
        End If
        If valid_key = True Then
            T2M_main.ShowDialog()
        Else
            maxlimit.Label2.Text = "Your trial period has expired, please buy an unlock key using links below or visiting http://www.GardeDex.example"
            maxlimit.ShowDialog()
        End If
    End Sub

    ''' <summary>
    ''' Same steps as check_key_s2s, except that the folder name is passed in and stored in
    ''' dts.app_folder instead of a fixed name.
    ''' </summary>
    Function check_key_xxx(ByVal subdir, ByVal subdirkey, ByVal key_num, ByVal key_den, ByVal app_folder)
        Dim fs As FileStream
        Dim sr As StreamReader
        Dim key As String
        Dim num1, num2, num3 As Integer
        Dim max_all0wed0 As Integer = 20000
        Dim trial_period As Integer = -1
        Dim valid_key As Boolean

        dts.subdir = subdir
        dts.subdirkey = subdir & "key\"
        dts.key_num = key_num
        dts.key_den = key_den
        dts.trial_days = trial_period
        dts.app_folder = app_folder
        valid_key = True

        Dim creation_time As Date = Directory.GetCreationTime(subdir)
        Dim diInfo As New DirectoryInfo(subdir)

        Dim fiAlls As FileInfo() = diInfo.GetFiles("*.*", SearchOption.AllDirectories)
        For Each i As FileInfo In fiAlls
            If i.LastWriteTime < creation_time Then
                creation_time = i.LastWriteTime
            End If
        Next i

        ' Example: an earliest time three days back gives DateDiff 3, which exceeds -1, so a valid
        ' key.txt is needed for True.
        If DateDiff("d", creation_time, Now) > trial_period Then
            max_all0wed0 = -1

            If File.Exists(subdirkey & "key.txt") Then

                fs = New FileStream(subdirkey & "key.txt", FileMode.Open, FileAccess.Read)
                sr = New StreamReader(fs)
                sr.BaseStream.Seek(0, SeekOrigin.Begin)
                key = sr.ReadLine
                sr.Close()
                fs.Close()
                If (IsNumeric(key)) And key.Length = 11 Then
                    num1 = key.Substring(0, 5)
                    num2 = key.Substring(5, 6)
                    num3 = num1 * key_num / key_den
                    If (num3 <> num2) Then
                        MsgBox("Invalid key found in key file.")
                        valid_key = 0
                    Else
                        valid_key = 1
                        max_all0wed0 = 20000

                    End If
                Else
                    MsgBox("Invalid key found in key file. ")
                    valid_key = 0
                End If
            Else
                valid_key = 0
                dts.max_allowed = -1
            End If
        End If
        ' A rejected or malformed key leaves max_all0wed0 at -1, so the result is False.
        If max_all0wed0 = 20000 Then
            Return True

        Else
            Return False
        End If
    End Function

    ''' <summary>
    ''' Day-level counterpart of check_1_month. When the date string matches day1 and key_number_day
    ''' holds a file named after key_num, it sets sub_valid_day and raises dts.max_allowed to 20000.
    ''' Nothing is cleared on a mismatch.
    ''' </summary>
    Private Sub check_1_day(ByVal current_yyyymmdd, ByVal day1, ByVal key_num, ByVal key_num_prev)
        If current_yyyymmdd = day1 And File.Exists(dirv3 & "key_number_day/" & key_num & ".txt") Then
            sub_valid_day = True
            dts.max_allowed = 20000
        End If

    End Sub

End Class
