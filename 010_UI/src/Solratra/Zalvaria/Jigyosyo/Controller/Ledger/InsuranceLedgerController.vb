Imports Solratra.Zalvaria.Jigyosyo.Business.Ledger.MInsurance
Imports Solratra.Zalvaria.Jigyosyo.Business.Ledger.MInsurance.TO
Imports Solratra.Zalvaria.Jigyosyo.Business.ControlMaster

Namespace Solratra.Zalvaria.Jigyosyo.Controller.Ledger
    ''' <summary>
    ''' 保険者台帳コントローラー
    ''' </summary>
    ''' <remarks>
    ''' Holds no state; each call passes on to the InsuranceLedger or CodeNameMaster singleton.
    ''' </remarks>
    Public Class InsuranceLedgerController

        ''' <summary>
        ''' 保険者リスト（全期間）を取得
        ''' </summary>
        ''' <returns>保険者番号順、同一保険者は開始年月の新しい順の保険者リスト</returns>
        Public Function GetInsurances() As IList
            Return InsuranceLedger.GetInstance().GetInsurances()
        End Function

        ''' <summary>
        ''' 保険者をサービス情報と共に取得
        ''' </summary>
        ''' <param name="insuranceNo">保険者番号</param>
        ''' <param name="yyyymm">年月（この年月に有効な期間の保険者を返す）</param>
        ''' <returns>保険者</returns>
        Public Function GetInsurance(ByVal insuranceNo As String, ByVal yyyymm As String) As Insurance
            Return InsuranceLedger.GetInstance().GetInsurance(insuranceNo, yyyymm)
        End Function

        ''' <summary>
        ''' 保険者を登録
        ''' </summary>
        ''' <param name="insurance">保険者</param>
        Public Sub RegistInsurance(ByVal insurance As Insurance)
            InsuranceLedger.GetInstance().RegistInsurance(insurance)
        End Sub

        ''' <summary>
        ''' 保険者を更新
        ''' </summary>
        ''' <param name="insurance">保険者</param>
        Public Sub ModifyInsurance(ByVal insurance As Insurance)
            InsuranceLedger.GetInstance().ModifyInsurance(insurance)
        End Sub

        ''' <summary>
        ''' 保険者を削除
        ''' </summary>
        ''' <param name="insurance">保険者（保険者番号＋開始年月）</param>
        Public Sub RemoveInsurance(ByVal insurance As Insurance)
            InsuranceLedger.GetInstance().RemoveInsurance(insurance)
        End Sub

        ''' <summary>
        ''' 保険者区分を取得
        ''' </summary>
        ''' <returns>保険者区分リスト</returns>
        Public Function GetInsuranceTypes() As IList
            Return CodeNameMaster.GetInstance().GetInsuranceTypes()
        End Function

    End Class
End Namespace
