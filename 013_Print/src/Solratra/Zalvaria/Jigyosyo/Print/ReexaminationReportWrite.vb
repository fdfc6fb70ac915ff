' Builds the CSV for the reexamination request list from a list of ReexaminationRequest items.
' CreateCsv first computes the total page count at 25 items per page. Before each block of 25 it
' adds an "H1" record, holding the current service month and the login office number, and a "T1"
' record holding that total. Each item then adds one "D1" record from GetDetail, which looks up
' the insured person's name and the matching request reason names. With an empty list no record is
' added, but Write is still called.
Imports Solratra.Zalvaria.Jigyosyo.Business.Reexamination.TO
Imports Solratra.Zalvaria.Jigyosyo.Business.ControlMaster.TO
Imports Solratra.Zalvaria.Jigyosyo.Business.Ledger.MUser
Imports Solratra.Zalvaria.Jigyosyo.Business.Ledger.MOffice
Imports Solratra.Zalvaria.Jigyosyo.Business.Ledger.MOffice.TO
Imports Solratra.Zalvaria.Jigyosyo.Util
Imports Solratra.Zalvaria.Jigyosyo.Business.Reexamination
Imports Solratra.Zalvaria.Jigyosyo.Business.Ledger.MUser.TO

Namespace Solratra.Zalvaria.Jigyosyo.Print

    ''' <summary>
    ''' 再審査申請書(一覧表)作成クラス
    ''' </summary>
    Public Class ReexaminationReportWrite
        Private filePath As String
        Private fileName As String


        Public Sub New(ByVal path As String, ByVal file As String)
            filePath = path
            fileName = file
        End Sub

        ''' <summary>
        ''' 業務処理一覧Csv作成（再審査申請書(一覧表)）
        ''' </summary>
        Public Sub CreateCsv(ByVal reexaminationsList As IList)

            ' Records accumulate in this writer, and Write is called once after the loop.
            Dim csv As CsvWriter = New CsvWriter(filePath, fileName)

            Dim iCount As Integer = 0
            Dim iTotalPage As Integer = 0
            ' Total pages is the count divided by 25, rounded up. For example, 60 items give 60
            ' Mod 25 = 10, so 60 \ 25 + 1 = 3 pages, while 50 items give 50 / 25 = 2 pages.
            If reexaminationsList.Count Mod 25 = 0 Then
                iTotalPage = (reexaminationsList.Count / 25)
            Else
                iTotalPage = (reexaminationsList.Count \ 25) + 1
            End If

            ' For Each converts each element to ReexaminationRequest, so the list must hold only
            ' that type.
            For Each requestItem As ReexaminationRequest In reexaminationsList
                ' Headers go before items 0, 25, 50 and so on, and each page repeats the same
                ' total page count in its T1 record.
                If iCount Mod 25 = 0 Then
                    csv.AddRecord(GetHead())
                    csv.AddRecord(GetPage(iTotalPage))
                End If
                csv.AddRecord(GetDetail(reexaminationsList, requestItem))
                iCount = iCount + 1

            Next requestItem

            csv.Write()

        End Sub


        ''' <summary>
        ''' ヘッダー項目の設定
        ''' </summary>
        ''' <returns>ヘッダーレコード</returns>
        Public Function GetHead() As ArrayList
            Dim headRecord As ArrayList = New ArrayList
            headRecord.Add("H1")
            ' The month comes from the system clock, not from the request data, so output depends
            ' on when the report is run.
            headRecord.Add(StringConverter.ToServiceSubjectYears(System.DateTime.Now))

            ' The office number is taken from the logged-in office through the shared OfficeLedger
            ' instance.
            Dim officeData As OfficeLedger = OfficeLedger.GetInstance
            Dim office As Office = officeData.GetLoginOffice()
            headRecord.Add(office.GetOfficeNo())

            Return headRecord
        End Function

        ''' <summary>
        ''' ページTの項目の取得
        ''' </summary>
        Public Function GetPage(ByVal iTotalPage As Integer) As ArrayList
            Dim aPage As ArrayList = New ArrayList
            aPage.Add("T1")
            ' The page total is added as an Integer value rather than as formatted text.
            aPage.Add(iTotalPage)
            Return aPage
        End Function

        ''' <summary>
        ''' 詳細項目の設定
        ''' </summary>
        ''' <returns>詳細レコード</returns>
        Public Function GetDetail(ByVal reexaminations As IList, ByVal reexamination As ReexaminationRequest) As ArrayList
            Dim detailRecord As ArrayList = New ArrayList

            Dim reexaminationBus As Reexamination = New Reexamination()
            ' The full reason code list is fetched again for every detail record and is scanned
            ' further down to name the request's reason.
            Dim reasons As IList = reexaminationBus.GetRequestReasons()

            Dim userData As UserLedger = UserLedger.GetInstance()
            Dim notificationDetail As UnitageNotificationDetail = reexamination.GetUnitageNotificationDetail
            detailRecord.Add("D1")
            ' 証記号番号
            detailRecord.Add(notificationDetail.GetInsuranceNo())
            ' 証番号
            detailRecord.Add(notificationDetail.GetInsuredNo())
            ' 氏名
            Dim insuredUser As User
            ' When GetUser throws a BusinessException, an empty name is added so the later columns
            ' keep their positions. Any other exception propagates out of CreateCsv.
            Try
                insuredUser = userData.GetUser(notificationDetail.GetInsuredNo(), notificationDetail.GetInsuranceNo())
                detailRecord.Add(insuredUser.GetName())
            Catch ex As Business.BusinessException
                detailRecord.Add(String.Empty)
            End Try


            Dim serviceYM As String = notificationDetail.GetServiceYM
            ' サービス提供年月
            detailRecord.Add(DateUtil.ToJapaneseMonth(serviceYM))

            ' サービス種類
            Dim strServiceKind = notificationDetail.GetServiceKindCode() & "-" & _
                                 notificationDetail.GetServiceItemCode()
            detailRecord.Add(strServiceKind)

            ' 単位数
            detailRecord.Add(StringConverter.ToCommaEditZeroToSpace(reexamination.GetRequestUnitage))

            ' 請求理由
            Dim request_Reason As String
            ' The target item and the reason code are concatenated with no separator into one
            ' column.
            request_Reason = reexamination.GetRequestTargetItem() & _
                             reexamination.GetRequestReason()

            detailRecord.Add(request_Reason)

            ' 請求区分
            For i As Integer = 0 To reasons.Count - 1
                ' Each reason whose code equals the request's reason adds its name. With no match
                ' the record ends one column short, and a duplicate code adds an extra column.
                Dim reason As CodeName = CType(reasons(i), CodeName)
                If (reason.GetCode() = reexamination.GetRequestReason()) Then
                    detailRecord.Add(CType(reason, CodeName).GetName())
                End If
            Next

            Return detailRecord
        End Function

    End Class

End Namespace
