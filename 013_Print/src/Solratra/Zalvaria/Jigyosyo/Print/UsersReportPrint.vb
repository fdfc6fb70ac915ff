' Writes Users.csv into the Report folder under the application's startup path with
' UsersReportWrite, then hands that file and the Users.xml layout from the same folder to the
' inherited DoReportPrint for preview and printing.
Namespace Solratra.Zalvaria.Jigyosyo.Print
    ''' <summary>
    ''' プレビューと印刷を行うクラス(利用者要介護状態帳票)
    ''' </summary>
    ''' <remarks></remarks>
    Public Class UsersReportPrint
        Inherits PrinterBase


        ''' <summary>
        ''' 印刷用csvファイルを作成し、プレビューを表示し、印刷を実行する
        ''' </summary>
        ''' <param name="subjectYears">対象年月</param>
        ''' <param name="usersList">Userオブジェクトのコレクション</param>
        ''' <remarks></remarks>
        Public Sub Print(ByVal subjectYears As String, ByVal usersList As IList)
            Dim usersReportWrite As UsersReportWrite

            usersReportWrite = New UsersReportWrite(Application.StartupPath & "\Report", "Users.csv")
            ' Must finish before the preview call below, which reads the Users.csv written here.
            usersReportWrite.CreateCsv(subjectYears, usersList)
            'プレビュー表示、印刷処理の実行
            DoReportPrint(Application.StartupPath & "\Report\Users.xml", Application.StartupPath & "\Report\Users.csv", 1, "l")
        End Sub
    End Class
End Namespace
