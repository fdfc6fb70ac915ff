' Prints the special-case payment-decision notice by first writing its CSV and then sending that
' file to one of five report layouts chosen by identificationNo. The CSV is always written to the
' same file name, and the layout matching the code is then printed from it. CreateCsv must run
' first, because the layout reads the file it produces.
Namespace Print

''' <summary>
''' 支払い決定通知(特例)の印刷を行います。
''' </summary>
''' <remarks></remarks>
Public Class PaymentDecisionNotificationReportPrint
    Inherits PrinterBase

    ''' <summary>
    ''' 出力する情報をCSVファイルに書き出し、帳票印刷を行います。
    ''' </summary>
    ''' <param name="details">帳票出力に使うデータ群</param>
    ''' <param name="identificationNo">識別番号</param>
    ''' <remarks></remarks>
    Public Sub Print(details As Business.Reexamination.TO.ReceiveData, identificationNo As String)
        ' The file name here must match the CSV path given to every DoReportPrint below.
        Dim create As New PaymentDecisionNotificationReportWrite(Application.StartupPath & "\Report", "PaymentDecisionNotification.csv")

        ' For a code outside 7511 to 7515 the writer's GetHead throws, so no printing is reached
        ' for such codes.
        create.CreateCsv(details, identificationNo)

        ' Each code has its own layout because the writer adds a different number of trailing
        ' columns per code.
        If "7511".Equals(identificationNo) Then
            DoReportPrint(Application.StartupPath & "\Report\PaymentDecisionNotification.xml",
                Application.StartupPath & "\Report\PaymentDecisionNotification.csv",
                1, "l")
            Return
        End If

        If "7512".Equals(identificationNo) Then
            DoReportPrint(Application.StartupPath & "\Report\PaymentDecisionNotification2.xml",
                Application.StartupPath & "\Report\PaymentDecisionNotification.csv",
                1, "l")
            Return
        End If

        If "7513".Equals(identificationNo) Then
            DoReportPrint(Application.StartupPath & "\Report\PaymentDecisionNotification3.xml",
                Application.StartupPath & "\Report\PaymentDecisionNotification.csv",
                1, "l")
            Return
        End If

        If "7514".Equals(identificationNo) Then
            DoReportPrint(Application.StartupPath & "\Report\PaymentDecisionNotification4.xml",
                                        Application.StartupPath & "\Report\PaymentDecisionNotification.csv",
                                        1, "l")
            Return
        End If

        ' Last of the five codes, so no early Return is needed after it.
        If "7515".Equals(identificationNo) Then
            DoReportPrint(Application.StartupPath & "\Report\PaymentDecisionNotification5.xml",
                                        Application.StartupPath & "\Report\PaymentDecisionNotification.csv",
                                        1, "l")
        End If

    End Sub

End Class
End Namespace
