Imports System.IO
Imports System.Text
Imports System.Windows.Forms
Imports Xunit
Imports Kaigo.Tests.PromotionUI
Imports Solratra.Zalvaria.Jigyosyo.UI.ExaminationOutcomePrint
Imports Solratra.Zalvaria.Jigyosyo.Util.Info

Namespace ReexaminationUI

    ''' <summary>
    ''' 審査結果印刷 as the menu opens it: ExaminationOutcomePrintControl over
    ''' ExaminationOutcomePrintController lists the result files in the transmission software's receive
    ''' folder (..\kaigo_d\DataRecv\&lt;実請求年月&gt;\) with the report each one is, and prints the
    ''' checked ones.
    ''' </summary>
    <Collection("Database")>
    Public Class ExaminationOutcomePrintScreenTests

        ''' <summary>
        ''' A 支払決定連絡票 (style 7511, one header record in the PaymentNotificationDefinition layout,
        ''' between a control and an end record) is listed under its report name and printed with its
        ''' claim month, bank and amounts.
        ''' </summary>
        <Fact>
        Public Sub PaymentDecisionNotificationIsListedAndPrinted()
            Foundation.UseApplicationDirectory()
            Dim kaigoD As String = ApplicationInfo.GetInstance().GetKaigoPath() & "\..\kaigo_d"
            Dim monthFolder As String = kaigoD & "\DataRecv\202406"
            Dim createdKaigoD As Boolean = Not Directory.Exists(kaigoD)
            Try
                Directory.CreateDirectory(monthFolder)
                File.WriteAllLines(monthFolder & "\SHIHARAI202406.csv", New String() {
                    "1,1,7511,202406",
                    "2,2,7511,1,202405,0123,456,中央信用金庫,本店,普通,1234567,1234567,0,0,0,0,1234567,0,東京都国民健康保険団体連合会,審査支払課,20240620,",
                    "3,3"}, Encoding.GetEncoding("Shift_JIS"))
                ClearSpool()

                Using screen As New ExaminationOutcomePrintControl(), window As Form = Host(screen)
                    Dim outcome As ListViewItem = FindControl(Of ListView)(screen, "lsv_Outcome").Items.Cast(Of ListViewItem)().Single(
                        Function(item) item.Text = "SHIHARAI202406.csv")
                    Assert.Equal("支払決定連絡票", outcome.SubItems(1).Text)
                    outcome.Checked = True
                    Assert.Empty(Answering(Sub() ClickToolbar(screen, 2)))
                End Using

                Assert.StartsWith("""H1"",""令和06年05月審査分として下記金額を支払決定し"",""0123-456"",""中央信用金庫"",""本店"",""普通"",""1234567"",""1,234,567"",""0""",
                                  Spooled("PaymentDecisionNotification"))
                Assert.Contains("""1,234,567"",""0"",""東京都国民健康保険団体連合会"",""審査支払課"",""令和06年06月20日""", Spooled("PaymentDecisionNotification"))
            Finally
                Directory.Delete(If(createdKaigoD, kaigoD, monthFolder), True)
            End Try
        End Sub

    End Class

End Namespace
