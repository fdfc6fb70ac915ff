Imports Solratra.Zalvaria.Jigyosyo.Util.Resource

Namespace Solratra.Zalvaria.Jigyosyo.Business.Master

    ''' <summary>
    ''' マスタ業務で使う定数(メッセージコードは ErrorMsgCode のもの)
    ''' </summary>
    Public Class Constants
        Inherits ErrorMsgCode

        ''' <summary>手入力以外のサービス</summary>
        Public Const INPUT_FALSE As Boolean = False
        ''' <summary>手入力のサービス</summary>
        Public Const INPUT_TRUE As Boolean = True

        ''' <summary>マスタ反映の結果 0:反映未処理</summary>
        Public Const ZERO As Integer = 0
        ''' <summary>マスタ反映の結果 1:反映正常終了</summary>
        Public Const ONE As Integer = 1
        ''' <summary>マスタ反映の結果 2:反映異常終了</summary>
        Public Const TWO As Integer = 2

    End Class

End Namespace
