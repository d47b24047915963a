' Starts a month's budget by taking a whole-dollar take-home income and recording it both in
' S2S_main.total_income and as the name of an empty file in the income directory, then opening the
' allocation dialog. Saving first asks before replacing an earlier income file. Saving and the
' cancel button both seed zero-amount spending and saving category files when the spending
' directory is empty. The amt and desc helpers split a "<desc>___<amount>.xml" name back into its
' parts.
Imports System.Data.OleDb
Imports System.Security.Cryptography
Imports System.Xml
Imports System.IO
Imports System.Text.RegularExpressions

Public Class S2S_new_month1
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click

        Dim bolSave As Boolean
        If TextBox3.Text > "" Then

            ' NumberStyles.Number allows signs, thousands separators and zero-only decimals in the
            ' current culture, so "1,500" and "12.00" pass but "12.5" fails; the parsed value is
            ' discarded and CInt converts the text again below.
            If Not Integer.TryParse(TextBox3.Text, Globalization.NumberStyles.Number, Nothing, 0) Then
                MsgBox("Income dollar amount should be numeric with no decimals")
                Exit Sub
            End If

            ' The amount lives in the file name, "Income___<amount>.xml", not in its contents.
            ' Only whole amounts within the Integer range get here, so CInt keeps the amount typed.
            Dim dataName As String = S2S_main.data1_dir_income & "Income___" & CInt(TextBox3.Text) & ".xml"
            S2S_main.total_income = CInt(TextBox3.Text)

            ' Any income file already saved for the month is found, whatever its amount.
            If IO.Directory.GetFiles(S2S_main.data1_dir_income).Length > 0 Then
                ' Cancel leaves the existing files untouched and keeps this form open.
                If MsgBox("Income already exists, Overwrite?", MsgBoxStyle.OkCancel) = MsgBoxResult.Ok Then
                    bolSave = True
                Else
                    bolSave = False
                End If
            Else
                bolSave = True
            End If

            If bolSave = True Then
                If IsNumeric(TextBox3.Text) Then
                    'Create file
                    ' The income saved before is replaced, so the month holds one income.
                    For Each old_income As String In IO.Directory.GetFiles(S2S_main.data1_dir_income)
                        File.Delete(old_income)
                    Next
                    ' The empty file is created, or truncated if it exists, and closed at once to
                    ' release the handle; only its name carries the amount.
                    Dim sFile As New StreamWriter(dataName)
                    sFile.Close()
                    ' Categories are seeded only when no spending file exists, so categories the
                    ' user already has are kept.
                    If IO.Directory.GetFiles(S2S_main.data1_dir_spending).Length = 0 Then
                        create_default_desc()
                    End If
                    ' The flag is set before the modal allocation dialog opens, and this form
                    ' closes only after that dialog returns.
                    S2S_main.new_month = True
                    S2s_allocate.ShowDialog()
                    Me.Close()
                Else
                    MsgBox("Income dollar amount should be numeric with no decimals")
                End If
            End If
        Else
            MsgBox("Please enter an Approximate take-home income to continue or click Cancel")
        End If
    End Sub

    ''' <summary>
    ''' Closes without saving income or seeding categories.
    ''' </summary>
    Private Sub LinkLabel1_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs)
        Me.Close()

    End Sub

    Private Sub new_month1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Label1.Text = "Budget for month: " & S2S_main.sel_month & "/" & S2S_main.sel_year
        ' Pressing Enter in the form runs Button1_Click.
        Me.AcceptButton = Button1
        Me.TextBox3.Focus()
    End Sub

    ''' <summary>
    ''' For "Groceries___125.xml", the text after "___" is "125.xml", cutting it at ".xml" leaves
    ''' "125", and assigning that to the Integer result converts it to 125.
    ''' </summary>
    Private Function amt(ByVal str) As Integer
        amt = str.Substring(str.IndexOf("___") + 3).Substring(0, str.Substring(str.IndexOf("___") + 3).IndexOf(".xml"))
    End Function

    ''' <summary>
    ''' For "Groceries___125.xml" this returns "Groceries"; a name without "___" makes IndexOf
    ''' return -1, and Substring then throws.
    ''' </summary>
    Private Function desc(ByVal str) As String
        desc = str.Substring(0, str.IndexOf("___"))
    End Function

    ''' <summary>
    ''' Cancelling still seeds the default categories when the spending directory is empty.
    ''' </summary>
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        If IO.Directory.GetFiles(S2S_main.data1_dir_spending).Length = 0 Then
            create_default_desc()
        End If
        Me.Close()
    End Sub
    ''' <summary>
    ''' Writes 15 spending and 9 saving files, each empty and named with amount 0; the directory
    ''' strings are joined directly to the names, so they must end with a path separator.
    ''' </summary>
    Private Sub create_default_desc()
        Dim sFile1_0 As New StreamWriter(S2S_main.data1_dir_spending & "Mortgage_Rent___0.xml")
        sFile1_0.Close()
        Dim sFile1_1 As New StreamWriter(S2S_main.data1_dir_spending & "Car Payments___0.xml")
        sFile1_1.Close()
        Dim sFile1_3 As New StreamWriter(S2S_main.data1_dir_spending & "Loan Payments___0.xml")
        sFile1_3.Close()
        Dim sFile1_4 As New StreamWriter(S2S_main.data1_dir_spending & "Groceries___0.xml")
        sFile1_4.Close()
        Dim sFile1_5 As New StreamWriter(S2S_main.data1_dir_spending & "Electric Bill___0.xml")
        sFile1_5.Close()
        Dim sFile1_6 As New StreamWriter(S2S_main.data1_dir_spending & "Gas Bill___0.xml")
        sFile1_6.Close()
        Dim sFile1_7 As New StreamWriter(S2S_main.data1_dir_spending & "Water Bill___0.xml")
        sFile1_7.Close()
        Dim sFile1_8 As New StreamWriter(S2S_main.data1_dir_spending & "Phone Bill___0.xml")
        sFile1_8.Close()
        Dim sFile1_9 As New StreamWriter(S2S_main.data1_dir_spending & "Eat Out___0.xml")
        sFile1_9.Close()
        Dim sFile1_10 As New StreamWriter(S2S_main.data1_dir_spending & "Entertainment___0.xml")
        sFile1_10.Close()
        Dim sFile1_11 As New StreamWriter(S2S_main.data1_dir_spending & "Shopping - Clothes___0.xml")
        sFile1_11.Close()
        Dim sFile1_12 As New StreamWriter(S2S_main.data1_dir_spending & "Shopping - Misc___0.xml")
        sFile1_12.Close()
        Dim sFile1_13 As New StreamWriter(S2S_main.data1_dir_spending & "Other___0.xml")
        sFile1_13.Close()
        Dim sFile1_14 As New StreamWriter(S2S_main.data1_dir_spending & "Cable___0.xml")
        sFile1_14.Close()
        Dim sFile1_15 As New StreamWriter(S2S_main.data1_dir_spending & "Insurance___0.xml")
        sFile1_15.Close()

        ' The saving directory is not checked first, so a saving file with the same name and
        ' amount 0 is truncated rather than duplicated.
        Dim sFile2_0 As New StreamWriter(S2S_main.data1_dir_saving & "Savings for Emergencies___0.xml")
        sFile2_0.Close()
        Dim sFile2_1 As New StreamWriter(S2S_main.data1_dir_saving & "Travel Savings___0.xml")
        sFile2_1.Close()
        Dim sFile2_2 As New StreamWriter(S2S_main.data1_dir_saving & "Saving to buy a car___0.xml")
        sFile2_2.Close()
        Dim sFile2_3 As New StreamWriter(S2S_main.data1_dir_saving & "Saving for a home downpayment___0.xml")
        sFile2_3.Close()
        Dim sFile2_4 As New StreamWriter(S2S_main.data1_dir_saving & "Saving for Education___0.xml")
        sFile2_4.Close()
        Dim sFile2_5 As New StreamWriter(S2S_main.data1_dir_saving & "Saving for a special item___0.xml")
        sFile2_5.Close()
        Dim sFile2_6 As New StreamWriter(S2S_main.data1_dir_saving & "Saving for Holiday spending___0.xml")
        sFile2_6.Close()
        Dim sFile2_7 As New StreamWriter(S2S_main.data1_dir_saving & "Saving for future___0.xml")
        sFile2_7.Close()
        Dim sFile2_8 As New StreamWriter(S2S_main.data1_dir_saving & "Other Savings___0.xml")
        sFile2_8.Close()

    End Sub
End Class
