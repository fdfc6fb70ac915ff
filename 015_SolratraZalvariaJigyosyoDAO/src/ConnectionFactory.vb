' Opens OLE DB connections to Jet database files in the directory that ApplicationInfo reports.
' Each opener appends a file path from its path helper to the shared connection-string prefix,
' opens the connection and returns it, leaving the caller to close it. One pair of methods targets
' the main file and the other the sample file. An OleDbException while opening is logged and
' rethrown as a DAOException with message DAO001.
Option Explicit On

Imports System.Data.OleDb
Imports System.Data
Imports Solratra.Zalvaria.Jigyosyo.Util.Logger
Imports Solratra.Zalvaria.Jigyosyo.Util.Resource
Imports Solratra.Zalvaria.Jigyosyo.Util.Info
''' <summary>
''' コネクションの生成を行うクラス
''' </summary>
Public Class ConnectionFactory
	''' <summary>接続文字列</summary>
	Private Const ConnectionString As String = _
		"Provider=Microsoft.Jet.OLEDB.4.0;" + _
		"Jet OLEDB:Database Password=<DB_PASSWORD>;" & _
		"Data Source="
	''' <summary>DBファイル名</summary>
	Public Const DBFileName As String = "ebisu.mdb"
	''' <summary>DBファイル名(指引書のサンプル用)</summary>
	Public Const DBFileForTryName As String = "ebisu_T.mdb"

	''' <summary>
	''' 接続文字列を取得する
	''' </summary>
	''' <returns>接続文字列</returns>
	Public Shared Function GetConnectionString() As String
		' Returns only the prefix ending in "Data Source=", so the caller must append a file path
		' such as GetDBPath.
		Return ConnectionString
	End Function
	''' <summary>
	''' コネクションを開いて取得する
	''' </summary>
	''' <returns>コネクション</returns>
	''' <exception cref="DAOException"></exception>
	Public Shared Function GetOpenConnection() As IDbConnection

		' Declared before Try so the catch block can pass it to the logger.
		Dim conn As IDbConnection = Nothing

		Try
			conn = New OleDbConnection(ConnectionString & GetDBPath)
			conn.Open()
			Return conn
		Catch ex As System.Data.OleDb.OleDbException
			Call LogUtil.WriteLog(ex, conn)
			' Only OleDbException is wrapped; other exceptions propagate unchanged.
			Throw New DAOException( _
				ErrorMessageResource.GetInstance.GetMessage("DAO001"), ex)
		End Try
	End Function

	''' <summary>
	''' データベースのPATHを取得する
	''' </summary>
	''' <returns>データベースのPATH</returns>
	Public Shared Function GetDBPath() As String
		' Plain concatenation, so GetDBDirectory must already end with a path separator.
		Return ApplicationInfo.GetInstance.GetDBDirectory & DBFileName
	End Function
	''' <summary>
	''' コネクションを開いて取得する(指引書用)
	''' </summary>
	''' <returns>コネクション</returns>
	''' <exception cref="DAOException"></exception>
	Public Shared Function GetTryOpenConnection() As IDbConnection

		Dim conn As IDbConnection = Nothing

		Try
			conn = New OleDbConnection(ConnectionString & GetDBForTryPath)
			conn.Open()
			Return conn
		Catch ex As System.Data.OleDb.OleDbException
			Call LogUtil.WriteLog(ex, conn)
			Throw New DAOException( _
				ErrorMessageResource.GetInstance.GetMessage("DAO001"), ex)
		End Try
	End Function

	''' <summary>
	''' データベースのPATHを取得する(指引書のサンプル用)
	''' </summary>
	''' <returns>データベースのPATH</returns>
	Public Shared Function GetDBForTryPath() As String
		Return ApplicationInfo.GetInstance.GetDBDirectory & DBFileForTryName
	End Function
End Class
