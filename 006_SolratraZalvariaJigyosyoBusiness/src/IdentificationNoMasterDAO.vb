' Loads every row of table T0SKB01 into IdentificationNo transfer objects, ordered by DB_YSK_BAN
' and then DB_TKYEND_YMM. FindAllIdentificationNo gets its SQL from
' CreateFindAllIdentificationNoSql and runs it on the caller's connection. It passes each row to
' AssembleIdentificationNo, which fills an empty object one column at a time through setters. The
' reader and the command are released in a Finally block rather than by Using, so cleanup runs on
' success, on a wrapped OleDbException and on any other exception.
Imports System
Imports System.Collections
Imports System.Data
Imports System.Data.OleDb
Imports System.Text
Imports Solratra.Zalvaria.Jigyosyo.Business.ControlMaster.TO
Imports Solratra.Zalvaria.Jigyosyo.DAO
Imports Solratra.Zalvaria.Jigyosyo.Util.Logger
Imports Solratra.Zalvaria.Jigyosyo.Util.Resource

''' <summary>
''' 識別番号マスタDAO
''' </summary>
''' <remarks></remarks>
Public Class IdentificationNoMasterDAO
    Implements IIdentificationNoMasterDAO

    ''' <summary>
    ''' 識別番号マスタ　すべて取得（様式番号、有効期間終了月の順）
    ''' </summary>
    ''' <param name="con"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function FindAllIdentificationNo(ByRef con As IDbConnection) As IList Implements ControlMaster.DAO.IIdentificationNoMasterDAO.FindAllIdentificationNo

        Dim selectSql As String = CreateFindAllIdentificationNoSql()
        ' Each row replaces this variable with a new object, so no instance appears twice in the
        ' list.
        Dim SysCdMS As ControlMaster.TO.IdentificationNo = Nothing
        Dim reader As IDataReader = Nothing
        Dim cmd As IDbCommand = Nothing
        ' The reader and command are declared outside the Try so the Finally block can reach them.
        ' If CreateCommand or ExecuteReader fails they are still Nothing, and the Nothing checks
        ' below skip them.
        Try
            cmd = con.CreateCommand()
            cmd.CommandText = selectSql
            cmd.Connection = con

            Dim IdentificationNoList As IList = New ArrayList()
            reader = cmd.ExecuteReader()
            While reader.Read()
                SysCdMS = AssembleIdentificationNo(reader)
                IdentificationNoList.Add(SysCdMS)
            End While

            ' Because the reader is closed here on success, the Finally block sees IsClosed as
            ' true and does not close it a second time.
            reader.Close()

            Return IdentificationNoList

        Catch ex As OleDbException
            LogUtil.WriteLog(ex, selectSql)
            Throw New DAOException(ErrorMessageResource.GetInstance().GetMessage("DAO002"), ex)
        Finally
            If reader IsNot Nothing AndAlso Not reader.IsClosed Then
                reader.Close()
            End If
            If cmd IsNot Nothing Then
                cmd.Dispose()
            End If
        End Try
    End Function

    ''' <summary>
    ''' 識別番号マスタ　すべて取得（様式番号、有効期間終了月の順）のSQL作成
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function CreateFindAllIdentificationNoSql() As String

        Dim paramSql As New StringBuilder
        paramSql.Append("SELECT * FROM T0SKB01 ORDER BY DB_YSK_BAN, DB_TKYEND_YMM")

        Return paramSql.ToString()
    End Function

    ''' <summary>
    ''' 識別番号マスタ　すべて取得（様式番号、有効期間終了月の順）の結果セットから
    ''' 識別番号TOを生成
    ''' </summary>
    ''' <param name="dataReader"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function AssembleIdentificationNo(ByVal dataReader As IDataReader) As ControlMaster.TO.IdentificationNo

        Dim IdentificationNo As New ControlMaster.TO.IdentificationNo
        ' Most columns go through DBUtil.ToStr, but the two sub-name columns go through
        ' DBUtil.NoToStr. A change to how either group handles empty values must be made in the
        ' helper that column uses.
        IdentificationNo.SetStyleNo(DBUtil.ToStr(dataReader("DB_YSK_BAN")))
        IdentificationNo.SetStartMonth(DBUtil.ToStr(dataReader("DB_TKYSTA_YMM")))
        IdentificationNo.SetEndMonth(DBUtil.ToStr(dataReader("DB_TKYEND_YMM")))
        IdentificationNo.SetNo(DBUtil.ToStr(dataReader("DB_SKB_BAN")))
        IdentificationNo.SetStyleName(DBUtil.ToStr(dataReader("DB_YSKNAM1XX_KNJ")))
        IdentificationNo.SetStyleFullName(DBUtil.ToStr(dataReader("DB_YSKNAM2XX_KNJ")))
        IdentificationNo.SetStyleSubName(DBUtil.NoToStr(dataReader("DB_YSKNAM3XX_KNJ")))
        IdentificationNo.SetStyleSubName2(DBUtil.NoToStr(dataReader("DB_YSKNAM3_1XX_KNJ")))
        Return IdentificationNo
    End Function

    Private Shared singleton As IdentificationNoMasterDAO = New IdentificationNoMasterDAO
    ''' <summary>
    ''' The return type is the interface IIdentificationNoMasterDAO rather than the class, so
    ''' callers see only the interface members.
    ''' </summary>
    Public Shared Function GetInstance() As IIdentificationNoMasterDAO
        Return singleton
    End Function

    Private Sub New()
        Return
    End Sub

End Class
