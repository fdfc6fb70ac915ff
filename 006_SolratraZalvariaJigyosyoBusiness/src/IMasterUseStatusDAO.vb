' Declares two MasterUseStatus reads over a connection and one update that runs inside the
' caller's transaction, which the caller must commit.
Imports System.Data
Imports System.Data.OleDb
Imports Solratra.Zalvaria.Jigyosyo.Business.ControlMaster.TO
''' <summary>
''' マスタ利用状況マスタ用アクセスクラス
''' </summary>
Public Interface IMasterUseStatusDAO

    Function FindMasterUseStatusTable(ByRef con As IDbConnection) As MasterUseStatus

    Function FindMasterUseStatusManageTable(ByRef con As IDbConnection) As MasterUseStatus

    Sub UpdateRyoJyotai(ByRef tx As IDbTransaction)
End Interface
