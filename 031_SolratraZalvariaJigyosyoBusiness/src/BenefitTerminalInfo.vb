''' <summary>
''' Stores four Long totals (a supplied-amount limit, two service subtotals and supply-plan total
''' units), each written and read through a matching Set and Get pair, plus a fixed detail sequence.
''' Clone returns a MemberwiseClone. Every field is a value type, so the copy shares no state, and
''' later setter calls on either object leave the other unchanged.
''' </summary>
Public Class BenefitTerminalInfo
    Implements ICloneable
    ''' <summary>
    ''' ReadOnly with no setter, so GetDetailSeq returns 99 for every instance, clones included.
    ''' </summary>
    Private ReadOnly detailSeq As Integer = 99

    Private amountSuppliedLimit As Long
    Private specifiedServiceSubTotales As Long = 0
    Private standardPertinentServiceSubTotales As Long = 0
    Private supplyPlanTotalUnits As Long = 0

    Public Function Clone() As Object Implements System.ICloneable.Clone
        Return Me.MemberwiseClone()
    End Function

    Public Function GetDetailSeq() As Integer
        Return detailSeq
    End Function
    Public Function GetAmountSuppliedLimit() As Long
        Return amountSuppliedLimit
    End Function
    Public Function GetSpecifiedServiceSubTotales() As Long
        Return specifiedServiceSubTotales
    End Function
    Public Function GetStandardPertinentServiceSubTotales() As Long
        Return standardPertinentServiceSubTotales
    End Function
    Public Function GetSupplyPlanTotalUnits() As Long
        Return supplyPlanTotalUnits
    End Function
    Public Sub SetAmountSuppliedLimit(ByVal amountSuppliedLimit As Long)
        Me.amountSuppliedLimit = amountSuppliedLimit
    End Sub
    Public Sub SetSpecifiedServiceSubTotales(ByVal specifiedServiceSubTotales As Long)
        Me.specifiedServiceSubTotales = specifiedServiceSubTotales
    End Sub
    Public Sub SetStandardPertinentServiceSubTotales(ByVal standardPertinentServiceSubTotales As Long)
        Me.standardPertinentServiceSubTotales = standardPertinentServiceSubTotales
    End Sub
    Public Sub SetSupplyPlanTotalUnits(ByVal supplyPlanTotalUnits As Long)
        Me.supplyPlanTotalUnits = supplyPlanTotalUnits
    End Sub

End Class
