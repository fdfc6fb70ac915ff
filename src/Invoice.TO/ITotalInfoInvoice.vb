''' <summary>
''' 集計情報の計算を行うインターフェース
''' </summary>
Public Interface ITotalInfoInvoice

    ''' <summary>
    ''' 定額サービス（総合事業）の集計情報の請求額等を計算する
    ''' </summary>
    Function CalcTotalFixed(ByVal total As TotalInfo, ByVal basic As BasicInfo, ByVal calcMode As Short, ByVal syoguksn As DetailInfo, ByVal serviceKindCode As String) As TotalInfo

    ''' <summary>
    ''' 社会福祉法人等による利用者負担軽減の初期値を作成して減免情報一覧に加え、その一覧を返す
    ''' </summary>
    ''' <param name="basic">基本情報</param>
    ''' <param name="imprisonedPersonDetails">特定入所者介護サービス費の明細（ない場合Nothing）</param>
    Function CreateReduction(ByVal basic As BasicInfo, ByVal imprisonedPersonDetails As IList) As IList

End Interface
