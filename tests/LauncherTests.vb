''' <summary>
''' Drives the launcher form through first and later starts, its menus, links and app buttons, and
''' checks the modal dialogs each action raises. Each test queues the expected dialog kinds on a
''' Dialogs instance before the click, because answers are taken in order as dialogs appear and a
''' click only returns once its dialogs are closed. Afterwards, d.Seen holds every dialog's text,
''' and d.Failures records any dialog of the wrong kind, any answer that threw, and any assertion
''' that failed inside an answer. The tests then check files under app.dirv3 and app.dir.
''' StartWithoutTips and Opened set up and run the common case of opening an app with its tips
''' switched off.
''' </summary>
Public Class LauncherTests

    <Fact>
    Public Sub First_start_creates_the_folders_and_password_and_shows_the_launcher()
        Ui.Run(Sub()
                   Using d As New Dialogs
                       Dim app = FirstStart(d, "abc12")
                       Assert.Empty(d.Failures)
                       ' Pending counts answers still queued. Zero, together with an empty
                       ' Failures list, means every expected dialog appeared as the right kind and
                       ' in the right order.
                       Assert.Equal(0, d.Pending)
                       ' app.dirv3 is joined to the names without a separator, so it must end in
                       ' one, as "key/pwd.txt" below also requires.
                       For Each folder In {"customnames", "settings", "print", "key"}
                           ' Passing the folder as the message makes a failure name the missing
                           ' folder.
                           Assert.True(Directory.Exists(app.dirv3 & folder), folder)
                       Next
                       Assert.True(File.Exists(app.dirv3 & "key/pwd.txt"))
                       Assert.True(app.Visible)
                       Assert.Equal("abc12", dts.password)
                   End Using
               End Sub)
    End Sub

    <Fact>
    Public Sub Later_start_ends_on_a_wrong_password_and_opens_on_the_right_one()
        Ui.Run(Sub()
                   Using d As New Dialogs
                       ' Only the launcher is closed; the folders and key/pwd.txt made by the
                       ' first start stay on disk for the starts that follow.
                       FirstStart(d, "abc12").Close()
                       Dim app = LaterStart(d, "wrong", "MsgBox")
                       Assert.Empty(d.Failures)
                       ' A message box is recorded by its own text with no prefix, so the whole
                       ' message can be matched exactly.
                       Assert.Contains("Incorrect Password, Application Terminating", d.Seen)
                       Assert.False(app.continue_status)
                       Assert.False(app.Visible)
                       app = LaterStart(d, "abc12")
                       Assert.Empty(d.Failures)
                       Assert.True(app.continue_status)
                       Assert.True(app.Visible)
                       Assert.Equal("abc12", dts.password)
                   End Using
               End Sub)
    End Sub

    ' Ticks "do not show again" on a tip (prompt_enc / prompt_file) and presses OK.
    Private Shared Sub TipOff(ByVal f As Form)
        ' All walks Controls depth-first, adding each control before its children. So First here
        ' depends on the tip form's control order.
        Dialogs.All(Of CheckBox)(f).First().Checked = True
        Dialogs.All(Of Button)(f).First().PerformClick()
    End Sub

    ' maxlimit's message label shows its whole text inside the dialog, clear of the other controls.
    Private Shared Sub AssertReadable(ByVal f As Form)
        ' The cast throws for any form other than maxlimit. Inside an answer action, that
        ' exception, like a failed Assert, is caught by Reply and lands in d.Failures instead of
        ' stopping the test.
        Dim l = CType(f, maxlimit).Label2
        Assert.True(f.ClientRectangle.Contains(l.Bounds), l.Bounds.ToString())
        ' Measuring with the label's width and a height of 0 wraps the text at word breaks. If it
        ' takes 3 lines of 15 pixels, the label must be at least 45 pixels tall.
        Assert.True(TextRenderer.MeasureText(l.Text, l.Font, New Drawing.Size(l.Width, 0), TextFormatFlags.WordBreak).Height <= l.Height, l.Text)
        ' Only the dialog's direct children are checked for overlap, not controls nested inside
        ' containers.
        For Each c As Control In f.Controls
            If c IsNot l Then Assert.False(c.Bounds.IntersectsWith(l.Bounds), c.Name)
        Next
    End Sub

    <Fact>
    Public Sub Password_menu_and_help_items_show_their_dialogs()
        Ui.Run(Sub()
                   Using d As New Dialogs
                       Dim app = FirstStart(d, "abc12")
                       ' One answer per menu click. Each PerformClick blocks in its message box
                       ' until the timer answers it, so d.Seen is filled before the checks below.
                       d.Answer("MsgBox") : d.Answer("MsgBox") : d.Answer("MsgBox")
                       app.SetPasswordToolStripMenuItem.PerformClick()
                       app.HelpToolStripMenuItem1.PerformClick()
                       app.CustomAppsToolStripMenuItem.PerformClick()
                       Assert.Contains("Password already exists and cannot be reset for security reasons", d.Seen)
                       Assert.Contains(d.Seen, Function(t) t.StartsWith("After you set a password, the password cannot be reset"))
                       Assert.Contains(d.Seen, Function(t) t.StartsWith("Custom Apps allow you to store your data your way."))
                       ' With the password file gone, the same menu item opens the password_set
                       ' form instead of the "already exists" message.
                       File.Delete(app.dirv3 & "key/pwd.txt")
                       d.Answer("password_set")
                       app.SetPasswordToolStripMenuItem.PerformClick()
                       Assert.Equal(0, d.Pending)
                       Assert.Empty(d.Failures)
                   End Using
               End Sub)
    End Sub

    <Fact>
    Public Sub Opening_an_app_shows_the_tips_the_trial_and_the_category_grid()
        Ui.Run(Sub()
                   Using d As New Dialogs
                       Dim app = FirstStart(d, "abc12")
                       Dim trial As String = Nothing
                       d.Answer("prompt_enc", AddressOf TipOff)
                       d.Answer("maxlimit", Sub(f)
                                                ' The label text is copied out because the form is
                                                ' closed before the test checks it.
                                                trial = CType(f, maxlimit).Label2.Text
                                                AssertReadable(f)
                                                f.Close()
                                            End Sub)
                       d.Answer("DTS_grid")
                       app.Button1.PerformClick()
                       Assert.StartsWith("Only 30 days left in your free trial.", trial)
                       Assert.True(File.Exists(app.dir & "DeskTop Health Records/key/stages/010-Doctors Visits.xml"))
                       ' The second opening shows the file tip instead of the encryption tip,
                       ' which was switched off above. By the third opening, both tips are off.
                       d.Answer("prompt_file", AddressOf TipOff) : d.Answer("maxlimit") : d.Answer("DTS_grid")
                       app.Button1.PerformClick()
                       d.Answer("maxlimit") : d.Answer("DTS_grid")
                       app.Button1.PerformClick()
                       Assert.Equal(0, d.Pending)
                       Assert.Empty(d.Failures)
                   End Using
               End Sub)
    End Sub

    <Fact>
    Public Sub A_custom_app_defines_its_template_and_the_button_shows_its_name()
        Ui.Run(Sub()
                   Using d As New Dialogs
                       Dim app = FirstStart(d, "abc12")
                       ' Fills the app name and the three required fields, then presses Button1 to
                       ' create the template.
                       Dim define = Sub(f As Form)
                                        Dim c = CType(f, Custom)
                                        c.TextBox14.Text = "My Books"
                                        c.TextBox1.Text = "Title" : c.TextBox2.Text = "Author" : c.TextBox3.Text = "Year"
                                        c.Button1.PerformClick()
                                    End Sub
                       ' An optional field that begins with a digit is refused first.
                       Dim digitFirst = Sub(f As Form)
                                            ' The first attempt is refused because TextBox4 starts
                                            ' with a digit. The second, with TextBox4 cleared,
                                            ' succeeds; these answer the two MsgBox entries queued
                                            ' below.
                                            CType(f, Custom).TextBox4.Text = "2nd Author" : define(f)
                                            CType(f, Custom).TextBox4.Text = "" : define(f)
                                        End Sub
                       ' The encryption tip is closed without ticking its box, so it appears again
                       ' when Button32 is opened.
                       d.Answer("prompt_enc") : d.Answer("maxlimit") : d.Answer("Custom", digitFirst) : d.Answer("MsgBox") : d.Answer("MsgBox") : d.Answer("DTS_grid")
                       app.Button31.PerformClick()
                       Assert.Contains("First 3 data fields and Name of App are required, and no field can begin with a number.", d.Seen)
                       Assert.Contains("Template successfully created. Click Ok, then start adding data.", d.Seen)
                       Assert.Equal("My Books", app.Button31.Text)
                       ' Button31's name goes to name1.txt and its template to "Custom 1";
                       ' Button32 below uses "Custom 2".
                       Assert.Equal("My Books", File.ReadAllText(app.dirv3 & "customnames/name1.txt"))
                       Assert.True(File.Exists(app.dir & "EvraNo Custom 1/key/temp.xml"))
                       ' Custom closed without a template: the record form (dts1) asks for it when it opens.
                       d.Answer("prompt_enc") : d.Answer("maxlimit") : d.Answer("Custom")
                       d.Answer("DTS_grid", Sub(f)
                                                ' "Add Record" opens dts1, which first opens Custom
                                                ' for the missing template. The Custom, MsgBox and
                                                ' dts1 answers after this are for those nested
                                                ' dialogs.
                                                Ui.Click(Dialogs.All(Of LinkLabel)(f).First(Function(l) l.Text = "Add Record"))
                                                f.Close()
                                            End Sub)
                       d.Answer("Custom", define) : d.Answer("MsgBox") : d.Answer("dts1")
                       app.Button32.PerformClick()
                       Assert.Equal("My Books", app.Button32.Text)
                       Assert.True(File.Exists(app.dir & "EvraNo Custom 2/key/temp.xml"))
                       Assert.Equal(0, d.Pending)
                       Assert.Empty(d.Failures)
                   End Using
               End Sub)
    End Sub

    <Fact>
    Public Sub Master_key_entry_refuses_an_invalid_key_and_never_overwrites_one()
        Ui.Run(Sub()
                   Using d As New Dialogs
                       Dim app = FirstStart(d, "abc12")
                       ' Both entered keys are refused, each with a message box.
                       d.Answer("InputBox", Sub(f) Dialogs.Type(f, "12345000001")) : d.Answer("MsgBox")
                       d.Answer("InputBox", Sub(f) Dialogs.Type(f, "1234")) : d.Answer("MsgBox")
                       Ui.Click(app.LinkLabel2)
                       Ui.Click(app.LinkLabel2)
                       Assert.False(File.Exists(app.dirv3 & "key/mkey.txt"))
                       ' Once mkey.txt exists, the link shows only a message box. If an InputBox
                       ' opened, it would not match the queued "MsgBox" and would be recorded in
                       ' Failures.
                       File.WriteAllText(app.dirv3 & "key/mkey.txt", "12345000001")
                       d.Answer("MsgBox")
                       Ui.Click(app.LinkLabel2)
                       ' Filtering on these prefixes ignores the texts of the InputBoxes and of
                       ' any other dialogs.
                       Assert.Equal({"Invalid key. Try again.", "Invalid key. Try again.", "Master key already exists, cannot be overwritten"}, d.Seen.Where(Function(t) t.StartsWith("Invalid") OrElse t.StartsWith("Master")))
                       Assert.Equal(0, d.Pending)
                       Assert.Empty(d.Failures)
                   End Using
               End Sub)
    End Sub

    <Fact>
    Public Sub The_unlock_dialog_refuses_a_wrong_app_key_and_answers_day_and_month_codes()
        Ui.Run(Sub()
                   Using d As New Dialogs
                       Dim app = FirstStart(d, "abc12")
                       d.Answer("prompt_enc")
                       d.Answer("maxlimit", Sub(f)
                                                Dim m = CType(f, maxlimit)
                                                m.TextBox1.Text = "12345678901"
                                                ' Pressing Button41 twice with the same text gives
                                                ' the first two expected messages. Button1 gives the
                                                ' month message, and Button3 gives the key message.
                                                m.Button41.PerformClick()
                                                m.Button41.PerformClick()
                                                m.TextBox3.Text = "12345678901"
                                                m.Button1.PerformClick()
                                                m.TextBox2.Text = "12345000001"
                                                m.Button3.PerformClick()
                                                m.Close()
                                            End Sub)
                       For i = 1 To 4
                           d.Answer("MsgBox")
                       Next
                       d.Answer("DTS_grid")
                       app.Button1.PerformClick()
                       ' Non-message-box forms are recorded as "Name: Text | labels", so the
                       ' maxlimit entry starts with its name. The next four entries are the
                       ' messages raised from inside it.
                       Dim messages = d.Seen.Skip(d.Seen.IndexOf(d.Seen.First(Function(t) t.StartsWith("maxlimit"))) + 1).Take(4)
                       Assert.Equal({"Invalid code for today,you will need to get a new code for today from vendor-site.example", "Code already exists.",
                                     "Invalid code for this month,you will need to get a new code for this month by clicking the Existing subscribers link",
                                     "Invalid key. Try again."}, messages)
                       ' No key.txt is written for the refused key.
                       Assert.False(File.Exists(app.dir & "DeskTop Health Records/key/key.txt"))
                       Assert.Equal(0, d.Pending)
                       Assert.Empty(d.Failures)
                   End Using
               End Sub)
    End Sub

    <Fact>
    Public Sub About_shows_the_product()
        Ui.Run(Sub()
                   Using d As New Dialogs
                       Dim app = FirstStart(d, "abc12")
                       ' Pressing OKButton closes the box through its own button instead of
                       ' through Close.
                       d.Answer("AboutBox1", Sub(f) CType(f, AboutBox1).OKButton.PerformClick())
                       app.AboutToolStripMenuItem.PerformClick()
                       ' AboutBox1 is recorded as its name, its title, and then its non-empty
                       ' label texts joined by " | ".
                       Assert.Contains(d.Seen, Function(t) t.StartsWith("AboutBox1: About Data Tracking Apps | Data Tracking Apps"))
                       Assert.Equal(0, d.Pending)
                       Assert.Empty(d.Failures)
                   End Using
               End Sub)
    End Sub

    ' Under Mono, Process.Start(url) throws Win32Exception ("Cannot find the specified file", no URL in it);
    ' the stack shows the handler got as far as handing its URL to Process.Start.
    Private Shared Sub AssertHandsUrlOver(ByVal click As Action, ByVal handler As String)
        ' Record.Exception returns the thrown exception, or Nothing if the click threw nothing.
        ' When the handler is reached through reflection, the Win32Exception is the inner
        ' exception.
        Dim ex = Record.Exception(click)
        If TypeOf ex Is Reflection.TargetInvocationException Then ex = ex.InnerException
        Assert.IsType(Of ComponentModel.Win32Exception)(ex)
        ' The pattern requires the frame right after Process.Start(String) to be the named Applist
        ' handler, so that handler itself made the call.
        Assert.Matches("System\.Diagnostics\.Process\.Start \(System\.String fileName\)[^\n]*\n\s*at Data_Tracking_App\.Applist\." & handler & " ", ex.StackTrace)
    End Sub

    <Fact>
    Public Sub Web_links_hand_their_url_to_the_desktop()
        Ui.Run(Sub()
                   Using d As New Dialogs
                       Dim app = FirstStart(d, "abc12")
                       AssertHandsUrlOver(Sub() Ui.Click(app.LinkLabel1), "LinkLabel1_LinkClicked")
                       AssertHandsUrlOver(Sub() Ui.Click(app.LinkLabel9), "LinkLabel9_LinkClicked")
                       AssertHandsUrlOver(Sub() app.PurchaseAnyAppOnSaleToolStripMenuItem.PerformClick(), "PurchaseAnyAppOnSaleToolStripMenuItem_Click")
                       Assert.Empty(d.Failures)
                   End Using
               End Sub)
    End Sub

    ' First start with both tips switched off; the Health Records app's key folder made.
    Private Shared Function StartWithoutTips(ByVal d As Dialogs) As Applist
        Dim app = FirstStart(d, "abc12")
        ' The tests rely on these files being present to switch off the encryption tip and the
        ' file tip.
        File.WriteAllText(app.dirv3 & "settings/enc_disp_off.txt", "")
        File.WriteAllText(app.dirv3 & "settings/file_disp_off.txt", "")
        Directory.CreateDirectory(app.dir & "DeskTop Health Records/key")
        Return app
    End Function

    ' Clicks an app button, answers the dialogs named in kinds in that order (closing them) and returns what was shown.
    Private Shared Function Opened(ByVal d As Dialogs, ByVal b As Button, ByVal ParamArray kinds As String()) As List(Of String)
        ' Seen only grows, so the count taken before the click lets only this click's dialog texts
        ' be returned.
        Dim before = d.Seen.Count
        For Each kind In kinds
            d.Answer(kind, Sub(f)
                               If TypeOf f Is maxlimit Then AssertReadable(f)
                               f.Close()
                           End Sub)
        Next
        b.PerformClick()
        Dim seen = d.Seen.Skip(before).ToList()
        ' A dialog with no answer left is closed but still added to Seen, so an extra dialog would
        ' break this count.
        Assert.Equal(kinds.Length, seen.Count)
        Assert.Empty(d.Failures)
        Return seen
    End Function

    <Fact>
    Public Sub Wrong_keys_in_the_key_files_are_refused_and_the_trial_still_applies()
        Ui.Run(Sub()
                   Using d As New Dialogs
                       Dim app = StartWithoutTips(d)
                       ' A wrong master key is reported first, and the trial still opens the app
                       ' after it.
                       File.WriteAllText(app.dirv3 & "key/mkey.txt", "12345000001")
                       Dim seen = Opened(d, app.Button1, "MsgBox", "maxlimit", "DTS_grid")
                       Assert.Equal("Invalid key.", seen(0))
                       Assert.Contains("Only 30 days left", seen(1))
                       File.Delete(app.dirv3 & "key/mkey.txt")
                       File.WriteAllText(app.dir & "DeskTop Health Records/key/key.txt", "12345000001")
                       seen = Opened(d, app.Button1, "MsgBox", "maxlimit", "DTS_grid")
                       Assert.Equal("Invalid key.", seen(0))
                       Directory.CreateDirectory(app.dir & "IntelliCustomResumes by EvraNo/key")
                       ' An empty key file gives "Invalid key found in key file." Pressing Button3
                       ' in maxlimit then gives "Invalid key. Try again." before ICR_main opens.
                       File.WriteAllText(app.dir & "IntelliCustomResumes by EvraNo/key/key.txt", "")
                       d.Answer("MsgBox")
                       d.Answer("maxlimit", Sub(f)
                                                CType(f, maxlimit).Button3.PerformClick()
                                                f.Close()
                                            End Sub)
                       d.Answer("MsgBox") : d.Answer("ICR_main")
                       app.Button43.PerformClick()
                       ' Skip(2) drops the two "Invalid key." messages from the earlier openings.
                       Assert.Equal({"Invalid key found in key file. ", "Invalid key. Try again."}, d.Seen.Where(Function(t) t.StartsWith("Invalid key")).Skip(2))
                       Assert.Equal(0, d.Pending)
                       Assert.Empty(d.Failures)
                   End Using
               End Sub)
    End Sub

    <Fact>
    Public Sub An_expired_trial_without_a_key_opens_nothing()
        Ui.Run(Sub()
                   Using d As New Dialogs
                       Dim app = StartWithoutTips(d)
                       ' Every file under app.dir is backdated 40 days, past the 30 days the trial
                       ' showed earlier.
                       For Each f In Directory.GetFiles(app.dir, "*", SearchOption.AllDirectories)
                           File.SetLastWriteTime(f, Now.AddDays(-40))
                       Next
                       Dim seen = Opened(d, app.Button1, "maxlimit")
                       Assert.Contains("Your trial period has expired", seen(0))
                       ' No stages folder means the app was not opened, in contrast to the first
                       ' opening of Button1 in the tips test.
                       Assert.False(Directory.Exists(app.dir & "DeskTop Health Records/key/stages"))
                   End Using
               End Sub)
    End Sub
End Class
