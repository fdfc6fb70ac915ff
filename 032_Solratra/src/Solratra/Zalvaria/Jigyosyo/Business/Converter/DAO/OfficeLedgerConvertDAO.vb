' Reads the office ledger tables TB2100 and TB2200 through a connection the caller supplies, and
' builds Office objects that hold their OfficeService entries. FindAllOffices keeps only the
' latest row for each office number and skips numbers that start with "0000". For each office it
' pairs an OfficeServiceData holding the area type and special area flag in a Hashtable. After
' that reader closes, one TB2200 query per office builds the services, and those two values are
' applied to each service. An OleDbException is logged with its SQL and rethrown as a DAOException
' with the DAO002 message.
Imports Solratra.Zalvaria.Jigyosyo.Business.Ledger.MOffice.TO
Imports Solratra.Zalvaria.Jigyosyo.DAO
Imports Solratra.Zalvaria.Jigyosyo.Util.Resource
Imports Solratra.Zalvaria.Jigyosyo.Business.Master.TO
Imports Solratra.Zalvaria.Jigyosyo.Business.Ledger.BaseInformation
Imports System.Data.OleDb

Namespace Solratra.Zalvaria.Jigyosyo.Business.Converter.DAO

    ''' <summary>
    ''' オフィス台帳管理DAO
    ''' </summary>
    Public Class OfficeLedgerConvertDAO
        Implements IOfficeLedgerConvertDAO

        ''' <summary>
        ''' Carries the area type and special area adder flag, read from the office row, on to that
        ''' office's service rows, which a later query reads.
        ''' </summary>
        Private Class OfficeServiceData

            Private areaType As String = ""
            Private specialAreaAdder As String = ""

            Friend Sub New(ByVal areaType As String, ByVal specialAreaAdder As String)
                Me.areaType = areaType
                Me.specialAreaAdder = specialAreaAdder
            End Sub

            Friend Function GetAreaType() As String
                Return areaType
            End Function

            Friend Function GetSpecialAreaAdder() As String
                Return specialAreaAdder
            End Function

        End Class

        ''' <summary>
        ''' 全てのオフィス台帳情報を取得します.
        ''' </summary>
        ''' <returns>オフィス台帳の配列</returns>
        ''' <remarks></remarks>
        Public Function FindAllOffices(ByVal con As System.Data.IDbConnection) As IList Implements IOfficeLedgerConvertDAO.FindAllOffices

            Dim sql As String = CreateFindAllOfficesSql()
            Try

                Using findCommand As IDbCommand = con.CreateCommand()
                findCommand.CommandText = sql
                findCommand.Connection = con

                ' Keys are the Office objects and values are their OfficeServiceData. The final
                ' list is built from the keys, so its order follows Hashtable enumeration, not the
                ' SQL ORDER BY.
                Dim instances As Hashtable = New Hashtable

                Using reader As IDataReader = findCommand.ExecuteReader()

                While reader.Read()

                    ' The column is read by its alias because SELECT * over the join returns
                    ' DB_JGS_BAN from both TB2100 and the subquery.
                    Dim officeNo As String = DBUtil.ToStr(reader("JGS.DB_JGS_BAN"))

                    ' ■ 事業所番号が"0000"で始まる事業所を除外する
                    If (officeNo.StartsWith("0000")) Then
                        Continue While
                    End If

                    Dim instance As Office = AssembleOffice(reader)
                    Dim data As OfficeServiceData = New OfficeServiceData(DBUtil.ToStr(reader("DB_TIK_KBN")), DBUtil.ToStr(reader("DB_TBTIKKSNX_FLG")))
                    instances.Add(instance, data)

                End While
                reader.Close()
                End Using

                ' The office reader is closed by now, so each per-office service query runs alone
                ' on the connection.
                For Each officeItem As Office In instances.Keys
                    Dim services As IList = FindOfficeServices(con, officeItem.GetOfficeNo, CType(instances(officeItem), OfficeServiceData))
                    For Each service As OfficeService In services
                        officeItem.AddOfficeService(service, Office.buttonModule.updateModule)
                    Next
                Next
                ' Only the Office keys are returned; the OfficeServiceData values are used only
                ' within this call.
                Return New ArrayList(instances.Keys)
                End Using

            Catch oleEx As OleDbException
                Util.Logger.LogUtil.WriteLog(oleEx, sql, Nothing)
                ' A DAOException thrown by FindOfficeServices is not an OleDbException, so it
                ' passes through this handler unchanged.
                Throw New DAOException(ErrorMessageResource.GetInstance().GetMessage("DAO002"), oleEx)
            End Try
        End Function

        ''' <summary>
        ''' オフィス台帳情報を取得します.
        ''' </summary>
        ''' <param name="con">使用するコネクション</param>
        ''' <param name="officeNo">オフィス番号</param>
        ''' <returns> オフィス台帳インスタンス配列</returns>
        ''' <remarks></remarks>
        Private Function FindOfficeServices(ByRef con As IDbConnection, _
                                                         ByVal officeNo As String, _
                                                         ByVal serviceData As OfficeServiceData) As IList

            Dim sql As String = CreateFindOfficeServicesSql()
            Try
                Dim findCommand As IDbCommand = con.CreateCommand()
                findCommand.CommandText = sql
                findCommand.Connection = con
                SetFindOfficeServicesParameters(findCommand, officeNo)

                Dim instances As IList = New ArrayList()

                Dim tmpServiceType As String = ""
                Using reader As IDataReader = findCommand.ExecuteReader()

                While reader.Read()

                    Dim serviceKindCode As String = DBUtil.ToStr(reader("DB_SVSSYU_COD"))
                    ' Rows with service kind "81" are skipped. Of the rest, only services whose
                    ' GetServiceKind is not Nothing are added to the list.
                    If (Not serviceKindCode.Equals("81")) Then
                        Dim instance As OfficeService = AssembleOfficeService(reader, serviceKindCode, serviceData)
                        If Not instance.GetServiceKind() Is Nothing Then
                            instances.Add(AssembleOfficeService(reader, serviceKindCode, serviceData))
                        End If
                    End If

                End While
                reader.Close()
                End Using

                Return instances

            Catch oleEx As OleDbException
                Util.Logger.LogUtil.WriteLog(oleEx, sql, Nothing)
                Throw New DAOException(ErrorMessageResource.GetInstance().GetMessage("DAO002"), oleEx)
            End Try
        End Function

        ''' <summary>
        ''' 全てのオフィス台帳情報を取得するSQLを生成する.
        ''' </summary>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Private Function CreateFindAllOfficesSql() As String
            Dim buffer As New System.Text.StringBuilder()
            buffer.Append("SELECT * ")
            buffer.Append("FROM ")
            buffer.Append("    TB2100 AS JGS,")
            ' The subquery finds the largest DB_TKYSTA_YMM for each office number, and the join
            ' keeps only rows with that value. An office with two rows therefore yields only the
            ' row with the larger start month.
            buffer.Append("    (SELECT DB_JGS_BAN, MAX(DB_TKYSTA_YMM) AS MAX_TKYSTA_YMM FROM TB2100 GROUP BY DB_JGS_BAN ORDER BY DB_JGS_BAN) AS TMP_JGS ")
            buffer.Append("WHERE ")
            buffer.Append("    JGS.DB_JGS_BAN = TMP_JGS.DB_JGS_BAN ")
            buffer.Append("    AND JGS.DB_TKYSTA_YMM = TMP_JGS.MAX_TKYSTA_YMM ")
            buffer.Append("ORDER BY JGS.DB_JGS_BAN")
            Return buffer.ToString
        End Function

        ''' <summary>
        ''' オフィス台帳とサービス種類マスタテーブルを検索するSQL
        ''' </summary>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Private Function CreateFindOfficeServicesSql() As String
            Dim buffer As New System.Text.StringBuilder
            buffer.Append("SELECT * FROM TB2200 ")
            buffer.Append("WHERE DB_JGS_BAN = ? ")
            ' Rows for one office come grouped by service kind and, within a kind, in ascending
            ' start month. Services are added to the office in this order.
            buffer.Append("ORDER BY DB_SVSSYU_COD, DB_TKYSTA_YMM")
            Return buffer.ToString()
        End Function

        ''' <summary>
        ''' クエリパラメータを設定する.
        ''' </summary>
        ''' <param name="command"></param>
        ''' <param name="officeNo">オフィス番号</param>
        ''' <remarks></remarks>
        Private Sub SetFindOfficeServicesParameters(ByRef command As IDbCommand, _
                                                    ByVal officeNo As String)
            ' Bound by position to the single ? in the WHERE clause; under OLE DB the name does
            ' not drive binding.
            command.Parameters.Add(New OleDbParameter("DB_JGS_BAN", officeNo))
        End Sub

        ''' <summary>
		''' オブジェクトにデータを詰める.
		''' </summary>
		''' <param name="dataReader">データリーダー</param>
		''' <returns>オフィス台帳オブジェクト</returns>
		''' <remarks></remarks>
		Private Function AssembleOffice(ByRef dataReader As IDataReader) As Office

            ' Fills a new Office from the current row only; the reader is not advanced here.
            Dim newOffice As New Office()
            newOffice.SetOfficeNo(DBUtil.ToStr(dataReader("JGS.DB_JGS_BAN")))
            newOffice.SetOfficeName(DBUtil.ToStr(dataReader("DB_JGSNAM_KNJ")))
            newOffice.SetBusinessOfficeType(DBUtil.ToStr(dataReader("DB_SITKJNJGS_KBN")))

            Dim address As OfficeAddress = newOffice.GetOfficeAddress
            address.SetZipCode(DBUtil.ToStr(dataReader("DB_PCN_COD")))
            address.SetAddress1(DBUtil.ToStr(dataReader("DB_ADD1XX_KNJ")))
            address.SetAddress2(DBUtil.ToStr(dataReader("DB_ADD2XX_KNJ")))
            Dim tel1 As String = DBUtil.ToStr(dataReader("DB_TEL1XX_KNJ"))
            Dim tel2 As String = DBUtil.ToStr(dataReader("DB_TEL2XX_KNJ"))
            Dim tel3 As String = DBUtil.ToStr(dataReader("DB_TEL3XX_KNJ"))
            ' A phone number is set only when all three parts are non-empty, joined with hyphens:
            ' "012", "345", "6789" becomes "012-345-6789". If any part is empty, SetPhoneNumber is
            ' not called.
            If (Not tel1.Equals("") AndAlso Not tel2.Equals("") AndAlso Not tel3.Equals("")) Then
                address.SetPhoneNumber(tel1 + "-" + tel2 + "-" + tel3)
            End If
            Return newOffice
        End Function

        ''' <summary>
        ''' オブジェクトにデータを詰める.
        ''' </summary>
        ''' <param name="dataReader">データリーダー</param>
        ''' <param name="serviceKindCode">サービス種類</param>
        ''' <returns>オフィス台帳オブジェクト</returns>
        ''' <remarks></remarks>
        Private Function AssembleOfficeService(ByRef dataReader As IDataReader, _
                                               ByVal serviceKindCode As String, _
                                               ByVal serviceData As OfficeServiceData) As OfficeService
            ' Fixes the service type to ServiceType.CODE_SERVICE_TYPE_KAIGO_KYOTAKU for every
            ' converted row and takes the start month from the row's DB_TKYSTA_YMM.
            Return AssembleOfficeService(dataReader, ServiceType.CODE_SERVICE_TYPE_KAIGO_KYOTAKU, serviceKindCode, DBUtil.ToStr(dataReader("DB_TKYSTA_YMM")), serviceData)
        End Function

        ''' <summary>
        ''' オブジェクトにデータを詰める
        ''' </summary>
        ''' <param name="dataReader">データリーダー</param>
        ''' <param name="serviceType">サービス種類</param>
        ''' <param name="serviceKindCode">サービス種類コード</param>
        ''' <param name="startMonth">開始月</param>
        ''' <returns>オフィス台帳オブジェクト</returns>
        ''' <remarks></remarks>
        Private Function AssembleOfficeService(ByRef dataReader As IDataReader, _
                                               ByVal serviceType As ServiceType, _
                                               ByVal serviceKindCode As String, _
                                               ByVal startMonth As String, _
                                               ByVal serviceData As OfficeServiceData) As OfficeService

            Dim service As New OfficeService(serviceType, serviceKindCode, startMonth)
            service.SetEndMonth(DBUtil.ToStr(dataReader("DB_TKYEND_YMM")))
            service.SetDiscountRate(DBUtil.ToShort(dataReader("DB_WBK_PER")))

            ' 特別地域加算フラグが"1"の場合
            If (serviceData.GetSpecialAreaAdder.Equals("1")) Then
                ' With the flag "1", kinds 11, 12, 13, 17 and 43 get area type "6" and keep the
                ' flag. Any other kind gets the office's area type with the adder set to "0", so
                ' flag "1" with kind "15" gives the office area type and "0". When the flag is
                ' anything other than "1", both values are copied unchanged.
                Select Case serviceKindCode
                    Case "11", "12", "13", "17", "43"
                        service.SetAreaType("6")
                        service.SetSpecialAdder(serviceData.GetSpecialAreaAdder)

                    Case Else
                        service.SetAreaType(serviceData.GetAreaType)        ' 地域区分だけ入れる
                        service.SetSpecialAdder("0")                        ' 加算区分は基本的にないハズ
                End Select
            Else
                service.SetAreaType(serviceData.GetAreaType)
                service.SetSpecialAdder(serviceData.GetSpecialAreaAdder)
            End If

            ' SWC_COD=1なら社会福祉法人軽減あり
            service.SetSocialWelfareReduction(DBUtil.ToStr(dataReader("DB_SWC_COD")).Equals("1"))

            ' The five base costs are read with DBUtil.ToShort and written into the cost object
            ' that the service returns.
            Dim cost As OfficeServiceFoodResidentBaseCost = service.GetFoodResidentCost()
            cost.SetFoodCost(DBUtil.ToShort(dataReader("DB_SKHKJNHIY_GAK")))
            cost.SetUnitPrivateRoomCost(DBUtil.ToShort(dataReader("DB_REUKJNHIY_GAK")))
            cost.SetUnitSemiPrivateRoomCost(DBUtil.ToShort(dataReader("DB_RESKJNHIY_GAK")))
            cost.SetPrivateRoomCost(DBUtil.ToShort(dataReader("DB_REPKJNHIY_GAK")))
            cost.SetLargeRoomCost(DBUtil.ToShort(dataReader("DB_REMKJNHIY_GAK")))

            Return service
        End Function


#Region " ■ Singleton Pattern "

        ' ■ Singleton Pattern
        Private Shared singleton As New OfficeLedgerConvertDAO()         ' シングルトンインスタンス変数
        ''' <summary>
        ''' Returns the instance created by the shared field initialiser; the private constructor
        ''' prevents any further instances.
        ''' </summary>
        Public Shared Function GetInstance() As OfficeLedgerConvertDAO   ' インスタンス取得イメージ
            Return singleton
        End Function
        Private Sub New()

        End Sub

#End Region


    End Class
End Namespace
