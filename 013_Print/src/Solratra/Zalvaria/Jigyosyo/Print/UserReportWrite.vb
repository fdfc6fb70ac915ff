' Turns a list of User objects into the record stream for the user ledger report, one page per
' user. CreateCsv builds one CsvWriter from the constructor's folder and file name and converts
' the subject month once. For every user it then appends a fixed sequence of tagged records from
' the Get... builders: header, basic data, insurance, capped care-state, public-expense and
' residence lists, service, food and room cost, reduction, and a closing page record. Each builder
' returns an ArrayList whose first element is the record tag, followed by display-ready values.
' Write is called once, after the loop.
Imports Solratra.Zalvaria.Jigyosyo.Business.Ledger.MUser.TO
Imports Solratra.Zalvaria.Jigyosyo.Util


Namespace Solratra.Zalvaria.Jigyosyo.Print
    ''' <summary>
    ''' CSV出力クラス(利用者台帳帳票)
    ''' </summary>
    ''' <remarks></remarks>
    Public Class UserReportWrite

        ''' <summary>
        ''' Folder and file name kept from the constructor and passed unchanged to the CsvWriter in
        ''' CreateCsv; nothing checks them here.
        ''' </summary>
        Private filePath As String
        Private fileName As String


        Public Sub New(ByVal path As String, ByVal file As String)
            filePath = path
            fileName = file
        End Sub

        ''' <summary>
        ''' csv作成
        ''' </summary>
        ''' <param name="subjectYears">対象年月</param>
        ''' <param name="usersList">Userオブジェクトのコレクション</param>
        ''' <remarks></remarks>
        Public Sub CreateCsv(ByVal subjectYears As String, ByVal usersList As IList)
            ' Records for every user are added to this one writer, and the shown code calls Write
            ' only once, after all users are processed.
            Dim writer As CsvWriter = New CsvWriter(filePath, fileName)

            Dim stDominicalMonth As String = String.Empty

            '制度改定対応
            Dim iCount As Integer 'レコードカウンター
            iCount = 0
            '台帳頁最後レコード判定
            Dim iTotalPage As Integer = 0

            ' The subject month is converted once and reused for every date-scoped lookup on each
            ' user, while the H1 header keeps the unconverted subjectYears string.
            stDominicalMonth = DateUtil.ToDominicalMonth(subjectYears)
            ' Each user's block ends with one page record, so the total equals the user count; 12
            ' users give 12 blocks, each stamped with 12.
            iTotalPage = usersList.Count

            ' Per-user records go in a fixed order: H1, H2, H3, up to five D1, up to nine D2, T1,
            ' T2, T3, up to three D3, then T4.
            For Each oUser As User In usersList
                'ヘッダ
                writer.AddRecord(GetHead(subjectYears))

                '利用者基本情報
                writer.AddRecord(GetUserBasicData(oUser))

                '利用者保険情報
                writer.AddRecord(GetUserInsuranceData(oUser.GetUserInsurances(stDominicalMonth)))

                '利用者要介護状態レコード
                iCount = 0
                Dim userCareStateList As IList
                ' Cast(Of Object) lets LINQ run over the non-generic IList; ordering by start
                ' date, newest first, makes the cap below keep the most recent care states, and
                ' ToList returns a list that still satisfies IList.
                userCareStateList = oUser.GetUserCareStates(stDominicalMonth).Cast(Of Object).OrderByDescending(Function(careState) CType(careState, UserCareState).GetStartDate()).ToList()
                If userCareStateList.Count > 0 Then
                    For Each oCareState As UserCareState In userCareStateList
                        writer.AddRecord(GetUserCareStateData(oCareState))
                        ' The check comes after AddRecord, so the loop stops once iCount reaches
                        ' 4, after five records; with seven care states only the five latest are
                        ' written.
                        If iCount = 4 Then
                            Exit For
                        End If
                        iCount = iCount + 1
                    Next
                End If

                '利用者公1～4
                iCount = 0
                Dim publicExpenseList As IList
                ' Public expenses are ordered by start month, latest first, with the same Cast and
                ' OrderByDescending pattern as the care states.
                publicExpenseList = oUser.GetUserPublicExpenses(stDominicalMonth).Cast(Of Object).OrderByDescending(Function(publicExpense) CType(publicExpense, UserPublicExpense).GetStartMonth()).ToList()
                If publicExpenseList.Count > 0 Then

                    For Each oPublicExpense As UserPublicExpense In publicExpenseList
                        writer.AddRecord(GetUserPublicExpenseData(oPublicExpense))
                        ' Same after-add check with a limit of 8, so at most nine D2 records are
                        ' written; ten expenses lose the one with the earliest start month.
                        If iCount = 8 Then
                            Exit For
                        End If
                        iCount = iCount + 1
                    Next

                End If

                '利用者ｻｰﾋﾞｽ
                writer.AddRecord(GetUserServiceData(oUser.GetUserService()))

                '利用者食費部屋代コードレコード
                writer.AddRecord(GetUserFoodResidenceCostData(oUser.GetUserFoodResidenceCost(stDominicalMonth)))

                '利用者減免（特定入所）レコード
                writer.AddRecord(GetUserSocialWelfareReductionData(oUser.GetUserSocialWelfareReduction(stDominicalMonth)))

                '住所地
                Dim userJusyochiInfoList As IList
                iCount = 0
                ' Residence entries are not sorted, so they are written in the order the user
                ' object returns them.
                userJusyochiInfoList = oUser.GetUserJusyochiInfoList(stDominicalMonth)
                If userJusyochiInfoList.Count > 0 Then
                    For Each userJusyochiInfo As UserJusyochi In userJusyochiInfoList
                        writer.AddRecord(GetResidenceData(userJusyochiInfo))
                        ' A limit of 2, checked after each add, caps D3 records at three per user.
                        If iCount = 2 Then
                            Exit For
                        End If
                        iCount = iCount + 1
                    Next
                End If

                'ページ
                writer.AddRecord(GetPage(iTotalPage))
            Next

            '書き込み実行
            writer.Write()

        End Sub


        ''' <summary>
        ''' ヘッダレコードのデータを取得する
        ''' </summary>
        ''' <param name="subjectYears">対象年月</param>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Function GetHead(ByVal subjectYears As String) As ArrayList
            '#作成日
            Dim strResult As ArrayList = New ArrayList
            ' Header record: tag H1 followed by the subject month exactly as passed in.
            strResult.Add("H1")
            strResult.Add(subjectYears)
            Return strResult
        End Function


        ''' <summary>
        ''' 利用者基本情報データリスト
        ''' </summary>
        ''' <param name="user">User</param>
        ''' <returns>利用者情報データリスト</returns>
        ''' <remarks></remarks>
        Public Function GetUserBasicData(ByVal user As User) As ArrayList
            Dim strResult As ArrayList = New ArrayList
            strResult.Add("H2")
            strResult.Add(user.GetInsuredNo())
            strResult.Add(user.GetInsuranceNo())
            strResult.Add(user.GetHurigana())
            strResult.Add(user.GetName())
            ' Only the birthday is reformatted, by DateUtil.ToJapaneseDate; the other fields go in
            ' as User returns them.
            strResult.Add(DateUtil.ToJapaneseDate(user.GetBirthDay()))
            strResult.Add(user.GetGenderName())
            Return strResult
        End Function


        ''' <summary>
        ''' 利用者保険情報レコードデータ
        ''' </summary>
        ''' <param name="insurances">insurances</param>
        ''' <returns>利用者保険情報レコードリスト</returns>
        ''' <remarks></remarks>
        Public Function GetUserInsuranceData(ByVal insurances As IList) As ArrayList
            Dim oInsurance As UserInsurance
            Dim strResult As ArrayList = New ArrayList
            oInsurance = New UserInsurance()
            strResult.Add("H3")
            ' With an empty list the H3 record holds only its tag and no rate column; otherwise
            ' only the first insurance in the list is used, whatever order the list has.
            If insurances.Count <> 0 Then
                oInsurance = DirectCast(insurances(0), UserInsurance)
                ' The rate goes through ToPercentZeroToZero, a different converter from the
                ' ToPercent used for public expenses.
                strResult.Add(StringConverter.ToPercentZeroToZero(oInsurance.GetBenefitRate()))
            End If
            Return strResult
        End Function


        ''' <summary>
        ''' 利用者要介護状態データレコード
        ''' </summary>
        ''' <param name="careState">UserCareState</param>
        ''' <returns>利用者要介護状態データレコードリスト</returns>
        ''' <remarks></remarks>
        Public Function GetUserCareStateData(ByVal careState As UserCareState) As ArrayList
            Dim strResult As ArrayList = New ArrayList
            ' D1 layout is tag, start date, a literal ～ column, end date and state name, so the
            ' separator is its own field and the dates are the second and fourth fields.
            strResult.Add("D1")
            strResult.Add(DateUtil.ToJapaneseDate(careState.GetStartDate()))
            strResult.Add("～")
            strResult.Add(DateUtil.ToJapaneseDate(careState.GetEndDate()))
            strResult.Add(careState.GetCareStateName())
            Return strResult
        End Function


        ''' <summary>
        ''' 利用者公費情報 1～4
        ''' </summary>
        ''' <param name="publicExpense">UserPublicExpense</param>
        ''' <returns>利用者公費情報データリスト</returns>
        ''' <remarks></remarks>
        Public Function GetUserPublicExpenseData(ByVal publicExpense As UserPublicExpense) As ArrayList
            Dim strResult As ArrayList = New ArrayList
            strResult.Add("D2")
            ' Law number and name both come from the linked PublicExpense object, fetched once for
            ' each field.
            strResult.Add(publicExpense.GetPublicExpense().GetLawNo())
            strResult.Add(publicExpense.GetPublicExpense().GetName())
            strResult.Add(publicExpense.GetDefrayerNo())
            strResult.Add(publicExpense.GetBeneficiaryNo())
            strResult.Add(StringConverter.ToPercent(publicExpense.GetBenefitRate()))
            strResult.Add(StringConverter.ToCommaEditZeroToZeroYen(publicExpense.GetOwnBurdenAmount()))
            Return strResult
        End Function


        ''' <summary>
        ''' 利用者ｻｰﾋﾞｽデータ
        ''' </summary>
        ''' <param name="service">利用者ｻｰﾋﾞｽ</param>
        ''' <returns>利用者ｻｰﾋﾞｽデータリスト</returns>
        ''' <remarks></remarks>
        Public Function GetUserServiceData(ByVal service As UserService) As ArrayList
            Dim strResult As ArrayList = New ArrayList
            strResult.Add("T1")
            ' The TargetForm values 0 through 8 are queried in fixed order and each result goes
            ' through ToCircle, giving nine flag columns positioned by enum value.
            strResult.Add(StringConverter.ToCircle(service.IsTargetForm(CType(0, UserService.TargetForm))))
            strResult.Add(StringConverter.ToCircle(service.IsTargetForm(CType(1, UserService.TargetForm))))
            strResult.Add(StringConverter.ToCircle(service.IsTargetForm(CType(2, UserService.TargetForm))))
            strResult.Add(StringConverter.ToCircle(service.IsTargetForm(CType(3, UserService.TargetForm))))
            strResult.Add(StringConverter.ToCircle(service.IsTargetForm(CType(4, UserService.TargetForm))))
            strResult.Add(StringConverter.ToCircle(service.IsTargetForm(CType(5, UserService.TargetForm))))
            strResult.Add(StringConverter.ToCircle(service.IsTargetForm(CType(6, UserService.TargetForm))))
            strResult.Add(StringConverter.ToCircle(service.IsTargetForm(CType(7, UserService.TargetForm))))
            strResult.Add(StringConverter.ToCircle(service.IsTargetForm(CType(8, UserService.TargetForm))))
            strResult.Add(service.GetCreationTypeName())
            strResult.Add(service.GetSupportOfficeNo())
            strResult.Add(DateUtil.ToJapaneseDate(service.GetCreationDate()))
            strResult.Add(StringConverter.ToOldMeasure(service.IsOldMeasure()))
            strResult.Add(DateUtil.ToJapaneseDate(service.GetContractDate()))

            Return strResult
        End Function


        ''' <summary>
        ''' 利用者食費部屋代限度額情報データ
        ''' </summary>
        ''' <param name="foodResidenceCost">食費部屋代情報</param>
        ''' <returns>食費部屋代限度額情報データリスト</returns>
        ''' <remarks></remarks>
        Public Function GetUserFoodResidenceCostData(ByVal foodResidenceCost As UserFoodResidenceCost) As ArrayList
            Dim strResult As ArrayList = New ArrayList
            ' A missing food and room cost gives an empty list instead of a T2 record, so the
            ' record added for it has no tag.
            If foodResidenceCost IsNot Nothing Then
                strResult.Add("T2")
                ' The cost is always formatted first, but ToLimitCost blanks it unless IsTarget is
                ' true, so each of the six limit columns keeps its position either way.
                strResult.Add(ToLimitCost(foodResidenceCost.GetFoodLimitCost().IsTarget(), StringConverter.ToCommaEditZeroToZeroYen(foodResidenceCost.GetFoodLimitCost().GetCost())))
                strResult.Add(ToLimitCost(foodResidenceCost.GetUnitPrivateRoomLimitCost().IsTarget(), StringConverter.ToCommaEditZeroToZeroYen(foodResidenceCost.GetUnitPrivateRoomLimitCost().GetCost())))
                strResult.Add(ToLimitCost(foodResidenceCost.GetUnitSemiprivateRoomLimitCost().IsTarget(), StringConverter.ToCommaEditZeroToZeroYen(foodResidenceCost.GetUnitSemiprivateRoomLimitCost().GetCost())))
                strResult.Add(ToLimitCost(foodResidenceCost.GetPrivateTokuyouLimitCost().IsTarget(), StringConverter.ToCommaEditZeroToZeroYen(foodResidenceCost.GetPrivateTokuyouLimitCost().GetCost())))
                strResult.Add(ToLimitCost(foodResidenceCost.GetPrivateRoukenLimitCost().IsTarget(), StringConverter.ToCommaEditZeroToZeroYen(foodResidenceCost.GetPrivateRoukenLimitCost().GetCost())))
                strResult.Add(ToLimitCost(foodResidenceCost.GetLargeRoomLimitCost().IsTarget(), StringConverter.ToCommaEditZeroToZeroYen(foodResidenceCost.GetLargeRoomLimitCost().GetCost())))
            End If
            Return strResult
        End Function


        ''' <summary>
        ''' 利用者減免（特定入所）レコード
        ''' </summary>
        ''' <param name="uSocialWelfareReduction">特定入所</param>
        ''' <returns> 利用者減免（特定入所）レコードリスト</returns>
        ''' <remarks></remarks>
        Public Function GetUserSocialWelfareReductionData(ByVal uSocialWelfareReduction As UserSocialWelfareReduction) As ArrayList
            Dim strResult As ArrayList = New ArrayList
            ' As with T2, a missing reduction yields an empty list rather than a T3 record.
            If uSocialWelfareReduction IsNot Nothing Then
                strResult.Add("T3")
                strResult.Add(uSocialWelfareReduction.GetClaimInsuranceNo())
                ' The stored rate is divided by ten before formatting, so a stored 25 reaches
                ' ToPercentFirstDecimal as 2.5; CSng narrows the Double quotient to Single.
                strResult.Add(StringConverter.ToPercentFirstDecimal(CSng(uSocialWelfareReduction.GetReductionRate() / 10)))
                strResult.Add(uSocialWelfareReduction.GetReferenceColumn())
            End If
            Return strResult
        End Function

        ''' <summary>
        ''' 限度額を設定する
        ''' </summary>
        ''' <param name="type">対象者true,それ以外false</param>
        ''' <param name="amount">金額</param>
        ''' <returns>限度額</returns>
        ''' <remarks></remarks>
        Private Function ToLimitCost(ByVal type As Boolean, ByVal amount As String) As String
            ' Returns the given amount when the flag is true and an empty string otherwise, so a
            ' non-target column prints blank.
            Dim LimitCost As String = String.Empty
            If type = True Then
                LimitCost = amount
            End If
            Return LimitCost
        End Function

        ''' <summary>
        ''' ページのデータレコード
        ''' </summary>
        ''' <param name="iTotalPage">総頁数</param>
        ''' <returns>ページデータリスト</returns>
        ''' <remarks></remarks>
        Public Function GetPage(ByVal iTotalPage As Integer) As ArrayList
            Dim strResult As ArrayList = New ArrayList
            strResult.Add("T4")
            ' The page total is added as an Integer, not a formatted string.
            strResult.Add(iTotalPage)
            Return strResult
        End Function


        ''' <summary>
        ''' D3(住所地)を取得する
        ''' </summary>
        ''' <param name="userJusyochiInfo">UserJusyochi</param>
        ''' <returns>住所地データリスト</returns>
        ''' <remarks></remarks>
        Public Function GetResidenceData(ByVal userJusyochiInfo As UserJusyochi) As ArrayList
            Dim strResult As ArrayList = New ArrayList
            ' A Nothing entry gives an empty list instead of a D3 record.
            If userJusyochiInfo IsNot Nothing Then
                strResult.Add("D3")
                ' The start value is treated as a year and month and made into a date by appending
                ' day 01 before formatting.
                strResult.Add(DateUtil.ToJapaneseDate(userJusyochiInfo.GetNinteiStart2Date() & "01"))
                strResult.Add("～")
                ' The end value takes a different route: converted to a Japanese month, then back
                ' to a dominical date with the False option, and only then formatted.
                strResult.Add(DateUtil.ToJapaneseDate(DateUtil.ToDominicalDate(DateUtil.ToJapaneseMonth(userJusyochiInfo.GetNinteiEnd2Date()), False)))
                strResult.Add(userJusyochiInfo.GetSSHokensyaCD())
            End If
            Return strResult
        End Function

    End Class
End Namespace
