Imports System.Data.OleDb
Imports Xunit
Imports Solratra.Zalvaria.Jigyosyo.DAO
Imports Solratra.Zalvaria.Jigyosyo.Util.Resource

' The database the program opens (testroot/Db/ebisu.mdb, made by build/Database.targets) through
' ConnectionFactory and the Jet/OleDb stand-in, with SQL copied from the program's DAOs.
' Test rows use kind codes and numbers no seed row has; what a test writes is rolled back or
' deleted again.
<Collection("Database")>
Public Class JetDatabaseTests

    Private Shared Function Param(ByVal command As IDbCommand, ByVal name As String, ByVal value As Object) As IDbCommand
        command.Parameters.Add(New OleDbParameter(name, value))
        Return command
    End Function

    Private Shared Function Execute(ByVal tx As IDbTransaction, ByVal sql As String, ByVal ParamArray values() As Object) As Integer
        Dim command As IDbCommand = tx.Connection.CreateCommand()
        command.Transaction = tx
        command.CommandText = sql
        For Each v As Object In values
            Param(command, "P", v)
        Next
        Return command.ExecuteNonQuery()
    End Function

    <Fact>
    Public Sub OpeningAMissingDatabaseFileThrowsDao001()
        Assert.False(IO.File.Exists(ConnectionFactory.GetDBForTryPath().Replace("\"c, "/"c)), "testroot has no trial database")
        Dim ex As DAOException = Assert.Throws(Of DAOException)(Function() ConnectionFactory.GetTryOpenConnection())
        Assert.Equal(ErrorMessageResource.GetInstance.GetMessage("DAO001"), ex.Message)
        Assert.IsType(Of OleDbException)(ex.InnerException)
    End Sub

    ' The code lists of the new database (db/seed.sql) through CodeNameMaster and Code1NameMasterDAO.
    <Fact>
    Public Sub CodeNameMasterReadsTheCodeListsOfTheDatabase()
        Dim names As New List(Of String)
        For Each item As Solratra.Zalvaria.Jigyosyo.Business.ControlMaster.TO.CodeName In Solratra.Zalvaria.Jigyosyo.Business.ControlMaster.CodeNameMaster.GetInstance().GetGenderTypes()
            names.Add(item.GetCode() & ":" & item.GetName())
        Next
        Assert.Equal(New String() {"1:男", "2:女"}, names.ToArray())
    End Sub

    ' CareSupportSearchConditionPreventionCommand: the aliases named again after the comma list
    ' are the join of T1MST01 and T1MST04; the parameters bind by position whatever their names.
    <Fact>
    Public Sub AliasesJoinedAfterTheCommaListJoinTheirTables()
        Dim con As IDbConnection = ConnectionFactory.GetOpenConnection()
        Dim tx As IDbTransaction = con.BeginTransaction()
        Try
            Dim insert01 As String = "INSERT INTO T1MST01 (DB_SVSSYU_COD, DB_SVSKMK_COD, DB_TKYSTA_YMD, DB_TKYEND_YMD, DB_MSTTNU_KBN) VALUES (?, ?, ?, ?, ?)"
            Dim insert04 As String = "INSERT INTO T1MST04 (DB_SVSSYU_COD, DB_SVSKMK_COD, DB_TKYSTA_YMD, DB_TKYEND_YMD, DB_MSTTNU_KBN, DB_SNT_SUU) VALUES (?, ?, ?, ?, ?, ?)"
            Execute(tx, insert01, "Z1", "1111", "20090401", "99991231", "0")
            Execute(tx, insert01, "Z1", "2222", "20090401", "99991231", "0")
            Execute(tx, insert04, "Z1", "1111", "20090401", "99991231", "0", "01")
            Execute(tx, insert04, "Z1", "2222", "20090401", "99991231", "0", "13")

            Dim command As IDbCommand = tx.Connection.CreateCommand()
            command.Transaction = tx
            command.CommandText = "SELECT M01.* FROM T1MST01 M01, T1MST04 M04, M01 INNER JOIN M04 ON ( M01.DB_SVSSYU_COD = M04.DB_SVSSYU_COD AND M01.DB_SVSKMK_COD = M04.DB_SVSKMK_COD AND M01.DB_MSTTNU_KBN = M04.DB_MSTTNU_KBN ) WHERE M01.DB_SVSSYU_COD = ? AND (M01.DB_TKYSTA_YMD <= ? AND M01.DB_TKYEND_YMD >= ? ) AND (M04.DB_TKYSTA_YMD <= ? AND M04.DB_TKYEND_YMD >= ? ) AND M04.DB_SNT_SUU NOT IN ('13','15')"
            Param(command, "M01.DB_SVSSYU_COD", "z1")
            Param(command, "M01.DB_TKYSTA_YMD", "20100401")
            Param(command, "M01.DB_TKYSTA_END", "20100401")
            Param(command, "M04.DB_TKYSTA_YMD", "20100401")
            Param(command, "M04.DB_TKYSTA_END", "20100401")
            Param(command, "SURPLUS", "unused")
            Dim items As New List(Of String)
            Dim reader As IDataReader = command.ExecuteReader()
            While reader.Read()
                items.Add(DBUtil.ToStr(reader("DB_SVSKMK_COD")))
            End While
            reader.Close()
            Assert.Equal(New String() {"1111"}, items.ToArray())
        Finally
            tx.Rollback()
            con.Close()
        End Try
    End Sub

    ' CreationInfoDAO.CreateFindUserSql (its shape) and CreateFindUserAddressSql: IIF(IsNull(..)) over
    ' a LEFT JOIN of derived tables, and '00' + column joining text.
    <Fact>
    Public Sub IsNullIifAndTextPlusWorkAsInJet()
        Dim con As IDbConnection = ConnectionFactory.GetOpenConnection()
        Dim tx As IDbTransaction = con.BeginTransaction()
        Try
            Execute(tx, "INSERT INTO T2RYS01 ( DB_HHS_BAN, DB_PWI_BAN, DB_SEQ_BAN, DB_FGN_KNA, DB_NAM_KNJ) VALUES (?, ?, ?, ?, ?)", "Z000000001", "009901", 990001, "ｱ", "甲")
            Execute(tx, "INSERT INTO T2RYS01 ( DB_HHS_BAN, DB_PWI_BAN, DB_SEQ_BAN, DB_FGN_KNA, DB_NAM_KNJ) VALUES (?, ?, ?, ?, ?)", "Z000000002", "009901", 990002, "ｲ", "乙")
            Execute(tx, "INSERT INTO T3KHN01 ( DB_JGS_BAN, DB_SVSTKY_YMM, DB_SKYYMMJUN_BAN, DB_YSK_BAN, DB_HHS_BAN, DB_PWI_BAN) VALUES (?, ?, ?, ?, ?, ?)", "Z999999999", "201004", "01", "02", "Z000000002", "009901")
            Execute(tx, "INSERT INTO T2RYS08 ( DB_SEQ_BAN, DB_TKYSTA_YMM, DB_TKYEND_YMM, DB_SSPWI_BAN) VALUES (?, ?, ?, ?)", 990001, "200904", "999912", "9901")

            Dim command As IDbCommand = tx.Connection.CreateCommand()
            command.Transaction = tx
            command.CommandText = "SELECT RYS.DB_HHS_BAN, RYS.DB_PWI_BAN, IIF(IsNull(MSS.DB_HHS_BAN) = True, '0', '1') AS DB_MAK_COD FROM (SELECT DISTINCT RYS1.DB_HHS_BAN, RYS1.DB_PWI_BAN, RYS1.DB_SEQ_BAN FROM T2RYS01 AS RYS1 WHERE RYS1.DB_PWI_BAN = ?) AS RYS, ( SELECT DISTINCT KHN2.DB_JGS_BAN, KHN2.DB_HHS_BAN, KHN2.DB_PWI_BAN FROM T3KHN01 AS KHN2 WHERE KHN2.DB_SVSTKY_YMM = ? ) AS MSS, RYS LEFT JOIN MSS ON (RYS.DB_HHS_BAN = MSS.DB_HHS_BAN AND RYS.DB_PWI_BAN = MSS.DB_PWI_BAN ) ORDER BY RYS.DB_HHS_BAN, RYS.DB_PWI_BAN"
            Param(command, "RYS1.DB_PWI_BAN", "009901")
            Param(command, "KHN2.DB_SVSTKY_YMM", "201004")
            Dim made As New List(Of String)
            Dim reader As IDataReader = command.ExecuteReader()
            While reader.Read()
                made.Add(DBUtil.ToStr(reader("DB_HHS_BAN")) & ":" & DBUtil.ToStr(reader("DB_MAK_COD")))
            End While
            reader.Close()
            Assert.Equal(New String() {"Z000000001:0", "Z000000002:1"}, made.ToArray())

            command.Parameters.Clear()
            command.CommandText = "SELECT R08.DB_SSPWI_BAN FROM T2RYS01 AS R01, T2RYS08 AS R08 WHERE R08.DB_SEQ_BAN = ? AND '00'+R08.DB_SSPWI_BAN <> R01.DB_PWI_BAN AND R08.DB_SEQ_BAN = R01.DB_SEQ_BAN"
            Param(command, "DB_SEQ_BAN", 990001)
            reader = command.ExecuteReader()
            ' '00' + '9901' is '009901', the user's own insurer: no row
            Assert.False(reader.Read())
            reader.Close()
        Finally
            tx.Rollback()
            con.Close()
        End Try
    End Sub

    ' EnterpriseServiceDAO.CreateFindOfficeEnterpriseServicesSql reads "T05.DB_SVSSYU_COD": Jet names
    ' the columns that SELECT * gives twice "alias.column". MID as in CreateFindFoodResidentCostsSql.
    <Fact>
    Public Sub DuplicatedColumnsOfSelectStarAreNamedWithTheirAlias()
        Dim con As IDbConnection = ConnectionFactory.GetOpenConnection()
        Dim tx As IDbTransaction = con.BeginTransaction()
        Try
            Execute(tx, "INSERT INTO T1MST05 ( DB_PWI_BAN, DB_SVSSYU_COD, DB_SVSKMK_COD, DB_TKYSTA_YMD, DB_TKYEND_YMD, DB_SJGSARAKSN_KBN) VALUES (?, ?, ?, ?, ?, ?)", "009901", "Z5", "ZZ1101", "20090401", "99991231", "2")
            Execute(tx, "INSERT INTO T2JGY02 ( DB_JGS_BAN, DB_SVSSYU_COD, DB_TKYSTA_YMM, DB_TKYEND_YMM, DB_SJGSARAKSN_KBN) VALUES (?, ?, ?, ?, ?)", "Z999999999", "Z5", "200904", "999912", "1")
            Dim command As IDbCommand = tx.Connection.CreateCommand()
            command.Transaction = tx
            command.CommandText = "SELECT * FROM T1MST05 T05, T2JGY02 Y02 WHERE T05.DB_PWI_BAN = ? AND T05.DB_SVSSYU_COD = ? AND Y02.DB_JGS_BAN = ? AND T05.DB_SVSSYU_COD = Y02.DB_SVSSYU_COD AND MID(T05.DB_SVSKMK_COD, 3, 2) = ?"
            Param(command, "DB_PWI_BAN", "009901")
            Param(command, "DB_SVSSYU_COD", "Z5")
            Param(command, "DB_JGS_BAN", "Z999999999")
            Param(command, "DB_SVSKMK_COD", "11")
            Dim reader As IDataReader = command.ExecuteReader(CommandBehavior.SingleResult)
            Assert.True(reader.Read())
            Assert.Equal("Z5", reader("T05.DB_SVSSYU_COD"))
            Assert.Equal("2", reader("T05.DB_SJGSARAKSN_KBN"))
            Assert.Equal("1", reader("Y02.DB_SJGSARAKSN_KBN"))
            Assert.Equal("ZZ1101", reader("DB_SVSKMK_COD"))
            reader.Close()
        Finally
            tx.Rollback()
            con.Close()
        End Try
    End Sub

    ' CareServiceMasterDAO.CreateDeleteCareServicesSql: the SELECT * INTO / DROP / ALTER TABLE ADD
    ' PRIMARY KEY rebuild keeps the rows of kinds 59 and 81 and the key; rolled back, nothing changed.
    <Fact>
    Public Sub RebuildingATableKeepsTheChosenRowsAndRollsBack()
        Dim rebuild() As String = {
            "SELECT * INTO T1MST01TEMP FROM T1MST01 WHERE DB_SVSSYU_COD IN ('59', '81') ",
            "DROP TABLE T1MST01",
            "SELECT * INTO T1MST01 FROM T1MST01TEMP",
            "ALTER TABLE T1MST01 ADD PRIMARY KEY (DB_SVSSYU_COD,DB_SVSKMK_COD,DB_TKYSTA_YMD,DB_MSTTNU_KBN)",
            "DROP TABLE T1MST01TEMP"}
        Dim insert01 As String = "INSERT INTO T1MST01 (DB_SVSSYU_COD, DB_SVSKMK_COD, DB_TKYSTA_YMD, DB_TKYEND_YMD, DB_MSTTNU_KBN) VALUES (?, ?, ?, ?, ?)"
        Dim count As String = "SELECT COUNT(*) FROM T1MST01 WHERE DB_SVSSYU_COD IN ('59', 'Z1')"
        Dim con As IDbConnection = ConnectionFactory.GetOpenConnection()
        Dim before As Integer
        Dim command As IDbCommand = con.CreateCommand()
        command.CommandText = count
        Dim reader As IDataReader = command.ExecuteReader()
        reader.Read()
        before = reader.GetInt32(0)
        reader.Close()

        Dim tx As IDbTransaction = con.BeginTransaction()
        Try
            Execute(tx, insert01, "59", "Z001", "20090401", "99991231", "0")
            Execute(tx, insert01, "Z1", "Z001", "20090401", "99991231", "0")
            Dim cmdTemp As IDbCommand = tx.Connection.CreateCommand()
            cmdTemp.Transaction = tx
            For Each sql As String In rebuild
                cmdTemp.CommandText = sql
                cmdTemp.ExecuteNonQuery()
            Next
            cmdTemp.CommandText = "SELECT DB_SVSSYU_COD FROM T1MST01 WHERE DB_SVSKMK_COD = 'Z001'"
            reader = cmdTemp.ExecuteReader()
            Assert.True(reader.Read())
            Assert.Equal("59", reader("DB_SVSSYU_COD"))
            Assert.False(reader.Read())
            reader.Close()
            Dim dup As OleDbException = Assert.Throws(Of OleDbException)(Function() Execute(tx, insert01, "59", "Z001", "20090401", "99991231", "0"))
            Assert.Equal("3022", dup.Errors(0).SQLState)
        Finally
            tx.Rollback()
        End Try
        command.CommandText = count
        reader = command.ExecuteReader()
        reader.Read()
        Assert.Equal(before, reader.GetInt32(0))
        reader.Close()
        con.Close()
    End Sub

    ' OfficeLedgerDAO.InsertOfficeServices tells a duplicate period by SQLState "3022";
    ' MDBUpdateDAO.UpdateMDB skips a statement that fails with -2147467259 and stops on others.
    <Fact>
    Public Sub DuplicateKeyGivesJetErrorCodeAndSqlState()
        Dim insert As String = "INSERT INTO T2JGY02 ( DB_JGS_BAN, DB_SVSSYU_COD, DB_TKYSTA_YMM, DB_TKYEND_YMM, DB_SVSSYUKBN_COD, DB_WBK_PER, DB_TIK_KBN, DB_TBTIKKSNX_FLG, DB_SKHKJNHIY_GAK, DB_REUKJNHIY_GAK, DB_RESKJNHIY_GAK, DB_REPKJNHIY_GAK, DB_REMKJNHIY_GAK, DB_SJGSARAKSN_KBN, DB_SJGSSCLKSN_KBN, DB_TKTJGSKSN_KBN, DB_SWC_KBN, DB_SYOGUKSN_KBN, DB_Shin1, DB_Shin2, DB_Shin3) VALUES (?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?)"
        Dim values() As Object = {"Z999999999", "Z2", "200904", "999912", "1", 90, "1", "0", 0, 0, 0, 0, 0, DBNull.Value, DBNull.Value, DBNull.Value, DBNull.Value, DBNull.Value, DBNull.Value, DBNull.Value, DBNull.Value}
        Dim con As IDbConnection = ConnectionFactory.GetOpenConnection()
        Dim tx As IDbTransaction = con.BeginTransaction()
        Try
            Assert.Equal(1, Execute(tx, insert, values))
            Dim dup As OleDbException = Assert.Throws(Of OleDbException)(Function() Execute(tx, insert, values))
            Assert.Equal(-2147467259, dup.ErrorCode)
            Assert.Equal("3022", dup.Errors(0).SQLState)
            Dim missing As OleDbException = Assert.Throws(Of OleDbException)(Function() Execute(tx, "DROP TABLE T9NOSUCH"))
            Assert.NotEqual(-2147467259, missing.ErrorCode)
        Finally
            tx.Rollback()
            con.Close()
        End Try
    End Sub

    ' A rolled-back insert is not in the file; CareServiceMasterDAO.FindCareServiceMasterTry fills
    ' a DataSet through OleDbDataAdapter with the connection ConnectionFactory made.
    <Fact>
    Public Sub RolledBackRowsAreGoneAndDataAdapterFillsTheDataSet()
        Dim insert As String = "INSERT INTO T9MST02 ( DB_SVSSYU_COD, DB_SVSKMK_COD, DB_TKYSTA_YMD, DB_TKYEND_YMD, DB_SMENAM_KNJ, DB_GSI_TNI) VALUES (?, ?, ?, ?, ?, ?)"
        Dim con As IDbConnection = ConnectionFactory.GetOpenConnection()
        Try
            Dim tx As IDbTransaction = con.BeginTransaction()
            Execute(tx, insert, "Z3", "0001", "20090401", "99991231", "消える行", 10)
            tx.Rollback()
            tx = con.BeginTransaction()
            Execute(tx, insert, "Z3", "0002", "20090401", "99991231", "残る行", 20)
            tx.Commit()

            Dim data As New DataSet()
            Dim adapter As New OleDbDataAdapter("SELECT * FROM T9MST02 WHERE DB_SVSSYU_COD = 'z3'", DirectCast(con, OleDbConnection))
            Dim builder As New OleDbCommandBuilder(adapter)
            adapter.Fill(data, "TTMST02")
            adapter.Dispose()
            Dim table As DataTable = data.Tables("TTMST02")
            Assert.Equal(23, table.Columns.Count)
            Assert.Equal("DB_SVSSYU_COD", table.Columns(0).ColumnName)
            Assert.Equal(1, table.Rows.Count)
            Assert.Equal("0002", table.Rows(0).Item(1))
            Assert.Equal("残る行", table.Rows(0).Item("DB_SMENAM_KNJ"))
            Assert.Equal(20L, CLng(table.Rows(0).Item(5)))
        Finally
            Dim tx As IDbTransaction = con.BeginTransaction()
            Execute(tx, "DELETE FROM T9MST02 WHERE DB_SVSSYU_COD = ?", "Z3")
            tx.Commit()
            con.Close()
        End Try
    End Sub

End Class
