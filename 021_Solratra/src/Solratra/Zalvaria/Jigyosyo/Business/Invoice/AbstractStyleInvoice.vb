' Shared base for every invoice statement style. It builds one statement in one of two ways:
' fresh, seeded from a copy source when one exists, or by loading stored rows; it then serves
' editing, checks, totalling, CSV export, saving and deleting. State lives in basicInvoice (basic
' information including the public expense slots), detailInvoice (details, totals and reduction
' rows) and identification, and many public members simply forward to detailInvoice with
' basicInvoice as context. Derived classes supply the style-specific option handling through the
' MustOverride members, which this class calls at fixed points: CalcStyleType after a total is
' recalculated, SaveStyleType and DeleteStyleType inside the same transaction as the table writes,
' RemoveOption when totals are cleared, and the option hooks while building the total collection
' and the CSV lines.
Imports Solratra.Zalvaria.Jigyosyo.Business.ControlMaster
Imports Solratra.Zalvaria.Jigyosyo.Business.ControlMaster.TO
Imports Solratra.Zalvaria.Jigyosyo.Business.Invoice.DAO
Imports Solratra.Zalvaria.Jigyosyo.Business.Invoice.TO
Imports Solratra.Zalvaria.Jigyosyo.Business.Ledger.MOffice.TO
Imports Solratra.Zalvaria.Jigyosyo.Business.Ledger.MUser.TO
Imports Solratra.Zalvaria.Jigyosyo.Business.Master
Imports Solratra.Zalvaria.Jigyosyo.Business.Master.TO
Imports Solratra.Zalvaria.Jigyosyo.DAO
Imports Solratra.Zalvaria.Jigyosyo.Util.Resource
Imports Solratra.Zalvaria.Jigyosyo.Util
Imports Solratra.Zalvaria.Jigyosyo.Util.Logger

Namespace Solratra.Zalvaria.Jigyosyo.Business.Invoice

    ''' <summary>
    ''' IStyleInvoiceの基本クラス
    ''' </summary>
    ''' <remarks>各明細書毎の機能を提供するクラス毎の共通処理を実装</remarks>
    Public MustInherit Class AbstractStyleInvoice
        Implements IStyleInvoice

#Region " Class Fields & Constructors "

        ''' <summary>明細書の基本情報</summary>
        Protected basicInvoice As BasicInfo

        ''' <summary>明細書の詳細情報</summary>
        Protected detailInvoice As IDetailInfoInvoice

        ''' <summary>コピーとして作成されたかどうか</summary>
        Protected copySource As CreationInfo = Nothing

        ''' <summary>法別番号のインスタンス</summary>
        Protected identification As IdentificationNo

        ''' <summary>集計情報</summary>
        Private totalInvoice As ITotalInfoInvoice

        ''' <summary>様式ごとに異なるオプションの情報オブジェクトの生成</summary>
        ''' <returns>オプションの情報オブジェクトのコレクション</returns>
        Public MustOverride Function CreateReductionInfo() As System.Collections.IList Implements IStyleInvoice.CreateReductionInfo

        ''' <summary>様式の種類適用区分を判定</summary>
        Protected MustOverride Sub CalcStyleType()

        ''' <summary>様式の種類適用区分の保存</summary>
        ''' <param name="tx">現在行われているSQLトランザクション</param>
        Protected MustOverride Sub SaveStyleType(ByVal tx As System.Data.IDbTransaction)

        ''' <summary>様式の種類適用区分の削除</summary>
        ''' <param name="tx">現在行われているSQLトランザクション</param>
        Protected MustOverride Sub DeleteStyleType(ByVal tx As System.Data.IDbTransaction)

        ''' <summary>オプションの情報オブジェクトをコレクションから削除</summary>
        Protected MustOverride Sub RemoveOption()

        ''' <summary>集計情報コレクションにオプションの情報オブジェクトをセット</summary>
        ''' <param name="total">集計情報コレクション</param>
        Protected MustOverride Sub SetOptionInTotalCollection(ByRef total As TotalCollection)

        ''' <summary>給付費請求書CSV用の取引に関する情報を集計情報から取得し、リストにセット</summary>
        ''' <param name="list">出力対象のリスト</param>
        ''' <remarks>請求書の取引に関する情報はオプションの都合により各様式ごとの処理が必要</remarks>
        Protected MustOverride Sub SetTradingVolumeCSVData(ByRef list As IList, ByVal no As String, ByVal header As String)

        ''' <summary>給付費請求書CSV用の情報を詳細情報から取得し、リストにセット</summary>
        ''' <param name="list">出力対象のリスト</param>
        ''' <remarks>オプションの都合により各様式ごとの処理が必要</remarks>
        Protected MustOverride Sub SetImprisonedPersonCSVData(ByRef list As IList, ByVal no As String, ByVal header As String)

        ''' <summary>引き数の法別番号の設定が公費の利用状態をCheck</summary>
        ''' <param name="lawNo">法別番号</param>
        ''' <returns>使用有:True,使用しない:False</returns>
        Protected MustOverride Function CheckOptionUsePublicExpense(ByVal lawNo As Short) As Boolean

        ''' <summary>公費オプションの本人負担額を取得</summary>
        ''' <param name="lawNo">法別番号</param>
        ''' <returns>本人負担額</returns>
        Protected MustOverride Function GetPublicExpenseWeightedAmount(ByVal lawNo As Short) As Long

        ''' <summary>公費のオプション項目請求金額を計算</summary>
        ''' <param name="totalData">集計情報コレクションクラス</param>
        Protected MustOverride Sub CalcOptionAmountClaimed(ByRef totalData As TotalCollection)

#End Region

#Region " Class Method "

        ''' <summary>
        ''' Leaves every field at its default, so members that read basicInvoice or detailInvoice
        ''' fail until those are assigned, for example through SetBasicInfo and by a derived class
        ''' setting detailInvoice.
        ''' </summary>
        Public Sub New()
        End Sub

        ''' <summary>引数コンストラクタ</summary>
        ''' <param name="serviceYmm">サービス提供年月</param>
        ''' <param name="invoiceYmmSeqNo">請求年月SEQ</param>
        ''' <param name="styleNo">様式番号</param>
        ''' <param name="user">利用者情報</param>
        ''' <remarks>新規の場合に利用。様式番号と有効性からコピー元を取得し、コピー元が存在すればコピーして作成する</remarks>
        Public Sub New(ByVal serviceYmm As String, ByVal invoiceYmmSeqNo As Integer, ByVal styleNo As String, ByVal user As Solratra.Zalvaria.Jigyosyo.Business.Ledger.MUser.TO.User)

            '法別番号のセット
            Dim manager As IdentificationNoMaster = IdentificationNoMaster.GetInstance()
            ' The identification number is resolved from the style number and service month first,
            ' because the copy-source lookup below needs its number.
            identification = manager.GetIdentificationNoFromStyleNo(styleNo, serviceYmm)

            'コピー元の取得
            Dim creationManager As New CreationInfoList
            ' copySource is Nothing when no earlier statement qualifies; it decides at the end of
            ' this constructor whether CopyStyleInvoice runs.
            copySource = creationManager.GetCreationInfoCopySource(user, identification.GetNo(), serviceYmm)
            '基本情報取得値生成
            basicInvoice = New BasicInfo(user, serviceYmm)
            ' basicInvoice must hold the user, service month and style number before
            ' GetUserPublicExpenseList is called below, since that method reads all three from it.
            basicInvoice.SetInvoiceYmmSeqNo(invoiceYmmSeqNo)
            '様式番号のセット
            basicInvoice.SetStyleNo(styleNo)

            '利用者情報に登録されている公費を請求書の公費一覧に追加する（公費負担者と負担率）
            Dim cnt As Integer = 0
            ' Only the user's public expenses that are valid for the month and usable by the
            ' office's services for this style reach the statement's slots, each carrying law
            ' number, defrayer number, beneficiary number, benefit rate and own burden amount.
            For Each userPE As UserPublicExpense In GetUserPublicExpenseList()
                Dim basicPE As New BasicPublicExpense(userPE.GetPublicExpense.GetLawNo(), userPE.GetDefrayerNo(), userPE.GetBeneficiaryNo(), userPE.GetBenefitRate(), userPE.GetOwnBurdenAmount())
                basicInvoice.AddBasicPublicExpense(basicPE)

                ' The count is checked after each add, so at most PublicExpenseMaxCount entries
                ' are added; with a maximum of N, the Nth addition ends the loop and any further
                ' entries in the list are ignored.
                cnt += 1
                '最大件数のチェック
                If cnt = DetailInfo.PublicExpenseMaxCount Then
                    Exit For
                End If
            Next

            'モードのセット
            basicInvoice.SetCreationType(user.GetUserService.GetCreationType())
            ' Creation type and support office number come from the user's service settings, not
            ' from the copy source.
            basicInvoice.SetSupportOfficeNo(user.GetUserService.GetSupportOfficeNo())
            ' detailInvoice must exist before CopyStyleInvoice runs, because the copy adds its
            ' details into it.
            detailInvoice = New DetailInfoInvoice()

            ' Without a copy source the new statement starts with no details, totals or reduction
            ' rows.
            If copySource IsNot Nothing Then
                'コピーの場合、コピー元のデータをコピーする
                CopyStyleInvoice()
            End If

        End Sub

        ''' <summary>引数コンストラクタ</summary>
        ''' <param name="info">生成情報</param>
        ''' <param name="user">利用者情報</param>
        ''' <remarks>編集の場合に利用。渡された情報をもちいて基本テーブル・明細テーブルから対象データをロードする</remarks>
        Public Sub New(ByVal info As CreationInfo, ByVal user As Solratra.Zalvaria.Jigyosyo.Business.Ledger.MUser.TO.User)

            Dim manager As IdentificationNoMaster = IdentificationNoMaster.GetInstance()
            ' Edit path: the identification number comes from the stored style number and service
            ' month, as in the new-statement constructor.
            identification = manager.GetIdentificationNoFromStyleNo(info.GetStyleNo(), info.GetServiceYmm())
            ' The connection is opened before the Try so the Finally closes it on every outcome;
            ' all four DAO reads below share it.
            Dim cn As IDbConnection = ConnectionFactory.GetOpenConnection
            Try
                '基本情報取得値生成
                Dim basic As New BasicInfo(user, info.GetServiceYmm())
                basic.SetServiceYmm(info.GetServiceYmm())
                basic.SetInvoiceYmmSeqNo(info.GetClaimYmmSeqNo)
                '様式番号のセット
                basic.SetStyleNo(info.GetStyleNo)
                '詳細情報取得値生成
                detailInvoice = New DetailInfoInvoice()

                '基本情報のロード
                Dim basicdao As IBasicInfoInvoiceDAO = InvoiceDAOFactory.GetBasicInfoInvoiceDAO
                ' basicInvoice becomes the loaded record, while the key object basic is still used
                ' for the detail read; the total and reduction reads below use the loaded
                ' basicInvoice instead.
                basicInvoice = basicdao.FindBasicInvoice(cn, basic)

                '公費の本人負担額は利用者情報をもとに設定する。
                For Each pe As BasicPublicExpense In basicInvoice.GetBasicPublicExpenseList
                    ' For each stored public expense, the first user public expense with the same
                    ' law number and defrayer number supplies the own burden amount; stored
                    ' entries with no match keep their loaded amount. The user list is filtered by
                    ' GetUserPublicExpenseList, which already reads the freshly loaded
                    ' basicInvoice.
                    For Each userPE As UserPublicExpense In GetUserPublicExpenseList()
                        If pe.GetLawNo.Equals(userPE.GetPublicExpense.GetLawNo) AndAlso pe.GetDefrayerNo.Equals(userPE.GetDefrayerNo) Then
                            pe.SetOwnBurdenAmount(userPE.GetOwnBurdenAmount)
                            Exit For
                        End If
                    Next
                Next

                Dim detaildao As IDetailInfoInvoiceDAO = InvoiceDAOFactory.GetDetailInfoInvoiceDAO
                ' Details come back without service master data; the loop below attaches it so
                ' later calculations can use each detail's care service.
                Dim detailTotalList As IList = detaildao.FindDetailInvoice(cn, basic)

                Dim mgr As ServiceMaster
                Dim es As EnterpriseService
                Dim msg() As String
                Dim cs As CareService
                Dim csMsg() As String
                For Each detail As DetailInfo In detailTotalList
                    ' Each detail is resolved against the statement's service month, not a month
                    ' of its own.
                    mgr = ServiceMaster.GetInstance()
                    Select Case detail.GetServiceKindCode()

                        ' For the kind codes A1 through AF the service is looked up as an
                        ' enterprise service, tried by address in this order: the detail's own
                        ' user address unless it is empty or "000000", then the statement's
                        ' insurance number, then "000000". For example, a detail with address
                        ' "000000" skips the first lookup and starts with the insurance number.
                        Case "A1", "A2", "A3", "A4", "A5", "A6", "A7", "A8", "A9", "AA", "AB", "AC", "AD", "AE", "AF"
                            es = Nothing
                            If Not (detail.GetUserAddress.Equals("000000") OrElse detail.GetUserAddress.Equals("")) Then
                                es = mgr.GetEnterpriseService(detail.GetServiceKindCode, detail.GetServiceItemCode, basicInvoice.GetServiceYmm(), detail.GetUserAddress)
                            End If
                            If es Is Nothing Then
                                es = mgr.GetEnterpriseService(detail.GetServiceKindCode, detail.GetServiceItemCode, basicInvoice.GetServiceYmm(), basicInvoice.GetInsuranceNo)

                                If es Is Nothing Then
                                    es = mgr.GetEnterpriseService(detail.GetServiceKindCode, detail.GetServiceItemCode, basicInvoice.GetServiceYmm(), "000000")
                                End If

                            End If

                            ' If none of the three lookups finds a service, loading stops with the
                            ' BSN046 message built from the kind and item codes, and the Finally
                            ' still closes the connection.
                            If es Is Nothing Then
                                msg = New String() {detail.GetServiceKindCode, detail.GetServiceItemCode}
                                Throw New BusinessException(ErrorMessageResource.GetInstance().GetMessage("BSN046", msg), New Exception)
                            End If

                            ' The enterprise service is stored both as the detail's care service
                            ' and as its enterprise service.
                            detail.SetCareService(es)
                            detail.SetEnterpriseService(es)
                        Case Else
                            ' Every other kind code is resolved by kind, item and month only, with
                            ' no address fallback.
                            cs = mgr.GetInvoiceCareService(detail.GetServiceKindCode, detail.GetServiceItemCode, basicInvoice.GetServiceYmm)

                            If cs Is Nothing Then
                                csMsg = New String() {detail.GetServiceKindCode, detail.GetServiceItemCode}
                                Throw New BusinessException(ErrorMessageResource.GetInstance().GetMessage("BSN046", csMsg), New Exception)
                            End If

                            detail.SetCareService(cs)
                    End Select
                    ' Loaded details go in through AddDetailNoCheck, unlike AddDetailInfo, which
                    ' passes user-entered details to AddDetail together with basicInvoice.
                    detailInvoice.AddDetailNoCheck(detail)
                Next

                '集計
                Dim totaldao As ITotalInfoInvoiceDAO = InvoiceDAOFactory.GetTotalInfoInvoiceDAO
                ' Stored totals are added as they are, without recalculating them from the
                ' details.
                Dim totals As IList = totaldao.FindTotalInvoice(cn, basicInvoice)
                For Each total As TotalInfo In totals
                    detailInvoice.AddTotal(total)
                Next

                '増減率・定員数のロード
                Dim reductiondao As IReductionInfoInvoiceDAO = InvoiceDAOFactory.GetReductionInfoInvoiceDAO
                Dim reductions As IList = reductiondao.FindReductionInvoice(cn, basicInvoice)
                ' Reduction rows are cast to ReductionInfo one by one; a row of another type
                ' raises an InvalidCastException, which neither catch below handles, so it
                ' propagates unchanged after the connection is closed.
                For cnt As Integer = 0 To reductions.Count - 1
                    detailInvoice.GetReductionInfoInvoice.AddReduction(DirectCast(reductions(cnt), ReductionInfo))

                Next

            Catch ex As DAOException
                ' DAO and business exceptions are passed on to the caller with no logging or
                ' wrapping.
                Throw ex
            Catch ex As BusinessException
                Throw ex
            Finally
                If cn IsNot Nothing Then
                    cn.Close()
                End If
            End Try

        End Sub


        ''' <summary>法別番号のインスタンス取得メソッド</summary>
        ''' <returns>法別番号</returns>
        Public Function GetIdentificationNo() As IdentificationNo Implements IStyleInvoice.GetIdentificationNo
            Return identification
        End Function

        ''' <summary>サービス提供年月の取得</summary>
        ''' <returns>サービス提供年月</returns>
        Public Function GetServiceYmm() As String Implements IStyleInvoice.GetServiceYmm
            ' Reads from basicInvoice, so one of the argument constructors or SetBasicInfo must
            ' have run; GetUserPublicExpenseList and GetCSVData depend on it.
            Return basicInvoice.GetServiceYmm
        End Function


#End Region

#Region " Style Method "


        ''' <summary>様式の保存[新規保存用]</summary>
        Friend Sub SaveStyle() Implements IStyleInvoice.SaveStyle
            ' Saving delegates to SaveStyleInvoice, which inserts every table in one transaction;
            ' a BusinessException from it reaches the caller unchanged.
            Try
                '請求書の各様式を保存する
                SaveStyleInvoice()
            Catch ex As BusinessException
                Throw ex
            End Try
        End Sub

        ''' <summary>様式の削除[明細書を削除する]</summary>
        Friend Sub DeleteStyle(ByVal info As CreationInfo, ByVal user As Solratra.Zalvaria.Jigyosyo.Business.Ledger.MUser.TO.User) Implements IStyleInvoice.DeleteStyle

            ' Deletion needs only the key fields, so basicInvoice is rebuilt here from the
            ' creation info and user, replacing whatever this instance held.
            Dim cn As IDbConnection = ConnectionFactory.GetOpenConnection()
            Dim tx As IDbTransaction = Nothing
            Try
                ' One transaction covers the basic, detail, total and reduction deletes and the
                ' derived DeleteStyleType, so on a failure all of them are rolled back together.
                tx = cn.BeginTransaction()

                '基本情報取得値生成
                basicInvoice = New BasicInfo(user, info.GetServiceYmm())
                basicInvoice.SetInvoiceYmmSeqNo(info.GetClaimYmmSeqNo)
                '様式番号のセット
                basicInvoice.SetStyleNo(info.GetStyleNo)

                '基本情報削除
                Dim basicDAO As IBasicInfoInvoiceDAO = InvoiceDAOFactory.GetBasicInfoInvoiceDAO()
                basicDAO.DeleteBasicInvoice(tx, basicInvoice)

                '明細情報削除
                Dim detailDAO As IDetailInfoInvoiceDAO = InvoiceDAOFactory.GetDetailInfoInvoiceDAO
                detailDAO.DeleteDetailInvoice(tx, basicInvoice)

                '集計
                Dim totalDAO As ITotalInfoInvoiceDAO = InvoiceDAOFactory.GetTotalInfoInvoiceDAO
                totalDAO.DeleteTotalInvoice(tx, basicInvoice)

                '増減率・定員数
                Dim reductionData As IReductionInfoInvoiceDAO = InvoiceDAOFactory.GetReductionInfoInvoiceDAO
                reductionData.DeleteReductionInvoice(tx, basicInvoice)

                '様式の種類適用区分削除
                DeleteStyleType(tx)

                ' Committed only after DeleteStyleType, so the style type rows go together with
                ' the statement rows.
                tx.Commit()

            Catch ex As DAOException
                ' A DAOException is rolled back and rethrown as it is; any other exception is
                ' rolled back, logged and replaced by a BusinessException with the BSN001 message,
                ' keeping the original as inner exception.
                tx.Rollback()
                Throw ex
            Catch ex As Exception
                tx.Rollback()
                LogUtil.WriteLog(ex, Me)
                Throw New BusinessException(ErrorMessageResource.GetInstance().GetMessage("BSN001"), ex)
            Finally
                If cn IsNot Nothing Then
                    ' The connection is closed after either the commit or a rollback.
                    cn.Close()
                End If
            End Try

        End Sub

        ''' <summary>明細書のサービス提供年月に適用された利用者が受給している公費を取得する</summary>
        ''' <returns>公費一覧（使用可月で絞り込み）</returns>
        ''' <remarks>使用可月：基本情報の使用可月で判定</remarks>
        Public Function GetUserPublicExpenseList() As IList Implements IStyleInvoice.GetUserPublicExpenseList
            Try
                'サービス提供年月に有効な利用者情報の公費の取得
                Dim userExpenseList As IList = basicInvoice.GetUser.GetUserPublicExpenses(GetServiceYmm)
                Dim publicExpenseList As New ArrayList

                If userExpenseList.Count = 0 Then
                    Return publicExpenseList
                End If

                ' publicExpenseList holds the master entries in the same order as userExpenseList,
                ' which the matching loop below relies on to map results back.
                For Each userpe As UserPublicExpense In userExpenseList
                    publicExpenseList.Add(userpe.GetPublicExpense())
                Next

                'サービス提供年月に有効なサービス
                Dim officeServiceList As IList = basicInvoice.GetOffice.GetOfficeServices(GetServiceYmm, basicInvoice.GetStyleNo)

                Dim serviceKindList As New ArrayList
                ' Each office service valid for the month and style is turned into its service
                ' kind from the service kind master, so usability is judged per kind.
                For Each os As OfficeService In officeServiceList
                    serviceKindList.Add(ServiceKindMaster.GetInstance().GetServiceKind(os.GetServiceKindCode, GetServiceYmm, basicInvoice.GetStyleNo))
                Next

                ' GetUsablePublicExpenses narrows the public expenses to those usable with these
                ' service kinds; the loop below maps each one back to the user's own record by law
                ' number.
                Dim peList As IList = ServiceKindMaster.GetInstance().GetUsablePublicExpenses(publicExpenseList, serviceKindList)

                '条件にあう利用者公費一覧
                Dim resultList As New ArrayList
                ' startCount carries the scan position between public expenses: the search for
                ' each law number resumes just after the previous match, so results follow the
                ' user list's order. For example, with user law numbers X, Y, Z and usable Y, Z,
                ' the first scan matches index 1 and the second starts at index 2.
                Dim startCount As Integer = 0
                For Each pe As PublicExpense In peList
                    For cnt As Integer = startCount To userExpenseList.Count - 1
                        Dim userPE As UserPublicExpense = DirectCast(userExpenseList(cnt), UserPublicExpense)

                        '法別番号が同じものを探す
                        If pe.GetLawNo.Equals(userPE.GetPublicExpense.GetLawNo) Then
                            resultList.Add(userPE)
                            startCount += 1
                            Exit For
                        End If
                        startCount += 1
                    Next
                Next
                Return resultList

            Catch ex As BusinessException
                Throw ex
            End Try
        End Function

        ''' <summary>
        ''' 公費ごとの公費サービス情報一覧を取得する
        ''' </summary>
        ''' <param name="serviceKindCode">サービス種類コード</param>
        Public Function GetUsePublicExpenseServiceList(ByVal serviceKindCode As String) As System.Collections.IList Implements IStyleInvoice.GetUsePublicExpenseServiceList
            Try
                Dim source As New ArrayList
                Dim result As IList
                ' The result always has PublicExpenseMaxCount elements, one per slot in slot
                ' order, so slot cnt sits at index cnt - 1.
                For cnt As Short = 1 To DetailInfo.PublicExpenseMaxCount
                    Dim basicPE As BasicPublicExpense = basicInvoice.GetBasicPublicExpense(cnt)
                    Dim pes As PublicExpenseService = Nothing
                    ' An empty slot, or a slot with no service for this kind code, gets a new
                    ' empty PublicExpenseService as a placeholder so positions stay aligned; if
                    ' only slot 1 is set, index 0 holds its service and the rest are placeholders.
                    If basicPE IsNot Nothing Then
                        pes = detailInvoice.GetPublicExpenseService(basicPE, basicInvoice, serviceKindCode)
                    End If
                    If pes Is Nothing Then
                        source.Add(New PublicExpenseService)
                    Else
                        source.Add(pes)
                    End If
                Next
                result = source
                Return result
            Catch ex As BusinessException
                Throw ex
            End Try
        End Function

        ''' <summary>基本情報の取得[コピーする際に使用]</summary>
        ''' <returns>基本情報</returns>
        Public Function GetBasicInfo() As BasicInfo Implements IStyleInvoice.GetBasicInfo
            ' A clone is returned, so changes made by the caller do not reach the statement.
            Return DirectCast(basicInvoice.Clone, BasicInfo)
        End Function

        ''' <summary>基本情報のセット</summary>
        ''' <param name="basic">基本情報</param>
        Public Sub SetBasicInfo(ByVal basic As BasicInfo) Implements IStyleInvoice.SetBasicInfo
            ' The argument is cloned before it is stored, so the caller's object stays detached
            ' from this statement.
            basicInvoice = DirectCast(basic.Clone, BasicInfo)
        End Sub

        ''' <summary>詳細情報の追加</summary>
        ''' <param name="detail">詳細情報</param>
        Public Sub AddDetailInfo(ByVal detail As DetailInfo) Implements IStyleInvoice.AddDetailInfo
            ' detailInvoice receives the current basicInvoice as context for adding the detail.
            detailInvoice.AddDetail(detail, basicInvoice)
        End Sub

        ''' <summary>詳細情報の更新</summary>
        ''' <param name="detail">詳細情報</param>
        Public Sub UpdateDetailInfo(ByVal detail As DetailInfo) Implements IStyleInvoice.UpdateDetailInfo
            detailInvoice.UpdateDetail(detail, basicInvoice)
        End Sub
        ''' <summary>
        ''' Syoguksn明細の計算
        ''' </summary>
        ''' <param name="total">集計情報</param>
        ''' <param name="syoguksn">Syoguksn対象の詳細情報</param>
        Public Sub CalcDetailInfoForSyoguksn(ByVal total As TotalInfo, ByVal basic As BasicInfo, ByVal syoguksn As DetailInfo) Implements IStyleInvoice.CalcDetailInfoForSyoguksn
            ' This and the three pattern variants below each delegate to the matching
            ' detailInvoice method, passing the held basicInvoice.
            detailInvoice.CalcDetailInfoForSyoguksn(total, basicInvoice, syoguksn)
        End Sub
        Public Sub CalcDetailInfoForSyoguksnPtn1(ByVal total As TotalInfo, ByVal basic As BasicInfo, ByVal syoguksn As DetailInfo) Implements IStyleInvoice.CalcDetailInfoForSyoguksnPtn1
            detailInvoice.CalcDetailInfoForSyoguksnPtn1(total, basicInvoice, syoguksn)
        End Sub
        Public Sub CalcDetailInfoForSyoguksnPtn2(ByVal total As TotalInfo, ByVal basic As BasicInfo, ByVal syoguksn As DetailInfo) Implements IStyleInvoice.CalcDetailInfoForSyoguksnPtn2
            detailInvoice.CalcDetailInfoForSyoguksnPtn2(total, basicInvoice, syoguksn)
        End Sub
        Public Sub CalcDetailInfoForSyoguksnPtn3(ByVal total As TotalInfo, ByVal basic As BasicInfo, ByVal syoguksn As DetailInfo) Implements IStyleInvoice.CalcDetailInfoForSyoguksnPtn3
            detailInvoice.CalcDetailInfoForSyoguksnPtn3(total, basicInvoice, syoguksn)
        End Sub

        ''' <summary>詳細情報の削除</summary>
        ''' <param name="detail">詳細情報</param>
        Public Sub RemoveDetailInfo(ByVal detail As DetailInfo) Implements IStyleInvoice.RemoveDetailInfo
            detailInvoice.RemoveDetail(detail)
        End Sub

        ''' <summary>詳細情報一覧の取得</summary>
        ''' <returns>詳細情報一覧</returns>
        Public Function GetDetailInfoList() As IList Implements IStyleInvoice.GetDetailInfoList
            Return detailInvoice.GetDetailList()
        End Function
        ''' <summary>Syoguksn明細の詳細情報一覧を取得する</summary>
        ''' <returns>Syoguksn明細の一覧</returns>
        Public Function GetDetailInfoListForSyoguksn() As IList Implements IStyleInvoice.GetDetailInfoListForSyoguksn
            Return detailInvoice.GetDetailListForSyoguksn()
        End Function
        Public Function GetDetailInfoListForSyoguksn(ByVal no As Integer) As IList Implements IStyleInvoice.GetDetailInfoListForSyoguksn
            Return detailInvoice.GetDetailListForSyoguksn(no)
        End Function
        ''' <summary>詳細情報一覧の全削除</summary>
        Public Sub RemoveAllDetailInfo() Implements IStyleInvoice.RemoveAllDetailInfo
            detailInvoice.RemoveAllDetail()
        End Sub

        ''' <summary>
        ''' Syoguksn明細の全削除
        ''' </summary>
        Public Sub RemoveAllDetailInfoForSyoguksn() Implements IStyleInvoice.RemoveAllDetailInfoForSyoguksn
            detailInvoice.RemoveAllDetailForSyoguksn()
        End Sub

        ''' <summary>追加前チェック</summary>
        ''' <param name="careService">介護サービス情報</param>
        Public Sub CheckBeforeAdd(ByVal careService As CareService) Implements IStyleInvoice.CheckBeforeAdd
            detailInvoice.CheckBeforeAdd(careService, basicInvoice)
        End Sub

        ''' <summary>詳細情報一覧内容チェック</summary>
        Public Sub CheckDetailList() Implements IStyleInvoice.CheckDetailList
            detailInvoice.CheckDetailList(basicInvoice)
        End Sub

        ''' <summary>公費請求先追加・変更により影響が出る場合のための対応</summary>
        Public Sub UpdatePublicExpenseDetailInfo() Implements IStyleInvoice.UpdatePublicExpenseDetailInfo
            detailInvoice.UpdatePublicExpenseDetailInfo(basicInvoice)
        End Sub

        ''' <returns>集計情報のコレクション</returns>
        Public Function CreateTotalInfo() As System.Collections.IList Implements IStyleInvoice.CreateTotalInfo
            Return detailInvoice.CalcDetail(basicInvoice)
        End Function

        ''' <summary>緊急時その他加算の合成単位数を求める[明細追加時]</summary>
        ''' <param name="careService">介護サービス情報</param>
        ''' <returns>単位数積算</returns>
        Public Function GetSyntheticUnit(ByVal careService As CareService) As Integer Implements IStyleInvoice.GetSyntheticUnit
            Return detailInvoice.GetSyntheticUnit(careService, basicInvoice)
        End Function

        ''' <summary>上限回数の取得[緊急時その他加算]</summary>
        ''' <param name="careService">緊急時その他加算の介護サービス情報</param>
        ''' <returns>上限回数</returns>
        Public Function GetLimitCount(ByVal careService As CareService) As Integer Implements IStyleInvoice.GetLimitCount
            Return detailInvoice.GetLimitCount(careService, basicInvoice)
        End Function

        ''' <summary>緊急時その他加算の明細が存在するか[明細追加・削除時]</summary>
        ''' <returns>存在していればTrue</returns>
        Public Function ExistsEmergencyDetail() As Boolean Implements IStyleInvoice.ExistsEmergencyDetail
            Return detailInvoice.ExistsEmergencyDetail()
        End Function

        ''' <summary>外部サービスの明細が存在するか[明細追加・削除時]</summary>
        ''' <returns>存在していればTrue</returns>
        Public Function ExistsExternalServiceDetail() As Boolean Implements IStyleInvoice.ExistsExternalServiceDetail
            Return detailInvoice.ExistsExternalServiceDetail(basicInvoice)
        End Function

        ''' <summary>施設種類のSyoguksn明細が存在するか</summary>
        ''' <returns>存在していればTrue</returns>
        Public Function ExistsFacilityTypeSyoguksnDetail() As Boolean Implements IStyleInvoice.ExistsFacilityTypeSyoguksnDetail
            Return detailInvoice.ExistsFacilityTypeSyoguksnDetail()
        End Function

        ''' <summary>集計情報の取得</summary>
        ''' <param name="serviceCode">サービス種類コード</param>
        ''' <returns>集計情報</returns>
        Public Function GetTotalInfo(ByVal serviceCode As String) As TotalInfo Implements IStyleInvoice.GetTotalInfo
            Return detailInvoice.GetTotal(serviceCode)
        End Function

        ''' <summary>集計情報一覧の取得</summary>
        ''' <returns>集計情報一覧</returns>
        Public Function GetTotalInfoList() As IList Implements IStyleInvoice.GetTotalInfoList
            Return detailInvoice.GetTotalList()
        End Function

        ''' <summary>集計情報の更新</summary>
        ''' <param name="total">集計情報</param>
        Public Sub UpdateTotalInfo(ByVal total As TotalInfo) Implements IStyleInvoice.UpdateTotalInfo
            detailInvoice.UpdateTotal(total)
        End Sub


        ''' <summary>集計情報の更新（総合事業版）_UPD_201604</summary>
        ''' <param name="total">集計情報</param>
        Public Sub UpdateNewTotalInfo(ByVal total As TotalInfo, ByVal totalList As System.Collections.IList) Implements IStyleInvoice.UpdateNewTotalInfo
            detailInvoice.UpdateNewSOTotal(total, totalList)
        End Sub

        ''' <summary>集計情報一覧の全削除</summary>
        Public Sub RemoveAllTotalInfo() Implements IStyleInvoice.RemoveAllTotalInfo
            ' Clearing totals also calls the derived RemoveOption, so the option objects are
            ' cleared along with the totals.
            detailInvoice.RemoveAllTotal()
            'オプション部分も全削除
            RemoveOption()
        End Sub

        ''' <summary>集計情報の計算を行う</summary>
        ''' <param name="total">集計情報</param>
        ''' <param name="syoguksn">Syoguksn対象の詳細情報</param>
        ''' <returns>計算済集計情報</returns>
        Public Function CalcTotalInfo(ByVal total As TotalInfo, ByVal syoguksn As DetailInfo) As TotalInfo Implements IStyleInvoice.CalcTotalInfo
            ' Recalculates the given total with basicInvoice as context; the four Nothing
            ' arguments and syoguksn go straight to CalcTotal.
            Dim aftertotal As TotalInfo = detailInvoice.CalcTotal(total, basicInvoice, Nothing, Nothing, Nothing, Nothing, syoguksn)
            ' The derived style type judgement runs only after detailInvoice has recalculated the
            ' total.
            CalcStyleType()

            Select Case basicInvoice.GetStyleNo

                ' Styles 03, 14, 27 and 28 read the result through GetNewSOTotal with the kind
                ' code and syoguksn; other styles read it by kind code alone. In both cases the
                ' returned object comes from detailInvoice, not the aftertotal returned by
                ' CalcTotal.
                Case "03", "14", "27", "28"
                    ''28,27,14,03はGetNewSOTotalで集計情報を取得する。
                    Return detailInvoice.GetNewSOTotal(aftertotal.GetServiceKindCode(), syoguksn)
                Case Else
                    Return detailInvoice.GetTotal(aftertotal.GetServiceKindCode())

            End Select
        End Function

        ''' <summary>増減率・定員数情報の追加</summary>
        ''' <param name="reduction">増減率・定員数情報</param>
        Public Sub AddReduction(ByVal reduction As ReductionInfo) Implements IStyleInvoice.AddReduction
            ' Reduction rows live in detailInvoice's reduction holder, which the edit constructor
            ' fills and SaveStyleInvoice inserts.
            detailInvoice.GetReductionInfoInvoice.AddReduction(reduction)
        End Sub

        ''' <summary>増減率・定員数情報の更新</summary>
        ''' <param name="reduction">増減率・定員数情報</param>
        Public Sub UpdateReductionInfo(ByVal reduction As ReductionInfo) Implements IStyleInvoice.UpdateReductionInfo
            detailInvoice.GetReductionInfoInvoice.UpdateReduction(reduction)
        End Sub

        ''' <summary>増減率・定員数情報の削除</summary>
        ''' <param name="serviceKindCode">サービス種類コード</param>
        Public Sub RemoveReduction(ByVal serviceKindCode As String) Implements IStyleInvoice.RemoveReduction
            detailInvoice.GetReductionInfoInvoice.RemoveReduction(serviceKindCode)
        End Sub

        ''' <summary>増減率・定員数情報の取得</summary>
        ''' <param name="serviceKindCode">サービス種類コード</param>
        ''' <returns>増減率・定員数情報</returns>
        Public Function GetReductionInfo(ByVal serviceKindCode As String) As ReductionInfo Implements IStyleInvoice.GetReductionInfo
            Return detailInvoice.GetReductionInfoInvoice.GetReduction(serviceKindCode)
        End Function

        ''' <summary>増減率・定員数情報一覧の取得</summary>
        ''' <returns>増減率・定員数情報一覧</returns>
        Public Function GetReductionList() As IList Implements IStyleInvoice.GetReductionList
            Return detailInvoice.GetReductionInfoInvoice.GetReductionList()
        End Function

        ''' <summary>増減率・定員数情報一覧の全削除</summary>
        Public Sub RemoveAllReductionInfo() Implements IStyleInvoice.RemoveAllReductionInfo
            detailInvoice.GetReductionInfoInvoice().RemoveAllReduction()
        End Sub

        ''' <summary>単位数合計のチェック</summary>
        Public Sub CheckTotalServiceUnitage() Implements IStyleInvoice.CheckTotalServiceUnitage
            detailInvoice.CheckTotalServiceUnitage(basicInvoice)
        End Sub

        ''' <summary>公費利用チェック</summary>
        ''' <remarks>公費金額を利用している場合は集計情報から引数で指定された公費法別番号の行を使用</remarks>
        Public Sub CheckUsePublicExpense() Implements IStyleInvoice.CheckUsePublicExpense
            Dim totals As IList

            Try
                ' Slots are checked in order from 1; the first slot with an empty law number ends
                ' the whole check, so later slots are not examined.
                totals = detailInvoice.GetTotalList

                For cnt As Short = 1 To DetailInfo.PublicExpenseMaxCount

                    If basicInvoice.GetLawNo(cnt).Equals(String.Empty) Then
                        Return
                    End If

                    Dim checked As Boolean = False
                    For Each total As TotalInfo In totals
                        ' A slot counts as used when any total has a positive unit figure or
                        ' claimed amount for it, either normal or trading volume.
                        If total.GetPublicExpenseUnitPrice(cnt) > 0 OrElse _
                           total.GetPublicExpenseTradingVolumeUnitPrice(cnt) > 0 OrElse _
                           total.GetPublicExpenseAmountClaimed(cnt) > 0 OrElse _
                           total.GetPublicExpenseTradingVolumeAmountClaimed(cnt) > 0 Then
                            checked = True
                            Exit For
                        End If
                    Next

                    Dim msgs() As String
                    If Not checked Then

                        ' Only when no total uses the slot does the derived class decide through
                        ' its options; if it also reports no use, an InvoiceException with message
                        ' BSN025 and the slot number is thrown. For example, if slot 2 has a law
                        ' number but all four figures are zero in every total and no option uses
                        ' it, the message gets "2".
                        Dim optionCheck As Boolean = CheckOptionUsePublicExpense(cnt)

                        If optionCheck = False Then
                            msgs = New String() {cnt.ToString()}

                            Throw New InvoiceException(ErrorMessageResource.GetInstance().GetMessage("BSN025", msgs), New Exception)

                        End If

                    End If
                Next

            Catch ex As InvoiceException
                Throw ex
            Catch ex As BusinessException
                Throw ex
            End Try

        End Sub

        ''' <summary>公費の本人負担額が、利用者情報の公費本人負担額と一致しているかチェック</summary>
        Public Sub ComparePublicExpenseWeightedAmount() Implements IStyleInvoice.ComparePublicExpenseWeightedAmount
            Dim msg50 As String  '超過メッセージ
            Dim msg10 As String  '不足メッセージ
            Dim totals As IList             '集計情報一覧
            Dim amount As Long              '公費ごとの本人負担額

            Try
                ' Excess messages collect in msg50 and shortfall messages in msg10, one line per
                ' slot.
                msg50 = ""
                msg10 = ""

                totals = detailInvoice.GetTotalList

                For cnt As Short = 1 To DetailInfo.PublicExpenseMaxCount
                    'ループ制御
                    If basicInvoice.GetLawNo(cnt).Equals(String.Empty) Then
                        ' Stops at the first slot without a law number.
                        Exit For
                    End If
                    amount = 0

                    '集計情報の計算
                    For Each total As TotalInfo In totals
                        ' The user's share for the slot is summed over every total, normal plus
                        ' trading volume, and the derived class's option amount is then added.
                        amount += total.GetPublicExpenseUserWeightedAmount(cnt) + total.GetPublicExpenseTradingVolumeUserWeightedAmount(cnt)
                    Next

                    'オプション設定の本人負担額合計
                    amount += GetPublicExpenseWeightedAmount(cnt)

                    'チェック
                    If amount > basicInvoice.GetOwnBurdenAmount(cnt) Then
                        ' An excess over the stored own burden amount is recorded here; an own
                        ' burden of 10,000 against totals of 6,000 and 3,000 plus an option amount
                        ' of 2,000 gives 11,000 and an excess line. Equal amounts add no message.
                        If Not msg50.Equals(String.Empty) Then
                            msg50 &= Environment.NewLine
                        End If
                        ' The ###,###,##0 format shows 10000 as 10,000 and 0 as 0.
                        msg50 &= "公費" & cnt & "の本人負担額合計が、" & basicInvoice.GetOwnBurdenAmount(cnt).ToString("###,###,##0") & "円を超えています。"
                    ElseIf amount < basicInvoice.GetOwnBurdenAmount(cnt) Then
                        If Not msg10.Equals(String.Empty) Then
                            msg10 &= Environment.NewLine
                        End If
                        msg10 &= "公費" & cnt & "の本人負担額合計が、" & basicInvoice.GetOwnBurdenAmount(cnt).ToString("###,###,##0") & "円に達していません。"
                    End If
                Next

                '一致していないものがあればメッセージを表示する
                If Not msg50.Equals(String.Empty) Then
                    ' Excess is checked first and raised as a BusinessException, so when both
                    ' kinds exist only the excess is reported.
                    msg50 &= Environment.NewLine & "集計情報、又は特定入所者介護サービス費等情報の公費本人負担額を修正して下さい。"
                    Throw New BusinessException(msg50, New Exception)
                End If
                If Not msg10.Equals(String.Empty) Then
                    ' A shortfall alone becomes an InvoiceException whose text ends by asking
                    ' whether to save as is, distinguishing it from the excess case.
                    msg10 &= Environment.NewLine & "このまま保存してよろしいですか？"
                    Throw New InvoiceException(msg10, New Exception)
                End If

            Catch ex As InvoiceException
                Throw ex
            Catch ex As BusinessException
                Throw ex
            End Try

        End Sub

        ''' <summary>集計情報を出力用データでくくったクラスを取得</summary>
        ''' <returns>集計情報クラス</returns>
        Public Function GetTotalCollection() As TotalCollection Implements IStyleInvoice.GetTotalCollection
            ' A fresh collection is built on each call by summing every total; nothing is cached
            ' between calls.
            Dim collection As TotalCollection = New TotalCollection()
            Dim totals As IList = GetTotalInfoList()

            '法別番号のセット
            For cnt As Short = 1 To DetailInfo.PublicExpenseMaxCount
                ' Law numbers are copied for all slots, including empty ones.
                collection.SetLawNo(basicInvoice.GetLawNo(cnt), cnt)
            Next

            For Each total As TotalInfo In totals
                ' Each setter receives the running value plus this total's figure, so the
                ' collection accumulates across totals from its initial values.
                collection.SetUnitNumberTotal(collection.GetUnitNumberTotal() + total.GetTotalUnitage)
                collection.SetAmountClaimed(collection.GetAmountClaimed + total.GetInsuranceAmountClaimed)
                collection.SetUserWeightedAmount(collection.GetUserWeightedAmount + total.GetInsuranceUserWeightedAmount)
                ' Cost per total is floor(unitage × unit price ÷ 100), floored per total before
                ' summing; for example 1,234 units at 1,072 give 13,228.48, added as 13,228.
                collection.SetCostAmountTotal(collection.GetCostAmountTotal + CLng(Math.Floor(total.GetTotalUnitage * total.GetUnitPrice / 100)))

                'TotalCollectionに取引に関する情報を取得
                collection.SetTradingVolumeUnitNumberTotal(collection.GetTradingVolumeUnitNumberTotal() + total.GetInsuranceTradingVolumeUnitPrice)
                collection.SetTradingVolumeAmountClaimed(collection.GetTradingVolumeAmountClaimed() + total.GetInsuranceTradingVolumeAmountClaimed)
                collection.SetTradingVolumeUserWeightedAmount(collection.GetTradingVolumeUserWeightedAmount() + total.GetInsuranceTradingVolumeUserWeightedAmount)

                ' Per-slot amounts are summed slot by slot over every total, normal and trading
                ' volume kept separate.
                For cnt As Short = 1 To DetailInfo.PublicExpenseMaxCount
                    '総数
                    collection.SetPublicExpenseUnitNumberTotal(collection.GetPublicExpenseUnitNumberTotal(cnt) + total.GetPublicExpenseUnitPrice(cnt), cnt)
                    '請求額
                    collection.SetPublicExpenseAmountClaimed(collection.GetPublicExpenseAmountClaimed(cnt) + total.GetPublicExpenseAmountClaimed(cnt), cnt)

                    '本人負担額
                    collection.SetPublicExpenseUserWeightedAmount(collection.GetPublicExpenseUserWeightedAmount(cnt) + total.GetPublicExpenseUserWeightedAmount(cnt), cnt)

                    'ー取引に関する情報
                    '総数
                    collection.SetTradingVolumePublicExpenseUnitNumberTotal(collection.GetTradingVolumePublicExpenseUnitNumberTotal(cnt) + total.GetPublicExpenseTradingVolumeUnitPrice(cnt), cnt)
                    '請求額
                    collection.SetTradingVolumePublicExpenseAmountClaimed(collection.GetTradingVolumePublicExpenseAmountClaimed(cnt) + total.GetPublicExpenseTradingVolumeAmountClaimed(cnt), cnt)
                    collection.SetTradingVolumePublicExpensePersonUserWeightedAmount(collection.GetTradingVolumePublicExpensePersonUserWeightedAmount(cnt) + total.GetPublicExpenseTradingVolumeUserWeightedAmount(cnt), cnt)
                Next

            Next

            'オプションの分の項目請求額を設定
            CalcOptionAmountClaimed(collection)

            'オプションの分の集計情報項目を設定
            SetOptionInTotalCollection(collection)

            ' Before returning, the derived class first calculates its option amounts and only
            ' then places its option items into the collection.
            Return collection
        End Function

        ''' <summary>CSVの出力用データを取得する(請求書用)</summary>
        ''' <returns>各集計クラスのCSV出力データ</returns>
        Public Function GetCSVData() As System.Collections.IList Implements IStyleInvoice.GetCSVData
            Dim csvDatas As IList = New ArrayList()
            Dim csvData As String               'CSVデータ
            Dim details As IList                '明細情報一覧
            Dim header As String                '識別番号
            Dim ssk_mide_MODEflg As String = "0"
            ' Style 09 from service month 201204 onward uses the fixed number 7195 as the leading
            ' field; otherwise the identification number for the style and month is used. The
            ' month string is compared as an integer, so "201203" keeps the identification number
            ' and "201204" switches.
            If basicInvoice.GetStyleNo().Equals("09") And CInt(GetServiceYmm()) >= 201204 Then
                ssk_mide_MODEflg = "1"
            End If

            Dim CSV_NO As String = ""
            If ssk_mide_MODEflg = "1" Then
                CSV_NO = CSVUtil.ToCSV("7195")
            Else
                CSV_NO = CSVUtil.ToCSV(IdentificationNoMaster.GetInstance().GetIdentificationNoFromStyleNo(basicInvoice.GetStyleNo, GetServiceYmm()).GetNo())

            End If

            ' Every record line is the same number field, then its own record kind code, then this
            ' header, then its own fields.
            header = basicInvoice.GetCSVHeader()

            Dim total As TotalInfo              '集計情報
            Dim reductionList As IList          '増減率一覧
            Dim reduction As ReductionInfo      '増減率
            Dim collection As TotalCollection
            ' Building the total collection here also runs the derived option hooks.
            collection = GetTotalCollection()

            ' The first line is the basic record: number, record kind, header, the basic fields,
            ' then the collection's summed fields.
            csvData = CSV_NO & _
                      CSVUtil.ToCSV(basicInvoice.GetRecordKindCode) & _
                      header & _
                      basicInvoice.GetCSVData() & _
                      collection.GetCSVData()

            csvDatas.Add(csvData)

            '詳細情報をCSVデータへ
            details = detailInvoice.GetDetailList
            ' One line per detail follows in detailInvoice's order, each given the service month
            ' and the code 7111.
            For Each detail As DetailInfo In details
                csvDatas.Add(CSV_NO & _
                             CSVUtil.ToCSV(detail.GetRecordKindCode) & _
                             header & _
                             detail.GetCSVData(basicInvoice.GetServiceYmm, "7111"))
            Next

            '給付費請求書Csv　取引に関する情報
            SetTradingVolumeCSVData(csvDatas, CSV_NO, header)
            ' The derived trading-volume lines come before the total lines and the derived
            ' SetImprisonedPersonCSVData lines after them, so output order depends on where these
            ' calls sit.
            For Each total In detailInvoice.GetTotalList
                csvDatas.Add(CSV_NO & _
                             CSVUtil.ToCSV(total.GetRecordKindCode) & _
                             header & _
                             total.GetCSVData("7111"))
            Next

            SetImprisonedPersonCSVData(csvDatas, CSV_NO, header)
            '増減率・定員数レコードの設定
            reductionList = detailInvoice.GetReductionInfoInvoice().GetReductionList
            For Each reduction In reductionList
                ' Reduction rows are written only when their user weighted total is positive; zero
                ' rows produce no line.
                If reduction.GetUserWeightedTotal() > 0 Then
                    csvDatas.Add(CSV_NO & _
                                 CSVUtil.ToCSV(reduction.GetRecordKindCode) & _
                                 header & _
                                 reduction.GetCSVData() _
                                 )
                End If
            Next

            ' One string per CSV line, in the order added.
            Return csvDatas
        End Function

        ''' <summary>
        ''' 公費チェックを行うためのサブルーチン
        ''' </summary>
        ''' <param name="totalUnitage">合算した全ての公費対象の単位数</param>
        ''' <param name="calcMode">計算モード</param>
        Public Sub CheckPublicExpenseCombination(ByVal basic As BasicInfo, _
                                                   ByVal totalUnitage As Long, ByVal pe1Unitage As Long, ByVal pe2Unitage As Long, ByVal pe3Unitage As Long, _
                                                   ByVal calcMode As Short) Implements IStyleInvoice.CheckPublicExpenseCombination

            ' The combination check runs on a new TotalInfoInvoice with the arguments given,
            ' independent of the totals held by this statement.
            Dim tInvoice As TotalInfoInvoice = New TotalInfoInvoice()
            tInvoice.CheckPublicExpenseCombination(basic, totalUnitage, pe1Unitage, pe2Unitage, pe3Unitage, calcMode)

        End Sub

        ''' <summary>画面内容の保存[新規保存用]</summary>
        Private Sub SaveStyleInvoice()
            Dim cn As IDbConnection = ConnectionFactory.GetOpenConnection()
            Dim tx As IDbTransaction = Nothing
            Try
                ' Basic, detail, total and reduction rows are inserted in this order, followed by
                ' the derived SaveStyleType, all in one transaction.
                tx = cn.BeginTransaction()

                '基本情報・ヘッダ情報
                Dim basicdao As IBasicInfoInvoiceDAO = InvoiceDAOFactory.GetBasicInfoInvoiceDAO
                basicdao.InsertBasicInvoice(tx, basicInvoice)

                '明細情報
                Dim detaildao As IDetailInfoInvoiceDAO = InvoiceDAOFactory.GetDetailInfoInvoiceDAO
                detaildao.InsertDetailInvoice(tx, detailInvoice, basicInvoice)

                '集計情報
                Dim totaldao As ITotalInfoInvoiceDAO = InvoiceDAOFactory.GetTotalInfoInvoiceDAO
                totaldao.InsertTotalInvoice(tx, detailInvoice, basicInvoice)

                '増減率・定員数情報
                Dim reductiondao As IReductionInfoInvoiceDAO = InvoiceDAOFactory.GetReductionInfoInvoiceDAO
                reductiondao.InsertReductionInvoice(tx, detailInvoice, basicInvoice)

                '様式の種類適用区分
                SaveStyleType(tx)

                ' Committed only after SaveStyleType succeeds, so a failure in it also undoes the
                ' table inserts.
                tx.Commit()

            Catch ex As DAOException
                ' Same handling as DeleteStyle: a DAOException is rolled back and rethrown;
                ' anything else is rolled back, logged and wrapped with the BSN001 message.
                tx.Rollback()
                Throw ex
            Catch ex As Exception
                tx.Rollback()
                LogUtil.WriteLog(ex, Me)
                Throw New BusinessException(ErrorMessageResource.GetInstance().GetMessage("BSN001"), ex)
            Finally
                If cn IsNot Nothing Then
                    cn.Close()
                End If
            End Try
        End Sub

        ''' <summary>コピー元明細書のコピー</summary>
        Private Sub CopyStyleInvoice()
            Dim cn As IDbConnection = ConnectionFactory.GetOpenConnection

            Try
                '基本情報のロード
                Dim basicDAO As IBasicInfoInvoiceDAO = InvoiceDAOFactory.GetBasicInfoInvoiceDAO
                ' The copy-source basic data is read with the new basicInvoice passed in, and the
                ' details below are read for the same pair.
                basicDAO.FindCopyBasicInvoice(cn, basicInvoice, copySource)

                '明細情報
                Dim detailDAO As IDetailInfoInvoiceDAO = InvoiceDAOFactory.GetDetailInfoInvoiceDAO
                Dim details As IList = detailDAO.FindCopyDetailInvoice(cn, basicInvoice, copySource)

                ' Each copied detail has its service looked up again for the new service month; a
                ' detail whose service or office service cannot be found is left out of the copy
                ' without an error.
                For Each detail As DetailInfo In details

                    Dim service As CareService = Nothing
                    ' Style 27 resolves enterprise services by address: an empty or "000000" user
                    ' address falls back to the statement's insurance number.
                    If "27".Equals(basicInvoice.GetStyleNo) Then

                        Dim ensvmst As EnterpriseServiceMaster = EnterpriseServiceMaster.GetInstance()
                        Dim tmpAddress As String = IIf(String.IsNullOrEmpty(detail.GetUserAddress) OrElse "000000".Equals(detail.GetUserAddress), basicInvoice.GetInsuranceNo, detail.GetUserAddress).ToString

                        ' With address "000000" the lookup uses the insurance number directly; any
                        ' other address is used only when it matches an insurer code in the user's
                        ' residence entries for the month, otherwise service stays Nothing.
                        If "000000".Equals(detail.GetUserAddress) Then
                            service = ensvmst.GetEnterpriseService(detail.GetServiceKindCode, detail.GetServiceItemCode, basicInvoice.GetServiceYmm(), tmpAddress)
                        Else
                            '利用者の住所地の保険者番号をチェック
                            Dim userJusyochiInfos As IList = GetBasicInfo().GetUser.GetUserJusyochiInfoList(basicInvoice.GetServiceYmm)
                            Dim userJusyochis As New ArrayList
                            For Each userJusyochiInfo As UserJusyochi In userJusyochiInfos
                                If userJusyochiInfo.GetSSHokensyaCD.Equals(detail.GetUserAddress) Then
                                    service = ensvmst.GetEnterpriseService(detail.GetServiceKindCode, detail.GetServiceItemCode, basicInvoice.GetServiceYmm(), tmpAddress)
                                    Exit For
                                End If
                            Next
                        End If

                    Else
                        Dim mst As ServiceMaster = ServiceMaster.GetInstance()

                        ' Styles 03 and 14 apply the same residence check but look up the care
                        ' service without an address; all other styles look it up directly.
                        If "03".Equals(basicInvoice.GetStyleNo) OrElse "14".Equals(basicInvoice.GetStyleNo) Then

                            If "000000".Equals(detail.GetUserAddress) Then
                                service = mst.GetInvoiceCareService(detail.GetServiceKindCode, detail.GetServiceItemCode, basicInvoice.GetServiceYmm())
                            Else
                                '利用者の住所地の保険者番号をチェック
                                Dim userJusyochiInfos As IList = GetBasicInfo().GetUser.GetUserJusyochiInfoList(basicInvoice.GetServiceYmm)
                                Dim userJusyochis As New ArrayList
                                For Each userJusyochiInfo As UserJusyochi In userJusyochiInfos
                                    If userJusyochiInfo.GetSSHokensyaCD.Equals(detail.GetUserAddress) Then
                                        service = mst.GetInvoiceCareService(detail.GetServiceKindCode, detail.GetServiceItemCode, basicInvoice.GetServiceYmm())
                                        Exit For
                                    End If
                                Next
                            End If
                        Else
                            service = mst.GetInvoiceCareService(detail.GetServiceKindCode, detail.GetServiceItemCode, basicInvoice.GetServiceYmm())
                        End If

                    End If

                    ' The office must offer the detail's service kind for the month and style,
                    ' otherwise the detail is dropped.
                    Dim ofs As OfficeService = basicInvoice.GetOffice.GetOfficeService(detail.GetServiceKindCode(), basicInvoice.GetServiceYmm, basicInvoice.GetStyleNo)
                    If service IsNot Nothing AndAlso ofs IsNot Nothing Then
                        detail.SetCareService(service)

                        ' Details whose service has the Syoguksn setting 2, 3, 4 or 5 are skipped
                        ' and not copied.
                        If detail.GetCareService().GetSearchConfiguration().GetSyoguksn() = "2" Or detail.GetCareService().GetSearchConfiguration().GetSyoguksn() = "3" Or detail.GetCareService().GetSearchConfiguration().GetSyoguksn() = "4" Or detail.GetCareService().GetSearchConfiguration().GetSyoguksn() = "5" Then
                            Continue For
                        End If
                        ' Kind codes 17, 81 and 67, and services whose external service kind is 17
                        ' or 67, keep their copied unitage; every other detail gets a recomputed
                        ' synthetic unit and a service unitage of unit times count, for example
                        ' 250 × 4 = 1,000.
                        Select Case detail.GetServiceKindCode()
                            Case "17", "81", "67"
                            Case Else
                                Select Case detail.GetCareService.GetControlConfiguration.GetExternalServiceKindCode
                                    Case "17", "67"
                                    Case Else
                                        detail.SetUnitage(detailInvoice.GetSyntheticUnit(service, basicInvoice))
                                        ''UPD_S_2013/07/30
                                        detail.SetServiceUnitage(detail.GetUnitage * detail.GetServiceCount)
                                        ''UPD_E_2013/07/30
                                End Select
                        End Select
                        ' ModifyCopyRecapitulation is called after the unitage has been set, with
                        ' basicInvoice as context.
                        detailInvoice.ModifyCopyRecapitulation(basicInvoice, detail)


                        ' Kinds A4, A8, AA, AC and AE take the user cost from the enterprise
                        ' service, and A3, A7, A9, AB and AD its benefit rate; these casts need
                        ' the found service to be an EnterpriseService, else the
                        ' InvalidCastException is caught below and wrapped. Other kinds take the
                        ' statement's insurance benefit rate.
                        Select Case detail.GetServiceKindCode

                            Case "A4", "A8", "AA", "AC", "AE"
                                '基本部分
                                detail.SetUserCost(DirectCast(service, EnterpriseService).GetUserWeightedAmount)

                            Case "A3", "A7", "A9", "AB", "AD"
                                '加算部分
                                detail.SetBenefitRate(Convert.ToInt32(DirectCast(service, EnterpriseService).GetBenefitRate))
                            Case Else
                                detail.SetBenefitRate(Convert.ToInt32(GetBasicInfo().GetInsureBenefitRate))
                        End Select

                        ' Accepted details go in through AddDetailNoCheck, as loaded details do in
                        ' the edit constructor.
                        detailInvoice.AddDetailNoCheck(detail)
                    End If
                Next

            Catch ex As Exception
                ' Any failure, including a DAO error, is logged and wrapped in a BusinessException
                ' with message BSN001; since the constructor calls this method, the statement is
                ' then not created.
                LogUtil.WriteLog(ex, Me)
                Throw New BusinessException(ErrorMessageResource.GetInstance().GetMessage("BSN001"), ex)
            Finally
                If cn IsNot Nothing Then
                    cn.Close()
                End If
            End Try

        End Sub

        ''' <summary>画面保存時詳細情報出力用リストを取得するメソッド</summary>
        ''' <returns>詳細情報一覧</returns>
        Public Function GetPrintDetailInfoList() As IList Implements IStyleInvoice.GetPrintDetailInfoList
            Return detailInvoice.GetPrintDetailInfoList()
        End Function
        ''' <summary>サービス利用票別表用のリストの作成</summary>
        ''' <remarks>別表の詳細情報一覧を取得する 利用者の住所ごと、又は負担者ごとに別表を作成する場合のMethod</remarks>
        ''' <returns>住所又は負担者の数だけ要素がある.その住所又は負担者の明細を含むリスト</returns>
        Public Function GetResidenceDetailInfoList() As IList Implements IStyleInvoice.GetResidenceDetailInfoList
            Return detailInvoice.GetResidenceList()
        End Function
        ''' <summary>緊急時加算集計用メソッド（総合事業版）_UPD_201604</summary>
        ''' <param name="total">集計情報</param>
        Public Sub UpdateSOTotalInfo(ByVal total As TotalInfo) Implements IStyleInvoice.UpdateSOTotalInfo
            detailInvoice.UpdateSOTotal(total)
        End Sub


        ''' <summary>集計情報の計算を行う_19_総合事業 </summary>
        ''' <param name="total">集計情報</param>
        ''' <param name="syoguksn">Syoguksn対象の詳細情報</param>
        ''' <returns>計算済集計情報</returns>
        Public Function CalcTotalInfoFixed(ByVal total As TotalInfo, ByVal syoguksn As DetailInfo) As TotalInfo Implements IStyleInvoice.CalcTotalInfoFixed

            Dim aftertotal As TotalInfo
            Dim tInvoice As ITotalInfoInvoice
            ' Unlike CalcTotalInfo, this uses a new TotalInfoInvoice rather than detailInvoice,
            ' does not call CalcStyleType, passes the total's own kind code, and returns the
            ' result of CalcTotalFixed directly.
            tInvoice = New TotalInfoInvoice()

            aftertotal = tInvoice.CalcTotalFixed(total, basicInvoice, Nothing, syoguksn, total.GetServiceKindCode())

            Return aftertotal

        End Function

#End Region

    End Class

End Namespace
