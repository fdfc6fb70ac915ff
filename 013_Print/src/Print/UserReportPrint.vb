' Produces the monthly user list report. UserReportWrite turns a list of User objects into a paged
' CSV. UserReportPrint picks a layout by target month, has the CSV written, and passes the CSV and
' the matching XML layout to PrinterBase for printing. CreateCsv pages at 50 users: before each
' page it adds an H1 header holding the month as given and a T1 record holding the total page
' count, then one D1 line per user. Care-state and insurance lookups use the Western-calendar
' month derived once from the subject month, so each line reflects that month.
Imports Business.Ledger.MUser.TO
Imports Util

Namespace Print
    ''' <summary>
    ''' NKB-システムで出力対象となる利用者一覧固有のレポート出力クラス
    ''' </summary>
    Public Class UserReportWrite
        ''' <summary>
        ''' Output folder and file name, handed to CsvWriter in CreateCsv.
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
            ' Number of users written so far. It is checked before it is incremented, so a
            ' header/trailer pair comes before users 1, 51, 101 and so on. The incremented value
            ' becomes the 1-based article number in each D1 line.
            Dim iCnt As Integer = 0
            Dim iTotalPage As Integer = 0
            Dim dominicalMonth As String = ""
            ' Converted once so that every GetDetail call uses the same month for its lookups.
            dominicalMonth = Util.DateUtil.ToDominicalMonth(subjectYears)
            'ページ数計算
            If usersList.Count Mod 50 = 0 Then
                ' Ceiling of count / 50; this branch runs only on exact multiples, so 100 users
                ' give 2 pages. An empty list gives 0 pages and no records, but Write is still
                ' called.
                iTotalPage = CType(usersList.Count / 50, Integer)
            Else
                ' A partial last page adds one: 120 users give 120 \ 50 + 1 = 3 pages.
                iTotalPage = CType((usersList.Count \ 50) + 1, Integer)
            End If
            ' データ件数分繰り返し
            Dim user As User
            ' Each list element is bound to a User variable, so each element must be convertible
            ' to User.
            For Each user In usersList
                '1ページ目を作成
                If iCnt Mod 50 = 0 Then
                    '見出し
                    csvWrite.AddRecord(GetHead(subjectYears))
                    '1ページ目を作成
                    csvWrite.AddRecord(GetPage(iTotalPage))
                End If
                '記事数カウント
                iCnt = iCnt + 1
                'データをセット
                csvWrite.AddRecord(GetDetail(dominicalMonth, iCnt, user))
            Next
            ' 出力
            csvWrite.Write()
        End Sub

        ''' <summary>
        ''' ○利用者一覧のCSVのH1項目を作成する
        ''' </summary>
        ''' <param name="subjectYears">対象年月</param>
        ''' <returns>CSVデータ配列</returns>
        ''' <remarks></remarks>
        Public Function GetHead(ByVal subjectYears As String) As ArrayList
            ' H1 carries the subject month exactly as passed in, not the converted Western month.
            Dim array As New ArrayList
            array.Add("H1")
            array.Add(subjectYears)
            Return array
        End Function

        ''' <summary>
        ''' ○利用者一覧のCSVのD1項目を作成する
        ''' </summary>
        ''' <param name="iArticleNo">記事数</param>
        ''' <param name="user">利用者一覧 個別データ</param>
        ''' <returns>CSV出力データ</returns>
        ''' <remarks></remarks>
        Public Function GetDetail(ByVal dominicalMonth As String, _
                                  ByVal iArticleNo As Integer, _
                                  ByVal user As User) As ArrayList

            ' D1 fields are, in order: tag, article number, insured number, insurance number,
            ' name, start date, "～", end date and care-state name, followed by the benefit rate
            ' when one exists.
            Dim array As New ArrayList
            Dim userCareState As UserCareState = Nothing
            Dim userInsurances As IList
            ' The care state comes from GetUserCareStateByEndOfMonth for the converted month and
            ' may be Nothing.
            userCareState = user.GetUserCareStateByEndOfMonth(dominicalMonth)
            array.Add("D1")
            array.Add(iArticleNo)
            array.Add(user.GetInsuredNo())
            array.Add(user.GetInsuranceNo)
            ' The name is passed through StringConverter.LeftB with a limit of 32 before it is
            ' written.
            array.Add(StringConverter.LeftB(user.GetName(), 32))
            ' When no care state is found, four empty strings keep the later columns in the same
            ' positions.
            If Not userCareState Is Nothing Then
                array.Add(DateUtil.ToJapaneseDate(userCareState.GetStartDate()))
                array.Add("～")
                array.Add(DateUtil.ToJapaneseDate(userCareState.GetEndDate()))
                array.Add(userCareState.GetCareStateName())
            Else
                array.Add(String.Empty)
                array.Add(String.Empty)
                array.Add(String.Empty)
                array.Add(String.Empty)
            End If
            userInsurances = user.GetUserInsurances(dominicalMonth)
            ' Only the first insurance returned for the month is used. When there is none, the
            ' benefit-rate column is left off, so that line has one field fewer.
            If userInsurances.Count > 0 Then
                array.Add(DirectCast(userInsurances(0), UserInsurance).GetBenefitRate())
            End If

            Return array
        End Function

        ''' <summary>
        ''' ○利用者一覧のCSVのT1項目を作成する
        ''' </summary>
        ''' <param name="iTotalPage">ページ数</param>
        ''' <returns>CSV出力データ</returns>
        ''' <remarks></remarks>
        Public Function GetPage(ByVal iTotalPage As Integer) As ArrayList
            Dim array As New ArrayList
            array.Add("T1")
            ' The total page count from CreateCsv, repeated unchanged on every page.
            array.Add(iTotalPage)
            Return array
        End Function

    End Class
    ''' <summary>
    ''' 利用者一覧のレポート出力クラス
    ''' </summary>
    ''' <remarks></remarks>
    Public Class UserReportPrint
        Inherits PrinterBase
        ''' <summary>
        ''' デフォルトコンストラクタ
        ''' </summary>
        ''' <param name="control">親コントロール</param>
        ''' <remarks></remarks>
        Public Sub New(ByVal control As System.Windows.Forms.Control)
            ' Passes the parent control on to PrinterBase.
            MyBase.New(control)
        End Sub
        ''' <summary>
        ''' デフォルトコンストラクタ
        ''' </summary>
        ''' <remarks></remarks>
        Public Sub New()
        End Sub

        ''' Commands

        ''' <summary>
        ''' 利用者一覧がをCSVファイル出力し，帳票を出力する
        ''' </summary>
        ''' <param name="subjectYears">年月</param>
        ''' <remarks></remarks>
        Public Sub Print(ByVal subjectYears As String, ByVal userList As IList)
            ' 旧基準か新基準かを判断する。
            Dim dominicalMonth As String = String.Empty
            ' 西暦の対象年月を求める
            dominicalMonth = Util.DateUtil.ToDominicalMonth(subjectYears)
            ' Months are compared as strings. For year-month text of equal length this matches
            ' numeric order: "202304" is above "202107" and not above "202607", so it takes the
            ' User2 branch.
            If dominicalMonth <= "202107" Then
                ' Up to and including 202107, User.csv is paired with User.xml. The CSV name given
                ' here must match the CSV path passed to DoReportPrint.
                Dim userReportWrite As New UserReportWrite((System.Windows.Forms.Application.StartupPath & "\Report"), "User.csv")
                userReportWrite.CreateCsv(subjectYears, userList)
                DoReportPrint((System.Windows.Forms.Application.StartupPath & "\Report\User.xml"), _
                              (System.Windows.Forms.Application.StartupPath & "\Report\User.csv"), _
                              1, "l")
            ElseIf dominicalMonth <= "202607" And dominicalMonth >= "202108" Then
                ' From 202108 through 202607 the User2 CSV and layout are used; only the file
                ' names differ from the other branches.
                Dim userReportWrite As New UserReportWrite((System.Windows.Forms.Application.StartupPath & "\Report"), "User2.csv")
                userReportWrite.CreateCsv(subjectYears, userList)
                DoReportPrint((System.Windows.Forms.Application.StartupPath & "\Report\User2.xml"), _
                              (System.Windows.Forms.Application.StartupPath & "\Report\User2.csv"), _
                              1, "l")
            ElseIf dominicalMonth >= "202608" Then
                ' From 202608 on the User3 files are used, with the same writer logic as the
                ' earlier branches.
                Dim userReportWrite As New UserReportWrite((System.Windows.Forms.Application.StartupPath & "\Report"), "User3.csv")
                userReportWrite.CreateCsv(subjectYears, userList)
                DoReportPrint((System.Windows.Forms.Application.StartupPath & "\Report\User3.xml"), _
                              (System.Windows.Forms.Application.StartupPath & "\Report\User3.csv"), _
                              1, "l")
            End If
        End Sub
        ''' <summary>
        ''' Writes User.csv for any month, without the month-based layout choice made in Print, and
        ''' hands DoPrint bare file names instead of full paths.
        ''' </summary>
        Public Sub ReportPrint(ByVal subjectYears As String, ByVal userList As IList)
            Dim userReportWrite As New UserReportWrite((System.Windows.Forms.Application.StartupPath & "\Report"), "User.csv")
            userReportWrite.CreateCsv(subjectYears, userList)
            DoPrint("IKI006", "User.csv", "User.xml")
        End Sub

    End Class


End Namespace
