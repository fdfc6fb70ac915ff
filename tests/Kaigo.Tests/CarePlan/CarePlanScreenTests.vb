Imports System.IO
Imports System.Text
Imports System.Windows.Forms
Imports Xunit
Imports Kaigo.Tests.Menu
Imports Kaigo.Tests.PromotionUI
Imports Solratra.Zalvaria.Jigyosyo.Business.Ledger.MInsurance
Imports Solratra.Zalvaria.Jigyosyo.Business.Ledger.MInsurance.TO
Imports Solratra.Zalvaria.Jigyosyo.UI.Menu
Imports Solratra.Zalvaria.Jigyosyo.Util.Info

Namespace CarePlan

    ''' <summary>
    ''' サービス提供終了確認 from the menu: a care-plan registration file of the federation
    ''' (CarePlanRegistrationTarget layout), placed where the transmission software receives it
    ''' (..\kaigo_d\DataRecv\&lt;yyyymm&gt;\), enables the Tool item; CarePlanControl lists the month
    ''' and its plans in insurer order and prints 介護予防サービス計画目標達成情報 per insurer.
    ''' </summary>
    <Collection("Database")>
    Public Class CarePlanScreenTests

        ''' <summary>
        ''' Registers insurer 132019 with an open-ended period from 202404, places a 202404 plan
        ''' file where received files go, then drives the menu and CarePlanControl and checks both
        ''' the screen list and the CSVs the print writes to the spool.
        ''' </summary>
        <Fact>
        Public Sub AReceivedCarePlanFileIsListedAndPrintedPerInsurer()
            Using login As New MenuOffice()
                Dim kaigoD As String = ApplicationInfo.GetInstance().GetKaigoPath() & "\..\kaigo_d"
                Dim monthFolder As String = kaigoD & "\DataRecv\202404"
                ' This flag records whether kaigo_d existed before the test; the Finally block
                ' uses it to decide how much to delete.
                Dim createdKaigoD As Boolean = Not Directory.Exists(kaigoD)
                Try
                    Dim insurer As New Insurance()
                    insurer.SetInsuranceNo("132019")
                    insurer.SetStartMonth("202404")
                    insurer.SetEndMonth("999999")
                    insurer.SetInsuranceName("予防市")
                    insurer.SetInsuranceType("1")
                    ' Only 132019 is registered here, so only the second report carries an insurer
                    ' name, 予防市; the first report's name field is empty, as the later check on the
                    ' first file expects.
                    InsuranceLedger.GetInstance().RegistInsurance(insurer)
                    Directory.CreateDirectory(monthFolder)
                    ' The fixture is stored as UTF-8 and rewritten as Shift_JIS, the encoding of
                    ' the federation's files.
                    File.WriteAllText(monthFolder & "\KEIKAKU202404.csv", File.ReadAllText(Path.Combine(Application.StartupPath,
                        "..", "..", "tests", "Kaigo.Tests", "CarePlan", "Data", "KEIKAKU202404.csv"), Encoding.UTF8), Encoding.GetEncoding("Shift_JIS"))
                    ClearSpool()

                    Using menu As New MenuForm()
                        menu.Show()
                        ' UpdateMenu runs after the file exists, so the Enabled check on
                        ' mnu_CarePlan reflects the received file.
                        menu.UpdateMenu()
                        Dim item As MenuItem = MenuItemOf(menu, "mnu_CarePlan")
                        Assert.True(item.Enabled)
                        Assert.Empty(Answering(Sub() item.PerformClick()))
                        ' Single fails if the screen was not added to the menu or was added twice.
                        Dim screen As Control = menu.Controls.Cast(Of Control)().Single(Function(c) c.GetType().Name = "CarePlanControl")

                        Dim months As GrapeCity.Win.Editors.GcComboBox = FindControl(Of GrapeCity.Win.Editors.GcComboBox)(screen, "icmb_TargetMonth")
                        Assert.Equal(1, months.Items.Count)
                        Assert.Equal("202404", CStr(months.SelectedItem.SubItems(1).Value))
                        ' The rows come in insurer order, 131011 before 132019; 令和06年 is 2024, so
                        ' the first plan runs from 202404 to 202409.
                        Assert.Equal({"131011 0000027101 61 1300000271 令和06年04月 令和06年09月",
                                      "132019 0000027201 65 1300000272 令和06年04月 令和06年09月",
                                      "132019 0000027202 61 1300000271 令和06年05月 令和06年10月"},
                                     FindControl(Of ListView)(screen, "lsv_CarePlan").Items.Cast(Of ListViewItem)().Select(
                                         Function(row) String.Join(" ", row.SubItems.Cast(Of ListViewItem.ListViewSubItem)().Select(Function(s) s.Text))))

                        ' Toolbar button 2 prints the reports, and the click must bring up no
                        ' answered dialog.
                        Assert.Empty(Answering(Sub() ClickToolbar(screen, 2)))
                    End Using

                    Dim reports As String() = Directory.GetFiles(Path.Combine(Path.GetDirectoryName(Application.StartupPath), "Spool"), "*-CarePlanTargetAchieveInfo.csv")
                    ' An ordinal sort fixes the order of the files, and the checks below expect
                    ' the 131011 report first.
                    Array.Sort(reports, StringComparer.Ordinal)
                    Assert.Equal(2, reports.Length)
                    ' Code page 932 is the Windows Shift_JIS code page, the same encoding as the
                    ' fixture written above.
                    Dim first As String = File.ReadAllText(reports(0), Encoding.GetEncoding(932))
                    Dim second As String = File.ReadAllText(reports(1), Encoding.GetEncoding(932))
                    Assert.Contains("""1300000271"",""メニューテスト事業所"",""""", first)
                    Assert.Contains("""D1"",""131011"",""0000027101"",""61"",""1300000271"",", first)
                    ' The first file holds no 132019 anywhere, which shows that each insurer's
                    ' plans go into their own report.
                    Assert.DoesNotContain("132019", first)
                    Assert.Contains("""1300000271"",""メニューテスト事業所"",""予防市""", second)
                    Assert.Contains("""D1"",""132019"",""0000027201"",""65"",""1300000272"",", second)
                    Assert.Contains("""D1"",""132019"",""0000027202"",""61"",""1300000271"",", second)
                Finally
                    ' The whole kaigo_d folder is removed only when this test created it;
                    ' otherwise only the 202404 folder goes, and whatever else kaigo_d held stays.
                    Directory.Delete(If(createdKaigoD, kaigoD, monthFolder), True)
                End Try
            End Using
        End Sub

    End Class

End Namespace
