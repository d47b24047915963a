''' <summary>
''' Sorts DirectoryInfo items by folder Name with a case-sensitive, culture-aware comparison; items
''' of any other type make CType throw.
''' </summary>
Public Class clsComparedirInfo
    Implements IComparer

    Public Function Compare(ByVal x As Object, ByVal y As Object) As Integer Implements IComparer.Compare
        Dim d1 As System.IO.DirectoryInfo = CType(x, System.IO.DirectoryInfo)
        Dim d2 As System.IO.DirectoryInfo = CType(y, System.IO.DirectoryInfo)
        Return String.Compare(d1.Name, d2.Name)
    End Function
End Class
