Imports System.IO
Imports System.Text.RegularExpressions

''' <summary>
''' Adds one reminder. A reminder is an empty file whose name carries all of its data:
''' "category_tg_yyyy-MM-dd_description.xml" in dts.subdirkey &amp; "todo/", the form DTS_todo
''' parses (category before "_tg_", 10-character date after it, description from 15 characters
''' after it up to ".xml").
''' </summary>
Public Class todo2

    Public stage_name As String
    Private category As String

    Private Sub todo2_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The category set by the caller is used for this showing only, so a caller that sets none
        ' gets the current dts category rather than one left from an earlier showing.
        category = stage_name
        If category = "" Then
            category = dts.stage_name
        End If
        stage_name = ""
        Label2.Text = category
        TextBox1.Text = ""
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        If TextBox1.Text > "" And TextBox1.Text.Length < 200 Then
            ' Every character that is not an ASCII letter or digit becomes a space, which keeps
            ' "_" and "." out of the description and so out of the parsing in DTS_todo.
            Dim regexcleaned As New Regex("[^A-Za-z0-9]")
            Dim todo_name As String = category & "_tg_" & DateTimePicker1.Value.ToString("yyyy-MM-dd") & "_" & regexcleaned.Replace(TextBox1.Text, " ") & ".xml"
            subs.cd(dts.subdirkey & "todo/")
            If Not File.Exists(dts.subdirkey & "todo/" & todo_name) Then
                subs.cf(dts.subdirkey & "todo/", todo_name)
                Me.Close()
            Else
                MsgBox("This Item already exists with the same date.")
            End If
        Else
            MsgBox("Field cannot be blank and also cannot be greater than 200 characters.")
        End If
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Me.Close()
    End Sub
End Class
