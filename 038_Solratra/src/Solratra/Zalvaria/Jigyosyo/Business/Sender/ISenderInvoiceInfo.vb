Imports Solratra.Zalvaria.Jigyosyo.Business.Sender.TO

Namespace Solratra.Zalvaria.Jigyosyo.Business.Sender

    ''' <summary>
    ''' 送信用情報を提供するクラスのインターフェース
    ''' </summary>
    ''' <remarks></remarks>
    Public Interface ISenderInvoiceInfo

        ''' <summary>請求年月を設定します</summary>
        Sub SetClaimYear(ByVal claimYear As ClaimYear)
        ''' <summary>請求年月を取得します</summary>
        Function GetClaimYear() As ClaimYear

        ''' <summary>請求書類の請求情報レコードを取得します</summary>
        Function GetInvoiceAndInvoiceSevenInfo() As InvoiceAndInvoiceSevenInfo

        ''' <summary>
        ''' 請求書類(３様式)の請求情報レコードを取得します
        ''' </summary>
        ''' <returns>請求書類(3様式)の請求情報レコード</returns>
        ''' <remarks></remarks>
        Function GetSOInvoiceAndInvoiceSevenInfo() As InvoiceAndInvoiceSevenInfo

        ''' <summary>請求年月内の全様式の内容を取得します</summary>
        ''' <returns>請求年月内の全様式の内容を保持したリスト</returns>
        Function GetAllInvoiceStyles() As IList

        ''' <summary>指定された様式の内容を取得します</summary>
        ''' <returns>請求年月内の指定された様式の内容を保持したリスト</returns>
        Function GetInvoiceStyles(ByVal styleNo As String) As IList

        ''' <summary>請求年月内の各様式の識別番号を取得します</summary>
        ''' <returns>請求書類番号をキーに識別番号を保持したリスト</returns>
        Function GetIdentificationNos() As IList

        ''' <summary>請求年月内の請求書(II)の内容を取得します</summary>
        ''' <returns>請求年月内の請求書(II)の内容を保持したリスト</returns>
        Function GetInvoiceSevenStyles() As IList

        ''' <summary>
        ''' 請求書一覧LAYOUTの情報を取得する
        ''' </summary>
        ''' <remarks></remarks>
        Function GetInvoiceInfoList() As IList

        ''' <summary>
        ''' CSVファイルを作成する
        ''' </summary>
        ''' <param name="medium">作成媒体(floppy, zip等)</param>
        ''' <param name="compression">圧縮の有無</param>
        ''' <returns>作成に成功したか？</returns>
        ''' <remarks></remarks>
        Function CreateCSVFile(ByVal medium As String, ByVal compression As Boolean) As Boolean
    End Interface
End Namespace
