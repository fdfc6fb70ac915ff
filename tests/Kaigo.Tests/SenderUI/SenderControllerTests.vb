Imports System.IO
Imports System.Text
Imports Xunit
Imports Solratra.Zalvaria.Jigyosyo.Business.Sender
Imports Solratra.Zalvaria.Jigyosyo.Business.Sender.IO
Imports Solratra.Zalvaria.Jigyosyo.Business.Sender.TO
Imports Solratra.Zalvaria.Jigyosyo.Controller.Sender
Imports Solratra.Zalvaria.Jigyosyo.Util
Imports Solratra.Zalvaria.Jigyosyo.Util.Info
Imports Solratra.Zalvaria.Jigyosyo.Util.IO

Namespace SenderUI

    ''' <summary>
    ''' 送付ﾌｧｲﾙ作成 (SenderPrepareControl, 030) through SenderController as the screen calls it:
    ''' creating the transmission file of a claim month into a chosen folder (指定フォルダ: medium
    ''' FD, no archive, .csv) and cancelling a transmitted claim.
    ''' </summary>
    <Collection("Database")>
    Public Class SenderControllerTests

        ''' <summary>
        ''' Two saved invoices of 2024/04 are one untransmitted claim; btn_SendAction_Click's steps
        ''' (SetClaimDataToClaimYear, CreateCSVFile, the move to the folder, UpdateClaimYears) write
        ''' SE404405.csv with both invoices into the folder and mark the claim transmitted.
        ''' </summary>
        <Fact>
        Public Sub TheMonthsFileGoesToTheChosenFolderAndTheClaimIsMarkedTransmitted()
            Dim folder As String = Path.Combine(Path.GetTempPath(), Path.GetRandomFileName()) & "\"
            Directory.CreateDirectory(folder)
            Try
                Using saved As New Business.SavedDatabase(), fixture As New SenderUIFixture("1300000301")
                    SenderUIFixture.SaveInvoice("0000030101", "送付 一郎", "ｿｳﾌ ｲﾁﾛｳ")
                    SenderUIFixture.SaveInvoice("0000030102", "送付 二郎", "ｿｳﾌ ｼﾞﾛｳ")
                    Dim controller As New SenderController()

                    ' DoLoad: the untransmitted claims and their counts, the work folder
                    Dim untransmitted As ClaimYear = CType(Assert.Single(controller.GetInvoiceUntransmissions()), ClaimYear)
                    Assert.Empty(controller.GetSOInvoiceUntransmissions())
                    Dim info As ISenderInvoiceInfo = controller.GetSenderInvoiceInfo(untransmitted)
                    Assert.Equal(2, info.GetInvoiceAndInvoiceSevenInfo().GetCount())
                    Assert.Equal(0, controller.GetSenderBenefitInfo().GetBenefitCount())
                    Assert.Equal(0, controller.GetSenderReexaminationInfo().GetReexaminationCount())
                    SenderApplicationInfo.CreateWorkOfficeDirectory()

                    ' btn_SendAction_Click
                    Dim claimYear As ClaimYear = info.GetClaimYear()
                    claimYear.SetClaimMonth(SenderUIFixture.ClaimMonth)
                    claimYear.SetClaimFileName(claimYear.CreationClaimFileName())
                    claimYear.SetClaimVersion(ApplicationInfo.GetInstance().GetZalvariaVersion())
                    claimYear.SetClaimDate("20240510093000")
                    info.SetClaimYear(claimYear)
                    info.CreateCSVFile(CommonConst.MEDIUM_TYPE_FD, False)
                    FileManipulator.MoveFiles(FileManipulator.FindFiles(SenderApplicationInfo.GetWorkOfficeDirectory(), "*" & CommonConst.CSV_FILE_EXTENTION), folder, True)
                    controller.UpdateClaimYears(New ArrayList(New ClaimYear() {claimYear}))

                    Dim lines As String() = File.ReadAllLines(folder & "SE404405.csv", Encoding.GetEncoding("Shift_JIS"))
                    Assert.StartsWith("1,1,0," & (lines.Length - 2) & ",711,0,000000,1300000301,13,4,202405,", lines(0))
                    ' the invoice information: 2 invoices, 2 × 652 units, cost 2 × 6520, insurance 2 × 5868, users 2 × 652; the end record
                    Assert.StartsWith("2,2,01,202404,1300000301,1,00,01,2,1304,13040,11736,0,1304,", lines(1).Replace("""", ""))
                    Assert.Equal("3," & lines.Length, lines(lines.Length - 1))
                    Assert.Contains(lines, Function(line) line.Contains("0000030101"))
                    Assert.Contains(lines, Function(line) line.Contains("0000030102"))
                    Assert.Empty(controller.GetInvoiceUntransmissions())
                    Dim sent As ClaimYear = CType(Assert.Single(controller.GetTransmissions()), ClaimYear)
                    Assert.Equal("SE404405", sent.GetClaimFileName())
                    Assert.Equal(SenderUIFixture.ClaimMonth, sent.GetClaimMonth())
                End Using
            Finally
                Directory.Delete(folder, True)
            End Try
        End Sub

        ''' <summary>
        ''' btn_Cancellation_Click on a transmitted claim of an invoice (7111) sets it back to
        ''' untransmitted (claim month 999999, no file name, date or version); its invoice is to be
        ''' sent again.
        ''' </summary>
        <Fact>
        Public Sub CancellingATransmittedClaimPutsItsInvoiceBackToBeSent()
            Using saved As New Business.SavedDatabase(), fixture As New SenderUIFixture("1300000302")
                SenderUIFixture.SaveInvoice("0000030201", "取消 一郎", "ﾄﾘｹｼ ｲﾁﾛｳ")
                Dim controller As New SenderController()
                Dim claimYear As ClaimYear = CType(Assert.Single(controller.GetInvoiceUntransmissions()), ClaimYear)
                claimYear.SetClaimMonth(SenderUIFixture.ClaimMonth)
                claimYear.SetClaimFileName(claimYear.CreationClaimFileName())
                claimYear.SetClaimDate("20240510093000")
                controller.UpdateClaimYears(New ArrayList(New ClaimYear() {claimYear}))

                ' the selected row of the transmitted list (TransmissionClaimYears.GetClaimYears), SetDataToCancelClaimYear
                Dim cancel As ClaimYear = CType(Assert.Single(controller.GetTransmissions()), ClaimYear)
                cancel.SetClaimMonth("999999")
                cancel.SetClaimFileName(String.Empty)
                cancel.SetClaimDate(String.Empty)
                cancel.SetClaimVersion(String.Empty)
                controller.UpdateClaimYears(New ArrayList(New ClaimYear() {cancel}))

                Assert.Empty(controller.GetTransmissions())
                Dim back As ClaimYear = CType(Assert.Single(controller.GetInvoiceUntransmissions()), ClaimYear)
                Assert.Equal(1, controller.GetSenderInvoiceInfo(back).GetInvoiceAndInvoiceSevenInfo().GetCount())
            End Using
        End Sub

    End Class

End Namespace
