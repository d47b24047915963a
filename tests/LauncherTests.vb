Public Class LauncherTests

    <Fact>
    Public Sub First_start_creates_the_folders_and_password_and_shows_the_launcher()
        Ui.Run(Sub()
                   Using d As New Dialogs
                       Dim app = FirstStart(d, "abc12")
                       Assert.Empty(d.Failures)
                       Assert.Equal(0, d.Pending)
                       For Each folder In {"customnames", "settings", "print", "key"}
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
                       FirstStart(d, "abc12").Close()
                       Dim app = LaterStart(d, "wrong", "MsgBox")
                       Assert.Empty(d.Failures)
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
End Class
