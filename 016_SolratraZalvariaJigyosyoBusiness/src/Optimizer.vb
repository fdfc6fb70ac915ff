' Compacts the running Access database with JRO into a work-directory copy named newebisu.mdb,
' then puts that copy in place of the original file. Optimize drives the sequence: it clears any
' earlier copy, compacts using paths from GetCurrentMDBPath and GetOptimizationMDBPath, calls
' ReplaceMDB, and records the optimization date on success. ReplaceMDB keeps a timestamped backup
' of the original until the new file is in place, and restores it if the swap fails. Any failure
' reaches callers as an OptimizationException.
Imports System.IO
Imports Solratra.Zalvaria.Jigyosyo.DAO
Imports Solratra.Zalvaria.Jigyosyo.Util
Imports Solratra.Zalvaria.Jigyosyo.Util.Info
Imports Solratra.Zalvaria.Jigyosyo.Util.Logger
Imports Solratra.Zalvaria.Jigyosyo.Util.Resource

'-------------------------------------------------------------------------------
' MDB最適化処理　Optimizer.vb
'   機能：　MDB最適化処理を行う
'
' @version $Revision:   2.0  $
'
' $Log:   K:/DAOLayer/Elsewhere/Archives/VisualBasic/SYSSV002/Optimizer.vbp_v  $
'
'-------------------------------------------------------------------------------
Public Class MDBOptimizer

    '-------------------------------------------------------------------------------
    ' MDB最適化<br>
    ' MDBを最適化してnewebisu.mdbを作成し、最適化前と後でMDBのファイルを入れ替える
    ' 
    ' @throws OptimizationException MDB最適化に失敗した場合
    '-------------------------------------------------------------------------------
    Public Sub Optimize()

        Try
            Dim jetEngine As JRO.JetEngine = New JRO.JetEngineClass

            Dim currentMDBPath As String = GetCurrentMDBPath()
            Dim optimizationMDBPath As String = GetOptimizationMDBPath()

            ' This is the same file that GetOptimizationMDBPath targets; a leftover copy is
            ' removed so that CompactDatabase can create it afresh.
            Dim optMDB As String = ApplicationInfo.GetInstance().GetWorkDirectory() + "newebisu.mdb"

            If File.Exists(optMDB) Then
                File.Delete(optMDB)
            End If

            ' Both arguments are the ConnectionFactory connection string with a file path
            ' appended, because CompactDatabase takes connection strings rather than bare paths.
            jetEngine.CompactDatabase(currentMDBPath, optimizationMDBPath)
            ReplaceMDB()

            ' Recorded as a yyyyMMdd string, and only once the swap has succeeded.
            ApplicationInfo.GetInstance().SetLastOptimizationDate(Date.Today.ToString("yyyyMMdd"))

        Catch ex As Exception
            ' Every exception type is caught here. The original exception goes only to the log,
            ' and callers receive the DAO011 message with no inner exception.
            Dim e As OptimizationException = New OptimizationException(ErrorMessageResource.GetInstance().GetMessage("DAO011"))
            LogUtil.WriteLog(ex, Nothing)
            Throw e
        End Try

    End Sub

    '-------------------------------------------------------------------------------
    ' 現在のMDBのパスを取得する
    '
    ' @return 現在のMDBのパス
    '-------------------------------------------------------------------------------
    Private Function GetCurrentMDBPath() As String
        Return ConnectionFactory.GetConnectionString() + ConnectionFactory.GetDBPath()
    End Function

    '-------------------------------------------------------------------------------
    ' 最適化したMDBのパスを取得する
    '
    ' @return 最適化したMDBのパス
    '-------------------------------------------------------------------------------
    Private Function GetOptimizationMDBPath() As String
        Return ConnectionFactory.GetConnectionString() + ApplicationInfo.GetInstance().GetWorkDirectory() + "newebisu.mdb"
    End Function

    '-------------------------------------------------------------------------------
    ' 稼動中のMDBと最適化したMDBを入れ替える
    '-------------------------------------------------------------------------------
    Private Sub ReplaceMDB()

        Dim orgMDBPath As String = ConnectionFactory.GetDBPath()
        Dim optMDBPath As String = ApplicationInfo.GetInstance().GetWorkDirectory() + "newebisu.mdb"
        ' The backup name is the current local time in yyyyMMdd_HHmmss form plus .mdb, placed in
        ' the work directory.
        Dim bakMDBPath As String = ApplicationInfo.GetInstance().GetWorkDirectory() + String.Format("{0:yyyyMMdd_HHmmss}", DateTime.Now) + ".mdb"

        Dim bakMDB As FileInfo = New FileInfo(orgMDBPath)
        ' After MoveTo, bakMDB refers to the backup path, so the later Delete and MoveTo calls act
        ' on the backup file.
        bakMDB.MoveTo(bakMDBPath)

        Dim optMDB As FileInfo = New FileInfo(optMDBPath)

        Try
            optMDB.MoveTo(orgMDBPath)
            ' The backup is deleted only after the compacted file has taken the original's place.
            bakMDB.Delete()

        Catch ex As Exception
            ' On failure the compacted copy is removed and the backup is moved back to the
            ' original path before the error is rethrown to Optimize.
            optMDB.Delete()
            bakMDB.MoveTo(orgMDBPath)
            Throw ex
        End Try
    End Sub

End Class

'-------------------------------------------------------------------------------
' MDB最適化処理における例外クラスです。<br>
'
' @version $Revision:   2.0  $
'-------------------------------------------------------------------------------
Public Class OptimizationException
    Inherits Exception
    '-------------------------------------------------------------------------------
    ' コンストラクタ<br>
    ' 
    ' @param message メッセージ
    '-------------------------------------------------------------------------------
    Public Sub New(ByVal message As String)
        ' Only the message is passed on, so instances carry no inner exception.
        MyBase.New(message)
    End Sub
End Class
