' Carries three string search criteria for care support lookups: a special area value, a
' management standard and a kind-count calculation type. The constructor sets all three to
' String.Empty. Each field has a plain getter and setter with no validation, so a getter returns
' Nothing only if a caller stored Nothing.
Namespace Solratra.Zalvaria.Jigyosyo.Business.Master.TO

    ''' <summary>
    ''' 要介護支援を取り扱う場合の検索条件となるTOを表すクラス.
    ''' 
    ''' <remarks>
    ''' <para>変更履歴</para>
    ''' <para>------------------------------------------------------------------------</para>
    ''' <para>$Log$</para>
    ''' </remarks>
    ''' </summary>
    Public Class CareSupportSearchCondition

        Private specialArea As String
        Private managementStandard As String
        Private kindNumCalcType As String

        ''' <summary>
        ''' デフォルトコンストラクタ
        ''' </summary>
        ''' <remarks></remarks>
        Public Sub New()
            Me.specialArea = String.Empty
            Me.managementStandard = String.Empty
            Me.kindNumCalcType = String.Empty
        End Sub

        Public Function GetSpecialArea() As String
            Return Me.specialArea
        End Function

        Public Function GetManagementStandard() As String
            Return Me.managementStandard
        End Function

        Public Function GetKindNumCalcType() As String
            Return Me.kindNumCalcType
        End Function

        Public Sub SetSpecialArea(ByVal specialArea As String)
            Me.specialArea = specialArea
        End Sub

        Public Sub SetManagementStandard(ByVal managementStandard As String)
            Me.managementStandard = managementStandard
        End Sub

        ''' <summary>
        ''' Stored as given; no check limits the value to a known set of types.
        ''' </summary>
        Public Sub SetKindNumCalcType(ByVal kindNumCalcType As String)
            Me.kindNumCalcType = kindNumCalcType
        End Sub

    End Class

End Namespace
