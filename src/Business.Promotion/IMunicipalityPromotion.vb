Imports Solratra.Zalvaria.Jigyosyo.Business.ControlMaster.TO
Imports Solratra.Zalvaria.Jigyosyo.Business.Ledger.MOffice.TO
Imports Solratra.Zalvaria.Jigyosyo.Business.Master.TO
Imports Solratra.Zalvaria.Jigyosyo.Business.Promotion.TO

''' <summary>
''' 市町村助成事務費コントラクト（社会福祉法人軽減の市町村助成費：年度・サービス種類ごと）
''' </summary>
Public Interface IMunicipalityPromotion

    ''' <summary>ログイン中の事業所を返す</summary>
    Function GetOffice() As Office

    ''' <summary>対象のサービス種類を返す</summary>
    Function GetServiceKind() As ServiceKind

    ''' <summary>年度の請求月（5月～翌年4月）ごとの月別事業所状況を返す</summary>
    Function GetMonthlyOfficeSituationList() As IList

    ''' <summary>請求月の請求先保険者ごとの月別市町村状況を返す</summary>
    Function GetMonthlyMunicipalitySituationList(ByVal claimMonth As String) As IList

    ''' <summary>請求月の負担額対象者を、保存した請求（社会福祉法人軽減）から作成する</summary>
    Sub CreateMonthlyInfo(ByVal claimMonth As String)

    ''' <summary>請求月の負担額対象者の編集内容を保存する</summary>
    Sub ModifyMonthlyInfo(ByVal claimMonth As String)

    ''' <summary>請求月の負担額対象者をクリアする</summary>
    Sub RemoveMonthlyInfo(ByVal claimMonth As String)

    ''' <summary>請求月の負担額対象者（編集中の内容）を返す</summary>
    Function GetUserPromotionList(ByVal claimMonth As String) As IList

    ''' <summary>負担額対象者を登録（同じ被保険者・保険者・提供年月は置換え）する</summary>
    Sub AddUserPromotion(ByVal user As UserPromotion)

    ''' <summary>負担額対象者を削除する</summary>
    Sub RemoveUserPromotion(ByVal user As UserPromotion)

    ''' <summary>市町村助成費を作成する</summary>
    Sub CreateMunicipalityPromotionExpense()

    ''' <summary>作成した市町村助成費を返す</summary>
    Function GetMunicipalityPromotionExpense() As MunicipalityPromotionExpense

    ''' <summary>年度に軽減のある請求先保険者番号を返す</summary>
    Function GetClaimInsuranceNoList() As IList

    ''' <summary>請求月・様式の軽減のあるサービス提供年月を返す</summary>
    Function GetServiceMonthList(ByVal claimMonth As String, ByVal identificationNo As IdentificationNo) As IList

    ''' <summary>請求月・提供年月・様式の軽減のある利用者ごとの負担額対象者（サービス種類コード順のSortedList）を返す</summary>
    Function GetPrintUserPromotionList(ByVal claimMonth As String, ByVal serviceMonth As String, ByVal identificationNo As IdentificationNo) As IList

End Interface
