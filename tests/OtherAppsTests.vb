''' <summary>Team2Manage (T1-T6), IntelliCustomResumes (I1-I3) and Email Templates (E1-E4), each opened from the launcher.</summary>
Public Class OtherAppsTests

    ''' <summary>Clicks the launcher's button: the trial message, the dialogs that before queues, then the app's main form, driven by drive and closed.</summary>
    Private Shared Sub Open(ByVal d As Dialogs, ByVal button As Button, ByVal main As String, ByVal drive As Action(Of Form), Optional ByVal before As Action = Nothing)
        ' Answers are queued in the order the dialogs appear after the click: the trial message
        ' first, then whatever before adds, then the main form.
        d.Answer("maxlimit")
        If before IsNot Nothing Then before()
        ' The main form is closed once drive returns, so the app does not stay open into the next
        ' step.
        d.Answer(main, Sub(f)
                           drive(f)
                           f.Close()
                       End Sub)
        Ui.Click(button)
    End Sub

    ''' <summary>Team2Manage on a first install: the member "Ann Lee" is added when asked, then drive runs on T2M_main.</summary>
    Private Shared Sub OpenT2M(ByVal d As Dialogs, ByVal drive As Action(Of T2M_main))
        ' The member dialog and its confirmation are queued between the trial message and the main
        ' form, because a first install asks for members before the main form shows.
        Open(d, FirstStart(d, "pw1").Button45, "T2M_main", Sub(f) drive(CType(f, T2M_main)),
             Sub()
                 d.Answer("T2M_new_members", Sub(f) AddMembers(f, "Ann Lee"))
                 d.Answer("MsgBox")
             End Sub)
    End Sub

    Private Shared Sub AddMembers(ByVal f As Form, ByVal ParamArray names As String())
        ' Each Add press shows one message, so callers queue one MsgBox answer per name; the form
        ' is closed only after the last name.
        For Each name In names
            CType(f, T2M_new_members).TextBox1.Text = name
            Dialogs.Press(f, "Add")
        Next
        f.Close()
    End Sub

    ''' <summary>A member's row in Team2Manage: name, comments, profile, events, tasks.</summary>
    Private Shared Function Row(ByVal m As T2M_main, ByVal member As String) As List(Of Button)
        ' Filtering by Tag picks one member's buttons out of all the rows in Panel1; callers rely
        ' on the list keeping the row's button order.
        Return Dialogs.All(Of Button)(m.Panel1).Where(Function(b) CStr(b.Tag) = member).ToList()
    End Function

    ''' <summary>Saves entries (text, start in days from today) in an events or tasks dialog; an event ends 3 days after its start.</summary>
    Private Shared Sub SaveEntries(ByVal f As Form, ByVal ParamArray entries As Object())
        ' entries must hold pairs, text first and then the day offset.
        For i = 0 To entries.Length - 1 Step 2
            For Each p In Dialogs.All(Of DateTimePicker)(f)
                ' Every picker gets the start date and DateTimePicker2 gets three days more; for
                ' an offset of -1 the start is yesterday and the end two days from today.
                p.Value = Today.AddDays(entries(i + 1) + If(p.Name = "DateTimePicker2", 3, 0))
            Next
            Dialogs.All(Of TextBox)(f).First().Text = entries(i)
            ' Each Save shows one message, which Enter answers through its n.
            Dialogs.Press(f, "Save")
        Next
        f.Close()
    End Sub

    ''' <summary>Opens a member's dialog from its row button, answering its n saved-messages.</summary>
    Private Shared Sub Enter(ByVal d As Dialogs, ByVal button As Button, ByVal kind As String, ByVal n As Integer, ByVal action As Action(Of Form))
        ' The dialog's handler is queued first, then one plain MsgBox answer per save the handler
        ' makes, matching the order they show once the button is clicked.
        d.Answer(kind, action)
        For i = 1 To n
            d.Answer("MsgBox")
        Next
        Ui.Click(button)
    End Sub

    ''' <summary>Clicks a print link; the list goes to a temporary .txt file handed to the desktop (which fails under Mono). Returns the file's text.</summary>
    Private Shared Function Printed(ByVal link As LinkLabel) As String
        ' A snapshot of the temp files taken before the click lets the new file be found as the
        ' one that was not there before; Single fails the test if none or several appeared.
        Dim before = Directory.GetFiles(Path.GetTempPath(), "tmp*.txt")
        Ui.Desktop(Sub() Ui.Click(link))
        Dim file = Directory.GetFiles(Path.GetTempPath(), "tmp*.txt").Except(before).Single()
        Printed = IO.File.ReadAllText(file)
        ' Both the .txt and a .tmp with the same base name are removed so temp files do not pile
        ' up between runs; File.Delete does not throw when a file is absent.
        IO.File.Delete(file)
        IO.File.Delete(Path.ChangeExtension(file, ".tmp"))
    End Function

    <Fact>
    Public Sub T1_Team2Manage_opens_through_the_trial_and_a_first_install_asks_for_members()
        Ui.Run(Sub()
                   Using d As New Dialogs
                       Dim names As List(Of String) = Nothing
                       ' Reading every button text in Panel1 captures the one member row the first
                       ' install created.
                       OpenT2M(d, Sub(m) names = Dialogs.All(Of Button)(m.Panel1).Select(Function(b) b.Text).ToList())
                       Assert.Empty(d.Failures)
                       Assert.Contains(d.Seen, Function(s) s.Contains("Only 30 days left"))
                       Assert.Contains("Member added: Ann Lee", d.Seen)
                       ' One member means one row of five buttons, with the name button first.
                       Assert.Equal(5, names.Count)
                       Assert.Equal("Ann Lee", names(0))
                       Assert.True(Directory.Exists(Forms.Applist.dir & "Team2Manage/data/Ann Lee"))
                       ' Reopened in the same session, it asks for members no more.
                       Open(d, Forms.Applist.Button45, "T2M_main", Sub(f) names = Nothing)
                       ' No member dialog was queued this time, so a repeated first-install prompt
                       ' would show up as a failure, and names going back to Nothing proves drive
                       ' ran.
                       Assert.Empty(d.Failures)
                       Assert.Null(names)
                   End Using
               End Sub)
    End Sub

    <Fact>
    Public Sub T2_Added_members_get_one_row_each_in_name_order()
        Ui.Run(Sub()
                   Using d As New Dialogs
                       Dim rows As List(Of String) = Nothing
                       OpenT2M(d, Sub(m)
                                      ' Three names mean three Add presses and three messages; the
                                      ' first-install member already exists, so the last press
                                      ' reports the duplicate instead of adding it.
                                      d.Answer("T2M_new_members", Sub(f) AddMembers(f, "Zed", "Bob", "Ann Lee"))
                                      d.Answer("MsgBox")
                                      d.Answer("MsgBox")
                                      d.Answer("MsgBox")
                                      ' LinkLabel1 opens the member dialog from the main form; the
                                      ' answers above are queued before this click.
                                      Ui.Click(m.LinkLabel1)
                                      ' Each row is a panel: its first control holds the name, Top
                                      ' gives the row's position and Count its number of buttons,
                                      ' for example name@55/5.
                                      rows = m.Panel1.Controls.Cast(Of Control)().Select(Function(p) p.Controls(0).Text & "@" & p.Top & "/" & p.Controls.Count).ToList()
                                  End Sub)
                       Assert.Empty(d.Failures)
                       Assert.Contains("This member already exists", d.Seen)
                       ' Rows come out in name order rather than the order they were added, 50
                       ' pixels apart from a top of 5, which gives 5, 55 and 105.
                       Assert.Equal({"Ann Lee@5/5", "Bob@55/5", "Zed@105/5"}, rows)
                   End Using
               End Sub)
    End Sub

    <Fact>
    Public Sub T3_Events_from_today_on_appear_under_Upcoming_Events_and_earlier_ones_do_not()
        Ui.Run(Sub()
                   Using d As New Dialogs
                       Dim listed As String = Nothing
                       OpenT2M(d, Sub(m)
                                      ' Index 3 of the row is the events button; two saves mean
                                      ' two messages, with one event starting today and one
                                      ' yesterday.
                                      Enter(d, Row(m, "Ann Lee")(3), "T2M_Events1", 2, Sub(f) SaveEntries(f, "Annual leave", 0, "Old trip", -1))
                                      ' TextBox1 holds the upcoming events list, read back after
                                      ' the dialog has closed.
                                      listed = m.TextBox1.Text
                                  End Sub)
                       Assert.Empty(d.Failures)
                       Assert.Contains("Event saved", d.Seen)
                       Assert.Contains("Ann Lee   Annual leave", listed)
                       ' The earlier event ends two days from today yet is left out, so the list
                       ' goes by start date.
                       Assert.DoesNotContain("Old trip", listed)
                   End Using
               End Sub)
    End Sub

    <Fact>
    Public Sub T4_Tasks_appear_under_Upcoming_Tasks_only_inside_the_chosen_day_range()
        Ui.Run(Sub()
                   Using d As New Dialogs
                       Dim listed As New List(Of String)
                       OpenT2M(d, Sub(m)
                                      ' Index 4 is the tasks button; the three tasks start 10 and
                                      ' 20 days ahead and 5 days back, one message each.
                                      Enter(d, Row(m, "Ann Lee")(4), "T2M_Events11", 3, Sub(f) SaveEntries(f, "Weekly report", 10, "Far review", 20, "Past audit", -5))
                                      ' TextBox2 is read three times: with the default range,
                                      ' after ComboBox2 moves the upper end to 30, and after
                                      ' ComboBox1 moves the lower end to -5.
                                      listed.Add(m.TextBox2.Text)
                                      m.ComboBox2.SelectedItem = "30"
                                      listed.Add(m.TextBox2.Text)
                                      m.ComboBox1.SelectedItem = "-5"
                                      listed.Add(m.TextBox2.Text)
                                  End Sub)
                       Assert.Empty(d.Failures)
                       Assert.Contains("Ann Lee   Weekly report", listed(0))
                       ' With the default range only the task 10 days ahead is listed.
                       Assert.DoesNotContain("Far review", listed(0))
                       Assert.DoesNotContain("Past audit", listed(0))
                       Assert.Contains("Far review", listed(1))
                       Assert.DoesNotContain("Past audit", listed(1))
                       ' The past task appears only once the lower end becomes -5.
                       Assert.Contains("Past audit", listed(2))
                   End Using
               End Sub)
    End Sub

    <Fact>
    Public Sub T5_Comments_and_profile_are_saved_encrypted_and_managed_per_member()
        Ui.Run(Sub()
                   Using d As New Dialogs
                       Dim shown As String = Nothing, files As String = Nothing, after As String = Nothing
                       OpenT2M(d, Sub(m)
                                      ' The shared helper fills the dialog's first text box, saves
                                      ' and closes; each save shows one message, hence n = 1
                                      ' below.
                                      Dim save = Sub(f As Form, text As String)
                                                     Dialogs.All(Of TextBox)(f).First().Text = text
                                                     Dialogs.Press(f, "Save")
                                                     f.Close()
                                                 End Sub
                                      Enter(d, Row(m, "Ann Lee")(1), "T2M_see_comments", 1, Sub(f) save(f, "Good work"))
                                      Enter(d, Row(m, "Ann Lee")(2), "T2M_profile", 1, Sub(f) save(f, "Speaks French"))
                                      ' Reopening comments with n = 0 saves nothing and only reads
                                      ' back what the dialog shows.
                                      Enter(d, Row(m, "Ann Lee")(1), "T2M_see_comments", 0, Sub(f)
                                                                                                    shown = Dialogs.All(Of TextBox)(f).First().Text
                                                                                                    f.Close()
                                                                                                End Sub)
                                      ' Index 0, the name button, opens the member's file manager,
                                      ' which lists the files the two saves created.
                                      Enter(d, Row(m, "Ann Lee")(0), "T2M_manage_members", 0,
                                            Sub(f)
                                                Dim mm = CType(f, T2M_manage_members)
                                                files = String.Join(",", mm.ListBox1.Items.Cast(Of String)().OrderBy(Function(x) x))
                                                ' Selecting profile.txt must show the saved text in
                                                ' TextBox1.
                                                mm.ListBox1.SelectedItem = "profile.txt"
                                                Assert.Equal("Speaks French", mm.TextBox1.Text)
                                                ' The confirmation that Delete shows is queued
                                                ' before the press and answered OK.
                                                d.Answer("MsgBox", Sub(x) Dialogs.Press(x, "OK"))
                                                Dialogs.Press(f, "Delete")
                                                after = String.Join(",", mm.ListBox1.Items.Cast(Of String)())
                                                f.Close()
                                            End Sub)
                                  End Sub)
                       Assert.Empty(d.Failures)
                       ' Exactly two messages end in " saved", one per save, in save order.
                       Assert.Equal({"Comments saved", "Profile saved"}, d.Seen.Where(Function(s) s.EndsWith(" saved")))
                       Assert.Equal("Good work", shown)
                       ' The dialog showed the comment, yet the file's raw text does not contain
                       ' it, so the comment is not stored in plain form.
                       Assert.DoesNotContain("Good work", File.ReadAllText(Forms.Applist.dir & "Team2Manage/data/Ann Lee/comments.txt"))
                       Assert.Equal("comments.txt,profile.txt", files)
                       ' Only comments.txt is left once profile.txt is deleted.
                       Assert.Equal("comments.txt", after)
                   End Using
               End Sub)
    End Sub

    <Fact>
    Public Sub T6_Print_writes_the_events_and_the_tasks_list_to_a_text_file()
        Ui.Run(Sub()
                   Using d As New Dialogs
                       Dim events As String = Nothing, tasks As String = Nothing, shown As String = Nothing
                       OpenT2M(d, Sub(m)
                                      ' One event and one task are saved, each starting tomorrow.
                                      Enter(d, Row(m, "Ann Lee")(3), "T2M_Events1", 1, Sub(f) SaveEntries(f, "Annual leave", 1))
                                      Enter(d, Row(m, "Ann Lee")(4), "T2M_Events11", 1, Sub(f) SaveEntries(f, "Weekly report", 1))
                                      ' The two on-screen lists are joined with | so both printed
                                      ' files can be compared at once.
                                      shown = m.TextBox1.Text & "|" & m.TextBox2.Text
                                      ' LinkLabel2 prints the events list and LinkLabel3 prints
                                      ' the tasks list.
                                      events = Printed(m.LinkLabel2)
                                      tasks = Printed(m.LinkLabel3)
                                  End Sub)
                       Assert.Empty(d.Failures)
                       Assert.Contains("Annual leave", events)
                       Assert.Contains("Weekly report", tasks)
                       ' The printed text must match the text boxes exactly, not just contain the
                       ' entries.
                       Assert.Equal(shown, events & "|" & tasks)
                   End Using
               End Sub)
    End Sub

    ''' <summary>Saves a resume from ICR_main through Enter / Edit Resume.</summary>
    Private Shared Sub SaveResume(ByVal d As Dialogs, ByVal m As ICR_main, ByVal name As String, ByVal text As String)
        ' The handler types the name and text, saves with Button1 and closes; the MsgBox answer
        ' after it takes the saved message, and Button1 of ICR_main opens the dialog.
        d.Answer("ICR_enterResume", Sub(f)
                                        Dim r = CType(f, ICR_enterResume)
                                        r.ComboBox1.Text = name
                                        r.TextBox1.Text = text
                                        r.Button1.PerformClick()
                                        r.Close()
                                    End Sub)
        d.Answer("MsgBox")
        Ui.Click(m.Button1)
    End Sub

    <Fact>
    Public Sub I1_IntelliCustomResumes_opens_through_the_trial()
        Ui.Run(Sub()
                   Using d As New Dialogs
                       Dim app = FirstStart(d, "pw1")
                       Dim shown = False
                       ' Reading Visible inside drive checks that the main form is actually shown
                       ' after the trial message.
                       Open(d, app.Button43, "ICR_main", Sub(f) shown = f.Visible)
                       Assert.Empty(d.Failures)
                       Assert.True(shown)
                       Assert.Contains(d.Seen, Function(s) s.Contains("Only 30 days left"))
                       ' Opening the app creates its resumes folder under the launcher's
                       ' directory.
                       Assert.True(Directory.Exists(app.dir & "IntelliCustomResumes by EvraNo/resumes"))
                   End Using
               End Sub)
    End Sub

    <Fact>
    Public Sub I2_A_resume_is_saved_under_its_cleaned_name_edited_and_overwritten_only_when_confirmed()
        Ui.Run(Sub()
                   Using d As New Dialogs
                       Dim app = FirstStart(d, "pw1")
                       Dim file = app.dir & "IntelliCustomResumes by EvraNo/resumes/My CV 1.txt"
                       Dim shown As String = Nothing, kept As String = Nothing, listed As String = Nothing
                       Open(d, app.Button43, "ICR_main",
                            Sub(f)
                                Dim m = CType(f, ICR_main)
                                ' The name with a slash is saved as My CV 1.txt, with the slash
                                ' turned into a space; the leading bullet comes back as an
                                ' asterisk, and the text gains a trailing line break.
                                SaveResume(d, m, "My/CV 1", "•Led team" & vbCrLf & "Java developer")
                                ' Reopening the enter dialog shows the saved resume; the handler
                                ' edits it and saves twice, reading the file between the two
                                ' saves.
                                d.Answer("ICR_enterResume", Sub(x)
                                                                Dim r = CType(x, ICR_enterResume)
                                                                shown = r.ComboBox1.Text & "|" & r.TextBox1.Text
                                                                r.TextBox1.Text = "Edited"
                                                                r.Button1.PerformClick()
                                                                kept = IO.File.ReadAllText(file)
                                                                ' The first save was refused and left the old text
                                                                ' on disk; this second save is confirmed and
                                                                ' overwrites it.
                                                                r.Button1.PerformClick()
                                                                r.Close()
                                                            End Sub)
                                ' These are queued in the order they appear: Cancel for the first
                                ' overwrite prompt, OK for the second, then the saved message that
                                ' follows the overwrite.
                                d.Answer("MsgBox", Sub(x) Dialogs.Press(x, "Cancel"))
                                d.Answer("MsgBox", Sub(x) Dialogs.Press(x, "OK"))
                                d.Answer("MsgBox")
                                Ui.Click(m.Button1)
                                listed = String.Join(",", m.ListBox1.Items.Cast(Of String)())
                            End Sub)
                       Assert.Empty(d.Failures)
                       ' Two saved messages (the first save and the confirmed overwrite) and two
                       ' overwrite prompts, one for each later save under the same name.
                       Assert.Equal(2, d.Seen.Where(Function(s) s = "Resume Saved, Save another resume or Close screen").Count())
                       Assert.Equal(2, d.Seen.Where(Function(s) s = "File with same name already exists, Overwrite?").Count())
                       Assert.Equal("My CV 1|*Led team" & vbCrLf & "Java developer" & vbCrLf, shown)
                       Assert.Contains("*Led team", kept)
                       Assert.Equal("Edited", IO.File.ReadAllText(file).Trim())
                       ' Overwriting leaves a single entry under the cleaned name.
                       Assert.Equal("My CV 1", listed)
                   End Using
               End Sub)
    End Sub

    <Fact>
    Public Sub I3_IntelliMATCH_lists_each_long_word_once_as_found_or_missing()
        Ui.Run(Sub()
                   Using d As New Dialogs
                       Dim found As String = Nothing, missing As String = Nothing
                       Open(d, FirstStart(d, "pw1").Button43, "ICR_main",
                            Sub(f)
                                Dim m = CType(f, ICR_main)
                                SaveResume(d, m, "Dev", "Java developer with SQL and team skills")
                                ' The saved resume is selected before the comparison is started
                                ' with Button2.
                                m.ListBox1.SelectedIndex = 0
                                ' The job text repeats one word in three casings and mixes in
                                ' punctuation; each word is expected only once, and the
                                ' three-letter SQL, though in both texts, appears in neither list.
                                m.TextBox1.Text = "Java java JAVA SQL developer, Python; team Leadership"
                                d.Answer("ICR_enterResume", Sub(x)
                                                                Dim r = CType(x, ICR_enterResume)
                                                                ' Found words are upper-cased before joining because
                                                                ' only their letters are checked, not their casing.
                                                                found = String.Join(",", r.ListBox1.Items.Cast(Of String)()).ToUpper()
                                                                missing = String.Join(",", r.ListBox2.Items.Cast(Of String)())
                                                                ' Saving under a new name keeps the original resume
                                                                ' and adds a second one.
                                                                r.ComboBox1.Text = "Dev Java"
                                                                r.Button1.PerformClick()
                                                                r.Close()
                                                            End Sub)
                                d.Answer("MsgBox")
                                Ui.Click(m.Button2)
                                ' The names are ordered before comparing, since the list's own
                                ' order is not what is tested.
                                Assert.Equal({"Dev", "Dev Java"}, m.ListBox1.Items.Cast(Of String)().OrderBy(Function(s) s))
                            End Sub)
                       Assert.Empty(d.Failures)
                       ' Both lists are in alphabetical order, not the order of the job text,
                       ' where Java came before developer and Python before Leadership.
                       Assert.Equal("DEVELOPER,JAVA,TEAM", found)
                       Assert.Equal("Leadership,Python", missing)
                   End Using
               End Sub)
    End Sub

    ''' <summary>The template names listed as links in Email Templates.</summary>
    Private Shared Function Links(ByVal e As ECCM_Main) As List(Of String)
        ' Each link is a control in FlowLayoutPanel1 whose text is the template name.
        Return e.FlowLayoutPanel1.Controls.Cast(Of Control)().Select(Function(c) c.Text).ToList()
    End Function

    Private Shared Sub ClickLink(ByVal e As ECCM_Main, ByVal name As String)
        ' The lookup is by control Name, so each link is named after its template; a name with
        ' inner and trailing spaces is found exactly as written.
        Ui.Click(e.FlowLayoutPanel1.Controls(name))
    End Sub

    <Fact>
    Public Sub E1_Email_Templates_opens_through_the_trial_and_a_new_folder_gets_the_samples()
        Ui.Run(Sub()
                   Using d As New Dialogs
                       Dim app = FirstStart(d, "pw1")
                       Dim names As List(Of String) = Nothing
                       Open(d, app.Button41, "ECCM_Main", Sub(f) names = Links(CType(f, ECCM_Main)))
                       Assert.Empty(d.Failures)
                       ' Only "days left" is checked, not the number of days.
                       Assert.Contains(d.Seen, Function(s) s.Contains("days left"))
                       ' A new templates folder gets 18 sample templates, each also written as an
                       ' .xml file.
                       Assert.Equal(18, names.Count)
                       Assert.Contains("Happy Birthday", names)
                       Assert.True(File.Exists(app.dir & "Email Templates Mgmt/Happy Birthday.xml"))
                   End Using
               End Sub)
    End Sub

    <Fact>
    Public Sub E1_A_moved_templates_folder_keeps_the_users_templates_without_samples()
        Ui.Run(Sub()
                   Using d As New Dialogs
                       ' A template already in the folder on C: before the first start must end up
                       ' as the only one listed, with no samples added.
                       Directory.CreateDirectory("C:/EvraNo Email Templates")
                       File.WriteAllText("C:/EvraNo Email Templates/Mine.xml", "<Email>My body</Email>")
                       Dim app = FirstStart(d, "pw1")
                       Dim seen As New List(Of String)
                       ' Opening twice checks that the second open does not add samples either.
                       For i = 1 To 2
                           Open(d, app.Button41, "ECCM_Main", Sub(f)
                                                                  ClickLink(CType(f, ECCM_Main), "Mine")
                                                                  seen.Add(String.Join(",", Links(CType(f, ECCM_Main))) & "|" & CType(f, ECCM_Main).TextBox2.Text)
                                                              End Sub)
                       Next
                       Assert.Empty(d.Failures)
                       Assert.Equal({"Mine|My body", "Mine|My body"}, seen)
                       ' The user's template ends up in the app's own templates folder.
                       Assert.True(File.Exists(app.dir & "Email Templates Mgmt/Mine.xml"))
                   End Using
               End Sub)
    End Sub

    <Fact>
    Public Sub E2_A_template_is_loaded_saved_under_its_cleaned_name_reset_and_deleted()
        Ui.Run(Sub()
                   Using d As New Dialogs
                       Dim app = FirstStart(d, "pw1")
                       ' The typed subject "Hi, Bob!" is saved as this file name: the comma and
                       ' the exclamation mark become spaces, which keeps both the double space and
                       ' the trailing one.
                       Dim file = app.dir & "Email Templates Mgmt/Hi  Bob .xml"
                       Dim steps As New List(Of String)
                       Open(d, app.Button41, "ECCM_Main",
                            Sub(f)
                                Dim e = CType(f, ECCM_Main)
                                ' Each step records the subject, the first body line, the status
                                ' label and whether the saved file exists.
                                Dim state = Sub() steps.Add(e.TextBox1.Text & "|" & e.TextBox2.Text.Split(Chr(13), Chr(10))(0) & "|" & e.Label6.Text & "|" & IO.File.Exists(file))
                                ' Loading the Thanks sample fills subject and body but saves
                                ' nothing, so the file does not exist yet.
                                ClickLink(e, "Thanks")
                                state()
                                e.TextBox1.Text = "Hi, Bob!"
                                e.TextBox2.Text = "Body 1"
                                ' Button1 saves; the subject box keeps the typed text while the
                                ' file uses the cleaned name.
                                Ui.Click(e.Button1)
                                state()
                                e.TextBox2.Text = "Body 2"
                                d.Answer("MsgBox", Sub(x) Dialogs.Press(x, "Cancel"))
                                ' Saving under the same name again asks to overwrite; Cancel keeps
                                ' Body 1, as the reload after it shows.
                                Ui.Click(e.Button1)
                                ClickLink(e, "Hi  Bob ")
                                ' Reloading from the link shows the cleaned name as the subject
                                ' and sets the label to a single space.
                                state()
                                ' Body 2 is typed again because the reload replaced it with the
                                ' stored Body 1.
                                e.TextBox2.Text = "Body 2"
                                d.Answer("MsgBox", Sub(x) Dialogs.Press(x, "OK"))
                                Ui.Click(e.Button1)
                                ClickLink(e, "Hi  Bob ")
                                state()
                                ' Button2 clears the subject, body and label but leaves the file
                                ' in place.
                                Ui.Click(e.Button2)
                                state()
                                ClickLink(e, "Hi  Bob ")
                                d.Answer("MsgBox", Sub(x) Dialogs.Press(x, "OK"))
                                ' Button4 deletes the loaded template once its confirmation is
                                ' answered OK; both the file and its link are gone afterwards.
                                Ui.Click(e.Button4)
                                state()
                                steps.Add(Links(e).Contains("Hi  Bob ").ToString())
                            End Sub)
                       Assert.Empty(d.Failures)
                       Assert.Equal({"Thanks|Hi     ,||False", "Hi, Bob!|Body 1|Email Template Saved|True", "Hi  Bob |Body 1| |True",
                                     "Hi  Bob |Body 2|Email Template Saved|True", "|||True", "||Template deleted|False", "False"}, steps)
                       ' Both overwrite prompts are counted, the cancelled one and the confirmed
                       ' one.
                       Assert.Equal(2, d.Seen.Where(Function(s) s = "This name already exists, Overwrite?").Count())
                   End Using
               End Sub)
    End Sub

    <Fact>
    Public Sub E3_Search_lists_the_matching_templates()
        Ui.Run(Sub()
                   Using d As New Dialogs
                       Dim found As List(Of String) = Nothing
                       Open(d, FirstStart(d, "pw1").Button41, "ECCM_Main", Sub(f)
                                                                               Dim e = CType(f, ECCM_Main)
                                                                               e.TextBoxSearch.Text = "Birth"
                                                                               ' Button6 filters the links by the search text;
                                                                               ' "Birth" matches only one sample.
                                                                               Ui.Click(e.Button6)
                                                                               found = Links(e)
                                                                           End Sub)
                       Assert.Empty(d.Failures)
                       Assert.Equal({"Happy Birthday"}, found)
                   End Using
               End Sub)
    End Sub

    <Fact>
    Public Sub E4_Copy_puts_the_template_on_the_clipboard_and_Send_hands_a_mailto_address_to_the_desktop()
        Ui.Run(Sub()
                   Using d As New Dialogs
                       Dim copied As String = Nothing
                       Open(d, FirstStart(d, "pw1").Button41, "ECCM_Main", Sub(f)
                                                                               Dim e = CType(f, ECCM_Main)
                                                                               ClickLink(e, "Thanks")
                                                                               ' Button5 copies the loaded template; the clipboard
                                                                               ' text starts with the body, and Label1 confirms the
                                                                               ' copy.
                                                                               Ui.Click(e.Button5)
                                                                               copied = Clipboard.GetText() & "|" & e.Label1.Text
                                                                               Ui.Click(e.Button3)
                                                                           End Sub)
                       Assert.Empty(d.Failures)
                       Assert.StartsWith("Hi     ,", copied)
                       Assert.Contains("Thanks for the email / update.", copied)
                       Assert.EndsWith("|Copied to clipboard; PASTE anywhere you like.", copied)
                       ' Send hands its mailto: address to the desktop, which fails under Mono; the message reports it.
                       Assert.StartsWith("Error - ", d.Seen.Last())
                   End Using
               End Sub)
    End Sub
End Class
