' Turns a list of reexamination requests into CSV records for the reexamination report, with one
' D1 detail record per request. A page holds 25 detail rows. CreateCsv counts the pages first,
' then writes an H1 header record and a T1 total-page record before every 25th row and passes each
' request to GetDetail. GetDetail looks up the user name and the reason name for each row. All
' records are collected in one CsvWriter and written once at the end.
Imports Util.StringConverter
Imports Util.DateUtil

Namespace Print
Public Class ReexaminationReportWrite

    Private filePath As String
    Private fileName As String

    ''' <summary>
    ''' コンストラクタ
    ''' </summary>
    ''' <param name="path">ファイルパス</param>
    ''' <param name="file"></param>
    ''' <remarks></remarks>
    Public Sub New(ByVal path As String, ByVal file As String)
        Me.filePath = path
        Me.fileName = file
    End Sub

    ''' <summary>
    ''' CSVファイルを作成する
    ''' </summary>
    ''' <param name="reexaminationsList">単位数通知書データリスト</param>
    ''' <remarks></remarks>
    Public Sub CreateCsv( _
                        ByVal reexaminationsList As System.Collections.IList)

        Dim csvWriter As New CsvWriter(Me.filePath, Me.fileName)

        'ヘッダー処理------------

        Dim rowCount As Integer = 0
        Dim iTotalPage As Integer = 0
        'ページ数の算出
        If reexaminationsList.Count Mod 25 = 0 Then
            iTotalPage = reexaminationsList.Count / 25
        Else
            iTotalPage = reexaminationsList.Count \ 25 + 1
        End If

        For Each reexamination As Business.Reexamination.TO.ReexaminationRequest In reexaminationsList
            ' Row counts 0, 25, 50 and so on start a new page, so each page gets its own H1 and T1
            ' pair before its first detail.
            If rowCount Mod 25 = 0 Then
                'ヘッダー
                csvWriter.AddRecord(Me.GetHead())
                csvWriter.AddRecord(Me.GetPage(iTotalPage))
            End If
            '明細処理------------
            '明細設定
            csvWriter.AddRecord(Me.GetDetail(reexaminationsList, reexamination))

            rowCount = rowCount + 1
        Next

        ' Write is called once, after all records are added, and it is also reached when the list
        ' is empty and nothing was added.
        csvWriter.Write()

    End Sub

    ''' <summary>
    ''' ヘッダー部分の値を取得する
    ''' </summary>
    ''' <returns>値をセットしたArrayList</returns>
    Public Function GetHead() As System.Collections.ArrayList

        Dim addArray As New Collections.ArrayList

        ' The header holds the record tag, the era-style year taken from the current system clock,
        ' and the login office number, and it is rebuilt for every page.
        addArray.Add("H1")
        '和暦年度
        addArray.Add(ToServiceSubjectYears(System.DateTime.Now))

        Dim office As Business.Ledger.MOffice.TO.Office = Business.Ledger.MOffice.OfficeLedger.GetInstance.GetLoginOffice()

        addArray.Add(office.GetOfficeNo())

        Return addArray

    End Function

    ''' <summary>
    ''' 総ページ数を取得する
    ''' </summary>
    ''' <param name="iTotalPage">総頁数</param>
    ''' <returns>値をセットしたArray</returns>
    ''' <remarks></remarks>
    Public Function GetPage(ByVal iTotalPage As Integer) As System.Collections.ArrayList

        Dim addArray As New Collections.ArrayList

        addArray.Add("T1")
        addArray.Add(iTotalPage)

        Return addArray

    End Function

    ''' <summary>
    ''' 各明細部分の値を取得する
    ''' </summary>
    ''' <param name="reexaminations">当月単位数通知書データリスト</param>
    ''' <returns>値をセットしたArray</returns>
    Public Function GetDetail( _
                        ByVal reexaminations As System.Collections.IList, _
                        ByVal reexamination As Business.Reexamination.TO.ReexaminationRequest _
                        ) As System.Collections.ArrayList

        Dim addArray As New Collections.ArrayList

        '依頼理由
        Dim reasons As IList

        ' A new Reexamination facade is created on each call, so the reason list is fetched again
        ' for every detail row.
        Dim reexamManager As New Reexamination

        reasons = reexamManager.GetRequestReasons()

        Dim userLedger As Business.Ledger.MUser.UserLedger = Business.Ledger.MUser.UserLedger.GetInstance

        Dim reexaminationUint As Business.Reexamination.TO.UnitageNotificationDetail = reexamination.GetUnitageNotificationDetail()

        addArray.Add("D1")

        '被保険者番号
        addArray.Add(reexaminationUint.GetInsuranceNo())
        '利用者番号
        addArray.Add(reexaminationUint.GetInsuredNo())

        '利用者名
        Dim user As Business.Ledger.MUser.TO.User

        ' When GetUser raises BusinessException, the name column is filled with an empty string so
        ' that later columns keep their positions. Other exceptions are not caught here and end
        ' the CSV creation.
        Try
            user = userLedger.GetUser(reexaminationUint.GetInsuredNo(), reexaminationUint.GetInsuranceNo())
            addArray.Add(user.GetName())
        Catch bex As Business.BusinessException
            addArray.Add(String.Empty)
        End Try

        '提供年月
        Dim serviceYM As String = reexaminationUint.GetServiceYM()
        addArray.Add(Util.DateUtil.ToJapaneseMonth(serviceYM))

        '種類コード-に項目コード
        Dim serviceCode As String = reexaminationUint.GetServiceKindCode() & "-" & reexaminationUint.GetServiceItemCode()
        addArray.Add(serviceCode)

        '単位数
        addArray.Add(ToCommaEditZeroToSpace(reexamination.GetRequestUnitage()))

        '依頼理由
        Dim reasonArray As String = reexamination.GetRequestTargetItem() + reexamination.GetRequestReason()

        addArray.Add(reasonArray)

        ' Adds the name of every reason whose code equals the request's reason code. If nothing
        ' matches, no name column is added, and each duplicate match adds one more column.
        For i As Integer = 0 To reasons.Count - 1
            Dim codename As Business.ControlMaster.TO.CodeName
            codename = CType(reasons.Item(i), Business.ControlMaster.TO.CodeName)
            If codename.GetCode() = reexamination.GetRequestReason() Then
                addArray.Add(codename.GetName())
            End If
        Next

        Return addArray

    End Function

End Class
End Namespace
