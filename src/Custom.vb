' Builds an empty XML template for one custom app slot. On load, the form is titled from
' dts.selection and all fourteen text boxes are cleared. Button1 refuses to run if dts.subdirkey &
' "temp.xml" already exists, then validates the fields. It saves the app's display name to a
' per-slot text file if none exists yet. Finally it writes a root element named after
' dts1.app_folder, with one empty child element per filled field.
Imports System.IO
Imports System.Xml
Imports System.Text.RegularExpressions
Public Class Custom

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click

        Dim slot As String

        Dim maskChars As Regex = New Regex("[^A-Za-z0-9]")

        ' The slot is the last character of dts.app_name, and a trailing "0" means slot 10; for
        ' example "App3" gives "3" and "App0" gives "10".
        slot = dts.app_name.Substring(Len(dts.app_name) - 1)

        If slot = "0" Then
            slot = "10"
        End If

        ' Checking before any file is written means an existing template is never overwritten.
        If File.Exists(dts.subdirkey & "temp.xml") Then
            MsgBox("Template already exists and cannot be overwritten. Please select a different Custom App for a new template.", MsgBoxStyle.OkOnly, Nothing)
            Exit Sub
        End If

        ' Substring(0, 1) on the required boxes is reached only after OrElse has ruled out empty
        ' text. The optional boxes use Mid, which returns "" when empty, so a blank optional field
        ' passes. The leading-digit rule matters because field text becomes an XML element name,
        ' which cannot start with a digit.
        If TextBox1.Text = "" OrElse TextBox2.Text = "" OrElse TextBox3.Text = "" OrElse TextBox14.Text = "" OrElse IsNumeric(TextBox1.Text.Substring(0, 1)) = True OrElse IsNumeric(TextBox2.Text.Substring(0, 1)) = True OrElse IsNumeric(TextBox3.Text.Substring(0, 1)) = True OrElse IsNumeric(TextBox14.Text.Substring(0, 1)) = True OrElse {TextBox4, TextBox5, TextBox6, TextBox7, TextBox8, TextBox9, TextBox10, TextBox11, TextBox12, TextBox13}.Any(Function(t) IsNumeric(Mid(t.Text, 1, 1))) Then
            MsgBox("First 3 data fields and Name of App are required, and no field can begin with a number.", MsgBoxStyle.OkOnly, Nothing)
            Exit Sub
        End If

        ' The name file is written only once per slot, so a later template in the same slot keeps
        ' the first name.
        If Not File.Exists(Applist.dirv3 & "customnames/name" & slot & ".txt") Then
            Dim sw1 As New StreamWriter(Applist.dirv3 & "customnames/name" & slot & ".txt")
            sw1.Write(TextBox14.Text)
            sw1.Close()
        End If


        Dim xmlw As XmlTextWriter = New XmlTextWriter(dts.subdirkey & "temp.xml", Nothing)

        With xmlw
            .Formatting = Formatting.Indented
            .WriteStartDocument()
            ' Only spaces are replaced here; other characters in the folder name reach the element
            ' name unchanged.
            .WriteStartElement(Replace(dts1.app_folder, " ", "_"))    '<Application name>
            ' Non-alphanumerics become spaces and then underscores; for example "Due Date!"
            ' becomes "Due Date " and then "Due_Date_". Blank fields add no element.
            If TextBox1.Text > "" Then .WriteStartElement(Replace(maskChars.Replace(TextBox1.Text, " "), " ", "_")) : .WriteEndElement()     '<new data node>
            If TextBox2.Text > "" Then .WriteStartElement(Replace(maskChars.Replace(TextBox2.Text, " "), " ", "_")) : .WriteEndElement()
            If TextBox3.Text > "" Then .WriteStartElement(Replace(maskChars.Replace(TextBox3.Text, " "), " ", "_")) : .WriteEndElement()
            If TextBox4.Text > "" Then .WriteStartElement(Replace(maskChars.Replace(TextBox4.Text, " "), " ", "_")) : .WriteEndElement()
            If TextBox5.Text > "" Then .WriteStartElement(Replace(maskChars.Replace(TextBox5.Text, " "), " ", "_")) : .WriteEndElement()
            If TextBox6.Text > "" Then .WriteStartElement(Replace(maskChars.Replace(TextBox6.Text, " "), " ", "_")) : .WriteEndElement()
            If TextBox7.Text > "" Then .WriteStartElement(Replace(maskChars.Replace(TextBox7.Text, " "), " ", "_")) : .WriteEndElement()
            If TextBox8.Text > "" Then .WriteStartElement(Replace(maskChars.Replace(TextBox8.Text, " "), " ", "_")) : .WriteEndElement()
            If TextBox9.Text > "" Then .WriteStartElement(Replace(maskChars.Replace(TextBox9.Text, " "), " ", "_")) : .WriteEndElement()
            If TextBox10.Text > "" Then .WriteStartElement(Replace(maskChars.Replace(TextBox10.Text, " "), " ", "_")) : .WriteEndElement()
            If TextBox11.Text > "" Then .WriteStartElement(Replace(maskChars.Replace(TextBox11.Text, " "), " ", "_")) : .WriteEndElement()
            If TextBox12.Text > "" Then .WriteStartElement(Replace(maskChars.Replace(TextBox12.Text, " "), " ", "_")) : .WriteEndElement()
            If TextBox13.Text > "" Then .WriteStartElement(Replace(maskChars.Replace(TextBox13.Text, " "), " ", "_")) : .WriteEndElement()

            .WriteEndElement() '</Application>
            .WriteEndDocument()
            ' Closing the writer flushes the document to disk before the success message appears.
            .Close()

        End With

        MsgBox("Template successfully created. Click Ok, then start adding data.", MsgBoxStyle.OkOnly, Nothing)

        Me.Close()

    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        ' Closing here leaves no template and no name file.
        Me.Close()
    End Sub

    Private Sub Custom_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Me.Text = "Create new Custom Template - " & dts.selection

        TextBox14.Focus()

        ' Every opening of the form starts with blank fields.
        TextBox1.Text = "" : TextBox2.Text = "" : TextBox3.Text = "" : TextBox4.Text = "" : TextBox5.Text = ""
        TextBox6.Text = "" : TextBox7.Text = "" : TextBox8.Text = "" : TextBox9.Text = "" : TextBox10.Text = ""
        TextBox11.Text = "" : TextBox12.Text = "" : TextBox13.Text = "" : TextBox14.Text = ""

    End Sub

End Class
