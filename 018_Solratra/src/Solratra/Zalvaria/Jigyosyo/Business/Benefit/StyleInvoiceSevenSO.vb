' Wraps one invoice of the style handled here around a basic-info object and a detail collection,
' so a caller can build it fresh or reload it from the database, edit its detail and total lines,
' run calculations and checks, and then save, delete or export it as CSV lines. The basicInvoice
' field supplies the user, office, service month and style number that most detail, total and
' public-expense operations receive, so it has to be set before they run. Loading and saving both
' go through three DAOs in a fixed order: basic info, detail lines, totals. Save and delete each
' use one transaction per call and close the connection in every case, while the reload
' constructor reads without a transaction. Applicable public expenses are found by combining the
' user's registered public expenses with the office's services for the month.
Imports Solratra.Zalvaria.Jigyosyo.Business.Invoice
Imports Solratra.Zalvaria.Jigyosyo.Business.Invoice.DAO
Imports Solratra.Zalvaria.Jigyosyo.Business.Invoice.TO
Imports Solratra.Zalvaria.Jigyosyo.Business.Ledger.MOffice.TO
Imports Solratra.Zalvaria.Jigyosyo.Business.Ledger.MUser
Imports Solratra.Zalvaria.Jigyosyo.Business.Ledger.MUser.TO
Imports Solratra.Zalvaria.Jigyosyo.Business.Master
Imports Solratra.Zalvaria.Jigyosyo.Business.Master.TO
Imports Solratra.Zalvaria.Jigyosyo.Business.ControlMaster
Imports Solratra.Zalvaria.Jigyosyo.Business.ControlMaster.TO
Imports Solratra.Zalvaria.Jigyosyo.DAO
Imports Solratra.Zalvaria.Jigyosyo.Util
Imports Solratra.Zalvaria.Jigyosyo.Util.Logger
Imports Solratra.Zalvaria.Jigyosyo.Util.Resource
Imports Solratra.Zalvaria.Jigyosyo.Business.Benefit.TO

Namespace Solratra.Zalvaria.Jigyosyo.Business.Benefit

    ''' <summary>
    ''' The parameterless constructor leaves both basicInvoice and detailInvoice as Nothing, so any
    ''' member that touches them fails until they are assigned; the other two constructors fill both
    ''' fields.
    ''' </summary>
    Public Class StyleInvoiceSevenSO
        Implements IStyleInvoiceSevenSO

#Region "メンバー"

        '基本情報
        Protected basicInvoice As BasicInfo

        '明細情報
        Protected detailInvoice As IDetailInfoInvoice

        '施設コード管理
        Protected identification As IdentificationNo

#End Region

#Region "コンストラクタ"

        '引数なしコンストラクタ
        Public Sub New()
        End Sub

        '通常提供コンストラクタ（16:7請求書）
        Public Sub New(ByVal serviceYmm As String, ByVal invoiceYmmSeqNo As Integer, ByVal styleNo As String, _
                       ByVal info As InvoiceSevenSOCreationUser, _
                       ByVal user As User)
            ' Builds the basic info for a new invoice from the user and service month, then
            ' applies the sequence number, the style number and a care-state code derived from the
            ' user's insurance start date, end date and care state kind code. Nothing is read from
            ' the database, and the detail collection starts with no details or totals.
            basicInvoice = New BasicInfo(user, serviceYmm)
            basicInvoice.SetInvoiceYmmSeqNo(invoiceYmmSeqNo)
            basicInvoice.SetStyleNo(styleNo)
            basicInvoice.SetCareStateCode(info.GetUserInsuranceStartYmd(), info.GetUserInsuranceEndYmd(), info.GetCareStateKaindCode())
            detailInvoice = New DetailInfoInvoice()

        End Sub

        '再表示コンストラクタ（16:7請求書）
        Public Sub New(ByVal info As InvoiceSevenSOResult, ByVal user As User)
            ' One connection serves all three reads and is closed in Finally whether loading
            ' succeeds or throws. A DAOException or BusinessException propagates to the caller, so
            ' the constructor does not complete and no partly built object is handed back.
            Dim conn As IDbConnection = ConnectionFactory.GetOpenConnection()

            Try
                'サービス提供年月の取得方法

                Dim basic As New BasicInfo(user, info.GetServiceMonth())
                ' This object is only the lookup key for the DAO reads below, which is why month,
                ' sequence number and style number are set explicitly here.
                basic.SetServiceYmm(info.GetServiceMonth())
                basic.SetInvoiceYmmSeqNo(info.GetInvoiceYmmSeqNo())
                basic.SetStyleNo(info.GetStyleNo())

                '明細情報クラスを生成
                detailInvoice = New DetailInfoInvoice()

                '基本情報を展開
                Dim RDao As IBasicInfoInvoiceDAO = InvoiceDAOFactory.GetBasicInfoInvoiceDAO()
                ' basicInvoice is replaced by whatever the DAO returns for the key. Everything
                ' after this line, including GetUserPublicExpenseList and the enterprise-service
                ' lookups, reads the loaded object, so this call must stay before them.
                basicInvoice = RDao.FindBasicInvoice(conn, basic)

                '公費情報取得
                Dim rList As IList = basicInvoice.GetBasicPublicExpenseList
                ' Each stored public expense gets its own-burden amount refreshed from the user's
                ' currently applicable public expenses, matched on both law number and defrayer
                ' number. The first match wins, and a stored expense with no match keeps the
                ' amount it was loaded with.
                For Each rBasic As BasicPublicExpense In rList
                    Dim userPublicExpenseList As IList = GetUserPublicExpenseList()
                    For Each rUser As UserPublicExpense In userPublicExpenseList
                        If rBasic.GetLawNo.Equals(rUser.GetPublicExpense.GetLawNo) AndAlso rBasic.GetDefrayerNo.Equals(rUser.GetDefrayerNo) Then
                            rBasic.SetOwnBurdenAmount(rUser.GetOwnBurdenAmount)
                            Exit For
                        End If
                    Next
                Next

                '明細情報を取得する
                Dim invoiceDao As IDetailInfoInvoiceDAO = InvoiceDAOFactory.GetDetailInfoInvoiceDAO()
                ' Detail rows are read with the key object built above, whereas totals below are
                ' read with the loaded basicInvoice.
                Dim detailList As IList = invoiceDao.FindDetailInvoice(conn, basic)

                '事業所詳細単位を設定
                For Each detail As DetailInfo In detailList
                    ' Resolves the enterprise service for each detail by trying up to three area
                    ' keys in order: the detail's own user address unless it is "000000" or empty,
                    ' then the invoice's insurance number, then "000000". For example, a detail
                    ' with address "000000" skips the first lookup; if nothing is found for the
                    ' insurance number either, the "000000" entry is used.
                    Dim master As ServiceMaster = ServiceMaster.GetInstance()
                    Dim cs As EnterpriseService = Nothing
                    If Not (detail.GetUserAddress.Equals("000000") OrElse detail.GetUserAddress.Equals("")) Then
                        cs = master.GetEnterpriseService(detail.GetServiceKindCode(), detail.GetServiceItemCode(), basicInvoice.GetServiceYmm(), detail.GetUserAddress)
                    End If
                    If cs Is Nothing Then
                        cs = master.GetEnterpriseService(detail.GetServiceKindCode(), detail.GetServiceItemCode(), basicInvoice.GetServiceYmm(), basicInvoice.GetInsuranceNo)
                        If cs Is Nothing Then
                            cs = master.GetEnterpriseService(detail.GetServiceKindCode(), detail.GetServiceItemCode(), basicInvoice.GetServiceYmm(), "000000")
                        End If
                    End If

                    ' A detail whose service kind code and item code resolve under none of the
                    ' three keys aborts the whole reload with BSN046, which names both codes.
                    If cs Is Nothing Then
                        Throw New BusinessException( _
                            ErrorMessageResource.GetInstance().GetMessage("BSN046", _
                                New String() {detail.GetServiceKindCode(), _
                                detail.GetServiceItemCode()}), New Exception())
                    End If

                    detail.SetCareService(cs)

                    ' Details go in through AddDetailNoCheck, the same call AddDetailInfo uses, in
                    ' the order the DAO returned them.
                    detailInvoice.AddDetailNoCheck(detail)
                Next

                '合計情報を取得する
                Dim totalDao As ITotalInfoInvoiceDAO = InvoiceDAOFactory.GetTotalInfoInvoiceDAO()
                ' Stored totals are added only after every detail, so the collection holds both
                ' kinds of line before any caller recalculates or exports.
                Dim totalList As IList = totalDao.FindTotalInvoice(conn, basicInvoice)

                For Each total As TotalInfo In totalList
                    detailInvoice.AddTotal(total)
                Next
            Catch e As DAO.DAOException
                Throw e
            Catch e As BusinessException
                Throw e
            Finally
                If conn IsNot Nothing Then
                    conn.Close()
                End If
            End Try
        End Sub

#End Region

#Region "ゲッター"

        ''' <summary>サービス提供年月を取得する。</summary>
        ''' <returns>サービス提供年月</returns>
        ''' <remarks></remarks>
        Public Function GetServiceMonth() As String Implements IStyleInvoiceSevenSO.GetServiceMonth
            Return basicInvoice.GetServiceYmm()
        End Function

#End Region

#Region "セーブ"

        ''' <summary>請求書7を保存する。</summary>
        ''' <remarks></remarks>
        Friend Sub SaveStyle() Implements IStyleInvoiceSevenSO.SaveStyle
            ' SaveStyle is the Friend entry point; it adds nothing beyond SaveStyleInvoice and
            ' lets its BusinessException propagate.
            Try
                SaveStyleInvoice()
            Catch e As BusinessException
                Throw e
            End Try
        End Sub

#End Region

#Region "デリート"

        ''' <summary>請求書７の事業所における居宅保険請求を削除する</summary>
        ''' <param name="info">対象請求書</param>
        ''' <param name="user">利用者</param>
        ''' <remarks></remarks>
        Friend Sub DeleteStyle(ByVal info As InvoiceSevenSOResult, ByVal user As User) Implements IStyleInvoiceSevenSO.DeleteStyle

            ' Deletes the basic, detail and total rows of the invoice identified by service month,
            ' sequence number and style number in one transaction. Either all three deletions
            ' commit or, on any exception, the transaction is rolled back. A DAOException passes
            ' through unchanged; any other exception is logged and wrapped as BusinessException
            ' BSN001.
            Dim conn As IDbConnection = ConnectionFactory.GetOpenConnection()
            Dim tran As IDbTransaction = Nothing
            Try
                tran = conn.BeginTransaction()

                ' This overwrites the instance's own basicInvoice with a key-only BasicInfo, so
                ' after a delete the object no longer holds the basic info it had loaded.
                basicInvoice = New BasicInfo(user, info.GetServiceMonth())
                basicInvoice.SetInvoiceYmmSeqNo(info.GetInvoiceYmmSeqNo())
                basicInvoice.SetStyleNo(info.GetStyleNo())

                '基本情報を削除する
                Dim basicDao As IBasicInfoInvoiceDAO = InvoiceDAOFactory.GetBasicInfoInvoiceDAO()
                basicDao.DeleteBasicInvoice(tran, basicInvoice)

                '明細情報を削除する
                Dim detailDao As IDetailInfoInvoiceDAO = InvoiceDAOFactory.GetDetailInfoInvoiceDAO()
                detailDao.DeleteDetailInvoice(tran, basicInvoice)

                '合計情報を削除する
                Dim totalDao As ITotalInfoInvoiceDAO = InvoiceDAOFactory.GetTotalInfoInvoiceDAO()
                totalDao.DeleteTotalInvoice(tran, basicInvoice)

                tran.Commit()
            Catch e As DAO.DAOException
                If tran IsNot Nothing Then
                    tran.Rollback()
                End If
                Throw e
            Catch e As Exception
                If tran IsNot Nothing Then
                    tran.Rollback()
                End If
                LogUtil.WriteLog(e, Me)
                Throw New BusinessException(ErrorMessageResource.GetInstance().GetMessage("BSN001"), e)
            Finally
                If conn IsNot Nothing Then
                    conn.Close()
                End If
            End Try

        End Sub

#End Region

#Region "各種数量管理"

        ''' <summary>
        ''' 公費情報を取得する
        ''' </summary>
        ''' <returns>公費ごとの一覧</returns>
        ''' <remarks></remarks>
        Public Function GetUserPublicExpenseList() As IList Implements IStyleInvoiceSevenSO.GetUserPublicExpenseList
            ' Returns the user's public expenses for the service month that the office's
            ' qualifying services can use, kept in the order of the user's list. An empty list
            ' comes back when the user has no public expenses for the month or when no office
            ' service qualifies.
            Try
                '公費決定list
                Dim rList As IList = New ArrayList
                Dim rUserList As IList = basicInvoice.GetUser.GetUserPublicExpenses(GetServiceMonth)

                Dim itemList As IList = New ArrayList
                If rUserList.Count = 0 Then
                    Return itemList
                End If
                For Each rUser As UserPublicExpense In rUserList
                    itemList.Add(rUser.GetPublicExpense())
                Next

                ' Office services for the month and style are reduced to service kinds. Only a
                ' service with kind code "AF" on style "28" contributes, so for every other style
                ' serviceKindCodes stays empty.
                Dim list As IList = basicInvoice.GetOffice.GetOfficeServices(GetServiceMonth, basicInvoice.GetStyleNo())

                Dim serviceKindCodes As IList = New ArrayList()

                For Each rOffice As OfficeService In list
                    If rOffice.GetServiceKindCode().Equals("AF") _
                     And basicInvoice.GetStyleNo().Equals("28") Then
                        serviceKindCodes.Add(ServiceKindMaster.GetInstance().GetServiceKind(rOffice.GetServiceKindCode(), GetServiceMonth, basicInvoice.GetStyleNo()))
                    End If
                Next

                '事業所サービスが１件でもある場合、公費の情報を取得する

                If serviceKindCodes.Count > 0 Then
                    ' For each usable public expense, scans the user's list from position j onward
                    ' for the first entry with the same law number. j advances past every
                    ' inspected entry, matched or not, so each user entry is considered at most
                    ' once and later expenses only look further down the list. Example: with user
                    ' list [A, B, C] and usable [B, C], the search for B skips A and matches B,
                    ' leaving j at 2; the search for C starts at index 2 and matches C, giving [B,
                    ' C].
                    Dim publicServiceKinds As IList = ServiceKindMaster.GetInstance().GetUsablePublicExpenses(itemList, serviceKindCodes)
                    Dim j As Integer = 0
                    For Each rPublic As PublicExpense In publicServiceKinds
                        For i As Integer = j To rUserList.Count - 1
                            Dim rUser As UserPublicExpense = rUserList(i)
                            If rPublic.GetLawNo.Equals(rUser.GetPublicExpense().GetLawNo()) Then
                                rList.Add(rUser)
                                j += 1
                                Exit For
                            End If
                            j += 1
                        Next
                    Next
                End If
                Return rList
            Catch e As BusinessException
                Throw e
            End Try
        End Function

        ''' <summary>
        ''' 引数の介護サービスコードに該当する事業所サービスを取得する。
        ''' </summary>
        ''' <param name="serviceKindCode">サービス種類コード</param>
        ''' <returns>事業所サービスList</returns>
        ''' <remarks></remarks>
        Public Function GetUsePublicExpenseServiceList(ByVal serviceKindCode As String) As IList Implements IStyleInvoiceSevenSO.GetUsePublicExpenseServiceList
            ' Returns one entry per public-expense slot, 1 through
            ' DetailInfo.PublicExpenseMaxCount, so a caller can read slot i at index i-1. A slot
            ' with no basic public expense, or with no service found for the given service kind
            ' code, gets a new empty PublicExpenseService as a placeholder rather than being
            ' skipped.
            Try
                '初期化

                Dim list As IList = New ArrayList()

                For i As Short = 1 To DetailInfo.PublicExpenseMaxCount
                    Dim publicExpense As BasicPublicExpense = basicInvoice.GetBasicPublicExpense(i)
                    Dim cs As PublicExpenseService = Nothing

                    If publicExpense IsNot Nothing Then
                        cs = detailInvoice.GetPublicExpenseService(publicExpense, basicInvoice, serviceKindCode)
                    End If

                    If cs Is Nothing Then
                        list.Add(New PublicExpenseService())
                    Else
                        list.Add(cs)
                    End If
                Next
                Return list
            Catch e As BusinessException
                Throw e
            End Try
        End Function

#End Region

#Region "ゲッター・セッター・インサート・アップデート"

        ''' <summary>
        ''' 基本情報を取得する
        ''' </summary>
        ''' <returns>基本情報オブジェクト</returns>
        ''' <remarks></remarks>
        Public Function GetBasicInfo() As BasicInfo Implements IStyleInvoiceSevenSO.GetBasicInfo
            Return basicInvoice.Clone()
        End Function

        ''' <summary>
        ''' 基本情報をセットする
        ''' </summary>
        ''' <param name="basic">基本情報オブジェクト</param>
        ''' <remarks></remarks>
        Public Sub SetBasicInfo(ByVal basic As BasicInfo) Implements IStyleInvoiceSevenSO.SetBasicInfo
            ' Stores the result of Clone on the argument rather than the argument itself;
            ' afterward this basic info is the context passed to every detail and total operation.
            basicInvoice = basic.Clone
        End Sub

        ''' <summary>
        ''' 明細情報を追加する
        ''' </summary>
        ''' <param name="detail">明細情報オブジェクト</param>
        ''' <remarks></remarks>
        Public Sub AddDetailInfo(ByVal detail As DetailInfo) Implements IStyleInvoiceSevenSO.AddDetailInfo
            detailInvoice.AddDetailNoCheck(detail)
        End Sub

        ''' <summary>
        ''' 明細情報を更新する
        ''' </summary>
        ''' <param name="detail">明細情報オブジェクト</param>
        ''' <remarks></remarks>
        Public Sub UpdateDetailInfo(ByVal detail As DetailInfo) Implements IStyleInvoiceSevenSO.UpdateDetailInfo
            detailInvoice.UpdateDetail(detail, basicInvoice)
        End Sub

        ''' <summary>
        ''' 明細情報を削除する
        ''' </summary>
        ''' <param name="detail">明細情報オブジェクト</param>
        ''' <remarks></remarks>
        Public Sub RemoveDetailInfo(ByVal detail As DetailInfo) Implements IStyleInvoiceSevenSO.RemoveDetailInfo
            detailInvoice.RemoveDetail(detail)
        End Sub

        ''' <summary>
        ''' 明細情報一覧を取得する
        ''' </summary>
        ''' <returns>明細情報List</returns>
        ''' <remarks></remarks>
        Public Function GetDetailInfoList() As IList Implements IStyleInvoiceSevenSO.GetDetailInfoList
            Return detailInvoice.GetDetailList()
        End Function

        ''' <summary>
        ''' 事業所サービス一覧を全て消す
        ''' </summary>
        ''' <remarks></remarks>
        Public Sub RemoveAllDetailInfo() Implements IStyleInvoiceSevenSO.RemoveAllDetailInfo
            detailInvoice.RemoveAllDetail()
        End Sub

        ''' <summary>
        ''' 明細チェック処理を行う。
        ''' </summary>
        ''' <remarks></remarks>
        Public Sub CheckDetailList() Implements IStyleInvoiceSevenSO.CheckDetailList
            detailInvoice.CheckDetailList(basicInvoice)
        End Sub

#End Region

#Region "計算処理"

        ''' <summary>
        ''' 現在の明細情報より合計情報を計算し、セットする
        ''' </summary>
        ''' <remarks></remarks>
        Public Function CreateTotalInfo() As IList Implements IStyleInvoiceSevenSO.CreateTotalInfo
            Return detailInvoice.CalcDetail(basicInvoice)
        End Function
#End Region

#Region "合計情報操作（特定の事業所のみの場合に使用）"
        ''' <summary>
        ''' 合計情報を取得する
        ''' </summary>
        ''' <param name="serviceCode">サービス種類コード</param>
        ''' <returns>合計情報オブジェクト</returns>
        ''' <remarks></remarks>
        Public Function GetTotalInfo(ByVal serviceCode As String) As TotalInfo Implements IStyleInvoiceSevenSO.GetTotalInfo
            Return detailInvoice.GetTotal(serviceCode)
        End Function

#End Region

#Region "合計情報操作（通常）"

        ''' <summary>
        ''' 合計情報を取得する
        ''' </summary>
        ''' <returns>合計情報オブジェクトList</returns>
        ''' <remarks></remarks>
        Public Function GetTotalInfoList() As IList Implements IStyleInvoiceSevenSO.GetTotalInfoList
            Return detailInvoice.GetTotalList
        End Function

        ''' <summary>
        ''' 合計情報を更新する
        ''' </summary>
        ''' <param name="total">合計情報オブジェクト</param>
        ''' <remarks></remarks>
        Public Sub UpdateTotalInfo(ByVal total As TotalInfo) Implements IStyleInvoiceSevenSO.UpdateTotalInfo
            detailInvoice.UpdateSOTotal(total)
        End Sub

        ''' <summary>
        ''' 合計情報を全て削除する
        ''' </summary>
        ''' <remarks></remarks>
        Public Sub RemoveAllTotalInfo() Implements IStyleInvoiceSevenSO.RemoveAllTotalInfo
            detailInvoice.RemoveAllTotal()
        End Sub

#End Region

#Region "計算回り"

        ''' <summary>
        ''' 合計情報に関する計算を行う（合計情報を返す）
        ''' </summary>
        ''' <param name="total">計算対象の合計情報</param>
        ''' <param name="syoguksn">療養通所介護情報</param>
        ''' <returns>計算を行った合計情報オブジェクト</returns>
        ''' <remarks>サービス単価、合計単位数などを計算する</remarks>
        Public Function CalcTotalInfo( _
          ByVal total As TotalInfo, _
          ByVal syoguksn As DetailInfo) As TotalInfo Implements IStyleInvoiceSevenSO.CalcTotalInfo
            '計算する
            Dim serviceKind As TotalInfo = detailInvoice.CalcTotal( _
                total, basicInvoice, 0, Nothing, Nothing, Nothing, syoguksn)

            '計算した合計情報を取得して返す
            Return detailInvoice.GetTotal(serviceKind.GetServiceKindCode)
        End Function

#End Region

#Region "チェック回り"

        ''' <summary>
        ''' 利用者プロファイルから取得できる単位数と同じかどうかの確認
        ''' </summary>
        ''' <remarks></remarks>
        Public Sub CheckTotalServiceUnitage() Implements IStyleInvoiceSevenSO.CheckTotalServiceUnitage
            detailInvoice.CheckTotalServiceUnitage(basicInvoice)
        End Sub

        ''' <summary>
        ''' 利用者負担額・合計額をチェックする
        ''' </summary>
        ''' <remarks></remarks>
        Public Sub CheckUsePublicExpense() Implements IStyleInvoiceSevenSO.CheckUsePublicExpense
            ' Checks each public-expense slot in turn: at least one total must carry a positive
            ' unit price, trading-volume unit price, amount claimed or trading-volume amount
            ' claimed for that slot, or an InvoiceException BSN025 is thrown with the slot number.
            ' The loop stops at the first slot whose law number is empty, so later slots are never
            ' checked. Example: with law numbers in slots 1 and 2 and slot 3 empty, if no total
            ' has a positive slot-2 value the message carries "2", and slot 3 ends the check.
            Try
                Dim total As IList = detailInvoice.GetTotalList()
                For i As Short = 1 To DetailInfo.PublicExpenseMaxCount
                    If basicInvoice.GetLawNo(i).Equals(String.Empty) Then
                        Return
                    End If

                    Dim flag As Boolean = False

                    '利用者負担額があるかどうか
                    For Each tInfo As TotalInfo In total
                        If tInfo.GetPublicExpenseUnitPrice(i) > 0 _
                 OrElse tInfo.GetPublicExpenseTradingVolumeUnitPrice(i) > 0 _
                 OrElse tInfo.GetPublicExpenseAmountClaimed(i) > 0 _
                 OrElse tInfo.GetPublicExpenseTradingVolumeAmountClaimed(i) > 0 Then
                            flag = True
                            Exit For
                        End If
                    Next

                    If Not flag Then
                        Throw New InvoiceException(ErrorMessageResource.GetInstance().GetMessage("BSN025", New String() {i.ToString()}), New Exception)
                    End If
                Next
            Catch e As InvoiceException
                Throw e
            Catch e As BusinessException
                Throw e
            End Try
        End Sub

#End Region

#Region "合計データを取得する(CSV)"

        ''' <summary>
        ''' 合計情報クラスを作成し、返す
        ''' </summary>
        ''' <returns>合計情報クラス</returns>
        ''' <remarks>設定されて状態にある事業所サービス、事業所サービス詳細より
        ''' 合計情報クラスを作成する</remarks>
        Public Function GetTotalCollection() As TotalCollection Implements IStyleInvoiceSevenSO.GetTotalCollection
            ' Builds the invoice-level totals by summing every total line. Law numbers are copied
            ' per slot first, and then each insurance amount is accumulated once per line and each
            ' public-expense amount once per line and slot.
            Dim tColl As New TotalCollection(GetBasicInfo().GetStyleNo())

            Dim total As IList = GetTotalInfoList()

            For i As Short = 1 To DetailInfo.PublicExpenseMaxCount
                tColl.SetLawNo(basicInvoice.GetLawNo(i), i)
            Next

            For Each tInfo As TotalInfo In total

                '各計
                tColl.SetUnitNumberTotal(tColl.GetUnitNumberTotal + tInfo.GetTotalUnitage)
                tColl.SetAmountClaimed(tColl.GetAmountClaimed + tInfo.GetInsuranceAmountClaimed)
                tColl.SetUserWeightedAmount(tColl.GetUserWeightedAmount + tInfo.GetInsuranceUserWeightedAmount)
                ' Cost is truncated per total line, not once on the grand total. For example, 1234
                ' units at unit price 1072 give 1234 × 1072 / 100 = 13228.48, which is floored to
                ' 13228 before being added.
                tColl.SetCostAmountTotal(tColl.GetCostAmountTotal + CLng(Math.Floor(tInfo.GetTotalUnitage * tInfo.GetUnitPrice / 100)))
                tColl.SetTradingVolumeUnitNumberTotal(tColl.GetTradingVolumeUnitNumberTotal + tInfo.GetInsuranceTradingVolumeUnitPrice)
                tColl.SetTradingVolumeAmountClaimed(tColl.GetTradingVolumeAmountClaimed + tInfo.GetInsuranceTradingVolumeAmountClaimed)
                tColl.SetTradingVolumeUserWeightedAmount(tColl.GetTradingVolumeUserWeightedAmount + tInfo.GetInsuranceTradingVolumeUserWeightedAmount)

                ' The inner loop adds each line's slot-i values into slot i of the collection, so
                ' slot numbering has to agree between TotalInfo and TotalCollection.
                For i As Short = 1 To DetailInfo.PublicExpenseMaxCount
                    'CSVに出力される項目の計を取得
                    tColl.SetPublicExpenseUnitNumberTotal(tColl.GetPublicExpenseUnitNumberTotal(i) + tInfo.GetPublicExpenseUnitPrice(i), i)
                    tColl.SetPublicExpenseAmountClaimed(tColl.GetPublicExpenseAmountClaimed(i) + tInfo.GetPublicExpenseAmountClaimed(i), i)
                    tColl.SetPublicExpenseUserWeightedAmount(tColl.GetPublicExpenseUserWeightedAmount(i) + tInfo.GetPublicExpenseUserWeightedAmount(i), i)

                    tColl.SetTradingVolumePublicExpenseUnitNumberTotal(tColl.GetTradingVolumePublicExpenseUnitNumberTotal(i) + tInfo.GetPublicExpenseTradingVolumeUnitPrice(i), i)
                    tColl.SetTradingVolumePublicExpenseAmountClaimed(tColl.GetTradingVolumePublicExpenseAmountClaimed(i) + tInfo.GetPublicExpenseTradingVolumeAmountClaimed(i), i)
                    tColl.SetTradingVolumePublicExpensePersonUserWeightedAmount(tColl.GetTradingVolumePublicExpensePersonUserWeightedAmount(i) + tInfo.GetPublicExpenseTradingVolumeUserWeightedAmount(i), i)
                Next
            Next

            Return tColl
        End Function

        ''' <summary>
        ''' 基本情報・事業所サービス・事業所サービス詳細各情報のCSV出力データを返す
        ''' </summary>
        ''' <returns>CSV出力データのIList</returns>
        ''' <remarks></remarks>
        Public Function GetCSVData() As System.Collections.IList Implements IStyleInvoiceSevenSO.GetCSVData

            ' Produces CSV lines in a fixed order: one basic header line, then one line per
            ' detail, then one line per total. Each line starts with the identification number and
            ' the record kind code, followed by the same basic CSV header text.
            Const DEFAULT_LONG As String = "0"

            Dim result As IList = New ArrayList

            Dim defaultLong As String = DEFAULT_LONG
            ' defaultLong becomes "1" only for style "09" with a service month of 201204 or later,
            ' compared as a number after CInt, so "201203" keeps "0". Because And does not
            ' short-circuit, CInt runs for every style, and the service month therefore has to
            ' convert to an integer.
            If basicInvoice.GetStyleNo().Equals("09") And CInt(GetServiceMonth()) >= 201204 Then
                defaultLong = "1"
            End If

            Dim iNo As String = String.Empty
            If defaultLong = "1" Then
                '9:4特有の処理
                iNo = "7195"
            Else
                iNo = ControlMaster.IdentificationNoMaster.GetInstance().GetIdentificationNoFromStyleNo(basicInvoice.GetStyleNo(), GetServiceMonth).GetNo()
            End If

            ' Only the three identification numbers listed go on, converted to their CSV form for
            ' use as the prefix of every line; any other number ends the export with an empty
            ' list.
            Select Case iNo
                Case "7113", "71R1", "8171"
                    iNo = CSVUtil.ToCSV(iNo)

                Case Else
                    Return result
            End Select

            '基本・合計項目を取得する
            Dim basicValue As String = basicInvoice.GetCSVHeader()
            ' The total collection is built from the current total list, so totals must be in
            ' place before export for the header line to carry their sums.
            Dim tColl As TotalCollection = GetTotalCollection()

            '基本情報のヘッダ情報を返す
            Dim csvValue As String = iNo & CSVUtil.ToCSV(basicInvoice.GetRecordKindCode) _
                                           & basicValue _
                                           & basicInvoice.GetCSVData() _
                                           & tColl.GetCSVData(basicInvoice.GetUser)

            result.Add(csvValue)

            '明細情報
            Dim detailInfoList As IList = detailInvoice.GetDetailList()
            For Each detail As DetailInfo In detailInfoList
                ' On style "28" each detail is exported through InvoiceSevenDetailInfoSOConsult's
                ' GetCSVData. The assignment is a runtime conversion, so every detail in the list
                ' has to be of that type or the export throws.
                If GetBasicInfo().GetStyleNo().Equals("28") Then
                    ' 16:7請求書のおいては事業所サービス詳細項目を出力する
                    Dim detailSODetail As InvoiceSevenDetailInfoSOConsult = detail
                    result.Add(iNo & CSVUtil.ToCSV(detail.GetRecordKindCode) _
                                    & basicValue _
                                    & detailSODetail.GetCSVData(basicInvoice.GetServiceYmm(), _
                                                                GetBasicInfo().GetStyleNo()))
                Else
                    result.Add(iNo & CSVUtil.ToCSV(detail.GetRecordKindCode) _
                                    & basicValue _
                                    & detail.GetCSVData(basicInvoice.GetServiceYmm(), GetBasicInfo().GetStyleNo()))
                End If

            Next
            '事業所サービス情報を取得しcsvデータを追加する
            Dim sList As IList = detailInvoice.GetTotalList
            ' Totals are written after all details, each in its own CSV form for the current
            ' style.
            For Each total As TotalInfo In sList
                result.Add(iNo & CSVUtil.ToCSV(total.GetRecordKindCode) _
                                & basicValue _
                                & total.GetCSVData(GetBasicInfo().GetStyleNo()))
            Next
            Return result
        End Function

#End Region

#Region "データベース操作"

        '１６：７請求書情報を保存する
        Private Sub SaveStyleInvoice()

            '基本情報を保存する
            Dim conn As IDbConnection = ConnectionFactory.GetOpenConnection()
            ' Inserts basic info, then details, then totals inside one transaction, and commits
            ' only after all three succeed; the detail and total inserts both receive
            ' detailInvoice and basicInvoice. Failures are handled as in DeleteStyle: the
            ' transaction is rolled back if it was begun, a DAOException is rethrown as is,
            ' anything else is logged and wrapped as BusinessException BSN001, and the connection
            ' is always closed.
            Dim tran As IDbTransaction = Nothing

            Try
                tran = conn.BeginTransaction()

                '基本情報
                Dim basicDao As IBasicInfoInvoiceDAO = InvoiceDAOFactory.GetBasicInfoInvoiceDAO()
                basicDao.InsertBasicInvoice(tran, basicInvoice)

                '明細情報(各総量情報を除く)保存する
                Dim detailDao As IDetailInfoInvoiceDAO = InvoiceDAOFactory.GetDetailInfoInvoiceDAO()
                detailDao.InsertDetailInvoice(tran, detailInvoice, basicInvoice)

                '合計情報を保存する
                Dim totalDao As ITotalInfoInvoiceDAO = InvoiceDAOFactory.GetTotalInfoInvoiceDAO()
                totalDao.InsertTotalInvoice(tran, detailInvoice, basicInvoice)

                tran.Commit()
            Catch daoE As DAO.DAOException
                If tran IsNot Nothing Then
                    tran.Rollback()
                End If
                Throw daoE
            Catch e As Exception
                If tran IsNot Nothing Then
                    tran.Rollback()
                End If
                LogUtil.WriteLog(e, Me)
                Throw New BusinessException(ErrorMessageResource.GetInstance().GetMessage("BSN001"), e)
            Finally
                If conn IsNot Nothing Then
                    conn.Close()
                End If
            End Try
        End Sub

#End Region

#Region "印刷処理に必要な関数"

        ''' <summary>
        ''' 明細情報IListを返す
        ''' </summary>
        ''' <returns>IList</returns>
        ''' <remarks>印刷処理に必要な関数</remarks>
        Public Function GetPrintDetailInfoList() As IList Implements IStyleInvoiceSevenSO.GetPrintDetailInfoList
            Return detailInvoice.GetPrintDetailInfoList
        End Function

        Public Function GetResidenceDetailInfoList() As IList Implements IStyleInvoiceSevenSO.GetResidenceDetailInfoList
            Return detailInvoice.GetResidenceList
        End Function

#End Region

#Region "総合事業サービスコード変更に伴う変更"

        ''' <summary>
        ''' 合計情報オブジェクトとそのリストを取得する
        ''' </summary>
        ''' <param name="total">旧サービス（対象）の合計情報オブジェクト</param>
        ''' <param name="totalList">合計情報リスト</param>
        ''' <remarks></remarks>
        Public Sub UpdateNewSOTotal(ByVal total As TotalInfo, ByVal totalList As IList) Implements IStyleInvoiceSevenSO.UpdateNewSOTotal
            detailInvoice.UpdateNewSOTotal(total, totalList)
        End Sub

#End Region

    End Class

End Namespace
