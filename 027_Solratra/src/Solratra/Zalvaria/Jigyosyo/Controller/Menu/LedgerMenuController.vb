' Reports whether any offices or any insurance entries are registered. Each method asks its ledger
' for a count and treats any count above zero as registered.
Namespace Solratra.Zalvaria.Jigyosyo.Controller.Menu
Public Class LedgerMenuController

    Public Function IsRegistOffice() As Boolean

        Dim OfficeLedger = _
        Business.Ledger.MOffice.OfficeLedger.GetInstance()

        Dim count As Integer = OfficeLedger.GetOfficeCount()

        ' A count of zero, or a negative count, both fall through to False.
        If count > 0 Then
            Return True
        End If

        Return False
    End Function

    Public Function IsRegistInsurance() As Boolean
        Dim InsuranceLedger = _
        Business.Ledger.MInsurance.InsuranceLedger.GetInstance()

        Dim count As Integer = InsuranceLedger.GetInsuranceCount()

        If count > 0 Then
            Return True
        End If

        Return False
    End Function

End Class
End Namespace
