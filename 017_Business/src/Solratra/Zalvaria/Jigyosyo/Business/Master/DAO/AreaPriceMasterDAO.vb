' Reads area unit-price rows from the price table T0TNK02 with positional OleDb queries and turns
' them into AreaPriceMaster objects. Callers use the single shared instance and pass in an already
' open connection, which the class uses but never closes. Each query method builds its SQL text
' with ? placeholders in a Create...Sql method and adds the values in placeholder order in a
' matching Set...Parameters method. It then walks the reader once and copies the selected columns
' into new objects in an Assemble... method. Single-row lookups return Nothing on a miss, list
' lookups return a possibly empty ArrayList, and OleDb errors are logged with the SQL and rethrown
' as DAOException.
Imports System.text
Imports Solratra.Zalvaria.Jigyosyo.Business.Master.TO
Imports Solratra.Zalvaria.Jigyosyo.Util.Logger
Imports Solratra.Zalvaria.Jigyosyo.Util.Resource
Imports Solratra.Zalvaria.Jigyosyo.DAO
Imports System.Data.OleDb
Imports System

Namespace Solratra.Zalvaria.Jigyosyo.Business.Master.DAO

    ''' <summary>
    ''' Holds no instance fields, so the one shared instance carries no state between calls; every
    ''' query keeps its command, reader and results in locals of its own method.
    ''' </summary>
    Public Class AreaPriceMasterDAO
        Implements IAreaPriceMasterDAO '地域費単価マスタDAOインタフェース

#Region "シングルトン"
        ''' <summary>
        ''' [ THIS ]
        ''' </summary>
        Private Shared singleton As AreaPriceMasterDAO _
           = New AreaPriceMasterDAO()

        ''' <summary>
        ''' インスタンスの取得
        ''' </summary>
        ''' <returns>
        ''' AreaPriceMasterDAO [ インスタンス ]
        ''' </returns>
        Public Shared Function GetInstance() As AreaPriceMasterDAO
            ' The instance is created once when the type is initialized, and the private
            ' constructor stops other code from creating more, so every caller works with this
            ' same object.
            Return singleton
        End Function
#End Region
        ''' <summary>コンストラクタ</summary>
        Private Sub New()
        End Sub

        ''' <summary>
        ''' 地域費単価マスタを取得します。
        ''' </summary>
        ''' <param name="con">コネクション</param>
        ''' <param name="insuranceNo">施設所在保険者番号</param>
        ''' <param name="sSHokensyaCD">被保険者証保険者番号</param>
        ''' <param name="serviceKindCode">サービス種類コード</param>
        ''' <param name="serviceDate">提供年月</param>
        ''' <returns>AreaPriceMaster[ 地域費単価マスタ ]</returns>
        Public Function GetAreaPriceMaster(ByRef con As System.Data.IDbConnection, _
                                          ByVal insuranceNo As String, _
                                          ByVal sSHokensyaCD As String, _
                                          ByVal serviceKindCode As String, _
                                          ByVal serviceDate As String) As Business.Master.TO.AreaPriceMaster Implements IAreaPriceMasterDAO.GetAreaPriceMaster

            ' The text has six ? placeholders, and OleDb binds them by position, not by the names
            ' given to OleDbParameter. SetFindAreaPriceMasterParameters must therefore add its
            ' values in exactly the placeholder order.
            Dim sql As String = CreateFindAreaPriceMasterSql()
            ' Both are set to Nothing before the Try so the Finally block can tell whether the
            ' command or reader was ever created and needs releasing.
            Dim cm As System.Data.IDbCommand = Nothing
            Dim dr As System.Data.IDataReader = Nothing

            Try
                '------------------------------------
                '   コマンドを作成する。
                '------------------------------------

                cm = con.CreateCommand

                cm.CommandText = sql
                cm.Connection = con

                ' Runs inside the Try, so a null or substring error while choosing the insurer
                ' number is not an OleDbException. It skips the logging Catch and propagates as it
                ' is, while Finally still disposes the command.
                Call SetFindAreaPriceMasterParameters(cm, insuranceNo, sSHokensyaCD, serviceKindCode, serviceDate)

                Dim targetAreaPriceMaster As Business.Master.TO.AreaPriceMaster = Nothing
                dr = cm.ExecuteReader()
                ' Only the first row is read; further matches are ignored and, with no ORDER BY,
                ' the database decides which row comes first. When no row matches, the result
                ' stays Nothing.
                If dr.Read() Then
                    targetAreaPriceMaster = AssembleAreaPriceMaster(dr)
                End If

                ' The reader is closed before the command is disposed. The Finally block also
                ' releases both when an error occurs.
                dr.Close()
                cm.Dispose()

                Return targetAreaPriceMaster
            Catch ex As OleDb.OleDbException
                ' Only the facility insurer number is logged as context, even when the
                ' cardholder's insurer number was the value bound to the query.
                Call LogUtil.WriteLog(ex, sql, "施設所在保険者番号:" & insuranceNo)
                ' Only OleDbException is wrapped into a DAOException with message DAO002 and the
                ' original as inner exception; any other exception type leaves the method
                ' unchanged.
                Throw New DAOException(ErrorMessageResource.GetInstance().GetMessage("DAO002"), ex)
            Finally
                If dr IsNot Nothing Then dr.Close()
                If cm IsNot Nothing Then cm.Dispose()
            End Try

        End Function

        ''' <summary>
        ''' 地域費単価マスタを取得します。
        ''' </summary>
        ''' <param name="con">コネクション</param>
        ''' <param name="insuranceNo">施設所在保険者番号</param>
        ''' <param name="sSHokensyaCD">被保険者証保険者番号</param>
        ''' <param name="serviceKindCode">サービス種類コード</param>
        ''' <param name="serviceDate">提供年月</param>
        ''' <param name="areaType">地域区分</param>
        ''' <returns>AreaPriceMaster[ 地域費単価マスタ ]</returns>
        Public Function GetAFAreaPriceMaster(ByRef con As System.Data.IDbConnection, _
                                          ByVal insuranceNo As String, _
                                          ByVal sSHokensyaCD As String, _
                                          ByVal serviceKindCode As String, _
                                          ByVal serviceDate As String, _
                                          ByVal areaType As String) As Business.Master.TO.AreaPriceMaster Implements IAreaPriceMasterDAO.GetAFAreaPriceMaster

            ' Unlike GetAreaPriceMaster, the area class comes from the areaType argument, not from
            ' a join to T2HKN01. The query has seven placeholders, and
            ' SetFindAFAreaPriceMasterParameters must supply them in the order the SQL lists them.
            Dim sql As String = CreateFindAFAreaPriceMasterSql()
            Dim cm As System.Data.IDbCommand = Nothing
            Dim dr As System.Data.IDataReader = Nothing

            Try
                '------------------------------------
                '   コマンドを作成する。
                '------------------------------------

                cm = con.CreateCommand

                cm.CommandText = sql
                cm.Connection = con

                Call SetFindAFAreaPriceMasterParameters(cm, insuranceNo, sSHokensyaCD, serviceKindCode, serviceDate, areaType)

                Dim targetAreaPriceMaster As Business.Master.TO.AreaPriceMaster = Nothing
                dr = cm.ExecuteReader()
                ' As in GetAreaPriceMaster, a miss returns Nothing and only the first matching row
                ' is used.
                If dr.Read() Then
                    targetAreaPriceMaster = AssembleAreaPriceMaster(dr)
                End If

                dr.Close()
                cm.Dispose()

                Return targetAreaPriceMaster
            Catch ex As OleDb.OleDbException
                Call LogUtil.WriteLog(ex, sql, "施設所在保険者番号:" & insuranceNo)
                Throw New DAOException(ErrorMessageResource.GetInstance().GetMessage("DAO002"), ex)
            Finally
                If dr IsNot Nothing Then dr.Close()
                If cm IsNot Nothing Then cm.Dispose()
            End Try

        End Function

        ''' <summary>
        ''' 最大の地域費単価マスタを取得します。
        ''' </summary>
        ''' <param name="con">コネクション</param>
        ''' <param name="areaTypes">地域区分</param>
        ''' <returns>すべてのAreaPriceMasterのリスト</returns>
        Public Function GetMaxUnitPriceMaster(ByRef con As System.Data.IDbConnection, _
                                          ByVal areaTypes As String) As System.Collections.IList Implements IAreaPriceMasterDAO.GetMaxUnitPriceMaster

            '---------------------------------------
            '   SQLを作成する。
            '---------------------------------------
            Dim sql As String = CreateFindMaxUnitPriceMasterSql()
            Dim cm As System.Data.IDbCommand = Nothing
            Dim dr As System.Data.IDataReader = Nothing

            Try
                '------------------------------------
                '   コマンドを作成する。
                '------------------------------------

                cm = con.CreateCommand

                cm.CommandText = sql
                cm.Connection = con

                ' Only the area class is bound; the SQL has no period condition, so prices from
                ' every validity period of that area are taken into account.
                Call SetFindMaxUnitPriceMasterParameters(cm, areaTypes)

                '------------------------------------------
                '   実行及び結果の取得
                '------------------------------------------
                ' An unknown area class yields an empty list, never Nothing.
                dr = cm.ExecuteReader()

                '------------------------------------------------
                '   取得結果を格納するオブジェクトを作成する。
                '------------------------------------------------
                Dim list As System.Collections.IList = New System.Collections.ArrayList()

                ' The grouped query yields one row per area class and payroll type pair, carrying
                ' the largest price for that pair. For example, prices 1000 and 1050 in two
                ' periods of the same pair give a single entry with 1050.
                Do While dr.Read()
                    '-----------------------------
                    '   オブジェクトを組み立てる。
                    '-----------------------------
                    Dim data As Business.Master.TO.AreaPriceMaster = _
                        AssembleMaxUnitPriceMaster(dr)

                    '-----------------------------
                    '   オブジェクトを保持する。
                    '-----------------------------
                    list.Add(data)
                Loop

                '------------------------------------
                '   リソースを開放する。
                '------------------------------------
                dr.Close()
                cm.Dispose()

                '-------------------------
                '   結果を返す。
                '-------------------------
                Return list
            Catch ex As OleDb.OleDbException
                Call LogUtil.WriteLog(ex, sql, "地域区分:" & areaTypes)
                Throw New DAOException(ErrorMessageResource.GetInstance().GetMessage("DAO002"), ex)
            Finally
                If dr IsNot Nothing Then dr.Close()
                If cm IsNot Nothing Then cm.Dispose()
            End Try

        End Function

        ''' <summary>
        ''' すべての地域費単価マスタを取得します。
        ''' </summary>
        ''' <param name="con">コネクション</param>
        ''' <param name="areaTypes">地域区分</param>
        ''' <returns>すべてのAreaPriceMasterのリスト</returns>
        Private Function GetAllAreaPriceMaster(ByRef con As System.Data.IDbConnection, _
                                          ByVal areaTypes As String _
                                          , ByVal startYM As String, ByVal code As String) As System.Collections.IList Implements IAreaPriceMasterDAO.GetAllAreaPriceMaster

            '---------------------------------------
            '   SQLを作成する。
            '---------------------------------------
            Dim sql As String = CreateFindAllAreaPriceMasterSql()
            ' This method is Private yet implements the interface member, so other code can reach
            ' it only through an IAreaPriceMasterDAO reference, not through the class type.
            Dim cm As System.Data.IDbCommand = Nothing
            Dim dr As System.Data.IDataReader = Nothing

            Try
                '------------------------------------
                '   コマンドを作成する。
                '------------------------------------

                cm = con.CreateCommand

                cm.CommandText = sql
                cm.Connection = con

                ' The values must follow the placeholder order (area class, start bound, end
                ' bound, code-master class), which differs from this method's own argument order.
                Call SetFindAllAreaPriceMasterParameters(cm, areaTypes, startYM, code)

                '------------------------------------------
                '   実行及び結果の取得
                '------------------------------------------
                Dim targetAreaPriceMaster As Business.Master.TO.AreaPriceMaster = Nothing
                dr = cm.ExecuteReader()

                '------------------------------------------------
                '   取得結果を格納するオブジェクトを作成する。
                '------------------------------------------------
                Dim list As System.Collections.IList = New System.Collections.ArrayList()

                ' Rows arrive ordered by unit price descending, then DB_IDX_SEQ ascending, and the
                ' list keeps that order, so the first element holds the highest price for the area
                ' and month.
                Do While dr.Read()
                    '-----------------------------
                    '   オブジェクトを組み立てる。
                    '-----------------------------
                    Dim data As Business.Master.TO.AreaPriceMaster = _
                        AssembleAllAreaPriceMaster(dr)

                    '-----------------------------
                    '   オブジェクトを保持する。
                    '-----------------------------
                    list.Add(data)

                Loop

                '------------------------------------
                '   リソースを開放する。
                '------------------------------------
                dr.Close()
                cm.Dispose()

                '-------------------------
                '   結果を返す。
                '-------------------------
                Return list
            Catch ex As OleDb.OleDbException
                Call LogUtil.WriteLog(ex, sql, "地域区分:" & areaTypes)
                Throw New DAOException(ErrorMessageResource.GetInstance().GetMessage("DAO002"), ex)
            Finally
                If dr IsNot Nothing Then dr.Close()
                If cm IsNot Nothing Then cm.Dispose()
            End Try

        End Function

        ''' <summary>
        ''' すべての地域費単価マスタを取得します。
        ''' </summary>
        ''' <param name="con">コネクション</param>
        ''' <param name="code">コードマスタ</param>
        ''' <returns>すべてのAreaPriceMasterのリスト</returns>
        Private Function GetAreaPriceMasterList(ByRef con As System.Data.IDbConnection _
                                               , ByVal code As String, ByVal startYM As String) As System.Collections.IList Implements IAreaPriceMasterDAO.GetAreaPriceMasterList

            '---------------------------------------
            '   SQLを作成する。
            '---------------------------------------
            Dim sql As String = CreateFindAreaPriceMasterListSql()
            ' Like GetAllAreaPriceMaster, this Private method is reachable only through the
            ' interface it implements.
            Dim cm As System.Data.IDbCommand = Nothing
            Dim dr As System.Data.IDataReader = Nothing

            Try
                '------------------------------------
                '   コマンドを作成する。
                '------------------------------------

                cm = con.CreateCommand

                cm.CommandText = sql
                cm.Connection = con

                ' The month is bound twice before the code class, following the placeholders
                ' rather than the method's argument order.
                Call SetFindAreaPriceMasters(cm, code, startYM)

                '------------------------------------------
                '   実行及び結果の取得
                '------------------------------------------
                Dim targetAreaPriceMaster As Business.Master.TO.AreaPriceMaster = Nothing
                dr = cm.ExecuteReader()

                '------------------------------------------------
                '   取得結果を格納するオブジェクトを作成する。
                '------------------------------------------------
                Dim list As System.Collections.IList = New System.Collections.ArrayList()

                ' Each row is one distinct unit price in ascending order, so the list holds no
                ' duplicate prices, and each element carries only the price.
                Do While dr.Read()
                    '-----------------------------
                    '   オブジェクトを組み立てる。
                    '-----------------------------
                    Dim data As Business.Master.TO.AreaPriceMaster = _
                        AssembleAreaPriceMasterList(dr)

                    '-----------------------------
                    '   オブジェクトを保持する。
                    '-----------------------------
                    list.Add(data)

                Loop

                '------------------------------------
                '   リソースを開放する。
                '------------------------------------
                dr.Close()
                cm.Dispose()

                '-------------------------
                '   結果を返す。
                '-------------------------
                Return list
            Catch ex As OleDb.OleDbException
                Call LogUtil.WriteLog(ex, sql, "地域区分:" & code)
                Throw New DAOException(ErrorMessageResource.GetInstance().GetMessage("DAO002"), ex)
            Finally
                If dr IsNot Nothing Then dr.Close()
                If cm IsNot Nothing Then cm.Dispose()
            End Try

        End Function

        ''' <summary>
        ''' 地域費単価マスタ検索SQL作成
        ''' </summary>
        ''' <returns>検索用SQL</returns>
        Private Function CreateFindAllAreaPriceMasterSql() As String

            ' The derived table T2 keeps T0TNK02 rows of one area class whose validity period
            ' contains the given month. The outer query joins them to code-master rows of one
            ' class whose code equals the payroll type, and that code row supplies the display
            ' name.
            Dim buf As New StringBuilder

            buf.Append(" SELECT DB_TIK_KBN, DB_COD1XX_COD, DB_COD1NAMXX_KNJ, DB_TNI_TNK FROM T0COD01 ")
            buf.Append(" , ( SELECT * FROM T0TNK02")
            buf.Append("     WHERE ")
            buf.Append("          DB_TIK_KBN = ? ")
            ' The same month is bound to both comparisons. A row with start 200904 and end 201203
            ' therefore matches 201004, but not 201204, which fails the end bound.
            buf.Append("      AND DB_TKYSTA_YMM <= ? ")
            buf.Append("      AND DB_TKYEND_YMM >= ? )  AS T2 ")
            buf.Append(" WHERE DB_COD1XX_KBN = ? ")
            ' The comma join is an inner join, so a code-master entry with no matching T2 row does
            ' not appear in the result.
            buf.Append("   AND DB_COD1XX_COD = T2.DB_JKHWI_KBN ")
            buf.Append("   ORDER BY DB_TNI_TNK DESC, ")
            buf.Append("            DB_IDX_SEQ ASC   ")

            Return buf.ToString()

        End Function

        ''' <summary>
        ''' 地域費単価マスタ検索SQL作成
        ''' </summary>
        ''' <returns>検索用SQL</returns>
        Private Function CreateFindMaxUnitPriceMasterSql() As String

            Dim buf As New StringBuilder
            ' MAX is aliased back to DB_TNI_TNK so AssembleMaxUnitPriceMaster can read it under
            ' the same column name the other queries use.
            buf.Append("SELECT DB_TIK_KBN, DB_JKHWI_KBN, MAX(DB_TNI_TNK) AS DB_TNI_TNK FROM T0TNK02 ")
            buf.Append("WHERE ")
            buf.Append("    DB_TIK_KBN = ? ")
            buf.Append(" GROUP BY DB_TIK_KBN, DB_JKHWI_KBN ")

            Return buf.ToString()

        End Function
        ''' <summary>
        ''' 地域費単価マスタ検索SQL作成
        ''' </summary>
        ''' <returns>検索用SQL</returns>
        Private Function CreateFindAreaPriceMasterSql() As String

            ' T2HKN01, matched on the bound insurer number, supplies the area class. T2HKN03,
            ' matched on the same number and the service kind, supplies the payroll type. The
            ' T2HKN01 row and the price row must both be valid in the month, while the T2HKN03 row
            ' has no period condition here.
            Dim buf As New StringBuilder
            buf.Append("SELECT  ")
            buf.Append(" K02.DB_TIK_KBN, ")
            buf.Append(" K02.DB_JKHWI_KBN, ")
            buf.Append(" K02.DB_TKYSTA_YMM, ")
            buf.Append(" K02.DB_TKYEND_YMM, ")
            buf.Append(" K02.DB_TNI_TNK ")
            buf.Append(" FROM ")
            buf.Append(" T2HKN01 N01, T2HKN03 N03, T0TNK02 K02 ")
            buf.Append(" WHERE ")
            ' Placeholder order: insurer number, service kind, price start bound, price end bound,
            ' T2HKN01 start bound, T2HKN01 end bound.
            buf.Append("    N01.DB_PWI_BAN = ? ")
            buf.Append("    AND N03.DB_SVSSYU_COD = ? ")
            buf.Append("    AND K02.DB_TKYSTA_YMM <= ? ")
            buf.Append("    AND K02.DB_TKYEND_YMM >= ? ")
            buf.Append("    AND N01.DB_TIK_KBN = K02.DB_TIK_KBN ")
            buf.Append("    AND N01.DB_PWI_BAN = N03.DB_PWI_BAN ")
            buf.Append("    AND N03.DB_JKHWI_KBN = K02.DB_JKHWI_KBN ")
            buf.Append("    AND N01.DB_TKYSTA_YMM <= ? ")
            buf.Append("    AND N01.DB_TKYEND_YMM >= ? ")

            Return buf.ToString()

        End Function

        ''' <summary>
        ''' Collects the unit prices of every area class whose payroll type belongs to the given
        ''' code-master class and whose period contains the month. GROUP BY on the price alone
        ''' collapses duplicates, and ORDER BY returns them from lowest to highest.
        ''' </summary>
        Private Function CreateFindAreaPriceMasterListSql() As String

            Dim buf As New StringBuilder

            buf.Append(" SELECT DB_TNI_TNK FROM T0COD01 ")
            buf.Append(" , ( SELECT * FROM T0TNK02")
            buf.Append("     WHERE ")
            buf.Append("      DB_TKYSTA_YMM <= ? ")
            buf.Append("      AND DB_TKYEND_YMM >= ? )  AS T2 ")
            buf.Append(" WHERE DB_COD1XX_KBN = ? ")
            buf.Append("   AND DB_COD1XX_COD = T2.DB_JKHWI_KBN ")
            buf.Append("   GROUP BY DB_TNI_TNK ")
            buf.Append("   ORDER BY DB_TNI_TNK ")

            Return buf.ToString()

        End Function

        ''' <summary>
        ''' 地域区分別の地域費単価マスタ検索SQL作成
        ''' </summary>
        ''' <returns>検索用SQL</returns>
        Private Function CreateFindAFAreaPriceMasterSql() As String

            ' Differs from CreateFindAreaPriceMasterSql in two ways: the area class is a bound
            ' value instead of coming from T2HKN01, and the T2HKN03 row itself must be valid in
            ' the month.
            Dim buf As New StringBuilder
            buf.Append("SELECT  ")
            buf.Append(" K02.DB_TIK_KBN, ")
            buf.Append(" K02.DB_JKHWI_KBN, ")
            buf.Append(" K02.DB_TKYSTA_YMM, ")
            buf.Append(" K02.DB_TKYEND_YMM, ")
            buf.Append(" K02.DB_TNI_TNK ")
            buf.Append(" FROM ")
            buf.Append(" T2HKN03 N03, T0TNK02 K02 ")
            buf.Append(" WHERE ")
            ' Placeholder order: service kind, price start bound, price end bound, area class,
            ' insurer number, T2HKN03 start bound, T2HKN03 end bound.
            buf.Append("    N03.DB_SVSSYU_COD = ? ")
            buf.Append("    AND K02.DB_TKYSTA_YMM <= ? ")
            buf.Append("    AND K02.DB_TKYEND_YMM >= ? ")
            buf.Append("    AND K02.DB_TIK_KBN = ? ")
            buf.Append("    AND N03.DB_PWI_BAN = ? ")
            buf.Append("    AND N03.DB_TKYSTA_YMM <= ? ")
            buf.Append("    AND N03.DB_TKYEND_YMM >= ? ")
            buf.Append("    AND N03.DB_JKHWI_KBN = K02.DB_JKHWI_KBN ")

            Return buf.ToString()

        End Function

        ''' <summary>
        ''' 地域区分別の地域費単価マスタのパラメータ設定
        ''' </summary>
        ''' <param name="command">コマンド</param>
        ''' <param name="insuranceNo">施設所在保険者番号</param>
        ''' <param name="sSHokensyaCD">被保険者証保険者番号</param>
        ''' <param name="serviceKindCode">サービス種類コード</param>
        ''' <param name="serviceDate">提供年月</param>
        ''' <param name="areaType">地域区分</param>
        Private Sub SetFindAFAreaPriceMasterParameters(ByRef command As System.Data.IDbCommand, ByVal insuranceNo As String, ByVal sSHokensyaCD As String, _
                                                     ByVal serviceKindCode As String, ByVal serviceDate As String, ByVal areaType As String)
            ' Added in the order of the seven placeholders of CreateFindAFAreaPriceMasterSql; the
            ' parameter names only label the values and play no part in binding.
            command.Parameters.Add(New OleDbParameter("DB_SVSSYU_COD", serviceKindCode))
            command.Parameters.Add(New OleDbParameter("DB_TKYSTA_YMM", serviceDate))
            command.Parameters.Add(New OleDbParameter("DB_TKYEND_YMM", serviceDate))
            command.Parameters.Add(New OleDbParameter("DB_TIK_KBN", areaType))
            ' An empty or "000000" cardholder insurer number falls back to the six characters from
            ' index 2 of the facility insurer number, so "XX123456" binds "123456". This needs an
            ' insuranceNo of at least eight characters, and sSHokensyaCD must not be Nothing
            ' because Equals is called on it.
            If sSHokensyaCD.Equals(String.Empty) OrElse sSHokensyaCD = "000000" Then
                command.Parameters.Add(New OleDbParameter("DB_PWI_BAN", insuranceNo.Substring(2, 6)))
            Else
                command.Parameters.Add(New OleDbParameter("DB_PWI_BAN", sSHokensyaCD))
            End If
            command.Parameters.Add(New OleDbParameter("DB_TKYSTA_YMM", serviceDate))
            command.Parameters.Add(New OleDbParameter("DB_TKYEND_YMM", serviceDate))
        End Sub
        ''' <summary>
        ''' 地域費単価マスタのパラメータ設定
        ''' </summary>
        ''' <param name="command">コマンド</param>
        ''' <param name="insuranceNo">施設所在保険者番号</param>
        ''' <param name="sSHokensyaCD">被保険者証保険者番号</param>
        ''' <param name="serviceKindCode">サービス種類コード</param>
        ''' <param name="serviceDate">提供年月</param>
        Private Sub SetFindAreaPriceMasterParameters(ByRef command As System.Data.IDbCommand, ByVal insuranceNo As String, ByVal sSHokensyaCD As String, _
                                                     ByVal serviceKindCode As String, ByVal serviceDate As String)
            ' Same fallback as in SetFindAFAreaPriceMasterParameters, but here the insurer number
            ' is added first because it is the first placeholder of its SQL.
            If sSHokensyaCD.Equals(String.Empty) OrElse sSHokensyaCD = "000000" Then
                command.Parameters.Add(New OleDbParameter("DB_PWI_BAN", insuranceNo.Substring(2, 6)))
            Else
                command.Parameters.Add(New OleDbParameter("DB_PWI_BAN", sSHokensyaCD))
            End If

            command.Parameters.Add(New OleDbParameter("DB_SVSSYU_COD", serviceKindCode))
            ' The month is bound four times: first for the price row's period bounds, then for the
            ' T2HKN01 period bounds.
            command.Parameters.Add(New OleDbParameter("DB_TKYSTA_YMM", serviceDate))
            command.Parameters.Add(New OleDbParameter("DB_TKYEND_YMM", serviceDate))
            command.Parameters.Add(New OleDbParameter("DB_TKYSTA_YMM", serviceDate))
            command.Parameters.Add(New OleDbParameter("DB_TKYEND_YMM", serviceDate))
        End Sub
        ''' <summary>
        ''' 最大地域費単価マスタのパラメータ設定
        ''' </summary>
        ''' <param name="command">コマンド</param>
        ''' <param name="areaTypes">地域区分</param>
        Private Sub SetFindMaxUnitPriceMasterParameters(ByRef command As System.Data.IDbCommand, ByVal areaTypes As String)
            command.Parameters.Add(New OleDbParameter("DB_TIK_KBN", areaTypes))
        End Sub
        ''' <summary>
        ''' 地域費単価マスタの組み立て
        ''' </summary>
        ''' <param name="dataReader">データリーダー</param>
        ''' <returns>地域費単価マスタ</returns>
        Private Function AssembleAreaPriceMaster(ByVal dataReader As IDataReader) As Business.Master.TO.AreaPriceMaster

            ' Reads the five columns selected by both single-row queries; every name read here
            ' must appear in the SELECT, or the reader lookup fails.
            Dim vo As New Business.Master.TO.AreaPriceMaster()

            vo.SetAreaTypes(DBUtil.ToStr(dataReader("DB_TIK_KBN")))
            vo.SetPayrollTypeCode(DBUtil.ToStr(dataReader("DB_JKHWI_KBN")))
            vo.SetStartMonth(DBUtil.ToStr(dataReader("DB_TKYSTA_YMM")))
            vo.SetEndMonth(DBUtil.ToStr(dataReader("DB_TKYEND_YMM")))
            vo.SetUnitPrice(DBUtil.ToInt(dataReader("DB_TNI_TNK")))

            Return vo

        End Function

        ''' <summary>
        ''' 地域費単価マスタのパラメータ設定
        ''' </summary>
        ''' <param name="command">コマンド</param>
        ''' <param name="areaTypes">地域区分</param>
        ''' <param name="startYM">開始年月</param>
        Private Sub SetFindAllAreaPriceMasterParameters(ByRef command As System.Data.IDbCommand, ByVal areaTypes As String _
                                                        , ByVal startYM As String, ByVal code As String)
            Dim tmpStartYM As String = startYM
            ' Binds the area class, then the month twice for the derived table's start and end
            ' bounds, then the code-master class, matching the placeholders from first to last.
            command.Parameters.Add(New OleDbParameter("DB_TIK_KBN", areaTypes))
            command.Parameters.Add(New OleDbParameter("DB_TKYSTA_YMM", tmpStartYM))
            command.Parameters.Add(New OleDbParameter("DB_TKYEND_YMM", tmpStartYM))
            command.Parameters.Add(New OleDbParameter("DB_COD1XX_KBN", code))
        End Sub
        ''' <summary>
        ''' 地域費単価マスタのパラメータ設定
        ''' </summary>
        ''' <param name="command">コマンド</param>
        ''' <param name="code">コードマスタ</param>
        ''' <param name="startYM">開始年月</param>
        Private Sub SetFindAreaPriceMasters(ByRef command As System.Data.IDbCommand _
                                           , ByVal code As String _
                                           , ByVal startYM As String)
            Dim tmpStartYM As String = startYM
            ' The month twice, then the code class, matching the three placeholders of
            ' CreateFindAreaPriceMasterListSql.
            command.Parameters.Add(New OleDbParameter("DB_TKYSTA_YMM", tmpStartYM))
            command.Parameters.Add(New OleDbParameter("DB_TKYEND_YMM", tmpStartYM))
            command.Parameters.Add(New OleDbParameter("DB_COD1XX_KBN", code))

        End Sub
        ''' <summary>
        ''' 最大地域費単価マスタの組み立て
        ''' </summary>
        ''' <param name="dataReader">データリーダー</param>
        ''' <returns>地域費単価マスタ</returns>
        Private Function AssembleMaxUnitPriceMaster(ByVal dataReader As IDataReader) As Business.Master.TO.AreaPriceMaster

            ' Start and end months are left unset because the grouped query spans all periods and
            ' does not select them.
            Dim vo As New Business.Master.TO.AreaPriceMaster()

            vo.SetAreaTypes(DBUtil.ToStr(dataReader("DB_TIK_KBN")))
            vo.SetPayrollTypeCode(DBUtil.ToStr(dataReader("DB_JKHWI_KBN")))
            vo.SetUnitPrice(DBUtil.ToInt(dataReader("DB_TNI_TNK")))

            Return vo

        End Function
        ''' <summary>
        ''' 地域費単価マスタの組み立て
        ''' </summary>
        ''' <param name="dataReader">データリーダー</param>
        ''' <returns>地域費単価マスタ</returns>
        Private Function AssembleAllAreaPriceMaster(ByVal dataReader As IDataReader) As Business.Master.TO.AreaPriceMaster

            Dim vo As New Business.Master.TO.AreaPriceMaster()

            vo.SetAreaTypes(DBUtil.ToStr(dataReader("DB_TIK_KBN")))
            ' The payroll type code comes from the code-master column, which the join makes equal
            ' to the price row's DB_JKHWI_KBN; the name comes from the same code-master row.
            vo.SetPayrollTypeCode(DBUtil.ToStr(dataReader("DB_COD1XX_COD")))
            vo.SetUnitPrice(DBUtil.ToInt(dataReader("DB_TNI_TNK")))
            vo.SetPayrollTypeName(DBUtil.ToStr(dataReader("DB_COD1NAMXX_KNJ")))

            Return vo

        End Function

        ''' <summary>
        ''' 地域費単価マスタの組み立て
        ''' </summary>
        ''' <param name="dataReader">データリーダー</param>
        ''' <returns>地域費単価マスタ</returns>
        Private Function AssembleAreaPriceMasterList(ByVal dataReader As IDataReader) As Business.Master.TO.AreaPriceMaster

            ' Only the unit price is filled in, since it is the one column that query returns.
            Dim vo As New Business.Master.TO.AreaPriceMaster()

            vo.SetUnitPrice(DBUtil.ToInt(dataReader("DB_TNI_TNK")))

            Return vo

        End Function

    End Class
End Namespace
