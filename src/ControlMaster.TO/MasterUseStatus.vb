''' <summary>
''' マスタ使用状況情報(T9KNR01/TTKNR01)の利用状態と日付を表すTOクラス.
''' </summary>
''' <remarks>
''' 該当行がないときは何も設定されないまま(各値Nothing)返されます。
''' </remarks>
Public Class MasterUseStatus

    ''' <summary>利用状態コード</summary>
    Private ryoJyotaiCd As String
    ''' <summary>適用年月日</summary>
    Private ttkYmd As String
    ''' <summary>停止年月日</summary>
    Private tsdYmd As String

#Region "コンストラクタ"

    ''' <summary>
    ''' デフォルトコンストラクタ
    ''' </summary>
    Public Sub New()
    End Sub

#End Region

#Region "取得メソッド"

    ''' <summary>
    ''' Callers should test for Nothing before comparing this code, because the no-row case leaves
    ''' it unset.
    ''' </summary>
    Public Function GetRyoJyotaiCd() As String
        Return Me.ryoJyotaiCd
    End Function

    Public Function GetTtkYmd() As String
        Return Me.ttkYmd
    End Function

    Public Function GetTsdYmd() As String
        Return Me.tsdYmd
    End Function

#End Region

#Region "設定メソッド"

    Public Sub SetRyoJyotaiCd(ByVal ryoJyotaiCd As String)
        Me.ryoJyotaiCd = ryoJyotaiCd
    End Sub

    ''' <summary>
    ''' Both dates are stored as strings exactly as given, with no check on their format or on their
    ''' order.
    ''' </summary>
    Public Sub SetTtkYmd(ByVal ttkYmd As String)
        Me.ttkYmd = ttkYmd
    End Sub

    Public Sub SetTsdYmd(ByVal tsdYmd As String)
        Me.tsdYmd = tsdYmd
    End Sub

#End Region

End Class
