' Fills the form's detail table from one XML record file. Each child element of the root becomes
' row i, with its name as a label in column 0 and its text in a multiline text box in column 1.
' The same name/value pairs are gathered into for_clipboard, and the copy button is shown. Values
' go through SymmetricDecryption only when a file of the same name exists under subdir's enc
' folder and password is non-empty, so subdir and password must be set before the call.
Imports System.Xml
Imports System.IO

Partial Public Class dts1
    Inherits System.Windows.Forms.Form

    Public password As String
    Private tlp_detail As New TableLayoutPanel
    Public subdir As String
    Private ButtonCopy As New System.Windows.Forms.Button
    ''' <summary>
    ''' Newline-separated "Name: value" lines, rebuilt on every call.
    ''' </summary>
    Private for_clipboard As String
    Private only_filename_data As String

    'Create Context Panel
    Private Sub show_loaded_form(ByVal filename As Object)
        ' Reset first so rows and text from a previously shown record don't remain.
        for_clipboard = ""
        ButtonCopy.Visible = True

        tlp_detail.Controls.Clear()
        Dim xdoc As XmlDocument
        Dim root As XmlNode
        Dim xmlFile As String

        ' Plain concatenation, so subdir needs its trailing separator: "data/" & "a.xml" gives
        ' "data/a.xml".
        xmlFile = subdir & filename
        only_filename_data = filename
        xdoc = New XmlDocument()
        xdoc.Load(xmlFile)
        root = xdoc.DocumentElement

        For i As Integer = 0 To root.ChildNodes.Count - 1
            Dim label_detail As Label
            Dim tb_detail As TextBox

            label_detail = New Label

            label_detail.Size = New System.Drawing.Size(180, 40)
            label_detail.Font = New System.Drawing.Font("Arial", 10, System.Drawing.FontStyle.Regular)
            label_detail.Name = "label_" & i.ToString
            ' Replace starts at position 1 and swaps every underscore, so "Login_User_Name" shows
            ' as "Login User Name".
            label_detail.Text = Replace(root.ChildNodes.Item(i).Name.ToString(), "_", " ", 1)
            for_clipboard = for_clipboard & vbNewLine & Replace(root.ChildNodes.Item(i).Name.ToString(), "_", " ", 1) & ": "
            tlp_detail.Controls.Add(label_detail, 0, i)
            tb_detail = New TextBox
            tb_detail.Size = New System.Drawing.Size(300, 40)
            tb_detail.ScrollBars = ScrollBars.Vertical
            tb_detail.WordWrap = True
            tb_detail.Multiline = True
            tb_detail.Font = New System.Drawing.Font("Arial", 10, System.Drawing.FontStyle.Regular)
            tb_detail.Name = "TB__" & i.ToString
            ' The file under enc/ only marks the record as encrypted; its content is never read.
            If File.Exists(subdir & "enc/" & only_filename_data) Then
                ' An unset or empty password shows the stored text unchanged.
                If password > "" Then
                    tb_detail.Text = SymmetricDecryption(root.ChildNodes.Item(i).InnerText.ToString())
                    for_clipboard = for_clipboard & SymmetricDecryption(root.ChildNodes.Item(i).InnerText.ToString())
                Else
                    tb_detail.Text = root.ChildNodes.Item(i).InnerText.ToString()
                    for_clipboard = for_clipboard & root.ChildNodes.Item(i).InnerText.ToString()
                End If
            Else
                tb_detail.Text = root.ChildNodes.Item(i).InnerText.ToString()
                for_clipboard = for_clipboard & root.ChildNodes.Item(i).InnerText.ToString()
            End If
            tlp_detail.Controls.Add(tb_detail, 1, i)

        Next
    End Sub

End Class
