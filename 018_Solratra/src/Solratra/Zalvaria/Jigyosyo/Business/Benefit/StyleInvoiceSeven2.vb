' Represents a multi-row invoice-seven record set: a head record in basic and a list of
' InvoiceSevenBasicInfo2 rows in detail. The creating constructor builds one new record and makes
' it the only row of detail. The loading constructor fills detail from the benefit DAO and keeps a
' clone of the key record as basic. SaveStyle inserts the record passed to it, DeleteStyle removes
' every row in detail, and each runs in its own transaction on a connection that is closed on
' every outcome. GetCSVData builds one export line from basic alone.
Imports Solratra.Zalvaria.Jigyosyo.Business.Benefit
Imports Solratra.Zalvaria.Jigyosyo.Business.Benefit.TO
Imports Solratra.Zalvaria.Jigyosyo.Business.ControlMaster.TO
Imports Solratra.Zalvaria.Jigyosyo.Business.Ledger.MUser.TO
Imports Solratra.Zalvaria.Jigyosyo.Business.ControlMaster
Imports Solratra.Zalvaria.Jigyosyo.DAO
Imports Solratra.Zalvaria.Jigyosyo.Business.Benefit.DAO
Imports Solratra.Zalvaria.Jigyosyo.Util.Resource
Imports Solratra.Zalvaria.Jigyosyo.Util.Logger
Imports Solratra.Zalvaria.Jigyosyo.Util
Namespace Solratra.Zalvaria.Jigyosyo.Business.Benefit
    ''' <summary>
    ''' basic drives the CSV output and the service month, while detail is what DeleteStyle walks,
    ''' so the two can hold different records.
    ''' </summary>
    Public Class StyleInvoiceSeven2
        Implements IStyleInvoiceSeven2
        ' 請求書基本情報７
        Protected basic As InvoiceSevenBasicInfo2
        ''' <summary>
        ''' Set only by the creating constructor; GetCSVData repeats the lookup rather than reading
        ''' this field.
        ''' </summary>
        Protected identification As IdentificationNo
        ''' <summary>
        ''' Starts as Nothing, and each constructor replaces it, so DeleteStyle and
        ''' GetInvoiceSevenInfoList see whatever list the constructor stored.
        ''' </summary>
        Protected detail As IList = Nothing
        ''' <summary>
        ''' コンストラクタ
        ''' </summary>
        ''' <param name="serviceYmm">サービス月</param>
        ''' <param name="invoiceYmmSeqNo">請求連番</param>
        ''' <param name="styleNo">様式番号</param>
        ''' <param name="user">事業所情報</param>
        ''' <remarks></remarks>
        Public Sub New(ByVal serviceYmm As String, ByVal invoiceYmmSeqNo As Integer, _
                       ByVal styleNo As String, ByVal user As User)
            ' 識別番号の取得
            Dim masterOfIdentification As IdentificationNoMaster = IdentificationNoMaster.GetInstance()
            identification = masterOfIdentification.GetIdentificationNoFromStyleNo(styleNo, serviceYmm)

            ' インスタンスの初期化
            detail = New ArrayList()

            ' 請求書基本情報の生成
            basic = New InvoiceSevenBasicInfo2(user, serviceYmm)
            basic.SetInvoiceYmmSeqNo(invoiceYmmSeqNo)
            basic.SetStyleNo(styleNo)
            ' New records get service number "99", which CreateCSVData writes in the service
            ' number column.
            basic.SetServiceNo("99")
            ' detail and basic start out sharing this one object; SetInvoiceSevenBasicInfo later
            ' replaces basic with a clone and leaves this entry in detail as it was.
            detail.Add(basic)
        End Sub
        ''' <summary>
        ''' コンストラクタ
        ''' </summary>
        ''' <param name="pkbasic">基本情報PK</param>
        ''' <remarks></remarks>
        Public Sub New(ByVal pkbasic As InvoiceSevenBasicInfo2)
            ' The connection is opened before the Try, so an open failure escapes unwrapped.
            Dim connection As IDbConnection = ConnectionFactory.GetOpenConnection()

            Try
                Dim dao As IInvoiceSevenInfoDAO = BenefitDAOFactory.GetInvoiceSevenInfoDAO()
                ' The key reads the list of rows into detail, but basic becomes a clone of the key
                ' itself rather than a row read from the database. CSV output after loading
                ' therefore uses the key's own field values.
                detail = dao.FindInvoiceSevenBasicInfo2(connection, pkbasic)
                basic = pkbasic.Clone()
            Catch ex As DAO.DAOException
                ' DAO exceptions pass through unchanged, while others are logged and wrapped with
                ' the BSN001 message.
                Throw ex
            Catch ex As Exception
                LogUtil.WriteLog(ex, Me)
                Throw New BusinessException(ErrorMessageResource.GetInstance.GetMessage("BSN001"), ex)
            Finally
                If Not connection Is Nothing Then
                    connection.Close()
                End If
            End Try
        End Sub
        ''' <summary>
        ''' サービス月の取得
        ''' </summary>
        ''' <returns>サービス月</returns>
        ''' <remarks></remarks>
        Public Function GetServiceMonth() As String Implements IStyleInvoiceSeven2.GetServiceMonth
            Return basic.GetServiceMonth()
        End Function
        ''' <summary>
        ''' 請求書基本情報の取得
        ''' </summary>
        ''' <returns>請求書基本情報</returns>
        ''' <remarks></remarks>
        Public Function GetInvoiceSevenBasicInfo() As InvoiceSevenBasicInfo2 Implements IStyleInvoiceSeven2.GetInvoiceSevenBasicInfo
            ' Returns basic.Clone() rather than the field, unlike GetInvoiceSevenInfoList, which
            ' returns the detail list itself.
            Return basic.Clone()
        End Function
        ''' <summary>
        ''' 請求書基本情報の取得
        ''' </summary>
        ''' <returns>請求書基本情報</returns>
        ''' <remarks></remarks>
        Public Function GetInvoiceSevenInfoList() As IList Implements IStyleInvoiceSeven2.GetInvoiceSevenInfoList
            ' 請求書情報リスト返却
            Return detail
        End Function
        ''' <summary>
        ''' 請求書基本情報の設定
        ''' </summary>
        ''' <param name="basic">請求書基本情報</param>
        ''' <remarks></remarks>
        Public Sub SetInvoiceSevenBasicInfo(ByVal basic As InvoiceSevenBasicInfo2) Implements IStyleInvoiceSeven2.SetInvoiceSevenBasicInfo
            ' Replaces only basic; detail keeps its rows, so DeleteStyle still deletes what was
            ' there before.
            Me.basic = basic.Clone()
        End Sub
        ''' <summary>
        ''' 様式情報の保存（新規保存のため，キーの重複に注意しなければならない）
        ''' </summary>
        ''' <param name="detail">請求書情報</param>
        ''' <remarks></remarks>
        Public Sub SaveStyle(ByVal detail As InvoiceSevenBasicInfo2) Implements IStyleInvoiceSeven2.SaveStyle
            Dim connection As IDbConnection = ConnectionFactory.GetOpenConnection()
            Dim tx As IDbTransaction = Nothing

            Try
                tx = connection.BeginTransaction()

                Dim dao As IInvoiceSevenInfoDAO = BenefitDAOFactory.GetInvoiceSevenInfoDAO()
                ' Inserts the argument, not basic or the rows in detail, and nothing adds it to
                ' detail, so a later DeleteStyle on this object only covers it if detail already
                ' held it.
                dao.InsertInvoiceSeven2(tx, detail)

                tx.Commit()
            Catch ex As DAO.DAOException
                tx.Rollback()
                Throw ex
            Catch ex As Exception
                ' The Nothing check covers a failure inside BeginTransaction, when no transaction
                ' exists yet to roll back.
                If tx IsNot Nothing Then tx.Rollback()
                LogUtil.WriteLog(ex, Me)
                Throw New BusinessException(ErrorMessageResource.GetInstance.GetMessage("BSN001"), ex)
            Finally
                If Not connection Is Nothing Then
                    connection.Close()
                End If
            End Try
        End Sub
        ''' <summary>
        ''' 様式情報の削除
        ''' </summary>
        ''' <remarks></remarks>
        Public Sub DeleteStyle() Implements IStyleInvoiceSeven2.DeleteStyle
            Dim connection As IDbConnection = ConnectionFactory.GetOpenConnection()
            Dim tx As IDbTransaction = Nothing
            Dim bs As IList = Nothing

            Try
                tx = connection.BeginTransaction()

                Dim dao As IInvoiceSevenInfoDAO = BenefitDAOFactory.GetInvoiceSevenInfoDAO()
                ' Inside the loop, basic names the loop variable and shadows the field, so each
                ' row of detail is deleted rather than the head record. All deletions share one
                ' transaction, and an empty list commits with no deletes. A Nothing list throws
                ' inside the Try and ends as a BusinessException after rollback.
                For Each basic As InvoiceSevenBasicInfo2 In detail
                    dao.DeleteInvoiceSeven2(tx, basic)
                Next

                ' Commit happens only after every row's delete returns normally, so a failure on
                ' any row undoes the earlier deletes.
                tx.Commit()
            Catch ex As DAO.DAOException
                tx.Rollback()
                Throw ex
            Catch ex As Exception
                If tx IsNot Nothing Then tx.Rollback()
                LogUtil.WriteLog(ex, Me)
                Throw New BusinessException(ErrorMessageResource.GetInstance.GetMessage("BSN001"), ex)
            Finally
                If Not connection Is Nothing Then
                    connection.Close()
                End If
            End Try
        End Sub
        ''' <summary>
        ''' CSV Data の取得（ヘッダーなし）
        ''' </summary>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Function GetCSVData() As IList Implements IStyleInvoiceSeven2.GetCSVData

            ' The list always holds exactly one string.
            Dim datas As IList = New ArrayList()

            ' 識別番号の作成
            Dim identification As String = CSVUtil.ToCSV(IdentificationNoMaster.GetInstance.GetIdentificationNoFromStyleNo(basic.GetStyleNo(), Me.GetServiceMonth()).GetNo())
            Dim csvDatas As String = ""
            csvDatas = CreateCSVData()
            ' Unlike StyleInvoiceSeven, there is one layout for every service month, and only
            ' basic is written even when detail holds several rows.
            datas.Add(identification & csvDatas)

            Return datas
        End Function
        ''' <summary>
        ''' ヘッダー部分のの作成
        ''' </summary>
        ''' <returns>ヘッダー部分文字列</returns>
        ''' <remarks></remarks>
        Private Function GetCSVHeader() As String

            ' CSV 用 StringBuilder の生成
            Dim sb As New System.Text.StringBuilder()

            ' 請求書基本情報の設定（１行目）
            sb.Append(CSVUtil.ToCSV(basic.GetOfficeNo()))
            sb.Append(CSVUtil.ToCSV(basic.GetBusinessOfficeType()))
            sb.Append(CSVUtil.ToCSV(basic.GetServiceMonth()))
            ' Drops the first two characters of the insurance number, so "12345678" gives
            ' "345678"; a value shorter than two characters throws ArgumentOutOfRangeException.
            sb.Append(CSVUtil.ToCSV(basic.GetInsuranceNo().Substring(2)))

            Return sb.ToString()
        End Function
        ''' <summary>
        ''' CSV Data の作成
        ''' </summary>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Private Function CreateCSVData() As String
            ' CSV 用 StringBuilder の生成
            Dim sb As New System.Text.StringBuilder()

            ' Compared with StyleInvoiceSeven, this layout adds the service number after the
            ' creation date, and times, service unitage and service unitage total after the unit
            ' count.
            sb.Append(GetCSVHeader())

            ' 単位単価
            sb.Append(CSVUtil.ToCSVZero(basic.GetUnitPrice()))
            ' 被保険者番号
            sb.Append(CSVUtil.ToCSV(basic.GetInsuredNo()))
            ' 負担者番号
            sb.Append(CSVUtil.ToCSV(basic.GetDefrayerNo()))
            ' 受給者番号
            sb.Append(CSVUtil.ToCSV(basic.GetBeneficiaryNo()))
            ' 生年月日
            sb.Append(CSVUtil.ToCSV(basic.GetBirthDay()))
            ' 性別
            sb.Append(CSVUtil.ToCSV(basic.GetGenderCode()))
            ' 介護度
            sb.Append(CSVUtil.ToCSV(basic.GetCareStateCode()))
            ' 適用開始年月
            sb.Append(CSVUtil.ToCSV(basic.GetUserInsuranceStartYmd()))
            ' 適用終了年月
            sb.Append(CSVUtil.ToCSV(basic.GetUserInsuranceEndYmd()))
            ' 作成年月日
            sb.Append(CSVUtil.ToCSV(basic.GetCreationDate()))
            ' サービス番号
            sb.Append(CSVUtil.ToCSV(basic.GetServiceNo()))
            ' サービス種類コード
            sb.Append(CSVUtil.ToCSV(basic.GetServiceCode()))
            ' 単位数
            sb.Append(CSVUtil.ToCSVZero(basic.GetUnitage()))
            ' 回数
            sb.Append(CSVUtil.ToCSVZero(basic.GetTimes()))
            ' サービス単位数
            sb.Append(CSVUtil.ToCSVZero(basic.GetServiceUnitage()))
            ' サービス単位数合計
            sb.Append(CSVUtil.ToCSVSpace(basic.GetServiceUnitageTotal()))
            ' 請求額
            sb.Append(CSVUtil.ToCSVSpace(basic.GetAmountClaimed()))
            ' 担当 CM 番号
            sb.Append(CSVUtil.ToCSV(basic.GetChargeCareManagerNumber()))
            ' 備考
            sb.Append(CSVUtil.ToEndCSV(basic.GetRecapitulation()))

            ' The service unitage total and the claimed amount go through ToCSVSpace rather than
            ' ToCSVZero, and the remark appended just above closes the line with ToEndCSV.
            Return sb.ToString()
        End Function
    End Class
End Namespace
