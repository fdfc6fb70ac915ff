' Holds one string, calcPriod, that starts empty, is read through GetCalcPriod and is replaced
' whole by SetCalcPriod.
Namespace Business.Master.TO
Public Class CareSupportSearchConditionPrevention
    Private calcPriod As String = String.Empty

    Public Overloads Function GetCalcPriod() As String
        Return calcPriod
    End Function

    Public Sub SetCalcPriod(ByVal calcPriod As String)
        Me.calcPriod = calcPriod
    End Sub
End Class
End Namespace
