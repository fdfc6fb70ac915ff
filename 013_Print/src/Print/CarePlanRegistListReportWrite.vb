' Lays out received care plan registration data as a CSV in pages of 17 detail rows. An H1 record
' comes before rows 0, 17, 34 and so on. Each detail becomes a D1 row that looks up the service
' kind name and the office name. When there are no details, only one H1 is written, so the report
' still has a header.
#Region "インポート"
Imports Business.Reexamination.TO
Imports Business.Reexamination.TO.CarePlanRegistrationTarget
#End Region

Namespace Print
    Public Class CarePlanRegistListReportWrite
#Region "定数宣言"

#End Region

#Region "変数宣言"

        ''' <summary>
        ''' ファイルパス
        ''' </summary>
        ''' <remarks></remarks>
        Private filePath As String

        ''' <summary>
        ''' ファイル名
        ''' </summary>
        ''' <remarks></remarks>
        Private fileName As String

#End Region

#Region "コンストラクタ"

        ''' <summary>
        ''' インスタンスを生成します
        ''' </summary>
        ''' <param name="path"></param>
        ''' <param name="file"></param>
        ''' <remarks></remarks>
        Public Sub New(ByVal path As String, ByVal file As String)

            'ファイルパス設定
            filePath = path
            'ファイル名設定
            fileName = file

        End Sub

        ''' <summary>
        ''' CSV作成処理
        ''' </summary>
        ''' <param name="splitData"></param>
        ''' <remarks></remarks>
        Public Sub CreateCsv(ByVal splitData As Business.Reexamination.TO.ReceiveData)

            'CSVファイルクラス
            Dim CsvWriter As New CsvWriter(filePath, fileName)

            Dim iRowIndex As Integer = 0
            Dim detailCount As Integer = 0

            '明細件数取得
            detailCount = splitData.GetDetailCount
            ' When there are no details, the single H1 below stands in for the whole file.
            If detailCount > 0 Then
                'データ取得部
                For iRowIndex = 0 To detailCount - 1
                    ' With 40 details, H1 is written before rows 0, 17 and 34, giving three pages
                    ' of 17, 17 and 6 rows. No page total is written in this report.
                    If iRowIndex Mod 17 = 0 Then
                        '基本部（ヘッダ部）設定
                        CsvWriter.AddRecord(GetHead(splitData))
                    End If

                    '明細部設定
                    CsvWriter.AddRecord(GetDetail(splitData, iRowIndex))
                Next
            Else
                '基本部（ヘッダ部）設定
                CsvWriter.AddRecord(GetHead(splitData))
            End If

            '出力
            CsvWriter.Write()

        End Sub

        ''' <summary>
        ''' 基本部(ヘッダ部)を取得します
        ''' </summary>
        ''' <param name="splitData"></param>
        ''' <remarks></remarks>
        Public Function GetHead(ByVal splitData As Business.Reexamination.TO.ReceiveData) As ArrayList
            'List定義
            Dim head As New ArrayList

            ' H1 has five columns. The print day is converted to a Japanese-era date, and the
            ' other header values are copied as received.
            head.Add("H1")
            head.Add(splitData.GetHeaderData(CarePlanTargetHeaders.ProviderName))
            head.Add(splitData.GetHeaderData(CarePlanTargetHeaders.Number))
            head.Add(Util.DateUtil.ToJapaneseDate(splitData.GetHeaderData(CarePlanTargetHeaders.PrintDay)))
            head.Add(splitData.GetHeaderData(CarePlanTargetHeaders.Promotion))

            Return head
        End Function


        ''' <summary>
        ''' 明細部を取得します
        ''' </summary>
        ''' <param name="splitData"></param>
        ''' <param name="iCount"></param>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Function GetDetail(ByVal splitData As Business.Reexamination.TO.ReceiveData, ByVal iCount As Integer) As ArrayList
            'List定義
            Dim detailList As New ArrayList

            detailList.Add("D1")

            '被保険者証番号
            Dim SubDate4 = splitData.GetDetailData(iCount, CarePlanRegistrationTarget.CarePlanTargetDetails.InsuranceNo)
            ' An 8-character insurance number loses its first two characters. For example,
            ' "12345678" becomes "345678". Any other length is written unchanged.
            If SubDate4.Length = 8 Then
                SubDate4 = SubDate4.Substring(2)
            End If
            detailList.Add(SubDate4)

            detailList.Add(splitData.GetDetailData(iCount, CarePlanRegistrationTarget.CarePlanTargetDetails.InsuredNo))

            detailList.Add(splitData.GetDetailData(iCount, CarePlanRegistrationTarget.CarePlanTargetDetails.UserName))

            detailList.Add(splitData.GetDetailData(iCount, CarePlanRegistrationTarget.CarePlanTargetDetails.Gender))

            '実績サービス種類
            Dim kindMaster As Business.Master.ServiceKindMaster = Business.Master.ServiceKindMaster.GetInstance()
            ' The service kind column is the code and the name joined by ":". Any exception from
            ' the lookup, including a missing kind, writes a blank column instead, so the row
            ' keeps its nine columns.
            Dim serviceKind As Business.Master.TO.ServiceKind
            Dim sServiceKindCode As String
            Try
                sServiceKindCode = splitData.GetDetailData(iCount, CarePlanRegistrationTarget.CarePlanTargetDetails.ServiceKindCode)
                serviceKind = kindMaster.GetRecentServiceKind(sServiceKindCode)
                'サービス種類コードとサービス種類名を印刷
                detailList.Add(sServiceKindCode & ":" & serviceKind.GetServiceKindName)
            Catch ex As System.Exception
                detailList.Add(String.Empty)
            End Try

            '届出事業所番号
            detailList.Add(splitData.GetDetailData _
            (iCount, CarePlanRegistrationTarget.CarePlanTargetDetails.ServiceOfficeNo))

            ' The office name is looked up in the office ledger by the service office number of
            ' the row. Any failure writes a blank name rather than stopping the report.
            Dim ofLedger As Business.Ledger.MOffice.OfficeLedger
            ofLedger = Business.Ledger.MOffice.OfficeLedger.GetInstance()

            Dim office As Business.Ledger.MOffice.TO.Office

            Try
                office = ofLedger.GetOffice( _
                    splitData.GetDetailData(iCount, CarePlanRegistrationTarget.CarePlanTargetDetails.ServiceOfficeNo))

                detailList.Add(office.GetOfficeName)
            Catch ex As System.Exception
                detailList.Add(String.Empty)

            End Try


            'サービス提供期間開始年月
            detailList.Add(Util.DateUtil.ToJapaneseMonth _
            (splitData.GetDetailData(iCount, CarePlanRegistrationTarget.CarePlanTargetDetails.ServiceStartYM)))

            'サービス提供期間終了年月
            detailList.Add(Util.DateUtil.ToJapaneseMonth _
            (splitData.GetDetailData(iCount, CarePlanRegistrationTarget.CarePlanTargetDetails.ServiceEndYM)))

            Return detailList
        End Function
#End Region

    End Class
End Namespace
