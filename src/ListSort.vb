''' <summary>
''' Sorts record files by the code of the clicked column: 10/11 Header, 20/21 Type, 30/31 Folder,
''' 40/41 Date Modified (even ascending, odd descending), 51 reminders by due date; any other code
''' by file name.
''' </summary>
Public Class ListSort
    Implements IComparer

    Private sort_code As Integer

    Public Sub New(ByVal sort_num As Integer)
        sort_code = sort_num
    End Sub

    Public Function Compare(ByVal x As Object, ByVal y As Object) As Integer Implements IComparer.Compare
        Dim f1 As System.IO.FileInfo = CType(x, System.IO.FileInfo)
        Dim f2 As System.IO.FileInfo = CType(y, System.IO.FileInfo)
        Select Case sort_code
            Case 10, 51 : Return String.Compare(header(f1), header(f2))
            Case 11 : Return String.Compare(header(f2), header(f1))
            Case 20 : Return String.Compare(record_type(f1), record_type(f2))
            Case 21 : Return String.Compare(record_type(f2), record_type(f1))
            Case 30 : Return String.Compare(folder(f1), folder(f2))
            Case 31 : Return String.Compare(folder(f2), folder(f1))
            Case 40 : Return Date.Compare(f1.LastWriteTime, f2.LastWriteTime)
            Case 41 : Return Date.Compare(f2.LastWriteTime, f1.LastWriteTime)
            Case Else : Return String.Compare(f1.Name, f2.Name)
        End Select
    End Function

    ' The name after _tg_, as the Header column shows it.
    Private Function header(ByVal f As System.IO.FileInfo) As String
        If f.Name.IndexOf("_tg_") <> -1 Then Return f.Name.Substring(f.Name.IndexOf("_tg_") + 4)
        Return f.Name
    End Function

    ' The name before _tg_, as the Folder column shows it.
    Private Function folder(ByVal f As System.IO.FileInfo) As String
        If f.Name.IndexOf("_tg_") <> -1 Then Return f.Name.Substring(0, f.Name.IndexOf("_tg_"))
        Return ""
    End Function

    ' The Type column's value as fill_list computes it.
    Private Function record_type(ByVal f As System.IO.FileInfo) As String
        If f.Name.Substring(f.Name.LastIndexOf(".") + 1) <> "xml" Then Return "attachment"
        If System.IO.File.Exists(f.DirectoryName & "/enc/" & f.Name) Then Return "data_encrypted"
        Return "data"
    End Function
End Class
