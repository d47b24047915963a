Partial Public Class dts1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Covers the per-sport record templates, record deletion, key unlock and two navigation links
    ''' of the dts1 form. Set_temp_file_sports writes an empty record template to temp.xml under
    ''' subdirkey, and show_loaded_form turns such element names back into on-screen labels.
    ''' ButtonDelete_Click rebuilds each checked record's file name from its list columns, removes
    ''' it together with its copy under "enc/", and then refreshes the list. ButtonUnlock_Click
    ''' checks a typed key against key_num and key_den and sets valid_key. The deletion code writes
    ''' only_filename_data, the same field show_loaded_form sets.
    ''' </summary>
    Public key_num As Integer
    Public key_den As Integer
    ''' <summary>
    ''' Set only by ButtonUnlock_Click in the code here: True once a key passes the check, False
    ''' after any rejected entry.
    ''' </summary>
    Public valid_key As Boolean

    ''' <summary>
    ''' Writes an empty XML record template for the current sport, chosen by exact match on
    ''' app_name, to temp.xml under subdirkey, replacing any earlier file. The root element is named
    ''' from LabelApp.Text and holds thirteen empty child elements. If app_name matches none of the
    ''' sport names, nothing is written and any existing temp.xml stays.
    ''' </summary>
    Private Sub Set_temp_file_sports()
        If app_name = "Football data" Then
            ' Passing Nothing as the encoding makes XmlTextWriter write UTF-8.
            Dim tempwriter As New Xml.XmlTextWriter(subdirkey & "temp.xml", Nothing)
            With tempwriter
                .Formatting = Xml.Formatting.Indented
                .WriteStartDocument()
                ' XML names cannot hold spaces, so the label's spaces become underscores. For
                ' example, "Football data" becomes "Football_data".
                .WriteStartElement(Replace(LabelApp.Text, " ", "_"))
                ' Each child's name is a field label with underscores for spaces. show_loaded_form
                ' turns the underscores back into spaces for its labels, and the order written
                ' here becomes the row order there.
                .WriteStartElement(Replace("Football team or player Name", " ", "_"))
                .WriteEndElement()
                .WriteStartElement(Replace("Date of event", " ", "_"))
                .WriteEndElement()
                .WriteStartElement(Replace("Short Description of event", " ", "_"))
                .WriteEndElement()
                .WriteStartElement(Replace("Long Description of event", " ", "_"))
                .WriteEndElement()
                .WriteStartElement(Replace("Other dates to keep in mind", " ", "_"))
                .WriteEndElement()
                .WriteStartElement(Replace("Important Player statistics", " ", "_"))
                .WriteEndElement()
                .WriteStartElement(Replace("team performance records", " ", "_"))
                .WriteEndElement()
                .WriteStartElement(Replace("Game score and winner", " ", "_"))
                .WriteEndElement()
                .WriteStartElement(Replace("Games in stadium or tv and with whom", " ", "_"))
                .WriteEndElement()
                .WriteStartElement(Replace("Networking details of people", " ", "_"))
                .WriteEndElement()
                .WriteStartElement(Replace("Info to remember for fantasy football", " ", "_"))
                .WriteEndElement()
                .WriteStartElement(Replace("My Notes about football event", " ", "_"))
                .WriteEndElement()
                .WriteStartElement(Replace("Other general comments", " ", "_"))
                .WriteEndElement()
                ' Closes the root element after the thirteen empty fields.
                .WriteEndElement()
                .WriteEndDocument()
                ' Close flushes the writer and releases temp.xml so the file can be opened again.
                .Close()
            End With
        End If
        ' Same layout as the football branch, with basketball wording in the labels.
        If app_name = "Basketball data" Then
            Dim tempwriter As New Xml.XmlTextWriter(subdirkey & "temp.xml", Nothing)
            With tempwriter
                .Formatting = Xml.Formatting.Indented
                .WriteStartDocument()
                .WriteStartElement(Replace(LabelApp.Text, " ", "_"))
                .WriteStartElement(Replace("Basketball team or player Name", " ", "_"))
                .WriteEndElement()
                .WriteStartElement(Replace("Date of event", " ", "_"))
                .WriteEndElement()
                .WriteStartElement(Replace("Short Description of event", " ", "_"))
                .WriteEndElement()
                .WriteStartElement(Replace("Long Description of event", " ", "_"))
                .WriteEndElement()
                .WriteStartElement(Replace("Other dates to keep in mind", " ", "_"))
                .WriteEndElement()
                .WriteStartElement(Replace("Important Player statistics", " ", "_"))
                .WriteEndElement()
                .WriteStartElement(Replace("team performance records", " ", "_"))
                .WriteEndElement()
                .WriteStartElement(Replace("Game score and winner", " ", "_"))
                .WriteEndElement()
                .WriteStartElement(Replace("Games in stadium or tv and with whom  ", " ", "_"))
                .WriteEndElement()
                .WriteStartElement(Replace("Networking details of people  ", " ", "_"))
                .WriteEndElement()
                .WriteStartElement(Replace("Info to remember   ", " ", "_"))
                .WriteEndElement()
                .WriteStartElement(Replace("My Notes about basketball event  ", " ", "_"))
                .WriteEndElement()
                .WriteStartElement(Replace("Other general comments ", " ", "_"))
                .WriteEndElement()
                .WriteEndElement()
                .WriteEndDocument()
                .Close()
            End With
        End If
        ' The hockey, baseball, golf, soccer and cricket branches below repeat the pattern with
        ' their own sport names in some labels.
        If app_name = "Hockey data" Then
            Dim tempwriter As New Xml.XmlTextWriter(subdirkey & "temp.xml", Nothing)
            With tempwriter
                .Formatting = Xml.Formatting.Indented
                .WriteStartDocument()
                .WriteStartElement(Replace(LabelApp.Text, " ", "_"))
                .WriteStartElement(Replace("Hockey team or player Name", " ", "_"))
                .WriteEndElement()
                .WriteStartElement(Replace("Date of event", " ", "_"))
                .WriteEndElement()
                .WriteStartElement(Replace("Short Description of event", " ", "_"))
                .WriteEndElement()
                .WriteStartElement(Replace("Long Description of event", " ", "_"))
                .WriteEndElement()
                .WriteStartElement(Replace("Other dates to keep in mind", " ", "_"))
                .WriteEndElement()
                .WriteStartElement(Replace("Important Player statistics", " ", "_"))
                .WriteEndElement()
                .WriteStartElement(Replace("team performance records", " ", "_"))
                .WriteEndElement()
                .WriteStartElement(Replace("Game score and winner", " ", "_"))
                .WriteEndElement()
                .WriteStartElement(Replace("Games in stadium or tv and with whom", " ", "_"))
                .WriteEndElement()
                .WriteStartElement(Replace("Networking details of people", " ", "_"))
                .WriteEndElement()
                .WriteStartElement(Replace("Info to remember for fantasy Hockey", " ", "_"))
                .WriteEndElement()
                .WriteStartElement(Replace("My Notes about Hockey event", " ", "_"))
                .WriteEndElement()
                .WriteStartElement(Replace("Other general comments", " ", "_"))
                .WriteEndElement()
                .WriteEndElement()
                .WriteEndDocument()
                .Close()
            End With
        End If
        If app_name = "Baseball data" Then
            Dim tempwriter As New Xml.XmlTextWriter(subdirkey & "temp.xml", Nothing)
            With tempwriter
                .Formatting = Xml.Formatting.Indented
                .WriteStartDocument()
                .WriteStartElement(Replace(LabelApp.Text, " ", "_"))
                .WriteStartElement(Replace("Baseball team or player Name", " ", "_"))
                .WriteEndElement()
                .WriteStartElement(Replace("Date of event", " ", "_"))
                .WriteEndElement()
                .WriteStartElement(Replace("Short Description of event", " ", "_"))
                .WriteEndElement()
                .WriteStartElement(Replace("Long Description of event", " ", "_"))
                .WriteEndElement()
                .WriteStartElement(Replace("Other dates to keep in mind", " ", "_"))
                .WriteEndElement()
                .WriteStartElement(Replace("Important Player statistics", " ", "_"))
                .WriteEndElement()
                .WriteStartElement(Replace("team performance records", " ", "_"))
                .WriteEndElement()
                .WriteStartElement(Replace("Game score and winner", " ", "_"))
                .WriteEndElement()
                .WriteStartElement(Replace("Games in stadium or tv and with whom", " ", "_"))
                .WriteEndElement()
                .WriteStartElement(Replace("Networking details of people", " ", "_"))
                .WriteEndElement()
                .WriteStartElement(Replace("Info to remember for fantasy Baseball", " ", "_"))
                .WriteEndElement()
                .WriteStartElement(Replace("My Notes about Baseball event", " ", "_"))
                .WriteEndElement()
                .WriteStartElement(Replace("Other general comments", " ", "_"))
                .WriteEndElement()
                .WriteEndElement()
                .WriteEndDocument()
                .Close()
            End With
        End If
        If app_name = "Golf data" Then
            Dim tempwriter As New Xml.XmlTextWriter(subdirkey & "temp.xml", Nothing)
            With tempwriter
                .Formatting = Xml.Formatting.Indented
                .WriteStartDocument()
                .WriteStartElement(Replace(LabelApp.Text, " ", "_"))
                .WriteStartElement(Replace("Golf Event or player Name", " ", "_"))
                .WriteEndElement()
                .WriteStartElement(Replace("Date of event", " ", "_"))
                .WriteEndElement()
                .WriteStartElement(Replace("Short Description of event", " ", "_"))
                .WriteEndElement()
                .WriteStartElement(Replace("Long Description of event", " ", "_"))
                .WriteEndElement()
                .WriteStartElement(Replace("Other dates to keep in mind", " ", "_"))
                .WriteEndElement()
                .WriteStartElement(Replace("Important Player statistics", " ", "_"))
                .WriteEndElement()
                .WriteStartElement(Replace("Performance records", " ", "_"))
                .WriteEndElement()
                .WriteStartElement(Replace("Game score and winner", " ", "_"))
                .WriteEndElement()
                .WriteStartElement(Replace("Games in person or tv and with whom", " ", "_"))
                .WriteEndElement()
                .WriteStartElement(Replace("Networking details of people", " ", "_"))
                .WriteEndElement()
                .WriteStartElement(Replace("Info to remember for fantasy golf", " ", "_"))
                .WriteEndElement()
                .WriteStartElement(Replace("My Notes about golf event", " ", "_"))
                .WriteEndElement()
                .WriteStartElement(Replace("Other general comments", " ", "_"))
                .WriteEndElement()
                .WriteEndElement()
                .WriteEndDocument()
                .Close()
            End With
        End If
        If app_name = "Soccer data" Then
            Dim tempwriter As New Xml.XmlTextWriter(subdirkey & "temp.xml", Nothing)
            With tempwriter
                .Formatting = Xml.Formatting.Indented
                .WriteStartDocument()
                .WriteStartElement(Replace(LabelApp.Text, " ", "_"))
                .WriteStartElement(Replace("Soccer team or player Name", " ", "_"))
                .WriteEndElement()
                .WriteStartElement(Replace("Date of event", " ", "_"))
                .WriteEndElement()
                .WriteStartElement(Replace("Short Description of event", " ", "_"))
                .WriteEndElement()
                .WriteStartElement(Replace("Long Description of event", " ", "_"))
                .WriteEndElement()
                .WriteStartElement(Replace("Other dates to keep in mind", " ", "_"))
                .WriteEndElement()
                .WriteStartElement(Replace("Important Player statistics", " ", "_"))
                .WriteEndElement()
                .WriteStartElement(Replace("team performance records", " ", "_"))
                .WriteEndElement()
                .WriteStartElement(Replace("Game score and winner", " ", "_"))
                .WriteEndElement()
                .WriteStartElement(Replace("Games in stadium or tv and with whom", " ", "_"))
                .WriteEndElement()
                .WriteStartElement(Replace("Networking details of people", " ", "_"))
                .WriteEndElement()
                .WriteStartElement(Replace("Info to remember for fantasy Soccer", " ", "_"))
                .WriteEndElement()
                .WriteStartElement(Replace("My Notes about Soccer event", " ", "_"))
                .WriteEndElement()
                .WriteStartElement(Replace("Other general comments", " ", "_"))
                .WriteEndElement()
                .WriteEndElement()
                .WriteEndDocument()
                .Close()
            End With
        End If
        If app_name = "Cricket data" Then
            Dim tempwriter As New Xml.XmlTextWriter(subdirkey & "temp.xml", Nothing)
            With tempwriter
                .Formatting = Xml.Formatting.Indented
                .WriteStartDocument()
                .WriteStartElement(Replace(LabelApp.Text, " ", "_"))
                .WriteStartElement(Replace("Cricket team or player Name", " ", "_"))
                .WriteEndElement()
                .WriteStartElement(Replace("Date of event", " ", "_"))
                .WriteEndElement()
                .WriteStartElement(Replace("Short Description of event", " ", "_"))
                .WriteEndElement()
                .WriteStartElement(Replace("Long Description of event", " ", "_"))
                .WriteEndElement()
                .WriteStartElement(Replace("Other dates to keep in mind", " ", "_"))
                .WriteEndElement()
                .WriteStartElement(Replace("Important Player statistics", " ", "_"))
                .WriteEndElement()
                .WriteStartElement(Replace("team performance records", " ", "_"))
                .WriteEndElement()
                .WriteStartElement(Replace("Game score and winner", " ", "_"))
                .WriteEndElement()
                .WriteStartElement(Replace("Games in stadium or tv and with whom", " ", "_"))
                .WriteEndElement()
                .WriteStartElement(Replace("Networking details of people", " ", "_"))
                .WriteEndElement()
                .WriteStartElement(Replace("Info to remember for 2020 Cricket", " ", "_"))
                .WriteEndElement()
                .WriteStartElement(Replace("My Notes about Cricket event", " ", "_"))
                .WriteEndElement()
                .WriteStartElement(Replace("Other general comments", " ", "_"))
                .WriteEndElement()
                .WriteEndElement()
                .WriteEndDocument()
                .Close()
            End With
        End If
        ' Matches only the exact text "Other sports". Any other app_name falls through every
        ' branch and writes no template.
        If app_name = "Other sports" Then
            Dim tempwriter As New Xml.XmlTextWriter(subdirkey & "temp.xml", Nothing)
            With tempwriter
                .Formatting = Xml.Formatting.Indented
                .WriteStartDocument()
                .WriteStartElement(Replace(LabelApp.Text, " ", "_"))
                .WriteStartElement(Replace("Sport Name or player Name", " ", "_"))
                .WriteEndElement()
                .WriteStartElement(Replace("Date of event", " ", "_"))
                .WriteEndElement()
                .WriteStartElement(Replace("Short Description of event", " ", "_"))
                .WriteEndElement()
                .WriteStartElement(Replace("Long Description of event", " ", "_"))
                .WriteEndElement()
                .WriteStartElement(Replace("Other dates to keep in mind", " ", "_"))
                .WriteEndElement()
                .WriteStartElement(Replace("Important Player statistics", " ", "_"))
                .WriteEndElement()
                .WriteStartElement(Replace("team performance records", " ", "_"))
                .WriteEndElement()
                .WriteStartElement(Replace("Game score and winner", " ", "_"))
                .WriteEndElement()
                .WriteStartElement(Replace("Games in stadium or tv and with whom", " ", "_"))
                .WriteEndElement()
                .WriteStartElement(Replace("Networking details of people", " ", "_"))
                .WriteEndElement()
                .WriteStartElement(Replace("Info to remember for fantasy Sport", " ", "_"))
                .WriteEndElement()
                .WriteStartElement(Replace("My Notes about Sporting event", " ", "_"))
                .WriteEndElement()
                .WriteStartElement(Replace("Other general comments", " ", "_"))
                .WriteEndElement()
                .WriteEndElement()
                .WriteEndDocument()
                .Close()
            End With
        End If
    End Sub

    Private Sub LL1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LinkLabel1.LinkClicked
        ' ShowDialog blocks this form until the workflow dialog closes.
        workflow.ShowDialog()
    End Sub

    Private Sub ButtonReset_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' Resets the input area through show_empty_form.
        show_empty_form()
    End Sub


    ''' <summary>
    ''' Deletes every checked record after a Yes/No confirmation, then rebuilds the list so the
    ''' removed rows disappear.
    ''' </summary>
    Private Sub ButtonDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        'delete button clicked
        If ListView1.CheckedItems.Count > 0 Then 'check for selection
            ' Button2 as the default makes No the choice if the user just presses Enter.
            If MessageBox.Show("Delete Checked Data records? Please Confirm.", "Delete data records", MessageBoxButtons.YesNo, MessageBoxIcon.None, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.Yes Then 'confirm
                ' No rows are removed from ListView1 inside the loop, and the list is only
                ' refilled afterwards, so each index stays valid while deleting.
                For scans As Integer = 0 To ListView1.CheckedItems.Count - 1
                    Dim datafile As String

                    'Build updated filename for rename/delete
                    If ListView1.CheckedItems.Item(scans).SubItems(2).Text = "" Then 'build filename
                        datafile = ListView1.CheckedItems.Item(scans).Text
                    Else
                        ' Otherwise the third column is prefixed with "_tg_" as separator. For
                        ' example, third column "work" and item "a.xml" give "work_tg_a.xml".
                        datafile = ListView1.CheckedItems.Item(scans).SubItems(2).Text & "_tg_" & ListView1.CheckedItems.Item(scans).Text
                    End If

                    ' Shares only_filename_data with show_loaded_form, so after a delete it holds
                    ' the last deleted name.
                    only_filename_data = datafile
                    ' File.Delete does not throw when the file is already gone, so a stale list
                    ' entry does not stop the loop.
                    System.IO.File.Delete(subdir & datafile) 'delete normal file
                    ' The copy under "enc/" marks a record as encrypted, so it is removed with the
                    ' main file.
                    If System.IO.File.Exists(subdir & "enc/" & only_filename_data) = True Then 'delete enc file if it exists
                        System.IO.File.Delete(subdir & "enc/" & only_filename_data)
                    End If
                Next
                ' Refilled once after all deletions rather than per file.
                fill_list() 'update list
            End If
        Else
            ' Shown when nothing is checked, with app_folder as the message box title.
            MsgBox("Please check at least 1 item from the list below and try again.", , app_folder)
        End If
    End Sub


    ''' <summary>
    ''' Asks for an unlock key, checks it against key_num and key_den, stores an accepted key in
    ''' key.txt, and reports the outcome.
    ''' </summary>
    Private Sub ButtonUnlock_Click()
        Dim unlock_key As String
        ' InputBox returns an empty string on Cancel, which fails the numeric check below and
        ' reports "Invalid key."
        unlock_key = InputBox("Please enter your unlock key." & vbNewLine & vbNewLine & "Key can be purchased for a few dollars per App from http://www.EvraNo.com", "Unlock " & LabelApp.Text)

        'verify key format
        If IsNumeric(unlock_key) And unlock_key.Length = 11 Then

            'Apply algorithm
            Dim first_half As Integer
            Dim second_half As Integer
            ' A key must be 11 characters that IsNumeric accepts. The first 5 form one number and
            ' the last 6 another; for "12345018518" these are 12345 and 18518, since CInt drops
            ' the leading zero.
            first_half = CInt(unlock_key.Substring(0, 5))
            second_half = CInt(unlock_key.Substring(5, 6))
            ' first_half * key_num is an Integer product, so it can overflow before the division.
            ' The "/" then yields a Double, which CInt rounds to even on .5. With key_num 3 and
            ' key_den 2, 12345 gives 37035 / 2 = 18517.5, which rounds to 18518, so "12345018518"
            ' matches.
            If Not (CInt(first_half * key_num / key_den).Equals(second_half)) Then 'check for valid key
                MsgBox("Invalid key.")
                valid_key = False
            Else 'save key file
                ' If key.txt already exists it is left unchanged, but the key is still accepted
                ' and valid_key set.
                If Not (System.IO.File.Exists(subdirkey & "key.txt")) Then
                    ' The folder is created under subdir, while the file below is written under
                    ' subdirkey.
                    If Not (System.IO.Directory.Exists(subdir & "key/")) Then 'create key folder
                        System.IO.Directory.CreateDirectory(subdir & "key/")
                    End If
                    Dim FS As System.IO.FileStream
                    ' OpenOrCreate does not truncate, but this branch runs only when key.txt is
                    ' absent, so the file starts empty.
                    FS = New System.IO.FileStream(subdirkey & "key.txt", IO.FileMode.OpenOrCreate, IO.FileAccess.Write)
                    Dim SW As System.IO.StreamWriter
                    SW = New System.IO.StreamWriter(FS)
                    SW.WriteLine(unlock_key)
                    ' The writer is closed before the stream it wraps.
                    SW.Close()
                    FS.Close()
                End If
                MsgBox("Key Accepted.")
                valid_key = True
            End If
        Else
            ' Reached for empty, non-numeric or wrong-length input. valid_key is cleared even if
            ' an earlier key had been accepted.
            MsgBox("Invalid key.")
            valid_key = False
        End If
    End Sub

    Private Sub Buttonback_Click(ByVal sender As Object, ByVal e As EventArgs) Handles LinkLabel8.LinkClicked
        ' Closes this form only. Whether the application exits depends on how dts1 was shown.
        Me.Close()
    End Sub

End Class
