' Builds, for a service month and a form style number, the list of users for whom invoice data is
' to be created, and passes other invoice lookups straight through to a data-access object chosen
' for the logged-in office. Every public function opens its own connection from ConnectionFactory,
' hands it to the ICreationInfoInvoiceDAO returned by InvoiceDAOFactory, and closes it in Finally,
' so callers need no setup and no call order. GetCreationUserList is the only function with logic
' of its own: a filtering pass over the DAO rows, a second pass that adds users the first pass
' left out, then an optional sort. DAOException reaches the caller as it is; any other exception
' is logged and rethrown as BusinessException carrying the EKB001 UI message.
Option Strict Off
Imports System
Imports System.Collections
Imports Business.Invoice.TO
Imports Business.Ledger.MUser.TO
Imports Business.Ledger.MOffice
Imports Business.Invoice.DAO
Imports DAO
Imports Util

Namespace Business.Invoice
	
	''' <summary>
	''' The class has no fields, so each call is independent; all state shared between steps lives
	''' in the locals of GetCreationUserList.
	''' </summary>
	Public Class CreationInfoList
		
		''' <summary> 作成ユーザリスト情報を返却します。</summary>
		''' <param name="serviceYmm"></param>
        ''' <param name="styleNo"></param>
		''' <param name="sortType"></param>
		''' <returns>作成ユーザリスト[List]</returns>
        ''' <remarks></remarks>
        Public Function GetCreationUserList(ByVal serviceYmm As String, _
                                            ByVal styleNo As String, _
                                            ByVal sortType As Integer) As IList

            ' The connection is opened before Try, so if opening fails, that exception reaches the
            ' caller unwrapped and the Finally block does not run.
            Dim con As IDbConnection = ConnectionFactory.GetOpenConnection
			Try
				' The DAO implementation is picked by the office OfficeLedger reports for the
				' current login, so the same arguments can give different rows per office.
				Dim dao As ICreationInfoInvoiceDAO = Business.Invoice.DAO.InvoiceDAOFactory.GetCreationInfoInvoiceDAO(OfficeLedger.GetInstance().GetLoginOffice())
                ' Both passes below walk this same list in the same order, so the adjacent-repeat
                ' checks in each pass see rows in the order the DAO returned them.
                Dim creationUserList As IList = dao.FindCreationUser(con, serviceYmm, styleNo)
				' 2010/08/09 2010月10日する保険者の請求データ作成 add start
                Dim strServiceYMM As String = DateUtil.ToDominicalDate(DateUtil.ToJapaneseMonth(serviceYmm), False)
				' 2010/08/09 2010月10日する保険者の請求データ作成 add end
				
                Dim result As IList = New ArrayList
                ' compareUser holds the last user added. A row is skipped when its insured number
                ' and insurance number both equal compareUser's, so only adjacent repeats are
                ' suppressed. compareUser is also the object passed to setUser for each added row.
                Dim compareUser As New User
                ' Keyed by insured number concatenated with insurance number, it records who the
                ' first pass added so the second pass can skip them; Hashtable.Add throws
                ' ArgumentException on a repeated key, which the generic Catch turns into
                ' BusinessException.
                Dim userMap As New System.Collections.Hashtable

                For Each creationUserTmp As CreationUser In creationUserList
                    Dim tmp As New CreationUser
                    ' Start and end dates are compared below with String.CompareTo against
                    ' strServiceYMM, so the in-range test holds only if both use the same string
                    ' format.
                    Dim startDate As String = creationUserTmp.GetUser().GetUserCareState().GetStartDate()
                    Dim endDate As String = creationUserTmp.GetUser().GetUserCareState().GetEndDate()
                    Dim careState As String = creationUserTmp.GetUser().GetUserCareState().GetCareStateCode()
					' 2010/08/09 2010月10日する保険者の請求データ作成 add start
                    '請求先がとして登録されているユーザを取得する
                    '作成のうち様式番号が01，02でユーザが請求先に登録されているユーザは
                    '作成対象としない 
                    '作成のうち様式番号が03～07,20,22,25のユーザは、請求データ作成対象とするが
                    '請求先として登録されているユーザは請求データを作成しないので、
                    '要介護状態 != 06の時のみ作成ユーザとしてセットする
                    If startDate.CompareTo(strServiceYMM) <= 0 And _
                        endDate.CompareTo(strServiceYMM) >= 0 Then
                        ' Style numbers fall into three groups with their own rules; styles 01,
                        ' 02, 11, 13, 24, 26, 28 and any unlisted style add nothing in this pass,
                        ' so those users can only enter through the second pass.
                        Select Case styleNo
                            '作成のうち様式番号が01，02でユーザが請求先に登録されているユーザは
                            '作成対象としない          
                            ' 2011/04/06 新様式追加 BEGIN
                        Case "01", "02", "11", "13", "24", "26", "28"
                            ' 2011/04/06 新様式追加 END
                            '作成のうち様式番号が03～07,20,22,25,08～10,18,29,31のユーザは、請求データ作成対象とするが
                            '請求先として登録されているユーザは請求データを作成しないので、
                            '要介護状態 != 06の時のみ作成ユーザとしてセットする
                            '2012/05/22 追加 新様式追加 Start
                        Case "03", "04", "05", "06", "07", "20", "22", "25", _
                             "08", "09", "10", "18", "29", "31"
                            '2012/05/22 追加 新様式追加 End
                            If careState.Equals("06") OrElse _
                                compareUser.GetInsuredNo().Equals(creationUserTmp.GetUser().GetInsuredNo()) AndAlso _
                                compareUser.GetInsuranceNo().Equals(creationUserTmp.GetUser().GetInsuranceNo()) Then
                            Else
                                ' Reached only when the row is kept; AndAlso binds tighter than
                                ' OrElse, so the skip test reads care state 06 OR (same insured
                                ' number AND same insurance number).
                                compareUser.SetInsuredNo(creationUserTmp.GetUser().GetInsuredNo())
                                compareUser.SetInsuranceNo(creationUserTmp.GetUser().GetInsuranceNo())
                                compareUser.SetName(creationUserTmp.GetUser().GetName())
                                compareUser.SetHurigana(creationUserTmp.GetUser().GetHurigana())
                                ' The benefit rate comes from the first UserInsurance for the
                                ' service month; with none, an empty string is stored so that
                                ' compareUser, being reused, does not keep the previous user's
                                ' rate.
                                Dim benefitrate As IList = creationUserTmp.GetUser().GetUserInsurances(serviceYmm)
                                If benefitrate.Count > 0 Then
                                    compareUser.SetBenefitRate(CType(benefitrate(0), UserInsurance).GetBenefitRate())
                                Else
                                    compareUser.SetBenefitRate(String.Empty)
                                End If
                                compareUser.SetUserCareState(creationUserTmp.GetUser().GetUserCareState())
                                ' tmp starts as a new CreationUser but is replaced by the DAO row
                                ' itself, so the row object is what goes into result.
                                tmp = creationUserTmp
                                tmp.setUser(compareUser)
                                result.Add(tmp)
                                ' Only first-pass rows get a userMap key; this is what the second
                                ' pass checks against.
                                userMap.Add(tmp.GetInsuredNo() & tmp.GetInsuranceNo(), tmp)
                            End If

                            '作成のうち様式番号が14～17,19,21,23,30のユーザは、請求データ作成対象とするが
                            '請求先として登録されているユーザは請求データへも作成する
                                '要介護状態 != 06の時のみ作成ユーザとしてセットする
                        Case "14", "15", "16", "17", "19", "21", "23", "30"
                            ' Same skip test and same body as the previous group, so a change to
                            ' one group's handling usually belongs in both.
                            If careState.Equals("06") OrElse _
                                compareUser.GetInsuredNo().Equals(creationUserTmp.GetUser().GetInsuredNo()) AndAlso _
                                compareUser.GetInsuranceNo().Equals(creationUserTmp.GetUser().GetInsuranceNo()) Then
                            Else
                                compareUser.SetInsuredNo(creationUserTmp.GetUser().GetInsuredNo())
                                    compareUser.SetInsuranceNo(creationUserTmp.GetUser().GetInsuranceNo())
                                    compareUser.SetName(creationUserTmp.GetUser().GetName())
                                    compareUser.SetHurigana(creationUserTmp.GetUser().GetHurigana())
                                    Dim benefitrate As IList = creationUserTmp.GetUser().GetUserInsurances(serviceYmm)
                                    If benefitrate.Count > 0 Then
                                        compareUser.SetBenefitRate(CType(benefitrate(0), UserInsurance).GetBenefitRate())
                                    Else
                                        compareUser.SetBenefitRate(String.Empty)
                                    End If
                                    compareUser.SetUserCareState(creationUserTmp.GetUser().GetUserCareState())
                                tmp = creationUserTmp
                                tmp.setUser(compareUser)
                                result.Add(tmp)
                                userMap.Add(tmp.GetInsuredNo() & tmp.GetInsuranceNo(), tmp)
                            End If

                            '様式番号27
                            '2012/05/22 追加 新様式追加 Start
                            '27は除外から削除
                        Case "27"
                            '2012/05/22 追加 新様式追加 End

                            If careState.CompareTo("21") >= 0 AndAlso careState.CompareTo("25") <= 0 Then
                            Else
                                ' For style 27 the exclusion is care state codes from 21 to 25
                                ' inclusive, compared as strings, instead of 06; for example 23 is
                                ' skipped, while 06 and 26 go on to this adjacent-repeat test.
                                If compareUser.GetInsuredNo().Equals(creationUserTmp.GetUser().GetInsuredNo()) AndAlso _
                                    compareUser.GetInsuranceNo().Equals(creationUserTmp.GetUser().GetInsuranceNo()) Then
                                Else
                                    compareUser.SetInsuredNo(creationUserTmp.GetUser().GetInsuredNo())
                                    compareUser.SetInsuranceNo(creationUserTmp.GetUser().GetInsuranceNo())
                                    compareUser.SetName(creationUserTmp.GetUser().GetName())
                                    compareUser.SetHurigana(creationUserTmp.GetUser().GetHurigana())
                                    Dim benefitrate As IList = creationUserTmp.GetUser().GetUserInsurances(serviceYmm)
                                    If benefitrate.Count > 0 Then
                                        compareUser.SetBenefitRate(CType(benefitrate(0), UserInsurance).GetBenefitRate())
                                    Else
                                        compareUser.SetBenefitRate(String.Empty)
                                    End If
                                    compareUser.SetUserCareState(creationUserTmp.GetUser().GetUserCareState())

                                    tmp = creationUserTmp
                                    tmp.setUser(compareUser)
                                    result.Add(tmp)
                                    userMap.Add(tmp.GetInsuredNo() & tmp.GetInsuranceNo(), tmp)
                                End If
                            End If

                        End Select
                    End If
                    '2010/08/09 2010月10日する保険者の請求データ作成 add end
                Next


                '請求データなしのユーザの追加
                'データ作成済みのユーザは追加をスキップ
                '↓↓↓↓ 2018/9/6 ADD【不具合_0001165】データなしユーザが一覧に表示されない start  ↓↓↓↓
                compareUser = New User
                ' Second pass over every DAO row, without the date-range test or the style
                ' grouping. It adds rows whose key is not in userMap and whose care state code is
                ' non-empty. So for styles the first pass ignores, for care state 06 rows and for
                ' rows outside the date range, users come from here. compareUser was reset just
                ' before, so repeat checking starts fresh.
                For Each creationUserTmp As CreationUser In creationUserList
                    '↑↑↑↑ 2018/9/6 ADD【不具合_0001165】データなしユーザが一覧に表示されない end  ↑↑↑↑

                    Dim tmp As New CreationUser
                    'userMap内にデータの有る利用者であること
                    'ユーザの介護状態が設定されていること
                    If Not userMap.Contains(creationUserTmp.GetUser.GetInsuredNo & creationUserTmp.GetUser.GetInsuranceNo) _
                        AndAlso Not String.IsNullOrEmpty(creationUserTmp.GetUser.GetUserCareState().GetCareStateCode()) Then
                        '同じ保険者の辞退・終了以外のユーザは1件のみ登録する
                        If Not compareUser.GetInsuredNo().Equals(creationUserTmp.GetUser().GetInsuredNo()) OrElse _
                            Not compareUser.GetInsuranceNo().Equals(creationUserTmp.GetUser().GetInsuranceNo()) Then
                            ' The test is the negation of the first pass's: a row is added when
                            ' either number differs from the previous row added in this pass.
                            compareUser.SetInsuredNo(creationUserTmp.GetUser().GetInsuredNo())
                            compareUser.SetInsuranceNo(creationUserTmp.GetUser().GetInsuranceNo())
                            compareUser.SetName(creationUserTmp.GetUser().GetName())
                            compareUser.SetHurigana(creationUserTmp.GetUser().GetHurigana())
                            Dim benefitrate As IList = creationUserTmp.GetUser().GetUserInsurances(serviceYmm)
                            If benefitrate.Count > 0 Then
                                compareUser.SetBenefitRate(CType(benefitrate(0), UserInsurance).GetBenefitRate())
                            Else
                                compareUser.SetBenefitRate(String.Empty)
                            End If
                            compareUser.SetUserCareState(creationUserTmp.GetUser().GetUserCareState())

                            tmp = creationUserTmp
                            tmp.setUser(compareUser)
                            ' No userMap entry is made here, so these rows cannot raise a
                            ' duplicate-key exception.
                            result.Add(tmp)
                        End If
                    End If
                Next

                '利用者カナソート
                Dim sortedResult As IList = New ArrayList
                ' sortType 0 orders by kana reading, 1 by insured number then insurance number,
                ' and 2 by insurance number then insured number; any other value returns result in
                ' insertion order, first-pass rows ahead of second-pass rows.
                Dim sortedResultNoKana As IList = New ArrayList
                ''01:利用者カナソート
                If sortType = 0 Then
                    '全てのレコードに値がある時
                    sortedResult = result.Cast(Of Object).Where(Function(obj) Not DirectCast(obj, CreationUser).GetHurigana().Equals(String.Empty)).OrderBy(Function(obj) DirectCast(obj, CreationUser).GetHurigana()).ThenBy(Function(obj) DirectCast(obj, CreationUser).GetInsuredNo()).ThenBy(Function(obj) DirectCast(obj, CreationUser).GetInsuranceNo()).ToList()

                    'カナが空の場合、カナの並びがおかしいのを防ぐため
                    'カナが空のレコードは別にソートして後ろに追加
                    sortedResultNoKana = result.Cast(Of Object).Where(Function(obj) DirectCast(obj, CreationUser).GetHurigana().Equals(String.Empty)).OrderBy(Function(obj) DirectCast(obj, CreationUser).GetHurigana()).ThenBy(Function(obj) DirectCast(obj, CreationUser).GetInsuredNo()).ThenBy(Function(obj) DirectCast(obj, CreationUser).GetInsuranceNo()).ToList()

                    ' Rows with an empty hurigana are sorted among themselves by insured and
                    ' insurance numbers and appended after every row that has a reading; for
                    ' example, readings ア, empty, イ come out as ア, イ, then the empty one.
                    For Each result_tmp As CreationUser In sortedResultNoKana
                        sortedResult.Add(result_tmp)
                    Next

                    ' ToList yields a List(Of Object), which still satisfies the IList return type
                    ' and the later Return.
                    result = sortedResult
                    ''02:被保険者番号ソート
                ElseIf sortType = 1 Then
                    ' Ties on insured number are broken by insurance number; hurigana plays no
                    ' part in this order.
                    result = result.Cast(Of Object).OrderBy(Function(obj) DirectCast(obj, CreationUser).GetInsuredNo()).ThenBy(Function(obj) DirectCast(obj, CreationUser).GetInsuranceNo()).ToList()
                    ''03:保険者番号ソート
                ElseIf sortType = 2 Then
                    result = result.Cast(Of Object).OrderBy(Function(obj) DirectCast(obj, CreationUser).GetInsuranceNo()).ThenBy(Function(obj) DirectCast(obj, CreationUser).GetInsuredNo()).ToList()
                End If


                ' The list returned is whichever of the sorted or insertion-ordered lists the
                ' sortType branch left in result.
                Return result
				
			Catch ex As DAOException
				' DAOException passes up unchanged instead of being logged and wrapped, so the
				' caller sees the data-access exception type.
				Throw ex
			Catch ex As Exception
				Logger.LogUtil.WriteLog(ex, Nothing)
                ' Any other failure in the passes or sorts, such as a duplicate userMap key or a
                ' failed cast, is logged and then wrapped, with the original kept as the inner
                ' exception.
                Throw New BusinessException(Resource.UIMessageResource.GetInstance().GetUIMessage("EKB001").GetMessage(), ex)
			Finally
                If con IsNot Nothing Then
                    ' Runs on success and on every caught exception, so the connection opened for
                    ' this call is always released once Try is entered.
                    con.Close()
                End If
			End Try
		End Function

        ''' <summary> 指定様式対象の利用者・サービス情報を返却します。</summary>
        ''' <param name="user"></param>
        ''' <param name="serviceYmm"></param>
		''' <param name="styleNo"></param>
		''' <returns>作成対象が持つ情報[CreationInfo]</returns>
		''' <remarks></remarks>
        Public Function GetCreationInfoList(ByVal user As User, _
                                            ByVal styleNo As String, _
                                            ByVal serviceYmm As String) As IList
			Dim con As IDbConnection = ConnectionFactory.GetOpenConnection
			Try
				
				Dim dao As ICreationInfoInvoiceDAO = Business.Invoice.DAO.InvoiceDAOFactory.GetCreationInfoInvoiceDAO(OfficeLedger.GetInstance().GetLoginOffice())
                ' The arguments reach FindCreationInfo in the order given, and the list comes back
                ' as the DAO built it, with no filtering or sorting here.
                Return dao.FindCreationInfo(con, user, styleNo, serviceYmm)
				
			Catch ex As DAOException
				Throw ex
			Catch ex As Exception
				Logger.LogUtil.WriteLog(ex, Nothing)
				Throw New BusinessException(Resource.UIMessageResource.GetInstance.GetUIMessage("EKB001").GetMessage, ex)
			Finally
				If Not con Is Nothing Then
					con.Close()
				End If
			End Try
		End Function

        ''' <summary> 請求情報複写用情報を返却します。</summary>
        ''' <param name="identificationNo"></param>
        ''' <param name="serviceYmm"></param>
		''' <returns>作成対象が持つ情報[CreationInfo]</returns>
		''' <remarks></remarks>
        Public Function GetCreationInfoCopySource(ByVal user As User, _
                                                  ByVal identificationNo As String, ByVal serviceYmm As String) As CreationInfo
            Dim con As IDbConnection = ConnectionFactory.GetOpenConnection
            Try

                Dim dao As ICreationInfoInvoiceDAO = Business.Invoice.DAO.InvoiceDAOFactory.GetCreationInfoInvoiceDAO(OfficeLedger.GetInstance().GetLoginOffice())
                ' Uses the same connection and error handling as the other functions; the
                ' CreationInfo returned is FindCopySource's result as it is.
                Return dao.FindCopySource(con, user, identificationNo, serviceYmm)

            Catch ex As DAOException
                Throw ex
            Catch ex As Exception
                Logger.LogUtil.WriteLog(ex, Nothing)
                Throw New BusinessException(Resource.UIMessageResource.GetInstance.GetUIMessage("EKB001").GetMessage, ex)
            Finally
                If Not con Is Nothing Then
                    con.Close()
                End If
            End Try
        End Function

        ''' <summary> 利用者住所情報を返却します。</summary>
		''' <param name="serviceYmm"></param>
		''' <param name="seqNo"></param>
		''' <returns>利用者住所情報のリスト[List]</returns>
		''' <remarks></remarks>
		Public Function GetUserAddressList(ByVal serviceYmm As String, ByVal seqNo As String) As IList
			Dim con As IDbConnection = ConnectionFactory.GetOpenConnection
			Try

                Dim dao As ICreationInfoInvoiceDAO = Business.Invoice.DAO.InvoiceDAOFactory.GetCreationInfoInvoiceDAO(OfficeLedger.GetInstance().GetLoginOffice())
                ' serviceYmm and seqNo are passed through unchanged; the address list is the DAO's
                ' result as it is.
                Return dao.FindUserAddress(con, serviceYmm, seqNo)

            Catch ex As DAOException
                Throw ex
            Catch ex As Exception
                Logger.LogUtil.WriteLog(ex, Nothing)
                Throw New BusinessException(Resource.UIMessageResource.GetInstance.GetUIMessage("EKB001").GetMessage, ex)
            Finally
                If Not con Is Nothing Then
                    con.Close()
                End If
            End Try
        End Function

        ''' <summary> 年月指定請求書の作成状態がある保険者番号一覧を返却します。</summary>
        ''' <param name="yyyymm"></param>
        ''' <returns>[List]</returns>
        ''' <remarks></remarks>
        Public Function GetCreationHokensyanoList(ByVal yyyymm As String) As IList
            Dim con As IDbConnection = ConnectionFactory.GetOpenConnection
            Try

                Dim dao As ICreationInfoInvoiceDAO = Business.Invoice.DAO.InvoiceDAOFactory.GetCreationInfoInvoiceDAO(OfficeLedger.GetInstance().GetLoginOffice())
                ' yyyymm is passed to FindCreationHokensyano unchanged, and its list is returned
                ' without further processing.
                Return dao.FindCreationHokensyano(con, yyyymm)

            Catch ex As DAOException
                Throw ex
            Catch ex As Exception
                Logger.LogUtil.WriteLog(ex, Nothing)
                Throw New BusinessException(Resource.UIMessageResource.GetInstance.GetUIMessage("EKB001").GetMessage, ex)
            Finally
                If Not con Is Nothing Then
                    con.Close()
                End If
            End Try
        End Function

    End Class

End Namespace
