' Keeps a folder of e-mail templates, each an XML file whose one Email element holds the body and
' whose file name is the template name. The load handler writes sample templates when the folder
' is missing or a first install is flagged, then lists the folder as link labels filtered by the
' search box. Save and delete call the load handler again to refresh that list. Clicking a link
' reads the file back into the name and body boxes, from which the body goes to the mail client or
' the clipboard. Every path is built by appending to subdir, and the two text boxes are the state
' all handlers share.
Imports System.IO
Imports System.Text.RegularExpressions
Imports System.Xml
Public Class ECCM_Main

    ''' <summary>
    ''' Saves the name in TextBox1 and the body in TextBox2 as a template file, asking before it
    ''' replaces one, then rebuilds the list.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Dim filename As String
        Dim Pattern As String
        Dim rgx As Regex
        Dim proceed As Integer
        ' Stays 1 unless the user cancels an overwrite, and only 1 lets the write happen.
        proceed = 1
        Label6.Text = " "
        ' Comparing with "" is true for any non-empty text, so both a name and a body are
        ' required.
        If (TextBox1.Text > "") And (TextBox2.Text > "") Then
            ' Each character that is not an ASCII letter or digit, spaces included, becomes a
            ' space, so "Q&A #1" is stored as "Q A  1.xml". This keeps path separators and dots
            ' out of the name, so cutting at ".xml" when listing gives back the whole name.
            Pattern = "[^A-Za-z0-9]"
            rgx = New Regex(Pattern)
            filename = rgx.Replace(TextBox1.Text, " ")
            filename = filename + ".xml"
            ' The folder may have been removed since the form loaded, and the writer below needs
            ' it to exist.
            If Not Directory.Exists(subdir) Then
                Directory.CreateDirectory(subdir)
            End If
            filename = subdir + filename

            Dim MESSAGE As DialogResult

            ' CHECK IF FILE ALREADY EXISTS; SHOW MESSAGE
            If IO.File.Exists(filename) Then
                ' The default button is Cancel, so pressing Enter keeps the existing file.
                MESSAGE = MessageBox.Show("This name already exists, Overwrite?" _
                        , "Email template Exists" _
                        , MessageBoxButtons.OKCancel _
                        , MessageBoxIcon.None _
                        , MessageBoxDefaultButton.Button2)
                If MESSAGE = Windows.Forms.DialogResult.Cancel Then
                    proceed = 0
                End If
            Else : proceed = 1
            End If

            If proceed = 1 Then
                ' A Nothing encoding lets the writer use its default UTF-8 and omit an encoding
                ' attribute. An existing file is overwritten.
                Dim xtw As XmlTextWriter = New XmlTextWriter(filename, Nothing)
                With xtw
                    .Formatting = Formatting.Indented
                    .WriteStartDocument()
                    .WriteStartElement("Email")
                    ' WriteString escapes markup characters such as "<" and "&", so any body text
                    ' survives as element text.
                    .WriteString(TextBox2.Text)
                    .WriteEndElement()
                    .WriteEndDocument()
                    .Close()
                End With
                Label6.Text = "Email Template Saved"
                ' The load handler rebuilds the list so the new name appears. Both boxes are
                ' non-empty here, so it leaves them as they are.
                ECCM_Main_Load(sender, e)
            End If
        Else
            Label6.Text = "Please enter a name and an email body"
        End If

    End Sub

    ''' <summary>
    ''' The trailing "/" is required because every path is built by appending a file name. This is the
    ''' folder the launcher's Button41_Click_1 sets up; it sets first_time_install when it creates it.
    ''' </summary>
    Public subdir As String = Applist.dir + "Email Templates Mgmt/"
    ''' <summary>
    ''' Read and then reset by the load handler, so a set flag leads to the samples being written at
    ''' most once.
    ''' </summary>
    Public first_time_install As Boolean

    ''' <summary>
    ''' Writes one sample template under a name used as given, without the character replacement
    ''' Save applies. The file is written only if it is absent, so a user's template of the same
    ''' name is kept.
    ''' </summary>
    Private Sub create_preloaded_templates(ByVal name As String, ByVal body As String)
        Dim filename As String
        filename = subdir + name + ".xml"

        If Not File.Exists(filename) Then
            Dim xtw As XmlTextWriter = New XmlTextWriter(filename, Nothing)
            With xtw
                .Formatting = Formatting.Indented
                .WriteStartDocument()
                .WriteStartElement("Email")
                .WriteString(body)
                .WriteEndElement()
                .WriteEndDocument()
                .Close()
            End With
        End If
    End Sub

    ''' <summary>
    ''' Also used as a refresh after save and delete. Samples are written only when the folder is
    ''' missing or new. A deleted sample comes back only if the whole folder is removed.
    ''' </summary>
    Private Sub ECCM_Main_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim df As DirectoryInfo
        Dim template_file As FileInfo
        Dim fi As FileInfo()
        Dim linkLabelItem As LinkLabel

        ' Resetting the flag first means later refreshes after save or delete do not rewrite the
        ' samples.
        If Not Directory.Exists(subdir) Or first_time_install Then
            first_time_install = False
            Directory.CreateDirectory(subdir)
            create_preloaded_templates("Hi there", "Hi     ," + Environment.NewLine + Environment.NewLine + "Long time since we have been in touch. How's everything? Please let me know a good time to talk on the phone" + Environment.NewLine + Environment.NewLine + "Sincerely," + Environment.NewLine + "<name>")
            create_preloaded_templates("Happy Birthday", "Hi     ," + Environment.NewLine + Environment.NewLine + "I want to wish you a very Happy Birthday and a great year ahead." + Environment.NewLine + Environment.NewLine + "Sincerely," + Environment.NewLine + " ")
            create_preloaded_templates("Thanks", "Hi     ," + Environment.NewLine + Environment.NewLine + "Thanks for the email / update." + Environment.NewLine + Environment.NewLine + "Sincerely," + Environment.NewLine + " ")
            create_preloaded_templates("Sorry for the delay", "Hi     ," + Environment.NewLine + Environment.NewLine + "Sorry for the delay in replying but I was on vacation and just got back to the office." + Environment.NewLine + Environment.NewLine + "Sincerely," + Environment.NewLine + " ")

            create_preloaded_templates("Cover letter 1", "Hi     ," + Environment.NewLine + Environment.NewLine + "I have over 15 years of experience and am very interested in this advertised position. My resume is attached." + Environment.NewLine + Environment.NewLine + "Sincerely," + Environment.NewLine + " ")
            create_preloaded_templates("Resume referral", "Hi     ," + Environment.NewLine + Environment.NewLine + "I am attaching my resume. Please forward it to your friends in companies in the area. I do appreciate your help. " + Environment.NewLine + Environment.NewLine + "Sincerely," + Environment.NewLine + " ")
            create_preloaded_templates("Status report", "Hi     ," + Environment.NewLine + Environment.NewLine + "Below is my status report for the week. Please let me know if there are any questions." + Environment.NewLine + Environment.NewLine + "Sincerely," + Environment.NewLine + " ")
            create_preloaded_templates("Meeting invite", "Hi     ," + Environment.NewLine + Environment.NewLine + "I am planning to setup a meeting tomorrow at 1 pm and would like to know if you are available. Thanks." + Environment.NewLine + Environment.NewLine + "Sincerely," + Environment.NewLine + " ")
            create_preloaded_templates("Photos to share", "Hi     ," + Environment.NewLine + Environment.NewLine + "I have uploaded some photos from our vacation / party. Please view them using the link provided." + Environment.NewLine + Environment.NewLine + "Sincerely," + Environment.NewLine + " ")
            create_preloaded_templates("Met you recently", "Hi     ," + Environment.NewLine + Environment.NewLine + "We met at a networking event recently and I would like to continue our discussions. Is there a certain time I can call you? Thanks." + Environment.NewLine + Environment.NewLine + "Sincerely," + Environment.NewLine + " ")
            create_preloaded_templates("Festival wishes", "Hi     ," + Environment.NewLine + Environment.NewLine + "Wish you and your family a happy / merry festival and best wishes. " + Environment.NewLine + Environment.NewLine + "Sincerely," + Environment.NewLine + " ")
            create_preloaded_templates("Sales followup", "Hi     ," + Environment.NewLine + Environment.NewLine + "I hope you are doing well. I wanted to inquire about our proposal for improving productivity of your team. Please let me know the next steps to proceed. Thanks." + Environment.NewLine + Environment.NewLine + "Sincerely," + Environment.NewLine + " ")
            create_preloaded_templates("Feedback requested", "Hi     ," + Environment.NewLine + Environment.NewLine + "I wanted your feedback on the document I sent to you yesterday. Appreciate your time." + Environment.NewLine + Environment.NewLine + "Sincerely," + Environment.NewLine + " ")
            create_preloaded_templates("How are you doing", "Hi     ," + Environment.NewLine + Environment.NewLine + "Hope you are doing well. I had some important information that I wanted to discuss with you. Can you please let me know if I can call you this afternoon. Thanks. " + Environment.NewLine + Environment.NewLine + "Sincerely," + Environment.NewLine + " ")
            create_preloaded_templates("Followup with recruiter", "Hi     ," + Environment.NewLine + Environment.NewLine + "I wanted to touch base with you to see if there has been any progress on my job application and if I can answer any questions. It would be great if a face-to-face interview an be arranged. Thanks for your help." + Environment.NewLine + Environment.NewLine + "Sincerely," + Environment.NewLine + " ")
            create_preloaded_templates("Meet this weekend", "Hi     ," + Environment.NewLine + Environment.NewLine + "If you are free this weekend, we should get together with family and play some games or have a picnic. What do you say?" + Environment.NewLine + Environment.NewLine + "Sincerely," + Environment.NewLine + " ")
            create_preloaded_templates("Out of office", "Hi     ," + Environment.NewLine + Environment.NewLine + "I will be out of office starting Monday and will be back in 2 weeks. Please contact XYZ for any emergency since I will not have access to email or phone. Thanks.  " + Environment.NewLine + Environment.NewLine + "Sincerely," + Environment.NewLine + " ")
            create_preloaded_templates("FREE Email templates software Referral", "Hi     ," + Environment.NewLine + Environment.NewLine + "I have started creating quick emails (with less typing) using Email templates software from http://www.emailtools.example?src=etr ." + Environment.NewLine + Environment.NewLine + " It saves me a lot of time and typing effort and I wanted to share that with you. It is totally FREE and the download is available through a trusted provider. Thanks.  " + Environment.NewLine + Environment.NewLine + "Sincerely," + Environment.NewLine + " ")
        End If

        ' The list is rebuilt from scratch on each call, so removed files disappear and new ones
        ' appear.
        FlowLayoutPanel1.Controls.Clear()
        TextBox1.Focus()
        df = New DirectoryInfo(subdir)
        Try
            ' With an empty search the pattern is "**.xml", which lists every template. Typing
            ' "birth" gives "*birth*.xml", which matches "Happy Birthday.xml" because Windows name
            ' matching ignores case.
            fi = df.GetFiles("*" + TextBoxSearch.Text + "*.xml")
        Catch ex As ArgumentException
            ' A search holding characters no file name can hold, such as "|" or "<", matches none.
            fi = New FileInfo() {}
        End Try
        For Each template_file In fi
            linkLabelItem = New LinkLabel
            ' The text before the first ".xml" is the template name shown on the link. Saved and
            ' sample names contain no dots, so this is the full name.
            linkLabelItem.Name = template_file.Name.Substring(0, template_file.Name.IndexOf(".xml"))
            linkLabelItem.Text = template_file.Name.Substring(0, template_file.Name.IndexOf(".xml"))
            linkLabelItem.AutoSize = True
            Me.FlowLayoutPanel1.Controls.Add(linkLabelItem)
            linkLabelItem.Font = New System.Drawing.Font("Sans Serif", 10, FontStyle.Regular)
            ' The full file name travels with the link, so the click handler can open the file
            ' without rebuilding the path from the label.
            linkLabelItem.Links(0).LinkData = template_file.Name
            AddHandler linkLabelItem.LinkClicked, AddressOf template_LinkClicked
        Next
        ' The referral sample fills the form only when both boxes are empty, so typed or
        ' just-saved text is not replaced.
        If TextBox1.Text > "" Or TextBox2.Text > "" Then

        Else
            TextBox1.Text = "Free Email templates software Referral"
            TextBox2.Text = "Hi     ," + Environment.NewLine + Environment.NewLine + "I have started creating quick emails (with less typing) using Email templates software from http://www.emailtools.example?src=etr." + Environment.NewLine + Environment.NewLine + "It saves me a lot of time and typing effort and I wanted to share that with you. It is totally FREE and the download is available through a trusted provider. Thanks.  " + Environment.NewLine + Environment.NewLine + "Sincerely," + Environment.NewLine + " "

        End If
        ' Label1 holds the clipboard notice, and clearing it here keeps the notice from outliving
        ' the action that set it.
        Label1.Text = ""

    End Sub
    ''' <summary>
    ''' Loads the clicked template file and puts its name and body into the two boxes.
    ''' </summary>
    Private Sub template_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs)
        Dim doc As XmlDocument
        doc = New XmlDocument
        Dim node As XmlNode
        ' Must be set before Load, or the leading spaces in "Hi     ," and blank lines in the body
        ' could be dropped.
        doc.PreserveWhitespace = True
        doc.Load(subdir + e.Link.LinkData.ToString)
        node = doc.DocumentElement
        TextBox1.Text = e.Link.LinkData.ToString.Substring(0, e.Link.LinkData.ToString.IndexOf(".xml"))
        ' The first child of the root Email element is the text node the save wrote. Save never
        ' writes an empty body, so this node is present for saved files.
        TextBox2.Text = node.ChildNodes.Item(0).Value.ToString
    End Sub

    ''' <summary>
    ''' Clears the name, body and both status labels and returns focus to the name box.
    ''' </summary>
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        TextBox1.Text = ""
        TextBox2.Text = ""
        Label6.Text = ""
        TextBox1.Focus()
        Label1.Text = ""
    End Sub

    ''' <summary>
    ''' Opens the default mail client through a mailto URI. Double quotes become spaces, then the
    ''' subject and body are percent-encoded, line breaks as "%0A". For example, Hi CRLF "x" becomes
    ''' Hi%0A%20x%20, and Q&amp;A #1 becomes Q%26A%20%231.
    ''' </summary>
    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        Dim rgx As Regex
        If TextBox2.Text > "" Then
            Try
                Dim Pattern As String
                ' Only the double-quote character is matched, and it is replaced with a space
                ' below.
                Pattern = "[""]"
                rgx = New Regex(Pattern)
                ' Line breaks are turned into single LF characters before encoding, so each
                ' encodes as one "%0A". The footer is appended after encoding as fixed text that
                ' begins with three line breaks.
                Process.Start("mailto:?subject=" + Uri.EscapeDataString(TextBox1.Text) + "&body=" + Uri.EscapeDataString(rgx.Replace(Replace(TextBox2.Text, Environment.NewLine, vbLf), " ")) + "%0A%0A%0A>>>> Quick Emails using Email Templates Software from GardeDex by EvraNo LLC (http://www.templates.example?src=email_ref )")
            Catch ex As Exception
                ' Any exception from building or starting the mailto target is shown in a message
                ' box rather than ending the program.
                MsgBox("Error - " + ex.Message)
            End Try
        Else
            MsgBox("Email body is empty, Select a template from above or enter an email.")
        End If
        Label1.Text = ""
    End Sub

    ''' <summary>
    ''' Deletes the template whose name is in TextBox1 after a confirmation, then refreshes the
    ''' list.
    ''' </summary>
    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        Label6.Text = ""
        Label1.Text = ""
        Dim filename As String
        If TextBox1.Text > "" Then
            ' The name is used as typed, so it matches only when it equals the stored name.
            ' Clicking a template first puts exactly that name in the box.
            filename = TextBox1.Text + ".xml"
            If Not Directory.Exists(subdir) Then
                Directory.CreateDirectory(subdir)
            End If
            filename = subdir + filename

            ' CHECK IF FILE ALREADY EXISTS; SHOW MESSAGE
            If IO.File.Exists(filename) Then
                If MsgBox("Delete, Are you sure?", MsgBoxStyle.OkCancel) = MsgBoxResult.Ok Then
                    System.IO.File.Delete(filename)

                    Label6.Text = "Template deleted"
                    ' The list is refreshed while TextBox1 still holds the deleted name, so the
                    ' load handler does not refill the boxes with the referral sample. The boxes
                    ' are cleared only after that.
                    ECCM_Main_Load(sender, e)
                    TextBox1.Text = ""
                    TextBox2.Text = ""
                    TextBox1.Focus()
                End If

            Else : MsgBox("Template doesn't exist")
            End If
        Else
            MsgBox("Template name is blank")
        End If

    End Sub

    ''' <summary>
    ''' Copies the body with a fixed footer to the clipboard and reports the copy in Label1.
    ''' </summary>
    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5.Click
        If TextBox2.Text > "" Then
            Try
                Clipboard.SetText(TextBox2.Text + Environment.NewLine + Environment.NewLine + ">>>> Quick Emails using Free Email Templates Software from EvraNo LLC (http://www.emailtools.example?src=emailTref )")
                Label1.Text = "Copied to clipboard; PASTE anywhere you like."
            Catch ex As Exception
                ' Any exception from the clipboard call leads to this same fixed message.
                MsgBox("Some special characters are not allowed in this template. For example - Double quotes are not allowed")
            End Try
        Else
            MsgBox("Email body is empty")
        End If
    End Sub

    ''' <summary>
    ''' Applies the search text to the list. It uses the same filtering and link building as the
    ''' load handler, but without writing samples or touching the text boxes.
    ''' </summary>
    Private Sub Button6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button6.Click
        Dim df As DirectoryInfo
        Dim template_file As FileInfo
        Dim fi As FileInfo()
        Dim linkLabelItem As LinkLabel
        FlowLayoutPanel1.Controls.Clear()

        df = New DirectoryInfo(subdir)
        Try
            fi = df.GetFiles("*" + TextBoxSearch.Text + "*.xml")
        Catch ex As ArgumentException
            ' A search holding characters no file name can hold, such as "|" or "<", matches none.
            fi = New FileInfo() {}
        End Try
        For Each template_file In fi
            linkLabelItem = New LinkLabel
            linkLabelItem.Name = template_file.Name.Substring(0, template_file.Name.IndexOf(".xml"))
            linkLabelItem.Text = template_file.Name.Substring(0, template_file.Name.IndexOf(".xml"))
            linkLabelItem.AutoSize = True
            Me.FlowLayoutPanel1.Controls.Add(linkLabelItem)
            linkLabelItem.Font = New System.Drawing.Font("Sans Serif", 10, FontStyle.Regular)
            ' As in the load handler, each link carries its full file name for
            ' template_LinkClicked.
            linkLabelItem.Links(0).LinkData = template_file.Name
            AddHandler linkLabelItem.LinkClicked, AddressOf template_LinkClicked
        Next
        Label1.Text = ""
    End Sub

    ''' <summary>
    ''' The close link closes the form.
    ''' </summary>
    Private Sub LinkLabel2_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel2.LinkClicked
        Me.Close()
    End Sub

End Class
