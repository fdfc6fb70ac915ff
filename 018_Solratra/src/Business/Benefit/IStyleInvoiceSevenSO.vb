Imports Business.Invoice
Imports Business.Invoice.TO
Imports Business.Ledger.MUser.TO

Namespace Business.Benefit
    ''' <summary>
    ''' Implemented by StyleInvoiceSevenSO, which StyleInvoiceSevenSOFactory hands out for style
    ''' "28" only. An instance holds one form: a basic record, detail rows and per-service totals.
    ''' The Add, Update, Remove and Set members work on the held objects. SaveStyle then inserts
    ''' basic, detail and total rows in one transaction, and DeleteStyle removes them using only the
    ''' key passed in. GetTotalCollection and GetCSVData sum the totals held at the time of the
    ''' call. GetCSVData returns an empty list unless the style's identification number is "7113",
    ''' "71R1" or "8171". GetUsePublicExpenseServiceList always returns one entry per burden slot.
    ''' </summary>
    Public Interface IStyleInvoiceSevenSO

        ''' <summary>
        ''' スタイル提供月の取得を行う
        ''' </summary>
        ''' <returns>スタイル提供月</returns>
        ''' <remarks></remarks>
        Function GetServiceMonth() As String

        ''' <summary>
        ''' スタイルの保存処理を行う
        ''' </summary>
        ''' <remarks></remarks>
        Sub SaveStyle()

        ''' <summary>
        ''' スタイル削除を行う
        ''' </summary>
        ''' <remarks></remarks>
        Sub DeleteStyle(ByVal info As Business.Benefit.TO.InvoiceSevenSOResult, ByVal user As User)

        ''' <summary>
        ''' 指定されたスタイルに対するユーザ書庫公費一覧を取得する
        ''' </summary>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Function GetUserPublicExpenseList() As IList

        ''' <summary>
        ''' 事業所サービス情報一覧
        ''' </summary>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Function GetUsePublicExpenseServiceList(ByVal serviceKindCode As String) As IList

        ''' <summary>
        ''' 基本情報クラスTOクラスの取得を行う
        ''' </summary>
        ''' <returns>基本情報TO</returns>
        ''' <remarks></remarks>
        Function GetBasicInfo() As BasicInfo

        ''' <summary>
        ''' 基本情報クラスTOを追加する
        ''' </summary>
        ''' <param name="basic"></param>
        ''' <remarks></remarks>
        Sub SetBasicInfo(ByVal basic As BasicInfo)

        ''' <summary>
        ''' 明細情報クラスTOを追加する
        ''' </summary>
        ''' <param name="detail"></param>
        ''' <remarks></remarks>
        Sub AddDetailInfo(ByVal detail As DetailInfo)

        ''' <summary>
        ''' 明細情報クラスTOを更新する
        ''' </summary>
        ''' <param name="detail"></param>
        ''' <remarks></remarks>
        Sub UpdateDetailInfo(ByVal detail As DetailInfo)

        ''' <summary>
        ''' 明細情報クラスTOを削除する
        ''' </summary>
        ''' <param name="detail"></param>
        ''' <remarks></remarks>
        Sub RemoveDetailInfo(ByVal detail As DetailInfo)

        ''' <summary>
        ''' 明細情報リストを取得する
        ''' </summary>
        ''' <returns>明細情報リスト</returns>
        ''' <remarks></remarks>
        Function GetDetailInfoList() As IList

        ''' <summary>
        ''' 明細情報リストを全削除する
        ''' </summary>
        ''' <remarks></remarks>
        Sub RemoveAllDetailInfo()

        ''' <summary>
        ''' 明細情報リストのチェックを行う
        ''' </summary>
        ''' <remarks></remarks>
        Sub CheckDetailList()

        ''' <summary>
        ''' 明細情報リストより合計リストを生成する
        ''' </summary>
        ''' <returns>合計情報リスト</returns>
        ''' <remarks></remarks>
        Function CreateTotalInfo() As IList

        ''' <summary>
        ''' メンバ保持している合計リストよりサービスコード一致する同値を取得する
        ''' </summary>
        ''' <param name="serviceCode"></param>
        ''' <returns>合計情報</returns>
        ''' <remarks></remarks>
        Function GetTotalInfo(ByVal serviceCode As String) As TotalInfo

        ''' <summary>
        ''' メンバ保持している合計リストの参照を返す
        ''' </summary>
        ''' <returns>合計情報リスト</returns>
        ''' <remarks></remarks>
        Function GetTotalInfoList() As IList

        ''' <summary>
        ''' 指定された合計情報をメンバ保持している合計リストに上書きする
        ''' </summary>
        ''' <param name="total">指定された合計情報</param>
        ''' <remarks></remarks>
        Sub UpdateTotalInfo(ByVal total As TotalInfo)

        ''' <summary>
        ''' 合計リストを削除する
        ''' </summary>
        ''' <remarks></remarks>
        Sub RemoveAllTotalInfo()

        ''' <summary>
        ''' 公費情報の利用チェックを行う
        ''' </summary>
        ''' <remarks></remarks>
        Sub CheckUsePublicExpense()

        ''' <summary>
        ''' 集計情報の取得を行う
        ''' </summary>
        ''' <returns>集計情報TOクラス</returns>
        ''' <remarks></remarks>
        Function GetTotalCollection() As Business.Invoice.TO.TotalCollection


        ''' <summary>
        ''' CSV出力用データの取得
        ''' </summary>
        ''' <returns>CSVレコード文字列リスト</returns>
        ''' <remarks></remarks>
        Function GetCSVData() As IList

        ''' <summary>
        ''' 合計リストに合計サービス単位数が１件も存在しない場合、例外をスローする)
        ''' </summary>
        ''' <remarks></remarks>
        Sub CheckTotalServiceUnitage()

        ''' <summary>(印刷フォーマット　対応)
        ''' 帳票印刷のための明細情報クラスリストを取得する
        ''' </summary>
        ''' <returns>明細情報リスト</returns>
        ''' <remarks></remarks>
        Function GetResidenceDetailInfoList() As IList

        ''' <summary>
        ''' 帳票印刷のための明細情報クラスリストを取得する
        ''' </summary>
        ''' <returns>明細情報リスト</returns>
        ''' <remarks></remarks>
        Function GetPrintDetailInfoList() As IList

        ''' <summary>
        ''' 指定された合計情報を合計リストに上書きする
        ''' </summary>
        ''' <param name="total">指定された合計情報</param>
        ''' <remarks></remarks>
        Sub UpdateNewSOTotal(ByVal total As TotalInfo, ByVal totalList As IList)
    End Interface
End Namespace
