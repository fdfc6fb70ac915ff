Imports System.Text
Imports Solratra.Zalvaria.Jigyosyo.Business.Ledger.MUser.TO
Imports Solratra.Zalvaria.Jigyosyo.Util

''' <summary>
''' 請求明細書の合計（基本情報レコードの集計欄）クラス
''' </summary>
''' <remarks>
''' 集計情報（TotalInfo）を保険・公費１～３ごとに足し上げた値と、緊急時施設療養費・特定診療費（出来高）、
''' 特定入所者介護サービス費の請求額を保持する。請求書・伝送・帳票の合計欄に使われる。
''' </remarks>
Public Class TotalCollection

    ''' <summary>出来高（緊急時施設療養費・特定診療費）の１単位の単価（円）</summary>
    Private Const TRADING_VOLUME_UNIT_PRICE As Long = 10

#Region "フィールド"
    ''' <summary>様式番号（指定時のみ）</summary>
    Private styleNo As String = String.Empty
    ''' <summary>公費の法別番号（公費1～3）</summary>
    Private lawNo(DetailInfo.PublicExpenseMaxCount) As String
    ''' <summary>出来高の区分（0:なし 1:緊急時施設療養 2:特定診療費 3:両方）</summary>
    Private tradingVolume As Integer = 0
    ''' <summary>特定入所者介護サービス費の有無</summary>
    Private imprisonedPerson As Boolean = False
    ''' <summary>サービス単位数合計</summary>
    Private unitNumberTotal As Long = 0
    ''' <summary>保険請求額</summary>
    Private amountClaimed As Long = 0
    ''' <summary>保険利用者負担額</summary>
    Private userWeightedAmount As Long = 0
    ''' <summary>費用合計</summary>
    Private costAmountTotal As Long = 0
    ''' <summary>出来高単位数合計</summary>
    Private tradingVolumeUnitNumberTotal As Long = 0
    ''' <summary>出来高保険請求額</summary>
    Private tradingVolumeAmountClaimed As Long = 0
    ''' <summary>出来高利用者負担額</summary>
    Private tradingVolumeUserWeightedAmount As Long = 0
    ''' <summary>緊急時施設療養費保険請求額</summary>
    Private tradingVolumeRecuperationAmountClaimed As Long = 0
    ''' <summary>特定診療費保険請求額</summary>
    Private tradingVolumeConsultationAmountClaimed As Long = 0
    ''' <summary>特定入所者介護サービス費用合計</summary>
    Private imprisonedCostAmountTotal As Long = 0
    ''' <summary>特定入所者介護サービス費保険請求額</summary>
    Private imprisonedPersonAmountClaimed As Long = 0
    ''' <summary>特定入所者介護サービス費利用者負担額</summary>
    Private imprisonedUserWeightedAmount As Long = 0
    ''' <summary>公費サービス単位数合計（公費1～3）</summary>
    Private publicExpenseUnitNumberTotal(DetailInfo.PublicExpenseMaxCount) As Long
    ''' <summary>公費請求額（公費1～3）</summary>
    Private publicExpenseAmountClaimed(DetailInfo.PublicExpenseMaxCount) As Long
    ''' <summary>公費本人負担額（公費1～3）</summary>
    Private publicExpenseUserWeightedAmount(DetailInfo.PublicExpenseMaxCount) As Long
    ''' <summary>公費出来高単位数合計（公費1～3）</summary>
    Private tradingVolumePublicExpenseUnitNumberTotal(DetailInfo.PublicExpenseMaxCount) As Long
    ''' <summary>公費出来高請求額（公費1～3）</summary>
    Private tradingVolumePublicExpenseAmountClaimed(DetailInfo.PublicExpenseMaxCount) As Long
    ''' <summary>公費出来高本人負担額（公費1～3）</summary>
    Private tradingVolumePublicExpensePersonUserWeightedAmount(DetailInfo.PublicExpenseMaxCount) As Long
    ''' <summary>公費緊急時施設療養費請求額（公費1～3）</summary>
    Private tradingVolumeRecuperationPublicExpenseAmountClaimed(DetailInfo.PublicExpenseMaxCount) As Long
    ''' <summary>公費特定診療費請求額（公費1～3）</summary>
    Private tradingVolumeConsultationPublicExpenseAmountClaimed(DetailInfo.PublicExpenseMaxCount) As Long
    ''' <summary>公費特定入所者介護サービス費請求額（公費1～3）</summary>
    Private imprisonedPublicExpensePersonAmountClaimed(DetailInfo.PublicExpenseMaxCount) As Long
    ''' <summary>公費特定入所者介護サービス費本人負担額（公費1～3）</summary>
    Private imprisonedPublicExpenseUserWeightedAmount(DetailInfo.PublicExpenseMaxCount) As Long
#End Region

#Region "コンストラクタ"
    ''' <summary>
    ''' With the default constructor styleNo stays empty. Empty is not "28", so CreateCSVData writes
    ''' the full layout including the three extra columns per block.
    ''' </summary>
    Public Sub New()
    End Sub

    ''' <summary>
    ''' コンストラクタ
    ''' </summary>
    ''' <param name="styleNo">様式番号</param>
    Public Sub New(ByVal styleNo As String)
        ' The value is stored unchecked. Only an exact match with "28" changes the CSV layout; any
        ' other string, including Nothing, gives the full layout.
        Me.styleNo = styleNo
    End Sub
#End Region

#Region "参照メソッド"
    ''' <summary>
    ''' サービス単位数合計を返す
    ''' </summary>
    Public Function GetUnitNumberTotal() As Long
        ' Like every getter here, this returns the last value stored by its setter. Nothing is
        ' recalculated when other fields change.
        Return unitNumberTotal
    End Function

    ''' <summary>
    ''' 保険請求額を返す
    ''' </summary>
    Public Function GetAmountClaimed() As Long
        Return amountClaimed
    End Function

    ''' <summary>
    ''' 保険利用者負担額を返す
    ''' </summary>
    Public Function GetUserWeightedAmount() As Long
        Return userWeightedAmount
    End Function

    ''' <summary>
    ''' 費用合計を返す
    ''' </summary>
    Public Function GetCostAmountTotal() As Long
        Return costAmountTotal
    End Function

    ''' <summary>
    ''' 出来高単位数合計を返す
    ''' </summary>
    Public Function GetTradingVolumeUnitNumberTotal() As Long
        Return tradingVolumeUnitNumberTotal
    End Function

    ''' <summary>
    ''' 出来高保険請求額を返す
    ''' </summary>
    Public Function GetTradingVolumeAmountClaimed() As Long
        Return tradingVolumeAmountClaimed
    End Function

    ''' <summary>
    ''' 出来高利用者負担額を返す
    ''' </summary>
    Public Function GetTradingVolumeUserWeightedAmount() As Long
        Return tradingVolumeUserWeightedAmount
    End Function

    ''' <summary>
    ''' 緊急時施設療養費保険請求額を返す
    ''' </summary>
    Public Function GetTradingVolumeRecuperationAmountClaimed() As Long
        Return tradingVolumeRecuperationAmountClaimed
    End Function

    ''' <summary>
    ''' 特定入所者介護サービス費用合計を返す
    ''' </summary>
    Public Function GetImprisonedCostAmountTotal() As Long
        Return imprisonedCostAmountTotal
    End Function

    ''' <summary>
    ''' 特定入所者介護サービス費保険請求額を返す
    ''' </summary>
    Public Function GetImprisonedPersonAmountClaimed() As Long
        Return imprisonedPersonAmountClaimed
    End Function

    ''' <summary>
    ''' 公費サービス単位数合計（公費1～3）を返す
    ''' </summary>
    Public Function GetPublicExpenseUnitNumberTotal(ByVal no As Short) As Long
        ' no must lie between 0 and DetailInfo.PublicExpenseMaxCount, because each array is
        ' declared with that upper bound. Any other value throws IndexOutOfRangeException. Every
        ' per-public-expense getter and setter in this class follows the same rule, and the loops
        ' only use 1 onward.
        Return publicExpenseUnitNumberTotal(no)
    End Function

    ''' <summary>
    ''' 公費請求額（公費1～3）を返す
    ''' </summary>
    Public Function GetPublicExpenseAmountClaimed(ByVal no As Short) As Long
        Return publicExpenseAmountClaimed(no)
    End Function

    ''' <summary>
    ''' 公費本人負担額（公費1～3）を返す
    ''' </summary>
    Public Function GetPublicExpenseUserWeightedAmount(ByVal no As Short) As Long
        Return publicExpenseUserWeightedAmount(no)
    End Function

    ''' <summary>
    ''' 公費出来高単位数合計（公費1～3）を返す
    ''' </summary>
    Public Function GetTradingVolumePublicExpenseUnitNumberTotal(ByVal no As Short) As Long
        Return tradingVolumePublicExpenseUnitNumberTotal(no)
    End Function

    ''' <summary>
    ''' 公費出来高請求額（公費1～3）を返す
    ''' </summary>
    Public Function GetTradingVolumePublicExpenseAmountClaimed(ByVal no As Short) As Long
        Return tradingVolumePublicExpenseAmountClaimed(no)
    End Function

    ''' <summary>
    ''' 公費出来高本人負担額（公費1～3）を返す
    ''' </summary>
    Public Function GetTradingVolumePublicExpensePersonUserWeightedAmount(ByVal no As Short) As Long
        Return tradingVolumePublicExpensePersonUserWeightedAmount(no)
    End Function

    ''' <summary>
    ''' 公費緊急時施設療養費請求額（公費1～3）を返す
    ''' </summary>
    Public Function GetTradingVolumeRecuperationPublicExpenseAmountClaimed(ByVal no As Short) As Long
        Return tradingVolumeRecuperationPublicExpenseAmountClaimed(no)
    End Function

    ''' <summary>
    ''' 公費特定入所者介護サービス費請求額（公費1～3）を返す
    ''' </summary>
    Public Function GetImprisonedPublicExpensePersonAmountClaimed(ByVal no As Short) As Long
        Return imprisonedPublicExpensePersonAmountClaimed(no)
    End Function

    ''' <summary>
    ''' 利用者負担額の合計（保険分＋公費本人負担額）を返す
    ''' </summary>
    Public Function GetUserWeightedAmountTotal() As Long
        ' The insurance share plus the person amount of each public expense. For example, 1500 +
        ' 500 + 0 + 0 gives 2000.
        Dim total As Long = userWeightedAmount
        For no As Short = 1 To DetailInfo.PublicExpenseMaxCount
            total += publicExpenseUserWeightedAmount(no)
        Next
        Return total
    End Function

    ''' <summary>
    ''' 出来高の費用合計（単位数×10円）を返す
    ''' </summary>
    Public Function GetTradingVolumeCostAmountTotal() As Long
        ' The price is fixed at 10 yen per unit and not scaled, so 250 units cost 2500. The total
        ' follows whatever SetTradingVolumeUnitNumberTotal last stored.
        Return tradingVolumeUnitNumberTotal * TRADING_VOLUME_UNIT_PRICE
    End Function

    ''' <summary>
    ''' 出来高の利用者負担額の合計（保険分＋公費本人負担額）を返す
    ''' </summary>
    Public Function GetTradingVolumeUserWeightedAmountTotal() As Long
        ' The insurance trading-volume share is summed with each public expense's trading-volume
        ' person amount, in the same way as GetUserWeightedAmountTotal.
        Dim total As Long = tradingVolumeUserWeightedAmount
        For no As Short = 1 To DetailInfo.PublicExpenseMaxCount
            total += tradingVolumePublicExpensePersonUserWeightedAmount(no)
        Next
        Return total
    End Function

    ''' <summary>
    ''' 特定入所者介護サービス費の利用者負担額の合計（利用者負担＋公費本人負担額）を返す
    ''' </summary>
    Public Function GetImprisonedUserWeightedAmountTotal() As Long
        ' This sum is the only place imprisonedUserWeightedAmount and the per-expense imprisoned
        ' person amounts are read in this class.
        Dim total As Long = imprisonedUserWeightedAmount
        For no As Short = 1 To DetailInfo.PublicExpenseMaxCount
            total += imprisonedPublicExpenseUserWeightedAmount(no)
        Next
        Return total
    End Function

    ''' <summary>
    ''' 出来高の区分を返す（0:なし 1:緊急時施設療養 2:特定診療費 3:両方）
    ''' </summary>
    Public Function GetTradingVolume() As Integer
        ' The value is returned exactly as set; SetTradingVolume accepts any integer.
        Return tradingVolume
    End Function

    ''' <summary>
    ''' 特定入所者介護サービス費がある場合Trueを返す
    ''' </summary>
    Public Function IsImprisonedPerson() As Boolean
        Return imprisonedPerson
    End Function

    ''' <summary>
    ''' 基本情報レコードの集計欄のCSV項目を返す（レコードの最後の項目まで）
    ''' </summary>
    Public Function GetCSVData() As String
        ' Without a user, the insurance columns always carry the stored values.
        Return CreateCSVData(False)
    End Function

    ''' <summary>
    ''' 基本情報レコードの集計欄のCSV項目を返す
    ''' </summary>
    ''' <param name="user">利用者</param>
    ''' <remarks>生活保護単独（保険給付なし）の利用者は保険分の欄を空欄にする</remarks>
    Public Function GetCSVData(ByVal user As User) As String
        ' user must not be Nothing. When IsLifeInsurance returns True, every insurance column is
        ' written as 0 instead of the stored amount.
        Return CreateCSVData(user.IsLifeInsurance())
    End Function

    ''' <summary>
    ''' 集計欄のCSV項目を作成する
    ''' </summary>
    ''' <param name="noInsurance">保険分を空欄にする</param>
    ''' <remarks>様式番号"28"（総合事業）には出来高・特定入所者の欄がない</remarks>
    Private Function CreateCSVData(ByVal noInsurance As Boolean) As String
        ' This is an exact, case-sensitive string comparison. "28".Equals(Nothing) is False, so a
        ' missing style number keeps the optional columns.
        Dim withOption As Boolean = Not "28".Equals(styleNo)
        Dim fields As New ArrayList
        If noInsurance Then
            ' Zeros are pushed instead of the stored values, so the blanked columns go through the
            ' same ToCSVSpace formatting as any zero amount.
            fields.AddRange(New Long() {0, 0, 0})
        Else
            ' The order is units, claimed amount, then user amount. Reordering these three shifts
            ' every following column.
            fields.AddRange(New Long() {unitNumberTotal, amountClaimed, userWeightedAmount})
        End If
        If withOption Then
            If noInsurance Then
                fields.AddRange(New Long() {0, 0, 0})
            Else
                ' The order of the optional insurance columns is emergency facility claim, special
                ' medical claim, then imprisoned-person claim.
                fields.AddRange(New Long() {tradingVolumeRecuperationAmountClaimed, tradingVolumeConsultationAmountClaimed, imprisonedPersonAmountClaimed})
            End If
        End If
        ' Public expense columns are written whether or not noInsurance is set. Each expense gets
        ' its three base columns and then, when withOption is true, its three optional columns.
        For no As Short = 1 To DetailInfo.PublicExpenseMaxCount
            fields.AddRange(New Long() {publicExpenseUnitNumberTotal(no), publicExpenseAmountClaimed(no), publicExpenseUserWeightedAmount(no)})
            If withOption Then
                fields.AddRange(New Long() {tradingVolumeRecuperationPublicExpenseAmountClaimed(no), tradingVolumeConsultationPublicExpenseAmountClaimed(no), imprisonedPublicExpensePersonAmountClaimed(no)})
            End If
        Next
        Dim sb As New StringBuilder()
        ' Every field but the last goes through ToCSVSpace, and the last through ToEndCSVSpace.
        ' fields always holds at least the three insurance entries, so Count - 1 is a valid index.
        ' With three public expenses the full layout has 6 + 3 × 6 = 24 fields, and style "28" has
        ' 3 + 3 × 3 = 12.
        For index As Integer = 0 To fields.Count - 2
            ' CLng unboxes the Long values that AddRange stored as objects in the ArrayList.
            sb.Append(CSVUtil.ToCSVSpace(CLng(fields(index))))
        Next
        sb.Append(CSVUtil.ToEndCSVSpace(CLng(fields(fields.Count - 1))))
        Return sb.ToString()
    End Function
#End Region

#Region "設定メソッド"
    Public Sub SetLawNo(ByVal lawNo As String, ByVal no As Short)
        ' Same index range as the getters; index 0 is accepted but never read by the loops.
        Me.lawNo(no) = lawNo
    End Sub

    Public Sub SetTradingVolume(ByVal tradingVolume As Integer)
        ' There is no range check; values outside 0–3 are stored and returned unchanged.
        Me.tradingVolume = tradingVolume
    End Sub

    Public Sub SetImprisonedPerson(ByVal imprisonedPerson As Boolean)
        Me.imprisonedPerson = imprisonedPerson
    End Sub

    ''' <summary>
    ''' Setters only store values. Derived totals such as GetUserWeightedAmountTotal are computed
    ''' when read, from whatever was set last.
    ''' </summary>
    Public Sub SetUnitNumberTotal(ByVal unitNumberTotal As Long)
        Me.unitNumberTotal = unitNumberTotal
    End Sub

    Public Sub SetAmountClaimed(ByVal amountClaimed As Long)
        Me.amountClaimed = amountClaimed
    End Sub

    Public Sub SetUserWeightedAmount(ByVal userWeightedAmount As Long)
        Me.userWeightedAmount = userWeightedAmount
    End Sub

    Public Sub SetCostAmountTotal(ByVal costAmountTotal As Long)
        ' costAmountTotal is returned by GetCostAmountTotal but is not part of the CSV columns.
        Me.costAmountTotal = costAmountTotal
    End Sub

    Public Sub SetTradingVolumeUnitNumberTotal(ByVal tradingVolumeUnitNumberTotal As Long)
        ' This value also drives GetTradingVolumeCostAmountTotal, which multiplies it by 10 when
        ' read.
        Me.tradingVolumeUnitNumberTotal = tradingVolumeUnitNumberTotal
    End Sub

    Public Sub SetTradingVolumeAmountClaimed(ByVal tradingVolumeAmountClaimed As Long)
        Me.tradingVolumeAmountClaimed = tradingVolumeAmountClaimed
    End Sub

    Public Sub SetTradingVolumeUserWeightedAmount(ByVal tradingVolumeUserWeightedAmount As Long)
        Me.tradingVolumeUserWeightedAmount = tradingVolumeUserWeightedAmount
    End Sub

    Public Sub SetTradingVolumeRecuperationAmountClaimed(ByVal tradingVolumeRecuperationAmountClaimed As Long)
        ' This fills the first optional insurance column of the CSV, unless noInsurance blanks it.
        Me.tradingVolumeRecuperationAmountClaimed = tradingVolumeRecuperationAmountClaimed
    End Sub

    Public Sub SetTradingVolumeConsultationAmountClaimed(ByVal tradingVolumeConsultationAmountClaimed As Long)
        ' This fills the second optional insurance column, between the emergency and
        ' imprisoned-person claims.
        Me.tradingVolumeConsultationAmountClaimed = tradingVolumeConsultationAmountClaimed
    End Sub

    Public Sub SetImprisonedCostAmountTotal(ByVal imprisonedCostAmountTotal As Long)
        Me.imprisonedCostAmountTotal = imprisonedCostAmountTotal
    End Sub

    Public Sub SetImprisonedPersonAmountClaimed(ByVal imprisonedPersonAmountClaimed As Long)
        ' This fills the third optional insurance column, written only when styleNo is not "28".
        Me.imprisonedPersonAmountClaimed = imprisonedPersonAmountClaimed
    End Sub

    Public Sub SetImprisonedUserWeightedAmount(ByVal imprisonedUserWeightedAmount As Long)
        ' This value reaches callers only through GetImprisonedUserWeightedAmountTotal.
        Me.imprisonedUserWeightedAmount = imprisonedUserWeightedAmount
    End Sub

    Public Sub SetPublicExpenseUnitNumberTotal(ByVal value As Long, ByVal no As Short)
        publicExpenseUnitNumberTotal(no) = value
    End Sub

    Public Sub SetPublicExpenseAmountClaimed(ByVal value As Long, ByVal no As Short)
        publicExpenseAmountClaimed(no) = value
    End Sub

    Public Sub SetPublicExpenseUserWeightedAmount(ByVal value As Long, ByVal no As Short)
        ' Feeds both the third base column of this public expense in the CSV and
        ' GetUserWeightedAmountTotal.
        publicExpenseUserWeightedAmount(no) = value
    End Sub

    Public Sub SetTradingVolumePublicExpenseUnitNumberTotal(ByVal value As Long, ByVal no As Short)
        tradingVolumePublicExpenseUnitNumberTotal(no) = value
    End Sub

    Public Sub SetTradingVolumePublicExpenseAmountClaimed(ByVal value As Long, ByVal no As Short)
        tradingVolumePublicExpenseAmountClaimed(no) = value
    End Sub

    Public Sub SetTradingVolumePublicExpensePersonUserWeightedAmount(ByVal value As Long, ByVal no As Short)
        ' Read only through GetTradingVolumeUserWeightedAmountTotal; it is not a CSV column.
        tradingVolumePublicExpensePersonUserWeightedAmount(no) = value
    End Sub

    Public Sub SetTradingVolumeRecuperationPublicExpenseAmountClaimed(ByVal value As Long, ByVal no As Short)
        ' This becomes the first optional column of the given public expense in the CSV.
        tradingVolumeRecuperationPublicExpenseAmountClaimed(no) = value
    End Sub

    Public Sub SetTradingVolumeConsultationPublicExpenseAmountClaimed(ByVal value As Long, ByVal no As Short)
        tradingVolumeConsultationPublicExpenseAmountClaimed(no) = value
    End Sub

    Public Sub SetImprisonedPublicExpensePersonAmountClaimed(ByVal value As Long, ByVal no As Short)
        ' This becomes the third optional column of the given public expense in the CSV.
        imprisonedPublicExpensePersonAmountClaimed(no) = value
    End Sub

    Public Sub SetimprisonedPublicExpenseUserWeightedAmount(ByVal value As Long, ByVal no As Short)
        ' Read only through GetImprisonedUserWeightedAmountTotal.
        imprisonedPublicExpenseUserWeightedAmount(no) = value
    End Sub

#End Region

End Class
