' Holds two search criteria strings, a calculation period and a service offer content value, each
' initialised to String.Empty and accessed through plain getters and setters. It has the same
' calculation-period member as CareSupportSearchConditionPrevention, but the two are separate
' types with no inheritance between them, so code that accepts one cannot take the other.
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
    Public Class CareSupportSearchConditionPrevention2

        Private calcPriod As String
        Private serviceOfferContent As String

        ''' <summary>
        ''' デフォルトコンストラクタ
        ''' </summary>
        ''' <remarks></remarks>
        Public Sub New()
            Me.calcPriod = String.Empty
            Me.serviceOfferContent = String.Empty
        End Sub

        Public Function GetCalcPriod() As String
            Return Me.calcPriod
        End Function

        Public Function GetServiceOfferContent() As String
            Return Me.serviceOfferContent
        End Function

        Public Sub SetCalcPriod(ByVal calcPriod As String)
            Me.calcPriod = calcPriod
        End Sub

        Public Sub SetServiceOfferContent(ByVal serviceOfferContent As String)
            Me.serviceOfferContent = serviceOfferContent
        End Sub

    End Class

End Namespace
