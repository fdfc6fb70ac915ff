' Lets a search condition object supply both its SQL text and the parameters to bind onto an
' IDbCommand.
Option Strict On

Imports System.Data

Namespace Solratra.Zalvaria.Jigyosyo.Business.Master.DAO
	Public Interface ISearchConditionCommand
		Sub SetSQLCommandParameter(ByVal command As IDbCommand)

		Function GetSql() As String
	End Interface
End Namespace
