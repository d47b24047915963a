''' <summary>
''' Unlock dialog that lets a trial continue past its limit in one of three ways. The first is an
''' 11-digit purchase key checked against a ratio from dts and kept in key.txt. The others are a
''' daily or a monthly code, each stored as an empty file named after it under Applist.dirv3 and
''' then judged by Applist. Links open purchase and code pages in the default browser. Each accepted
''' route closes the form, and each refusal leaves it open.
''' </summary>
Public Class maxlimit
    Dim cr_time As DateTime

    ''' <summary>
    ''' While key.txt exists, its stored key is checked on every press and the text in TextBox2 is
    ''' ignored. Only a typed key that passes is written to the file.
    ''' </summary>
    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        Dim key As String
        'checking for stored subscriber keycode
        If System.IO.File.Exists(dts.subdirkey & "key.txt") Then

            Dim DFS As New System.IO.FileStream(dts.subdirkey & "key.txt", IO.FileMode.Open, IO.FileAccess.Read)
            Dim srr As New System.IO.StreamReader(DFS)
            srr.BaseStream.Seek(0, IO.SeekOrigin.Begin)
            key = srr.ReadLine

            'Closure

            srr.Close()
            DFS.Close()
        Else
            key = TextBox2.Text
        End If
        ' The key must be 11 characters that IsNumeric accepts. The first five become key_id and
        ' the last six the checksum, each converted to Integer, so leading zeros drop: 12345000123
        ' gives key_id 12345 and chk_sum 123.
        If IsNumeric(key) AndAlso key.Length = 11 Then
            Dim key_id As Integer = key.Substring(0, 5)
            Dim chk_sum As Integer = key.Substring(5, 6)
            ' The expected checksum is key_id scaled by dts.key_num / dts.key_den with floating
            ' division. It is then converted to Integer by rounding to nearest with halves to
            ' even, so 18517.5 becomes 18518. Only an exact match passes.
            Dim chk_sumc As Integer = (key_id * dts.key_num / dts.key_den)
            If chk_sumc.Equals(chk_sum) = False Then
                MsgBox("Invalid key. Try again.")
                Return
            End If
            If Not System.IO.File.Exists(dts.subdirkey & "key.txt") Then
                Dim DFS1 As New System.IO.FileStream(dts.subdirkey & "key.txt", IO.FileMode.OpenOrCreate, IO.FileAccess.Write)
                Dim srr1 As New System.IO.StreamWriter(DFS1)

                srr1.WriteLine(key)
                'Closure
                srr1.Close()
                DFS1.Close()

            End If
            ' Only the purchase-key route sets dts.max_allowed; every refusal returns before this
            ' line.
            dts.max_allowed = 20000
            MsgBox("Key accepted")
            Me.Close()
        Else
            MsgBox("Invalid key. Try again.")
        End If

    End Sub

    Private Sub LinkLabel4_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel4.LinkClicked
        System.Diagnostics.Process.Start("http://www.vendor-site.example/paymentsale.aspx?src=buy_purchase_key")
    End Sub

    Private Sub LinkLabel2_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel2.LinkClicked
        Me.Close()
    End Sub

    Private Sub maxlimit_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The title names the app folder the limit belongs to. The purchase key box is cleared on
        ' load so an earlier entry is not shown again.
        Me.Text = "Need an unlock code to continue - for " & dts.app_folder
        TextBox2.Text = ""
    End Sub
    ''' <summary>
    ''' Stores in cr_time the oldest creation time under subdir. It starts from the folder's own
    ''' time and lowers it for each file in any subfolder that is older. GetFiles throws if subdir
    ''' does not exist.
    ''' </summary>
    Sub check_time_expiry(ByVal subdir As String)
        cr_time = System.IO.Directory.GetCreationTime(subdir)
        Dim folderroot As New System.IO.DirectoryInfo(subdir)
        Dim foundFiles As System.IO.FileInfo() = folderroot.GetFiles("*.*", IO.SearchOption.AllDirectories)
        For Each foundfile As System.IO.FileInfo In foundFiles
            If foundfile.CreationTime < cr_time Then
                cr_time = foundfile.CreationTime
            End If
        Next
    End Sub

    Private Sub LinkLabel1_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs)
        System.Diagnostics.Process.Start("http://www.vendor-site.example/paymentsale.aspx?src=extend_trial_max")
        Me.Close()
    End Sub

    Private Sub LinkLabel16_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel16.LinkClicked
        System.Diagnostics.Process.Start("http://www.vendor-site.example/paymentsale.aspx?src=subscription_max")
    End Sub

    Private Sub LinkLabel3_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel3.LinkClicked
        System.Diagnostics.Process.Start("http://www.vendor-site.example/Login_required/subscriber_key.aspx?src=max")
    End Sub

    ''' <summary>
    ''' Opens the daily code page with days set to the number of files in key_number_day, that is
    ''' the day codes entered so far; three stored codes give days=3. Subfolders are not counted.
    ''' </summary>
    Private Sub LinkLabel1_LinkClicked_1(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel1.LinkClicked
        Dim subdirs() As String
        subs.cd(Applist.dirv3 & "key_number_day")
        subdirs = System.IO.Directory.GetFiles(Applist.dirv3 & "key_number_day/")
        Dim subtotal As Integer
        subtotal = subdirs.Count
        System.Diagnostics.Process.Start("http://www.vendor-site.example/dailycode.aspx?src=maxlimit&days=" & subtotal)
    End Sub

    Private Sub Button41_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button41.Click
        Dim key As String
        key = TextBox1.Text
        ' Any non-empty text compares greater than the empty string, so only an empty box is
        ' rejected. The code is used as a file name exactly as typed.
        If key > "" Then
            subs.cd(Applist.dirv3 & "key_number_day")
            'Check for already existing key
            If System.IO.File.Exists(Applist.dirv3 & "key_number_day/" & key & ".txt") = False Then
                System.IO.File.Create(Applist.dirv3 & "key_number_day/" & key & ".txt")
                ' The verdict is read from Applist.sub_valid_day right after this call.
                Applist.check_subscription_codes_day()
                If Applist.sub_valid_day Then
                    MsgBox("Code accepted for today or code already existed, you will need to get a new code each day")
                    Me.Close()
                Else
                    MsgBox("Invalid code for today,you will need to get a new code for today from vendor-site.example")
                End If
            Else
                MsgBox("Code already exists.")
            End If

        Else
            MsgBox("Please enter the 1 day unlock key in the box on the left and click Apply again")
        End If

    End Sub

    ''' <summary>
    ''' Monthly counterpart of Button41_Click: the same steps against key_number, using
    ''' Applist.check_subscription_codes and Applist.sub_valid.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Dim key As String
        key = TextBox3.Text
        If key > "" Then
            subs.cd(Applist.dirv3 & "key_number")
            'Check for already existing key
            If System.IO.File.Exists(Applist.dirv3 & "key_number/" & key & ".txt") = False Then
                System.IO.File.Create(Applist.dirv3 & "key_number/" & key & ".txt")
                Applist.check_subscription_codes()
                If Applist.sub_valid Then
                    MsgBox("Code accepted for this month or code already existed, you will need to get a new code each month by clicking the Existing subscribers link")
                    Me.Close()
                Else
                    MsgBox("Invalid code for this month,you will need to get a new code for this month by clicking the Existing subscribers link")
                End If
            Else
                MsgBox("Code already exists.")
            End If

        Else
            MsgBox("Please enter the monthly unlock key in the box on the left and click Apply again")
        End If

    End Sub
End Class
