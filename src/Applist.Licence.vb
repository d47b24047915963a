Imports System.IO
Imports System.Xml
Imports System.Text
Imports System.Security
Imports System.Security.Cryptography
Imports System.Net.Mail

Partial Public Class Applist
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Root folder whose .xml and .txt files, searched recursively, set the start of the shared
    ''' trial in check_trial_period.
    ''' </summary>
    Public main_dir As String
    ''' <summary>
    ''' Base path that each app's own folder name is appended to; it is used as if it ends in a
    ''' separator.
    ''' </summary>
    Public dir As String
    ''' <summary>
    ''' Base path for the shared key, settings and print folders; key/mkey.txt and key/pwd.txt live
    ''' under it.
    ''' </summary>
    Public dirv3 As String
    ''' <summary>
    ''' Eight bytes filled by CreateKey from the password hash; save_password stores them as Base64.
    ''' </summary>
    Public Key(7) As Byte
    ''' <summary>
    ''' Shared result of check_master_key, check_key, check_key_oneapp and check_trial_period. Each
    ''' check that runs overwrites it, and each launcher reads it right after the chain.
    ''' </summary>
    Private valid_key As Boolean
    ''' <summary>
    ''' Set by check_trial_period; it goes negative once the trial is over.
    ''' </summary>
    Public trial_days_left As Integer
    Public dirv3_old, photo_dir, photo_data_dir, photo_flag_dir As String
    Public photo_first_time As Boolean
    Public book_for_folder, sel_yr, sel_tag As String

    ''' <summary>
    ''' Each sport button names its app as "short name -folder name" and passes its own numerator
    ''' and denominator, which check_key uses to validate that app's key file.
    ''' </summary>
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
    ''' All ten custom buttons share online_app_id 3 and differ only in folder name and key factors.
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
    Private Sub LinkLabel9_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel9.LinkClicked
        System.Diagnostics.Process.Start("http://www.notesvendor.example")
    End Sub
    ''' <summary>
    ''' Prepares and opens one of the hyphen-named note apps. It shows at most one notice dialog and
    ''' splits main_app into folder and name for both dts and dts1. It then ensures the app folders
    ''' exist, runs the key chain, and opens the grid only if a key or the trial allows it.
    ''' </summary>
    Sub check_trial(ByVal key_num, ByVal key_den)

        ' At most one notice appears per launch; the file notice is reached only once the
        ' encryption notice has been turned off.
        If Not File.Exists(dirv3 & "settings/enc_disp_off.txt") Then
            prompt_enc.ShowDialog()
        Else
            If Not File.Exists(dirv3 & "settings/file_disp_off.txt") Then
                prompt_file.ShowDialog()

            End If
        End If
        ' For "Golf data -Personal Golf Notes", IndexOf gives 10, so app_folder is "Personal Golf
        ' Notes" from index 11, and app_name is the first 9 characters, "Golf data", dropping the
        ' space before the hyphen. A main_app with no hyphen gives IndexOf -1, so the app_name
        ' Substring gets length -2 and throws.
        dts.app_folder = dts.main_app.ToString.Substring(dts.main_app.ToString.IndexOf("-") + 1)
        dts.LabelApp.Text = dts.app_folder

        dts.app_name = dts.main_app.ToString.Substring(0, dts.main_app.ToString.IndexOf("-") - 1)
        dts.key_num = key_num
        dts.key_den = key_den

        dts.subdir = dir & dts.main_app.ToString.Substring(dts.main_app.ToString.IndexOf("-") + 1) & "/"
        dts.subdirkey = dir & dts.main_app.ToString.Substring(dts.main_app.ToString.IndexOf("-") + 1) & "/" & "key" & "/" ''special case


        dts.maindirprint = dirv3 & "print/"

        ''copy to app 2
        dts1.main_app = dts.main_app ''make this same as app1
        dts1.app_folder = dts.main_app.ToString.Substring(dts.main_app.ToString.IndexOf("-") + 1)
        dts1.LabelApp.Text = dts1.app_folder

        dts1.app_name = dts.main_app.ToString.Substring(0, dts.main_app.ToString.IndexOf("-") - 1)
        dts1.key_num = key_num
        dts1.key_den = key_den

        dts1.subdir = dir & dts.main_app.ToString.Substring(dts.main_app.ToString.IndexOf("-") + 1) & "/"
        dts1.subdirkey = dir & dts.main_app.ToString.Substring(dts.main_app.ToString.IndexOf("-") + 1) & "/" & "key" & "/" ''special case

        dts1.maindirprint = dirv3 & "print/"

        ' A folder left under C: with the app's folder name is moved into dir so earlier data
        ' carries over. Only when neither folder exists are fresh folders set up.
        If Not Directory.Exists(dts.subdir) Then ''if directory with new name does'nt exist then
            If Directory.Exists("C:/" & dts.app_folder) Then ''if existing directory with old name exists
                Directory.Move("C:/" & dts.app_folder, dts.subdir) ''move old directory to a new directory with new name
                subs.cd(dts.subdirkey)
            Else ''if neither new directory name nor old directory name exists create new directory with new name
                subs.cd(dts.subdir) 'creates directory 
                subs.cd(dts.subdirkey)

            End If
        End If




        subs.cd(dts.subdir & "enc") ''ensure enc folder exists for app1

        subs.cd(dts1.subdirkey & "todo") ''ensure todo folder for app2
        subs.cd(dts1.subdirkey & "done") ''ensure done folder for app2

        ' Replaced straight away: check_master_key sets max_allowed to 0 and check_key sets it to
        ' -1 before testing. It ends as 20000 only when one of the keys is valid; a trial-only
        ' grant leaves it at -1.
        dts.max_allowed = 20000
        valid_key = False
        ' Master key first, then this app's key, then the trial; each later step runs only if the
        ' earlier ones left valid_key False.
        check_master_key()
        If Not valid_key Then
            check_key()
        End If
        If Not valid_key Then

            check_trial_period()

        End If


        If valid_key Then
            set_stages(dts.app_name)

            ' Custom apps are recognised by their folder prefix, and Substring(0, 10) needs a
            ' folder name of at least 10 characters. A missing temp.xml in the key folder means
            ' the template is not set up yet, so the Custom dialog opens before the grid and the
            ' button captions are refreshed after it.
            If dts1.app_folder.Substring(0, 10) = "EvraNo Cus" Then ''begining substring of EvraNo Custom files
                If Not File.Exists(dts1.subdirkey & "temp" & ".xml") Then

                    Custom.ShowDialog()
                    DTS_grid.ShowDialog()

                    get_custom_button_names()
                    refresh_custom_button_names()
                Else
                    DTS_grid.ShowDialog()
                End If

            Else
                DTS_grid.ShowDialog()

            End If

        Else
            maxlimit.Label2.Text = "Your trial period has expired, please buy an unlock key using links below or visiting http://www.notesvendor.example"
            maxlimit.ShowDialog()
        End If
    End Sub

    ''' <summary>
    ''' Validates the bundle master key in key/mkey.txt under dirv3. The first line must be 11
    ''' digits, and the first five times 97 divided by 76, rounded by CInt (halves go to the even
    ''' neighbour), must equal the last six. A missing file leaves valid_key False silently; a
    ''' malformed one also shows a message.
    ''' </summary>
    Sub check_master_key()

        ' Reset first, so a failed check never leaves an earlier grant in place.
        dts.max_allowed = 0
        valid_key = False

        If File.Exists(dirv3 & "key/mkey.txt") Then
            Dim result2 As String
            Dim fs As New FileStream(dirv3 & "key/mkey.txt", FileMode.Open, FileAccess.Read)
            Dim streamReader2 As New StreamReader(fs)
            ' Go to start of file.
            streamReader2.BaseStream.Seek(0, SeekOrigin.Begin)
            ' Read result line to last char.
            result2 = streamReader2.ReadLine
            ' Close.
            streamReader2.Close()
            fs.Close()
            ' AndAlso stops Length from being read on a Nothing line, which ReadLine returns for
            ' an empty file.
            If IsNumeric(result2) AndAlso result2.Length = 11 Then
                Dim customkeynum As Integer = CInt(result2.Substring(0, 5))
                Dim customkeyden As Integer = CInt(result2.Substring(5, 6))
                If Not CInt((customkeynum * 97) / 76).Equals(customkeyden) Then

                    MsgBox("Invalid key.")
                    valid_key = False
                Else
                    valid_key = True
                    dts.max_allowed = 20000
                End If
            Else
                MsgBox("Invalid key.")

                valid_key = False
            End If
        Else
            valid_key = False
        End If

    End Sub
    ''' <summary>
    ''' Same test as check_master_key, but per app. It reads key.txt from dts.subdirkey and uses
    ''' dts.key_num and dts.key_den, so check_trial must have set those first.
    ''' </summary>
    Sub check_key()
        ' -1 stays as the limit whenever no valid app key is found.
        dts.max_allowed = -1

        If File.Exists(dts.subdirkey & "key" & ".txt") Then
            Dim result2 As String
            Dim fs As New FileStream(dts.subdirkey & "key" & ".txt", FileMode.Open, FileAccess.Read)
            Dim streamReader2 As New StreamReader(fs)
            ' Go to start of file.
            streamReader2.BaseStream.Seek(0, SeekOrigin.Begin)
            ' Read result line to last char.
            result2 = streamReader2.ReadLine
            ' Close.
            streamReader2.Close()
            fs.Close()
            If IsNumeric(result2) AndAlso result2.Length = 11 Then
                Dim customkeynum As Integer = CInt(result2.Substring(0, 5))
                Dim customkeyden As Integer = CInt(result2.Substring(5, 6))
                If Not CInt((customkeynum * dts.key_num) / dts.key_den).Equals(customkeyden) Then

                    MsgBox("Invalid key.")
                    valid_key = False
                Else
                    valid_key = True
                    dts.max_allowed = 20000
                End If
            Else
                MsgBox("Invalid key.")

                valid_key = False
            End If
        Else
            valid_key = False
        End If

    End Sub

    ''' <summary>
    ''' The trial starts at the earliest of main_dir's creation time and the last write time of
    ''' every .xml and .txt file below it, so all apps share one trial. If that time is 12 days
    ''' back, trial_days_left is 18 and access is granted; at 31 days it is -1 and access is
    ''' refused.
    ''' </summary>
    Sub check_trial_period()
        Dim trial_days As Integer = 30
        dts.trial_days = trial_days
        Dim lastwritedate As DateTime = Directory.GetCreationTime(main_dir)
        Dim xmlDir As New DirectoryInfo(main_dir)
        Dim xmlFiles As FileInfo() = xmlDir.GetFiles("*.xml", SearchOption.AllDirectories)
        For Each xmlfile As FileInfo In xmlFiles
            If xmlfile.LastWriteTime < lastwritedate Then
                lastwritedate = xmlfile.LastWriteTime
            End If
        Next
        Dim txtDir As New DirectoryInfo(main_dir)
        Dim txtFiles As FileInfo() = txtDir.GetFiles("*.txt", SearchOption.AllDirectories)
        For Each txtfile As FileInfo In txtFiles
            If txtfile.LastWriteTime < lastwritedate Then
                lastwritedate = txtfile.LastWriteTime
            End If
        Next
        ' DateDiff with "d" counts calendar-day boundaries crossed, not full 24-hour spans.
        trial_days_left = trial_days - DateDiff("d", lastwritedate, Now)
        ' Day 30 itself still counts as inside the trial, because the test is strictly greater.
        If DateDiff("d", lastwritedate, Now) > trial_days Then
            valid_key = False
        Else
            valid_key = True
        End If


        ' While the trial is valid, the days-left dialog appears on every launch that reaches this
        ' check.
        If valid_key Then
            maxlimit.Label2.Text = "Only " & trial_days_left & " days left in your free trial. Buy ALL Apps with 1 master key at 1 low price using links below or visiting http://www.notesvendor.example"
            maxlimit.ShowDialog()
        End If
    End Sub

    ''' <summary>
    ''' Derives the 8-byte Key from a password. Its ASCII bytes go into an 8-byte buffer whose
    ''' unused bytes stay zero, the buffer is hashed with SHA-1, and the first 8 of the 20 hash
    ''' bytes are kept.
    ''' </summary>
    Sub CreateKey(ByVal strKey As String)
        ' Create a byte array of required size.
        Dim bytePW(7) As Byte
        ' Get all bytes for the string.
        Dim enc As New ASCIIEncoding()
        ' A string longer than 8 characters does not fit bytePW, and GetBytes throws; non-ASCII
        ' characters are encoded as "?".
        enc.GetBytes(strKey, 0, strKey.Length, bytePW, 0)
        ' Get the hash.
        Dim objSHA As New SHA1CryptoServiceProvider()
        Dim hashBytes() As Byte
        hashBytes = objSHA.ComputeHash(bytePW)
        ' Copy the first 8 bytes.
        Dim i As Integer
        For i = 0 To 7
            Key(i) = hashBytes(i)
        Next
    End Sub

    ''' <summary>
    ''' Asks for a new password only while key/pwd.txt is absent. An empty entry or a mismatched
    ''' confirmation sets password to "123" in memory without saving it. An entry over 8 characters
    ''' is refused with a message. Only a matching confirmation reaches save_password.
    ''' </summary>
    Private Sub set_pass()

        Dim confirm_password As String

        If Not File.Exists(dirv3 & "key/pwd.txt") Then

            password = InputBox("Password cannot be reset (used for data encryption), so please also WRITE in a safe place." & Chr(13) & "Create New Password (maximum of 8 characters):", "Enter Password", "")

            If password = "" Then
                password = "123"
                MsgBox("Password defaulted to 123 . Please make a note for subsequent access")
            Else
                ' Up to 8 characters are accepted, which matches the 8-byte buffer in CreateKey.
                If password.Length > 8 Then
                    MsgBox("Password has to be less than 8 characters")

                Else
                    confirm_password = InputBox("Enter password Again:", "Confirm Password", "")

                    If Not confirm_password = password Then
                        password = "123"
                        MsgBox("Confirm password didn't match. Password defaulted to 123 . Please make a note for subsequent access")
                    Else
                        save_password()
                    End If
                End If
            End If
        Else
            MsgBox("Password already exists and cannot be reset for security reasons")

        End If


    End Sub

    ''' <summary>
    ''' Writes the Base64 of the derived Key, not the password text, to key/pwd.txt, then hands the
    ''' password to both dts forms. CreateKey runs just before the write because Key otherwise holds
    ''' whatever was derived last.
    ''' </summary>
    Sub save_password()

        subs.cd(dirv3 & "key/")
        Dim fs As New FileStream(dirv3 & "key/pwd.txt", FileMode.OpenOrCreate, FileAccess.Write)
        Dim sw As New StreamWriter(fs)
        CreateKey(password)
        sw.WriteLine(Convert.ToBase64String(Key))
        sw.Close()
        fs.Close()
        MsgBox("Your password has been set to: " & password & ". Please write it in a safe place. Application will prompt for password upon startup.")
        dts.password = password
        dts1.password = password

    End Sub
End Class
