Imports System.IO
''' <summary>
''' Has no control box; the code closes it only after saving a password or when key/pwd.txt exists.
''' </summary>
Public Class password_set
 

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        'we first verify if there is already a password existing
        'if yes, we display an error msg and exit
        'if no, we proceed to verify the values entered, if incorrect we display an error


        'step 1 read file to verify if pwd exists. 
        If (Not (File.Exists(Applist.dirv3 & "key/pwd.txt"))) Then
            'no file thus no pwd exists

            If TextBox1.Text > "" Then
                ' Eight characters is the most accepted; nine or more is rejected here.
                If (TextBox1.Text.Length > 8) Then
                    MsgBox("Password has to be less than 8 characters")
                ElseIf TextBox2.Text <> TextBox1.Text Then
                    MsgBox("Confirm password didn't match.")
                Else
                    Applist.password = TextBox1.Text
                    Applist.save_password()

                    Me.Close()


                End If
            Else
                MsgBox("Password creation is required")
            End If

        Else
            MsgBox("Password already exists and cannot be reset for security reasons")
            Me.Close()

        End If


 
    End Sub

    Private Sub password_set_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Same path as in Button1_Click; the file's existence alone marks a password as set.
        If (Not (File.Exists(Applist.dirv3 & "key/pwd.txt"))) Then
            TextBox1.Focus()
        Else
            MsgBox("Password already exists and cannot be reset for security reasons")
            Me.Close()
        End If

    End Sub
End Class
