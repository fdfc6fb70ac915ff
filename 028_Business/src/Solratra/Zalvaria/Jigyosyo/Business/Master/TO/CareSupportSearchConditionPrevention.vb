Namespace Solratra.Zalvaria.Jigyosyo.Business.Master.TO

    ''' <summary>
    ''' 要支援を取り扱う場合の検索条件となるTOを表すクラス.
    ''' 
    ''' <remarks>
    ''' <para>変更履歴</para>
    ''' <para>------------------------------------------------------------------------</para>
    ''' <para>$Log$</para>
    ''' </remarks>
    ''' </summary>
    Public Class CareSupportSearchConditionPrevention

        ''' <summary>
        ''' Search condition for support lookups. It carries only the calculation period, which
        ''' starts as String.Empty.
        ''' </summary>
        Private calcPriod As String

        ''' <summary>
        ''' デフォルトコンストラクタ
        ''' </summary>
        ''' <remarks></remarks>
        Public Sub New()
            Me.calcPriod = String.Empty
        End Sub

        Public Function GetCalcPriod() As String
            Return Me.calcPriod
        End Function

        Public Sub SetCalcPriod(ByVal calcPriod As String)
            Me.calcPriod = calcPriod
        End Sub

    End Class

End Namespace
