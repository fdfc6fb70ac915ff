' Describes one public-expense entry for a user: a start and end month, payer and beneficiary
' numbers, a benefit rate and an own-burden amount, plus the PublicExpense master record found for
' the entry's law number. The law number itself is not kept; it is read back through the
' PublicExpense object. UserPublicExpenseList keys each entry on that master record's priority and
' the start month, and refreshes the master record for each month it queries.
Imports Business.Master
Imports Business.Master.TO

Namespace Business.Ledger.MUser.TO

    ''' <summary>
    ''' 利用者パブリック支払者情報クラス。
    ''' </summary>
    Public Class UserPublicExpense

        ''' <summary>
        ''' Filled by SetPublicExpense from PublicExpenseMaster; it is the only source of the law
        ''' number and the priority.
        ''' </summary>
        Private publicExpenseData As PublicExpense      'パブリック支払い情報
        ''' <summary>
        ''' Fixed after construction, since no setter for it exists; it feeds both the master lookup
        ''' and the list key.
        ''' </summary>
        Private startMonth As String = String.Empty     '開始月
        Private endMonth As String = String.Empty       '終了月
        Private defrayerNo As String = String.Empty     '支払い者番号
        Private beneficiaryNo As String = String.Empty  '受給者番号
        Private benefitRate As Short = 0                '給付率 
        Private ownBurdenAmount As Integer = 0          '本人負担額

        ''' <summary>
        ''' コンストラクタ。
        ''' </summary>
        ''' <param name="lawNo">公費法番号</param>
        ''' <param name="startMonth">開始月</param>
        ''' <param name="defrayerNo">支払者番号</param>
        Public Sub New(ByVal lawNo As String, ByVal startMonth As String, ByVal defrayerNo As String)
            ' The fields are set before SetPublicExpense runs, so the master lookup uses the same
            ' start month the list will key on.
            Me.startMonth = startMonth
            Me.defrayerNo = defrayerNo
            SetPublicExpense(lawNo, startMonth)
        End Sub

        ''' <summary>パブリック支払い情報を返します。</summary>
        ''' <returns>パブリック支払い情報</returns>
        Public Function GetPublicExpense() As PublicExpense
            Return publicExpenseData
        End Function

        ''' <summary>開始月を返します。</summary>
        ''' <returns>開始月</returns>
        Public Function GetStartMonth() As String
            Return startMonth
        End Function

        ''' <summary>終了月を返します。</summary>
        ''' <returns>終了月</returns>
        Public Function GetEndMonth() As String
            Return endMonth
        End Function

        ''' <summary>支払い者番号を返します。</summary>
        ''' <returns>支払者番号</returns>
        Public Function GetDefrayerNo() As String
            Return defrayerNo
        End Function

        ''' <summary>受給者番号を返します。</summary>
        ''' <returns>受給者番号</returns>
        Public Function GetBeneficiaryNo() As String
            Return beneficiaryNo
        End Function

        ''' <summary>給付率を返します。</summary>
        ''' <returns>給付率</returns>
        Public Function GetBenefitRate() As Short
            Return benefitRate
        End Function

        ''' <summary>本人負担額を返します。</summary>
        ''' <returns>本人負担額</returns>
        Public Function GetOwnBurdenAmount() As Integer
            Return ownBurdenAmount
        End Function

        ''' <summary>終了月を設定します</summary>
        ''' <param name="endMonth">終了月</param>
        Public Sub SetEndMonth(ByVal endMonth As String)
            Me.endMonth = endMonth
        End Sub

        ''' <summary>支払者番号を設定します。</summary>
        ''' <param name="defrayerNo">支払者番号</param>
        Public Sub SetDefrayerNo(ByVal defrayerNo As String)
            Me.defrayerNo = defrayerNo
        End Sub

        ''' <summary>受給者番号を設定します</summary>
        ''' <param name="beneficiaryNo">受給者番号</param>
        Public Sub SetBeneficiaryNo(ByVal beneficiaryNo As String)
            Me.beneficiaryNo = beneficiaryNo
        End Sub

        ''' <summary>給付率を設定します</summary>
        ''' <param name="benefitRate">給付率</param>
        Public Sub SetBenefitRate(ByVal benefitRate As Short)
            Me.benefitRate = benefitRate
        End Sub

        ''' <summary>本人負担額を設定します。</summary>
        ''' <param name="ownBurdenAmount">本人負担額</param>
        Public Sub SetOwnBurdenAmount(ByVal ownBurdenAmount As Integer)
            Me.ownBurdenAmount = ownBurdenAmount
        End Sub

        ''' <summary>パブリック支払い情報を設定します</summary>
        Friend Sub SetPublicExpense(ByVal lawNo As String, ByVal yyyymm As String)
            ' Uses the shared instance returned by GetInstance rather than building a master.
            Dim codeMaster As PublicExpenseMaster = PublicExpenseMaster.GetInstance()
            ' Replaces the held record with the one for this month, so a later call with another
            ' month can change the priority that GetPublicExpense reports.
            publicExpenseData = codeMaster.GetPublicExpense(lawNo, yyyymm)
        End Sub

    End Class

End Namespace
