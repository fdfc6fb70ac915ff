' Builds the record stream for a care-state list report that prints up to 50 users per page.
' CreateCsv computes the total page count first, then walks the users in order. Before every block
' of 50 it emits a header and a page record, and for each user it adds one numbered D1 detail from
' GetDetail. The single Write call comes after the loop.
Imports Solratra.Zalvaria.Jigyosyo.Business.Ledger.MUser.TO
Imports Solratra.Zalvaria.Jigyosyo.Util
Namespace Solratra.Zalvaria.Jigyosyo.Print
    ''' <summary>
    ''' CSV出力クラス(利用者要介護状態帳票)
    ''' </summary>
    ''' <remarks></remarks>
    Public Class UsersReportWrite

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
            Dim writer As CsvWriter = New CsvWriter(filePath, fileName)
            Dim iRecordNo As Integer = 0
            Dim iTotalPage As Integer = 0
            Dim stDominicalMonth As String = ""
            stDominicalMonth = DateUtil.ToDominicalMonth(subjectYears)


            '1ページの行数を50行として、全体のページ数を求めます。
            If usersList.Count Mod 50 = 0 Then
                iTotalPage = CInt(usersList.Count / 50)
            Else
                iTotalPage = usersList.Count \ 50 + 1
            End If

            Dim oUser As User
            '帳票に印字するレコードをwriterオブジェクトに追加します。
            For Each oUser In usersList
                ' iRecordNo still counts users already written at this point, so a new H1 and T1
                ' pair starts before the 1st, 51st, 101st user and so on.
                If iRecordNo Mod 50 = 0 Then
                    'ヘッダレコードを書き込みます。
                    writer.AddRecord(GetHead(subjectYears))
                    'ページレコードの書き込み
                    writer.AddRecord(GetPage(iTotalPage))
                End If
                ' Incrementing before GetDetail makes numbering start at 1 and continue across
                ' pages; the 51st user is numbered 51 as the first row of page 2.
                iRecordNo = iRecordNo + 1
                writer.AddRecord(GetDetail(stDominicalMonth, iRecordNo, oUser))
            Next

            'csv書込みを実行します。
            writer.Write()

        End Sub


        ''' <summary>
        ''' ヘッダレコードのデータを取得する
        ''' </summary>
        ''' <param name="subjectYears">対象年月</param>
        ''' <returns>ヘッダレコード用データのリスト</returns>
        ''' <remarks></remarks>
        Public Function GetHead(ByVal subjectYears As String) As ArrayList
            '#作成日
            Dim strResult As ArrayList = New ArrayList
            strResult.Add("H1")
            strResult.Add(subjectYears)
            Return strResult
        End Function


        ''' <summary>
        ''' 各「利用者台帳基本情報」レコードを取得する
        ''' </summary>
        ''' <param name="dominicalMonth">対象年月</param>
        ''' <param name="iArticleNo">条No</param>
        ''' <param name="user">User</param>
        ''' <returns>「利用者台帳基本情報」レコード用データのリスト</returns>
        ''' <remarks></remarks>
        Public Function GetDetail(ByVal dominicalMonth As String, ByVal iArticleNo As Integer, ByVal user As User) As ArrayList
            Dim careState As UserCareState
            Dim strResult As ArrayList = New ArrayList
            careState = Nothing
            '要介護状態を取得する
            careState = user.GetUserCareStateByEndOfMonth(dominicalMonth)

            strResult.Add("D1")
            strResult.Add(iArticleNo)
            strResult.Add(user.GetInsuredNo())
            strResult.Add(user.GetInsuranceNo())
            ' The name passes through StringConverter.LeftB with a limit of 32 before output.
            strResult.Add(StringConverter.LeftB(user.GetName(), 32))
            If careState IsNot Nothing Then
                '利用開始
                strResult.Add(DateUtil.ToJapaneseDate(careState.GetStartDate()))
                strResult.Add("～")
                '利用終了
                strResult.Add(DateUtil.ToJapaneseDate(careState.GetEndDate()))
                strResult.Add(careState.GetCareStateName())
            End If
            Return strResult
        End Function


        ''' <summary>
        ''' ページレコードを取得する
        ''' </summary>
        ''' <param name="iTotalPage">総ページ数</param>
        ''' <returns>ページレコード用データのリスト</returns>
        ''' <remarks></remarks>
        Public Function GetPage(ByVal iTotalPage As Integer) As ArrayList
            Dim strResult As ArrayList = New ArrayList
            strResult.Add("T1")
            strResult.Add(iTotalPage)
            Return strResult
        End Function


    End Class
End Namespace
