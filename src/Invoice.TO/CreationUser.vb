''' <summary>
''' 請求書作成対象利用者クラス
''' </summary>
''' <remarks>請求書作成画面の利用者一覧の１行分（被保険者番号、保険者番号、氏名、未送信・送信済データの有無）</remarks>
Public Class CreationUser

#Region "フィールド"
    ''' <summary>
    ''' All string fields default to empty and both flags default to False. A row whose setters are
    ''' never called reports no name and neither sent nor unsent data.
    ''' </summary>
    Private insuredNo As String = String.Empty
    Private insuranceNo As String = String.Empty
    Private name As String = String.Empty
    Private hurigana As String = String.Empty
    ''' <summary>
    ''' The two flags are independent of each other. Nothing here prevents both from being True, so
    ''' a user with both sent and unsent invoices can be shown with both marks.
    ''' </summary>
    Private untransmissionData As Boolean = False
    Private transmittedData As Boolean = False
#End Region

#Region "参照メソッド"
    ''' <summary>
    ''' 被保険者番号を返す
    ''' </summary>
    Public Function GetInsuredNo() As String
        Return insuredNo
    End Function

    ''' <summary>
    ''' 保険者番号を返す
    ''' </summary>
    Public Function GetInsuranceNo() As String
        Return insuranceNo
    End Function

    ''' <summary>
    ''' 利用者名を返す
    ''' </summary>
    Public Function GetName() As String
        Return name
    End Function

    ''' <summary>
    ''' 利用者名ふりがなを返す
    ''' </summary>
    Public Function GetHurigana() As String
        Return hurigana
    End Function

    ''' <summary>
    ''' 未送信データがあればTrueを返す
    ''' </summary>
    Public Function GetUntransmissionData() As Boolean
        Return untransmissionData
    End Function

    ''' <summary>
    ''' 送信済データがあればTrueを返す
    ''' </summary>
    Public Function GetTransmittedData() As Boolean
        Return transmittedData
    End Function
#End Region

#Region "設定メソッド"
    ''' <summary>
    ''' The setters store values as given with no validation. An empty insured or insurer number
    ''' stays empty rather than being rejected.
    ''' </summary>
    Public Sub SetInsuredNo(ByVal insuredNo As String)
        Me.insuredNo = insuredNo
    End Sub

    Public Sub SetInsuranceNo(ByVal insuranceNo As String)
        Me.insuranceNo = insuranceNo
    End Sub

    Public Sub SetName(ByVal name As String)
        Me.name = name
    End Sub

    Public Sub SetHurigana(ByVal hurigana As String)
        Me.hurigana = hurigana
    End Sub

    Public Sub SetUntransmissionData(ByVal untransmissionData As Boolean)
        Me.untransmissionData = untransmissionData
    End Sub

    Public Sub SetTransmittedData(ByVal transmittedData As Boolean)
        Me.transmittedData = transmittedData
    End Sub
#End Region

End Class
