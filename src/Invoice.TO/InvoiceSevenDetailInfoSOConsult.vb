Imports Solratra.Zalvaria.Jigyosyo.Business.Invoice.TO

Namespace Global.Solratra.Zalvaria.Jigyosyo.Business.Benefit.TO

    ''' <summary>
    ''' 保存済みの明細情報クラス（摘要を保存された値のまま保持する）
    ''' </summary>
    ''' <remarks>
    ''' 明細情報の読み込み（T3MEI01）で作られ、摘要（DB_SUM_MEM）を読み込んだ値で保持する。
    ''' 保存時・印刷時はこの値が使われる。
    ''' </remarks>
    Public Class InvoiceSevenDetailInfoSOConsult
        Inherits DetailInfo

        ''' <summary>摘要</summary>
        Private recapitulation As String = String.Empty

        ''' <summary>
        ''' 摘要を返す
        ''' </summary>
        Public Shadows Function GetRecapitulation() As String
            ' Declared Shadows, so only a reference typed as InvoiceSevenDetailInfoSOConsult
            ' reaches this field. A call through a DetailInfo variable runs the base class's
            ' GetRecapitulation instead.
            Return recapitulation
        End Function

        ''' <summary>
        ''' 摘要を設定する
        ''' </summary>
        Public Sub SetRecapitulation(ByVal recapitulation As String)
            ' Stores the value as given, with no trimming or null check; the field starts as
            ' String.Empty.
            Me.recapitulation = recapitulation
        End Sub

    End Class

End Namespace
