' Builds the CSV data for the reduction information list. Each element of the fetched list is a
' SortedList whose values make one D1 row. Rows are grouped nine to a page, and each page starts
' with an H1 header record and a T1 total-pages record. Write is called at the end even when the
' list is empty.
Imports Business.Promotion

Namespace Print

   Public Class ReductionInfoListReportWrite

        Private filePath As String
        Private fileName As String

        Public Sub New(ByVal path As String, ByVal file As String)
            filePath = path
            fileName = file
        End Sub

        Public Sub CreateCsv(ByVal promotion As Business.Promotion.IMunicipalityPromotion, _
                             ByVal claimMonth As String, _
                             ByVal serviceMonth As String, _
                             ByVal identificationNo As Business.ControlMaster.TO.IdentificationNo)

            ' Total pages is the ceiling of rows divided by nine. For example, 18 rows gives 2
            ' pages, 20 rows gives 20 \ 9 + 1 = 3, and 0 rows gives 0.
            Dim iTotalPage As Integer = 0

            Dim writer As New CsvWriter(filePath, fileName)

            '対象データの取得
            Dim promotionLists As IList = promotion.GetPrintUserPromotionList(claimMonth, serviceMonth, identificationNo)
            '総ページ数の算出
            If promotionLists.Count() Mod 9 = 0 Then
                iTotalPage = promotionLists.Count / 9
            Else
                iTotalPage = (promotionLists.Count \ 9) + 1
            End If

            Dim promotionPrintList As IList
            For iRecordIndex As Integer = 0 To promotionLists.Count() - 1
                ' Rows 0, 9, 18 and so on start a page, and each such row is preceded by a new H1
                ' and T1 pair.
                If iRecordIndex Mod 9 = 0 Then
                    '１レコード目とページが変わるときにヘッダー情報を追加する
                    writer.AddRecord(GetHead(promotion, claimMonth, serviceMonth))
                    writer.AddRecord(GetPage(iTotalPage))
                End If


                ' GetValueList returns the SortedList's values in key order, and that order sets
                ' the order of the fields in the row.
                promotionPrintList = DirectCast(promotionLists.Item(iRecordIndex), SortedList).GetValueList
                'デーブル情報をヘッダーで作成したリストに追加
                writer.AddRecord(GetDetail(promotion, claimMonth, iRecordIndex + 1, serviceMonth, identificationNo, promotionPrintList))

            Next

            writer.Write()

        End Sub

        ''' <summary>
        ''' ヘッダー表示データを作成する。
        ''' </summary>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Function GetHead(ByVal promotion As Business.Promotion.IMunicipalityPromotion, _
                                ByVal claimMonth As String, _
                                ByVal serviceMonth As String) As ArrayList

            Dim promotionList As IList = promotion.GetUserPromotionList(claimMonth)
            Dim outputRecord As New ArrayList


            ' H1 holds the office number, the office name and the service month converted by
            ' Util.DateUtil.ToJapaneseMonth.
            outputRecord.Add("H1")
            '事業所
            outputRecord.Add(promotion.GetOffice.GetOfficeNo)
            outputRecord.Add(promotion.GetOffice.GetOfficeName)
            'サービス年月
            outputRecord.Add(Util.DateUtil.ToJapaneseMonth(serviceMonth))

            Return outputRecord

        End Function
        ''' <summary>
        ''' 総頁を作成する。
        ''' </summary>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Function GetPage(ByVal iTotalPage As Integer) As ArrayList

            Dim outputRecord As New ArrayList

            ' Unlike the detail rows, T1 holds only the total page count and no current page
            ' number.
            outputRecord.Add("T1")
            outputRecord.Add(iTotalPage)

            Return outputRecord

        End Function
        ''' <summary>
        ''' 明細行データを作成する。
        ''' </summary>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Function GetDetail(ByVal promotion As Business.Promotion.IMunicipalityPromotion, _
                                  ByVal claimMonth As String, _
                                  ByVal iCountCnt As Integer, _
                                  ByVal serviceMonth As String, _
                                  ByVal identificationNo As Business.ControlMaster.TO.IdentificationNo, _
                                  ByVal promotionList As IList) As ArrayList

            ' D1 holds the tag and the row number. It then holds four user fields, followed by six
            ' fields for each entry in promotionList.
            Dim outputRecord As New ArrayList
            Dim promotionController As New Controller.Promotion.PromotionList
            outputRecord.Add("D1")
            outputRecord.Add(CStr(iCountCnt))

            For loopCnt As Integer = 0 To promotionList.Count - 1

                ' The user fields are taken once, from the last entry of the list, before the
                ' first entry's service fields. An empty list leaves only the tag and the number.
                If loopCnt = 0 Then
                    Dim tmpPromotion1 As Business.Promotion.TO.UserPromotion = promotionList.Item(promotionList.Count - 1)

                    outputRecord.Add(tmpPromotion1.GetInsuredNo) '被保険者番号
                    outputRecord.Add(tmpPromotion1.GetInsuranceNo) '保険者番号
                    outputRecord.Add(tmpPromotion1.GetUserName) '利用者名
                    ' The stored rate is divided by 10 and shown with one decimal, so 75 becomes
                    ' "7.5".
                    outputRecord.Add((tmpPromotion1.GetReductionRate / 10).ToString("##0.0")) '減免割合
                End If

                Dim tmpPromotion As Business.Promotion.TO.UserPromotion = promotionList.Item(loopCnt)
                ' The service kind name is looked up for each entry by its code and the service
                ' month.
                Dim serviceKind As Business.Master.TO.ServiceKind = promotionController.GetServiceKind(tmpPromotion.GetServiceKindCode, serviceMonth)

                outputRecord.Add(tmpPromotion.GetServiceKindCode) 'サービス種類コード
                outputRecord.Add(serviceKind.GetServiceKindName) 'サービス種類名
                outputRecord.Add(Util.StringConverter.ToCommaEditZeroToZero(tmpPromotion.GetUserWeighted)) '利用者負担額（単位数）
                outputRecord.Add(Util.StringConverter.ToCommaEditZeroToZero(tmpPromotion.GetAmountReduction)) '減額額
                ' Billed amount is the user share minus the reduction. For example, 1000 minus 300
                ' gives 700 before formatting.
                outputRecord.Add(Util.StringConverter.ToCommaEditZeroToZero(tmpPromotion.GetUserWeighted - tmpPromotion.GetAmountReduction)) '請求額
                outputRecord.Add(tmpPromotion.GetRemarks) '備考

            Next

            Return outputRecord

        End Function
    End Class
End Namespace
