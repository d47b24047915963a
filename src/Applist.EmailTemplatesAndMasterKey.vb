Imports System.IO

Partial Public Class Applist
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Opens the purchase page in the default browser through the shell.
    ''' </summary>
    Private Sub LinkLabel1_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel1.LinkClicked
        System.Diagnostics.Process.Start("http://www.vendor-site.example/paymentsale.aspx?src=app_mainlink")
    End Sub

    ''' <summary>
    ''' Opens the email templates app. It makes sure the app's folder under dir exists and records
    ''' the active app in dts and dts1. It then opens the app only if the master key, its own key
    ''' file or the shared trial allows it; otherwise the expired-trial dialog is shown.
    ''' </summary>
    Private Sub Button41_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button41.Click
        ' Emptied because this app is not one of the hyphen-named note apps that check_trial
        ' parses.
        dts.main_app = ""
        Dim formdir As String = dir & "Email Templates Mgmt/"
        Dim formdirkey As String = formdir & "key/"

        ' An older copy in a fixed folder on C: is moved into place before any new folder is made,
        ' so existing data is kept. first_time_install is flagged only when neither folder exists.
        If Not Directory.Exists(formdir) Then


            If Directory.Exists("C:/EvraNo Email Templates/") Then
                Directory.Move("C:/EvraNo Email Templates/", formdir)
                subs.cd(formdirkey)
            Else
                ECCM_Main.first_time_install = True
                subs.cd(formdir)
                subs.cd(formdirkey)
            End If

        End If
        dts1.online_app_id = 7
        dts1.app_name = "Email Templates Mgmt"
        dts.app_folder = "Email Templates Mgmt"
        ' Order matters: check_master_key first resets valid_key to False, and each later check
        ' runs only if the earlier ones failed. check_trial_period can still grant access while
        ' the trial lasts.
        check_master_key()
        If valid_key = False Then
            check_key_oneapp(formdir, 89, 57, "Email Templates Mgmt")
        End If

        If valid_key = False Then
            Me.check_trial_period()
        End If
        If valid_key = True Then
            ECCM_Main.ShowDialog()

        Else

            maxlimit.Label2.Text = "Your trial period has expired. Buy ALL apps in this bundle at 1 low price using links below or visiting http://www.vendor-site.example"

            maxlimit.ShowDialog()


        End If

    End Sub

    Private Sub LinkLabel2_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel2.LinkClicked
        enter_master_key()
    End Sub

    ''' <summary>
    ''' Stores a master key once. The input must be 11 digits whose last six equal the first five
    ''' times 97 divided by 76, rounded by CInt. Once key/mkey.txt exists it is never overwritten.
    ''' </summary>
    Private Sub enter_master_key()

        If Not File.Exists(dirv3 & "key/mkey.txt") Then
            Dim temp_str As String


            temp_str = InputBox("Please enter your master key", "Please enter your master key")

            If IsNumeric(temp_str) = True And temp_str.Length = 11 Then
                Dim enter_key_temp1 As Integer = temp_str.Substring(0, 5)
                Dim enter_key_temp2 As Integer = temp_str.Substring(5, 6)
                If Not CInt(enter_key_temp1 * 97 / 76).Equals(enter_key_temp2) Then
                    MsgBox("Invalid key. Try again.")

                ElseIf Not File.Exists(dirv3 & "key/mkey.txt") Then

                    ' The key is saved exactly as typed, and check_master_key later rereads only
                    ' its first line with the same formula. The dirv3 key folder must already
                    ' exist, or FileStream throws.
                    Dim fs As New FileStream(dirv3 & "key/mkey.txt", FileMode.OpenOrCreate, FileAccess.Write)
                    Dim sw As New StreamWriter(CType(fs, Stream))
                    sw.WriteLine(temp_str)
                    sw.Close()
                    fs.Close()
                    MsgBox("Key accepted")
                End If
            Else
                MsgBox("Invalid key. Try again.")

            End If
        Else
            MsgBox("Master key already exists, cannot be overwritten")
        End If
    End Sub

End Class
