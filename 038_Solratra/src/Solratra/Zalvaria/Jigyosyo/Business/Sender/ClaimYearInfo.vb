' Handles claim-year records, each keyed by office, service month and exchange code. The code
' finds or creates the open claim year, reports which unsent data exists, deletes claim years
' selected by DAO checks, updates claim years and removes business data of deleted users. One
' shared instance, reached through GetInstance, holds no fields. So every public method opens its
' own connection from ConnectionFactory, gets an IClaimYearDAO from SenderDAOFactory and closes
' the connection in Finally. Every write runs inside an IDbTransaction that is committed on
' success and rolled back when an exception is caught. The per-user HasUntransmissions gathers
' unsent items into four lists and passes them to GetUserLedgerHasUntransmissionMessage, which
' renders at most ten lines grouped by office, month and style, plus an optional trailing 他.
Imports Solratra.Zalvaria.Jigyosyo.DAO
Imports Solratra.Zalvaria.Jigyosyo.Business.Sender.DAO
Imports Solratra.Zalvaria.Jigyosyo.Business.Sender.TO
Imports Solratra.Zalvaria.Jigyosyo.Business.Ledger
Imports Solratra.Zalvaria.Jigyosyo.Business.Invoice
Imports Solratra.Zalvaria.Jigyosyo.Business.Invoice.TO
Imports Solratra.Zalvaria.Jigyosyo.Business.Benefit
Imports Solratra.Zalvaria.Jigyosyo.Util
Imports Solratra.Zalvaria.Jigyosyo.Util.Logger
Imports Solratra.Zalvaria.Jigyosyo.Util.Resource

Namespace Solratra.Zalvaria.Jigyosyo.Business.Sender

    ''' <summary>
    '''	請求年情報を処理するクラス。
    ''' </summary>
    Public Class ClaimYearInfo

		''' <summary>
		'''	このクラスのインスタンス
		''' </summary>
		Private Shared singleton As New ClaimYearInfo()

        ''' <summary>
        '''	請求年情報を処理するクラスのインスタンスを取得する。
        ''' </summary>
        ''' <returns>請求年情報を処理するクラスのインスタンス</returns>
        Public Shared Function GetInstance() As ClaimYearInfo
            ' The instance is built once when the type is first used, and the constructor is
            ' private, so all callers share it. Because it keeps no state, each method below opens
            ' and closes its own connection.
            Return singleton
        End Function

		''' <summary>
		'''	コンストラクタ
		''' </summary>
		Private Sub New()
		End Sub

        ''' <summary>
        '''	請求可能な請求年を取得する。
        ''' </summary>
        ''' <param name="code">業務（5桁コード）</param>
        ''' <param name="serviceMonth">サービス提供年月</param>
        ''' <param name="office">事業所情報(InvoiceYmmSeqNo取得用）</param>
        ''' <returns>請求年情報</returns>
        ''' <exception cref="BusinessException"><c>BusinessException<c>発生</exception>
        Public Function GetPossibleRegisterClaimNo(ByVal code As String, ByVal serviceMonth As String, ByVal office As Business.Ledger.MOffice.TO.Office) As ClaimYear
            'コネクションオープン
            Dim connection As IDbConnection = ConnectionFactory.GetOpenConnection()

            ' Looks up the unsent claim year for this exchange code, service month and office.
            ' When there is none, a new one is numbered from the office's highest InvoiceYmmSeqNo
            ' and inserted, so a claim year is returned unless an exception escapes. Only
            ' DAOException is caught at this level, and it is rethrown. A BusinessException from
            ' the insert passes straight out, and Finally closes the connection in every case.
            Try
                Dim dao As IClaimYearDAO = SenderDAOFactory.GetClaimYearsDAO()
				'未送信の請求年情報を取得
				Dim claimYear As ClaimYear = dao.FindByUntransmissionClaimYear(connection, code, serviceMonth, office)

				' Only a Nothing result from the lookup leads to creating a row; an existing
				' unsent claim year is returned as found.
				If claimYear Is Nothing Then
                    '未送信の請求年情報がない場合作成する。
                    '事業所のInvoiceYmmSeqNoの最大値を取得
                    Dim invoiceYmmSeqNo As Integer = dao.FindByMaxInvoiceYmmSeqNo(connection, code, serviceMonth, office)

                    '事業所のInvoiceYmmSeqNoの最大値より１大きい値をApprovedYmmSeqNoとして採番する。
                    Dim addClaimYear As New ClaimYear()
                    '事業所No
                    addClaimYear.SetOfficeNo(office.GetOfficeNo)
                    'サービス提供年月
                    addClaimYear.SetServiceMonth(serviceMonth)
                    '業務（5桁コード）
                    addClaimYear.SetExchangeInfoIdentificationNo(code)
                    '請求年月
                    addClaimYear.SetClaimMonth("999999")
                    '事業所のInvoiceYmmSeqNoの最大値より１大きい値
                    addClaimYear.SetInvoiceYmmSeqNo(invoiceYmmSeqNo + 1)

                    ' Worked example: if FindByMaxInvoiceYmmSeqNo returns 3, the new row gets
                    ' InvoiceYmmSeqNo 4 and claim month "999999". The lookup and the max query run
                    ' outside this transaction; only the insert is wrapped, so the rollback
                    ' concerns the insert alone.
                    Dim trans As IDbTransaction = Nothing
                    Try
                        trans = connection.BeginTransaction()
                        dao.InsertClaimYear(trans, addClaimYear)
                        trans.Commit()
                        ' The caller receives the result of Clone, taken only after Commit
                        ' succeeds, rather than addClaimYear itself.
                        claimYear = CType(addClaimYear.Clone, ClaimYear)
                    Catch ex As DAOException
                        ' A DAO failure is rolled back and rethrown as the same exception object,
                        ' so callers can still catch it as DAOException.
                        trans.Rollback()
                        Throw ex
                    Catch ex As Exception
                        ' Any other failure is logged together with the row being inserted. It is
                        ' then wrapped in a BusinessException whose text comes from message
                        ' resource BSN001, with the original kept as the inner exception.
                        trans.Rollback()
                        LogUtil.WriteLog(ex, addClaimYear)
                        Throw New BusinessException(ErrorMessageResource.GetInstance.GetMessage("BSN001"), ex)
                    End Try
                End If
                Return claimYear
            Catch ex As DAOException
                Throw ex
            Finally
                If Not connection Is Nothing Then
                    connection.Close()
                End If
            End Try
		End Function

        ''' <summary>
        '''	保険者毎の未送信データを保有しているかチェックを行う。
        ''' </summary>
        ''' <param name="office">事業所情報</param>
        ''' <returns>保険者情報を保有する場合、保険者情報が格納されたILIstを返す。<br/>
        ''' メッセージが設定されたArrayListを返す。</returns>
        ''' <exception cref="DAOException"><c>DAOException<c>発生</exception>
        Public Function HasUntransmissions(ByVal office As Business.Ledger.MOffice.TO.Office) As IList
            'コネクションオープン
            Dim connection As IDbConnection = ConnectionFactory.GetOpenConnection
            ' Runs three queries on one connection: codes "7111" and "7113" with the flag True,
            ' then "8121" with False. The second and third results are appended onto the list the
            ' first query returned, so the result keeps that order. The For Each loops cast every
            ' appended element to HasUntransmission, and an element of another type raises
            ' InvalidCastException. Nothing is filtered or de-duplicated here.
            Try
                Dim dao As IClaimYearDAO = SenderDAOFactory.GetClaimYearsDAO
                Dim claimYears As IList

                '未送信分を取得する
                claimYears = dao.FindByUntransmissionClaimYears(connection, office, True, "7111")
                'あんま情報を取得する
                Dim sevenThreeInfoList As IList = dao.FindByUntransmissionClaimYears(connection, office, True, "7113")
                For Each claimYear2 As HasUntransmission In sevenThreeInfoList
                    claimYears.Add(claimYear2)
                Next
                Dim benefits As IList = dao.FindByUntransmissionClaimYears(connection, office, False, "8121")
                For Each claimYear3 As HasUntransmission In benefits
                    claimYears.Add(claimYear3)
                Next

                Return claimYears

            Catch ex As DAOException
                Throw ex

            Finally
                If Not connection Is Nothing Then
                    connection.Close()
                End If
            End Try
        End Function

        ''' <summary>
        '''	ログインユーザー毎の未送信データを保有しているかチェックを行う。
        ''' </summary>
        ''' <param name="user">ログインユーザー情報</param>
        ''' <param name="message">メッセージ</param>
        ''' <returns> True:保有している  False:保有していない</returns>
        ''' <exception cref="DAOException"><c>DAOException<c>発生</exception>
        Public Function HasUntransmissions(ByVal user As Business.Ledger.MUser.TO.User, ByRef message As String) As Boolean
            'コネクションオープン
            Dim connection As IDbConnection = ConnectionFactory.GetOpenConnection()
            ' Walks every unsent claim year and, by its exchange code, gathers the unsent items
            ' that belong to this user into four lists. After the loop, True is returned with
            ' message filled in if any list has items. When all four are empty, False is returned
            ' and message keeps whatever the caller passed in.
            Try
                'DAOを取得する
                Dim dao As IClaimYearDAO = SenderDAOFactory.GetClaimYearsDAO()
                '未送信の請求年情報を取得する。
                Dim claimYears As IList = dao.FindByUntransmissionClaimYears(connection)

                '初期化
                Dim infoBenList As New ArrayList()
                Dim benefitbasicInfoList As New ArrayList()
                ' infoAMLList gets both the per-user seven-info rows and the filtered rows from
                ' FindByClaimYearInvoiceSevenInfoList2. It becomes the sevenInfoList argument of
                ' the message builder.
                Dim infoAMLList As New ArrayList()
                ' basicAMLList is filled only for "7113" claim years and is passed as
                ' threeOfSevenInfoList; the builder keeps only styles "27" and "28" from it.
                Dim basicAMLList As New ArrayList()

                '取得した請求年情報ごとに一件づつ取得分の請求データがあるか判定
                For Each claimYear As ClaimYear In claimYears
                    ' This is an exact string comparison. Every code other than "7111" and "7113",
                    ' such as "8121", falls to the Else branch and is read as benefit basic info.
                    If (claimYear.GetExchangeInfoIdentificationNo.Equals("7111")) Then
                        '登録、訂正、削除データがあるか確認
                        '未送信の基本情報を取得
                        infoBenList.AddRange(dao.FindByClaimYearInvoiceBasicInfoList(connection, claimYear, user))
                        '未送信の給付管理票（新規）または変更で異動してない情報を取得
                        infoAMLList.AddRange(dao.FindByClaimYearInvoiceSevenInfoList(connection, claimYear, user))

                        '異動した場合、異動前の情報がリストに含まれるので、
                        '自分自身の情報を取得する必要がある場合取得する。
                        Dim list As IList = dao.FindByClaimYearInvoiceSevenInfoList2(connection, claimYear)
                        ' Both the insured number and the insurance number must equal the user's.
                        ' VB's And evaluates both sides, so both getters run for every row.
                        For Each bAML As Benefit.TO.InvoiceSevenBasicInfo2 In list
                            If bAML.GetUser.GetInsuredNo.Equals(user.GetInsuredNo) _
                            And bAML.GetUser.GetInsuranceNo.Equals(user.GetInsuranceNo) Then
                                infoAMLList.Add(bAML)
                            End If
                        Next
                    ElseIf (claimYear.GetExchangeInfoIdentificationNo.Equals("7113")) Then
                        'あんま
                        '削除　以外　のデータがあるか確認
                        '未送信の基本情報を取得
                        basicAMLList.AddRange(dao.FindByClaimYearInvoiceBasicInfoList(connection, claimYear, user))
                    Else
                        '未送信の給付基本情報セット
                        benefitbasicInfoList.AddRange(dao.FindByUntransmissionBenefitBasicInfoList(connection, claimYear, user))
                    End If
                Next

                ' The arguments go in a different order from the declarations above: infoBenList
                ' becomes basicInfoList, benefitbasicInfoList stays, basicAMLList becomes
                ' threeOfSevenInfoList and infoAMLList becomes sevenInfoList.
                If (infoBenList.Count > 0) OrElse (benefitbasicInfoList.Count > 0) OrElse (basicAMLList.Count > 0) OrElse (infoAMLList.Count > 0) Then
                    message = GetUserLedgerHasUntransmissionMessage(infoBenList, benefitbasicInfoList, basicAMLList, infoAMLList)
                    Return True
                End If
                Return False
            Catch ex As DAOException
                'DAOExceptionはそのままスロー
                Throw ex
            Finally
                If Not connection Is Nothing Then
                    connection.Close()
                End If
            End Try
		End Function

		''' <summary>
		'''	請求書不要の請求年情報を削除する。
		''' </summary>
        ''' <param name="office">事業所情報</param>
        ''' <param name="code">業務（5桁コード）</param>
        ''' <param name="deletedList">削除した請求年情報一覧</param>
		Public Sub DeleteUnnecessaryClaimYearsInvoice(ByVal office As Business.Ledger.MOffice.TO.Office, ByVal code As String, ByVal deletedList As IList)
			' Collects unsent claim years for one exchange code, or for "7111" plus "7113" when
			' code is empty. Those whose IsUnnecessaryInvoice check returns False are queued, and
			' DeleteUnnecessaryClaimYears deletes them together. The candidates come from
			' GetUntransmissions on its own connections, and the deletion uses another connection.
			' So the connection opened here serves only the checks and stays open until Finally.
			Dim connection As IDbConnection = ConnectionFactory.GetOpenConnection
			Try
				Dim claimYearListAll As IList
                ' code must not be Nothing, since Equals is called on it. An empty code selects
                ' the "7111" candidates followed by the "7113" ones.
                If code.Equals(String.Empty) Then
                    '送信非対象の7111と７113をすべて取得
                    claimYearListAll = GetUntransmissions(office, "7111")
                    Dim anmaList As IList = GetUntransmissions(office, "7113")
                    If Not anmaList Is Nothing Then
                        For Each claimYear As ClaimYear In anmaList
                            claimYearListAll.Add(claimYear)
                        Next
                    End If
                Else
                    claimYearListAll = GetUntransmissions(office, code)
                End If


                ' With no candidates there is nothing to check or delete; Finally still closes the
                ' connection opened above.
                If claimYearListAll Is Nothing Then
                    Exit Sub
                End If

                Dim claimYearsList As New ArrayList
                Dim dao As IClaimYearDAO = SenderDAOFactory.GetClaimYearsDAO()

                '請求書不要のコードは、99にする
                '法別は考慮しいない（便宜上大丈夫か）
                'あんま（7113）は請求書不要のコードは"27"にする
                Dim i As Integer = 0
                ' Each claim year is checked separately on the shared connection. For "7113" the
                ' check gets the style value "27", and every other code gets String.Empty.
                ' Example: candidate A ("7111", check False) and candidate B ("7113", check True)
                ' leave only A in claimYearsList.
                For i = 0 To claimYearListAll.Count - 1
                    Dim claimYear As ClaimYear = CType(claimYearListAll(i), ClaimYear)
                    If claimYear.GetExchangeInfoIdentificationNo.Equals("7113") Then
                        '業務コードがあんまの場合
                        If dao.IsUnnecessaryInvoice(connection, claimYear, "27") = False Then
                            claimYearsList.Add(claimYear)
                        End If
                    Else
                        '業務コードが 7113(あんま)以外の場合
                        If dao.IsUnnecessaryInvoice(connection, claimYear, String.Empty) = False Then
                            claimYearsList.Add(claimYear)
                        End If
                    End If
                Next

                ' Skipping the call for an empty list avoids opening another connection just to
                ' commit an empty transaction.
                If claimYearsList.Count > 0 Then
                    DeleteUnnecessaryClaimYears(claimYearsList)
                End If

            Catch ex As DAOException
				Throw ex
			Finally
				If Not connection Is Nothing Then
					connection.Close()
				End If
			End Try
        End Sub

        ''' <summary>
        '''	請求書不要の請求年情報を削除する。
        ''' </summary>
        ''' <param name="office">事業所情報</param>
        Public Sub DeleteUnnecessaryClaimYearsBenefit(ByVal office As Business.Ledger.MOffice.TO.Office)
            '請求年情報を取得（給付管理票）
            Dim claimYearListAll As IList = GetUntransmissions(office, "8121")

            ' The candidates are fetched before this method opens a connection, so this early exit
            ' has nothing to close.
            If claimYearListAll Is Nothing Then
                Exit Sub
            End If

            Dim claimYearsList As New ArrayList
            Dim connection As IDbConnection = ConnectionFactory.GetOpenConnection

            ' Only claim years whose IsUnnecessaryBenefit check returns False are queued.
            ' DeleteUnnecessaryClaimYears then deletes them on its own connection and transaction
            ' while this connection is still open.
            Try
                Dim dao As IClaimYearDAO = SenderDAOFactory.GetClaimYearsDAO()

                '対象データがない場合、請求年を削除する。
                For Each claimYear As ClaimYear In claimYearListAll
                    If dao.IsUnnecessaryBenefit(connection, claimYear) = False Then
                        claimYearsList.Add(claimYear)
                    End If
                Next

                If claimYearsList.Count > 0 Then
                    DeleteUnnecessaryClaimYears(claimYearsList)
                End If

            Catch ex As DAOException
                Throw ex
            Finally
                If Not connection Is Nothing Then
                    connection.Close()
                End If
			End Try
		End Sub

		''' <summary>
		'''	請求書不要の請求年情報を削除する。
		''' </summary>
        ''' <param name="office">事業所情報</param>
        Public Sub DeleteUnnecessaryClaimYearsReexamination(ByVal office As Business.Ledger.MOffice.TO.Office)
            '請求年情報を取得（債権管理）
            Dim claimYearListAll As IList = GetUntransmissions(office, "71B1")

            ' Same flow as the benefit pruning above, here for code "71B1" and the
            ' IsUnnecessaryReexamination check.
            If claimYearListAll Is Nothing Then
                Exit Sub
            End If

            Dim claimYearsList As New ArrayList
            Dim connection As IDbConnection = ConnectionFactory.GetOpenConnection

            Try
                Dim dao As IClaimYearDAO = SenderDAOFactory.GetClaimYearsDAO()

                '対象データがない場合、請求年を削除する。
                For Each claimYear As ClaimYear In claimYearListAll
                    If dao.IsUnnecessaryReexamination(connection, claimYear) = False Then
                        claimYearsList.Add(claimYear)
                    End If
                Next

                If claimYearsList.Count > 0 Then
                    DeleteUnnecessaryClaimYears(claimYearsList)
                End If

            Catch ex As DAOException
                Throw ex
            Finally
                If Not connection Is Nothing Then
                    connection.Close()
                End If
            End Try
        End Sub

        ''' <summary>
        '''	請求書不要の請求年情報を削除する。
        ''' </summary>
        ''' <param name="climeYearsList">削除対象請を求年情報</param>
        ''' <exception cref="DAOException"><c>DAOException<c>発生</exception>
        ''' <exception cref="Exception"><c>Exception<c>発生</exception>
        Private Sub DeleteUnnecessaryClaimYears(ByVal climeYearsList As IList)
			Dim connection As IDBConnection
			Dim trans As IDbTransaction = Nothing
			connection = ConnectionFactory.GetOpenConnection

			' All listed claim years are deleted in one transaction. Either every row goes, or on
			' any exception the rollback restores them all and the exception is rethrown.
			Try
				Dim dao As IClaimYearDAO = SenderDAOFactory.GetClaimYearsDAO()

				trans = connection.BeginTransaction()

				For Each climeYear As ClaimYear In climeYearsList
					dao.DeleteClaimYear(trans, climeYear)
				Next
				trans.Commit()
			Catch ex As DAOException
				trans.Rollback()
				Throw ex
			Catch ex As Exception
				trans.Rollback()
				Throw ex
			Finally
				If Not connection Is Nothing Then
					connection.Close()
				End If
			End Try
		End Sub

		''' <summary>
		'''	未送信の請求年情報を取得する。
		''' </summary>
		''' <param name="office">事業所情報</param>
		''' <param name="code">検索対象の業務コード</param>
		''' <returns>未送信の請求年情報のILIst</returns>
		''' <exception cref="DAOException"><c>DAOException<c>発生</exception>
		Public Function GetUntransmissions(ByVal office As Business.Ledger.MOffice.TO.Office, ByVal code As String) As IList
			' Wraps the office-and-code form of FindByUntransmissionClaimYears. Finally closes the
			' connection before the caller gets the list, and the delete methods above test the
			' result for Nothing before using it.
			Dim connection As IDbConnection = ConnectionFactory.GetOpenConnection
			Dim claimYearsList As IList
			Try
				Dim dao As IClaimYearDAO = SenderDAOFactory.GetClaimYearsDAO()
				claimYearsList = dao.FindByUntransmissionClaimYears(connection, office, code)
				Return claimYearsList

			Catch ex As DAOException
				Throw ex

			Finally
				If Not connection Is Nothing Then
					connection.Close()
				End If
			End Try
		End Function

        ''' <summary>
        '''	送信済みの請求年情報を取得する。
        ''' </summary>
        ''' <param name="office">事業所情報</param>
        ''' <returns>送信済みの請求年情報のIList</returns>
        ''' <exception cref="DAOException"><c>DAOException<c>発生</exception>
        Public Function GetTransmissions(ByVal office As Business.Ledger.MOffice.TO.Office) As IList
            ' Same pattern for claim years already sent; the office is the only filter passed.
            Dim connection As IDbConnection = ConnectionFactory.GetOpenConnection

            Dim claimYearsList As IList
            Try
                Dim dao As IClaimYearDAO = SenderDAOFactory.GetClaimYearsDAO()
                claimYearsList = dao.FindByTransmissionClaimYears(connection, office)

                Return claimYearsList

            Catch ex As DAOException
                Throw ex

            Finally
                If Not connection Is Nothing Then
                    connection.Close()
                End If
            End Try
        End Function

        ''' <summary>
        '''	請求年情報に含まれる、送信済み基本情報一覧を取得する。
        ''' </summary>
        ''' <param name="claimYear">請求年情報入力情報</param>
        ''' <returns>送信済み基本情報が格納されたILIst</returns>
        ''' <exception cref="DAOException"><c>DAOException<c>発生</exception>
        ''' <remarks>GetClaimYearInvoiceBasicInfoList(入力処理)をコピペして作成</remarks>
        Public Function GetClaimYearInvoiceBasicInfoList(ByVal claimYear As ClaimYear) As IList
            ' Calls the two-argument FindByClaimYearInvoiceBasicInfoList, without the user
            ' argument that the per-user HasUntransmissions passes.
            Dim connection As IDbConnection = ConnectionFactory.GetOpenConnection
            Try
                Dim dao As IClaimYearDAO = SenderDAOFactory.GetClaimYearsDAO()
                Dim claimYearList As IList = dao.FindByClaimYearInvoiceBasicInfoList(connection, claimYear)
                Return claimYearList
            Catch ex As DAOException
                Throw ex
            Finally

                If Not connection Is Nothing Then
                    connection.Close()
                End If

            End Try

        End Function

		''' <summary>
		'''	請求年情報に含まれる、送信済み給付管理票一覧を取得する。
		''' </summary>
		''' <param name="claimYear">請求年情報入力情報</param>
		''' <returns>送信済み給付管理票が格納されたILIst</returns>
        ''' <exception cref="DAOException"><c>DAOException<c>発生</exception>
        ''' <remarks>GetClaimYearInvoiceSevenInfoList(入力処理)をコピペして作成</remarks>
        Public Function GetClaimYearInvoiceSevenInfoList(ByVal claimYear As ClaimYear) As IList
            ' Calls the two-argument FindByClaimYearInvoiceSevenInfoList, with no user argument.
            Dim connection As IDbConnection = ConnectionFactory.GetOpenConnection
            Try
                Dim dao As IClaimYearDAO = SenderDAOFactory.GetClaimYearsDAO()
                Dim claimYearList As IList = dao.FindByClaimYearInvoiceSevenInfoList(connection, claimYear)
                Return claimYearList
            Catch ex As DAOException
                Throw ex
            Finally

                If Not connection Is Nothing Then
                    connection.Close()
                End If

            End Try

        End Function

		''' <summary>
		'''	請求年情報に含まれる、送信済み給付管理票一覧を取得する。
		''' </summary>
		''' <param name="claimYear">請求年情報入力情報</param>
		''' <returns>送信済み給付管理票が格納されたILIst</returns>
		''' <exception cref="DAOException"><c>DAOException<c>発生</exception>
        Public Function GetClaimYearInvoiceSevenInfoList2104(ByVal claimYear As ClaimYear) As IList
            ' Runs the same FindByClaimYearInvoiceSevenInfoList2 query that HasUntransmissions
            ' filters by insured and insurance number, and returns its rows unfiltered.
            Dim connection As IDbConnection = ConnectionFactory.GetOpenConnection
            Try
                Dim dao As IClaimYearDAO = SenderDAOFactory.GetClaimYearsDAO()
                '法第42条が異動したデータを除外する。
                Dim claimYearList As IList = dao.FindByClaimYearInvoiceSevenInfoList2(connection, claimYear)
                Return claimYearList
            Catch ex As DAOException
                Throw ex
            Finally
                If Not connection Is Nothing Then
                    connection.Close()
                End If
            End Try
        End Function

        ''' <summary>
        '''	請求年情報に含まれる、送信済み基本情報一覧を取得する。
        ''' </summary>
        ''' <param name="claimYear">請求年情報入力情報</param>
        ''' <returns>送信済み基本情報が格納されたILIst</returns>
        ''' <exception cref="DAOException"><c>DAOException<c>発生</exception>
        Public Function GetUntransmissionBenefitBasicInfoList(ByVal claimYear As ClaimYear) As IList
            ' Calls the two-argument FindByUntransmissionBenefitBasicInfoList; the per-user path
            ' passes a user as well.
            Dim connection As IDbConnection = ConnectionFactory.GetOpenConnection
            Try
                Dim dao As IClaimYearDAO = SenderDAOFactory.GetClaimYearsDAO()
                Dim claimYearList As IList = dao.FindByUntransmissionBenefitBasicInfoList(connection, claimYear)
                Return claimYearList
            Catch ex As DAOException
                Throw ex
            Finally
                If Not connection Is Nothing Then
                    connection.Close()
                End If
            End Try
        End Function

		''' <summary>
		'''	請求年情報を更新する。
		''' </summary>
		''' <param name="claimYears">請求年情報のリスト</param>
		''' <exception cref="DAOException"><c>DAOException<c>発生</exception>
		''' <exception cref="Exception"><c>Exception<c>発生</exception>
		Public Sub UpdateClaimYears(ByVal claimYears As IList)
			Dim connection As IDBConnection
			Dim trans As IDbTransaction = Nothing
			connection = ConnectionFactory.GetOpenConnection
			' The whole list goes to the DAO in one call inside one transaction, so an exception
			' rolls back every update made through it.
			Try
				Dim dao As IClaimYearDAO = SenderDAOFactory.GetClaimYearsDAO()
                trans = connection.BeginTransaction()
                dao.UpdateClaimYears(trans, claimYears)
                trans.Commit()
            Catch ex As DAOException
                trans.Rollback()
                Throw ex
            Catch ex As Exception
                trans.Rollback()
                Throw ex
            Finally
                If Not connection Is Nothing Then
                    connection.Close()
				End If
			End Try
		End Sub

        ''' <summary>
        '''	作成結果を取得する。
        ''' </summary>
        ''' <param name="claimYear">取得条件となる請求年情報</param>
        ''' <returns>作成結果一覧</returns>
        ''' <exception cref="BusinessException"><c>BusinessException<c>発生</exception>
        ''' <exception cref="DAOException"><c>DAOException<c>発生</exception>
        ''' <exception cref="Exception"><c>Exception<c>発生</exception>
        Public Function GetCreationResultList(ByVal claimYear As ClaimYear) As IList
            'コネクションオープン
            Dim connection As IDbConnection = ConnectionFactory.GetOpenConnection

            ' Unlike the plain readers, a non-DAO failure here is logged without a context object
            ' and turned into a BusinessException with resource message BSN001. DAOException
            ' passes through unchanged.
            Try
                Dim dao As IClaimYearDAO = SenderDAOFactory.GetClaimYearsDAO()
                Dim claimYearList As IList = dao.FindCreationResult(connection, claimYear)
                Return claimYearList

            Catch ex As DAOException
                Throw ex

            Catch ex As Exception
                '例外をログに出力
                LogUtil.WriteLog(ex, Nothing)
                Throw New BusinessException(ErrorMessageResource.GetInstance.GetMessage("BSN001"), ex)

            Finally
                If Not connection Is Nothing Then
                    connection.Close()
                End If

            End Try

        End Function

		''' <summary>
		'''	未送信データ保有メッセージ取得
		''' </summary>
        ''' <param name="basicInfoList">基本情報リスト</param>
        ''' <param name="benefitbasicInfoList">給付基本情報リスト</param>
        ''' <param name="threeOfSevenInfoList">給付管理票3・7情報リスト</param>
        ''' <param name="sevenInfoList">給付管理票7-2情報リスト</param>
        ''' <returns>取得されたメッセージ</returns>
        ''' <exception cref="DAOException"><c>DAOException<c>発生</exception>
        Private Function GetUserLedgerHasUntransmissionMessage( _
                ByVal basicInfoList As IList, ByVal benefitbasicInfoList As IList, _
                ByVal threeOfSevenInfoList As IList, ByVal sevenInfoList As IList) As String

            ' Works in two passes. First, each of the four lists is folded into dictionary, keyed
            ' by office number and name. Each office starts with a copy of styleList, and a slot
            ' still holding its style-number string is a placeholder until an item replaces it
            ' with an ArrayList of display lines. Second, the output pass writes offices in sorted
            ' key order and, within each office, months in ascending order and slots in styleArray
            ' order. A running line count f caps the text at ten lines.
            Dim message As String = String.Empty
            ' Markers: 「・」 starts each item line, 「：」 joins month to style name and office number
            ' to office name, and 「◆」 starts each office header. Lines end with
            ' Environment.NewLine.
            Dim rowBreak As String = System.Environment.NewLine
            Dim dictionary As IDictionary(Of String, ArrayList)
            Dim subject As String = "・"
            Dim style As String = "："
            Dim header As String = "◆"
            ' Max counts offices plus items, duplicates included. When it exceeds maxDictionary
            ' (10) the text ends with 他; for example, one office with 12 items gives Max = 13.
            Dim Max As Integer = 0
            Dim maxDictionary As Integer = 10
            Dim tmpServiceYmmList As New ArrayList
            Dim tmpServiceYmmList2 As IList
            Dim isFinishedCount As Boolean = False
            'あんま法情報管理用
            Dim swapStyleNo = "18"
            Dim setStyleNo = "07"
            Dim index = 0
            ' Slots are told apart by runtime type name: "String" marks an untouched placeholder
            ' copied from styleList, and anything else is a list of lines.
            Dim checkTypeString As String = "String"

            '2012/3/29 表示順修正に伴い追加
            Dim styleArray As String() = _
                    {"03", "14", "27", "04", "15", "05", "16", "06", _
                    "17", "07", "19", "20", "21", "22", "23", "25", "12", _
                    "24", "28", "08", "09", "10", ""}
            ' Position in styleArray sets the order of styles within an office. A style missing
            ' from it makes IndexOf return -1, and indexing the slot list with -1 throws
            ' ArgumentOutOfRangeException.
            Dim styleList As New ArrayList(styleArray)

            Dim itemArray(23) As String

            '請求年情報に含まれる、未送信の基本情報リストをまわす。
            dictionary = New Dictionary(Of String, ArrayList)
            ' Basic-info items of style "27" or "28" are skipped here. The threeOfSeven loop below
            ' accepts only those two styles, so the two lists split the styles between them.
            For Each basicInfo As BasicInfo In basicInfoList

                ' 「基本情報」に下記様式が含まれる場合表示しない
                '5683 5682 5681 5684 5678 5685
                If (basicInfo.GetStyleNo.Equals("28")) Then
                    Continue For
                ElseIf (basicInfo.GetStyleNo.Equals("27")) Then
                    Continue For
                End If

                ' The key joins office number and name, so one number under two names makes two
                ' groups. Each new office gets its own copy of styleList, so filling a slot for
                ' one office never changes another.
                If Not dictionary.ContainsKey(basicInfo.GetOfficeNo & style & basicInfo.GetOfficeName) Then
                    dictionary.Add(basicInfo.GetOfficeNo & style & basicInfo.GetOfficeName, New ArrayList(styleList))
                    Max += 1
                End If

                ' Each line is 「・」, the Japanese-formatted month, 「：」 and the style name looked up
                ' by style number and month. The output pass later matches on the month text
                ' inside the line.
                Dim tmpStr As String = subject & DateUtil.ToJapaneseMonth(basicInfo.GetServiceYmm) & style & ControlMaster.IdentificationNoMaster.GetInstance.GetIdentificationNoFromStyleNo(basicInfo.GetStyleNo, basicInfo.GetServiceYmm).GetStyleName

                Dim tmpStyleNo As String = basicInfo.GetStyleNo
                ' 18を07にすり替える
                If tmpStyleNo.Equals(swapStyleNo) = True Then
                    tmpStyleNo = setStyleNo
                End If

                '処理中の保険者情報に項目情報がない場合
                'メッセージを作成
                index = styleList.IndexOf(tmpStyleNo)
                ' Nothing or a placeholder string is replaced with a fresh ArrayList, so the CType
                ' on the next statement always sees a list.
                If (IsNothing(dictionary(basicInfo.GetOfficeNo & style & basicInfo.GetOfficeName)(index))) OrElse _
                    dictionary(basicInfo.GetOfficeNo & style & basicInfo.GetOfficeName)(index).GetType.Name.Equals(checkTypeString) Then
                    dictionary(basicInfo.GetOfficeNo & style & basicInfo.GetOfficeName)(index) = New ArrayList
                End If

                CType(dictionary(basicInfo.GetOfficeNo & style & basicInfo.GetOfficeName)(index), ArrayList).Add(tmpStr)
                Max += 1

                '請求年情報に含まれる、未送信の基本情報の作成年月リストに現在の作成年月が含まれていない
                If tmpServiceYmmList.Contains(basicInfo.GetServiceYmm) = False Then
                    ' Each month is stored once across all four lists; together they drive the
                    ' month loop of the output pass.
                    tmpServiceYmmList.Add(basicInfo.GetServiceYmm)
                End If
            Next

            '請求年情報に含まれる、未送信の給付管理票(7 - 2 '第七の二')
            For Each InvoiceSevenBasicInfo2 As Benefit.TO.InvoiceSevenBasicInfo2 In sevenInfoList

                '保険者に項目を作成
                If Not dictionary.ContainsKey(InvoiceSevenBasicInfo2.GetOfficeNo & style & InvoiceSevenBasicInfo2.GetOfficeName) Then
                    dictionary.Add(InvoiceSevenBasicInfo2.GetOfficeNo & style & InvoiceSevenBasicInfo2.GetOfficeName, New ArrayList(styleList))
                    Max += 1
                End If

                ' Seven-info items get a fixed title instead of a master lookup: style "24" is
                ' labelled 様式第七の二, and any other style 様式第七. No "18" to "07" swap is applied here,
                ' so their style must appear in styleArray as is.
                Dim headerSevenStr As String = "様式第七"

                If InvoiceSevenBasicInfo2.GetStyleNo.Equals("24") Then
                    headerSevenStr = "様式第七の二"
                End If

                '処理中の保険者情報に項目情報がない場合
                'メッセージを作成
                index = styleList.IndexOf(InvoiceSevenBasicInfo2.GetStyleNo)

                Dim tmpHeader As String = subject & DateUtil.ToJapaneseMonth(InvoiceSevenBasicInfo2.GetServiceMonth) & style & headerSevenStr

                If (IsNothing(dictionary(InvoiceSevenBasicInfo2.GetOfficeNo & style & InvoiceSevenBasicInfo2.GetOfficeName)(index))) OrElse _
                    dictionary(InvoiceSevenBasicInfo2.GetOfficeNo & style & InvoiceSevenBasicInfo2.GetOfficeName)(index).GetType.Name.Equals(checkTypeString) Then
                    dictionary(InvoiceSevenBasicInfo2.GetOfficeNo & style & InvoiceSevenBasicInfo2.GetOfficeName)(index) = New ArrayList
                End If

                CType(dictionary(InvoiceSevenBasicInfo2.GetOfficeNo & style & InvoiceSevenBasicInfo2.GetOfficeName)(index), ArrayList).Add(tmpHeader)
                Max += 1

                '請求年情報に含まれる、未送信の基本情報の作成年月リストに現在の作成年月が含まれていない
                If tmpServiceYmmList.Contains(InvoiceSevenBasicInfo2.GetServiceMonth) = False Then
                    tmpServiceYmmList.Add(InvoiceSevenBasicInfo2.GetServiceMonth)
                End If

            Next

            '請求年情報に含まれる、未送信の給付管理票(3 ・ 7)
            For Each threeOfSevenBasicInfo As BasicInfo In threeOfSevenInfoList
                ' ５６８３、５６８２、５６８１、５６８４、　５６７８、　５６８５
                If (threeOfSevenBasicInfo.GetStyleNo.Equals("28")) OrElse (threeOfSevenBasicInfo.GetStyleNo.Equals("27")) Then
                Else
                    ' The empty Then branch above keeps only styles "27" and "28"; every other
                    ' item is skipped.
                    Continue For
                End If

                '保険者に項目を作成
                If Not dictionary.ContainsKey(threeOfSevenBasicInfo.GetOfficeNo & style & threeOfSevenBasicInfo.GetOfficeName) Then
                    dictionary.Add(threeOfSevenBasicInfo.GetOfficeNo & style & threeOfSevenBasicInfo.GetOfficeName, New ArrayList(styleList))
                    Max += 1
                End If

                Dim tmpStr As String = subject & DateUtil.ToJapaneseMonth(threeOfSevenBasicInfo.GetServiceYmm) & style & ControlMaster.IdentificationNoMaster.GetInstance.GetIdentificationNoFromStyleNo(threeOfSevenBasicInfo.GetStyleNo, threeOfSevenBasicInfo.GetServiceYmm).GetStyleName

                '処理中の保険者情報に項目情報がない場合
                'メッセージを作成
                index = styleList.IndexOf(threeOfSevenBasicInfo.GetStyleNo)
                If (IsNothing(dictionary(threeOfSevenBasicInfo.GetOfficeNo & style & threeOfSevenBasicInfo.GetOfficeName)(index))) OrElse _
                    dictionary(threeOfSevenBasicInfo.GetOfficeNo & style & threeOfSevenBasicInfo.GetOfficeName)(index).GetType.Name.Equals(checkTypeString) Then
                    dictionary(threeOfSevenBasicInfo.GetOfficeNo & style & threeOfSevenBasicInfo.GetOfficeName)(index) = New ArrayList
                End If

                CType(dictionary(threeOfSevenBasicInfo.GetOfficeNo & style & threeOfSevenBasicInfo.GetOfficeName)(index), ArrayList).Add(tmpStr)
                Max += 1

                '請求年情報に含まれる、未送信の基本情報の作成年月リストに現在の作成年月が含まれていない
                If tmpServiceYmmList.Contains(threeOfSevenBasicInfo.GetServiceYmm) = False Then
                    tmpServiceYmmList.Add(threeOfSevenBasicInfo.GetServiceYmm)
                End If
            Next

            '請求年情報に含まれる、未送信の給付基本情報
            For Each benefitBasicInfo As Benefit.TO.BenefitBasicInfo In benefitbasicInfoList

                '保険者に項目を作成
                If Not dictionary.ContainsKey(benefitBasicInfo.GetOfficeNo & style & benefitBasicInfo.GetOfficeName) Then
                    dictionary.Add(benefitBasicInfo.GetOfficeNo & style & benefitBasicInfo.GetOfficeName, New ArrayList(styleList))
                    Max += 1
                End If

                Dim tmpStr As String = subject & DateUtil.ToJapaneseMonth(benefitBasicInfo.GetServiceMonth) & style & "給付管理票"

                '処理中の保険者情報に項目情報がない場合
                'メッセージを作成
                index = 22
                ' Benefit basic info always uses index 22, the last slot of styleArray, so its
                ' lines come after every styled item of the same office and month.
                If (IsNothing(dictionary(benefitBasicInfo.GetOfficeNo & style & benefitBasicInfo.GetOfficeName)(index))) OrElse _
                    dictionary(benefitBasicInfo.GetOfficeNo & style & benefitBasicInfo.GetOfficeName)(index).GetType.Name.Equals(checkTypeString) Then
                    dictionary(benefitBasicInfo.GetOfficeNo & style & benefitBasicInfo.GetOfficeName)(index) = New ArrayList
                End If

                CType(dictionary(benefitBasicInfo.GetOfficeNo & style & benefitBasicInfo.GetOfficeName)(index), ArrayList).Add(tmpStr)
                Max += 1

                '請求年情報に含まれる、未送信の基本情報の作成年月リストに現在の作成年月が含まれていない
                If tmpServiceYmmList.Contains(benefitBasicInfo.GetServiceMonth) = False Then
                    tmpServiceYmmList.Add(benefitBasicInfo.GetServiceMonth)
                End If
            Next

            '押下作成年月の格納配列反復
            Dim f As Integer = 0

            '作成年月を辞書順にソート

            Dim tmpDictionaryKeyList As IList(Of String) = (From key In dictionary.Keys _
                                                          Select key _
                                                          Order By key).ToList
            ' Months are sorted as stored values, not as their formatted Japanese text.
            tmpServiceYmmList2 = (From serviceYmm In tmpServiceYmmList _
                                Select serviceYmm _
                                Order By serviceYmm Ascending).ToList

            '作成対象の保険者をまわす
            For Each dKey As String In tmpDictionaryKeyList

                ' A new office header is written only while f is at most 8. After the header f is
                ' at most 9, which leaves room for at least one item within the ten-line cap.
                ' Stopping here sets isFinishedCount so that 他 is appended.
                If f > 8 Then
                    isFinishedCount = True
                    Exit For
                End If

                message = message & header & dKey & rowBreak
                f += 1

                For Each strTmpServiceYmm As String In tmpServiceYmmList2

                    ' Within one month, the office's slots are visited in styleArray order, and
                    ' placeholder strings are skipped.
                    For Each list As Object In dictionary(dKey)

                        'エラー回避用追加部
                        If list.GetType.Name.Equals(checkTypeString) Then
                            Continue For
                        End If

                        If f < maxDictionary Then
                            ' 作成年月判定を行う
                            ' 同じItem が出てきたら追加しない
                            Dim tmpStrArray As New ArrayList

                            ' tmpStrArray is created anew for every slot and month, so it
                            ' suppresses repeated lines only within one style slot of one month.
                            For Each str As String In CType(list, ArrayList)

                                ' 10項目以上は表示しない
                                ' 既に書いてあるものに追加しない
                                If tmpStrArray.Contains(str) Then
                                    Continue For
                                End If
                                ' A line belongs to the current month when it contains that
                                ' month's formatted text, which every line gets when it is built.
                                If str.Contains(DateUtil.ToJapaneseMonth(strTmpServiceYmm)) = False Then
                                    Continue For
                                End If

                                ' Every written line carries its own trailing NewLine; the
                                ' optional 他 follows the last one directly.
                                message = message & str & rowBreak
                                f += 1
                                tmpStrArray.Add(str)
                                If f > 9 Then
                                    Exit For
                                End If
                            Next
                        End If
                    Next
                Next

            Next

            ' 他 marks one of two cases: the office loop stopped early, or offices plus items
            ' exceeded ten.
            If (Max > maxDictionary) OrElse isFinishedCount Then
                message = message & "他"
            End If

            ' If every item was filtered out, for example basic info only of style "27", the
            ' result is String.Empty even though the caller returns True.
            Return message
        End Function

        ''' <summary>
        ''' 削除されたユーザーの一覧を取得します。
        ''' </summary>
        ''' <returns>取得されたユーザー一覧</returns>
		Public Function FindDeletedUsers() As IList
			' Plain read of the users the DAO reports as deleted. Every exception is rethrown
			' unchanged, and Finally closes the connection.
			Dim connection As IDbConnection = ConnectionFactory.GetOpenConnection

			Try
				Dim dao As IClaimYearDAO = SenderDAOFactory.GetClaimYearsDAO()
				'削除されたユーザーを取得する
				Dim deletedUsers As IList = dao.FindDeletedUser(connection)
				Return deletedUsers

			Catch ex As DAOException
				Throw ex

			Catch ex As Exception
				Throw ex

			Finally
				If Not connection Is Nothing Then
					connection.Close()
				End If

			End Try
		End Function

        ''' <summary>
        '''	指定されたユーザーの事業データを削除する。
        ''' </summary>
        ''' <param name="users">事業データを削除するユーザーList</param>
        ''' <exception cref="DAOException"><c>DAOException<c>発生</exception>
        ''' <exception cref="Exception"><c>Exception<c>発生</exception>
		Public Sub DeleteBusinessDataByUserid(ByVal users As IList)
			Dim connection As IDBConnection
			Dim trans As IDbTransaction = Nothing
			connection = ConnectionFactory.GetOpenConnection
			' Runs two transactions on one connection. The first calls the per-user
			' DeleteBusinessDataByUserid for each User and gathers what each returns. After it
			' commits, a second transaction passes the gathered list to the IList overload.
			' Because trans is reassigned, a failure in the second stage rolls back only that
			' stage, and the first stage's committed work stays.
			Try
                trans = connection.BeginTransaction()
                '該当ユーザーの事業データを削除する（devisestatuが03以外）
                Dim dao As IClaimYearDAO = SenderDAOFactory.GetClaimYearsDAO()

                Dim lists As New ArrayList
                For Each userlist As Ledger.MUser.TO.User In users
				    lists.AddRange(dao.DeleteBusinessDataByUserid(trans, userlist))
				Next
                trans.Commit()
                trans = connection.BeginTransaction()
                ' lists holds the results of all per-user calls. With an empty users
                ' list it stays empty, and the second transaction commits without deleting.
                If lists.Count > 0 Then
                    ' The IList overload receives the combined results of all per-user calls, in
                    ' the order of the users list.
                    dao.DeleteBusinessDataByUserid(trans, lists)
                End If
                trans.Commit()
            Catch ex As DAOException
                trans.Rollback()
                Throw ex
            Catch ex As Exception
                trans.Rollback()
                Throw ex
            Finally
                If Not connection Is Nothing Then
                    connection.Close()
                End If
            End Try
        End Sub

#Region "このバージョンに無いデータ"

        ' SenderController (030) passes these four on, as the other version's ClaimYearInfo does to its
        ' DAO (返戻件数, 事業所サービスMAP, NGフラグ DB_NG_FLG). This version's database keeps no such
        ' data and no screen calls them: they say so instead of answering.

        ''' <summary>
        ''' 送信後の返戻件数を取得する。
        ''' </summary>
        Public Function GetSendAfterCount(ByVal claimYear As ClaimYear) As Integer
            Throw NotKept("GetSendAfterCount")
        End Function

        ''' <summary>
        ''' 送信用事業所サービスMAPリストを取得する。
        ''' </summary>
        Public Function GetOfficeServiceList(ByVal claimYear As ClaimYear) As IList
            Throw NotKept("GetOfficeServiceList")
        End Function

        ''' <summary>
        ''' 送信用事業所サービスMAPをチェックする。
        ''' </summary>
        Public Function CheckOfficeServiceList(ByVal serviceKind As Master.TO.ServiceKind, ByVal claimYear As ClaimYear) As Integer
            Throw NotKept("CheckOfficeServiceList")
        End Function

        ''' <summary>
        ''' 請求情報のエラー(NG)件数を取得する。
        ''' </summary>
        Public Function GetNgSenderDataCount(ByVal claimYear As ClaimYear) As Integer
            Throw NotKept("GetNgSenderDataCount")
        End Function

        ''' <summary>
        ''' Only builds the exception. The four members above throw it, so each call fails with a
        ''' NotSupportedException whose message names the member.
        ''' </summary>
        Private Function NotKept(ByVal member As String) As NotSupportedException
            Return New NotSupportedException("ClaimYearInfo." & member & ": this version's database keeps no such data.")
        End Function

#End Region

    End Class

End Namespace
