Imports Business.Benefit.TO
Imports Business.Ledger.MUser.TO

Namespace Business.Benefit
    ''' <summary>
    ''' Contract for a benefit claim form made of one BenefitBasicInfo, a list of BenefitDetailInfo
    ''' rows and one BenefitTerminalInfo aggregate. Unlike IStyleInvoiceSevenSO, the aggregate is a
    ''' single object rather than a list of per-service totals. CreateTerminalInfo builds it from a
    ''' given basic record, and SetTerminalInfo replaces it. DeleteStyle takes a BenefitCreationInfo
    ''' and the acting user as its key. GetDetailCount gives the number of rows held.
    ''' </summary>
    Public Interface IStyleBenefit

        ''' <summary>
        ''' 提供年月の取得を行う
        ''' </summary>
        ''' <returns>提供年月</returns>
        ''' <remarks></remarks>
        Function GetServiceMonth() As String

        ''' <summary>
        ''' 基本情報クラスTOクラスの取得を行う
        ''' </summary>
        ''' <returns>基本情報TOオブジェクト</returns>
        ''' <remarks></remarks>
        Function GetBasicInfo() As BenefitBasicInfo

        ''' <summary>
        ''' 基本情報クラスTOクラスを設定する
        ''' </summary>
        ''' <param name="basic">情報</param>
        ''' <remarks></remarks>
        Sub SetBasicInfo(ByVal basic As BenefitBasicInfo)

        ''' <summary>
        ''' 明細情報クラスTOを追加する
        ''' </summary>
        ''' <param name="detail">情報</param>
        ''' <remarks></remarks>
        Sub AddDetailInfo(ByVal detail As BenefitDetailInfo)

        ''' <summary>
        ''' 明細情報クラスTOを更新する
        ''' </summary>
        ''' <param name="detail">情報</param>
        ''' <remarks></remarks>
        Sub UpdateDetailInfo(ByVal detail As BenefitDetailInfo)

        ''' <summary>
        ''' 明細情報クラスTOを削除する
        ''' </summary>
        ''' <param name="detail">情報</param>
        ''' <remarks></remarks>
        Sub RemoveDetailInfo(ByVal detail As BenefitDetailInfo)

        ''' <summary>
        ''' 明細情報リストを取得する
        ''' </summary>
        ''' <returns>明細情報リスト</returns>
        ''' <remarks></remarks>
        Function GetDetailInfoList() As IList

        ''' <summary>
        ''' 明細情報リストを削除する
        ''' </summary>
        ''' <remarks></remarks>
        Sub RemoveAllDetailInfo()

        ''' <summary>
        ''' 明細数の取得処理
        ''' </summary>
        ''' <returns>明細数</returns>
        ''' <remarks></remarks>
        Function GetDetailCount() As Integer

        ''' <summary>
        ''' 集計情報TOクラスの作成を行う
        ''' </summary>
        ''' <param name="basic">作成情報</param>
        ''' <returns>集計情報TO</returns>
        ''' <remarks></remarks>
        Function CreateTerminalInfo(ByVal basic As BenefitBasicInfo) As BenefitTerminalInfo

        ''' <summary>
        ''' 集計情報TOクラスの取得を行う
        ''' </summary>
        ''' <returns>集計情報TO</returns>
        ''' <remarks></remarks>
        Function GetTerminalInfo() As BenefitTerminalInfo

        ''' <summary>
        ''' 集計情報TOクラスの設定を行う
        ''' </summary>
        ''' <param name="terminal">集計情報</param>
        ''' <remarks></remarks>
        Sub SetTerminalInfo(ByVal terminal As BenefitTerminalInfo)

        ''' <summary>
        ''' スタイルの保存処理を行う
        ''' </summary>
        ''' <remarks></remarks>
        Sub SaveStyle()

        ''' <summary>
        ''' スタイル削除を行う
        ''' </summary>
        ''' <remarks></remarks>
        Sub DeleteStyle(ByVal info As BenefitCreationInfo, ByVal user As User)

        ''' <summary>
        ''' CSV出力用データの取得
        ''' </summary>
        ''' <returns>CSVレコード文字列リスト</returns>
        ''' <remarks></remarks>
        Function GetCSVData() As IList

    End Interface

End Namespace
