Namespace Solratra.Zalvaria.Jigyosyo.Business.Ledger.MUser.TO
''' <summary>
''' 削除チェック用クラス
''' </summary>
''' <remarks></remarks>
Public Class UserDelete

    ''' <summary>
    ''' Holds the keys used for a deletion check: office number, service month, insurer number on
    ''' the card and insured card number.
    ''' </summary>
    Public Sub New()
    End Sub
    ''' <summary>
    ''' These fields have no initializer, so every getter returns Nothing until its setter is
    ''' called. The other classes here start from String.Empty instead.
    ''' </summary>
    Private officeNo As String
    Private serviceMonth As String
    Private claimNo As String
    Private identificationNo As String
    ''' <summary>
    ''' 事業所番号
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function GetOfficeNo() As String
        Return officeNo
    End Function
    ''' <summary>
    ''' サービス年月
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function GetServiceMonth() As String
        Return serviceMonth
    End Function
    ''' <summary>
    ''' 証記載保険者番号
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function GetClaimNo() As String
        Return claimNo
    End Function
    ''' <summary>
    ''' 被保険者証番号
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function GetIdentificationNo() As String
        Return identificationNo
    End Function
    ''' <summary>
    ''' 事業所番号
    ''' </summary>
    ''' <param name="officeNo">事業所番号</param>
    ''' <remarks></remarks>
    Public Sub SetOfficeNo(ByVal officeNo As String)
        Me.officeNo = officeNo
    End Sub
    ''' <summary>
    ''' サービス年月
    ''' </summary>
    ''' <param name="serviceMonth">サービス年月</param>
    ''' <remarks></remarks>
    Public Sub SetServiceMonth(ByVal serviceMonth As String)
        Me.serviceMonth = serviceMonth
    End Sub
    ''' <summary>
    ''' 証記載保険者番号
    ''' </summary>
    ''' <param name="claimNo">被証記載保険者番号</param>
    ''' <remarks></remarks>
    Public Sub setClaimNo(ByVal claimNo As String)
        Me.claimNo = claimNo
    End Sub
    ''' <summary>
    ''' 被保険者証番号
    ''' </summary>
    ''' <param name="identificationNo">被保険者証番号</param>
    Public Sub setIdentificationNo(ByVal identificationNo As String)
        Me.identificationNo = identificationNo
    End Sub
End Class
End Namespace
