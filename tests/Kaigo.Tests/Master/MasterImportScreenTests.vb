Imports System.IO
Imports Xunit
Imports Solratra.Zalvaria.Jigyosyo.Business
Imports Solratra.Zalvaria.Jigyosyo.Business.Master.TO
Imports Solratra.Zalvaria.Jigyosyo.Controller.Master
Imports Solratra.Zalvaria.Jigyosyo.Util.Resource

Namespace Master

    ''' <summary>
    ''' マスタ > 取込み (J24, J25) as ImportMasterControl (002) drives it: MasterImportController for
    ''' the import and removal, MasterImportDataController for the counts and dates it shows, and the
    ''' controllers of the master menu and the registration screens that read the result
    ''' (ServiceMasterController, MedicalCareMasterController). The files are in Master/Data (UTF-8,
    ''' the host's Encoding.Default).
    ''' </summary>
    <Collection("Database")>
    Public Class MasterImportScreenTests

        ''' <summary>
        ''' Tab 0: the KM and TM files are imported; the menu then sees the standard master
        ''' (support information: "介護給付費単位数表標準マスタを取込み"), the care-service kinds
        ''' leave the unit-master registration, and the special medical entries are found through
        ''' the registration screen's controller. Delete (C047) removes both masters again.
        ''' </summary>
        <Fact>
        Public Sub ImportsTheKMAndTMFilesAndRemovesThem()
            Foundation.UseApplicationDirectory()
            Using New Business.SavedDatabase()
                Dim importController As New MasterImportController()
                Dim dataController As New MasterImportDataController()
                Dim serviceController As New ServiceMasterController()
                Dim medicalCareController As New MedicalCareMasterController()

                Assert.Equal(2, importController.ImportServiceMaster(DataFile("KM240601.csv")))
                Assert.Equal(1, importController.ImportMedicalCareMaster(DataFile("TM240601.csv")))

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

    End Class

End Namespace
