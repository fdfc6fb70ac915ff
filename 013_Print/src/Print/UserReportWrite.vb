' Writes a per-user detail listing CSV. CreateCsv adds one block of records per user, and each Get
' method builds one tagged record as an ArrayList. A block runs: H1 (month), H2 (basic data), H3
' (benefit rate), up to five D1 care states newest first, up to nine D2 public expenses newest
' first, T1 service flags, T2 food and residence limits, T3 social welfare reduction, up to three
' D3 residence entries, and finally T4. Month-dependent lookups use the Western month converted
' once from the subject month, and the number of T2 columns changes at 202108 and at 202608.
' Records collect in CsvWriter and reach disk only at the final Write call.
Imports Business.Ledger.MUser.TO
Imports Util

Namespace Print
    ''' <summary>
    ''' NKB-システムで出力対象となる利用者一覧固有のレポート出力クラス
    ''' </summary>
    Public Class UserReportWrite
        ''' <summary>
        ''' Output folder and file name, used only to build the CsvWriter in CreateCsv.
        ''' </summary>
        Private filePath As String
        Private fileName As String

        ''' Constracters

        ''' <summary>
        ''' デフォルトコンストラクタ
        ''' </summary>
        ''' <remarks></remarks>
        Public Sub New(ByVal path As String, ByVal file As String)
            filePath = path
            fileName = file
        End Sub

        ''' <summary>
        ''' 利用者一覧のCSVファイルを作成する
        ''' </summary>
        ''' <param name="subjectYears">年月</param>
        ''' <param name="usersList">利用者一覧</param>
        ''' <remarks></remarks>
        Public Sub CreateCsv(ByVal subjectYears As String, ByVal usersList As IList)
            ' CSV関連
            Dim csvWrite As New CsvWriter(filePath, fileName)
            ' Loop variables for the user list and for the capped care-state and public-expense
            ' loops.
            Dim user As User
            Dim careState As UserCareState
            Dim publicExpense As UserPublicExpense
            ' Per-section counter, reset to 0 before each capped loop. Each loop exits when the
            ' counter equals its cap after a record is written, so caps of 4, 8 and 2 allow 5, 9
            ' and 3 records.
            Dim iCnt As Integer = 0
            Dim listCareStates As IList
            Dim listPublicExpense As IList
            Dim listJusyochi As IList    ' 住宅改修情報新基準対応
            ' Number of users in the list, written unchanged into every user's T4 record.
            Dim totalRecordCount As Integer = 0

            Dim sDominicalMonth As String = ""

            ' Converted once and reused for every lookup and for the layout choice in
            ' GetUserFoodResidenceCostData.
            sDominicalMonth = DateUtil.ToDominicalMonth(subjectYears)

            ' 総レコード数を求める
            totalRecordCount = usersList.Count
            ' Each user opens a new block with its own H1, so the header repeats once per user,
            ' not once per page.
            For Each user In usersList
                ' 見出し
                csvWrite.AddRecord(GetHead(subjectYears))
                ' 基本情報
                csvWrite.AddRecord(GetUserBasicData(user))
                ' 被保険者情報
                csvWrite.AddRecord(GetUserInsuranceData(user.GetUserInsurances(sDominicalMonth)))
                'データをセット
                iCnt = 0
                ' Care states are sorted by start date, descending, so the five kept below are the
                ' latest ones.
                listCareStates = (From careState2 In user.GetUserCareStates(sDominicalMonth) Order By DirectCast(careState2, UserCareState).GetStartDate Descending).ToList
                If listCareStates.Count > 0 Then
                    For Each careState In listCareStates
                        csvWrite.AddRecord(GetUserCareStateData(careState))

                        ' Checked after writing, so the record at iCnt 4 (the fifth) is still
                        ' written and then the loop stops; a sixth care state never appears.
                        If iCnt = 4 Then
                            Exit For
                        End If
                        iCnt = iCnt + 1
                    Next
                End If
                'データをセット
                iCnt = 0
                ' Public expenses are sorted by start month, descending, so the nine kept are the
                ' newest.
                listPublicExpense = (From publicExpense2 In user.GetUserPublicExpenses(sDominicalMonth) Order By DirectCast(publicExpense2, UserPublicExpense).GetStartMonth Descending).ToList
                If listPublicExpense.Count > 0 Then
                    For Each publicExpense In listPublicExpense
                        csvWrite.AddRecord(GetUserPublicExpenseData(publicExpense))
                        ' Exits after the record written at iCnt 8, which allows at most nine D2
                        ' lines per user.
                        If iCnt = 8 Then
                            Exit For
                        End If
                        iCnt = iCnt + 1
                    Next
                End If
                ' サービス情報
                csvWrite.AddRecord(GetUserServiceData(user.GetUserService()))
                ' 食費・住居費
                csvWrite.AddRecord(GetUserFoodResidenceCostData(user.GetUserFoodResidenceCost(sDominicalMonth), sDominicalMonth))
                ' 社会福祉法人軽減
                csvWrite.AddRecord(GetUserSocialWelfareReductionData(user.GetUserSocialWelfareReduction(sDominicalMonth)))
                '２行目以降をデータをセットする(住宅改修上限額 情報)

                iCnt = 0

                ' Residence entries keep the order GetUserJusyochiInfoList returns, with no
                ' sorting here, and are capped at three by the check at iCnt 2.
                listJusyochi = user.GetUserJusyochiInfoList(sDominicalMonth)
                If listJusyochi.Count > 0 Then
                    For Each juyouchi As UserJusyochi In listJusyochi
                        csvWrite.AddRecord(GetResidenceData(juyouchi))
                        If iCnt = 2 Then
                            Exit For
                        End If
                        iCnt = iCnt + 1
                    Next
                End If

                ' ページ
                csvWrite.AddRecord(GetPage(totalRecordCount))
            Next
            ' 出力
            csvWrite.Write()
        End Sub

        ''' <summary>
        ''' 利用者一覧のCSVのH1項目を作成する
        ''' </summary>
        ''' <param name="subjectYears">対象年月</param>
        ''' <returns>CSVデータ配列</returns>
        ''' <remarks></remarks>
        Public Function GetHead(ByVal subjectYears As String) As ArrayList
            ' H1 carries the subject month exactly as given, not the converted month.
            Dim array As New ArrayList
            array.Add("H1")
            array.Add(subjectYears)
            Return array
        End Function

        ''' <summary>
        ''' 利用者一覧のCSVのH2項目を作成する
        ''' </summary>
        ''' <param name="user">利用者</param>
        ''' <returns>CSVデータ配列</returns>
        ''' <remarks></remarks>
        Public Function GetUserBasicData(ByVal user As User) As ArrayList
            ' H2 fields are: insured number, insurance number, the GetHurigana value, name, birth
            ' date converted by ToJapaneseDate, and gender name.
            Dim array As New ArrayList
            array.Add("H2")
            array.Add(user.GetInsuredNo)
            array.Add(user.GetInsuranceNo)
            array.Add(user.GetHurigana)
            array.Add(user.GetName)
            array.Add(DateUtil.ToJapaneseDate(user.GetBirthDay))
            array.Add(user.GetGenderName())
            Return array
        End Function

        ''' <summary>
        ''' 利用者一覧のCSVのH3項目を作成する
        ''' </summary>
        ''' <param name="insurances">被保険者情報リスト</param>
        ''' <returns>CSVデータ配列</returns>
        ''' <remarks></remarks>
        Public Function GetUserInsuranceData(ByVal insurances As IList) As ArrayList
            ' An empty list writes only the "H3" tag. Otherwise the first insurance's benefit rate
            ' is formatted by ToPercentZeroToZero.
            Dim array As New ArrayList
            Dim insurance As New UserInsurance
            array.Add("H3")
            If insurances.Count <> 0 Then
                insurance = CType(insurances(0), UserInsurance)
                array.Add(StringConverter.ToPercentZeroToZero(insurance.GetBenefitRate))
            End If
            Return array
        End Function

        ''' <summary>
        ''' 利用者一覧のCSVのD1項目を作成する
        ''' </summary>
        ''' <param name="careState">要介護認定情報</param>
        ''' <returns>CSVデータ配列</returns>
        ''' <remarks></remarks>
        Public Function GetUserCareStateData(ByVal careState As UserCareState) As ArrayList
            ' D1 fields are start date, "～", end date and care-state name, the same order as the
            ' care-state columns of the list report.
            Dim array As New ArrayList
            array.Add("D1")
            array.Add(DateUtil.ToJapaneseDate(careState.GetStartDate))
            array.Add("～")
            array.Add(DateUtil.ToJapaneseDate(careState.GetEndDate))
            array.Add(careState.GetCareStateName)
            Return array
        End Function
        ''' <summary>
        ''' 利用者一覧のCSVのD2項目を作成する
        ''' </summary>
        ''' <param name="publicExpense">公費情報</param>
        ''' <returns>CSVデータ配列</returns>
        ''' <remarks></remarks>
        Public Function GetUserPublicExpenseData(ByVal publicExpense As UserPublicExpense) As ArrayList
            ' D2 fields are the linked public expense's law number and name, the defrayer and
            ' beneficiary numbers, the rate via ToPercent, and the own-burden amount via
            ' ToCommaEditZeroToZeroYen.
            Dim array As New ArrayList
            array.Add("D2")
            array.Add(publicExpense.GetPublicExpense().GetLawNo())
            array.Add(publicExpense.GetPublicExpense.GetName)
            array.Add(publicExpense.GetDefrayerNo)
            array.Add(publicExpense.GetBeneficiaryNo)
            array.Add(StringConverter.ToPercent(publicExpense.GetBenefitRate()))
            array.Add(StringConverter.ToCommaEditZeroToZeroYen(publicExpense.GetOwnBurdenAmount()))
            Return array
        End Function
        ''' <summary>
        ''' 利用者一覧のCSVのT1項目を作成する
        ''' </summary>
        ''' <param name="service">サービス提供情報</param>
        ''' <returns>CSVデータ配列</returns>
        ''' <remarks></remarks>
        Public Function GetUserServiceData(ByVal service As UserService) As ArrayList
            ' T1 has 15 fields: the tag, nine ToCircle flags in fixed TargetForm order, then
            ' creation type name, support office number, creation date, the ToOldMeasure value and
            ' contract date. Reordering any field shifts every later column.
            Dim array As New ArrayList
            array.Add("T1")
            array.Add(StringConverter.ToCircle(service.IsTargetForm(UserService.TargetForm.ShinChouHome)))
            array.Add(StringConverter.ToCircle(service.IsTargetForm(UserService.TargetForm.ShinKaigoRoken)))
            array.Add(StringConverter.ToCircle(service.IsTargetForm(UserService.TargetForm.ShougaiHokenDaizai)))
            array.Add(StringConverter.ToCircle(service.IsTargetForm(UserService.TargetForm.ShougaiSKR)))
            array.Add(StringConverter.ToCircle(service.IsTargetForm(UserService.TargetForm.ShougaiCM)))
            array.Add(StringConverter.ToCircle(service.IsTargetForm(UserService.TargetForm.ShougaiJRA)))
            array.Add(StringConverter.ToCircle(service.IsTargetForm(UserService.TargetForm.ShougaiRecompense)))
            array.Add(StringConverter.ToCircle(service.IsTargetForm(UserService.TargetForm.KoudouShien)))
            array.Add(StringConverter.ToCircle(service.IsTargetForm(UserService.TargetForm.KanendoNinti)))
            array.Add(service.GetCreationTypeName())
            array.Add(service.GetSupportOfficeNo)
            array.Add(DateUtil.ToJapaneseDate(service.GetCreationDate))
            array.Add(StringConverter.ToOldMeasure(service.IsOldMeasure))
            array.Add(DateUtil.ToJapaneseDate(service.GetContractDate))
            Return array
        End Function

        ''' <summary>
        ''' 利用者一覧のCSVのT2項目を作成する
        ''' </summary>
        ''' <param name="foodResidenceCost">食費・住居費</param>
        ''' <returns>CSVデータ配列</returns>
        ''' <remarks></remarks>
        Public Function GetUserFoodResidenceCostData(ByVal foodResidenceCost As UserFoodResidenceCost, _
                                                     ByVal dominicalMonth As String) As ArrayList
            ' A missing cost object returns an empty ArrayList with no T2 tag, which CreateCsv
            ' still passes to AddRecord.
            Dim array As New ArrayList
            If Not foodResidenceCost Is Nothing Then
                array.Add("T2")
                ' The field count depends on the month. Through 202107 it is the tag, 1 food, 4
                ' room and 1 large-room field, for 7. From 202108 through 202607 there are two
                ' food fields, for 8. From 202608 there are also three large-room fields, for 10.
                If dominicalMonth <= "202107" Then
                    ' ToLimitCost blanks any amount whose IsTarget is False. A zero cost that is
                    ' flagged as a target is still formatted, while a cost that is not a target
                    ' prints empty.
                    array.Add(ToLimitCost(foodResidenceCost.GetFoodLimitCost().IsTarget(), StringConverter.ToCommaEditZeroToZeroYen(foodResidenceCost.GetFoodLimitCost().GetCost())))
                Else
                    array.Add(ToLimitCost(foodResidenceCost.GetFoodShisetsuLimitCost().IsTarget(), StringConverter.ToCommaEditZeroToZeroYen(foodResidenceCost.GetFoodShisetsuLimitCost().GetCost())))
                    array.Add(ToLimitCost(foodResidenceCost.GetFoodTankiLimitCost().IsTarget(), StringConverter.ToCommaEditZeroToZeroYen(foodResidenceCost.GetFoodTankiLimitCost().GetCost())))
                End If
                array.Add(ToLimitCost(foodResidenceCost.GetUnitPrivateRoomLimitCost().IsTarget, StringConverter.ToCommaEditZeroToZeroYen(foodResidenceCost.GetUnitPrivateRoomLimitCost().GetCost)))
                array.Add(ToLimitCost(foodResidenceCost.GetUnitSemiprivateRoomLimitCost().IsTarget, StringConverter.ToCommaEditZeroToZeroYen(foodResidenceCost.GetUnitSemiprivateRoomLimitCost().GetCost)))
                array.Add(ToLimitCost(foodResidenceCost.GetPrivateTokuyouLimitCost().IsTarget, StringConverter.ToCommaEditZeroToZeroYen(foodResidenceCost.GetPrivateTokuyouLimitCost().GetCost)))
                array.Add(ToLimitCost(foodResidenceCost.GetPrivateRoukenLimitCost().IsTarget, StringConverter.ToCommaEditZeroToZeroYen(foodResidenceCost.GetPrivateRoukenLimitCost().GetCost)))
                ' A second, independent split for the large-room limit; both month checks run for
                ' every month.
                If dominicalMonth <= "202607" Then
                    array.Add(ToLimitCost(foodResidenceCost.GetLargeRoomLimitCost().IsTarget, StringConverter.ToCommaEditZeroToZeroYen(foodResidenceCost.GetLargeRoomLimitCost().GetCost)))
                Else
                    array.Add(ToLimitCost(foodResidenceCost.GetLargeRoomLimitCost1().IsTarget, StringConverter.ToCommaEditZeroToZeroYen(foodResidenceCost.GetLargeRoomLimitCost1().GetCost)))
                    array.Add(ToLimitCost(foodResidenceCost.GetLargeRoomLimitCost2().IsTarget, StringConverter.ToCommaEditZeroToZeroYen(foodResidenceCost.GetLargeRoomLimitCost2().GetCost)))
                    array.Add(ToLimitCost(foodResidenceCost.GetLargeRoomLimitCost3().IsTarget, StringConverter.ToCommaEditZeroToZeroYen(foodResidenceCost.GetLargeRoomLimitCost3().GetCost)))
                End If
            End If
            Return array
        End Function

        ''' <summary>
        ''' 利用者一覧のCSVのT3項目を作成する
        ''' </summary>
        ''' <param name="uSocialWelfareReduction">社会福祉法人軽減</param>
        ''' <returns>CSVデータ配列</returns>
        ''' <remarks></remarks>
        Public Function GetUserSocialWelfareReductionData(ByVal uSocialWelfareReduction As UserSocialWelfareReduction) As ArrayList
            ' Nothing returns an empty record without the T3 tag.
            Dim array As New ArrayList
            If Not uSocialWelfareReduction Is Nothing Then
                array.Add("T3")
                array.Add(uSocialWelfareReduction.GetClaimInsuranceNo)
                ' The stored rate is divided by 10 before ToPercentFirstDecimal, so a stored 250
                ' is formatted from 25.
                array.Add(StringConverter.ToPercentFirstDecimal(uSocialWelfareReduction.GetReductionRate() / 10))
                array.Add(uSocialWelfareReduction.GetReferenceColumn)
            End If
            Return array
        End Function

        ''' <summary>
        ''' 対象の有無を確認し、有の場合は金額を、無の場合は空白を返す
        ''' </summary>
        ''' <param name="type">対象の有無</param>
        ''' <param name="amount">金額</param>
        ''' <returns>上限額</returns>
        ''' <remarks></remarks>
        Private Function ToLimitCost(ByVal type As Boolean, ByVal amount As String) As String
            ' Returns the formatted amount only when the flag is True; otherwise it returns an
            ' empty string, so the column is present but blank.
            Dim limitcost As String = String.Empty
            If type = True Then
                limitcost = amount
            End If
            Return limitcost
        End Function

        ''' <summary>
        ''' 利用者一覧のCSVのT4項目を作成する
        ''' </summary>
        ''' <param name="iTotalPage">ページ数</param>
        ''' <returns>CSV出力データ</returns>
        ''' <remarks></remarks>
        Public Function GetPage(ByVal iTotalPage As Integer) As ArrayList
            ' CreateCsv passes the user count here, not a page number.
            Dim array As New ArrayList
            array.Add("T4")
            array.Add(iTotalPage)
            Return array
        End Function

        ''' <summary>
        ''' 利用者一覧のCSVのD3項目を作成する
        ''' </summary>
        ''' <param name="userJusyochiInfo">住宅改修情報リスト</param>
        ''' <returns>CSV出力データ</returns>
        ''' <remarks></remarks>
        Public Function GetResidenceData(ByVal userJusyochiInfo As UserJusyochi) As ArrayList
            ' Nothing returns an empty record without the D3 tag.
            Dim array As New ArrayList
            If Not userJusyochiInfo Is Nothing Then
                array.Add("D3")
                ' The start value gets "99" appended when it equals "999999" and "01" otherwise,
                ' and is then converted by ToJapaneseDate; for example "202304" becomes
                ' "20230401".
                If userJusyochiInfo.GetNinteiStart2Date.Equals("999999") Then
                    array.Add(DateUtil.ToJapaneseDate(userJusyochiInfo.GetNinteiStart2Date & "99"))
                Else
                    array.Add(DateUtil.ToJapaneseDate(userJusyochiInfo.GetNinteiStart2Date & "01"))
                End If
                array.Add("～")
                array.Add(DateUtil.ToJapaneseDate(DateUtil.ToDominicalDate(DateUtil.ToJapaneseMonth(userJusyochiInfo.GetNinteiEnd2Date), False)))
                ' The last column is the GetSSHokensyaCD value, taken as returned.
                array.Add(userJusyochiInfo.GetSSHokensyaCD())
            End If
            Return array
        End Function

    End Class
End Namespace
