' Prints the user information sheet. Both methods have UserReportWrite build User.csv under the
' application's Report folder from the subject period and user list. Print then passes full paths
' of that file and User.xml to DoReportPrint. ReportPrint instead calls DoPrint with "I006" and
' the bare file names.
Imports System.Windows.Forms
Imports Solratra.Zalvaria.Jigyosyo.Business.Ledger.MUser

Namespace Solratra.Zalvaria.Jigyosyo.Print

#Region " クラス仕様 "
    ''' <summary>
    ''' 利用者情報票ＣＳＶ出力処理
    ''' </summary>
    ''' <remarks></remarks>
#End Region
Public Class UserReportPrint
    Inherits Solratra.Zalvaria.Jigyosyo.Print.PrinterBase


#Region "UserReportPrint"
#Region " コンストラクタ "
    ''' <summary>
    ''' コンストラクタ
    ''' </summary>
    ''' <param name="control"></param>
    ''' <remarks></remarks>
#End Region
    ''' <summary>
    ''' Passes the control to the PrinterBase constructor; the parameterless constructor below
    ''' passes none.
    ''' </summary>
    Public Sub New(ByVal control As Control)
        MyBase.New(control)
    End Sub
#End Region

#Region " コンストラクタ "
    ''' <summary>
    ''' コンストラクタ
    ''' </summary>
    ''' <remarks></remarks>
#End Region
    Public Sub New()
        MyBase.New()
    End Sub

#Region "I01 利用者印刷処理（画面から）（Ｖ２）"
#Region " Print "
    ''' <summary>
    ''' 利用者印刷処理（Zalvaria.Jigyosyoより印刷（印刷ダイアログ あり））
    ''' </summary>
    ''' <remarks></remarks>
#End Region
    Public Sub Print(ByVal subjectYears As String, _
                       ByVal userList As IList)

        ' Both methods write to the same User.csv, so each call replaces the file the previous
        ' call produced.
        Dim userReportWrite As New UserReportWrite(Application.StartupPath & "\Report", "User.csv")
        userReportWrite.CreateCsv(subjectYears, userList)
        DoReportPrint(Application.StartupPath & "\Report\User.xml", Application.StartupPath & "\Report\User.csv", 1, "l")

    End Sub
#End Region

#Region "I02 利用者印刷処理（画面から）（Ｖ２）"
#Region " ReportPrint "
    ''' <summary>
    ''' 利用者印刷処理（Zalvaria.Jigyosyoより印刷（印刷ダイアログ なし））
    ''' </summary>
    ''' <remarks></remarks>
#End Region
    Public Sub ReportPrint(ByVal subjectYears As String, _
                       ByVal userList As IList)

        Dim userReportWrite As New UserReportWrite(Application.StartupPath & "\Report", "User.csv")
        userReportWrite.CreateCsv(subjectYears, userList)

        ' Unlike DoReportPrint, this call takes the CSV name before the layout name, and both are
        ' bare file names rather than paths.
        DoPrint("I006", "User.csv", "User.xml")

    End Sub
#End Region

End Class
End Namespace
