''' <summary>
''' 請求書作成情報クラス
''' </summary>
''' <remarks>
''' 作成済みの請求書１件（サービス提供年月、請求年月、請求年月順番号、様式番号、請求額）を表す。
''' 請求年月"999999"は未送信を表す。
''' </remarks>
Public Class CreationInfo

#Region "フィールド"
    ''' <summary>
    ''' Every field starts as an empty string or zero. An instance made with the parameterless
    ''' constructor therefore returns those defaults from each getter until the matching setter is
    ''' called.
    ''' </summary>
    Private serviceYmm As String = String.Empty
    Private claimYmm As String = String.Empty
    ''' <summary>
    ''' The sequence number is kept per claim month, so two records with the same claimYmm are told
    ''' apart only by this value.
    ''' </summary>
    Private claimYmmSeqNo As Integer = 0
    Private styleNo As String = String.Empty
    ''' <summary>
    ''' The amount billed is held as a Long rather than an Integer, so totals past the Integer range
    ''' are stored without overflow here.
    ''' </summary>
    Private amountBilled As Long = 0
#End Region

#Region "コンストラクタ"
    ''' <summary>
    ''' Leaves all five fields at their defaults; callers fill them one by one through the Set
    ''' methods.
    ''' </summary>
    Public Sub New()
    End Sub

    ''' <summary>
    ''' コンストラクタ
    ''' </summary>
    ''' <param name="serviceYmm">サービス提供年月</param>
    ''' <param name="claimYmm">請求年月</param>
    ''' <param name="claimYmmSeqNo">請求年月順番号</param>
    ''' <param name="styleNo">様式番号</param>
    ''' <param name="amountBilled">請求額</param>
    Public Sub New(ByVal serviceYmm As String, ByVal claimYmm As String, ByVal claimYmmSeqNo As Integer, ByVal styleNo As String, ByVal amountBilled As Long)
        ' Stores each argument exactly as passed. Nothing checks the YYYYMM format, the sign of
        ' the amount or the sequence number, and Nothing strings stay Nothing.
        Me.serviceYmm = serviceYmm
        Me.claimYmm = claimYmm
        Me.claimYmmSeqNo = claimYmmSeqNo
        Me.styleNo = styleNo
        Me.amountBilled = amountBilled
    End Sub
#End Region

#Region "参照メソッド"
    ''' <summary>
    ''' サービス提供年月(YYYYMM)を返す
    ''' </summary>
    Public Function GetServiceYmm() As String
        Return serviceYmm
    End Function

    ''' <summary>
    ''' 請求年月を返す
    ''' </summary>
    Public Function GetClaimYmm() As String
        Return claimYmm
    End Function

    ''' <summary>
    ''' 請求年月順番号を返す
    ''' </summary>
    Public Function GetClaimYmmSeqNo() As Integer
        Return claimYmmSeqNo
    End Function

    ''' <summary>
    ''' 様式番号を返す
    ''' </summary>
    Public Function GetStyleNo() As String
        Return styleNo
    End Function

    ''' <summary>
    ''' 請求額を返す
    ''' </summary>
    Public Function GetAmountBilled() As Long
        Return amountBilled
    End Function
#End Region

#Region "設定メソッド"
    ''' <summary>
    ''' サービス提供年月(YYYYMM)を設定する
    ''' </summary>
    ''' <remarks>呼び出し側はこの名前で設定し、GetServiceYmmで参照する</remarks>
    Public Sub SetServiceYmd(ByVal serviceYmm As String)
        ' Writes the same field that the constructor sets and that GetServiceYmm returns, so
        ' either route gives the same result.
        Me.serviceYmm = serviceYmm
    End Sub

    Public Sub SetClaimYmm(ByVal claimYmm As String)
        Me.claimYmm = claimYmm
    End Sub

    Public Sub SetClaimYmmSeqNo(ByVal claimYmmSeqNo As Integer)
        Me.claimYmmSeqNo = claimYmmSeqNo
    End Sub

    Public Sub SetStyleNo(ByVal styleNo As String)
        Me.styleNo = styleNo
    End Sub

    Public Sub SetAmountBilled(ByVal amountBilled As Long)
        Me.amountBilled = amountBilled
    End Sub
#End Region

End Class
