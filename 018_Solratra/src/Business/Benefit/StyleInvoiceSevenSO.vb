' Holds one invoice record of a style as a basic-info object plus a detail container
' (detailInvoice) that also keeps the totals, and offers loading, editing, checks, aggregation,
' CSV export, and transactional save and delete over them. One constructor builds an empty record
' for a new entry from service month, sequence number, style number and care state. The other
' loads the stored basic, detail and total rows over one connection and attaches a service master
' entry to each detail. Most members delegate to detailInvoice and pass basicInvoice along, so
' both must be assigned before they are called. GetTotalCollection and GetCSVData read whatever
' totals the container currently holds, so totals should be current before exporting.
#Region "名称空間の取り込み"

Imports Business.Invoice
Imports Business.Invoice.TO
Imports Business.Invoice.DAO
Imports Business.Benefit.TO
Imports DAO
Imports Business.Ledger.MUser.TO
Imports Business.ControlMaster.TO
Imports Business.ControlMaster
Imports Business.Ledger.MOffice.TO
Imports Business.Master.TO
Imports Business.Master

#End Region

Namespace Business.Benefit
    ''' <summary>
    ''' The factory creates this class only for style number "28". The parameterless constructor
    ''' leaves basicInvoice and detailInvoice Nothing, so members that dereference them need them
    ''' assigned first.
    ''' </summary>
    Public Class StyleInvoiceSevenSO
        Implements IStyleInvoiceSevenSO

#Region "データメンバ定義"
        '' =================基本情報データメンバ=================
        ''' <summary>
        ''' 基本情報TOクラス
        ''' </summary>
        ''' <remarks></remarks>
        Protected basicInvoice As Business.Invoice.TO.BasicInfo

        '' =================明細情報データメンバ=================
        ''' <summary>
        ''' 明細情報TOクラス
        ''' </summary>
        ''' <remarks></remarks>
        Protected detailInvoice As Business.Invoice.TO.IDetailInfoInvoice

        '' =================識別コードデータメンバ=================
        ''' <summary>
        ''' 識別コードTOクラス
        ''' </summary>
        ''' <remarks></remarks>
        Protected identification As IdentificationNo
#End Region

#Region "コンストラクタ"
        ''' <summary>
        ''' デフォルトコンストラクタ
        ''' </summary>
        ''' <remarks></remarks>
        Public Sub New()

        End Sub

        ''' <summary>
        ''' ユーザ書庫―スタイル作成時のコンストラクタ
        ''' </summary>
        ''' <param name="serviceYmm">提供年月</param>
        ''' <param name="invoiceYmmSeqNo">請求年月枝番</param>
        ''' <param name="styleNo">スタイル</param>
        ''' <param name="info">ユーザ書庫情報</param>
        ''' <param name="user">ユーザ</param>
        ''' <remarks></remarks>
        Public Sub New(ByVal serviceYmm As String, ByVal invoiceYmmSeqNo As Integer, ByVal styleNo As String, _
                       ByVal info As InvoiceSevenSOCreationUser, ByVal user As User)

            '基本情報クラスの生成
            Me.basicInvoice = New Business.Invoice.TO.BasicInfo(user, serviceYmm)

            '請求年月枝番をセット
            Me.basicInvoice.SetInvoiceYmmSeqNo(invoiceYmmSeqNo)

            'スタイル区分をセットする
            Me.basicInvoice.SetStyleNo(styleNo)

            '要介護・要支援状態区分をセットする
            Me.basicInvoice.SetCareStateCode(info.GetUserInsuranceStartYmd, _
                                          info.GetUserInsuranceEndYmd, _
                                          info.GetCareStateKaindCode)

            '明細情報クラスの生成
            Me.detailInvoice = New Business.Invoice.TO.DetailInfoInvoice()

        End Sub

        ''' <summary>
        ''' ユーザ書庫作成時のコンストラクタ
        ''' </summary>
        ''' <param name="info">ユーザ書庫情報</param>
        ''' <param name="user">ユーザ情報</param>
        ''' <remarks></remarks>
        Public Sub New(ByVal info As InvoiceSevenSOResult, ByVal user As User, Optional ByVal printFlag As Boolean = False)

            ' One connection is shared by the basic, detail and total lookups below, and the
            ' Finally block closes it whether loading succeeds or throws.
            Dim connection As IDbConnection = ConnectionFactory.GetOpenConnection()

            Try
                ' 基本情報クラスの生成
                Dim basicInvoiceCondition As New Business.Invoice.TO.BasicInfo(user, info.GetServiceMonth)
                ' The condition object carries service month, invoice sequence number and style
                ' number. Together these form the key that the basic and detail DAO lookups search
                ' by.
                basicInvoiceCondition.SetServiceYmm(info.GetServiceMonth)

                ' 請求年月・請求年月枝番・スタイルより請求書の基本情報を検索し、設定する
                basicInvoiceCondition.SetInvoiceYmmSeqNo(info.GetInvoiceYmmSeqNo)
                basicInvoiceCondition.SetStyleNo(info.GetStyleNo)

                ' The container is created before any lookup so that loaded details and totals
                ' have somewhere to go.
                Me.detailInvoice = New Business.Invoice.TO.DetailInfoInvoice()
                Dim basicInfoDao As IBasicInfoInvoiceDAO = Business.Invoice.DAO.InvoiceDAOFactory.GetBasicInfoInvoiceDAO()
                ' basicInvoice is replaced by the DAO result. From here on, GetServiceMonth,
                ' GetUserPublicExpenseList and the master lookups read the loaded record, not the
                ' condition.
                Me.basicInvoice = basicInfoDao.FindBasicInvoice(connection, basicInvoiceCondition)

                'ユーザ書庫開発個人公費情報読込み
                Dim basicPublicExpenseList As IList = Me.basicInvoice.GetBasicPublicExpenseList
                ' For each public expense on the loaded record, the own-burden amount is copied
                ' from the first user public expense with the same law number and defrayer number.
                ' An entry with no such pair keeps the value that was loaded.
                For Each wkBasicPublicExpense As Business.Invoice.TO.BasicPublicExpense In basicPublicExpenseList
                    ' GetUserPublicExpenseList reads basicInvoice, which is why this loop can only
                    ' run after the DAO load above.
                    Dim userPublicExpenseList As IList = GetUserPublicExpenseList()
                    For Each wkUserPublicExpense As UserPublicExpense In userPublicExpenseList
                        If (wkBasicPublicExpense.GetLawNo.Equals(wkUserPublicExpense.GetPublicExpense.GetLawNo) AndAlso _
                            wkBasicPublicExpense.GetDefrayerNo.Equals(wkUserPublicExpense.GetDefrayerNo)) Then
                            wkBasicPublicExpense.SetOwnBurdenAmount(wkUserPublicExpense.GetOwnBurdenAmount)
                            Exit For
                        End If
                    Next
                Next

                ' 請求年月・請求年月枝番・スタイルより請求書の明細情報を検索し、設定する
                Dim detailInvoiceList As IList = Business.Invoice.DAO.InvoiceDAOFactory.GetDetailInfoInvoiceDAO().FindDetailInvoice(connection, basicInvoiceCondition)
                ' Each stored detail gets its service master entry before it joins the container.
                ' It is added with AddDetailNoCheck, so no validation runs while loading.
                For Each wkInfo As Business.Invoice.TO.DetailInfo In detailInvoiceList
                    Dim wkMaster As ServiceMaster = ServiceMaster.GetInstance()

                    ' The lookup tries up to three keys in order and keeps the first non-Nothing
                    ' result. First comes the detail's user address, unless it is "000000" or
                    ' empty, then the record's insurance number, then "000000". Example: an empty
                    ' address skips the first lookup and starts with the insurance number.
                    Dim cservice As EnterpriseService = Nothing
                    ' 利用者独自単位の取得を試みる
                    If Not (wkInfo.GetUserAddress.Equals("000000") OrElse wkInfo.GetUserAddress.Equals("")) Then
                        cservice = wkMaster.GetEnterpriseService(wkInfo.GetServiceKindCode(), wkInfo.GetServiceItemCode(), Me.basicInvoice.GetServiceYmm(), wkInfo.GetUserAddress())
                    End If

                    If cservice Is Nothing Then
                        '利用者独自単位を取得できなかった場合
                        cservice = wkMaster.GetEnterpriseService(wkInfo.GetServiceKindCode(), wkInfo.GetServiceItemCode(), Me.basicInvoice.GetServiceYmm(), Me.basicInvoice.GetInsuranceNo())

                        '事業所独自でも取得できなかった場合は標準単位取得
                        If cservice Is Nothing Then
                            cservice = wkMaster.GetEnterpriseService(wkInfo.GetServiceKindCode(), wkInfo.GetServiceItemCode(), Me.basicInvoice.GetServiceYmm(), "000000")
                        End If
                    End If

                    ' When all three lookups fail, loading stops with a BusinessException, and
                    ' printFlag picks the message. Without it the message is WKW097, with the
                    ' service month in Japanese month form and the kind and item codes joined by
                    ' "-". With it the message is WKB046, with the two codes passed separately.
                    If (cservice Is Nothing) Then
                        If (Not printFlag) Then
                            Throw New BusinessException(Util.Resource.UIMessageResource.GetInstance().GetUIMessage("WKW097", New String() {Util.DateUtil.ToJapaneseMonth(Me.basicInvoice.GetServiceYmm), wkInfo.GetServiceKindCode & "-" & wkInfo.GetServiceItemCode}).GetMessage, New Exception)
                        Else
                            Throw New BusinessException(Util.Resource.UIMessageResource.GetInstance().GetUIMessage("WKB046", New String() {wkInfo.GetServiceKindCode, wkInfo.GetServiceItemCode}).GetMessage, New Exception)
                        End If
                    End If

                    wkInfo.SetCareService(cservice)

                    Me.detailInvoice.AddDetailNoCheck(wkInfo)
                Next

                ' 請求年月・請求年月枝番・スタイルより請求書合計情報を検索し、設定する
                Dim totalInvoiceList As IList = Business.Invoice.DAO.InvoiceDAOFactory.GetTotalInfoInvoiceDAO().FindTotalInvoice(connection, Me.basicInvoice)
                For Each wkTotalInfo As TotalInfo In totalInvoiceList
                    Me.detailInvoice.AddTotal(wkTotalInfo)
                Next
            Catch daoEx As Global.DAO.DAOException
                Throw daoEx
            Catch ex As BusinessException
                Throw ex
            Finally
                ' The connection is closed here on both the success path and the exception path.
                If (Not connection Is Nothing) Then
                    connection.Close()
                End If
            End Try

        End Sub
#End Region

#Region "スタイル提供月取得"
        ''' <summary>
        ''' 提供年月の取得を行う
        ''' </summary>
        ''' <returns>提供年月</returns>
        ''' <remarks></remarks>
        Public Function GetServiceMonth() As String Implements IStyleInvoiceSevenSO.GetServiceMonth
            ' Returns the service month of whichever basic info was last assigned, whether by a
            ' constructor, DeleteStyle or SetBasicInfo.
            Return Me.basicInvoice.GetServiceYmm
        End Function

#End Region

#Region "スタイル登録"
        ''' <summary>
        ''' スタイル登録を行う
        ''' </summary>
        ''' <remarks></remarks>
        Friend Sub SaveStyle() Implements IStyleInvoiceSevenSO.SaveStyle
            ' SaveStyleInvoice writes the basic, detail and total rows in one transaction. A
            ' BusinessException from it is passed on unchanged. Friend only limits direct calls on
            ' the class to this assembly; calls through IStyleInvoiceSevenSO are not limited by
            ' it.
            Try
                SaveStyleInvoice()
            Catch wExcept As BusinessException
                Throw wExcept
            End Try
        End Sub

#End Region

#Region "スタイル削除"
        ''' <summary>
        ''' スタイル削除を行う
        ''' </summary>
        ''' <remarks></remarks>
        Friend Sub DeleteStyle(ByVal info As InvoiceSevenSOResult, ByVal user As User) Implements IStyleInvoiceSevenSO.DeleteStyle

            ' Unlike the loading constructor, this opens its own connection and works inside one
            ' transaction.
            Dim connection As IDbConnection = ConnectionFactory.GetOpenConnection()
            Dim transaction As IDbTransaction = Nothing

            Try
                ' The basic, detail and total deletes share this transaction. Either all three row
                ' sets for the key are removed, or, on any exception, none are.
                transaction = connection.BeginTransaction()

                ' basicInvoice is overwritten with a key-only BasicInfo built from info. After a
                ' delete, this object no longer holds any previously loaded basic data.
                Me.basicInvoice = New Business.Invoice.TO.BasicInfo(user, info.GetServiceMonth)
                Me.basicInvoice.SetInvoiceYmmSeqNo(info.GetInvoiceYmmSeqNo)
                Me.basicInvoice.SetStyleNo(info.GetStyleNo)

                ' 基本情報削除
                Business.Invoice.DAO.InvoiceDAOFactory.GetBasicInfoInvoiceDAO().DeleteBasicInvoice(transaction, Me.basicInvoice)

                ' 明細情報削除
                Business.Invoice.DAO.InvoiceDAOFactory.GetDetailInfoInvoiceDAO().DeleteDetailInvoice(transaction, Me.basicInvoice)

                '合計情報削除
                Business.Invoice.DAO.InvoiceDAOFactory.GetTotalInfoInvoiceDAO.DeleteTotalInvoice(transaction, Me.basicInvoice)

                transaction.Commit()

            Catch exDao As Global.DAO.DAOException
                ' A DAO exception rolls back and propagates as it is. Any other exception rolls
                ' back, is logged, and is wrapped in a BusinessException with the EKB001 message,
                ' keeping the original as the inner exception.
                transaction.Rollback()
                Throw exDao
            Catch ex As Exception
                transaction.Rollback()
                Util.Logger.LogUtil.WriteLog(ex, Me)
                Throw New BusinessException(Util.Resource.UIMessageResource.GetInstance().GetUIMessage("EKB001").GetMessage, ex)
            Finally
                ' The connection is closed after commit or rollback.
                If (Not connection Is Nothing) Then
                    connection.Close()
                End If
            End Try
        End Sub
#End Region

#Region "ユーザ書庫公費情報取得"
        ''' <summary>
        ''' 指定されたスタイルに対するユーザ書庫公費一覧を取得する
        ''' </summary>
        ''' <returns>ユーザ書庫公費情報一覧</returns>
        ''' <remarks></remarks>
        Public Function GetUserPublicExpenseList() As IList Implements IStyleInvoiceSevenSO.GetUserPublicExpenseList
            ' The result is built in stages. It starts from the user's public expenses for the
            ' service month and keeps only those whose law numbers appear among the public
            ' expenses usable for the office's qualifying services.
            Try
                '返却リストの生成
                Dim userPublicExpenseReturnList As IList = New ArrayList
                'ユーザ書庫日付時点の公費一覧取得
                Dim userPublicExpenseList As IList = basicInvoice.GetUser.GetUserPublicExpenses(Me.GetServiceMonth)
                'ユーザ書庫公費情報一覧のチェック
                Dim uPublicExpenseList As IList = New ArrayList
                ' With no user public expenses, an empty list returns at once, before any office
                ' or master lookup.
                If (userPublicExpenseList.Count = 0) Then
                    Return uPublicExpenseList
                End If
                '公費情報一覧の生成
                For Each wkUserPublicExpense As UserPublicExpense In userPublicExpenseList
                    uPublicExpenseList.Add(wkUserPublicExpense.GetPublicExpense)
                Next
                '事業所サービス一覧の取得
                Dim officeServiceList As IList = basicInvoice.GetOffice.GetOfficeServices(Me.GetServiceMonth, basicInvoice.GetStyleNo)

                Dim serviceList As IList = New ArrayList
                ' A service is added only when its kind code is "AF" and the style number is "28".
                ' If none qualifies, serviceList stays empty and the method returns an empty list.
                For Each service As OfficeService In officeServiceList
                    If (service.GetServiceKindCode.Equals("AF") And basicInvoice.GetStyleNo.Equals("28")) Then
                        serviceList.Add(ServiceKindMaster.GetInstance().GetServiceKind(service.GetServiceKindCode, Me.GetServiceMonth, basicInvoice.GetStyleNo))
                    End If
                Next
                ' 事業所の基本サービス内に「居宅介護支援」「介護予防支援」サービスが
                ' 存在する場合、公費情報を返す
                If serviceList.Count > 0 Then
                    ' The master filters the user's public expense definitions down to those
                    ' usable with the qualifying service kinds.
                    Dim pubicExpenses As IList = ServiceKindMaster.GetInstance().GetUsablePublicExpenses(uPublicExpenseList, serviceList)

                    ' idx is a cursor into userPublicExpenseList that only moves forward across
                    ' outer iterations. Each inner For starts from idx as it stood when that loop
                    ' began. Example: with usable [A, C] and user [A, B, C], A matches at 0 (idx
                    ' 1), then C passes B (idx 2) and matches at 2 (idx 3), giving [A, C].
                    Dim idx As Integer = 0
                    For Each wkPublicExpense As Business.Master.TO.PublicExpense In pubicExpenses
                        For i As Integer = idx To userPublicExpenseList.Count - 1
                            Dim upe As UserPublicExpense = userPublicExpenseList.Item(i)
                            If (wkPublicExpense.GetLawNo.Equals(upe.GetPublicExpense.GetLawNo())) Then
                                userPublicExpenseReturnList.Add(upe)
                                idx += 1
                                Exit For
                            End If
                            idx += 1
                        Next
                    Next
                End If
                Return userPublicExpenseReturnList

            Catch exDao As BusinessException
                Throw exDao
            End Try
        End Function
#End Region

#Region "事業所の利用可能な公費のサービス一覧を返す"
        ''' <summary>
        ''' 事業所サービス情報一覧
        ''' </summary>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Function GetUsePublicExpenseServiceList(ByVal serviceKindCode As String) As IList Implements IStyleInvoiceSevenSO.GetUsePublicExpenseServiceList
            ' Returns exactly PublicExpenseMaxCount entries, so slot i sits at index i-1. A slot
            ' with no basic public expense, or whose container lookup gives Nothing, gets an empty
            ' PublicExpenseService placeholder, which keeps the positions aligned.
            Try
                '返却用Listの生成
                Dim officeServiceReturnList As IList = New ArrayList
                '基本情報の公費情報の件数分ループする
                For i As Short = 1 To DetailInfo.PublicExpenseMaxCount
                    Dim wkBasicPublicExpense As BasicPublicExpense = Me.basicInvoice.GetBasicPublicExpense(i)
                    Dim wkPublicExpenseService As PublicExpenseService = Nothing
                    If Not wkBasicPublicExpense Is Nothing Then
                        wkPublicExpenseService = Me.detailInvoice.GetPublicExpenseService(wkBasicPublicExpense, Me.basicInvoice, serviceKindCode)
                    End If
                    If wkPublicExpenseService Is Nothing Then
                        officeServiceReturnList.Add(New PublicExpenseService)
                    Else
                        officeServiceReturnList.Add(wkPublicExpenseService)
                    End If
                Next
                Return officeServiceReturnList
            Catch ex As BusinessException
                Throw ex
            End Try
        End Function
#End Region

#Region "基本情報クラスTOクラスの取得を行う"
        ''' <summary>
        ''' 基本情報のクローンを返す
        ''' </summary>
        ''' <returns>基本情報TOオブジェクト</returns>
        ''' <remarks></remarks>
        Public Function GetBasicInfo() As BasicInfo Implements IStyleInvoiceSevenSO.GetBasicInfo
            ' Returns the result of Clone, not the field itself. GetTotalCollection and GetCSVData
            ' call this just to read the style number, so each of those calls makes a clone.
            Return Me.basicInvoice.Clone
        End Function

#End Region

#Region "基本情報クラスTOクラスの設定を行う"
        ''' <summary>
        ''' 基本情報クラスTOを追加する
        ''' </summary>
        ''' <param name="basic"></param>
        ''' <remarks></remarks>
        Public Sub SetBasicInfo(ByVal basic As BasicInfo) Implements IStyleInvoiceSevenSO.SetBasicInfo
            ' Stores a clone of the argument. UpdateDetailInfo, CheckDetailList, CreateTotalInfo
            ' and CheckTotalServiceUnitage all pass basicInvoice on, so later calls use this new
            ' basic info.
            Me.basicInvoice = basic.Clone
        End Sub
#End Region

#Region "明細情報クラスTOの追加処理"
        ''' <summary>
        ''' 明細情報クラスTOを追加する
        ''' </summary>
        ''' <param name="detail"></param>
        ''' <remarks></remarks>
        Public Sub AddDetailInfo(ByVal detail As Business.Invoice.TO.DetailInfo) Implements IStyleInvoiceSevenSO.AddDetailInfo
            ' No validation runs when adding. Checking the detail list against the basic info is
            ' left to CheckDetailList.
            Me.detailInvoice.AddDetailNoCheck(detail)
        End Sub

        ''' <summary>
        ''' 明細情報クラスTOを更新する
        ''' </summary>
        ''' <param name="detail"></param>
        ''' <remarks></remarks>
        Public Sub UpdateDetailInfo(ByVal detail As Business.Invoice.TO.DetailInfo) Implements IStyleInvoiceSevenSO.UpdateDetailInfo
            ' Unlike adding, updating passes basicInvoice so the container can apply the record's
            ' basic info.
            Me.detailInvoice.UpdateDetail(detail, Me.basicInvoice)
        End Sub
#End Region

#Region "明細情報クラスTOの削除処理"
        ''' <summary>
        ''' 明細情報クラスTOを削除する
        ''' </summary>
        ''' <param name="detail"></param>
        ''' <remarks></remarks>
        Public Sub RemoveDetailInfo(ByVal detail As Business.Invoice.TO.DetailInfo) Implements IStyleInvoiceSevenSO.RemoveDetailInfo
            ' Removal is left entirely to the container.
            Me.detailInvoice.RemoveDetail(detail)
        End Sub
#End Region

#Region "明細情報クラスリストの取得処理"
        ''' <summary>
        ''' 明細情報リストを取得する
        ''' </summary>
        ''' <returns>明細情報リスト</returns>
        ''' <remarks></remarks>
        Public Function GetDetailInfoList() As IList Implements IStyleInvoiceSevenSO.GetDetailInfoList
            ' Returns what the container's GetDetailList gives. GetCSVData writes one record per
            ' entry of this same list.
            Return Me.detailInvoice.GetDetailList
        End Function
#End Region

#Region "明細情報クラスリストの全削除処理"
        ''' <summary>
        ''' 明細情報リストを全削除する
        ''' </summary>
        ''' <remarks></remarks>
        Public Sub RemoveAllDetailInfo() Implements IStyleInvoiceSevenSO.RemoveAllDetailInfo
            ' Clears the details only; the totals are cleared separately by RemoveAllTotalInfo.
            Me.detailInvoice.RemoveAllDetail()
        End Sub
#End Region

#Region "明細情報リストのチェック処理"
        ''' <summary>
        ''' 明細情報リストのチェックを行う
        ''' </summary>
        ''' <remarks></remarks>
        Public Sub CheckDetailList() Implements IStyleInvoiceSevenSO.CheckDetailList
            ' Validates every held detail against basicInvoice; any failure is raised by the
            ' container.
            Me.detailInvoice.CheckDetailList(Me.basicInvoice)
        End Sub

#End Region

#Region "合計金額の計算処理"
        ''' <summary>
        ''' 明細情報リストより合計リストを生成する
        ''' </summary>
        ''' <returns>合計情報リスト</returns>
        ''' <remarks></remarks>
        Public Function CreateTotalInfo() As IList Implements IStyleInvoiceSevenSO.CreateTotalInfo
            ' Returns the list computed by CalcDetail from the current details and basicInvoice.
            ' GetTotalCollection, CheckUsePublicExpense and GetCSVData read totals from the
            ' container's GetTotalList.
            Return Me.detailInvoice.CalcDetail(Me.basicInvoice)
        End Function
#End Region

#Region "合計情報クラスリストの項目取得処理"
        ''' <summary>
        ''' メンバ保持している合計リストよりサービスコード一致する同値を取得する
        ''' </summary>
        ''' <param name="serviceCode"></param>
        ''' <returns>合計情報</returns>
        ''' <remarks></remarks>
        Public Function GetTotalInfo(ByVal serviceCode As String) As TotalInfo Implements IStyleInvoiceSevenSO.GetTotalInfo
            ' Lookup by service code in the totals held by the container.
            Return Me.detailInvoice.GetTotal(serviceCode)
        End Function
#End Region

#Region "合計情報クラスリストの取得処理"
        ''' <summary>
        ''' メンバ保持している合計リストの参照を返す
        ''' </summary>
        ''' <returns>合計情報リスト</returns>
        ''' <remarks></remarks>
        Public Function GetTotalInfoList() As IList Implements IStyleInvoiceSevenSO.GetTotalInfoList
            ' This list feeds GetTotalCollection, and through it the first CSV record.
            Return Me.detailInvoice.GetTotalList
        End Function
#End Region

#Region "合計情報クラスの更新処理"
        ''' <summary>
        ''' 指定された合計情報をメンバ保持している合計リストに上書きする
        ''' </summary>
        ''' <param name="total">指定された合計情報</param>
        ''' <remarks></remarks>
        Public Sub UpdateTotalInfo(ByVal total As TotalInfo) Implements IStyleInvoiceSevenSO.UpdateTotalInfo
            'デリゲートをもとめる
            Me.detailInvoice.UpdateSOTotal(total)
        End Sub
#End Region

#Region "合計リスト全削除処理"
        ''' <summary>
        ''' 合計リストを削除する
        ''' </summary>
        ''' <remarks></remarks>
        Public Sub RemoveAllTotalInfo() Implements IStyleInvoiceSevenSO.RemoveAllTotalInfo
            ' Clears the totals only; the details stay.
            Me.detailInvoice.RemoveAllTotal()
        End Sub
#End Region

#Region "合計サービス単位数の存在チェック処理"
        ''' <summary>
        ''' 合計リストに合計サービス単位数が１件も存在しない場合、例外をスローする)
        ''' </summary>
        ''' <remarks></remarks>
        Public Sub CheckTotalServiceUnitage() Implements IStyleInvoiceSevenSO.CheckTotalServiceUnitage
            'デリゲートをもとめる
            Me.detailInvoice.CheckTotalServiceUnitage(Me.basicInvoice)
        End Sub
#End Region

#Region "公費情報の利用チェック"
        ''' <summary>
        ''' 公費情報の利用チェックを行う
        ''' </summary>
        ''' <remarks></remarks>
        Public Sub CheckUsePublicExpense() Implements IStyleInvoiceSevenSO.CheckUsePublicExpense
            ' Checks public expense slots starting at 1. For each slot that has a law number, at
            ' least one total must show a positive unit price, trading-volume unit price, amount
            ' claimed or trading-volume amount claimed; otherwise an InvoiceException with message
            ' WKB072 and the slot number is thrown.
            Try
                Dim totalList As IList = Me.detailInvoice.GetTotalList()
                '公費の存在する件数分ループする
                For i As Short = 1 To DetailInfo.PublicExpenseMaxCount
                    ' The first empty law number ends the whole check, so slots after it are never
                    ' examined. Example: slot 1 is set and slot 2 is empty, so only slot 1 is
                    ' checked.
                    If Me.basicInvoice.GetLawNo(i).Equals(String.Empty) Then
                        Exit Sub
                    End If
                    '合計リスト内に公費利用がある場合、ループを抜ける
                    Dim used As Boolean = False
                    For Each total As TotalInfo In totalList
                        ' OrElse stops at the first positive value. A single total with one
                        ' positive figure for slot i marks that slot as used.
                        If (total.GetPublicExpenseUnitPrice(i) > 0) _
                            OrElse (total.GetPublicExpenseTradingVolumeUnitPrice(i) > 0) _
                            OrElse (total.GetPublicExpenseAmountClaimed(i) > 0) _
                            OrElse (total.GetPublicExpenseTradingVolumeAmountClaimed(i) > 0) Then
                            used = True
                            Exit For
                        End If
                    Next
                    If Not used Then
                        Throw New InvoiceException(Util.Resource.UIMessageResource.GetInstance().GetUIMessage("WKB072", New String() {i.ToString()}).GetMessage, New Exception)
                    End If
                Next
            Catch ex As InvoiceException
                Throw ex
            Catch exb As BusinessException
                Throw exb
            End Try
        End Sub
#End Region

#Region "集計情報の取得"
        ''' <summary>
        ''' 集計情報の取得を行う
        ''' </summary>
        ''' <returns>集計情報TOクラス</returns>
        ''' <remarks></remarks>
        Public Function GetTotalCollection() As Business.Invoice.TO.TotalCollection Implements IStyleInvoiceSevenSO.GetTotalCollection
            ' The collection is keyed by the style number and filled from the totals now held by
            ' the container. Law numbers for every slot are copied first, empty ones included.
            Dim wkTotalCollection As Business.Invoice.TO.TotalCollection = New Business.Invoice.TO.TotalCollection(GetBasicInfo.GetStyleNo)

            '合計リストの取得
            Dim totalList As IList = GetTotalInfoList()
            '公費の存在する件数分ループする
            For i As Short = 1 To DetailInfo.PublicExpenseMaxCount
                wkTotalCollection.SetLawNo(Me.basicInvoice.GetLawNo(i), i)
            Next
            Dim total As TotalInfo
            ' Each total is added into running sums. The cost amount is floored per total before
            ' summing. Example: unitage 3 at unit price 1050 gives floor(31.5) = 31, so two such
            ' totals sum to 62, whereas flooring the combined 63.0 would give 63.
            For Each total In totalList
                'ユニット数計の加算
                wkTotalCollection.SetUnitNumberTotal(wkTotalCollection.GetUnitNumberTotal + total.GetTotalUnitage())
                '実績計の加算
                wkTotalCollection.SetAmountClaimed(wkTotalCollection.GetAmountClaimed + total.GetInsuranceAmountClaimed())
                '利用者加重計の加算
                wkTotalCollection.SetUserWeightedAmount(wkTotalCollection.GetUserWeightedAmount + total.GetInsuranceUserWeightedAmount())
                '費用額合計の加算
                wkTotalCollection.SetCostAmountTotal(wkTotalCollection.GetCostAmountTotal + CLng(Math.Floor((total.GetTotalUnitage * total.GetUnitPrice) / 100)))

                'ユニット数計での取引量加算
                wkTotalCollection.SetTradingVolumeUnitNumberTotal(wkTotalCollection.GetTradingVolumeUnitNumberTotal + total.GetInsuranceTradingVolumeUnitPrice())
                '実績計での取引量加算
                wkTotalCollection.SetTradingVolumeAmountClaimed(wkTotalCollection.GetTradingVolumeAmountClaimed + total.GetInsuranceTradingVolumeAmountClaimed())
                '利用者加重計での取引量加算
                wkTotalCollection.SetTradingVolumeUserWeightedAmount(wkTotalCollection.GetTradingVolumeUserWeightedAmount + total.GetInsuranceTradingVolumeUserWeightedAmount())
                ' Per slot i, each total's public expense figures are added into slot i of the
                ' collection. Normal and trading-volume figures are kept in separate sums.
                Dim i As Short
                For i = 1 To DetailInfo.PublicExpenseMaxCount
                    wkTotalCollection.SetPublicExpenseUnitNumberTotal(wkTotalCollection.GetPublicExpenseUnitNumberTotal(i) + total.GetPublicExpenseUnitPrice(i), i)
                    wkTotalCollection.SetPublicExpenseAmountClaimed(wkTotalCollection.GetPublicExpenseAmountClaimed(i) + total.GetPublicExpenseAmountClaimed(i), i)
                    wkTotalCollection.SetPublicExpenseUserWeightedAmount(wkTotalCollection.GetPublicExpenseUserWeightedAmount(i) + total.GetPublicExpenseUserWeightedAmount(i), i)

                    '公費情報の取引量加算
                    wkTotalCollection.SetTradingVolumePublicExpenseUnitNumberTotal(wkTotalCollection.GetTradingVolumePublicExpenseUnitNumberTotal(i) + total.GetPublicExpenseTradingVolumeUnitPrice(i), i)
                    wkTotalCollection.SetTradingVolumePublicExpenseAmountClaimed(wkTotalCollection.GetTradingVolumePublicExpenseAmountClaimed(i) + total.GetPublicExpenseTradingVolumeAmountClaimed(i), i)
                    wkTotalCollection.SetTradingVolumePublicExpensePersonUserWeightedAmount(wkTotalCollection.GetTradingVolumePublicExpensePersonUserWeightedAmount(i) + total.GetPublicExpenseTradingVolumeUserWeightedAmount(i), i)
                Next
            Next

            ' Callers get a newly built collection each time; nothing is cached between calls.
            Return wkTotalCollection
        End Function

#End Region

#Region "CSV出力処理"
        ''' <summary>
        ''' CSV出力用データの取得
        ''' </summary>
        ''' <returns>CSVレコード文字列</returns>
        ''' <remarks></remarks>
        Public Function GetCSVData() As IList Implements IStyleInvoiceSevenSO.GetCSVData
            '戻り値用Listの生成
            Dim list As IList = New ArrayList
            Dim officeInfo As ControlMaster.TO.IdentificationNo
            Dim officeNo As String
            ' dialRecordKind becomes "1" only for style "09". In that case the office number is
            ' the fixed "7195" rather than a master lookup.
            Dim dialRecordKind As String = "0"

            If Me.basicInvoice.GetStyleNo.Equals("09") Then
                dialRecordKind = "1"
            End If
            officeNo = ""
            ' 事業所NO取得　　電子媒体請求の１レコード目の事業所NOは固定(7195)
            If dialRecordKind = "1" Then
                officeNo = "7195"
            Else
                ' The office number comes from the identification number master, keyed by style
                ' number and service month.
                officeInfo = Business.ControlMaster.IdentificationNoMaster.GetInstance().GetIdentificationNoFromStyleNo(Me.basicInvoice.GetStyleNo, Me.GetServiceMonth)
                officeNo = officeInfo.GetNo
            End If
            ' Only office numbers "7113", "71R1" and "8171" produce records; any other office
            ' number yields an empty list.
            If officeNo = "7113" OrElse officeNo = "71R1" OrElse officeNo = "8171" Then
                '　 ヘッダー部
                officeNo = Util.CSVUtil.ToCSV(officeNo)
                ' The same header from basicInvoice follows the record kind code in every record
                ' written below.
                Dim detailHeader As String = Me.basicInvoice.GetCSVHeader
                '   2008/1/29 基本情報と合計情報に分割　不具合対応 START
                Dim wkTotalCollection As Business.Invoice.TO.TotalCollection = GetTotalCollection()
                ' The first record joins the basic data and the aggregate from GetTotalCollection,
                ' so the totals held at export time decide its sums. Records follow in a fixed
                ' order: this one, then one per detail, then one per total.
                Dim csvTotalCollection As String = officeNo & Util.CSVUtil.ToCSV(Me.basicInvoice.GetRecordKindCode) & detailHeader & Me.basicInvoice.GetCSVData() & wkTotalCollection.GetCSVData(Me.basicInvoice.GetUser)
                list.Add(csvTotalCollection)

                '　 基本情報
                '   2008/1/29 基本情報と合計情報に分割　不具合対応 END
                Dim detailList As IList = Me.detailInvoice.GetDetailList()
                For Each wkInfo As Business.Invoice.TO.DetailInfo In detailList
                    'スタイル７（ＳＯ）固有明細出力
                    If GetBasicInfo.GetStyleNo.Equals("28") Then
                        ' With style "28", every detail must be an InvoiceSevenDetailInfoSOConsult
                        ' so its own CSV layout is used. Any other detail type fails this
                        ' conversion with an InvalidCastException.
                        Dim wkInfoSO As Business.Benefit.TO.InvoiceSevenDetailInfoSOConsult = wkInfo
                        list.Add(officeNo & Util.CSVUtil.ToCSV(wkInfo.GetRecordKindCode) & detailHeader & wkInfoSO.GetCSVData(Me.basicInvoice.GetServiceYmm, GetBasicInfo.GetStyleNo))
                    Else
                        list.Add(officeNo & Util.CSVUtil.ToCSV(wkInfo.GetRecordKindCode) & detailHeader & wkInfo.GetCSVData(Me.basicInvoice.GetServiceYmm, GetBasicInfo.GetStyleNo))
                    End If
                Next

                ' Total records are written after all detail records, in the order the container
                ' returns them.
                Dim totalInfoList As IList = Me.detailInvoice.GetTotalList()

                For Each total As TotalInfo In totalInfoList
                    list.Add(officeNo & Util.CSVUtil.ToCSV(total.GetRecordKindCode()) & detailHeader & total.GetCSVData(GetBasicInfo.GetStyleNo))
                Next
            End If
            ' The list is empty when the office number check above did not pass.
            Return list
        End Function

#End Region

#Region "DBに対するアクセス"
#Region "保存処理"
        ''' <summary>
        ''' スタイルの保存処理を行う
        ''' </summary>
        ''' <remarks></remarks>
        Private Sub SaveStyleInvoice()

            ' Opens its own connection and transaction, separate from any connection used while
            ' loading.
            Dim connection As IDbConnection = ConnectionFactory.GetOpenConnection()
            Dim transaction As IDbTransaction = Nothing

            Try
                ' Basic, detail and total inserts run in this order on one transaction and commit
                ' only after all three succeed. The detail and total inserts take their rows from
                ' detailInvoice, keyed by basicInvoice.
                transaction = connection.BeginTransaction()

                ' 基本情報登録
                Business.Invoice.DAO.InvoiceDAOFactory.GetBasicInfoInvoiceDAO().InsertBasicInvoice(transaction, Me.basicInvoice)

                ' 明細情報登録
                Business.Invoice.DAO.InvoiceDAOFactory.GetDetailInfoInvoiceDAO().InsertDetailInvoice(transaction, Me.detailInvoice, Me.basicInvoice)

                '合計情報登録
                Business.Invoice.DAO.InvoiceDAOFactory.GetTotalInfoInvoiceDAO.InsertTotalInvoice(transaction, Me.detailInvoice, Me.basicInvoice)

                transaction.Commit()

            Catch exDao As Global.DAO.DAOException
                ' Error handling mirrors DeleteStyle: DAO errors roll back and propagate, while
                ' others roll back, are logged and are wrapped in a BusinessException with the
                ' EKB001 message.
                transaction.Rollback()
                Throw exDao
            Catch ex As Exception
                transaction.Rollback()
                Util.Logger.LogUtil.WriteLog(ex, Me)
                Throw New BusinessException(Util.Resource.UIMessageResource.GetInstance().GetUIMessage("EKB001").GetMessage, ex)
            Finally
                ' The connection is closed here whether the inserts commit or roll back.
                If (Not connection Is Nothing) Then
                    connection.Close()
                End If
            End Try
        End Sub

#End Region

#End Region

#Region "帳票表示用"
        ''' <summary>
        ''' 帳票印刷のための明細情報クラスリストを取得する
        ''' </summary>
        ''' <returns>明細情報リスト</returns>
        ''' <remarks></remarks>
        Public Function GetPrintDetailInfoList() As IList Implements IStyleInvoiceSevenSO.GetPrintDetailInfoList
            ' The list for the printed form comes from the container, separate from the list used
            ' for CSV export.
            Return Me.detailInvoice.GetPrintDetailInfoList
        End Function

        ''' <summary>
        ''' Returns the container's residence list for the printed form.
        ''' </summary>
        Public Function GetResidenceDetailInfoList() As IList Implements IStyleInvoiceSevenSO.GetResidenceDetailInfoList
            Return Me.detailInvoice.GetResidenceList
        End Function
#End Region

        ''' <summary>
        ''' 指定された合計情報を合計リストに上書きする
        ''' </summary>
        ''' <param name="total">指定された合計情報</param>
        ''' <remarks></remarks>
        Public Sub UpdateNewSOTotal(ByVal total As TotalInfo, ByVal totalList As IList) Implements IStyleInvoiceSevenSO.UpdateNewSOTotal
            'デリゲートをもとめる
            Me.detailInvoice.UpdateNewSOTotal(total, totalList)
        End Sub

    End Class

End Namespace
