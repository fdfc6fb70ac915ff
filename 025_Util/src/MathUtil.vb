''' <summary>
''' Rounds half away from zero at digits decimal places, so 2.5 becomes 3 and -2.5 becomes -3.
''' </summary>
Public Class MathUtil
    Public Shared Function ToHalfAjust(ByVal value As Double, Optional ByVal digits As Integer = 0) As Double
        Dim i As Double = Math.Pow(10D, CType(digits, Double))
        If value > 0 Then
            Return Math.Floor(value * i + 0.5R) / i
        End If
        Return Math.Ceiling(value * i - 0.5R) / i
    End Function
End Class
