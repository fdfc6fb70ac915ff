Namespace Global.Solratra.Zalvaria.Jigyosyo.Business.Benefit.TO

    ''' <summary>
    ''' 給付管理票作成情報クラス
    ''' </summary>
    ''' <remarks>
    ''' 作成済みの給付管理票１件（サービス提供年月、請求年月、請求年月順番号、様式番号）を表す。
    ''' 請求年月"999999"は未送信を表す。
    ''' </remarks>
    Public Class BenefitCreationInfo

#Region "フィールド"
        ''' <summary>サービス提供年月(YYYYMM)</summary>
        Private serviceYmm As String = String.Empty
        ''' <summary>請求年月</summary>
        Private claimYmm As String = String.Empty
        ''' <summary>請求年月順番号</summary>
        Private claimYmmSeqNo As Integer = 0
        ''' <summary>様式番号</summary>
        Private styleNo As String = String.Empty
#End Region

#Region "参照メソッド"
        ''' <summary>
        ''' サービス提供年月(YYYYMM)を返す
        ''' </summary>
        Public Function GetServiceYmm() As String
            ' This is an empty string until SetServiceYmd is called. It is returned exactly as
            ' stored.
            Return serviceYmm
        End Function

        ''' <summary>
        ''' 請求年月を返す
        ''' </summary>
        Public Function GetClaimYmm() As String
            ' The value is returned as stored. Nothing in this class compares it with 999999 or
            ' treats that value specially.
            Return claimYmm
        End Function

        ''' <summary>
        ''' 請求年月順番号を返す
        ''' </summary>
        Public Function GetClaimYmmSeqNo() As Integer
            ' This is zero until SetClaimYmmSeqNo is called.
            Return claimYmmSeqNo
        End Function

        ''' <summary>
        ''' 様式番号を返す
        ''' </summary>
        Public Function GetStyleNo() As String
            Return styleNo
        End Function
#End Region

#Region "設定メソッド"
        ''' <summary>
        ''' サービス提供年月(YYYYMM)を設定する
        ''' </summary>
        ''' <remarks>呼び出し側はこの名前で設定し、GetServiceYmmで参照する</remarks>
        Public Sub SetServiceYmd(ByVal serviceYmm As String)
            ' There is no length or format check; whatever string is passed is what GetServiceYmm
            ' returns.
            Me.serviceYmm = serviceYmm
        End Sub

        Public Sub SetClaimYmm(ByVal claimYmm As String)
            Me.claimYmm = claimYmm
        End Sub

        Public Sub SetClaimYmmSeqNo(ByVal claimYmmSeqNo As Integer)
            Me.claimYmmSeqNo = claimYmmSeqNo
        End Sub

        Public Sub SetStyleNo(ByVal styleNo As String)
            ' The style number is stored without validation and is empty until set.
            Me.styleNo = styleNo
        End Sub
#End Region

    End Class

End Namespace
