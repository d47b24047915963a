Imports System.IO
Imports System.Security.Cryptography
Partial Public Class T2M_main
    ''' <summary>
    ''' Field initializers run when the form is constructed, so Applist.dir must already hold its
    ''' value by then. Both paths end in "/" so subfolders can be concatenated; Windows accepts
    ''' forward slashes here.
    ''' </summary>
    Public main_dir As String = Applist.dir + "Team2Manage/"
    Public data_dir As String = main_dir + "data/"
    Private dir As String = "C:/"

    Private files() As System.IO.FileInfo
    Public valid_key As Boolean
    Private filename As FileInfo
    Private directories1 As DirectoryInfo()
    Private directory1 As DirectoryInfo
    Public continue_status As Boolean
    Public password As String
    ''' <summary>
    ''' Key(7) declares 8 bytes (indexes 0 to 7), the same length as iv.
    ''' </summary>
    Public Key(7) As Byte
 
    ''' <summary>
    ''' The S suffix makes these Short literals. Each one is within 0..255, so it converts to Byte.
    ''' </summary>
    Public iv() As Byte = {&H33S, &H77S, &H20S, &HBAS, &H46S, &H37S, &H31S, &HACS}
    Public str1 As String
 
    Public subdir As String   'this is the sub directory  
    Public first_time_install As Boolean


    ''' <summary>
    ''' The folders are created before the first-run dialog, and the buttons are loaded before the
    ''' two lists are filled.
    ''' </summary>
    Private Sub T2M_main_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        'This is where it all begin
        'try to create a directory to store records

        continue_status = True
        ' CreateDirectory also creates missing parent folders, so main_dir exists after this too.
        md(data_dir)
        If first_time_install Then
            'This is the first time this App is run.
            'we will give the user a chance to create a member profile
            T2M_new_members.ShowDialog()
            first_time_install = False
        End If
        load_buttons()
        'show upcoming events.
        show_upcoming_events()
        show_upcoming_tasks()

    End Sub

    Public Sub load_buttons()
        'before we can do anything we must fisr load the subdirectories of the data folder
        '(Each of them represent a member).

        'load the data array with the directories in the data directory
        get_directories("data")


        'Now we will add buttons with the names of the team members to the data members
        'each time we add we end up with
        'with the directory name serve as the tag for the button
        'This button is clickable and will open the title member window upon clicking
        Dim flpnum As Integer = 1
        Panel1.Controls.Clear()
        For Each directory1 In directories1
            ' The flow panel must be added to Panel1 before the add_button calls, because they
            ' find it by name. Rows are 50 px apart: the third member's row starts at y = 5 + 50 *
            ' 2 = 105. Widths 100+165+120+125+60 = 570, plus the default button margin of 3 px
            ' each side (30), give 600, so all five fit in one 610-wide row.
            add_flow_panel_1("flp" + flpnum.ToString, 610, 50, 5, 5 + 50 * (flpnum - 1), Panel1)
            add_button_1(directory1.Name, 100, 40, "flp" + flpnum.ToString)
            add_button_2(directory1.Name, 165, 40, "flp" + flpnum.ToString)
            add_button_3(directory1.Name, 120, 40, "flp" + flpnum.ToString)
            add_Button_4(directory1.Name, 125, 40, "flp" + flpnum.ToString)
            add_Button_5(directory1.Name, 60, 40, "flp" + flpnum.ToString)

            flpnum += 1
        Next
        ' Each assignment raises SelectedIndexChanged, which rebuilds the task list. On the first
        ' load ComboBox2 is still empty when ComboBox1 is set, and CType(Nothing, Integer) gives
        ' 0, so that pass uses -1..0 before this line gives -1..10. If the item is already
        ' selected, no event fires.
        ComboBox1.SelectedItem = "-1"
        ComboBox2.SelectedItem = "10"


    End Sub

    Public Sub md(ByVal dir_name As String)
        'This routine creates a directory if it does not exist
        If Not System.IO.Directory.Exists(dir_name) Then System.IO.Directory.CreateDirectory(dir_name)
    End Sub


    ''' <summary>
    ''' The path is main_dir plus subdir. The sorted result replaces files each time this runs.
    ''' </summary>
    Public Sub get_files(ByVal subdir)
        'As the name implies, this routine gets the list of the files in an ordered way
        'If necessary you can specift the save directory , just alter the code
        'the directory list will be store in the array filess() which is globally defined at the top

        Dim dir As New System.IO.DirectoryInfo(main_dir + subdir)
        files = dir.GetFiles("*.*")
        'Sort the records
        Array.Sort(files, New clsCompareFileInfo())

    End Sub


    ''' <summary>
    ''' subdir is relative to main_dir: "data" lists the member folders, and each folder becomes one
    ''' row of buttons.
    ''' </summary>
    Public Sub get_directories(ByVal subdir)
        'As the name implies, this routine gets the list of the directories in an ordered way
        'you must always use the entire path name when you specify subdir is it does not point to the main dire
        'the directory list will be store in the array directories() which is globally defined at the top
        Dim dir As New System.IO.DirectoryInfo(main_dir + subdir)
        directories1 = dir.GetDirectories("*.*")
        'Sort the directories
        Array.Sort(directories1, New clsComparedirInfo())

    End Sub

    ''' <summary>
    ''' The Tag set in add_button_1 holds the member's folder name. The slash is appended so that
    ''' subdir can be joined directly to a path.
    ''' </summary>
    Public Sub Button_1_click(ByVal sender As Object, ByVal e As EventArgs)
        Dim clicked_Button As Control = sender 'assing the host object to this variable
        'this routine is executed if the button text is clicked
        'it opens the member management form 
        'the user can manage the eneies under this member
        'each time the user clicks a names button, it contains a subdir as the tag property
        'here we change te global subdir varible to be equal to the tag proprty of the button
        'it is very important to concatenate the tag value with the / character
        subdir = clicked_Button.Tag + "/"
        T2M_manage_members.ShowDialog()

    End Sub

    Public Sub Button_2_click(ByVal sender As Object, ByVal e As EventArgs)
        Dim clicked_Button As Control = sender 'assing the host object to this variable
        'this routine is executed if the button text is clicked
        'it opens a form where the user types comments abot the team member
        'This file is ment purely to have comments on the performance of the team member for fulure use

        subdir = clicked_Button.Tag + "/"
        T2M_see_comments.ShowDialog()
    End Sub


    Public Sub Button_3_click(ByVal sender As Object, ByVal e As EventArgs)
        Dim clicked_Button As Control = sender 'assing the host object to this variable
        'this routine is executed if the button text is clicked
        'it opens a file where the user types in the personal profile information
        'This file is ment purely to have the resume of the team member for fulure use

        subdir = clicked_Button.Tag + "/"
        T2M_profile.ShowDialog()
    End Sub


    Public Sub Button_4_click(ByVal sender As Object, ByVal e As EventArgs)
        Dim clicked_Button As Control = sender 'assing the host object to this variable
        'this routine is executed if the button text is clicked
        'it opens a form where the user can specify spaciam events (such as vacations, trips) for this team member

        subdir = clicked_Button.Tag + "/"
        ' The events list is rebuilt after the dialog closes, so new entries appear at once.
        T2M_Events1.ShowDialog()
        'after returning from the event entry form, show_upcoming_events()
        ' displays the updated upcoming events.
        show_upcoming_events()
    End Sub

    Public Sub Button_5_click(ByVal sender As Object, ByVal e As EventArgs)
        Dim clicked_Button As Control = sender 'assing the host object to this variable
        'this routine is executed if the button text is clicked
        'it opens a form where the user can specify tasks for this team member.
        subdir = clicked_Button.Tag + "/"

        ' The task list is rebuilt after the dialog closes, using the current range in the two
        ' combo boxes.
        T2M_Events11.ShowDialog()
        'after returning from the event entry form, show_upcoming_tasks()
        ' displays the updated upcoming tasks.
        show_upcoming_tasks()
    End Sub


    ''' <summary>
    ''' The container is a control name, searched recursively under the form. If no control has that
    ''' name, ctrls is empty and ctrls(0) throws. The directory name is both the caption and the
    ''' Tag, and the Tag is what the click handler turns into subdir.
    ''' </summary>
    Public Sub add_button_1(ByVal text As Object, ByVal x As Object, ByVal y As Object, ByVal container As Object)
        Dim Button_name As New Button()
        Button_name.Size = New Size(x, y)
        Button_name.BackColor = Color.Azure
        Button_name.ForeColor = Color.Olive
        Button_name.TextAlign = ContentAlignment.MiddleLeft
        Button_name.Text = text
        Button_name.Tag = text

        ' Add an event for the button_name
        AddHandler Button_name.Click, AddressOf Button_1_click
        'Add button to the container
        'Container is the location based on the control name. Container is usually a form name but can be flowlaoutpanel name

        'or a panel name ..... any cotrol that can give space to the conaining control
        Dim ctrls As Control() = Me.Controls.Find(container, True)

        'add this button to the location of the first control found
        ctrls(0).Controls.Add(Button_name)

    End Sub

    Public Sub add_button_2(ByVal text As Object, ByVal x As Object, ByVal y As Object, ByVal container As Object)
        Dim Button_name As New Button()
        Button_name.Size = New Size(x, y)
        Button_name.BackColor = Color.BlanchedAlmond
        Button_name.ForeColor = Color.Olive
        Button_name.TextAlign = ContentAlignment.MiddleLeft
        Button_name.Text = "Save performance comments " + Chr(13) + Chr(10) + "for later assessment use"
        Button_name.Tag = text

        ' Add an event for the button_name
        AddHandler Button_name.Click, AddressOf Button_2_click
        'Add button to the container
        'Container is the location based on the control name. Container is usually a form name but can be flowlaoutpanel name

        'or a panel name ..... any cotrol that can give space to the conaining control
        Dim ctrls As Control() = Me.Controls.Find(container, True)

        'add this button to the location of the first control found
        ctrls(0).Controls.Add(Button_name)

    End Sub

    Public Sub add_button_3(ByVal text As Object, ByVal x As Object, ByVal y As Object, ByVal container As Object)
        Dim Button_name As New Button()
        Button_name.Size = New Size(x, y)
        Button_name.BackColor = Color.BlanchedAlmond
        Button_name.ForeColor = Color.Olive
        Button_name.TextAlign = ContentAlignment.MiddleLeft
        Button_name.Text = "Manage Profile /Resume"
        Button_name.Tag = text

        ' Add an event for the button_name
        AddHandler Button_name.Click, AddressOf Button_3_click
        'Add button to the container
        'Container is the location based on the control name. Container is usually a form name but can be flowlaoutpanel name

        'or a panel name ..... any cotrol that can give space to the conaining control
        Dim ctrls As Control() = Me.Controls.Find(container, True)

        'add this button to the location of the first control found
        ctrls(0).Controls.Add(Button_name)

    End Sub

    Public Sub add_Button_4(ByVal text As Object, ByVal x As Object, ByVal y As Object, ByVal container As Object)
        Dim Button_name As New Button()
        Button_name.Size = New Size(x, y)
        Button_name.BackColor = Color.BlanchedAlmond
        Button_name.ForeColor = Color.Olive
        Button_name.TextAlign = ContentAlignment.MiddleLeft
        Button_name.Text = "Vacations / Birthdays /" + Chr(13) + Chr(10) + " Other Events"
        Button_name.Tag = text

        ' Add an event for the button_name
        AddHandler Button_name.Click, AddressOf Button_4_click
        'Add button to the container
        'Container is the location based on the control name. Container is usually a form name but can be flowlaoutpanel name

        'or a panel name ..... any cotrol that can give space to the conaining control
        Dim ctrls As Control() = Me.Controls.Find(container, True)

        'add this button to the location of the first control found
        ctrls(0).Controls.Add(Button_name)

    End Sub
    Public Sub add_Button_5(ByVal text As Object, ByVal x As Object, ByVal y As Object, ByVal container As Object)
        Dim Button_name As New Button()
        Button_name.Size = New Size(x, y)
        Button_name.BackColor = Color.BlanchedAlmond
        Button_name.ForeColor = Color.Olive
        Button_name.TextAlign = ContentAlignment.MiddleLeft
        Button_name.Text = "Tasks"
        Button_name.Tag = text

        ' Add an event for the button_name
        AddHandler Button_name.Click, AddressOf Button_5_click

        'Container is the location based on the control name. Container is usually a form name but can be flowlaoutpanel name
        Dim ctrls As Control() = Me.Controls.Find(container, True)

        'add this button to the location of the first control found
        ctrls(0).Controls.Add(Button_name)

    End Sub

    ''' <summary>
    ''' The parameters are untyped, so Size, Point and container.Controls are resolved at run time.
    ''' Panel1 is the usual container.
    ''' </summary>
    Public Sub add_flow_panel_1(ByVal flp_name, ByVal x, ByVal y, ByVal lx, ByVal ly, ByRef container)
        'adds a flow panel to the container
        Dim flp As New FlowLayoutPanel()
        flp.Size = New Size(x, y)
        flp.Name = flp_name
        ' you can edit the location to suit your needs
        flp.Location = New Point(lx, ly)
        ' you can alter the FlowDirection to your likings
        flp.FlowDirection = FlowDirection.LeftToRight

        container.Controls.Add(flp)

    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub


    Private Sub LinkLabel1_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel1.LinkClicked
        'this is where the new members are called to be added
        'loads alas the member butons
        T2M_new_members.ShowDialog()
        ' The buttons and events list are reloaded after adding members. The task list is not
        ' refreshed here.
        load_buttons()
        show_upcoming_events()
    End Sub

    Public Sub show_upcoming_events()
        'This routine retrieves all events starting today or later
        'if successful, it shows the member (event type) and the event name
        TextBox1.Text = ""
        Dim mem_events As String = ""
        'create an events directory if not present
        md(main_dir + "events/")
        Dim edir As New System.IO.DirectoryInfo(main_dir + "events/")
        Dim efiles() As System.IO.FileInfo
        Dim decrypted As String
        Dim mem_name As String
        efiles = edir.GetFiles("*.txt")
        'sort the events in the order of the dates
        If efiles.Count > 0 Then
            Array.Sort(efiles, New clsCompareFileInfo())

            ' Names in events/ need at least 21 characters and, when the two ten-character slices
            ' differ, a "___", for the same Substring reasons as in show_upcoming_tasks.
            For Each efile As System.IO.FileInfo In efiles
                Dim inStream As New FileStream(efile.FullName, FileMode.Open, FileAccess.Read)
                Dim inStreamReader As New StreamReader(inStream)
                'read the name of the corresponding file
                inStreamReader.BaseStream.Seek(0, SeekOrigin.Begin)
                ' Only the first line of each file is decrypted, and that text is what appears in
                ' the list.
                decrypted = dts.SymmetricDecryption(inStreamReader.ReadLine())

                'see if we are looking at a person or a routine events file. The former has the same file name start and end

                If efile.Name.Substring(0, 10) = efile.Name.Substring(11, 10) Then
                    'this implies that the file name is of the form yyy-mm-dd__yyy-mm-dd___events_name.txt
                    mem_name = efile.Name.Substring(0, 10)
                Else
                    'this is a routine events file. The file start with the member name, followced by ___
                    mem_name = Replace(efile.Name.Substring(0, (InStr(efile.Name, "___") - 1)), "_", "--->")

                End If
                'Display only if the event starts today or later
                If efile.Name.Substring(0, 10) >= Now.Date.ToString("yyyy-MM-dd") Then

                    ' The leading ten characters are compared as text with today's yyyy-MM-dd, so
                    ' an event dated today is included. Underscores in the decrypted text become
                    ' spaces, and each entry is followed by a blank line.
                    mem_events = mem_events + mem_name + "       " + Replace(decrypted, "_", " ") + Chr(13) + Chr(10) + Chr(13) + Chr(10)

                End If
                ' Closing the reader also closes inStream; closing inStream again has no further
                ' effect.
                inStreamReader.Close()
                inStream.Close()
            Next

            TextBox1.Text = mem_events
        End If
    End Sub

    Public Sub show_upcoming_tasks()
        'This routine retrieves all tasks within the selected range of days
        'if successful, it shows the member (task owwner) and the task name

        'Remove all previously entered tasks
        TextBox2.Text = ""
        Dim mem_tasks As String = ""
        'create a tasks directory if not present

        md(main_dir + "tasks/")
        Dim tdir As New System.IO.DirectoryInfo(main_dir + "tasks/")
        Dim tfiles() As System.IO.FileInfo
        Dim decrypted As String
        Dim mem_name As String
        tfiles = tdir.GetFiles("*.txt")
        'sort the tasks in the order of the dates
        If tfiles.Count > 0 Then
            Array.Sort(tfiles, New clsCompareFileInfo())

  
            For Each tfile As System.IO.FileInfo In tfiles
                Dim inStream As New FileStream(tfile.FullName, FileMode.Open, FileAccess.Read)
                Dim inStreamReader As New StreamReader(inStream)
                'read the name of the corresponding file
                inStreamReader.BaseStream.Seek(0, SeekOrigin.Begin)
                decrypted = dts.SymmetricDecryption(inStreamReader.ReadLine())

                ' Every name in tasks/ must be at least 21 characters long, or Substring throws.
                ' When the names differ, it must also contain "___", otherwise InStr returns 0 and
                ' Substring(0, -1) throws. For "Ann_Lee___weekly_review.txt" the two slices differ
                ' and the owner shown is "Ann--->Lee".
                If tfile.Name.Substring(0, 10) = tfile.Name.Substring(11, 10) Then
                    mem_name = tfile.Name.Substring(0, 10)
                Else
                    'this is a routine events file. The file start with the member name, followced by ___
                    mem_name = Replace(tfile.Name.Substring(0, (InStr(tfile.Name, "___") - 1)), "_", "--->")

                End If

                'display only tasks within the range of days selected in the cbx
                If tfile.Name.Substring(0, 10) >= Now.AddDays(CType(ComboBox1.SelectedItem, Integer)).Date.ToString("yyyy-MM-dd") And tfile.Name.Substring(0, 10) <= Now.AddDays(CType(ComboBox2.SelectedItem, Integer)).Date.ToString("yyyy-MM-dd") Then
                    ' Keep only tasks whose leading date falls from today plus ComboBox1 through
                    ' today plus ComboBox2, both ends included. With -1 and 10, a task dated
                    ' yesterday or ten days ahead is shown, but one eleven days ahead is not.
                    ' Comparing as text works because yyyy-MM-dd is fixed width and zero padded.
                    mem_tasks = mem_tasks + mem_name + "       " + Replace(decrypted, "_", " ") + Chr(13) + Chr(10) + Chr(13) + Chr(10)

                End If

                inStreamReader.Close()
                inStream.Close()
            Next

            TextBox2.Text = mem_tasks
        

        End If
    End Sub


    Private Sub LinkLabel2_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel2.LinkClicked
        'Print the textbox contens to a file
        Dim print_file = System.IO.Path.GetTempFileName
        ' GetTempFileName creates an empty .tmp file and returns its path. Cutting at the last "."
        ' and adding ".txt" turns "...\tmpA1B2.tmp" into "...\tmpA1B2.txt", so Process.Start opens
        ' it with the program linked to .txt.
        print_file = print_file.Substring(0, InStrRev(print_file, ".", , CompareMethod.Binary) - 1) + ".txt"

        'create a file in a temp directory and open it
        Dim writer As New System.IO.StreamWriter(print_file)
        writer.Write(TextBox1.Text)
        writer.Close()
        ' Passing a file path opens it with the program associated with its extension, not as an
        ' executable.
        System.Diagnostics.Process.Start(print_file)


    End Sub

    Private Sub ExitToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' Close is called before Application.Exit, so this form's closing events run first.
        Close()
        Application.Exit()
    End Sub

    Private Sub Label3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label3.Click

    End Sub

    Private Sub LinkLabel3_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel3.LinkClicked
        'Print the textbox contens to a file
        Dim print_file = System.IO.Path.GetTempFileName
        ' Same renaming as for the events list: the .tmp extension becomes .txt before the file is
        ' written and opened.
        print_file = print_file.Substring(0, InStrRev(print_file, ".", , CompareMethod.Binary) - 1) + ".txt"

        'create a file in a temp directory and open it
        Dim writer As New System.IO.StreamWriter(print_file)
        writer.Write(TextBox2.Text)
        writer.Close()
        System.Diagnostics.Process.Start(print_file)

    End Sub

    Private Sub ComboBox1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBox1.SelectedIndexChanged
        'cbx changed- update task list
        show_upcoming_tasks()
    End Sub

    Private Sub Label5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label5.Click

    End Sub

    ''' <summary>
    ''' Either end of the range changing refreshes the task list.
    ''' </summary>
    Private Sub ComboBox2_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBox2.SelectedIndexChanged
        'cbx changed- update task list
        show_upcoming_tasks()

    End Sub

    Private Sub TextBox2_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox2.TextChanged

    End Sub

    Private Sub LinkLabel6_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel6.LinkClicked
        System.Diagnostics.Process.Start("http://www.teamtracker.example")
    End Sub

    Private Sub LinkLabel4_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel4.LinkClicked
        Me.Close()


    End Sub

    Public Function SymmetricEncryption(ByVal str As String) As String
        'encrypts what the Team2Manage forms save, the way dts.SymmetricDecryption decrypts (no password: plain text)
        If dts.password > "" Then
            dts.CreateKey(dts.password)
            Dim ms As New MemoryStream
            Dim des As New DESCryptoServiceProvider
            Dim cs As New CryptoStream(ms, des.CreateEncryptor(dts.Key, dts.iv), CryptoStreamMode.Write)
            Dim sw As New StreamWriter(cs)
            sw.Write(str)
            sw.Close()
            Return Convert.ToBase64String(ms.ToArray())
        Else
            Return str
        End If
    End Function

    Public Function read_member_file(ByVal name As String) As String
        'the decrypted text of a file in the member folder (subdir), or "" when it is not there
        If Not File.Exists(data_dir & subdir & name) Then Return ""
        Return dts.SymmetricDecryption(File.ReadAllText(data_dir & subdir & name))
    End Function

    Public Sub save_member_file(ByVal name As String, ByVal text As String)
        'writes text encrypted to a file in the member folder, replacing it
        File.WriteAllText(data_dir & subdir & name, SymmetricEncryption(text))
    End Sub
End Class
