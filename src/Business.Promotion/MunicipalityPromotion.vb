Imports System.Globalization
Imports Solratra.Zalvaria.Jigyosyo.DAO
Imports Solratra.Zalvaria.Jigyosyo.Util.Logger
Imports Solratra.Zalvaria.Jigyosyo.Util.Resource
Imports Solratra.Zalvaria.Jigyosyo.Business.ControlMaster.TO
Imports Solratra.Zalvaria.Jigyosyo.Business.Ledger.MOffice
Imports Solratra.Zalvaria.Jigyosyo.Business.Ledger.MOffice.TO
Imports Solratra.Zalvaria.Jigyosyo.Business.Master.TO
Imports Solratra.Zalvaria.Jigyosyo.Business.Promotion.DAO
Imports Solratra.Zalvaria.Jigyosyo.Business.Promotion.TO

''' <summary>
''' 市町村助成事務費クラス（社会福祉法人等による利用者負担軽減の市町村助成費）
''' </summary>
''' <remarks>
''' ログイン中の事業所の、年度（請求月5月～翌年4月）・サービス種類ごとの負担額対象者（T3JSH01）を扱う。
''' 請求月の負担額対象者は、その月に請求した請求情報の社会福祉法人軽減（T3RED01）から作成し
''' （CreateMonthlyInfo）、負担額対象者の編集画面で登録・削除した内容は画面を閉じる時に保存する
''' （ModifyMonthlyInfo）。
''' 市町村助成費：年度の軽減額の合計のうち、利用者負担総額（本来受領すべき利用者負担収入）の1%を
''' 超えた部分の2分の1（10%を超える部分は全額）を助成費とし、残りを事業所（法人）の負担とする。
''' 助成費は請求先保険者ごとに軽減額の割合で按分する（１円未満切捨て）。
''' DAOException はそのまま、その他の例外はログに出力し BusinessException（BSN001）とする。
''' </remarks>
Public Class MunicipalityPromotion
    Implements IMunicipalityPromotion

#Region "定数"
    ''' <summary>年度の最初の請求月</summary>
    Private Const FIRST_CLAIM_MONTH As Integer = 5
    ''' <summary>年度の請求月の数</summary>
    Private Const CLAIM_MONTH_COUNT As Integer = 12
    ''' <summary>事業所負担の基準：利用者負担総額の1/100（1%）</summary>
    Private Const OFFICE_WEIGHTED_DIVISOR As Long = 100
    ''' <summary>全額助成の基準：利用者負担総額の1/10（10%）</summary>
    Private Const FULL_PROMOTION_DIVISOR As Long = 10
#End Region

#Region "フィールド"
    ''' <summary>事業所（ログイン中の事業所）</summary>
    Private office As Office
    ''' <summary>サービス種類</summary>
    Private serviceKind As ServiceKind
    ''' <summary>年度の請求月(YYYYMM)のリスト</summary>
    Private claimMonths As IList = New ArrayList
    ''' <summary>作成した市町村助成費</summary>
    Private expense As MunicipalityPromotionExpense
    ''' <summary>編集中の請求月</summary>
    Private editMonth As String
    ''' <summary>編集中の負担額対象者（被保険者番号＋保険者番号＋提供年月をキー）</summary>
    Private editUsers As SortedList
#End Region

    ''' <summary>
    ''' コンストラクタ
    ''' </summary>
    ''' <param name="claimYear">年度（YYYY：請求月YYYY05～翌年04）</param>
    ''' <param name="serviceKind">サービス種類</param>
    Public Sub New(ByVal claimYear As String, ByVal serviceKind As ServiceKind)
        ' The login office is read once, here. Its office number then scopes every query and every
        ' save made through this instance.
        Me.office = OfficeLedger.GetInstance().GetLoginOffice()
        Me.serviceKind = serviceKind
        ' CInt fails here if claimYear is not numeric. For claimYear "2023", the loop yields
        ' 202305 through 202404. AddMonths carries the year over, and the invariant culture keeps
        ' the digits plain. Index 0 and index 11 become the query range bounds, and IndexOf on
        ' this list places each row in its month.
        Dim firstMonth As New DateTime(CInt(claimYear), FIRST_CLAIM_MONTH, 1)
        For i As Integer = 0 To CLAIM_MONTH_COUNT - 1
            claimMonths.Add(firstMonth.AddMonths(i).ToString("yyyyMM", CultureInfo.InvariantCulture))
        Next
    End Sub

    Public Function GetOffice() As Office Implements IMunicipalityPromotion.GetOffice
        Return office
    End Function

    Public Function GetServiceKind() As ServiceKind Implements IMunicipalityPromotion.GetServiceKind
        Return serviceKind
    End Function

#Region "月別状況"

    ''' <summary>
    ''' 年度の請求月ごとの月別事業所状況を返す（負担額対象者のない月は件数０）
    ''' </summary>
    Public Function GetMonthlyOfficeSituationList() As IList Implements IMunicipalityPromotion.GetMonthlyOfficeSituationList
        ' One query covers the whole fiscal year, from the first to the last claim month. The rows
        ' are then bucketed by CalcMonth, so a month with no rows still appears, with zero counts.
        Return AssembleMonthlyOfficeSituations(FindUsers(CStr(claimMonths(0)), CStr(claimMonths(claimMonths.Count - 1))))
    End Function

    ''' <summary>
    ''' 請求月の請求先保険者ごとの月別市町村状況を返す（請求先保険者番号順）
    ''' </summary>
    Public Function GetMonthlyMunicipalitySituationList(ByVal claimMonth As String) As IList Implements IMunicipalityPromotion.GetMonthlyMunicipalitySituationList
        ' The SortedList is keyed by claim insurance number, which gives the result its number
        ' order. Rows that fail IsReduced (zero reduction or no claim insurer) are left out.
        Dim situations As New SortedList
        For Each user As UserPromotion In FindUsers(claimMonth, claimMonth)
            If IsReduced(user) Then
                If Not situations.Contains(user.GetClaimInsuranceNo()) Then
                    situations.Add(user.GetClaimInsuranceNo(), New MonthlyMunicipalitySituation(user.GetClaimInsuranceNo()))
                End If
                CType(situations(user.GetClaimInsuranceNo()), MonthlyMunicipalitySituation).Add(user)
            End If
        Next
        ' GetValueList returns the values in key order, so the situations come back sorted by
        ' claim insurance number.
        Return New ArrayList(situations.GetValueList())
    End Function

    ''' <summary>
    ''' 請求月の負担額対象者を、その月に請求した請求情報の社会福祉法人軽減から作成する
    ''' </summary>
    Public Sub CreateMonthlyInfo(ByVal claimMonth As String) Implements IMunicipalityPromotion.CreateMonthlyInfo
        ' The rows for the month are rebuilt from the reduction invoice data and replace whatever
        ' was stored. StoreMonthlyInfo also drops the edit buffer, whichever month it held, so
        ' unsaved edits are lost.
        StoreMonthlyInfo(claimMonth, Find(Function(dao, con) dao.FindReductionInvoiceUsers(con, office.GetOfficeNo(), _
                                                                                             serviceKind.GetServiceKindCode(), claimMonth)))
    End Sub

    ''' <summary>
    ''' 請求月の負担額対象者の編集内容（AddUserPromotion、RemoveUserPromotion）を保存する
    ''' </summary>
    Public Sub ModifyMonthlyInfo(ByVal claimMonth As String) Implements IMunicipalityPromotion.ModifyMonthlyInfo
        ' Saves only when the buffer exists and belongs to this month. If a different month was
        ' loaded since, or nothing was edited, the stored rows stay as they are.
        If editUsers IsNot Nothing AndAlso claimMonth.Equals(editMonth) Then
            StoreMonthlyInfo(claimMonth, editUsers.Values)
        End If
    End Sub

    ''' <summary>
    ''' 請求月の負担額対象者をクリアする
    ''' </summary>
    Public Sub RemoveMonthlyInfo(ByVal claimMonth As String) Implements IMunicipalityPromotion.RemoveMonthlyInfo
        ' Passing an empty collection runs the delete with no inserts, so the month ends with no
        ' stored rows.
        StoreMonthlyInfo(claimMonth, New ArrayList)
    End Sub

#End Region

#Region "負担額対象者"

    ''' <summary>
    ''' 請求月の負担額対象者（編集中の内容：被保険者番号、保険者番号、提供年月順）を返す
    ''' </summary>
    Public Function GetUserPromotionList(ByVal claimMonth As String) As IList Implements IMunicipalityPromotion.GetUserPromotionList
        ' On first access, or when the month differs, GetEditUsers loads the buffer from the
        ' database. The order follows the concatenated key string: insured number, then insurance
        ' number, then service month.
        Return New ArrayList(GetEditUsers(claimMonth).GetValueList())
    End Function

    ''' <summary>
    ''' 負担額対象者を請求月（CalcMonth）の編集内容に登録する。同じ被保険者・保険者・提供年月は置き換える
    ''' </summary>
    Public Sub AddUserPromotion(ByVal user As UserPromotion) Implements IMunicipalityPromotion.AddUserPromotion
        ' The row's CalcMonth selects the buffer. If it is not the month currently being edited,
        ' the buffer is reloaded from the database and unsaved edits for the other month are
        ' discarded.
        Dim users As SortedList = GetEditUsers(user.GetCalcMonth())
        ' The service kind code is overwritten, so the row is stored under this instance's service
        ' kind whatever the caller set.
        user.SetServiceKindCode(serviceKind.GetServiceKindCode())
        ' 様式は置き換える行のもの、新規ならサービス種類の様式
        If users.Contains(GetUserKey(user)) Then
            ' A replacing row inherits the style of the row it replaces.
            user.SetStyleNo(CType(users(GetUserKey(user)), UserPromotion).GetStyleNo())
        ElseIf serviceKind.GetIdentificationNo() IsNot Nothing Then
            ' For a new row with no identification number on the service kind, the row keeps the
            ' style it arrived with.
            user.SetStyleNo(serviceKind.GetIdentificationNo().GetStyleNo())
        End If
        ' Assigning through the indexer adds a new key or overwrites an existing one;
        ' SortedList.Add would throw on a duplicate. The change lives only in the buffer until
        ' ModifyMonthlyInfo saves it.
        users(GetUserKey(user)) = user
    End Sub

    ''' <summary>
    ''' 負担額対象者を請求月（CalcMonth）の編集内容から削除する
    ''' </summary>
    Public Sub RemoveUserPromotion(ByVal user As UserPromotion) Implements IMunicipalityPromotion.RemoveUserPromotion
        ' SortedList.Remove does nothing for a key that is not present. The removal is persisted
        ' only by ModifyMonthlyInfo for the same month.
        GetEditUsers(user.GetCalcMonth()).Remove(GetUserKey(user))
    End Sub

#End Region

#Region "市町村助成費"

    ''' <summary>
    ''' 年度の負担額対象者から市町村助成費を作成する
    ''' </summary>
    Public Sub CreateMunicipalityPromotionExpense() Implements IMunicipalityPromotion.CreateMunicipalityPromotionExpense
        ' A single query loads the year's rows for this service kind. They feed both the office
        ' totals and the per-insurer tallies below.
        Dim users As IList = FindUsers(CStr(claimMonths(0)), CStr(claimMonths(claimMonths.Count - 1)))

        Dim monthlyOffices As IList = AssembleMonthlyOfficeSituations(users)
        Dim annualOffice As New AnnualOfficeSituation
        For Each monthly As MonthlyOfficeSituation In monthlyOffices
            annualOffice.Add(monthly)
        Next
        ' Must run after all months are added, because it uses the final annual totals. Example: a
        ' burden total of 1,000,000 and a reduction total of 50,000 give 20,000 claimed.
        annualOffice.SetMunicipalityPromotionClaimed( _
            CalculatePromotionClaimed(annualOffice.GetUserWeightedTotal(), annualOffice.GetAmountReductionTotal()))

        ' 請求先保険者ごとの年間・月別の状況
        Dim annualMunicipalities As New SortedList
        ' Maps each claim insurance number to a list of twelve monthly tallies, indexed in the
        ' same order as claimMonths.
        Dim monthlyMunicipalities As New Hashtable
        For Each user As UserPromotion In users
            If IsReduced(user) Then
                Dim claimInsuranceNo As String = user.GetClaimInsuranceNo()
                If Not annualMunicipalities.Contains(claimInsuranceNo) Then
                    annualMunicipalities.Add(claimInsuranceNo, New AnnualMunicipalitySituation(claimInsuranceNo))
                    Dim months As IList = New ArrayList
                    For i As Integer = 0 To claimMonths.Count - 1
                        ' All twelve months are created up front, so the index lookup below works
                        ' even for months in which the insurer has no rows.
                        months.Add(New MonthlyMunicipalitySituation(claimInsuranceNo))
                    Next
                    monthlyMunicipalities(claimInsuranceNo) = months
                End If
                CType(annualMunicipalities(claimInsuranceNo), AnnualMunicipalitySituation).Add(user)
                ' Precondition: CalcMonth must be one of the twelve claim months. Otherwise
                ' IndexOf returns -1 and the list indexer throws.
                CType(CType(monthlyMunicipalities(claimInsuranceNo), IList)(claimMonths.IndexOf(user.GetCalcMonth())), _
                      MonthlyMunicipalitySituation).Add(user)
            End If
        Next
        For Each annual As AnnualMunicipalitySituation In annualMunicipalities.Values
            ' Runs only after every Add, because each share needs both the insurer's final total
            ' and the office totals.
            annual.SetShare(annualOffice.GetAmountReductionTotal(), annualOffice.GetMunicipalityPromotionClaimed())
        Next

        ' The result is kept in the field and served by GetMunicipalityPromotionExpense until the
        ' next call rebuilds it.
        expense = New MunicipalityPromotionExpense(office, serviceKind.GetServiceKindName(), monthlyOffices, annualOffice, _
                                                   New ArrayList(annualMunicipalities.GetValueList()), monthlyMunicipalities)
    End Sub

    ''' <summary>
    ''' 作成した市町村助成費を返す（CreateMunicipalityPromotionExpense の前は Nothing）
    ''' </summary>
    Public Function GetMunicipalityPromotionExpense() As MunicipalityPromotionExpense Implements IMunicipalityPromotion.GetMunicipalityPromotionExpense
        Return expense
    End Function

    ''' <summary>
    ''' 年度に軽減のある請求先保険者番号（番号順）を返す
    ''' </summary>
    Public Function GetClaimInsuranceNoList() As IList Implements IMunicipalityPromotion.GetClaimInsuranceNoList
        Dim claimInsuranceNos As New SortedList
        For Each user As UserPromotion In FindUsers(CStr(claimMonths(0)), CStr(claimMonths(claimMonths.Count - 1)))
            If IsReduced(user) Then
                ' The SortedList serves as an ordered set: assigning the same number again changes
                ' nothing, and the keys come out in string order.
                claimInsuranceNos(user.GetClaimInsuranceNo()) = user.GetClaimInsuranceNo()
            End If
        Next
        Return New ArrayList(claimInsuranceNos.GetKeyList())
    End Function

    ''' <summary>
    ''' 年度の軽減額の合計から市町村助成費を計算する
    ''' </summary>
    ''' <param name="userWeightedTotal">利用者負担総額</param>
    ''' <param name="amountReductionTotal">軽減額の合計</param>
    ''' <returns>1%を超え10%までの部分の2分の1（１円未満切捨て）と、10%を超える部分の和</returns>
    Private Shared Function CalculatePromotionClaimed(ByVal userWeightedTotal As Long, ByVal amountReductionTotal As Long) As Long
        ' The divisions truncate. Example with a burden total of 1,000,000: the 1% line is 10,000
        ' and the 10% line is 100,000. A reduction of 8,000 gives 0. A reduction of 50,000 gives
        ' (50,000-10,000)\2 = 20,000. A reduction of 150,000 gives (100,000-10,000)\2 + 50,000 =
        ' 95,000. With a burden total of 0, both lines are 0 and the whole reduction is returned.
        Dim officeWeighted As Long = userWeightedTotal \ OFFICE_WEIGHTED_DIVISOR
        Dim fullPromotionBase As Long = userWeightedTotal \ FULL_PROMOTION_DIVISOR
        If amountReductionTotal <= officeWeighted Then
            Return 0
        End If
        Return (Math.Min(amountReductionTotal, fullPromotionBase) - officeWeighted) \ 2 + _
               Math.Max(amountReductionTotal - fullPromotionBase, 0)
    End Function

#End Region

#Region "減額情報一覧"

    ''' <summary>
    ''' 請求月・様式の、軽減のあるサービス提供年月（年月順）を返す
    ''' </summary>
    Public Function GetServiceMonthList(ByVal claimMonth As String, ByVal identificationNo As IdentificationNo) As IList Implements IMunicipalityPromotion.GetServiceMonthList
        Dim serviceMonths As New SortedList
        For Each user As UserPromotion In FindStyleUsers(claimMonth, identificationNo)
            ' Assigning through the indexer removes duplicates. YYYYMM strings sort in the same
            ' order as the calendar.
            serviceMonths(user.GetServiceMonth()) = user.GetServiceMonth()
        Next
        Return New ArrayList(serviceMonths.GetValueList())
    End Function

    ''' <summary>
    ''' 請求月・提供年月・様式の、軽減のある利用者ごとの負担額対象者を返す
    ''' </summary>
    ''' <returns>利用者（被保険者番号順）ごとの SortedList（キー：サービス種類コード、値：UserPromotion）のリスト</returns>
    Public Function GetPrintUserPromotionList(ByVal claimMonth As String, ByVal serviceMonth As String, ByVal identificationNo As IdentificationNo) As IList Implements IMunicipalityPromotion.GetPrintUserPromotionList
        Dim result As IList = New ArrayList
        ' The Hashtable only finds a person's list. The result keeps the order in which each
        ' person first appears in the query rows.
        Dim userServices As New Hashtable
        For Each user As UserPromotion In FindStyleUsers(claimMonth, identificationNo)
            If user.GetServiceMonth().Equals(serviceMonth) Then
                ' A person is identified by insured number concatenated with insurance number,
                ' without the service month, so all service kinds for that month collect in one
                ' list.
                Dim key As String = user.GetInsuredNo() & user.GetInsuranceNo()
                If Not userServices.Contains(key) Then
                    userServices(key) = New SortedList
                    result.Add(userServices(key))
                End If
                ' The inner list is keyed by service kind code. A second row with the same code
                ' replaces the first.
                CType(userServices(key), SortedList)(user.GetServiceKindCode()) = user
            End If
        Next
        Return result
    End Function

#End Region

#Region "内部処理"

    ''' <summary>
    ''' 請求月の負担額対象者を置き換えて保存し、編集中の内容を破棄する
    ''' </summary>
    Private Sub StoreMonthlyInfo(ByVal claimMonth As String, ByVal users As ICollection)
        Dim con As IDbConnection = ConnectionFactory.GetOpenConnection()
        Dim tran As IDbTransaction = Nothing
        Try
            ' tran stays Nothing until BeginTransaction succeeds; the catch blocks depend on that.
            tran = con.BeginTransaction()
            Dim dao As IMunicipalityPromotionDAO = PromotionDAOFactory.GetMunicipalityPromotionDAO()
            ' The delete and all the inserts share one transaction, so the month is either fully
            ' replaced or left unchanged.
            dao.DeleteUserPromotions(tran, office.GetOfficeNo(), serviceKind.GetServiceKindCode(), claimMonth)
            For Each user As UserPromotion In users
                dao.InsertUserPromotion(tran, office.GetOfficeNo(), user)
            Next
            tran.Commit()
            ' The buffer is cleared only after a successful commit. If the save fails, the edits
            ' remain in memory and the save can be repeated.
            editUsers = Nothing

        Catch ex As DAOException
            ' A DAOException is rolled back and rethrown unchanged, without logging.
            tran.Rollback()
            Throw ex
        Catch ex1 As Exception
            ' A failure inside BeginTransaction leaves tran as Nothing, so there is nothing to
            ' roll back.
            If tran IsNot Nothing Then
                tran.Rollback()
            End If
            ' Any other exception is logged with the claim month and rethrown as a
            ' BusinessException carrying the BSN001 message.
            LogUtil.WriteLog(ex1, claimMonth)
            Throw New BusinessException(ErrorMessageResource.GetInstance().GetMessage("BSN001"), ex1)
        Finally
            ' The Finally block closes the connection on success and on every failure.
            If con IsNot Nothing Then
                con.Close()
            End If
        End Try
    End Sub

    ''' <summary>
    ''' 検索を１つのコネクションで実行する
    ''' </summary>
    Private Function Find(ByVal finder As Func(Of IMunicipalityPromotionDAO, IDbConnection, IList)) As IList
        ' Each search opens its own connection and closes it once the finder returns. The finder
        ' must therefore hand back a list that is already filled, not one that still reads from
        ' the connection.
        Dim con As IDbConnection = ConnectionFactory.GetOpenConnection()
        Try
            Return finder(PromotionDAOFactory.GetMunicipalityPromotionDAO(), con)
        Catch ex As DAOException
            Throw ex
        Catch ex1 As Exception
            ' Failures other than DAOException are logged with the office and wrapped as BSN001,
            ' the same way as in StoreMonthlyInfo.
            LogUtil.WriteLog(ex1, office)
            Throw New BusinessException(ErrorMessageResource.GetInstance().GetMessage("BSN001"), ex1)
        Finally
            If con IsNot Nothing Then
                con.Close()
            End If
        End Try
    End Function

    ''' <summary>
    ''' 請求月の範囲の負担額対象者（このサービス種類）を取得する
    ''' </summary>
    Private Function FindUsers(ByVal startClaimMonth As String, ByVal endClaimMonth As String) As IList
        ' The start and end months are inclusive bounds taken from the caller. Passing the same
        ' month twice reads a single claim month.
        Return Find(Function(dao, con) dao.FindUserPromotions(con, office.GetOfficeNo(), serviceKind.GetServiceKindCode(), _
                                                              startClaimMonth, endClaimMonth))
    End Function

    ''' <summary>
    ''' 請求月・様式の、軽減のある負担額対象者（全サービス種類）を取得する
    ''' </summary>
    Private Function FindStyleUsers(ByVal claimMonth As String, ByVal identificationNo As IdentificationNo) As IList
        Dim users As IList = New ArrayList
        ' This search has no service kind condition, so every service kind of the office for the
        ' given style is returned. identificationNo must not be Nothing.
        For Each user As UserPromotion In Find(Function(dao, con) dao.FindStyleUserPromotions(con, office.GetOfficeNo(), claimMonth, _
                                                                                              identificationNo.GetStyleNo()))
            ' Only rows that pass IsReduced are kept for the print lists.
            If IsReduced(user) Then
                users.Add(user)
            End If
        Next
        Return users
    End Function

    ''' <summary>
    ''' 編集中の負担額対象者を返す。別の請求月なら保存されている内容を読み込む
    ''' </summary>
    Private Function GetEditUsers(ByVal claimMonth As String) As SortedList
        ' The buffer is reloaded when it is empty or holds another month. The old contents are
        ' dropped without being saved.
        If editUsers Is Nothing OrElse Not claimMonth.Equals(editMonth) Then
            editUsers = New SortedList
            For Each user As UserPromotion In FindUsers(claimMonth, claimMonth)
                ' Stored rows with the same key collapse into one entry, and the last row read
                ' wins.
                editUsers(GetUserKey(user)) = user
            Next
            ' editMonth is set only after the load finishes. If the load throws, the buffer holds
            ' the new, possibly partial, list while editMonth still names the old month.
            editMonth = claimMonth
        End If
        Return editUsers
    End Function

    ''' <summary>
    ''' 年度の請求月ごとに負担額対象者を集計する
    ''' </summary>
    Private Function AssembleMonthlyOfficeSituations(ByVal users As IList) As IList
        ' Twelve entries are created in claimMonths order, so the list always has one slot per
        ' claim month, even for months with no rows.
        Dim situations As IList = New ArrayList
        For Each claimMonth As String In claimMonths
            situations.Add(New MonthlyOfficeSituation(claimMonth))
        Next
        For Each user As UserPromotion In users
            ' Every row is added, reduced or not. Its CalcMonth must be one of the twelve claim
            ' months, or IndexOf returns -1 and the indexer throws.
            CType(situations(claimMonths.IndexOf(user.GetCalcMonth())), MonthlyOfficeSituation).Add(user)
        Next
        Return situations
    End Function

    ''' <summary>
    ''' 負担額対象者のキー（被保険者番号＋保険者番号＋提供年月）
    ''' </summary>
    Private Shared Function GetUserKey(ByVal user As UserPromotion) As String
        ' The three values are joined with no separator. This string is both the buffer key and
        ' its sort order.
        Return user.GetInsuredNo() & user.GetInsuranceNo() & user.GetServiceMonth()
    End Function

    ''' <summary>
    ''' 請求先保険者に軽減額を請求する負担額対象者か
    ''' </summary>
    Private Shared Function IsReduced(ByVal user As UserPromotion) As Boolean
        ' Both conditions must hold: a positive reduction and a non-empty claim insurance number.
        ' GetClaimInsuranceNo must not return Nothing, or Equals throws.
        Return user.GetAmountReductionTotal() > 0 AndAlso Not user.GetClaimInsuranceNo().Equals(String.Empty)
    End Function

#End Region

End Class
