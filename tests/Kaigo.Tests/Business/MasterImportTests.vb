Imports System.IO
Imports Xunit
Imports Solratra.Zalvaria.Jigyosyo.Business
Imports Solratra.Zalvaria.Jigyosyo.Business.Master
Imports Solratra.Zalvaria.Jigyosyo.Util.Resource

Namespace Business

    ''' <summary>
    ''' The unit-count master import as MasterImportController calls it: ServiceMaster (008)
    ''' checks a KM file through the loaders (037) before T1MST01 is replaced. The import itself is
    ''' tested through the screen's controllers (Master.MasterImportScreenTests). The files are in
    ''' tests/Kaigo.Tests/Business/Data (Shift_JIS, as the federation's files).
    ''' </summary>
    <Collection("Database")>
    Public Class MasterImportTests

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
