' Answers limit-unit lookups for service kinds under the division pay limit, from a list that one
' shared instance loads from the database on first use. GetExternalServiceUnitage first makes sure
' the list is loaded, then scans it in order. It looks for a row whose service kind and care state
' match and whose start and end months enclose the target month. The first matching row wins, and
' 0 is returned when none matches.
Imports Solratra.Zalvaria.Jigyosyo.Util.Logger
Imports Solratra.Zalvaria.Jigyosyo.Util.Resource
Imports Solratra.Zalvaria.Jigyosyo.DAO
Imports Solratra.Zalvaria.Jigyosyo.Business.ControlMaster.TO
Imports Solratra.Zalvaria.Jigyosyo.Business.ControlMaster.DAO

''' <summary>
''' 	（区分支給限度対象）外部サービス種類別利用支給限度額マスタを管理するクラス
''' </summary>
Public Class ExternalServiceKindPayLimitMaster

    Private cachedExternalPayLimits As IList

    ''' <summary>
    ''' コンストラクタ
    ''' </summary>
    ''' <remarks>シングルトンパターンの為、外部クラスからはコンストラクタを呼び出せない</remarks>
    Private Sub New()
        ' An empty list marks the cache as not yet loaded; SetCachedExternalServiceKindPayLimits
        ' tests Count for exactly this.
        cachedExternalPayLimits = New ArrayList
    End Sub

    ''' <summary>
    ''' インスタンス返却メソッド
    ''' </summary>
    ''' <returns>ExternalServiceKindPayLimitMasterクラスのインスタンス</returns>
    ''' <remarks>唯一のインスタンスを返却する</remarks>
    Public Shared Function GetInstance() As ExternalServiceKindPayLimitMaster
        Return singleton
    End Function

    ''' <summary>
    ''' シングルトンインスタンス用変数
    ''' </summary>
    ''' <remarks>唯一のインスタンスを作成する</remarks>
    Private Shared singleton As New ExternalServiceKindPayLimitMaster


    ''' <summary>
    ''' 外部サービス種類別利用支給限度額マスタを取得（区分支給限度額設定のみ）
    ''' </summary>
    ''' <param name="serviceKindCode">サービス種類コード</param>
    ''' <param name="careStateCode">状態区分</param>
    ''' <param name="yyyymm">対象年月</param>
    ''' <returns>外部サービス種類別利用支給限度額マスタ</returns>
    Public Function GetExternalServiceUnitage(ByVal serviceKindCode As String, _
                                              ByVal careStateCode As String, _
                                              ByVal yyyymm As String) As Integer

        ' Must run before the loop, since the loop reads only the cached list.
        SetCachedExternalServiceKindPayLimits()
        For Each epl As ExternalServiceKindPayLimit In cachedExternalPayLimits
            ' Bounds are inclusive and months compare as strings, which works as a range check
            ' only when all months have the same digit layout; for example, start "201904", end
            ' "202103" and target "202010" match because both comparisons hold.
            If epl.GetServiceKindCode.Equals(serviceKindCode) AndAlso _
               epl.GetCareStateCode.Equals(careStateCode) AndAlso _
               epl.GetStartMonth.CompareTo(yyyymm) <= 0 AndAlso _
               epl.GetEndMonth.CompareTo(yyyymm) >= 0 Then
                Return epl.GetLimitUnitage
            End If
        Next
        ' No matching row gives 0, which callers cannot tell apart from a stored limit of zero.
        Return 0

    End Function

    ''' <summary>
    ''' キャッシュテーブルがなければ、設定する
    ''' </summary>
    Private Sub SetCachedExternalServiceKindPayLimits()
        ' If the DAO returned no rows, Count stays 0 and every later call queries the database
        ' again.
        If cachedExternalPayLimits.Count > 0 Then
            Return
        End If

        Dim conn As IDbConnection

        conn = ConnectionFactory.GetOpenConnection()
        Try
            Dim dao As IExternalServiceKindPayLimitMasterDAO = ControlMasterDAOFactory.GetExternalServiceKindPayLimitMasterDAO()
            ' The whole field is replaced by the DAO's list rather than filled in place.
            cachedExternalPayLimits = dao.FindAllExternalServiceKindPayLimit(conn)
        Catch dae As DAOException
            ' DAOException and BusinessException are rethrown as they are; only other exceptions
            ' are logged and wrapped.
            Throw dae
        Catch bse As BusinessException
            Throw bse
        Catch ex As Exception
            '全ての例外はシステムエラーへ
            LogUtil.WriteLog(ex)
            Throw New BusinessException(ErrorMessageResource.GetInstance.GetMessage("BSN001"), ex)
        Finally
            If conn IsNot Nothing Then
                conn.Close()
            End If
        End Try

    End Sub

End Class
