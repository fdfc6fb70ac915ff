Imports System.Data
Imports DAO
Imports Business.Sender
Imports Business.Sender.DAO
Imports Business.Sender.TO
Imports Business.Ledger.MOffice
Imports Business.Ledger.MOffice.TO
Imports Business.Ledger.MUser.TO
Imports Business.Benefit
Imports Business.Benefit.TO
Imports Business.Reexamination
Imports Business.Reexamination.TO
Imports Business.ControlMaster
Imports Business.ControlMaster.TO
Imports Business.Master.TO
Imports Business.DAO
Imports Business.Invoice.TO
Imports Util
Imports Util.Message
Imports Util.Resource
Imports Util.Logger
Namespace Business.Sender
''' <summary>
''' Finds, lists, creates, updates and deletes claim-year records for unsent transmissions, and
''' builds a warning text listing a person's unsent forms. Nearly every method opens a connection
''' from ConnectionFactory, gets an IClaimYearDAO from SenderDAOFactory, makes one or more DAO
''' calls, and closes the connection in Finally. Writes run in a transaction begun on that
''' connection and are rolled back when the DAO or anything else throws. The three DeleteUnnecessary
''' methods read candidate rows through GetUntransmissions, test each row with a DAO check, and pass
''' the selected rows to a private helper that deletes them in one transaction. HasUntransmissions
''' for a user sorts the DAO rows into four lists by code and passes them to
''' GetUserLedgerHasUntransmissionMessage to build the text.
''' </summary>
Public Class ClaimYearInfo
    ''' <summary>
    ''' The class holds no state besides this instance. Every method opens its own connection and
    ''' closes it in Finally, so no connection or transaction is shared across calls.
    ''' </summary>
    Private Shared singleton As New ClaimYearInfo()
    ''' <summary>
    ''' Returns the single instance created when the type is initialised. Every caller shares it,
    ''' which works because the methods keep nothing between calls.
    ''' </summary>
    Public Shared Function GetInstance() As ClaimYearInfo
        Return singleton
    End Function
    ''' <summary>
    ''' Private, so GetInstance is the only way to obtain an instance.
    ''' </summary>
    Private Sub New()
    End Sub

    '------------------------------------------------------
    ' 請求予定年月の取得
    '------------------------------------------------------
    Public Function GetPossibleRegisterClaimNo(ByVal code As String, ByVal serviceMonth As String, ByVal office As Office) As ClaimYear
        ' The result is either the oldest unsent claim year for this code, service month and
        ' office, or a row newly inserted here when no such row exists. The caller therefore gets
        ' a usable claim year without creating one itself.
        Dim dbCn As IDbConnection = ConnectionFactory.GetOpenConnection()
        Try
            Dim claimYearDAO As IClaimYearDAO = SenderDAOFactory.GetClaimYearsDAO()
            ' 一番古い未送信の請求年月を取得
            Dim willClaimYearInfo As ClaimYear = claimYearDAO.FindByUntransmissionClaimYear(dbCn, code, serviceMonth, office)
            ' A row that already exists is returned unchanged, and no sequence lookup or insert
            ' runs.
            If willClaimYearInfo Is Nothing Then
                Dim claimNo As Integer
                ' Highest sequence number already used for this code, month and office. The new
                ' row takes the next number.
                claimNo = claimYearDAO.FindByMaxInvoiceYmmSeqNo(dbCn, code, serviceMonth, office)

                Dim newClaim As New ClaimYear()
                newClaim.SetOfficeNo(office.GetOfficeNo())
                newClaim.SetServiceMonth(serviceMonth)
                newClaim.SetExchangeInfoIdentificationNo(code)
                newClaim.SetClaimMonth("999999")
                ' The new sequence is one above the current maximum; a maximum of 3 gives 4. The
                ' lookup and this read run outside the insert transaction.
                newClaim.SetInvoiceYmmSeqNo(claimNo + 1)

                ' The insert gets its own transaction on the connection opened above, and it is
                ' committed before the row is returned.
                Dim dbTx As IDbTransaction = Nothing
                Try
                    dbTx = dbCn.BeginTransaction()
                    claimYearDAO.InsertClaimYear(dbTx, newClaim)
                    dbTx.Commit()

                    ' intSeqに挿入ができたらそのシーケンスを返す
                    willClaimYearInfo = newClaim.Clone()
                Catch dExp As Global.DAO.DAOException
                    ' A DAOException is rolled back and rethrown unchanged. Any other failure is
                    ' rolled back, logged together with the row being inserted, and rethrown as a
                    ' BusinessException carrying message EKB001.
                    dbTx.Rollback()
                    Throw dExp
                Catch sExp As Exception
                    dbTx.Rollback()
                    LogUtil.WriteLog(sExp, newClaim)
                    Throw New BusinessException(UIMessageResource.GetInstance().GetUIMessage("EKB001").GetMessage(), sExp)
                End Try
            End If
            ' Either the row found by the lookup or the copy of the row just inserted.
            Return willClaimYearInfo
        Catch dExp As Global.DAO.DAOException
            ' DAOException reaches the caller unchanged. The Finally below still closes the
            ' connection.
            Throw dExp
        Finally
            If Not dbCn Is Nothing Then
                ' Finally runs on a normal return and on an exception, so the connection opened at
                ' the start of the method is closed either way. Every method below follows this
                ' pattern.
                dbCn.Close()
            End If
        End Try
    End Function

    '------------------------------------------------------
    ' 前７(前６)夬ﾁｪｯｸ
    '------------------------------------------------------
    Public Function FindSevenClaimYearInfo(ByVal office As Office, ByVal serviceMonth As String, ByVal claimMonth As String, ByVal code As String) As ClaimYear
        ' Passes straight through to the DAO on a connection used only for this call. The matching
        ' rule for office, service month, claim month and code belongs to the DAO.
        Dim dbCn As IDbConnection = ConnectionFactory.GetOpenConnection()
        Try
            Dim sevenClaimYear As ClaimYear = SenderDAOFactory.GetClaimYearsDAO().FindSevenClaimYearInfo(dbCn, office, serviceMonth, claimMonth, code)
            Return sevenClaimYear
        Catch dExp As Global.DAO.DAOException
            Throw dExp
        Finally
            If Not dbCn Is Nothing Then
                dbCn.Close()
            End If
        End Try
    End Function

    '------------------------------------------------------
    ' 未送信の請求年月情報の取得
    '------------------------------------------------------
    Public Function HasUntransmissions(ByVal office As Office) As IList
        ' Merges five DAO queries into one list. The first result serves as the accumulator, and
        ' the others are appended in a fixed order: 7111 with "1", then 7113, then 8121 with "2",
        ' then 7111 with "4", then 71B1 with "5".
        Dim dbCn As IDbConnection = ConnectionFactory.GetOpenConnection()
        Try
            Dim claimYearDAO As IClaimYearDAO = SenderDAOFactory.GetClaimYearsDAO()
            ' 未送信の請求年月リストを取得
            Dim infoList As IList = claimYearDAO.FindByUntransmissionClaimYears(dbCn, office, "1", "7111")
            Dim sevenThreeInfoList As IList = claimYearDAO.FindByUntransmissionClaimYears(dbCn, office, "1", "7113")
            ' The loop variable casts each element to HasUntransmission, so an element of any
            ' other type throws InvalidCastException.
            For Each untransmission As HasUntransmission In sevenThreeInfoList
                infoList.Add(untransmission)
            Next
            Dim benefitInfoList As IList = claimYearDAO.FindByUntransmissionClaimYears(dbCn, office, "2", "8121")
            For Each untransmission As HasUntransmission In benefitInfoList
                infoList.Add(untransmission)
            Next
            Dim reexaminationInfoList As IList = claimYearDAO.FindByUntransmissionClaimYears(dbCn, office, "4", "7111")
            For Each untransmission As HasUntransmission In reexaminationInfoList
                infoList.Add(untransmission)
            Next
            Dim reexaminationBenefitInfoList As IList = claimYearDAO.FindByUntransmissionClaimYears(dbCn, office, "5", "71B1")
            For Each untransmission As HasUntransmission In reexaminationBenefitInfoList
                infoList.Add(untransmission)
            Next
            ' An empty result list adds nothing, so the method can return an empty first list when
            ' every query found nothing.
            Return infoList
        Catch dExp As Global.DAO.DAOException
            Throw dExp
        Finally
            If Not dbCn Is Nothing Then
                dbCn.Close()
            End If
        End Try
    End Function

    ''' <summary>
    ''' Unlike the office overload, 8121 rows are added only for the listed service kinds, and no
    ''' "4" or "5" queries run. GetServiceKind must not return Nothing, or Equals throws.
    ''' </summary>
    Public Function HasUntransmissions(ByVal officeservicestyle As OfficeServiceStyle) As IList
        Dim dbCn As IDbConnection = ConnectionFactory.GetOpenConnection()
        Try
            Dim claimYearDAO As IClaimYearDAO = SenderDAOFactory.GetClaimYearsDAO()

            ' Uses the FindByUntransmissionClaimYears2 variant, which takes the service style in
            ' place of the office.
            Dim infoList As IList = claimYearDAO.FindByUntransmissionClaimYears2(dbCn, officeservicestyle, "1", "7111")
            Dim sevenThreeInfoList As IList = claimYearDAO.FindByUntransmissionClaimYears2(dbCn, officeservicestyle, "1", "7113")
            For Each untransmission As HasUntransmission In sevenThreeInfoList
                infoList.Add(untransmission)
            Next
            ' OrElse stops at the first match, so later comparisons are skipped once a kind
            ' matches. For example, "43" needs only one comparison.
            If officeservicestyle.GetServiceKind.Equals("43") _
              OrElse officeservicestyle.GetServiceKind.Equals("46") _
              OrElse officeservicestyle.GetServiceKind.Equals("AF") _
              OrElse officeservicestyle.GetServiceKind.Equals("73") _
              OrElse officeservicestyle.GetServiceKind.Equals("75") _
              OrElse officeservicestyle.GetServiceKind.Equals("77") Then
                Dim benefitInfoList As IList = claimYearDAO.FindByUntransmissionClaimYears2(dbCn, officeservicestyle, "2", "8121")
                For Each untransmission As HasUntransmission In benefitInfoList
                    infoList.Add(untransmission)
                Next
            End If
            Return infoList
        Catch dExp As Global.DAO.DAOException
            Throw dExp
        Finally
            If Not dbCn Is Nothing Then
                dbCn.Close()
            End If
        End Try
    End Function

    '------------------------------------------------------
    ' ユーザの未送信情報の取得
    '------------------------------------------------------
    Public Function HasUntransmissions(ByVal user As User, ByRef message As String) As Boolean
        ' Reads every unsent claim year through the argument-less DAO overload, so there is no
        ' office filter. For each row whose code is 7111, 7113 or 8121, the person's forms are
        ' collected. Rows with any other code are ignored.
        Dim dbCn As IDbConnection = ConnectionFactory.GetOpenConnection()
        Try
            Dim claimYearDAO As IClaimYearDAO = SenderDAOFactory.GetClaimYearsDAO()
            Dim untransmissionClaimYears As IList = claimYearDAO.FindByUntransmissionClaimYears(dbCn)
            Dim masterList As New ArrayList
            Dim benefitList As New ArrayList
            Dim sevenList As New ArrayList
            Dim threeOfSevenList As New ArrayList

            For Each untransmissionClaimYear As ClaimYear In untransmissionClaimYears
                If untransmissionClaimYear.GetExchangeInfoIdentificationNo().Equals("7111") Then
                    ' For 7111, the person's basic-info rows go into masterList. The message
                    ' builder later skips styles 27 and 28 from this list.
                    masterList.AddRange(claimYearDAO.FindByClaimYearInvoiceBasicInfoList(dbCn, untransmissionClaimYear, user))
                    ' This query takes no user argument, so rows are kept only when both the
                    ' insured number and the insurance number match.
                    For Each info As InvoiceSevenBasicInfo2 In claimYearDAO.FindByClaimYearInvoiceSevenInfoList2(dbCn, untransmissionClaimYear)
                        If info.GetUser().GetInsuredNo().Equals(user.GetInsuredNo()) And _
                           info.GetUser().GetInsuranceNo().Equals(user.GetInsuranceNo()) Then
                            sevenList.Add(info)
                        End If
                    Next
                ElseIf untransmissionClaimYear.GetExchangeInfoIdentificationNo().Equals("7113") Then
                    ' For 7113, the rows go into threeOfSevenList, from which the message builder
                    ' keeps only styles 27 and 28.
                    threeOfSevenList.AddRange(claimYearDAO.FindByClaimYearInvoiceBasicInfoList(dbCn, untransmissionClaimYear, user))
                ElseIf untransmissionClaimYear.GetExchangeInfoIdentificationNo().Equals("8121") Then
                    ' For 8121, the person's benefit rows go into benefitList. In the message,
                    ' each of them becomes a 給付管理票 line.
                    benefitList.AddRange(claimYearDAO.FindByUntransmissionBenefitBasicInfoList(dbCn, untransmissionClaimYear, user))
                End If
            Next

            ' message is assigned only when at least one list has entries. When the method returns
            ' False, the ByRef argument keeps whatever value the caller passed in.
            If (masterList.Count > 0 OrElse benefitList.Count > 0 OrElse threeOfSevenList.Count > 0 OrElse sevenList.Count > 0) Then
                message = GetUserLedgerHasUntransmissionMessage(masterList, benefitList, threeOfSevenList, sevenList)
                Return True
            End If
            Return False
        Catch dExp As Global.DAO.DAOException
            Throw dExp
        Finally
            If Not dbCn Is Nothing Then
                dbCn.Close()
            End If
        End Try
    End Function

    '------------------------------------------------------
    ' 未送信列の削除処理（代理請求モード用） 
    '------------------------------------------------------
    Public Sub DeleteUnnecessaryClaimYearsInvoice(ByVal office As Office, ByVal code As String, ByVal deletedList As IList)

        ' GetUntransmissions opens and closes its own connections. The delete helper also opens
        ' its own connection while this one is still open, so two connections are open at the same
        ' time during deletion.
        Dim dbCn As IDbConnection = ConnectionFactory.GetOpenConnection()
        Try
            Dim infoList As IList
            ' code must not be Nothing, because Equals is called on it. An empty code examines
            ' both 7111 and 7113 rows. Any other code is passed straight to GetUntransmissions.
            If (code.Equals(String.Empty)) Then
                Dim sevenInfoList As IList = GetUntransmissions(office, "7111")
                Dim threeOfSevenInfoList As IList = GetUntransmissions(office, "7113")
                ' The 7111 list becomes the accumulator, and 7113 rows are appended to it only
                ' when their list is not Nothing.
                infoList = sevenInfoList
                If (Not (threeOfSevenInfoList Is Nothing)) Then
                    For Each threeOfSevenClaimYear As ClaimYear In threeOfSevenInfoList
                        infoList.Add(threeOfSevenClaimYear)
                    Next
                End If
            Else
                infoList = GetUntransmissions(office, code)
            End If

            ' When nothing is found, the method returns with no check or delete.
            If infoList Is Nothing Then
                Exit Sub
            End If

            Dim deleteClaimYearsList As IList = New ArrayList
            Dim claimYearDAO As IClaimYearDAO = SenderDAOFactory.GetClaimYearsDAO()
            ' The checks use this connection, but the deletion runs on a separate connection and
            ' transaction, so checking and deleting are not one atomic step.
            For i As Integer = 0 To infoList.Count - 1
                ' The element is assigned to a ClaimYear variable, so every element of the list
                ' must be a ClaimYear.
                Dim targetClaimYear As ClaimYear = infoList.Item(i)
                ' 7113 records are checked with "27"; all others are checked with String.Empty.
                If (targetClaimYear.GetExchangeInfoIdentificationNo().Equals("7113")) Then
                    ' The selection is inverted relative to the name. A row is deleted when
                    ' IsUnnecessaryInvoice returns False and kept when it returns True.
                    If (Not claimYearDAO.IsUnnecessaryInvoice(dbCn, targetClaimYear, "27")) Then
                        deleteClaimYearsList.Add(targetClaimYear)
                    End If
                Else
                    If (Not claimYearDAO.IsUnnecessaryInvoice(dbCn, targetClaimYear, String.Empty)) Then
                        deleteClaimYearsList.Add(targetClaimYear)
                    End If
                End If
            Next

            ' The helper is called only when at least one row was selected, so no delete
            ' transaction is opened for an empty selection.
            If (deleteClaimYearsList.Count > 0) Then
                DeleteUnnecessaryClaimYears(deleteClaimYearsList)
            End If

        Catch dExp As Global.DAO.DAOException
            Throw dExp
        Finally
            If Not dbCn Is Nothing Then
                dbCn.Close()
            End If
        End Try

    End Sub
    '------------------------------------------------------
    ' 未送信列の削除処理（不要列の削除）
    '------------------------------------------------------
    Public Sub DeleteUnnecessaryClaimYearsBenefit(ByVal office As Office)
        ' 給付管理票の未送信データ一覧を抽出
        Dim infoList As IList = GetUntransmissions(office, "8121")
        ' When GetUntransmissions returns Nothing, no connection is opened and nothing is checked.
        ' An empty list still opens a connection and runs no checks.
        If Not infoList Is Nothing Then
            Dim deleteClaimYearsList As IList = New ArrayList()

            Dim dbCn As IDbConnection = ConnectionFactory.GetOpenConnection()
            Try
                Dim claimYearDAO As IClaimYearDAO = SenderDAOFactory.GetClaimYearsDAO()
                For Each targetClaimYear As ClaimYear In infoList
                    ' As with invoices, a False result from IsUnnecessaryBenefit marks the row for
                    ' deletion.
                    If (Not claimYearDAO.IsUnnecessaryBenefit(dbCn, targetClaimYear)) Then
                        deleteClaimYearsList.Add(targetClaimYear)
                    End If
                Next

                If (deleteClaimYearsList.Count > 0) Then
                    DeleteUnnecessaryClaimYears(deleteClaimYearsList)
                End If
            Catch dExp As Global.DAO.DAOException
                Throw dExp
            Finally
                If Not dbCn Is Nothing Then
                    dbCn.Close()
                End If
            End Try
        End If
    End Sub

    '------------------------------------------------------
    ' 未送信列の削除処理（不要列の削除）
    '------------------------------------------------------
    Public Sub DeleteUnnecessaryClaimYearsReexamination(ByVal office As Office)
        ' 再審査給付管理票の未送信データ一覧を抽出
        Dim infoList As IList = GetUntransmissions(office, "71B1")
        ' Follows the same steps as the benefit variant, but with code 71B1 and the reexamination
        ' check.
        If Not infoList Is Nothing Then
            Dim deleteClaimYearsList As IList = New ArrayList()

            Dim dbCn As IDbConnection = ConnectionFactory.GetOpenConnection()
            Try
                Dim claimYearDAO As IClaimYearDAO = SenderDAOFactory.GetClaimYearsDAO()
                For Each targetClaimYear As ClaimYear In infoList
                    ' A False result from IsUnnecessaryReexamination marks the row for deletion.
                    If (Not claimYearDAO.IsUnnecessaryReexamination(dbCn, targetClaimYear)) Then
                        deleteClaimYearsList.Add(targetClaimYear)
                    End If
                Next

                If (deleteClaimYearsList.Count > 0) Then
                    DeleteUnnecessaryClaimYears(deleteClaimYearsList)
                End If
            Catch dExp As Global.DAO.DAOException
                Throw dExp
            Finally
                If Not dbCn Is Nothing Then
                    dbCn.Close()
                End If
            End Try
        End If
    End Sub

    '------------------------------------------------------
    ' 未送信列の削除処理（不要列の削除）
    '------------------------------------------------------
    Private Sub DeleteUnnecessaryClaimYears(ByVal climeYearsList As IList)
        ' Deletes all listed rows in one transaction. Either every DeleteClaimYear call is
        ' committed together, or a failure rolls back the deletes already made.
        Dim dbCn As IDbConnection = ConnectionFactory.GetOpenConnection()
        Dim dbTx As IDbTransaction = Nothing
        Try
            Dim claimYearDAO As IClaimYearDAO = SenderDAOFactory.GetClaimYearsDAO()
            dbTx = dbCn.BeginTransaction()
            For Each targetClaimYear As ClaimYear In climeYearsList
                ' Each element of the list must be a ClaimYear, because the loop variable is typed
                ' as one.
                claimYearDAO.DeleteClaimYear(dbTx, targetClaimYear)
            Next
            dbTx.Commit()

        Catch dExp As Global.DAO.DAOException
            dbTx.Rollback()
            Throw dExp
        Catch sExp As Exception
            dbTx.Rollback()
            ' Any failure that is not a DAOException is rolled back and rethrown without wrapping,
            ' unlike the EKB001 wrapping in GetPossibleRegisterClaimNo.
            Throw sExp
        Finally
            If Not dbCn Is Nothing Then
                dbCn.Close()
            End If
        End Try
    End Sub

    '------------------------------------------------------
    ' 未送信の請求年月情報の取得
    '------------------------------------------------------
    Public Function GetUntransmissions(ByVal office As Office, ByVal code As String) As IList
        ' The delete methods in this class treat a Nothing result from here as "nothing to
        ' examine" and return without opening a transaction.
        Dim dbCn As IDbConnection = ConnectionFactory.GetOpenConnection()
        Try
            Dim infoList As IList = SenderDAOFactory.GetClaimYearsDAO().FindByUntransmissionClaimYears(dbCn, office, code)
            Return infoList
        Catch dExp As Global.DAO.DAOException
            Throw dExp
        Finally
            If Not dbCn Is Nothing Then
                dbCn.Close()
            End If
        End Try
    End Function

    '------------------------------------------------------
    ' 送信済み一覧情報の取得
    '------------------------------------------------------
    Public Function GetTransmissions(ByVal office As Office) As IList
        Dim dbCn As IDbConnection = ConnectionFactory.GetOpenConnection()
        Try
            ' Sent claim years for the office, read in one DAO call on a connection used only for
            ' this call.
            Dim infoList As IList = SenderDAOFactory.GetClaimYearsDAO().FindByTransmissionClaimYears(dbCn, office)
            Return infoList
        Catch dExp As Global.DAO.DAOException
            Throw dExp
        Finally
            If Not dbCn Is Nothing Then
                dbCn.Close()
            End If
        End Try
    End Function

    '------------------------------------------------------
    ' 請求情報一覧の取得
    '------------------------------------------------------
    Public Function GetClaimYearInvoiceBasicInfoList(ByVal claimYear As ClaimYear) As IList
        Dim dbCn As IDbConnection = ConnectionFactory.GetOpenConnection()
        Try
            ' Calls the DAO overload that takes only the claim year, unlike HasUntransmissions,
            ' which also passes the user.
            Dim infoList As IList = SenderDAOFactory.GetClaimYearsDAO().FindByClaimYearInvoiceBasicInfoList(dbCn, claimYear)
            Return infoList
        Catch dExp As Global.DAO.DAOException
            Throw dExp
        Finally
            If Not dbCn Is Nothing Then
                dbCn.Close()
            End If
        End Try
    End Function


    Public Function GetClaimYearInvoiceSevenInfoList2104(ByVal claimYear As [TO].ClaimYear) As IList
        Dim dbCn As IDbConnection = ConnectionFactory.GetOpenConnection()
        Try
            ' The two overloads share one name. This one passes only the claim year, and the next
            ' one also passes a service kind code through to the DAO.
            Dim infoList As IList = SenderDAOFactory.GetClaimYearsDAO().FindByClaimYearInvoiceSevenInfoList2(dbCn, claimYear)
            Return infoList
        Catch dExp As Global.DAO.DAOException
            Throw dExp
        Finally
            If Not dbCn Is Nothing Then
                dbCn.Close()
            End If
        End Try
    End Function
    Public Function GetClaimYearInvoiceSevenInfoList2104(ByVal claimYear As ClaimYear, ByVal serviceKindCode As String) As IList
        Dim dbCn As IDbConnection = ConnectionFactory.GetOpenConnection()
        Try
            ' serviceKindCode is passed on unchanged. How it filters the rows is up to the DAO.
            Dim infoList As IList = SenderDAOFactory.GetClaimYearsDAO().FindByClaimYearInvoiceSevenInfoList2(dbCn, claimYear, serviceKindCode)
            Return infoList
        Catch dExp As Global.DAO.DAOException
            Throw dExp
        Finally
            If Not dbCn Is Nothing Then
                dbCn.Close()
            End If
        End Try
    End Function

    '------------------------------------------------------
    ' 給付管理票一覧の取得
    '------------------------------------------------------
    Public Function GetUntransmissionBenefitBasicInfoList(ByVal claimYear As ClaimYear) As IList
        Dim dbCn As IDbConnection = ConnectionFactory.GetOpenConnection()
        Try
            ' Calls the overload without a user, unlike the per-person call made in
            ' HasUntransmissions.
            Dim infoList As IList = SenderDAOFactory.GetClaimYearsDAO().FindByUntransmissionBenefitBasicInfoList(dbCn, claimYear)
            Return infoList
        Catch dExp As Global.DAO.DAOException
            Throw dExp
        Finally
            If Not dbCn Is Nothing Then
                dbCn.Close()
            End If
        End Try
    End Function

    '------------------------------------------------------
    ' 請求年月の更新処理
    '------------------------------------------------------
    Public Sub UpdateClaimYears(ByVal claimYears As IList)
        Dim dbCn As IDbConnection = ConnectionFactory.GetOpenConnection()
        Dim dbTx As IDbTransaction = Nothing
        Try
            Dim claimYearDAO As IClaimYearDAO = SenderDAOFactory.GetClaimYearsDAO()
            dbTx = dbCn.BeginTransaction()
            ' The whole list goes to the DAO in one call inside one transaction, so a failure
            ' during that call rolls back every update it made.
            claimYearDAO.UpdateClaimYears(dbTx, claimYears)
            dbTx.Commit()
        Catch dExp As Global.DAO.DAOException
            dbTx.Rollback()
            Throw dExp
        Catch sExp As Exception
            dbTx.Rollback()
            Throw sExp
        Finally
            If Not dbCn Is Nothing Then
                dbCn.Close()
            End If
        End Try
    End Sub

    '------------------------------------------------------
    ' 作成結果一覧取得(TOの設定と、エラーのハンドリング)
    '------------------------------------------------------
    Public Function GetCreationResultList(ByVal claimYear As ClaimYear) As IList
        Dim dbCn As IDbConnection = ConnectionFactory.GetOpenConnection()
        Try
            ' Unlike most lookups here, a failure that is not a DAOException is logged with no
            ' related object and wrapped as BusinessException EKB001. A DAOException passes
            ' through unchanged.
            Dim claimYearsList As IList = SenderDAOFactory.GetClaimYearsDAO().FindCreationResult(dbCn, claimYear)
            Return claimYearsList

        Catch dExp As Global.DAO.DAOException
            Throw dExp
        Catch sExp As Exception
            LogUtil.WriteLog(sExp, Nothing)
            Throw New BusinessException(UIMessageResource.GetInstance().GetUIMessage("EKB001").GetMessage(), sExp)
        Finally
            If Not dbCn Is Nothing Then
                dbCn.Close()
            End If
        End Try
    End Function

    ''' <summary>
    ''' Builds the warning text for a person's unsent forms. Entries are grouped under an "office
    ''' number：office name" header. Months run in sorted order, and within a month forms follow the
    ''' order of styleNoList. At most 10 lines are written, headers included. "他" is appended when
    ''' more were collected or the output was cut short.
    ''' </summary>
    Private Function GetUserLedgerHasUntransmissionMessage(ByVal basicInfoList As IList, ByVal benefitBasicInfoList As IList, ByVal threeOfSevenInfoList As IList, ByVal sevenInfoList As IList) As String
        Dim hasUntransmissionsMessage As String = String.Empty
        Dim newLine As String = System.Environment.NewLine
        Dim middleDot As String = "・"
        Dim semiColon As String = "："
        Dim diamond As String = "◆"
        ' Counts office headers and collected lines as they are added. It is compared with
        ' messageLimitCount only at the end, to decide whether "他" is appended.
        Dim messageCount As Integer = 0
        ' Output cap. No line is added once 10 lines, headers included, have been written.
        Dim messageLimitCount As Integer = 10
        Dim styleNo18 As String = "18"
        Dim styleNo07 As String = "07"
        Dim styleSeq As Integer = 0
        Dim strTypeName As String = "String"

        ' Distinct service months from all four lists, kept in first-seen order until they are
        ' sorted for display.
        Dim serviceYmmList As New ArrayList()
        ' Each office gets its own copy of this list, used as one slot per style number in display
        ' order. A slot still holding its String has no entries. The first entry replaces it with
        ' an ArrayList, which is why later code tests the element's type name against "String".
        ' Adding, removing or reordering codes here shifts every index, including the fixed index
        ' used for benefit forms.
        Dim styleNoList As New ArrayList(New String() {"03", "14", "27", "04", "15", "05", "16", "29", "30", "06", "17", "07", "19", "20", "21", "22", "23", "25", "12", "24", "28", "08", "09", "31", "10", ""})

        Dim tempUntransmissionList(23) As String

        ' Keyed by office number and office name joined with the full-width colon. The same office
        ' number under two names therefore gives two groups.
        Dim untransmissionList As IDictionary(Of String, ArrayList) = New Dictionary(Of String, ArrayList)

        ' Each of the four loops works the same way. It creates the office group if it is missing,
        ' builds a line of the form middle dot, month, full-width colon and form name, and appends
        ' the line to the slot list for its style.
        For Each invoiceBasicInfo As Invoice.TO.BasicInfo In basicInfoList
            ' Styles 28 and 27 are skipped here; they are listed only from the threeOfSeven list
            ' below.
            If (invoiceBasicInfo.GetStyleNo().Equals("28") _
             OrElse invoiceBasicInfo.GetStyleNo().Equals("27")) Then
                Continue For
            End If
            ' A new group starts with a copy of styleNoList, so each office gets its own 26 slots,
            ' and filling one office's slots leaves the others unchanged.
            If Not untransmissionList.ContainsKey(invoiceBasicInfo.GetOfficeNo() & semiColon & invoiceBasicInfo.GetOfficeName()) Then
                untransmissionList.Add(invoiceBasicInfo.GetOfficeNo() & semiColon & invoiceBasicInfo.GetOfficeName(), New ArrayList(styleNoList))
                messageCount += 1
            End If
            ' The form name is looked up from the style number and service month together.
            Dim tempStr As String = middleDot & DateUtil.ToJapaneseMonth(invoiceBasicInfo.GetServiceYmm) & semiColon & IdentificationNoMaster.GetInstance().GetIdentificationNoFromStyleNo(invoiceBasicInfo.GetStyleNo(), invoiceBasicInfo.GetServiceYmm()).GetStyleName()
            Dim tempKey As String = invoiceBasicInfo.GetStyleNo()
            ' Style 18 is placed in the slot of style 07, so both are shown together.
            If (tempKey.Equals(styleNo18)) Then
                tempKey = styleNo07
            End If
            ' The style number must appear in styleNoList. IndexOf returns -1 otherwise, and
            ' indexing the ArrayList with -1 throws ArgumentOutOfRangeException.
            styleSeq = styleNoList.IndexOf(tempKey)
            ' A slot that is Nothing, or that still holds its placeholder String, gets a fresh
            ' ArrayList. A slot that already holds an ArrayList is kept and appended to. The empty
            ' last code is also a String, so it is replaced the same way.
            If IsNothing(untransmissionList(invoiceBasicInfo.GetOfficeNo() & semiColon & invoiceBasicInfo.GetOfficeName())(styleSeq)) Then
                untransmissionList(invoiceBasicInfo.GetOfficeNo() & semiColon & invoiceBasicInfo.GetOfficeName())(styleSeq) = New ArrayList()
            ElseIf (untransmissionList(invoiceBasicInfo.GetOfficeNo() & semiColon & invoiceBasicInfo.GetOfficeName())(styleSeq).GetType().Name.Equals(strTypeName)) Then
                untransmissionList(invoiceBasicInfo.GetOfficeNo() & semiColon & invoiceBasicInfo.GetOfficeName())(styleSeq) = New ArrayList()
            End If
            CType(untransmissionList(invoiceBasicInfo.GetOfficeNo() & semiColon & invoiceBasicInfo.GetOfficeName())(styleSeq), ArrayList).Add(tempStr)
            ' messageCount counts new office headers and every entry, including repeated entries
            ' that the display loop later drops.
            messageCount += 1
            ' Months are collected across all offices, and the display loop walks every collected
            ' month for every office.
            If Not (serviceYmmList.Contains(invoiceBasicInfo.GetServiceYmm())) Then
                serviceYmmList.Add(invoiceBasicInfo.GetServiceYmm())
            End If
        Next

        ' Rows in this list are already filtered to the person in HasUntransmissions, so no user
        ' check is needed here.
        For Each invoiceSevenBasicInfo As Benefit.TO.InvoiceSevenBasicInfo2 In sevenInfoList
            If (untransmissionList.ContainsKey(invoiceSevenBasicInfo.GetOfficeNo() & semiColon & invoiceSevenBasicInfo.GetOfficeName()) = False) Then
                untransmissionList.Add(invoiceSevenBasicInfo.GetOfficeNo() & semiColon & invoiceSevenBasicInfo.GetOfficeName(), New ArrayList(styleNoList))
                messageCount += 1
            End If
            ' This list uses fixed form names: style 24 gets 様式第七の二, and every other style gets
            ' 様式第七.
            Dim serviceKindCode As String = "様式第七"
            If (invoiceSevenBasicInfo.GetStyleNo().Equals("24")) Then
                serviceKindCode = "様式第七の二"
            End If
            ' Style numbers from this list must also appear in styleNoList, or the slot lookup
            ' throws.
            styleSeq = styleNoList.IndexOf(invoiceSevenBasicInfo.GetStyleNo())
            Dim tempStr As String = middleDot & DateUtil.ToJapaneseMonth(invoiceSevenBasicInfo.GetServiceMonth()) & semiColon & serviceKindCode
            If IsNothing(untransmissionList(invoiceSevenBasicInfo.GetOfficeNo() & semiColon & invoiceSevenBasicInfo.GetOfficeName())(styleSeq)) OrElse _
                (untransmissionList(invoiceSevenBasicInfo.GetOfficeNo() & semiColon & invoiceSevenBasicInfo.GetOfficeName())(styleSeq).GetType().Name.Equals(strTypeName)) Then
                untransmissionList(invoiceSevenBasicInfo.GetOfficeNo() & semiColon & invoiceSevenBasicInfo.GetOfficeName())(styleSeq) = New ArrayList()
            End If
            CType(untransmissionList(invoiceSevenBasicInfo.GetOfficeNo() & semiColon & invoiceSevenBasicInfo.GetOfficeName())(styleSeq), ArrayList).Add(tempStr)
            messageCount += 1
            If Not (serviceYmmList.Contains(invoiceSevenBasicInfo.GetServiceMonth())) Then
                serviceYmmList.Add(invoiceSevenBasicInfo.GetServiceMonth())
            End If
        Next

        ' Office groups created here count toward messageCount just like those from the earlier
        ' loops.
        For Each invoiceThreeBasicInfo As Invoice.TO.BasicInfo In threeOfSevenInfoList
            ' Only styles 28 and 27 are taken from this list; any other row in it is ignored.
            If invoiceThreeBasicInfo.GetStyleNo().Equals("28") OrElse _
               invoiceThreeBasicInfo.GetStyleNo().Equals("27") Then
                If Not untransmissionList.ContainsKey(invoiceThreeBasicInfo.GetOfficeNo() & semiColon & invoiceThreeBasicInfo.GetOfficeName()) Then
                    untransmissionList.Add(invoiceThreeBasicInfo.GetOfficeNo() & semiColon & invoiceThreeBasicInfo.GetOfficeName(), New ArrayList(styleNoList))
                    messageCount += 1
                End If
                ' Uses the same line format and style-name lookup as the first loop.
                Dim tempStr As String = middleDot & DateUtil.ToJapaneseMonth(invoiceThreeBasicInfo.GetServiceYmm) & semiColon & IdentificationNoMaster.GetInstance().GetIdentificationNoFromStyleNo(invoiceThreeBasicInfo.GetStyleNo(), invoiceThreeBasicInfo.GetServiceYmm()).GetStyleName()
                styleSeq = styleNoList.IndexOf(invoiceThreeBasicInfo.GetStyleNo())
                If IsNothing(untransmissionList(invoiceThreeBasicInfo.GetOfficeNo() & semiColon & invoiceThreeBasicInfo.GetOfficeName())(styleSeq)) OrElse _
                    (untransmissionList(invoiceThreeBasicInfo.GetOfficeNo() & semiColon & invoiceThreeBasicInfo.GetOfficeName())(styleSeq).GetType().Name.Equals(strTypeName)) Then
                    untransmissionList(invoiceThreeBasicInfo.GetOfficeNo() & semiColon & invoiceThreeBasicInfo.GetOfficeName())(styleSeq) = New ArrayList()
                End If
                CType(untransmissionList(invoiceThreeBasicInfo.GetOfficeNo() & semiColon & invoiceThreeBasicInfo.GetOfficeName())(styleSeq), ArrayList).Add(tempStr)
                messageCount += 1
                If Not (serviceYmmList.Contains(invoiceThreeBasicInfo.GetServiceYmm())) Then
                    serviceYmmList.Add(invoiceThreeBasicInfo.GetServiceYmm())
                End If
            End If
        Next

        ' Benefit rows have their month read with GetServiceMonth and share one fixed form name,
        ' 給付管理票.
        For Each benefitInfo As Benefit.TO.BenefitBasicInfo In benefitBasicInfoList
            If Not untransmissionList.ContainsKey(benefitInfo.GetOfficeNo() & semiColon & benefitInfo.GetOfficeName()) Then
                untransmissionList.Add(benefitInfo.GetOfficeNo() & semiColon & benefitInfo.GetOfficeName(), New ArrayList(styleNoList))
                messageCount += 1
            End If
            Dim tempstr As String = middleDot & DateUtil.ToJapaneseMonth(benefitInfo.GetServiceMonth) & semiColon & "給付管理票"
            ' Benefit forms always go into index 22, not a position found by style number. Their
            ' place in the output therefore depends on the order of styleNoList.
            styleSeq = 22
            If IsNothing(untransmissionList(benefitInfo.GetOfficeNo() & semiColon & benefitInfo.GetOfficeName())(styleSeq)) OrElse _
                (untransmissionList(benefitInfo.GetOfficeNo() & semiColon & benefitInfo.GetOfficeName())(styleSeq).GetType().Name.Equals(strTypeName)) Then
                untransmissionList(benefitInfo.GetOfficeNo() & semiColon & benefitInfo.GetOfficeName())(styleSeq) = New ArrayList()
            End If
            CType(untransmissionList(benefitInfo.GetOfficeNo() & semiColon & benefitInfo.GetOfficeName())(styleSeq), ArrayList).Add(tempstr)
            messageCount += 1
            If Not (serviceYmmList.Contains(benefitInfo.GetServiceMonth())) Then
                serviceYmmList.Add(benefitInfo.GetServiceMonth())
            End If
        Next

        '表示件数のカウント初期化
        Dim tempListCount As Integer = 0
        '追加件数が上限を超えた場合
        Dim moreThanCountFlg As Boolean = False
        ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
        ' メッセージ成形領域
        ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''

        '事業所 頭のロジック　対応 #3026
        Dim AllKeys As ICollection(Of String) = untransmissionList.Keys

        '事業所順、サービス年月順に並べる
        Dim sortKey As IList(Of String) = (From key As String In AllKeys Order By key).ToList()
        ' Service months are compared as stored values. Chronological order holds only when that
        ' form sorts year before month.
        Dim sortedServiceYmmList As IList = (From serviceYmm In serviceYmmList Order By serviceYmm).ToList()
        ' Offices are printed in string order of the "number：name" key. For example, "10：…" sorts
        ' before "9：…" because the keys are compared as text.
        For Each officeNoAndOfficeName As String In sortKey
            '表示件数が上限を超えた場合ループを抜ける
            If tempListCount > 8 Then
                moreThanCountFlg = True
                Exit For
            End If
            hasUntransmissionsMessage += diamond & officeNoAndOfficeName & newLine
            tempListCount += 1
            ' For each office, every collected month is visited, and within a month the slots are
            ' walked in styleNoList order. Lines are therefore grouped by month first and by form
            ' second.
            For Each ymm As String In sortedServiceYmmList
                ' Iterates all 26 slots. A slot still holding its String, or any slot once the
                ' limit is reached, is skipped.
                For Each obj As Object In untransmissionList(officeNoAndOfficeName)
                    ' Entries are added only while fewer than 10 lines exist, and the inner Exit
                    ' For stops once 10 is reached. For example, three offices with five entries
                    ' each give header 1 plus five entries (6), then header 2 plus three entries
                    ' (10). The third office is never started, and the flag adds "他".
                    If Not obj.GetType().Name.Equals(strTypeName) AndAlso tempListCount < messageLimitCount Then
                        Dim tempMonthList As New ArrayList
                        For Each serviceKindLine As String In CType(obj, ArrayList)
                            ' An entry is matched to the month only by containing its Japanese
                            ' month text. tempMonthList drops repeated entries within one slot for
                            ' that month.
                            If Not tempMonthList.Contains(serviceKindLine) AndAlso serviceKindLine.Contains(DateUtil.ToJapaneseMonth(ymm)) Then
                                hasUntransmissionsMessage += serviceKindLine & newLine
                                tempListCount += 1
                                tempMonthList.Add(serviceKindLine)
                                ' Exit For leaves only the loop over this slot's lines. The slot
                                ' and month loops keep running, but they add nothing, because the
                                ' tempListCount < messageLimitCount test now fails.
                                If tempListCount > 9 Then
                                    Exit For
                                End If
                            End If
                        Next
                    End If
                Next
            Next
        Next
        ' messageCount covers everything collected, not what was shown. A total above 10 adds "他"
        ' even when the display limit was not the reason for stopping.
        If (messageCount > messageLimitCount OrElse moreThanCountFlg) Then
            hasUntransmissionsMessage = hasUntransmissionsMessage & "他"
        End If
        Return hasUntransmissionsMessage
    End Function

    ''' <summary>
    ''' 削除対象のユーザ一覧の取得処理
    ''' </summary>
    ''' <param name="claimYear">請求年月情報</param>
    Public Function FindDeletedUsers(ByVal claimYear As ClaimYear) As IList
        ' Both Catch clauses rethrow the exception unchanged, so callers see the DAO's own
        ' exception type.
        Dim dbCn As IDbConnection = ConnectionFactory.GetOpenConnection()
        Try
            Dim infoList As IList = SenderDAOFactory.GetClaimYearsDAO().FindDeletedUser(dbCn, claimYear)
            Return infoList
        Catch dExp As Global.DAO.DAOException
            Throw dExp
        Catch sExp As Exception
            Throw sExp
        Finally
            If Not dbCn Is Nothing Then
                dbCn.Close()
            End If
        End Try
    End Function

    ''' <summary>
    ''' ユーザIDによる業務データ削除
    ''' </summary>
    ''' <param name="users">被保険者リスト</param>
    Public Sub DeleteBusinessDataByUserid(ByVal users As IList, ByVal claimYear As ClaimYear)
        ' Deletes in two committed steps. Each user's delete returns items that are gathered, and
        ' then all gathered items go to a second DAO call in a new transaction. The first step is
        ' committed before the second begins, so a failure in the second step rolls back only the
        ' second step.
        Dim dbCn As IDbConnection = ConnectionFactory.GetOpenConnection()
        Dim dbTx As IDbTransaction = Nothing
        Try
            dbTx = dbCn.BeginTransaction()

            Dim claimyearsDAO As IClaimYearDAO = SenderDAOFactory.GetClaimYearsDAO()
            Dim benefitsSevenCount As ArrayList = New ArrayList
            For Each targetUser As User In users
                ' ユーザID指定で業務データを削除
                benefitsSevenCount.AddRange(claimyearsDAO.DeleteBusinessDataByUserid(dbTx, targetUser, claimYear))
            Next

            dbTx.Commit()
            ' A new transaction starts on the same connection. dbTx now points to it, so the Catch
            ' blocks roll back this one, not the one already committed.
            dbTx = dbCn.BeginTransaction()
            ' When nothing was gathered, the second transaction is begun and committed with no
            ' work in it.
            If (benefitsSevenCount.Count > 0) Then
                claimyearsDAO.DeleteBusinessDataByUserid(dbTx, benefitsSevenCount)
            End If
            dbTx.Commit()

        Catch dExp As Global.DAO.DAOException
            dbTx.Rollback()
            Throw dExp
        Catch sExp As Exception
            dbTx.Rollback()
            Throw sExp
        Finally
            If Not dbCn Is Nothing Then
                dbCn.Close()
            End If
        End Try
    End Sub

    Public Function GetSendAfterCount(ByVal claimYear As ClaimYear) As Integer
        Dim dbCn As IDbConnection = ConnectionFactory.GetOpenConnection()
        Try
            ' Returns the count exactly as the DAO computes it for the claim year.
            Dim infoList As Integer = SenderDAOFactory.GetClaimYearsDAO().FindSendAfterCount(dbCn, claimYear)
            Return infoList
        Catch dExp As Global.DAO.DAOException
            Throw dExp
        Finally
            If Not dbCn Is Nothing Then
                dbCn.Close()
            End If
        End Try
    End Function

    Public Function GetOfficeServiceList(ByVal claimYear As ClaimYear) As IList
        Dim dbCn As IDbConnection = ConnectionFactory.GetOpenConnection()
        Try
            ' Returns the DAO's list for the claim year unchanged, on a connection used only for
            ' this call.
            Dim infoList As IList = SenderDAOFactory.GetClaimYearsDAO().GetOfficeServiceList(dbCn, claimYear)
            Return infoList
        Catch dExp As Global.DAO.DAOException
            Throw dExp
        Finally
            If Not dbCn Is Nothing Then
                dbCn.Close()
            End If
        End Try
    End Function

    Public Function CheckOfficeServiceList(ByVal serviceKind As ServiceKind, ByVal claimYear As ClaimYear) As Integer
        Dim dbCn As IDbConnection = ConnectionFactory.GetOpenConnection()
        Try
            ' Returns the DAO's integer result for the service kind and claim year unchanged.
            Dim infoList As Integer = SenderDAOFactory.GetClaimYearsDAO().CheckOfficeServiceList(dbCn, serviceKind, claimYear)
            Return infoList
        Catch dExp As Global.DAO.DAOException
            Throw dExp
        Finally
            If Not dbCn Is Nothing Then
                dbCn.Close()
            End If
        End Try
    End Function


    ''' <summary>
    ''' Every exception, DAOException included, is logged and wrapped in BusinessException EKB001.
    ''' serviceYmm defaults to an empty string when omitted.
    ''' </summary>
    Public Function GetClaimYearInfoList(ByVal officeNo As String, ByVal identificationNo As String, ByVal systemYmm As String, Optional ByVal serviceYmm As String = "") As Integer
        Dim dbCn As IDbConnection = ConnectionFactory.GetOpenConnection()
        Try
            ' serviceYmm is passed on even when it is empty. How an empty value is treated is up
            ' to the DAO.
            Dim infoList As Integer = SenderDAOFactory.GetClaimYearsDAO().FindClaimYearInfo(dbCn, officeNo, identificationNo, systemYmm, serviceYmm)
            Return infoList
        Catch sExp As Exception
            LogUtil.WriteLog(sExp, Nothing)
            Throw New BusinessException(UIMessageResource.GetInstance().GetUIMessage("EKB001").GetMessage(), sExp)
        Finally
            If Not dbCn Is Nothing Then
                dbCn.Close()
            End If
        End Try
    End Function

    Public Function GetNgSenderDataCount(ByVal claimYear As ClaimYear) As Integer
        Dim dbCn As IDbConnection = ConnectionFactory.GetOpenConnection()
        Try
            ' Returns the DAO's count for the claim year. A DAOException passes through unchanged.
            Dim infoList As Integer = SenderDAOFactory.GetClaimYearsDAO().FindNgSenderDataCount(dbCn, claimYear)
            Return infoList
        Catch dExp As Global.DAO.DAOException
            Throw dExp
        Finally
            If Not dbCn Is Nothing Then
                dbCn.Close()
            End If
        End Try
    End Function

End Class
End Namespace
