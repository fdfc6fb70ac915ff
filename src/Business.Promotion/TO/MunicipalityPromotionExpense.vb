Imports Solratra.Zalvaria.Jigyosyo.Business.Ledger.MOffice.TO

Namespace [TO]

    ''' <summary>
    ''' 市町村助成費クラス（助成費用明細書の内容：年度・サービス種類ごと）
    ''' </summary>
    ''' <remarks>
    ''' 月別事業所状況（年度の請求月順）、年間事業所状況、請求先保険者ごとの年間市町村状況と、
    ''' 保険者ごとの月別市町村状況（月別事業所状況と同じ並び）を持つ。
    ''' </remarks>
    Public Class MunicipalityPromotionExpense

#Region "フィールド"
        ''' <summary>事業所</summary>
        Private office As Office
        ''' <summary>サービス種類名称</summary>
        Private serviceKindName As String
        ''' <summary>月別事業所状況のリスト</summary>
        Private monthlyOfficeSituations As IList
        ''' <summary>年間事業所状況</summary>
        Private annualOfficeSituation As AnnualOfficeSituation
        ''' <summary>年間市町村状況のリスト（請求先保険者番号順）</summary>
        Private annualMunicipalitySituations As IList
        ''' <summary>請求先保険者番号ごとの月別市町村状況のリスト</summary>
        Private monthlyMunicipalitySituations As Hashtable
#End Region

        ''' <summary>
        ''' コンストラクタ
        ''' </summary>
        Friend Sub New(ByVal office As Office, ByVal serviceKindName As String, ByVal monthlyOfficeSituations As IList, _
                       ByVal annualOfficeSituation As AnnualOfficeSituation, ByVal annualMunicipalitySituations As IList, _
                       ByVal monthlyMunicipalitySituations As Hashtable)
            ' The constructor stores the references it is given and makes no copies, so later
            ' changes the caller makes to these lists or to the hashtable show through the
            ' getters.
            Me.office = office
            Me.serviceKindName = serviceKindName
            Me.monthlyOfficeSituations = monthlyOfficeSituations
            Me.annualOfficeSituation = annualOfficeSituation
            Me.annualMunicipalitySituations = annualMunicipalitySituations
            Me.monthlyMunicipalitySituations = monthlyMunicipalitySituations
        End Sub

#Region "参照メソッド"
        Public Function GetOffice() As Office
            Return office
        End Function

        Public Function GetServcieKindName() As String
            Return serviceKindName
        End Function

        ''' <summary>
        ''' The Count of this list sets how many placeholder entries GetAnnualMunicipalitySituation
        ''' builds for an insurer that has no entry in the hashtable.
        ''' </summary>
        Public Function GetMonthlyOfficeSituation() As IList
            Return monthlyOfficeSituations
        End Function

        Public Function GetAnnualOfficeSituation() As AnnualOfficeSituation
            Return annualOfficeSituation
        End Function

        ''' <summary>
        ''' The four totals below iterate this list, so each of its elements must be an
        ''' AnnualMunicipalitySituation or the typed For Each cast fails.
        ''' </summary>
        Public Function GetAnnualMunicipalitySituationList() As IList
            Return annualMunicipalitySituations
        End Function

        ''' <summary>
        ''' 請求先保険者の月別市町村状況のリスト（月別事業所状況と同じ並び）を返す
        ''' </summary>
        ''' <param name="claimInsuranceNo">請求先保険者番号</param>
        ''' <returns>軽減のない保険者では、各月とも０件のリスト</returns>
        Public Function GetAnnualMunicipalitySituation(ByVal claimInsuranceNo As String) As IList
            ' The hashtable is keyed by claim insurer number, and the stored value is cast to
            ' IList. Passing Nothing makes Hashtable.Contains throw ArgumentNullException.
            If monthlyMunicipalitySituations.Contains(claimInsuranceNo) Then
                Return CType(monthlyMunicipalitySituations(claimInsuranceNo), IList)
            End If
            ' For an insurer with no entry, one empty MonthlyMunicipalitySituation is built per
            ' office month, so a caller can index both lists by the same month position. With 12
            ' office months this returns 12 entries. The list is new on each call and is never put
            ' into the hashtable.
            Dim list As IList = New ArrayList
            For i As Integer = 0 To monthlyOfficeSituations.Count - 1
                list.Add(New MonthlyMunicipalitySituation(claimInsuranceNo))
            Next
            Return list
        End Function

        ''' <summary>
        ''' 実利用者数の合計（保険者ごとの実利用者数の和）を返す
        ''' </summary>
        Public Function GetTotalRealPeople() As Integer
            ' This adds the real user count of each insurer in Integer arithmetic. An empty list
            ' gives 0.
            Dim total As Integer = 0
            For Each situation As AnnualMunicipalitySituation In annualMunicipalitySituations
                total += situation.GetRealPeople()
            Next
            Return total
        End Function

        ''' <summary>
        ''' The reduction counts are summed as Integer, while the amount totals below use Long.
        ''' </summary>
        Public Function GetTotalAmountReductionCount() As Integer
            Dim total As Integer = 0
            For Each situation As AnnualMunicipalitySituation In annualMunicipalitySituations
                total += situation.GetAmountReductionTotalCount()
            Next
            Return total
        End Function

        ''' <summary>
        ''' This sums each insurer's reduction total as Long. An empty list gives 0.
        ''' </summary>
        Public Function GetTotalAmountReduction() As Long
            Dim total As Long = 0
            For Each situation As AnnualMunicipalitySituation In annualMunicipalitySituations
                total += situation.GetAmountReductionTotal()
            Next
            Return total
        End Function

        ''' <summary>
        ''' 保険者ごとの助成費の合計（按分の端数を切り捨てた額の和）を返す
        ''' </summary>
        Public Function GetTotalPromotionClaimed() As Long
            ' Each insurer's amount is already truncated, so this total can be lower than
            ' truncating the grand total once. For example, shares of 100.6 and 200.7 add to 300
            ' here, not to the 301 that 301.3 would give.
            Dim total As Long = 0
            For Each situation As AnnualMunicipalitySituation In annualMunicipalitySituations
                total += situation.GetPromotionClaimed()
            Next
            Return total
        End Function
#End Region

    End Class

End Namespace
