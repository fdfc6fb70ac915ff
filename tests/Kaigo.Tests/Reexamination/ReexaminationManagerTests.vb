Imports System.IO
Imports System.Data.OleDb
Imports System.Text
Imports Xunit
Imports Solratra.Zalvaria.Jigyosyo.DAO
Imports Solratra.Zalvaria.Jigyosyo.Util.Info
Imports Solratra.Zalvaria.Jigyosyo.Business.Ledger.MOffice
Imports Solratra.Zalvaria.Jigyosyo.Business.Ledger.MOffice.TO
Imports Solratra.Zalvaria.Jigyosyo.Business.Reexamination
Imports Solratra.Zalvaria.Jigyosyo.Business.Reexamination.TO

Namespace Reexamination

    ''' <summary>
    ''' Re-examination requests and the unit-count notices they start from, through
    ''' ReexaminationManager as ReexaminationController (019) calls it: requests in T3SAI01 under the
    ''' 71B1 claim year (T3INF01) that GetPossibleRegisterClaimNo gives; notices read from the
    ''' transmission software's receive folder ..\kaigo_d\DataRecv\&lt;実請求年月&gt;\.
    ''' </summary>
    <Collection("Database")>
    Public Class ReexaminationManagerTests

        ''' <summary>T3SAI01 as /work/notes/schema_additions/reexamination.sql (until it is in db/schema.sql).</summary>
        Private Const CREATE_T3SAI01 As String = "CREATE TABLE T3SAI01 (DB_JGS_BAN TEXT COLLATE NOCASE, DB_SVSTKY_YMM TEXT COLLATE NOCASE, " & _
            "DB_SKYYMMJUN_BAN INTEGER, DB_PWI_BAN TEXT COLLATE NOCASE, DB_HHS_BAN TEXT COLLATE NOCASE, DB_SVSSYU_COD TEXT COLLATE NOCASE, " & _
            "DB_SVSKMK_COD TEXT COLLATE NOCASE, DB_YSK_BAN TEXT COLLATE NOCASE, DB_MSTTNI_TNI INTEGER, DB_MSTKMK_COD TEXT COLLATE NOCASE, " & _
            "DB_MSTRYU_COD TEXT COLLATE NOCASE, PRIMARY KEY (DB_JGS_BAN, DB_SVSTKY_YMM, DB_SKYYMMJUN_BAN, DB_PWI_BAN, DB_HHS_BAN, DB_SVSSYU_COD, DB_SVSKMK_COD))"

        ''' <summary>
        ''' A request is registered under its untransmitted 71B1 claim year, listed (for its office,
        ''' logged in) with all it keeps (the transmission line is built from it), no longer listed
        ''' once that claim year is transmitted, and removed.
        ''' </summary>
        <Fact>
        Public Sub RegistFindAndRemoveARequest()
            Foundation.UseApplicationDirectory()
            ' Both resources are disposed in reverse order when the block ends, so the office is
            ' logged out before the SavedDatabase is disposed.
            Using saved As New Business.SavedDatabase(), login As New LoginOffice("1310000001")
                ' Creates T3SAI01 only if it is missing, so the test can run again on a database
                ' that already has the table.
                CreateRequestTable()
                ' The only 71B1 claim row of the office, sequence 3 with DB_SKY_YMM "999999"; the
                ' request is expected to be registered under this sequence, which
                ' GetInvoiceYmmSeqNo checks below.
                Execute("INSERT INTO T3INF01 (DB_JGS_BAN, DB_TSY_YMM, DB_SKYYMMJUN_BAN, DB_KKNJHOSKB_BAN, DB_SKY_YMM) VALUES (?, ?, ?, ?, ?)",
                        "1310000001", "201504", 3, "71B1", "999999")
                Dim manager As ReexaminationManager = ReexaminationManager.GetInstance()

                manager.RegistReexamination(NewRequest())

                ' Assert.Single fails unless exactly one request is listed; the checks that follow
                ' confirm that every value NewRequest set comes back unchanged, including those on
                ' the nested detail.
                Dim found As ReexaminationRequest = CType(Assert.Single(manager.GetReexaminations()), ReexaminationRequest)
                Dim detail As UnitageNotificationDetail = found.GetUnitageNotificationDetail()
                Assert.Equal(3, found.GetInvoiceYmmSeqNo())
                Assert.Equal("11", found.GetStyleNo())
                Assert.Equal("1310000001", detail.GetOfficeNo())
                Assert.Equal("00131011", detail.GetInsuranceNo())
                Assert.Equal("H000000001", detail.GetInsuredNo())
                Assert.Equal("201504", detail.GetServiceYM())
                Assert.Equal("11", detail.GetServiceKindCode())
                Assert.Equal("1111", detail.GetServiceItemCode())
                Assert.Equal(450, found.GetRequestUnitage())
                Assert.Equal("01", found.GetRequestTargetItem())
                Assert.Equal("02", found.GetRequestReason())

                ' Giving the 71B1 row a real claim month (201506) must hide the request from the
                ' listing, even though its T3SAI01 row is untouched.
                Execute("UPDATE T3INF01 SET DB_SKY_YMM = ? WHERE DB_JGS_BAN = ? AND DB_KKNJHOSKB_BAN = ?", "201506", "1310000001", "71B1")
                Assert.Empty(manager.GetReexaminations())
                ' Restores "999999", so the request is in the same state as when it was found
                ' before it is removed.
                Execute("UPDATE T3INF01 SET DB_SKY_YMM = ? WHERE DB_JGS_BAN = ? AND DB_KKNJHOSKB_BAN = ?", "999999", "1310000001", "71B1")

                manager.RemoveReexamination(found)

                Assert.Empty(manager.GetReexaminations())
                ' Checks the T3SAI01 row itself is gone, not only that the request is missing from
                ' the listing, which the previous check could not tell apart.
                Assert.Equal(0L, CLng(Scalar("SELECT COUNT(*) FROM T3SAI01")))
            End Using
        End Sub

        ''' <summary>
        ''' A unit-count notice placed in the receive folder (month folder 201505) is listed by its
        ''' header, found by its examination month, and read detail by detail. The claim unitage is
        ''' the office's invoice units for the service claimed in the examination month (a re-claim
        ''' sent a month later does not count); the fixed unitage adds the change in units.
        ''' </summary>
        <Fact>
        Public Sub ReadAUnitageNotificationFromTheReceiveFolder()
            Foundation.UseApplicationDirectory()
            ' kaigo_d sits beside the kaigo path, as the receive folder layout in the class
            ' summary expects.
            Dim kaigoD As String = ApplicationInfo.GetInstance().GetKaigoPath() & "\..\kaigo_d"
            Dim monthFolder As String = kaigoD & "\DataRecv\201505"
            ' Recorded before anything is created, so cleanup removes the whole kaigo_d only if
            ' this test made it, and otherwise only the month folder.
            Dim createdKaigoD As Boolean = Not Directory.Exists(kaigoD)
            Using New Business.SavedDatabase()
                Try
                    Directory.CreateDirectory(monthFolder)
                    ' The fixture is stored as UTF-8 and written to the receive folder as
                    ' Shift_JIS, so the Japanese header and user names are read back as the
                    ' asserts expect.
                    File.WriteAllText(monthFolder & "\ZOUGEN201505.csv", _
                        File.ReadAllText(Application.StartupPath & "\Reexamination\Data\ZOUGEN201505.csv", Encoding.UTF8), _
                        Encoding.GetEncoding("Shift_JIS"))
                    ' Another report received in the same month (a care-plan list, style 7581) is no notice.
                    File.WriteAllText(monthFolder & "\KEIKAKU201505.csv", "2,1,""7581"",""1"",""""" & vbCrLf)
                    ' Claim sequence 1 for service month 201504 is claimed in 201505, the
                    ' examination month, so its invoice units count toward the claim unitage.
                    Execute("INSERT INTO T3INF01 (DB_JGS_BAN, DB_TSY_YMM, DB_SKYYMMJUN_BAN, DB_KKNJHOSKB_BAN, DB_SKY_YMM) VALUES (?, ?, ?, ?, ?)",
                            "1310000001", "201504", 1, "7111", "201505")
                    ' Sequence 2 is claimed a month later, in 201506, so its units must not count.
                    Execute("INSERT INTO T3INF01 (DB_JGS_BAN, DB_TSY_YMM, DB_SKYYMMJUN_BAN, DB_KKNJHOSKB_BAN, DB_SKY_YMM) VALUES (?, ?, ?, ?, ?)",
                            "1310000001", "201504", 2, "7111", "201506")
                    InsertInvoiceDetail(1, "H000000001", 1, 300)
                    InsertInvoiceDetail(1, "H000000001", 2, 200)
                    ' The 400 units are under sequence 2 and are left out; the second detail's
                    ' claim unitage of 0 and fixed unitage of -50 follow the same sum.
                    InsertInvoiceDetail(2, "0000000002", 1, 400)
                    Dim manager As ReexaminationManager = ReexaminationManager.GetInstance()

                    ' The header stays Nothing if the notice is not listed, and the asserts below
                    ' would then fail on a null reference rather than a plain assert.
                    Dim header As UnitageNotificationHeader = Nothing
                    For Each item As UnitageNotificationHeader In manager.GetExaminationYMs()
                        If item.GetFileName().Equals("ZOUGEN201505.csv") Then header = item
                    Next
                    ' The care-plan list with style 7581 sits in the same month folder but must
                    ' not be taken for a notice.
                    Assert.DoesNotContain(manager.GetExaminationYMs().Cast(Of UnitageNotificationHeader)(), Function(h) h.GetFileName().Equals("KEIKAKU201505.csv"))
                    Assert.Equal("201505", header.GetTargetYM())
                    Assert.Equal("201505", header.GetExaminationYM())
                    Assert.Equal("1310000001", header.GetOfficeNo())
                    Assert.Equal("中央ケアセンター", header.GetOfficeName())
                    ' The lookup is by examination month: 201505 finds the notice, and 201504, its
                    ' service month, does not.
                    Assert.Contains(manager.GetUnitageNotificationHeaders("201505").Cast(Of UnitageNotificationHeader)(), Function(h) h.GetFileName().Equals("ZOUGEN201505.csv"))
                    Assert.DoesNotContain(manager.GetUnitageNotificationHeaders("201504").Cast(Of UnitageNotificationHeader)(), Function(h) h.GetFileName().Equals("ZOUGEN201505.csv"))

                    ' Details are read by the target month and file name taken from the header,
                    ' not from literal values.
                    Dim details As IList = manager.GetUnitageNotifications(header.GetTargetYM(), header.GetFileName())
                    Assert.Equal(2, details.Count)
                    Dim first As UnitageNotificationDetail = CType(details(0), UnitageNotificationDetail)
                    Assert.Equal("00131011", first.GetInsuranceNo())
                    Assert.Equal("H000000001", first.GetInsuredNo())
                    Assert.Equal("カイゴ タロウ", first.GetUserName())
                    Assert.Equal("201504", first.GetServiceYM())
                    Assert.Equal("11", first.GetServiceKindCode())
                    Assert.Equal("1111", first.GetServiceItemCode())
                    Assert.Equal("-120", first.GetFluctuationUnitage())
                    Assert.Equal("1310000001", first.GetOfficeNo())
                    Assert.Equal("500", first.GetClaimUnitage())
                    Assert.Equal("380", first.GetFixationUnitage())
                    Dim second As UnitageNotificationDetail = CType(details(1), UnitageNotificationDetail)
                    Assert.Equal("0", second.GetClaimUnitage())
                    Assert.Equal("-50", second.GetFixationUnitage())
                Finally
                    ' Runs even when an assert fails, so no folder is left behind for later tests.
                    Directory.Delete(If(createdKaigoD, kaigoD, monthFolder), True)
                End Try
            End Using
        End Sub

        ''' <summary>The request the screen assembles (AssembleReexamination) for service 11-1111 of 2015/04.</summary>
        Private Shared Function NewRequest() As ReexaminationRequest
            Dim detail As New UnitageNotificationDetail
            detail.SetOfficeNo("1310000001")
            detail.SetInsuranceNo("00131011")
            detail.SetInsuredNo("H000000001")
            detail.SetServiceYM("201504")
            detail.SetServiceKindCode("11")
            detail.SetServiceItemCode("1111")
            Dim request As New ReexaminationRequest
            request.SetInvoiceYmmSeqNo(3)
            request.SetStyleNo("11")
            request.SetUnitageNotificationDetail(detail)
            request.SetRequestUnitage(450)
            request.SetRequestTargetItem("01")
            request.SetRequestReason("02")
            Return request
        End Function

        ''' <summary>
        ''' Adds a T3MEI01 invoice line for office 1310000001, service 11-1111 of 201504 and insurer
        ''' 00131011; seqNo ties the line to the T3INF01 claim row with the same DB_SKYYMMJUN_BAN.
        ''' </summary>
        Private Shared Sub InsertInvoiceDetail(ByVal seqNo As Integer, ByVal insuredNo As String, ByVal lineNo As Integer, ByVal unitage As Integer)
            Execute("INSERT INTO T3MEI01 (DB_JGS_BAN, DB_SVSTKY_YMM, DB_SKYYMMJUN_BAN, DB_YSK_BAN, DB_HHS_BAN, DB_PWI_BAN, DB_MSIJHOJUN_BAN, " & _
                "DB_SVSSYU_COD, DB_SVSKMK_COD, DB_SVS_TNI) VALUES (?, ?, ?, ?, ?, ?, ?, ?, ?, ?)",
                "1310000001", "201504", seqNo, "02", insuredNo, "00131011", lineNo, "11", "1111", unitage)
        End Sub

        Private Shared Sub CreateRequestTable()
            Try
                ' If the table is missing, this probe throws an OleDbException, and only then is
                ' the table created.
                Scalar("SELECT COUNT(*) FROM T3SAI01")
            Catch ex As OleDbException
                Execute(CREATE_T3SAI01)
            End Try
        End Sub

        ''' <summary>
        ''' Each call opens its own connection and closes it in Finally, even when the statement
        ''' fails.
        ''' </summary>
        Private Shared Sub Execute(ByVal sql As String, ByVal ParamArray values() As Object)
            Dim con As IDbConnection = ConnectionFactory.GetOpenConnection()
            Try
                Dim cmd As IDbCommand = con.CreateCommand()
                cmd.CommandText = sql
                For Each value As Object In values
                    ' OleDb binds "?" placeholders by position, so values must be given in the
                    ' same order as the placeholders in sql.
                    cmd.Parameters.Add(New OleDbParameter("?", value))
                Next
                cmd.ExecuteNonQuery()
            Finally
                con.Close()
            End Try
        End Sub

        ''' <summary>An own office in the ledger, logged in; the login is undone on Dispose.</summary>
        Private NotInheritable Class LoginOffice
            Implements IDisposable

            ''' <summary>
            ''' Registers the office as an own office in the ledger and then makes it the login
            ''' office; the office must be registered before it can be logged in.
            ''' </summary>
            Public Sub New(ByVal officeNo As String)
                Dim office As New Office()
                office.SetOfficeNo(officeNo)
                office.SetOfficeName("再審査テスト事業所")
                office.SetOwnOffice(True)
                OfficeLedger.GetInstance().RegistOffice(office)
                OfficeLedger.GetInstance().SetLoginOffice(officeNo)
            End Sub

            Public Sub Dispose() Implements IDisposable.Dispose
                ' Only the login is undone; the office stays registered in the ledger.
                OfficeLedger.GetInstance().SetLoginOffice(Nothing)
            End Sub
        End Class

        ''' <summary>
        ''' Uses the same open-and-close pattern as Execute and returns the first column of the
        ''' first row; callers convert COUNT(*) with CLng.
        ''' </summary>
        Private Shared Function Scalar(ByVal sql As String) As Object
            Dim con As IDbConnection = ConnectionFactory.GetOpenConnection()
            Try
                Dim cmd As IDbCommand = con.CreateCommand()
                cmd.CommandText = sql
                Return cmd.ExecuteScalar()
            Finally
                con.Close()
            End Try
        End Function

    End Class

End Namespace
