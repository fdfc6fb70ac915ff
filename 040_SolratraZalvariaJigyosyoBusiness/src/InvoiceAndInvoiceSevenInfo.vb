''' <summary>
''' Running totals for one case. Each Add method accumulates into its field and nothing resets
''' them, so a fresh instance is needed for each total. Unlike the other TO classes, this one
''' does not implement ICloneable.
''' </summary>
Public Class InvoiceAndInvoiceSevenInfo

    ''' <summary>
    ''' Record count, summed by AddCount. For example, AddCount(3) followed by AddCount(2)
    ''' leaves 5.
    ''' </summary>
    Private count As Long = 0

    ''' <summary>
    ''' Main reward insurance amount (claimed). Like the other amount totals, it starts at zero
    ''' and only changes through its Add method.
    ''' </summary>
    Private mainRewardInsuranceAmountClaimed As Long = 0
    ''' <summary>
    ''' 	主報酬公費額（請求済）
    ''' </summary>
    Private mainRewardPublicExpenseAmountClaimed As Long = 0
    ''' <summary>
    ''' 特定収容者在宅同行保護等保険額（請求済）
    ''' </summary>
    Private specificImprisonedPersonInsuranceAmountClaimed As Long = 0
    ''' <summary>
    ''' 特定収容者在宅同行保護等公費額（請求済）
    ''' </summary>
    ''' <remarks></remarks>
    Private specificImprisonedPersonPublicExpenseAmountClaimed As Long = 0
    ''' <summary>
    ''' 取扱量保険額（請求済）
    ''' </summary>
    Private tradingVolumeInsuranceAmountClaimed As Long = 0
    ''' <summary>
    ''' 取扱量公費額（請求済）
    ''' </summary>
    Private tradingVolumePublicExpenseAmountClaimed As Long = 0
    ''' <summary>
    ''' 案件管理ID
    ''' </summary>
    Private identificationNo As String
    ''' <summary>
    ''' identificationNo and styleNo have no initializer, so both are Nothing until set. The
    ''' count and amount fields start at 0.
    ''' </summary>
    Private styleNo As String
    ''' <summary>
    ''' レコード数を取得します
    ''' </summary>
    ''' <returns>レコード数</returns>
    ''' <remarks></remarks>
    Public Function GetCount() As Long
        Return Me.count
    End Function
    ''' <summary>
    ''' 	主報酬保険額（請求済）を取得します
    ''' </summary>
    ''' <returns>主報酬保険額（請求済）</returns>
    ''' <remarks></remarks>
    Public Function GetMainRewardInsuranceAmountClaimed() As Long
        Return Me.mainRewardInsuranceAmountClaimed
    End Function
    ''' <summary>
    ''' 	主報酬公費額（請求済）を取得します
    ''' </summary>
    ''' <returns>主報酬公費額（請求済）</returns>
    ''' <remarks></remarks>
    Public Function GetMainRewardPublicExpenseAmountClaimed() As Long
        Return Me.mainRewardPublicExpenseAmountClaimed
    End Function
    ''' <summary>
    ''' 	特定収容者在宅同行保護等保険額（請求済）を取得します
    ''' </summary>
    ''' <returns>	特定収容者在宅同行保護等保険額（請求済）</returns>
    ''' <remarks></remarks>
    Public Function GetSpecificImprisonedPersonInsuranceAmountClaimed() As Long
        Return Me.specificImprisonedPersonInsuranceAmountClaimed
    End Function
    ''' <summary>
    ''' 	特定収容者在宅同行保護等公費額（請求済）を取得します
    ''' </summary>
    ''' <returns>	特定収容者在宅同行保護等公費額（請求済）</returns>
    ''' <remarks></remarks>
    Public Function GetSpecificImprisonedPersonPublicExpenseAmountClaimed() As Long
        Return Me.specificImprisonedPersonPublicExpenseAmountClaimed
    End Function
    ''' <summary>
    ''' 	取扱量保険額（請求済）を取得します
    ''' </summary>
    ''' <returns>	取扱量保険額（請求済）</returns>
    ''' <remarks></remarks>
    Public Function GetTradingVolumeInsuranceAmountClaimed() As Long
        Return Me.tradingVolumeInsuranceAmountClaimed
    End Function
    ''' <summary>
    ''' 案件管理IDを取得します
    ''' </summary>
    ''' <returns>案件管理ID</returns>
    ''' <remarks></remarks>
    Public Function GetIdentificationNo() As String
        ' Returns Nothing if SetIdentificationNo was never called.
        Return Me.identificationNo
    End Function
    ''' <summary>
    ''' 型式番号を取得します
    ''' </summary>
    ''' <returns>型式番号</returns>
    ''' <remarks></remarks>
    Public Function GetStyleNo() As String
        Return Me.styleNo
    End Function
    ''' <summary>
    ''' 	取扱量公費額（請求済）を取得します
    ''' </summary>
    ''' <returns>	取扱量公費額（請求済）</returns>
    ''' <remarks></remarks>
    Public Function GetTradingVolumePublicExpenseAmountClaimed() As Long
        Return Me.tradingVolumePublicExpenseAmountClaimed
    End Function
    ''' <summary>
    ''' レコード数を追加します
    ''' </summary>
    ''' <param name="count">レコード数</param>
    ''' <remarks></remarks>
    Public Sub AddCount(count As Long)
        ' Adds rather than replaces, so a negative argument lowers the total. With Visual
        ' Basic's default overflow checking, a sum outside the Long range throws
        ' OverflowException instead of wrapping.
        Me.count = Me.count + count
    End Sub
    ''' <summary>
    ''' 主報酬保険額（請求済）を追加します
    ''' </summary>
    ''' <param name="mainRewardInsuranceAmountClaimed">主報酬保険額（請求済）</param>
    ''' <remarks></remarks>
    Public Sub AddMainRewardInsuranceAmountClaimed(mainRewardInsuranceAmountClaimed As Long)
        ' Same accumulation rule as AddCount: the argument is added to the existing total. For
        ' example, 1200 then 300 gives 1500.
        Me.mainRewardInsuranceAmountClaimed = Me.mainRewardInsuranceAmountClaimed + mainRewardInsuranceAmountClaimed
    End Sub
    ''' <summary>
    ''' 	主報酬公費額（請求済）を追加します
    ''' </summary>
    ''' <param name="mainRewardPublicExpenseAmountClaimed">主報酬公費額（請求済）</param>
    ''' <remarks></remarks>
    Public Sub AddMainRewardPublicExpenseAmountClaimed(mainRewardPublicExpenseAmountClaimed As Long)
        Me.mainRewardPublicExpenseAmountClaimed = Me.mainRewardPublicExpenseAmountClaimed + mainRewardPublicExpenseAmountClaimed
    End Sub
    ''' <summary>
    ''' 	特定収容者在宅同行保護等保険額（請求済）を追加します
    ''' </summary>
    ''' <param name="specificImprisonedPersonInsuranceAmountClaimed">	特定収容者在宅同行保護等保険額（請求済）</param>
    ''' <remarks></remarks>
    Public Sub AddSpecificImprisonedPersonInsuranceAmountClaimed(specificImprisonedPersonInsuranceAmountClaimed As Long)
        Me.specificImprisonedPersonInsuranceAmountClaimed = Me.specificImprisonedPersonInsuranceAmountClaimed + specificImprisonedPersonInsuranceAmountClaimed
    End Sub
    ''' <summary>
    ''' 	特定収容者在宅同行保護等公費額（請求済）を追加します
    ''' </summary>
    ''' <param name="specificImprisonedPersonPublicExpenseAmountClaimed">	特定収容者在宅同行保護等公費額（請求済）</param>
    ''' <remarks></remarks>
    Public Sub AddSpecificImprisonedPersonPublicExpenseAmountClaimed(specificImprisonedPersonPublicExpenseAmountClaimed As Long)
        Me.specificImprisonedPersonPublicExpenseAmountClaimed = Me.specificImprisonedPersonPublicExpenseAmountClaimed + specificImprisonedPersonPublicExpenseAmountClaimed
    End Sub
    ''' <summary>
    ''' 	取扱量保険額（請求済）を追加します
    ''' </summary>
    ''' <param name="tradingVolumeInsuranceAmountClaimed">	取扱量保険額（請求済）</param>
    ''' <remarks></remarks>
    Public Sub AddTradingVolumeInsuranceAmountClaimed(tradingVolumeInsuranceAmountClaimed As Long)
        Me.tradingVolumeInsuranceAmountClaimed = Me.tradingVolumeInsuranceAmountClaimed + tradingVolumeInsuranceAmountClaimed
    End Sub
    ''' <summary>
    ''' 	取扱量公費額（請求済）を追加します
    ''' </summary>
    ''' <param name="tradingVolumePublicExpenseAmountClaimed">	取扱量公費額（請求済）</param>
    ''' <remarks></remarks>
    Public Sub AddTradingVolumePublicExpenseAmountClaimed(tradingVolumePublicExpenseAmountClaimed As Long)
        Me.tradingVolumePublicExpenseAmountClaimed = Me.tradingVolumePublicExpenseAmountClaimed + tradingVolumePublicExpenseAmountClaimed
    End Sub
    ''' <summary>
    ''' 案件管理IDを設定します
    ''' </summary>
    ''' <param name="identificationNo">案件管理ID</param>
    ''' <remarks></remarks>
    Public Sub SetIdentificationNo(identificationNo As String)
        ' Set, not add. A second call replaces the earlier ID rather than combining with it.
        Me.identificationNo = identificationNo
    End Sub
    ''' <summary>
    ''' 型式番号を設定します
    ''' </summary>
    ''' <param name="styleNo">型式番号</param>
    ''' <remarks></remarks>
    Public Sub SetStyleNo(styleNo As String)
        Me.styleNo = styleNo
    End Sub
End Class
