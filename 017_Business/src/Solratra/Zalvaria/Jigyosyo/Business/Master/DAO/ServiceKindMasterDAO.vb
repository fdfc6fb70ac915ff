' Reads the service kind master table T0CTR01 and turns each row into a ServiceKind object.
' Callers reach it through a shared singleton that holds no per-call state. Each public finder
' builds a fixed SQL string, runs it on the caller's connection, and maps each row through
' AssembleServiceKind. The two finders differ only in their WHERE clause, and both sort by kind
' code and then by start month, newest first. An OleDbException is logged together with the SQL
' text and rethrown as a DAOException; other exception types pass through unchanged.
Imports System.Data.OleDb
Imports System.Text
Imports Solratra.Zalvaria.Jigyosyo.Business.Master.TO
Imports Solratra.Zalvaria.Jigyosyo.DAO
Imports Solratra.Zalvaria.Jigyosyo.Util.Logger
Imports Solratra.Zalvaria.Jigyosyo.Util.Resource

Namespace Solratra.Zalvaria.Jigyosyo.Business.Master.DAO

    ''' --------------------------------------------------------------------------
    ''' <summary>
    ''' サービス種類マスタのDAOクラス
    ''' </summary>
    ''' 
    ''' --------------------------------------------------------------------------
    Public Class ServiceKindMasterDAO
        Implements IServiceKindMasterDAO

        '自クラスのインスタンス
        Private Shared singleton As New ServiceKindMasterDAO()

        ''' 
        ''' <summary>
        '''   唯一のインスタンスを返す
        ''' </summary>
        ''' <returns>唯一のインスタンス</returns>
        ''' 
        Public Shared Function GetInstance() As ServiceKindMasterDAO
            ' The instance is created once when the type is first used, and the private
            ' constructor prevents any other instance. Because the class has no instance fields,
            ' concurrent callers share nothing except their own connections.
            Return singleton
        End Function

        ''' 
        ''' <summary>
        '''  コンストラクタ
        ''' </summary>
        ''' 
        Private Sub New()
        End Sub

        ''' 
        ''' <summary>
        ''' サービス種類マスタの全データを取得する
        ''' </summary>
        ''' <returns>全データ</returns>
        ''' 
        Public Function FindAllServiceKinds(ByRef con As System.Data.IDbConnection) As System.Collections.IList Implements IServiceKindMasterDAO.FindAllServiceKinds
            ' The SQL is built before Try so the Catch block can log the exact text that failed.
            Dim sql As String = CreateFindAllServiceKindsSql()
            Try
                ' Using disposes the command and reader even when ExecuteReader or mapping throws.
                ' The connection itself is neither opened nor closed here, so the caller must pass
                ' one that is already open and keep ownership of it.
                Using command As IDbCommand = con.CreateCommand()
                command.CommandText = sql
                command.Connection = con
                Using reader As IDataReader = command.ExecuteReader()

                ' A table with no rows yields an empty ArrayList, never Nothing.
                Dim al As New ArrayList
                While reader.Read()
                    al.Add(AssembleServiceKind(reader))
                End While

                ' The reader is closed explicitly before returning; leaving the Using block
                ' disposes it again, which does no harm.
                reader.Close()

                Return al
                End Using
                End Using
            Catch ex As OleDbException
                ' The log entry pairs the exception with the SQL text.
                LogUtil.WriteLog(ex, sql)
                ' The OleDb error is kept as the inner exception, so the caller sees only
                ' DAOException but the provider's detail is not lost.
                Throw New DAOException(ErrorMessageResource.GetInstance.GetMessage("DAO002"), ex)
            End Try
        End Function

        ''' 
        ''' <summary>
        ''' サービス種類区分が4のデータを取得する
        ''' </summary>
        ''' <returns>該当データ</returns>
        ''' 
        Public Function FindSOServiceKinds(ByRef con As System.Data.IDbConnection) As System.Collections.IList Implements IServiceKindMasterDAO.FindSOServiceKinds
            ' Same flow as FindAllServiceKinds; only the SQL string differs.
            Dim sql As String = CreateFindSOServiceKindsSql()
            Try
                Using command As IDbCommand = con.CreateCommand()
                command.CommandText = sql
                command.Connection = con
                Using reader As IDataReader = command.ExecuteReader()

                Dim al As New ArrayList
                While reader.Read()
                    al.Add(AssembleServiceKind(reader))
                End While

                reader.Close()

                Return al
                End Using
                End Using
            Catch ex As OleDbException
                LogUtil.WriteLog(ex, sql)
                Throw New DAOException(ErrorMessageResource.GetInstance.GetMessage("DAO002"), ex)
            End Try
        End Function


        ''' 
        ''' <summary>
        ''' サービス種類マスタの全データを取得するためのSQLを返す
        ''' </summary>
        ''' <returns>SQL</returns>
        ''' 
        Private Function CreateFindAllServiceKindsSql() As String
            Dim sql As New StringBuilder()
            ' SELECT * returns every column, and AssembleServiceKind reads each one by name. Every
            ' column name it uses must exist in T0CTR01, or the lookup for that name fails on the
            ' first row.
            sql.Append("SELECT * FROM T0CTR01 ")
            ' Within one kind code, rows come newest first. For example, rows starting 202104 and
            ' 201904 for the same code come back with the 202104 row first, so a caller taking the
            ' first match per code gets the latest period.
            sql.Append("ORDER BY DB_SVSSYU_COD, DB_TKYSTA_YMM DESC")
            Return sql.ToString()
        End Function

        ''' 
        ''' <summary>
        ''' サービス種類区分が4のデータを取得するためのSQLを返す
        ''' </summary>
        ''' <returns>SQL</returns>
        ''' 
        Private Function CreateFindSOServiceKindsSql() As String
            Dim sql As New StringBuilder()
            sql.Append("SELECT * FROM T0CTR01 ")
            ' '4' is the same code AssembleServiceKind maps to SPECIALIST_ORGANIZATION, so every
            ' item this query returns has that ServiceType.
            sql.Append("WHERE DB_SVSSYUKBN_COD = '4' ")
            sql.Append("ORDER BY DB_SVSSYU_COD, DB_TKYSTA_YMM DESC")
            Return sql.ToString()
        End Function


        ''' 
        ''' <summary>
        ''' DataReaderからTOを生成して返す
        ''' </summary>
        ''' <param name="dataReader">DataReader</param>
        ''' <returns>TO</returns>
        ''' 
        Private Function AssembleServiceKind(ByVal dataReader As IDataReader) As ServiceKind
            '種別
            Dim serviceTypeString As String = DBUtil.ToStr(dataReader.Item("DB_SVSSYUKBN_COD"))
            ' The type starts at 0 and is changed only for the codes "1" to "4". Any other value,
            ' including a blank, leaves 0, which is not one of the members assigned below.
            Dim svcType As ServiceType = 0
            If serviceTypeString = "1" Then
                svcType = ServiceType.CARE_PREVENTION
            ElseIf serviceTypeString = "2" Then
                svcType = ServiceType.NATIONAL_SUPPORT
            ElseIf serviceTypeString = "3" Then
                svcType = ServiceType.CARE_PREVENTION_OFFICE
            ElseIf serviceTypeString = "4" Then
                svcType = ServiceType.SPECIALIST_ORGANIZATION
            End If

            ' Only type, kind code and start month go through the constructor; every other field
            ' is set afterwards with a setter.
            Dim kind As New ServiceKind(svcType, _
                                        DBUtil.ToStr(dataReader.Item("DB_SVSSYU_COD")), _
                                        DBUtil.ToStr(dataReader.Item("DB_TKYSTA_YMM")))
            kind.SetEndMonth(DBUtil.ToStr(dataReader.Item("DB_TKYEND_YMM")))
            kind.SetServiceKindName(DBUtil.ToStr(dataReader.Item("DB_SVSSYURYK_KNJ")))
            kind.SetIdentificationNo(DBUtil.ToStr(dataReader.Item("DB_KKNJHOSKB_BAN")))
            kind.SetSearchConditionCode(DBUtil.ToStr(dataReader.Item("DB_SVSCODSEL_COD")))
            kind.SetDaysPattern(DBUtil.ToStr(dataReader.Item("DB_JITDAYCAL_COD")))
            ' Flag columns become Booleans by exact comparison with "1". Any other stored value,
            ' such as "0" or a blank, gives False. The same rule applies to every .Equals("1")
            ' line below.
            kind.SetInputUnitPrice(DBUtil.ToStr(dataReader.Item("DB_SUMTNK_JKN")).Equals("1"))
            kind.SetInputDiscount(DBUtil.ToStr(dataReader.Item("DB_WBKTNK_JKN")).Equals("1"))
            kind.SetLendWelfareEquipment(DBUtil.ToStr(dataReader.Item("DB_WET_FLG")).Equals("1"))
            kind.SetSummaryPattern(DBUtil.ToStr(dataReader.Item("DB_CALTYP_COD")))
            kind.SetSocialWelfareReduction(DBUtil.ToStr(dataReader.Item("DB_RED_FLG")).Equals("1"))
            kind.SetTokuteiJigyousyo(DBUtil.ToStr(dataReader.Item("DB_TKTJGSKSN_FLG")).Equals("1"))
            kind.SetBaseServiceExpenseRate(DBUtil.ToStr(dataReader.Item("DB_KJNSVSTNI_FLG")).Equals("1"))
            kind.SetFoodResidentCost(DBUtil.ToStr(dataReader.Item("DB_SKHKJH_FLG")).Equals("1"))
            kind.SetBusinessOfficeTypeSpecification(DBUtil.ToStr(dataReader.Item("DB_JGSKBNSIT_FLG")).Equals("1"))
            kind.SetBusinessOfficeTypeStandardCorrespondence(DBUtil.ToStr(dataReader.Item("DB_JGSKBNSDC_FLG")).Equals("1"))
            kind.SetBusinessOfficeTypeEquivalentService(DBUtil.ToStr(dataReader.Item("DB_JGSKBNETS_FLG")).Equals("1"))
            kind.SetBusinessOfficeTypeOthers(DBUtil.ToStr(dataReader.Item("DB_JGSKBNOTS_FLG")).Equals("1"))
            kind.SetBusinessOfficeTypeRegionalSticking(DBUtil.ToStr(dataReader.Item("DB_JGSKBNRLS_FLG")).Equals("1"))
            kind.SetEnterpriseOfficeTypeRegionalSticking(DBUtil.ToStr(dataReader.Item("DB_JGSKBNSGJ_FLG")).Equals("1"))
            ' Type and category columns such as this one and the area unit price type are passed
            ' on as strings, without the "1" test used for flags.
            kind.SetSogoRateGakuType(DBUtil.ToStr(dataReader.Item("DB_SOHTN_KBN")))
            kind.SetAreaUnitPriceType(DBUtil.ToStr(dataReader.Item("DB_TIKTNK_KBN")))
            kind.SetExternalService(DBUtil.ToStr(dataReader.Item("DB_EXTSVSSYU_FLG")).Equals("1"))
            kind.SetExternalServiceKindCode(DBUtil.ToStr(dataReader.Item("DB_EXTSVSSYU_COD")))
            kind.SetSpecialAreaAdder(DBUtil.ToStr(dataReader.Item("DB_TBTIKKSNX_FLG")).Equals("1"))
            '******************** H31.4介護報酬改定対応 ADD START ********************'
            kind.SetAmountKindProvisionLimit(DBUtil.ToStr(dataReader.Item("DB_SYUPRNLMT_FLG")).Equals("1"))
            ' Both this flag and the one below follow the same exact "1" comparison as the flags
            ' above.
            kind.SetHavaOffice(DBUtil.ToStr(dataReader.Item("DB_SJGSKSN_FLG")).Equals("1"))
            kind.SetSyogukaizen(DBUtil.ToStr(dataReader.Item("DB_SYOGUKSN_FLG")).Equals("1"))
            '******************** H31.4介護報酬改定対応 ADD END ********************'
            Return kind
        End Function

    End Class

End Namespace
