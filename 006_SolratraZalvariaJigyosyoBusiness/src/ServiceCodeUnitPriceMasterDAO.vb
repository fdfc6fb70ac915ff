' Fetches the unit prices in table T0TNK01 whose validity months cover a given service month, and
' returns them as ServiceUnitPrice objects ordered by DB_SVSSYU_COD and then DB_TIK_KBN.
' FindByServiceMonth binds the month twice through SetFindByServiceMonthParameters and builds each
' object with AssembleServiceUnitPrice. An inner Finally block closes the reader. The
' ServiceUnitPriceMaster class declared first in the file has no members. The DAO is used through
' the single shared instance from GetInstance.
Imports System
Imports System.Collections
Imports System.Data
Imports System.Data.OleDb
Imports System.Text
Imports Solratra.Zalvaria.Jigyosyo.Business.ControlMaster.TO
Imports Solratra.Zalvaria.Jigyosyo.DAO
Imports Solratra.Zalvaria.Jigyosyo.Util.Logger
Imports Solratra.Zalvaria.Jigyosyo.Util.Resource

Public Class ServiceUnitPriceMaster

End Class

''' <summary>
''' サービスコード単位価格マスタDAO
''' </summary>
''' <remarks></remarks>
Public Class ServiceUnitPriceMasterDAO
    Implements IServiceUnitPriceMasterDAO

    ''' <summary>
    ''' 　サービスコード単位価格マスタから対象サービス年月のサービスコード単位価格を抽出する
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function CreateFindByServiceMonthSql() As String

        Dim paramSql As New StringBuilder
        paramSql.Append("SELECT *  ")
        paramSql.Append("FROM ")
        paramSql.Append("    T0TNK01 ")
        paramSql.Append("WHERE ")
        ' Both bounds are inclusive, so a service month equal to a row's start or end month is
        ' included.
        paramSql.Append("    DB_TKYSTA_YMM <= ? ")
        paramSql.Append("    AND DB_TKYEND_YMM >= ? ")
        paramSql.Append("ORDER BY ")
        paramSql.Append("    DB_SVSSYU_COD, DB_TIK_KBN")

        Return paramSql.ToString()

    End Function

    ''' <summary>
    ''' サービスコード単位価格マスタから対象サービス年月のサービスコード単位価格を抽出するSQL文に対するパラメータ設定
    ''' </summary>
    ''' <param name="command"></param>
    ''' <param name="serviceYmm"></param>
    ''' <remarks></remarks>
    Private Sub SetFindByServiceMonthParameters(ByRef command As IDbCommand, ByVal serviceYmm As String)
        ' Parameters are bound by position: this Add fills the first marker and the next fills the
        ' second, each with the same month.
        command.Parameters.Add(New OleDbParameter("DB_TKYSTA_YMM", serviceYmm))
        command.Parameters.Add(New OleDbParameter("DB_TKYEND_YMM", serviceYmm))
    End Sub

    ''' <summary>
    ''' サービスコード単位価格マスタから対象サービス年月のサービスコード単位価格を抽出する
    ''' SQL文による実行結果からサービスコード単位価格の内容を生成
    ''' </summary>
    ''' <param name="dataReader"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function AssembleServiceUnitPrice(ByVal dataReader As IDataReader) As ControlMaster.TO.ServiceUnitPrice
        ' DB_TNI_TNK is converted with CInt rather than a DBUtil helper, so a null unit price
        ' raises an exception instead of being converted.
        Dim serviceUnitPrice As New ControlMaster.TO.ServiceUnitPrice( _
                                DBUtil.ToStr(dataReader("DB_SVSSYU_COD")), DBUtil.ToStr(dataReader("DB_TIK_KBN")), CInt(dataReader("DB_TNI_TNK")))
        Return serviceUnitPrice
    End Function

    ''' <summary>
    ''' サービスコード単位価格マスタから対象サービス年月のサービスコード単位価格を抽出する
    ''' </summary>
    ''' <param name="con"></param>
    ''' <param name="serviceYmm">サービス年月</param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function FindByServiceMonth(ByRef con As System.Data.IDbConnection, ByVal serviceYmm As String) As System.Collections.IList Implements ControlMaster.DAO.IServiceUnitPriceMasterDAO.FindByServiceMonth
        Dim serviceUnitPrice As ControlMaster.TO.ServiceUnitPrice = Nothing

        Dim selectSql As String = CreateFindByServiceMonthSql()

        Try
            Dim cmd As IDbCommand = con.CreateCommand()
            cmd.CommandText = selectSql
            cmd.Connection = con
            SetFindByServiceMonthParameters(cmd, serviceYmm)
            Dim reader As IDataReader = cmd.ExecuteReader()

            Dim serviceUnitPriceList As IList = New ArrayList()
            ' The inner Try/Finally closes the reader even if building a row throws. An
            ' OleDbException from either the query or the reading still reaches the outer Catch.
            Try
                While reader.Read()
                    serviceUnitPrice = AssembleServiceUnitPrice(reader)
                    serviceUnitPriceList.Add(serviceUnitPrice)
                End While
            Finally
                reader.Close()
            End Try

            Return serviceUnitPriceList

        Catch ex As OleDbException
            ' The service month is logged with the SQL, which is enough to repeat the query, since
            ' it is the only bound value.
            LogUtil.WriteLog(ex, selectSql, New String() {serviceYmm})
            Throw New DAOException(ErrorMessageResource.GetInstance().GetMessage("DAO002"), ex)
        End Try
    End Function

    ''' <summary>
    ''' A single shared instance is created when the class is first used; the private constructor
    ''' prevents any other.
    ''' </summary>
    Private Shared singleton As ServiceUnitPriceMasterDAO = New ServiceUnitPriceMasterDAO
    Public Shared Function GetInstance() As ServiceUnitPriceMasterDAO
        Return singleton
    End Function

    Private Sub New()
        Return
    End Sub

End Class
