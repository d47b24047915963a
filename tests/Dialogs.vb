Imports System.Reflection

''' <summary>
''' Answers the program's modal dialogs (MsgBox, InputBox, ShowDialog): a Windows Forms timer keeps
''' ticking inside the modal loop; each new dialog is checked against the next expected answer and
''' handed to it, or closed when none is left. Every dialog's text is kept in Seen.
''' </summary>
Public Class Dialogs
    Implements IDisposable

    Private WithEvents timer As New Timer With {.Interval = 40}
    Private ReadOnly answers As New Queue(Of KeyValuePair(Of String, Action(Of Form)))
    Private ReadOnly handled As New Dictionary(Of Form, Date)
    Private candidate As Form
    Public ReadOnly Seen As New List(Of String)
    Public ReadOnly Failures As New List(Of String)

    Public Sub New()
        timer.Start()
    End Sub

    ''' <summary>The next dialog must be the form named kind ("MsgBox" for a message box); action answers it (default: close).</summary>
    Public Sub Answer(ByVal kind As String, Optional ByVal action As Action(Of Form) = Nothing)
        answers.Enqueue(New KeyValuePair(Of String, Action(Of Form))(kind, action))
    End Sub

    Public ReadOnly Property Pending As Integer
        Get
            Return answers.Count
        End Get
    End Property

    Private Sub timer_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles timer.Tick
        For Each f In handled.Keys.ToList()
            If f.IsDisposed OrElse Not f.Visible Then
                handled.Remove(f)
            ElseIf Now - handled(f) > TimeSpan.FromSeconds(20) Then
                ' An answer that left its dialog open would hang the test: close it and say so.
                Failures.Add("left open: " & TextOf(f))
                handled(f) = Now
                f.Close()
            End If
        Next
        If Environment.GetEnvironmentVariable("DLG_DEBUG") <> "" Then Console.Error.WriteLine("tick: " & String.Join(", ", Application.OpenForms.Cast(Of Form)().Select(Function(f) f.GetType().Name & "/" & f.Name & " v=" & f.Visible & " m=" & f.Modal)))
        Dim dialog = Application.OpenForms.Cast(Of Form)().LastOrDefault(Function(f) f.Visible AndAlso f.Modal AndAlso Not handled.ContainsKey(f))
        If dialog Is Nothing Then Exit Sub
        ' A dialog is answered on the second tick that finds it on top: a tick inside a closing
        ' nested dialog's loop comes before the code after that ShowDialog has run.
        If dialog IsNot candidate Then
            candidate = dialog
            Exit Sub
        End If
        handled(dialog) = Now
        AddHandler dialog.VisibleChanged, AddressOf Forget
        Dim text = TextOf(dialog)
        Seen.Add(text)
        If answers.Count = 0 Then
            dialog.Close()
            Exit Sub
        End If
        Dim answer = answers.Dequeue()
        ' The answer runs after this tick returns, so a dialog it opens in turn is answered too.
        dialog.BeginInvoke(New Action(Sub() Reply(dialog, text, answer.Key, answer.Value)))
    End Sub

    ''' <summary>A dialog that closes is answered again when it opens again, however soon.</summary>
    Private Sub Forget(ByVal sender As Object, ByVal e As EventArgs)
        Dim f = CType(sender, Form)
        If f.Visible Then Exit Sub
        handled.Remove(f)
        RemoveHandler f.VisibleChanged, AddressOf Forget
    End Sub

    Private Sub Reply(ByVal dialog As Form, ByVal text As String, ByVal expected As String, ByVal action As Action(Of Form))
        Try
            If Kind(dialog) <> expected Then Throw New Exception("expected " & expected & ", got " & Kind(dialog) & ": " & text)
            If action Is Nothing Then dialog.Close() Else action.Invoke(dialog)
        Catch ex As Exception
            Failures.Add(ex.Message)
            If Not dialog.IsDisposed Then dialog.Close()
        End Try
    End Sub

    Public Shared Function Kind(ByVal f As Form) As String
        If f.GetType().Name = "MessageBoxForm" Then Return "MsgBox"
        ' Mono's InputBox (and its file and folder dialogs) is a form without a name.
        If f.Name = "" Then Return "InputBox"
        Return f.Name
    End Function

    Public Shared Function TextOf(ByVal f As Form) As String
        Dim field = f.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance)
        If field IsNot Nothing Then Return CStr(field.GetValue(f))
        Dim label = All(Of Label)(f).Where(Function(l) l.Text <> "").Select(Function(l) l.Text)
        Return f.Name & ": " & f.Text & " | " & String.Join(" | ", label)
    End Function

    Public Shared Function All(Of T As Control)(ByVal parent As Control) As IEnumerable(Of T)
        Dim found As New List(Of T)
        For Each c As Control In parent.Controls
            If TypeOf c Is T Then found.Add(CType(c, T))
            found.AddRange(All(Of T)(c))
        Next
        Return found
    End Function

    ''' <summary>Clicks the button whose text is caption (the &amp; of a shortcut ignored).</summary>
    Public Shared Sub Press(ByVal f As Form, ByVal caption As String)
        Dim b = All(Of Button)(f).FirstOrDefault(Function(x) x.Text.Replace("&", "") = caption)
        If b Is Nothing Then Throw New Exception("no button " & caption & " on " & TextOf(f))
        b.PerformClick()
    End Sub

    ''' <summary>Types text into the first text box of an InputBox, then presses OK.</summary>
    Public Shared Sub Type(ByVal f As Form, ByVal text As String)
        All(Of TextBox)(f).First().Text = text
        Press(f, "OK")
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        timer.Stop()
        timer.Dispose()
    End Sub
End Class
