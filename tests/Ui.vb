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
        If Not finished.Wait(TimeSpan.FromMinutes(3)) Then Throw New TimeoutException("test did not finish")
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
