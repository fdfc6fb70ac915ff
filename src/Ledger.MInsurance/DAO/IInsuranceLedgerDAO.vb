Imports Solratra.Zalvaria.Jigyosyo.Business.Ledger.MInsurance.TO

Namespace DAO

    ''' <summary>
    ''' 台帳処理－保険者情報（T2HKN01 保険者、T2HKN03 保険者サービス）へのアクセス機能を提供します。
    ''' Writes take the caller's IDbTransaction and reads an IDbConnection, as in IOfficeLedgerDAO.
    ''' </summary>
    Public Interface IInsuranceLedgerDAO

        ''' <summary>
        ''' 複数の保険者情報を一括登録します。（全削除、全追加）
        ''' </summary>
        ''' <param name="tx">トランザクション</param>
        ''' <param name="insurances">保険者情報の一覧</param>
        Sub InsertInsurances(ByRef tx As IDbTransaction, ByVal insurances As IList)

        ''' <summary>
        ''' 保険者情報をサービスと共に登録します。
        ''' </summary>
        Sub InsertInsurance(ByRef tx As IDbTransaction, ByVal insurance As Insurance)

        ''' <summary>
        ''' 保険者情報（保険者番号＋開始年月）を更新し、サービスを登録し直します。
        ''' </summary>
        Sub UpdateInsurance(ByRef tx As IDbTransaction, ByVal insurance As Insurance)

        ''' <summary>
        ''' 保険者情報（保険者番号＋開始年月）をサービスと共に削除します。
        ''' </summary>
        Sub DeleteInsurance(ByRef tx As IDbTransaction, ByVal insurance As Insurance)

        ''' <summary>
        ''' 全ての保険者情報（全期間、サービスなし）を保険者番号順に取得します。
        ''' </summary>
        Function FindAllInsurances(ByRef con As IDbConnection) As IList

        ''' <summary>
        ''' 保険者番号毎に開始年月が最も新しい保険者情報（サービスなし）を保険者番号順に取得します。
        ''' </summary>
        Function FindRecentInsurances(ByRef con As IDbConnection) As IList

        ''' <summary>
        ''' 年月に有効な保険者情報（サービスなし）を取得します。該当なしの場合EntityNotFoundException。
        ''' </summary>
        Function FindInsurance(ByRef con As IDbConnection, ByVal insuranceNo As String, ByVal yyyymm As String) As Insurance

        ''' <summary>
        ''' 保険者（保険者番号＋開始年月）のサービス情報を保険者情報に設定します。
        ''' </summary>
        Sub FindInsuranceServices(ByRef con As IDbConnection, ByVal insurance As Insurance)

        ''' <summary>
        ''' 登録されている保険者の数を返します。
        ''' </summary>
        Function GetInsuranceCount(ByRef con As IDbConnection) As Integer

    End Interface

    Public Class InsuranceLedgerDAOFactory
        ''' <summary>
        ''' 保険者台帳のDAOのインスタンスを返します。
        ''' </summary>
        Public Shared Function GetInsuranceLedgerDAO() As IInsuranceLedgerDAO
            Return InsuranceLedgerDAO.GetInstance()
        End Function
    End Class

End Namespace
