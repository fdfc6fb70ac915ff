Imports System.IO
Imports Xunit
Imports Solratra.Zalvaria.Jigyosyo.Business
Imports Solratra.Zalvaria.Jigyosyo.Business.Master
Imports Solratra.Zalvaria.Jigyosyo.Business.Master.TO
Imports Solratra.Zalvaria.Jigyosyo.Util.Resource

Namespace Business

    ''' <summary>
    ''' The unit-count master import (J24) as MasterImportController calls it: ServiceMaster /
    ''' MedicalCareMaster (008) read a KM / TM file through the loaders (037) and replace
    ''' T1MST01 / T1MST02 through the DAOs (017), with the data date of the file name in T0VER01.
    ''' The files are in tests/Kaigo.Tests/Business/Data (UTF-8, the host's Encoding.Default).
    ''' </summary>
    <Collection("Database")>
    Public Class MasterImportTests

        <Fact>
        Public Sub LoadCareServiceMasterImportsTheKMFile()
            Foundation.UseApplicationDirectory()
            Using New SavedDatabase()
                Dim master As ServiceMaster = ServiceMaster.GetInstance()

                Assert.Equal(2, master.LoadCareServiceMaster(DataFile("KM240401.csv")))

                Dim services As IList = master.GetCareServiceMaster("202404", "11")
                Dim items As New List(Of String)
                For Each service As CareService In services
                    items.Add(service.GetServiceItemCode() & ":" & service.GetServiceName() & ":" & service.GetUnitage())
                    Assert.Equal(ServiceType.CareService, service.GetServiceType())
                Next
                items.Sort(StringComparer.Ordinal)
                Assert.Equal("1111:身体介護１:163,1211:身体介護２:258", String.Join(",", items))
                Assert.Equal("20240401", master.GetLoadedDate())
                ' マスタ種別区分 is the number of the service type, which the searches by type compare with.
                Assert.Equal(2L, CLng(SavedDatabase.Scalar("SELECT COUNT(*) FROM T1MST01 WHERE DB_MSTSBT_KBN = '1'")))
            End Using
        End Sub

        <Fact>
        Public Sub LoadMedicalCareMasterImportsTheTMFile()
            Using New SavedDatabase()
                Dim master As MedicalCareMaster = MedicalCareMaster.GetInstance()

                Assert.Equal(1, master.LoadMedicalCareMaster(DataFile("TM240401.csv")))

                Dim care As MedicalCare = master.GetMedicalCare("52", "1000", "20240401")
                Assert.Equal("感染対策指導管理", care.GetServiceName())
                Assert.Equal(6, care.GetUnitage())
                Assert.Equal(ServiceLoadState.Complete, master.GetServiceLoadResult().GetLoadState())
            End Using
        End Sub

        ''' <summary>A file whose name is not KM... (LOD001) or that has a short row (LOD002) is rejected before the database is touched.</summary>
        <Theory>
        <InlineData("XX240401.csv", "BSN005")>
        <InlineData("KM240402.csv", "BSN006")>
        Public Sub LoadCareServiceMasterRejectsABadFile(ByVal fileName As String, ByVal code As String)
            Dim ex As BusinessException = Assert.Throws(Of BusinessException)(
                Sub() ServiceMaster.GetInstance().LoadCareServiceMaster(DataFile(fileName)))

            Assert.Equal(ErrorMessageResource.GetInstance().GetMessage(code), ex.Message)
        End Sub

        Private Shared Function DataFile(ByVal name As String) As String
            Return Path.GetFullPath(Path.Combine(System.Windows.Forms.Application.StartupPath, _
                "..", "..", "tests", "Kaigo.Tests", "Business", "Data", name))
        End Function

    End Class

End Namespace
