' Prints the user list: Print writes Users.csv under the application's Report folder through
' UsersReportWrite, then hands Users.xml and that CSV to DoReportPrint.
Namespace Print

 ''' <summary>
    ''' 利用者一覧表印刷クラス
    ''' </summary>   
    Public Class UsersReportPrint
        Inherits PrinterBase

        ''' <summary>
        ''' Needs no setup; each Print call builds its own writer.
        ''' </summary>
        Public Sub New()

        End Sub

        ''' <summary>
        ''' 印刷
        ''' </summary>
        ''' <remarks></remarks>
        Public Sub Print(ByVal subjectYears As String, ByVal usersList As IList)

            'CSV書込ライター
            Dim handleWrite As New UsersReportWrite(Application.StartupPath & "\Report", "Users.csv")

            'CSV書込実行
            handleWrite.CreateCsv(subjectYears, usersList)

            '印刷実行
            DoReportPrint((Application.StartupPath & "\Report\Users.xml"), (Application.StartupPath & "\Report\Users.csv"), 1, "l")

        End Sub

    End Class

End Namespace
