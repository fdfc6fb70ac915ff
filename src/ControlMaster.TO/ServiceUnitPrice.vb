''' <summary>
''' サービスコード単位価格マスタ(T0TNK01)のサービス種類・地域区分ごとの単位数単価を表すTOクラス.
''' </summary>
''' <remarks>
''' 単位数単価は1/100円単位の整数です(例: 1000 = 10.00円)。
''' </remarks>
Public Class ServiceUnitPrice

    ''' <summary>サービス種類コード</summary>
    Private serviceKindCode As String
    ''' <summary>地域区分</summary>
    Private areaType As String
    ''' <summary>単位数単価</summary>
    Private unitPrice As Integer

#Region "コンストラクタ"

    ''' <summary>
    ''' コンストラクタ
    ''' </summary>
    ''' <param name="serviceKindCode">サービス種類コード</param>
    ''' <param name="areaType">地域区分</param>
    ''' <param name="unitPrice">単位数単価</param>
    Public Sub New(ByVal serviceKindCode As String, ByVal areaType As String, ByVal unitPrice As Integer)
        ' All three values are set only here. With no setters, an instance does not change after
        ' construction.
        Me.serviceKindCode = serviceKindCode
        Me.areaType = areaType
        Me.unitPrice = unitPrice
    End Sub

#End Region

#Region "取得メソッド"

    Public Function GetServiceKindCode() As String
        Return Me.serviceKindCode
    End Function

    Public Function GetAreaType() As String
        Return Me.areaType
    End Function

    ''' <summary>
    ''' Divide by 100 to get yen: a stored 1072 means 10.72 yen per unit.
    ''' </summary>
    Public Function GetUnitPrice() As Integer
        Return Me.unitPrice
    End Function

#End Region

End Class
