' Writes the care plan goal achievement CSV from one achievement info object, then opens it in
' preview through DoReportPrint with the CarePlanTargetAchieveInfo.xml layout. The CSV is always
' written first, because the preview reads it by path.
#Region "インポート"
Imports Business.CarePlan.TO
#End Region

Namespace Print
    Public Class CarePlanTargetAchieveInfoReportPrint
        Inherits PrinterBase

#Region "印刷処理"

        ''' <summary>
        ''' 印刷処理を呼び出します
        ''' </summary>
        ''' <param name="achievementInfo">印刷対象情報</param>
        ''' <remarks></remarks>
        Public Sub Print(ByVal achievementInfo As CarePlanAchievementInfo)

            'CSVファイル書き込み
            Dim reportWrite As New CarePlanTargetAchieveInfoReportWrite _
                (Application.StartupPath & "\Report", "CarePlanTargetAchieveInfo.csv")

            reportWrite.CreateCsv(achievementInfo)

            DoReportPrint _
            (Application.StartupPath & "\Report\CarePlanTargetAchieveInfo.xml", _
             Application.StartupPath & "\Report\CarePlanTargetAchieveInfo.csv", _
             1, "l")

        End Sub
#End Region

    End Class
End Namespace
