' Carries one insurance period for a user: a start and end month in YYYYMM form, a benefit rate
' and a base daily amount, with plain getters and setters and no checks. UserInsuranceList keys
' these records on the start month and selects them by comparing a requested month with both
' bounds as text.
Namespace Business.Ledger.MUser.TO
    '
    ' 概要              保険者情報情報クラス
    ' 機能説明          保険者情報情報の持ち運び用のクラス
    ' 備考              該当なし。
    '
    Public Class UserInsurance
        '----------------------------------------------------------------------------------------------------		
        ' 宣言部 
        '----------------------------------------------------------------------------------------------------
#Region "宣言部 "
        '***************************************************************************************************		
        '* メンバー変数
        '***************************************************************************************************	
        Private startMonth As String = "200004"     '開始月(YYYYMM)
        ''' <summary>
        ''' Together with the start-month default of "200004", a new record covers every six-digit
        ''' month from "200004" through "999999" in the list's range test until the setters narrow
        ''' it; e.g. "201001" passes both bounds.
        ''' </summary>
        Private endMonth As String = "999999"       '終了月(YYYYMM)
        ''' <summary>
        ''' Short, so the rate must lie between -32768 and 32767; it defaults to 0 and is neither
        ''' checked nor converted here.
        ''' </summary>
        Private benefitRate As Short = 0            '給付率
        ''' <summary>
        ''' Defaults to 0 and is returned exactly as set; no unit or rounding is applied in this
        ''' class.
        ''' </summary>
        Private baseDailyAmount As Integer = 0      '基準日額
#End Region

        '----------------------------------------------------------------------------------------------------		
        ' 公開メソッド 
        '----------------------------------------------------------------------------------------------------
#Region "公開メソッド "

        '####################################################################################################
        '# 機能      開始月の取得	
        '# 
        '# @param    なし
        '# @return　  開始月(YYYYMM)
        '####################################################################################################
        Public Function GetStartMonth() As String
            ' Returned as stored; a record whose start month was never set reports "200004".
            Return startMonth
        End Function

        '####################################################################################################
        '# 機能      終了月の取得	
        '# 
        '# @param    なし
        '# @return　  終了月(YYYYMM)
        '####################################################################################################
        Public Function GetEndMonth() As String
            Return endMonth
        End Function

        '####################################################################################################
        '# 機能      給付率の取得	
        '# 
        '# @param    なし
        '# @return　  給付率
        '####################################################################################################
        Public Function GetBenefitRate() As Short
            Return benefitRate
        End Function

        '####################################################################################################
        '# 機能      基準日額の取得	
        '# 
        '# @param    なし
        '# @return　  基準日額
        '####################################################################################################
        Public Function GetBaseDailyAmount() As Integer
            Return baseDailyAmount
        End Function

        '####################################################################################################
        '# 機能      開始月の設定
        '# 
        '# @param    startMonth      開始月(YYYYMM)
        '# @return　  なし
        '####################################################################################################
        Public Sub SetStartMonth(ByVal startMonth As String)
            ' Changing the start month of a record already in a UserInsuranceList leaves it under
            ' its old key, so later Modify or Remove calls for it look up the new month instead.
            Me.startMonth = startMonth
        End Sub

        '####################################################################################################
        '# 機能      終了月の設定
        '# 
        '# @param    endMonth        終了月(YYYYMM)
        '# @return　  なし
        '####################################################################################################
        Public Sub SetEndMonth(ByVal endMonth As String)
            ' Compared as text against the requested month, so it keeps the six-digit YYYYMM form;
            ' a shorter value such as "2015" sorts before "201501" and ends the range early.
            Me.endMonth = endMonth
        End Sub

        '####################################################################################################
        '# 機能      給付率の設定
        '# 
        '# @param    benefitRate     給付率
        '# @return　  なし
        '####################################################################################################
        Public Sub SetBenefitRate(ByVal benefitRate As Short)
            Me.benefitRate = benefitRate
        End Sub

        '####################################################################################################
        '# 機能      基準日額の設定	
        '# 
        '# @param    baseDailyAmount 基準日額
        '# @return　  なし
        '####################################################################################################
        Public Sub SetBaseDailyAmount(ByVal baseDailyAmount As Integer)
            Me.baseDailyAmount = baseDailyAmount
        End Sub

#End Region
    End Class

End Namespace
