''' <summary>
''' 未送信データ有TO
''' </summary>
Public Class HasUntransmission
    Implements ICloneable
    ''' <summary>
    ''' 代理店事業所番号
    ''' </summary>
    ''' <remarks></remarks>
    Private officeNo As String = String.Empty
    ''' <summary>
    ''' 交換情報識別番号
    ''' </summary>
    ''' <remarks></remarks>
    Private exchangeInfoIdentificationNo As String = String.Empty
    ''' <summary>
    ''' サービス年月
    ''' </summary>
    ''' <remarks></remarks>
    Private serviceMonth As String = String.Empty
    ''' <summary>
    ''' 請求年月
    ''' </summary>
    ''' <remarks></remarks>
    Private claimMonth As String = String.Empty
    ''' <summary>
    ''' 型式番号
    ''' </summary>
    ''' <remarks></remarks>
    Private styleNo As String = String.Empty
    ''' <summary>
    ''' Style name kept alongside the style number. Like the other fields it starts as
    ''' String.Empty rather than Nothing.
    ''' </summary>
    Private styleName As String = String.Empty
    ''' <summary>
    ''' 代理店事業所番号を取得する
    ''' </summary>
    ''' <returns>代理店事業所番号</returns>
    ''' <remarks></remarks>
    Public Function GetOfficeNo() As String
        ' Each getter returns String.Empty, not Nothing, for a field that was never set,
        ' because every field is initialised to String.Empty.
        Return Me.officeNo
    End Function
    ''' <summary>
    ''' 交換情報識別番号を取得する
    ''' </summary>
    ''' <returns>交換情報識別番号</returns>
    ''' <remarks></remarks>
    Public Function GetExchangeInfoIdentificationNo() As String
        Return Me.exchangeInfoIdentificationNo
    End Function
    ''' <summary>
    ''' サービス年月を取得する
    ''' </summary>
    ''' <returns>サービス年月</returns>
    ''' <remarks></remarks>
    Public Function GetServiceMonth() As String
        Return Me.serviceMonth
    End Function
    ''' <summary>
    ''' 請求年月を取得する
    ''' </summary>
    ''' <returns>請求年月</returns>
    ''' <remarks></remarks>
    Public Function GetClaimMonth() As String
        Return Me.claimMonth
    End Function
    ''' <summary>
    ''' 型式番号を取得する
    ''' </summary>
    ''' <returns>型式番号</returns>
    ''' <remarks></remarks>
    Public Function GetStyleNo() As String
        Return Me.styleNo
    End Function
    ''' <summary>
    ''' Returns the style name, which is String.Empty until SetStyleName is called.
    ''' </summary>
    Public Function GetStyleName() As String
        Return Me.styleName
    End Function
    ''' <summary>
    ''' 代理店事業所番号を設定する
    ''' </summary>
    ''' <param name="officeNo">代理店事業所番号</param>
    ''' <remarks></remarks>
    Public Sub SetOfficeNo(officeNo As String)
        Me.officeNo = officeNo
    End Sub
    ''' <summary>
    ''' 交換情報識別番号を設定する
    ''' </summary>
    ''' <param name="exchangeInfoIdentificationNo">交換情報識別番号</param>
    ''' <remarks></remarks>
    Public Sub SetExchangeInfoIdentificationNo(exchangeInfoIdentificationNo As String)
        Me.exchangeInfoIdentificationNo = exchangeInfoIdentificationNo
    End Sub
    ''' <summary>
    ''' サービス年月を設定する
    ''' </summary>
    ''' <param name="serviceMonth">サービス年月</param>
    ''' <remarks></remarks>
    Public Sub SetServiceMonth(serviceMonth As String)
        Me.serviceMonth = serviceMonth
    End Sub
    ''' <summary>
    ''' 請求年月を設定する
    ''' </summary>
    ''' <param name="claimMonth">請求年月</param>
    ''' <remarks></remarks>
    Public Sub SetClaimMonth(claimMonth As String)
        Me.claimMonth = claimMonth
    End Sub
    ''' <summary>
    ''' 型式番号を設定する
    ''' </summary>
    ''' <param name="styleNo">型式番号</param>
    ''' <remarks></remarks>
    Public Sub SetStyleNo(styleNo As String)
        Me.styleNo = styleNo
    End Sub
    ''' <summary>
    ''' Stores the value as given, with no trimming or check. Nothing is accepted, replaces the
    ''' String.Empty default and is later returned by GetStyleName.
    ''' </summary>
    Public Sub SetStyleName(styleName As String)
        Me.styleName = styleName
    End Sub
    ''' <summary>
    ''' クローン作成
    ''' </summary>
    ''' <returns>クローン</returns>
    ''' <remarks></remarks>
    Public Function Clone() As Object Implements ICloneable.Clone
        ' Shallow copy. All six fields are Strings, so reassigning a field through a setter on
        ' the clone does not affect the original.
        Return MemberwiseClone()
    End Function
End Class
