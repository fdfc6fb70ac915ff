Imports System.IO
Imports System.Windows.Forms
Imports Xunit
Imports Kaigo.Tests.PromotionUI
Imports Solratra.Zalvaria.Jigyosyo.Business
Imports Solratra.Zalvaria.Jigyosyo.Business.Master
Imports Solratra.Zalvaria.Jigyosyo.Business.Master.TO
Imports Solratra.Zalvaria.Jigyosyo.Controller.Master
Imports Solratra.Zalvaria.Jigyosyo.UI.Master
Imports Solratra.Zalvaria.Jigyosyo.Util.Resource

Namespace Master

    ''' <summary>
    ''' マスタ > 取込み as ImportMasterControl (002) drives it: MasterImportController for
    ''' the import and removal, MasterImportDataController for the counts and dates it shows, and the
    ''' controllers of the master menu and the registration screens that read the result
    ''' (ServiceMasterController, MedicalCareMasterController). The files are in Master/Data
    ''' (Shift_JIS, as the federation's files).
    ''' </summary>
    <Collection("Database")>
    Public Class MasterImportScreenTests

        ''' <summary>
        ''' Tab 0: the KM and TM files are imported from a CD, named as the screen names them (the
        ''' drive as DriveInfo lists it, then the file name); the menu then sees the standard master
        ''' (support information: "介護給付費単位数表標準マスタを取込み"), the care-service kinds
        ''' leave the unit-master registration, and the special medical entries are found through
        ''' the registration screen's controller. The KM file writes ⅰ of 居宅介護支援ⅰ１ as FA 40 (the
        ''' IBM-extension rows of code page 932, read with the provider that MenuManager.Main
        ''' registers); the name reaches T1MST01 and T1MST04. The severe-care system (重度者体制) of 15 1111
        ''' is stored apart from its unit-care system. Delete (C047) removes both masters again.
        ''' </summary>
        <Fact>
        Public Sub ImportsTheKMAndTMFilesAndRemovesThem()
            Foundation.UseApplicationDirectory()
            System.Text.Encoding.RegisterProvider(System.Text.CodePagesEncodingProvider.Instance)
            Using database As New Business.SavedDatabase(), cd As New CompactDisc("KM240601.csv", "TM240601.csv")
                Dim importController As New MasterImportController()
                Dim dataController As New MasterImportDataController()
                Dim serviceController As New ServiceMasterController()
                Dim medicalCareController As New MedicalCareMasterController()

                Assert.Equal(2, importController.ImportServiceMaster(cd.Drive & "KM240601.csv"))
                Assert.Equal(1, importController.ImportMedicalCareMaster(cd.Drive & "TM240601.csv"))

                Assert.Equal(2, dataController.GetCountOfCareService())
                Assert.Equal("20240601", dataController.GetImportedDateOfCareService())
                Assert.Equal(1, dataController.GetCountOfMedicalCare())
                Assert.True(importController.IsImported())
                Assert.True(serviceController.IsImported(True))
                Assert.False(serviceController.IsImportedForTry2())
                Assert.Null(serviceController.GetCareServices(ServiceType.CareService))
                Assert.NotNull(serviceController.GetCareServices(ServiceType.BENEFIT_SERVICE))
                Assert.True(medicalCareController.IsImported())
                Dim cares As IList = medicalCareController.GetMedicalCares("22")
                Assert.Equal(1, cares.Count)
                Assert.Equal("感染対策指導管理", DirectCast(cares(0), MedicalCare).GetServiceName())
                Assert.Equal("居宅介護支援ⅰ１", ServiceMaster.GetInstance().GetCareService("43", "1111", "202406", False).GetServiceName())
                Assert.Equal("居宅介護支援ⅰ１", ServiceMaster.GetInstance().GetCareService("43", "1111", "202406", False, True).GetServiceName())
                Assert.Equal("1", Business.SavedDatabase.Scalar("SELECT DB_JYUTAI_KBN FROM T1MST01 WHERE DB_SVSSYU_COD = '15' AND DB_SVSKMK_COD = '1111'"))

                importController.RemoveMaster()

                Assert.Equal(0, dataController.GetCountOfCareService())
                Assert.Equal(0, dataController.GetCountOfMedicalCare())
                Assert.False(serviceController.IsImported(True))
                Assert.False(medicalCareController.IsImported())
            End Using
        End Sub

        ''' <summary>
        ''' Tab 1: the insurer number and row count are read from the file (参照, 確認), the file is
        ''' imported for that insurer (取込み) and listed with its count, then removed (C057).
        ''' </summary>
        <Fact>
        Public Sub ImportsAndRemovesAnInsurerSpecificMaster()
            Foundation.UseApplicationDirectory()
            Using New Business.SavedDatabase()
                Dim importController As New MasterImportController()
                Dim dataController As New MasterImportDataController()
                Dim path As String = DataFile("Hoken131016.csv")

                Dim hokenList As IList = importController.GetImportHokenNo(path)
                Assert.Equal("131016", hokenList(0))
                Assert.Equal("2", hokenList(1))

                Assert.Equal(2, importController.ImportUnitsServiceMaster(path, "131016"))

                Assert.Equal(2, dataController.GetCountOfEnterpriseServices("131016"))
                Dim listed As Boolean = False
                For Each units As EnterpriseService In dataController.GetUnitsMasterList()
                    listed = listed OrElse units.GetInsuranceNo().Equals("131016")
                Next
                Assert.True(listed)

                importController.RemoveHokenNoEnterpriseService("131016")

                Assert.Equal(0, dataController.GetCountOfEnterpriseServices("131016"))
            End Using
        End Sub

        ''' <summary>
        ''' Tab 1: a service name that the file quotes because it holds a comma stays one field, so
        ''' the rows are imported rather than refused for the shifted columns.
        ''' </summary>
        <Fact>
        Public Sub ImportsAnInsurerMasterWhoseQuotedNameHoldsAComma()
            Foundation.UseApplicationDirectory()
            Using New Business.SavedDatabase()
                Assert.Equal(2, New MasterImportController().ImportUnitsServiceMaster(DataFile("Hoken131016Quoted.csv"), "131016"))
                Assert.Equal(2, New MasterImportDataController().GetCountOfEnterpriseServices("131016"))
            End Using
        End Sub

        ''' <summary>
        ''' Tab 1 on the screen (with no FD or CD drive tab 0's 確認 is off): 確認 reads the file,
        ''' 取込み (C056, I021) lists the insurer and selects its row, and Delete (C057, I002) removes
        ''' it and leaves tab 0's buttons as they were.
        ''' </summary>
        <Fact>
        Public Sub TheScreenImportsAnInsurerSelectsItsRowAndDeletesIt()
            Foundation.UseApplicationDirectory()
            Using saved As New Business.SavedDatabase(), screen As New ImportMasterControl(), window As Form = Host(screen)
                FindControl(Of GrapeCity.Win.Containers.GcTabControl)(screen, "tab_Unit").SelectedIndex = 1
                FindControl(Of Label)(screen, "ied_IncludeFile").Text = DataFile("Hoken131016.csv")
                Assert.Empty(Answering(Sub() FindControl(Of Button)(screen, "btn_ToSourceFile2").PerformClick()))
                Assert.Equal("131016", FindControl(Of Label)(screen, "ied_No").Text)

                Assert.Equal(New String() {ShownMessage("C056"), ShownMessage("I021")},
                             Answering(Sub() FindControl(Of Button)(screen, "btn_ToResult2").PerformClick()).ToArray())
                Dim sheet As FarPoint.Win.Spread.SheetView = FindControl(Of FarPoint.Win.Spread.FpSpread)(screen, "spr_UnitsMasterList").ActiveSheet
                Assert.Equal("131016", sheet.Cells(sheet.ActiveRowIndex, 0).Value)

                Dim driveFound As Boolean = FindControl(Of Button)(screen, "btn_ToSourceFile").Enabled
                Assert.Equal(New String() {ShownMessage("C057"), ShownMessage("I002")}, Answering(Sub() ClickToolbar(screen, 2)).ToArray())
                Assert.Equal(0, New MasterImportDataController().GetCountOfEnterpriseServices("131016"))
                Assert.Equal(driveFound, FindControl(Of Button)(screen, "btn_ToSourceFile").Enabled)
                Assert.True(FindControl(Of Button)(screen, "btn_ToSourceFile2").Enabled)
            End Using
        End Sub

        ''' <summary>
        ''' A file chosen in tab 1 that is no CSV file (BSN005) or that has a short row (BSN006) is
        ''' refused before the database is touched; the message is the one the screen logs.
        ''' </summary>
        <Theory>
        <InlineData("Hoken131016.txt", "BSN005")>
        <InlineData("Hoken131016Short.csv", "BSN006")>
        Public Sub RefusesABadInsurerFile(ByVal fileName As String, ByVal code As String)
            Foundation.UseApplicationDirectory()
            Using New Business.SavedDatabase()
                Dim importController As New MasterImportController()

                Dim ex As BusinessException = Assert.Throws(Of BusinessException)(
                    Sub() importController.ImportUnitsServiceMaster(DataFile(fileName), "131016"))

                Assert.Equal(ErrorMessageResource.GetInstance().GetMessage(code), ex.Message)
                Assert.Equal(0, New MasterImportDataController().GetCountOfEnterpriseServices("131016"))
            End Using
        End Sub

        Friend Shared Function DataFile(ByVal name As String) As String
            Return Path.GetFullPath(Path.Combine(System.Windows.Forms.Application.StartupPath, _
                "..", "..", "tests", "Kaigo.Tests", "Master", "Data", name))
        End Function

        ''' <summary>
        ''' A CD holding files of Master/Data: a file system mounted on an empty folder under the
        ''' name of a CD drive's device (/dev/sr0), which the kernel32 stand-in reports as a CD-ROM
        ''' drive. It is a tmpfs (the kernel here mounts no ISO 9660 image); mounting takes root, as
        ''' .ci/run runs the tests. Drive is the folder as DriveInfo lists it among the FD and CD drives.
        ''' </summary>
        Private NotInheritable Class CompactDisc
            Implements IDisposable

            Private ReadOnly folder As String = Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())
            Public ReadOnly Drive As String

            Public Sub New(ByVal ParamArray names As String())
                Directory.CreateDirectory(folder)
                Run("mount", "-t tmpfs /dev/sr0 """ & folder & """")
                Try
                    For Each name As String In names
                        File.Copy(DataFile(name), Path.Combine(folder, name))
                    Next
                    For Each listed As String In Solratra.Zalvaria.Jigyosyo.Util.Info.DriveInfo.GetInstance().GetFloppyCDDrives()
                        If listed.StartsWith(folder) Then Drive = listed
                    Next
                    If Drive Is Nothing Then Throw New InvalidOperationException(folder & " is not listed as a CD drive")
                Catch
                    Dispose()
                    Throw
                End Try
            End Sub

            Public Sub Dispose() Implements IDisposable.Dispose
                Run("umount", """" & folder & """")
                Directory.Delete(folder)
            End Sub

            Private Shared Sub Run(ByVal command As String, ByVal arguments As String)
                Using p As Process = Process.Start(New ProcessStartInfo(command, arguments) With {.UseShellExecute = False, .RedirectStandardError = True})
                    Dim errors As String = p.StandardError.ReadToEnd()
                    p.WaitForExit()
                    If p.ExitCode <> 0 Then Throw New InvalidOperationException(command & " " & arguments & ": " & errors)
                End Using
            End Sub
        End Class

    End Class

End Namespace
