Public Class clsCompareWords
    Implements IComparer

    ' Words are compared without case, so the same word in any case ends up next to itself.
    Public Function Compare(ByVal x As Object, ByVal y As Object) As Integer Implements IComparer.Compare
        Return String.Compare(CStr(x), CStr(y), True)
    End Function
End Class
