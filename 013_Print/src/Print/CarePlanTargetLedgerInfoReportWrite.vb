' Builds the care plan ledger CSV in pages of 24 rows, with a login-office header at the top of
' each page. CreateCsv returns False and writes nothing when there are no details. Otherwise it
' writes the file and returns True, and CarePlanTargetLedgerInfoReportPrint uses that result to
' decide whether to preview.
#Region "インポート"
Imports Business.Ledger.MOffice.TO
Imports Business.Reexamination.TO
#End Region

Namespace Print
    Public Class CarePlanTargetLedgerInfoReportWrite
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

            'ファイルパス代入
            filePath = path
            'ファイル名代入
            fileName = file

        End Sub

        ''' <summary>
        ''' CSV作成処理
        ''' </summary>
        ''' <param name="carePlanTelesisLedger">ケアプラン台帳情報一覧</param>
        ''' <remarks></remarks>
        Public Function CreateCsv(ByVal carePlanTelesisLedger As ReceiveData) As Boolean
            ' GetDetailCount is read several times below. The count must not change while the CSV
            ' is being built.
            Dim CsvWriter As New CsvWriter(filePath, fileName)

            Dim iRows As Integer = 0
            Dim iTotalRecordCount As Integer = 0
            Dim iTotalPage As Integer = 0
            Dim iCount As Integer = 0

            '全ページ数計算
            If carePlanTelesisLedger.GetDetailCount Mod 24 = 0 Then
                iTotalPage = CInt(carePlanTelesisLedger.GetDetailCount / 24)
            Else
                iTotalPage = CInt(carePlanTelesisLedger.GetDetailCount \ 24 + 1)
            End If

            ' An empty ledger returns False before Write is called, so the caller skips the
            ' preview.
            If carePlanTelesisLedger.GetDetailCount <= 0 Then
                Return False
            Else
                For iCount = 0 To carePlanTelesisLedger.GetDetailCount - 1
                    ' iRows and iCount move together, so headers come before rows 0, 24, 48 and so
                    ' on.
                    If iRows Mod 24 = 0 Then
                        '基本部（ヘッダ部）設定
                        CsvWriter.AddRecord(GetHead())
                    End If

                    '明細部設定
                    CsvWriter.AddRecord(GetDetail(iCount, carePlanTelesisLedger))

                    'レコードカウント
                    iRows += 1
                Next

                '出力
                CsvWriter.Write()

                Return True
            End If
        End Function

        ''' <summary>
        ''' ヘッダ部を取得します
        ''' </summary>
        ''' <returns>ヘッダー部詳細</returns>
        ''' <remarks></remarks>
        Public Function GetHead() As ArrayList
            'List定義
            Dim head As New ArrayList
            ' The header always describes the logged-in office from the office ledger, not an
            ' office taken from the received data.
            Dim jigyoSyoName As Business.Ledger.MOffice.TO.Office _
               = Business.Ledger.MOffice.OfficeLedger.GetInstance.GetLoginOffice

            head.Add("H1")
            head.Add(jigyoSyoName.GetOfficeNo)
            head.Add(jigyoSyoName.GetOfficeName)
            ' The header date is the current date, converted to a Japanese-era date.
            head.Add(Util.DateUtil.ToJapaneseDate(Date.Now))

            Return head
        End Function


        ''' <summary>
        ''' 明細部を取得します
        ''' </summary>
        ''' <param name="iRow"></param>
        ''' <param name="details"></param>
        ''' <returns>明細部詳細</returns>
        ''' <remarks></remarks>
        Public Function GetDetail(ByVal iRow As Integer, ByVal details As ReceiveData) As ArrayList
            'List定義
            Dim detail As New ArrayList

            '被保険者証番号
            Dim insNo As String = details.GetDetailData _
                (iRow, CarePlanTelesisLedger.CarePlanLedgerDetails.InsuranceNo)

            '8桁の場合は先頭2桁を除く
            If insNo.Length = 8 Then
                ' For example, "12345678" becomes "345678". Numbers of any other length are
                ' written unchanged.
                insNo = insNo.Substring(2)
            End If

            ' D1 has seven columns. The codes and numbers are written without any name lookup,
            ' unlike the registration list report.
            detail.Add("D1")
            detail.Add(insNo)
            detail.Add(details.GetDetailData(iRow, CarePlanTelesisLedger.CarePlanLedgerDetails.InsuredNo))
            detail.Add(details.GetDetailData(iRow, CarePlanTelesisLedger.CarePlanLedgerDetails.ServiceKindCode))
            detail.Add(details.GetDetailData(iRow, CarePlanTelesisLedger.CarePlanLedgerDetails.ServiceOfficeNo))
            detail.Add(Util.DateUtil.ToJapaneseAlphabeticalMonth(details.GetDetailData(iRow, CarePlanTelesisLedger.CarePlanLedgerDetails.ServiceStartYM), True))
            detail.Add(Util.DateUtil.ToJapaneseAlphabeticalMonth(details.GetDetailData(iRow, CarePlanTelesisLedger.CarePlanLedgerDetails.ServiceEndYM), True))

            Return detail
        End Function
#End Region

    End Class
End Namespace
