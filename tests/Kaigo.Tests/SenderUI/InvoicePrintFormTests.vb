Imports System.Windows.Forms
Imports Xunit
Imports Solratra.Zalvaria.Jigyosyo.Business.Sender
Imports Solratra.Zalvaria.Jigyosyo.Business.Sender.TO
Imports Solratra.Zalvaria.Jigyosyo.Controller.Sender
Imports Solratra.Zalvaria.Jigyosyo.UI.Sender

Namespace SenderUI

    ''' <summary>
    ''' The print dialogs of 送付ﾌｧｲﾙ作成 as SenderPrepareControl opens them over the untransmitted
    ''' invoice list (SenderController.GetSenderInvoiceInfo per claim): 請求情報
    ''' (InvoiceInfoPrintForm) and 請求一覧 (InvoiceListPrintForm). A person clicks 印刷, then
    ''' closes the dialog; the stand-in printer spools what the report (013) hands it.
    ''' </summary>
    <Collection("Database")>
    Public Class InvoicePrintFormTests

        ''' <summary>The invoice information of the untransmitted claim (rdo_Before) holds the office and the totals of both invoices.</summary>
        <Fact>
        Public Sub InvoiceInformationOfTheClaimIsPrinted()
            Using saved As New Business.SavedDatabase(), fixture As New SenderUIFixture("1300000303")
                SenderUIFixture.SaveInvoice("0000030301", "情報 一郎", "ｼﾞｮｳﾎｳ ｲﾁﾛｳ")
                SenderUIFixture.SaveInvoice("0000030302", "情報 二郎", "ｼﾞｮｳﾎｳ ｼﾞﾛｳ")
                SenderUIFixture.ClearSpool()
                Dim controller As New SenderController()
                Dim info As ISenderInvoiceInfo = controller.GetSenderInvoiceInfo(CType(Assert.Single(controller.GetInvoiceUntransmissions()), ClaimYear))

                ' DoInvoiceInfoPrint: the active row's invoice info, no transmitted claim selected
                SenderUIFixture.RunDialog(New InvoiceInfoPrintForm(), _
                    Sub(form, owner) form.ShowDialog(owner, info, Nothing), _
                    Sub(form)
                        Assert.True(SenderUIFixture.FindControl(Of RadioButton)(form, "rdo_Before").Checked)
                        SenderUIFixture.FindControl(Of Button)(form, "btn_select").PerformClick()
                    End Sub)

                ' 2 invoices, 2 × 652 units, cost 2 × 6,520, insurance 2 × 5,868, users 2 × 652
                Dim report As String = SenderUIFixture.Spooled("InvoiceInfo")
                Assert.StartsWith("""H1"",""1300000303"",""令和06年04月分""", report)
                Assert.Contains("""H2"",""2"",""1,304"",""13,040"",""11,736"","""",""1,304""", report)
            End Using
        End Sub

        ''' <summary>The invoice list of style 03 in reading order (rdo_Kana, the default) holds each invoice's user.</summary>
        <Fact>
        Public Sub InvoiceListIsPrintedInReadingOrder()
            Using saved As New Business.SavedDatabase(), fixture As New SenderUIFixture("1300000304")
                SenderUIFixture.SaveInvoice("0000030401", "一覧 和夫", "ﾜﾀﾞ ｶｽﾞｵ")
                SenderUIFixture.SaveInvoice("0000030402", "一覧 秋子", "ｱｷﾔﾏ ｱｷｺ")
                SenderUIFixture.ClearSpool()
                Dim controller As New SenderController()
                Dim infos As IList = New ArrayList()
                infos.Add(controller.GetSenderInvoiceInfo(CType(Assert.Single(controller.GetInvoiceUntransmissions()), ClaimYear)))

                ' DoInvoiceListPrint: every row of the invoice list
                SenderUIFixture.RunDialog(New InvoiceListPrintForm(), _
                    Sub(form, owner) form.ShowDialog(owner, infos), _
                    Sub(form)
                        Dim styles As GrapeCity.Win.Editors.GcComboBox = SenderUIFixture.FindControl(Of GrapeCity.Win.Editors.GcComboBox)(form, "icmb_Style")
                        Assert.Equal(1, styles.Items.Count)
                        SenderUIFixture.FindControl(Of Button)(form, "btn_select").PerformClick()
                    End Sub)

                Dim list As String = SenderUIFixture.Spooled("InvoiceList")
                Assert.InRange(list.IndexOf("""0000030402"""), 0, list.IndexOf("""0000030401""") - 1)
                Assert.Contains("""一覧 和夫""", list)
            End Using
        End Sub

    End Class

End Namespace
