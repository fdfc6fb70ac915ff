' Builds the CSV data for the per-user reduction information list from a municipality promotion
' object. CreateCsv fetches the printable users for a claim month, service month and
' identification number. It writes an H1 office header and a T1 page-count record before every
' ninth user, plus one D1 record per user built by GetDetail. Each user entry is a SortedList of
' UserPromotion values, one per service kind. GetDetail flattens these into six columns per kind
' after the user's identity fields. All records are written in one Write call at the end.
Imports Solratra.Zalvaria.Jigyosyo.Business.Common
Imports Solratra.Zalvaria.Jigyosyo.Business.Promotion
Imports Solratra.Zalvaria.Jigyosyo.Business.Promotion.TO
Imports Solratra.Zalvaria.Jigyosyo.Business.ControlMaster.TO
Imports Solratra.Zalvaria.Jigyosyo.Controller.Promotion
Imports Solratra.Zalvaria.Jigyosyo.Util

Namespace Solratra.Zalvaria.Jigyosyo.Print

    ''' <summary>
    ''' 減額情報一覧(利用者向け)帳票作成クラス
    ''' </summary>
    ''' <remarks></remarks>
    Public Class ReductionInfoListReportWrite

        ''' <summary>ファイルパス</summary>
        Private filePath As String

        ''' <summary>ファイル名</summary>
        Private fileName As String

        ''' <summary>
        ''' コンストラクタ
        ''' </summary>
        ''' <param name="path">フォーマットファイルのパス</param>
        ''' <param name="file">フォーマットファイル名</param>
        Public Sub New(ByVal path As String, ByVal file As String)
            filePath = path
            fileName = file
        End Sub

        ''' <summary>
        ''' CSV作成メソッド
        ''' </summary>
        ''' <param name="promotion"></param>
        ''' <remarks></remarks>
        Public Sub CreateCsv(ByVal promotion As IMunicipalityPromotion, ByVal claimMonth As String, _
                             ByVal serviceMonth As String, ByVal identificationNo As IdentificationNo)

            Dim iPageCnt As Integer = 0
            Dim promotionUserLists As IList
            Dim writer As New CsvWriter(filePath, fileName)

            Dim promotionList As IList

            '減額情報用配列
            promotionUserLists = promotion.GetPrintUserPromotionList(claimMonth, serviceMonth, identificationNo)

            ' Nine users fit on a page. With 10 users, 10 Mod 9 = 1, so 10 \ 9 + 1 = 2 pages; an
            ' empty list gives 0 pages.
            If promotionUserLists.Count Mod 9 = 0 Then
                iPageCnt = CInt(promotionUserLists.Count / 9)
            Else
                iPageCnt = CInt(((promotionUserLists.Count \ 9) + 1))
            End If

            For index As Integer = 0 To promotionUserLists.Count - 1
                ' The header and page records open each page at users 0, 9, 18 and so on, and T1
                ' always carries the total page count.
                If (index) Mod 9 = 0 Then
                    writer.AddRecord(GetHead(promotion, claimMonth, serviceMonth))
                    writer.AddRecord(GetPage(iPageCnt))
                End If

                ' Only the values are kept, in the SortedList's key order, and that order sets the
                ' order of the service-kind columns.
                promotionList = DirectCast(promotionUserLists(index), SortedList).GetValueList

                '明細情報を出力
                writer.AddRecord(GetDetail(promotion, claimMonth, index + 1, serviceMonth, identificationNo, promotionList))

            Next
            ' Write is called even when the user list is empty.
            writer.Write()
        End Sub

        ''' <summary>
        ''' ヘッダー出力
        ''' </summary>
        ''' <param name="promotion"></param>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Function GetHead(ByVal promotion As IMunicipalityPromotion, ByVal claimMonth As String, _
                                ByVal serviceMonth As String) As ArrayList
            Dim result As New ArrayList
            Dim lPromotionList As IList = promotion.GetUserPromotionList(claimMonth)

            result.Add("H1")
            ' H1 record: the tag, office number, office name and the service month converted by
            ' DateUtil.ToJapaneseMonth; claimMonth is not written.
            result.Add(promotion.GetOffice().GetOfficeNo())
            result.Add(promotion.GetOffice().GetOfficeName())
            result.Add(DateUtil.ToJapaneseMonth(serviceMonth))

            Return result
        End Function

        ''' <summary>
        ''' ページの出力作成機能
        ''' </summary>
        ''' <param name="iTotalPage"></param>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Function GetPage(ByVal iTotalPage As Integer) As ArrayList
            Dim result As New ArrayList

            result.Add("T1")
            ' The total is added as an Integer rather than as text.
            result.Add(iTotalPage)

            Return result
        End Function

        ''' <summary>
        ''' 明細情報設定用 
        ''' </summary>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Function GetDetail(ByVal promotion As IMunicipalityPromotion, ByVal claimMonth As String, _
                                  ByVal iCountCnt As Integer, _
                                  ByVal serviceMonth As String, ByVal identificationNo As Business.ControlMaster.TO.IdentificationNo, _
                                  ByVal promotionList As IList) As ArrayList


            Dim result As New ArrayList
            Dim serviceKind As Business.Master.TO.ServiceKind
            Dim promotionUser As UserPromotion
            Dim plist As New Controller.Promotion.PromotionList

            result.Add("D1")
            ' The row number is the 1-based position among all users and keeps counting across
            ' pages.
            result.Add(CStr(iCountCnt))

            ' An empty promotionList leaves the record with only the tag and row number.
            For index As Integer = 0 To promotionList.Count - 1
                If index = 0 Then
                    ' The identity fields and reduction rate are written once, before the first
                    ' service-kind group. They are taken from the last entry of the list, not the
                    ' first.
                    promotionUser = DirectCast(promotionList(promotionList.Count - 1), UserPromotion)
                    result.Add(promotionUser.GetInsuredNo)
                    result.Add(promotionUser.GetInsuranceNo)
                    result.Add(promotionUser.GetUserName)
                    ' The stored rate is divided by 10 and shown with one decimal, so 125 becomes
                    ' "12.5".
                    result.Add((promotionUser.GetReductionRate / 10).ToString("##0.0"))
                End If


                promotionUser = DirectCast(promotionList(index), UserPromotion)
                ' The kind name is looked up for the service month, through a new PromotionList
                ' created for each row.
                serviceKind = plist.GetServiceKind(promotionUser.GetServiceKindCode, serviceMonth)
                result.Add(promotionUser.GetServiceKindCode)
                result.Add(serviceKind.GetServiceKindName)

                '利用者負担額、減額、減額後の額
                result.Add(StringConverter.ToCommaEditZeroToZero(promotionUser.GetUserWeighted))
                result.Add(StringConverter.ToCommaEditZeroToZero(promotionUser.GetAmountReduction))
                ' The amount after reduction is the user charge minus the reduction, so 5000 -
                ' 1250 gives 3750.
                result.Add(StringConverter.ToCommaEditZeroToZero(promotionUser.GetUserWeighted() - promotionUser.GetAmountReduction))
                result.Add(promotionUser.GetRemarks)
            Next

            Return result
        End Function

    End Class

End Namespace
