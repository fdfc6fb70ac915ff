Imports Business.Benefit.TO
Imports Business.Ledger.MUser.TO

Namespace Business.Benefit
    ''' <summary>
    ''' Contract for a form made of basic records only, with no detail or total members. SaveStyle
    ''' is given the basic record to store. DeleteStyle takes no key, so the key has to come from
    ''' the instance itself.
    ''' </summary>
    Public Interface IStyleInvoiceSeven2
        ''' <summary>
        ''' 提供年月の取得を行う
        ''' </summary>
        ''' <returns>提供年月</returns>
        ''' <remarks></remarks>
        Function GetServiceMonth() As String

        ''' <summary>
        ''' 基本情報クラスのTOクラスの取得を行う
        ''' </summary>
        ''' <returns>基本情報TOオブジェクト</returns>
        ''' <remarks></remarks>
        Function GetInvoiceSevenBasicInfo() As InvoiceSevenBasicInfo2

        ''' <summary>
        ''' 基本情報クラスのTOクラスの設定を行う
        ''' </summary>
        ''' <param name="basic">基本情報TO</param>
        ''' <remarks></remarks>
        Sub SetInvoiceSevenBasicInfo(ByVal basic As InvoiceSevenBasicInfo2)

        ''' <summary>
        ''' スタイルの保存処理を行う
        ''' </summary>
        ''' <param name="detail">基本情報TO</param>
        ''' <remarks></remarks>
        Sub SaveStyle(ByVal detail As InvoiceSevenBasicInfo2)
        ''' <summary>
        ''' スタイル削除を行う
        ''' </summary>
        ''' <remarks></remarks>
        Sub DeleteStyle()

        ''' <summary>
        ''' CSV出力用データの取得
        ''' </summary>
        ''' <returns>CSVレコード文字列</returns>
        ''' <remarks></remarks>
        Function GetCSVData() As IList

        ''' <summary>
        ''' 基本情報クラスのTOクラスの取得を行う
        ''' </summary>
        ''' <returns>基本情報TO</returns>
        ''' <remarks></remarks>
        Function GetInvoiceSevenInfoList() As IList


    End Interface
End Namespace
