' Binds the five search values of a CareService to a command, and builds a combined service key
' from a result row. The parameters are added in a fixed order: service kind code, service item
' code, start date, end date, then the value from the search configuration's GetSyoguksn. OleDb
' fills ? placeholders by position, so this order must match the placeholder order of the SQL run
' with this command.
Imports Business.Common
Imports Business.Common.Resource
Imports Business.Master.TO

Namespace Business.Master.DAO

    Partial Public Class CareServiceMasterDAO
        Implements ICareServiceMasterDAO

#Region "サンプル計算費検索"

        ''' <summary>
        ''' 処遇改善加算区分から取得するSQL文のパラメータを設定します。
        ''' </summary>
        ''' <param name="command">SQL文</param>
        ''' <param name="careServiceInfo">検索条件保持オブジェクト</param>
        ''' <remarks>
        ''' </remarks>
        Private Sub SetFindSampleServiceBySyoguksnKbnParameters(ByRef command As IDbCommand, careServiceInfo As CareService)

            command.Parameters.Add(New System.Data.OleDb.OleDbParameter("DB_SVSSYU_COD", careServiceInfo.GetServiceKindCode()))

            command.Parameters.Add(New System.Data.OleDb.OleDbParameter("DB_SVSKMK_COD", careServiceInfo.GetServiceItemCode()))

            command.Parameters.Add(New System.Data.OleDb.OleDbParameter("DB_TKYSTA_YMD", careServiceInfo.GetStartDate()))

            command.Parameters.Add(New System.Data.OleDb.OleDbParameter("DB_TKYEND_YMD", careServiceInfo.GetEndDate()))

            command.Parameters.Add(New System.Data.OleDb.OleDbParameter("DB_SYOGUKSN_KBN", careServiceInfo.GetSearchConfiguration().GetSyoguksn()))

        End Sub

        Private Function AssembleSyoguKsnServiceAll(dataReader As IDataReader) As String
            ' Joins the kind code and the item code with no separator, e.g. "43" and "1000" give
            ' "431000".
            Return Global.DAO.DBUtil.ToStr(dataReader("DB_SVSSYU_COD")) & Global.DAO.DBUtil.ToStr(dataReader("DB_SVSKMK_COD"))
        End Function

#End Region

    End Class

End Namespace
