' Prints the payment decision notification. Print has PaymentDecisionNotificationReportWrite write
' PaymentDecisionNotification.csv under the application's Report folder, then hands that CSV to
' DoReportPrint with a layout chosen by the identification number. The writer receives the same
' number and varies its columns by it, so the CSV and the chosen layout come from one value.
Imports System.Windows
Imports Solratra.Zalvaria.Jigyosyo.Business.Reexamination.TO.PaymentNotificationDefinition
Imports Solratra.Zalvaria.Jigyosyo.Business.Reexamination.TO

Namespace Solratra.Zalvaria.Jigyosyo.Print

    ''' <summary>
    ''' 支払決定連絡票印刷クラス
    ''' </summary>
    ''' <remarks></remarks>
    Public Class PaymentDecisionNotificationReportPrint
        Inherits PrinterBase

        ''' <summary>
        ''' 支払決定連絡票を印刷します。
        ''' </summary>
        ''' <param name="details">受領データ</param>
        ''' <param name="identificationNo">識別番号</param>
        ''' <remarks></remarks>
        Public Sub Print(ByVal details As ReceiveData, ByVal identificationNo As String)
            Dim writer As New PaymentDecisionNotificationReportWrite( _
                     Application.StartupPath & "\Report", "PaymentDecisionNotification.csv")
            ' CSV作成
            writer.CreateCsv(details, identificationNo)
            ' Each of the three known numbers selects its own XML layout over the one shared CSV.
            ' Any other number still writes the CSV, but nothing is printed.
            If "7511".Equals(identificationNo) Then
                ' 帳票印刷
                DoReportPrint(Application.StartupPath & "\Report\PaymentDecisionNotification.xml", Application.StartupPath & "\Report\PaymentDecisionNotification.csv", 1, "l")
            ElseIf "7512".Equals(identificationNo) Then
                ' 帳票印刷
                DoReportPrint(Application.StartupPath & "\Report\PaymentDecisionNotification2.xml", Application.StartupPath & "\Report\PaymentDecisionNotification.csv", 1, "l")
            ElseIf "7513".Equals(identificationNo) Then
                ' 帳票印刷
                DoReportPrint(Application.StartupPath & "\Report\PaymentDecisionNotification3.xml", Application.StartupPath & "\Report\PaymentDecisionNotification.csv", 1, "l")
            End If
        End Sub

    End Class
End Namespace
