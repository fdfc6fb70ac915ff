' Builds and opens an OLE DB connection to the Jet database file whose path the application info
' supplies. The caller gets a connection that is already open and must close it itself. If opening
' raises an OleDbException, it is logged and replaced by a DAOException carrying the DAO001
' message.
Imports System.Data.OleDb
Imports Solratra.Zalvaria.Jigyosyo.DAO

Namespace Solratra.Zalvaria.Jigyosyo.Business.Converter.DAO

	''' <summary>
	''' データベース変換用の接続を生成するクラス.
	''' </summary>
	''' <remarks></remarks>
	Public Class ConvertConnectionFactory

        ' ■ Factory Method
		''' <summary>
		''' コネクションのインスタンスを返します.
		''' </summary>
		''' <returns>コネクションのインスタンス</returns>
		''' <remarks></remarks>
        Public Shared Function GetOpenConnection() As IDbConnection
            ' Declared before the Try so that the Catch block can pass this same object to the
            ' logger.
            Dim con As IDbConnection = Nothing

            Try
                con = New OleDbConnection(ConnectionString & GetDBPath() & ";" & _
                    "Jet OLEDB:Database Password=<db-password>;" & _
                    "Mode=12")
                con.Open()
                Return con

            Catch oleEx As OleDbException
                Util.Logger.LogUtil.WriteLog(oleEx, con)
                Throw New DAOException(Util.Resource.ErrorMessageResource.GetInstance().GetMessage("DAO001"), oleEx)
            End Try
        End Function

        ' ■ 生成用パラメータ/データ/メソッド
		''' <summary>
		''' 接続文字列(プロバイダーとデータソース)を表します.
		''' </summary>
		''' <remarks></remarks>
        Public Const ConnectionString As String = "Provider=Microsoft.Jet.OLEDB.4.0; Data Source="

		''' <summary>
		''' The returned path goes directly after Data Source= in the connection string, and a
		''' semicolon follows it.
		''' </summary>
		Private Shared Function GetDBPath() As String
            Return Util.Info.ApplicationInfo.GetInstance().GetZalvariaVer31MdbFilePath()
		End Function

	End Class
End Namespace
