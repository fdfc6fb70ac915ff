''' <summary>
''' Sorts strings in descending order by casting both arguments to String and reversing the sign of
''' String.CompareTo; equal strings give 0.
''' </summary>
Public Class DescendingComparer
    Implements IComparer
    Public Function Compare(ByVal x As Object, ByVal y As Object) As Integer Implements IComparer.Compare
        Dim str1 As String = x
        Dim str2 As String = y
        If str1.CompareTo(str2) > 0 Then
            Return -1
        ElseIf str1.CompareTo(str2) < 0 Then
            Return 1
        Else
            Return 0
        End If
    End Function
End Class
