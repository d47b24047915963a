Imports System.Security.Cryptography
Imports System.Text
Imports System.IO
Imports System.IO.IsolatedStorage
Imports Microsoft.Win32

Partial Public Class Applist_buttons
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' dir is the parent that check_trial joins to the text after the hyphen in dts.main_app to
    ''' form dts.subdir and dts.subdirkey, and dirv3 is the base for the settings, print and key
    ''' folders. Both are joined by plain concatenation, so each has to end with a separator.
    ''' </summary>
    Public dir, dirv3 As String
    ''' <summary>
    ''' CreateKey writes eight bytes into this array by index, so it has to hold at least eight
    ''' elements before save_password runs.
    ''' </summary>
    Public Key() As Byte
    Public password As String
    Dim valid_key As Boolean
    Public app_name As String
    Public main_dir, dirv3_old, photo_dir, photo_data_dir As String
    Public continue_status, first_time_install, photo_first_time As Boolean

    ''' <summary>
    ''' Copies the app's folder, name, key factors and print path onto both dts and dts1, makes sure
    ''' the app folders exist, then lets check_key set dts.max_allowed. The stage files are made
    ''' through set_stages, and a workflow dialog opened, only when that value stays 20000.
    ''' </summary>
    Public Sub check_trial(key_num, key_den)
        ' The file prompt sits in the ElseIf branch, so it appears only once enc_disp_off.txt
        ' exists, and no call shows both dialogs.
        If Not IO.File.Exists(dirv3 & "settings/enc_disp_off.txt") Then
            prompt_enc.ShowDialog()
        ElseIf Not IO.File.Exists(dirv3 & "settings/file_disp_off.txt") Then
            prompt_file.ShowDialog()
        End If
        ' dts.main_app is split at its first hyphen. app_folder keeps everything after the hyphen,
        ' and app_name drops both the hyphen and the one character before it. "Health Records -
        ' Home" gives app_name "Health Records" and app_folder " Home". With no hyphen, IndexOf
        ' returns -1, and the resulting length of -2 makes Substring throw.
        dts.app_folder = dts.main_app.ToString.Substring(dts.main_app.ToString.IndexOf("-") + 1)
        dts.LabelApp.Text = dts.app_folder
        dts.app_name = dts.main_app.ToString.Substring(0, (dts.main_app.ToString.IndexOf("-") - 1))
        dts.key_num = key_num
        dts.key_den = key_den
        dts.subdir = dir & dts.main_app.ToString.Substring(dts.main_app.ToString.IndexOf("-") + 1) & "/"
        dts.subdirkey = dir & dts.main_app.ToString.Substring(dts.main_app.ToString.IndexOf("-") + 1) & "/key/"
        dts.maindirprint = dirv3 & "print/"

        dts1.main_app = dts.main_app
        dts1.app_folder = dts.main_app.ToString.Substring(dts.main_app.ToString.IndexOf("-") + 1)
        dts1.LabelApp.Text = dts1.app_folder
        dts1.app_name = dts.main_app.ToString.Substring(0, (dts.main_app.ToString.IndexOf("-") - 1))
        dts1.key_num = key_num
        dts1.key_den = key_den
        dts1.subdir = dir & dts.main_app.ToString.Substring(dts.main_app.ToString.IndexOf("-") + 1) & "/"
        dts1.subdirkey = dir & dts.main_app.ToString.Substring(dts.main_app.ToString.IndexOf("-") + 1) & "/key/"
        dts1.maindirprint = dirv3 & "print/"

        If Not System.IO.Directory.Exists(dts.subdir) Then
            If System.IO.Directory.Exists("C:/" & dts.app_folder) Then
                System.IO.Directory.Move("C:/" & dts.app_folder, dts.subdir)
                subs.cd(dts.subdirkey)
            Else
                subs.cd(dts.subdir)
                subs.cd(dts.subdirkey)
            End If
        End If


        subs.cd(dts.subdir & "enc")
        subs.cd(dts1.subdirkey & "todo")
        subs.cd(dts1.subdirkey & "done")

        valid_key = False
        check_key()


        ' check_key leaves 20000 while the trial lasts or when key.txt passes, and sets -1
        ' otherwise, which skips the stages and the dialogs.
        If dts.max_allowed = 20000 Then
            valid_key = True
            set_stages(dts.app_name)
            If dts1.app_folder.Substring(0, 14) = "EvraNo Cus" Then
                If Not System.IO.File.Exists(dts1.subdirkey & "temp.xml") Then
                    Custom.ShowDialog()
                    get_custom_button_names()
                    refresh_custom_button_names()
                Else
                    workflow_stages.ShowDialog()
                End If
            Else
                workflow_stages.ShowDialog()
            End If


        End If

    End Sub


    ''' <summary>
    ''' The trial start is the earliest of the folder's creation time and the last-write time of
    ''' each .xml file in subdir and in subdir/enc, so an old data file moves the start back.
    ''' Suppose the folder was made on day 10 and an .xml file was last written on day 1: the trial
    ''' starts on day 1, and on day 9 at the same time of day 8 days have passed, which exceeds
    ''' trial_days of 7.
    ''' </summary>
    Public Sub check_key()
        dts.max_allowed = 20000
        Dim trial_days As Integer = 7

        dts.trial_days = trial_days
        Dim dte As Date = System.IO.Directory.GetCreationTime(dts.subdir)
        Dim DirInfo As New System.IO.DirectoryInfo(dts.subdir)
        Dim FileList As IO.FileInfo() = DirInfo.GetFiles("*.xml")
        Dim fi As IO.FileInfo

        For Each fi In FileList
            If fi.LastWriteTime < dte Then
                dte = fi.LastWriteTime
            End If
        Next


        If System.IO.Directory.Exists(dts.subdir & "enc") Then
            Dim DirInfoenc As New System.IO.DirectoryInfo(dts.subdir & "enc")
            Dim FileListenc As IO.FileInfo() = DirInfoenc.GetFiles("*.xml")
            Dim fienc As IO.FileInfo
            For Each fienc In FileListenc
                If fienc.LastWriteTime < dte Then
                    dte = fienc.LastWriteTime
                End If
            Next
        End If


        valid_key = True
        If DateDiff("d", dte, Now) > trial_days Then
            dts.max_allowed = -1

            Dim key1 As String
            If System.IO.File.Exists(dts.subdirkey & "key.txt") Then

                Dim streamkey As New System.IO.FileStream(dts.subdirkey & "key.txt", System.IO.FileMode.Open, System.IO.FileAccess.Read)
                Dim keystream As New System.IO.StreamReader(streamkey)
                keystream.BaseStream.Seek(0, System.IO.SeekOrigin.Begin)
                key1 = keystream.ReadLine
                keystream.Close()
                streamkey.Close()

                ' x1 is the first five digits and x2 the last six. The key passes when x1 *
                ' key_num / key_den, converted to Integer by rounding to even, equals x2. With
                ' key_num 3 and key_den 2, "12345018518" gives 18517.5, which rounds to 18518 and
                ' matches.
                If IsNumeric(key1) AndAlso key1.Length = 11 Then
                    Dim x1 As Integer = key1.Substring(0, 5)
                    Dim x2 As Integer = key1.Substring(5, 6)

                    Dim y As Integer = (x1 * dts.key_num) / dts.key_den
                    If Not y.Equals(x2) Then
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
                MsgBox(trial_days & " day Trial version has expired for this App." & vbCr & vbCr & _
                "Please purchase an unlock key from http://www.EvraNo.com")

                maxlimit.ShowDialog()
            End If
        End If
    End Sub


    ''' <summary>
    ''' Copies the ASCII bytes of strKey into a zero-filled 8-byte buffer, hashes all 8 bytes with
    ''' SHA-1, and keeps the first 8 of the 20 hash bytes. "abc" is hashed as three bytes plus five
    ''' zeros. More than 8 characters makes GetBytes throw, and set_pass keeps longer entries from
    ''' reaching this call.
    ''' </summary>
    Public Sub CreateKey(ByVal strKey As String)

        Dim HashBytes() As Byte
        Dim tempBytes(7) As Byte
        Dim Enc As New System.Text.ASCIIEncoding

        Dim intOffset As Integer = 0
        Enc.GetBytes(strKey, intOffset, strKey.Length, tempBytes, intOffset)

        Dim HashFrmwk As New System.Security.Cryptography.SHA1CryptoServiceProvider

        HashBytes = HashFrmwk.ComputeHash(tempBytes)

        intOffset = 0

        Do
            Me.Key(intOffset) = HashBytes(intOffset)
            intOffset += 1
        Loop While intOffset < 8


    End Sub

    ''' <summary>
    ''' Runs only while pwd.txt is absent. An empty entry, which is also what a cancelled InputBox
    ''' returns, is refused, as is one over 8 characters. A second, matching entry is required
    ''' before save_password runs.
    ''' </summary>
    Private Sub set_pass()
        If Not IO.File.Exists(dirv3 & "key/pwd.txt") Then
            password = InputBox("Note:- Once created this password cannot be reset since it will also be used for data encryption." & Chr(13) & "Create New Password (maximum of 8 characters):", "Enter Password")

            If password = "" Then
                MsgBox("No password created")
            ElseIf password.Length > 8 Then
                MsgBox("Password has to be less than 8 characters")
            Else
                Dim Password2 As String = InputBox("Enter password Again:", "Confirm Password")
                If Password2 <> password Then
                    MsgBox("Passwords do not match. No password set.")
                Else
                    save_password()
                End If
            End If
        Else
            MsgBox("Password already exists and cannot be reset for security reasons")
        End If
    End Sub

    ''' <summary>
    ''' Stores the Base64 form of the 8-byte Key, 12 characters ending in one "=", as the file's
    ''' only line.
    ''' </summary>
    Private Sub save_password()
        subs.cd(dirv3 & "key/")
        Dim streamSave As New System.IO.FileStream(dirv3 & "key/pwd.txt", IO.FileMode.OpenOrCreate, IO.FileAccess.Write)
        Dim writer As New System.IO.StreamWriter(streamSave)

        CreateKey(password)
        writer.WriteLine(System.Convert.ToBase64String(Me.Key))
        writer.Close()
        streamSave.Close()
        MsgBox("Your password has been set to: " & password & ". Please write it in a safe place. Application will prompt for password upon startup." & Chr(13) & " This password barrier upon startup of application provides security from a casual user but can be bypassed by an expert. For enhanced security of data, use the encryption of data records feature.")
        dts.password = password
        dts1.password = password
    End Sub

End Class
