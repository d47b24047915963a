Imports System.Collections.Concurrent
Imports System.Reflection
Imports System.Threading

''' <summary>
''' Runs each test on one long-lived STA thread (Windows Forms under Mono keeps to one thread),
''' in a fresh temporary working directory, with the program's default form instances reset.
''' </summary>
Public Module Ui
    Private ReadOnly work As New BlockingCollection(Of Action)
    Private uiThread As Thread

    Public Sub Run(ByVal body As Action)
        If uiThread Is Nothing Then
            uiThread = New Thread(Sub()
                                      For Each a In work.GetConsumingEnumerable()
                                          a()
                                      Next
                                  End Sub)
            uiThread.IsBackground = True
            uiThread.SetApartmentState(ApartmentState.STA)
            uiThread.Start()
        End If
        Dim failure As Exception = Nothing
        Dim finished As New ManualResetEventSlim(False)
        work.Add(Sub()
                     Dim folder = Path.Combine(Path.GetTempPath(), "dta-test-" & Guid.NewGuid().ToString("N"))
                     Directory.CreateDirectory(folder)
                     Directory.SetCurrentDirectory(folder)
                     Try
                         body()
                     Catch ex As Exception
                         failure = ex
                     Finally
                         ResetForms()
                         finished.Set()
                     End Try
                 End Sub)
        If Not finished.Wait(TimeSpan.FromSeconds(60)) Then Throw New TimeoutException("test did not finish")
        If failure IsNot Nothing Then Throw New Exception(failure.Message, failure)
    End Sub

    ''' <summary>Disposes every default form instance, so the next test starts from new forms.</summary>
    Private Sub ResetForms()
        For Each f In Application.OpenForms.Cast(Of Form)().ToList()
            f.Close()
        Next
        Dim forms = Data_Tracking_App.My.MyProject.Forms
        For Each p In forms.GetType().GetProperties(BindingFlags.Public Or BindingFlags.Instance)
            If p.CanWrite AndAlso GetType(Form).IsAssignableFrom(p.PropertyType) Then
                Dim field = forms.GetType().GetField("m_" & p.Name, BindingFlags.Public Or BindingFlags.NonPublic Or BindingFlags.Instance)
                If field IsNot Nothing AndAlso field.GetValue(forms) IsNot Nothing Then
                    Try
                        p.SetValue(forms, Nothing)
                    Catch
                        field.SetValue(forms, Nothing)
                    End Try
                End If
            End If
        Next
    End Sub

    ''' <summary>Runs a job that ends by handing its file or address to the desktop (Process.Start), which fails under Mono.</summary>
    Public Sub Desktop(ByVal job As Action)
        Try
            job()
        Catch ex As Exception When TypeOf ex.GetBaseException() Is ComponentModel.Win32Exception
        End Try
    End Sub

    ''' <summary>Sends a click to a control as the user's click does.</summary>
    Public Sub Click(ByVal c As Control)
        If TypeOf c Is Button Then
            CType(c, Button).PerformClick()
        Else
            c.GetType().GetMethod("OnClick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(c, {EventArgs.Empty})
            If TypeOf c Is LinkLabel Then
                Dim ll = CType(c, LinkLabel)
                If ll.Links.Count > 0 Then
                    ll.GetType().GetMethod("OnLinkClicked", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(ll, {New LinkLabelLinkClickedEventArgs(ll.Links(0))})
                End If
            End If
        End If
    End Sub
End Module

''' <summary>Starts the launcher the way the program does: its default instance as the main form.</summary>
Friend Module Program
    Public ReadOnly Property Forms As Data_Tracking_App.My.MyProject.MyForms
        Get
            Return Data_Tracking_App.My.MyProject.Forms
        End Get
    End Property

    ''' <summary>First start: answers the e-mail dialog and sets the password, then shows the launcher.</summary>
    Public Function FirstStart(ByVal d As Dialogs, ByVal password As String) As Applist
        d.Answer("get_emailid", Sub(f) CType(f, get_emailid).Button1.PerformClick())
        d.Answer("MsgBox")
        d.Answer("password_set", Sub(f)
                                     Dim p = CType(f, password_set)
                                     p.TextBox1.Text = password
                                     p.TextBox2.Text = password
                                     p.Button1.PerformClick()
                                 End Sub)
        d.Answer("MsgBox")
        Return Start()
    End Function

    ''' <summary>Later start: the password prompt is answered with password; the dialogs named in after follow.</summary>
    Public Function LaterStart(ByVal d As Dialogs, ByVal password As String, ByVal ParamArray after As String()) As Applist
        d.Answer("get_pass", Sub(f)
                                 Dim p = CType(f, get_pass)
                                 p.TextBox1.Text = password
                                 p.Button1.PerformClick()
                             End Sub)
        For Each kind In after
            d.Answer(kind)
        Next
        Return Start()
    End Function

    Public Function Start() As Applist
        Dim app = Forms.Applist
        app.Show()
        Application.DoEvents()
        Return app
    End Function
End Module
