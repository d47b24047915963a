''' <summary>
''' Orders FileInfo objects by file name alone, ignoring their folders, so that sorts taking a
''' non-generic IComparer can use it.
''' </summary>
Public Class clsCompareFileInfo
    Implements IComparer

    Public Function Compare(ByVal x As Object, ByVal y As Object) As Integer Implements IComparer.Compare
        Dim d1 As System.IO.FileInfo
        Dim d2 As System.IO.FileInfo
        ' Any argument that is not a FileInfo makes CType throw an InvalidCastException.
        d1 = CType(x, System.IO.FileInfo)
        d2 = CType(y, System.IO.FileInfo)
        ' String.Compare with two arguments compares case-sensitively under the current culture,
        ' so "a.txt" sorts before "B.txt".
        Return String.Compare(d1.Name, d2.Name)
    End Function
End Class
