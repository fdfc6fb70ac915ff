Imports Business.Benefit.TO
Imports Business.Invoice.TO
Imports Business.Sender.TO
Imports Business.Sender.IO
Imports Business.Benefit
Imports Business.Invoice

Namespace Business.Sender
    ''' <summary>
    ''' 送付情報のインタフェース
    ''' </summary>
    Public Interface ISenderInvoiceInfo

        ''' <summary>
        ''' 請求年月情報の設定(Set)
        ''' </summary>
        ''' <param name="claimYear">請求年月情報</param>
        Sub SetClaimYear(ByVal claimYear As ClaimYear)

        ''' <summary>
        ''' 請求年月情報の取得(Get)
        ''' </summary>
        ''' <returns>請求年月情報</returns>
        Function GetClaimYear() As ClaimYear

        ''' <summary>
        ''' 請求及び請求7の実質の全情報（請求年月）の取得
        ''' </summary>
        ''' <returns>全情報（請求年月）</returns>
        Function GetInvoiceAndInvoiceSevenInfo() As InvoiceAndInvoiceSevenInfo

        ''' <summary>
        ''' SO用の請求及び請求7の全情報（請求年月）の取得
        ''' </summary>
        ''' <returns>全情報（請求年月）</returns>
        Function GetSOInvoiceAndInvoiceSevenInfo() As InvoiceAndInvoiceSevenInfo

        ''' <summary>
        ''' すべて様式の取得
        ''' </summary>
        ''' <returns>すべて様式</returns>
        Function GetAllInvoiceStyles() As IList

        ''' <summary>
        ''' 様式の取得
        ''' </summary>
        ''' <returns>様式</returns>
        Function GetInvoiceStyles(ByVal styleNo As String) As IList

        ''' <summary>
        ''' 識別番号の取得
        ''' </summary>
        Function GetIdentificationNos(ByVal claimYear As ClaimYear) As IList

        ''' <summary>
        ''' 請求7の取得
        ''' </summary>
        ''' <returns>すべて請求7の様式</returns>
        Function GetInvoiceSevenStyles() As IList

        ''' <summary>
        ''' Style請求に対する請求情報の取得
        ''' </summary>
        ''' <returns>請求情報(施術料を含む)</returns>
        Function GetInvoiceInfoList() As IList

        ''' <summary>
        ''' CSVファイルの作成
        ''' </summary>
        ''' <param name="medium">作成データ媒体</param>
        Function CreateCSVFile(ByVal medium As String) As Boolean

    End Interface
End Namespace
