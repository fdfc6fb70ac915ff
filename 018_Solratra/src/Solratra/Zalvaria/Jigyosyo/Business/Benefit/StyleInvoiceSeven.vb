' Represents one invoice-seven record and moves it between the caller, the database and a CSV
' export line. The record comes from one of two constructors. The creating constructor fills a new
' InvoiceSevenBasicInfo from the service month, sequence number, style number and user. The
' loading constructor reads the record through the benefit DAO by key. SaveStyle and DeleteStyle
' each open a connection, run one DAO call inside a transaction and close the connection on every
' outcome. GetCSVData builds the export line: the identification number comes first, GetCSVHeader
' supplies the shared start of the body, and one of two layout builders, chosen by service month,
' finishes it.
Imports Solratra.Zalvaria.Jigyosyo.Business.Benefit.TO
Imports Solratra.Zalvaria.Jigyosyo.Business.Benefit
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
    ''' Every method reads or writes the single record held in basic, and the public getter and
    ''' setter exchange Clone results rather than the field itself.
    ''' </summary>
    Public Class StyleInvoiceSeven
        Implements IStyleInvoiceSeven
        ' 請求書基本情報７
        Protected basic As InvoiceSevenBasicInfo
        ''' <summary>
        ''' Only the creating constructor sets this field, and GetCSVData looks the number up again
        ''' instead of reading it.
        ''' </summary>
        Protected identification As IdentificationNo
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
            basic = New InvoiceSevenBasicInfo(user, serviceYmm)
            ' The user and month go into the InvoiceSevenBasicInfo constructor, and the sequence
            ' number and style number are set afterwards; GetCSVData later depends on the style
            ' number to find the identification number.
            basic.SetInvoiceYmmSeqNo(invoiceYmmSeqNo)
            basic.SetStyleNo(styleNo)

        End Sub
        ''' <summary>
        ''' コンストラクタ
        ''' </summary>
        ''' <param name="pkbasic">基本情報PK</param>
        ''' <remarks></remarks>
        Public Sub New(ByVal pkbasic As InvoiceSevenBasicInfo)
            ' The connection is opened before the Try, so a failure to open propagates unwrapped
            ' and the Finally block never runs for it.
            Dim connection As IDbConnection = ConnectionFactory.GetOpenConnection()

            Try
                Dim dao As IInvoiceSevenInfoDAO = BenefitDAOFactory.GetInvoiceSevenInfoDAO()
                ' pkbasic serves only as the lookup key: basic becomes the object the DAO returns,
                ' not pkbasic itself.
                basic = dao.FindInvoiceSevenBasicInfo(connection, pkbasic)
            Catch ex As DAO.DAOException
                ' DAO exceptions pass through unchanged, while any other exception is logged and
                ' wrapped in a BusinessException carrying the BSN001 message, so callers only need
                ' to handle these two types.
                Throw ex
            Catch ex As Exception
                LogUtil.WriteLog(ex, Me)
                Throw New BusinessException(ErrorMessageResource.GetInstance.GetMessage("BSN001"), ex)
            Finally
                ' Closing runs on success and on every failure path, including after the catch
                ' blocks rethrow.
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
        Public Function GetServiceMonth() As String Implements IStyleInvoiceSeven.GetServiceMonth
            ' Delegates to the record, so the month reflects the latest SetInvoiceSevenBasicInfo
            ' call.
            Return basic.GetServiceMonth()
        End Function
        ''' <summary>
        ''' 請求書基本情報の取得
        ''' </summary>
        ''' <returns>請求書基本情報</returns>
        ''' <remarks></remarks>
        Public Function GetInvoiceSevenBasicInfo() As InvoiceSevenBasicInfo Implements IStyleInvoiceSeven.GetInvoiceSevenBasicInfo
            ' Returns basic.Clone() rather than the stored field, so changes a caller makes must
            ' be written back through SetInvoiceSevenBasicInfo.
            Return basic.Clone()
        End Function
        ''' <summary>
        ''' 請求書基本情報の設定
        ''' </summary>
        ''' <param name="basic">請求書基本情報</param>
        ''' <remarks></remarks>
        Public Sub SetInvoiceSevenBasicInfo(ByVal basic As InvoiceSevenBasicInfo) Implements IStyleInvoiceSeven.SetInvoiceSevenBasicInfo
            ' Stores a clone of the argument; a Nothing argument throws NullReferenceException
            ' here before basic changes.
            Me.basic = basic.Clone()
        End Sub
        ''' <summary>
        ''' 様式情報の保存（新規保存のため，キーの重複に注意しなければならない）
        ''' </summary>
        ''' <remarks></remarks>
        Public Sub SaveStyle() Implements IStyleInvoiceSeven.SaveStyle
            Dim connection As IDbConnection = ConnectionFactory.GetOpenConnection()
            Dim tx As IDbTransaction = Nothing

            Try
                ' The insert and the commit share one transaction, so when the insert fails the
                ' catch blocks roll it back and nothing is committed.
                tx = connection.BeginTransaction()

                Dim dao As IInvoiceSevenInfoDAO = BenefitDAOFactory.GetInvoiceSevenInfoDAO()
                dao.InsertInvoiceSeven(tx, basic)

                ' Commit is reached only after the insert returns without an exception.
                tx.Commit()
            Catch ex As DAO.DAOException
                tx.Rollback()
                Throw ex
            Catch ex As Exception
                tx.Rollback()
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
        Public Sub DeleteStyle() Implements IStyleInvoiceSeven.DeleteStyle
            Dim connection As IDbConnection = ConnectionFactory.GetOpenConnection()
            Dim tx As IDbTransaction = Nothing

            Try
                tx = connection.BeginTransaction()

                Dim dao As IInvoiceSevenInfoDAO = BenefitDAOFactory.GetInvoiceSevenInfoDAO()
                ' Removes the single record held in basic, inside its own transaction that commits
                ' only if the DAO call returns normally.
                dao.DeleteInvoiceSeven(tx, basic)

                tx.Commit()
            Catch ex As DAO.DAOException
                tx.Rollback()
                Throw ex
            Catch ex As Exception
                tx.Rollback()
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
        Public Function GetCSVData() As IList Implements IStyleInvoiceSeven.GetCSVData

            ' The returned list holds exactly one string: the identification number followed by
            ' the body for the chosen layout.
            Dim datas As IList = New ArrayList()

            ' 識別番号の作成
            Dim identification As String = CSVUtil.ToCSV(IdentificationNoMaster.GetInstance.GetIdentificationNoFromStyleNo(basic.GetStyleNo(), Me.GetServiceMonth()).GetNo())
            Dim csvDatas As String = ""

            ' The service month decides the layout. NursingH1803 (months before 200604) selects
            ' CreateCSVDataH1803, and any other result selects CreateCSVData.
            Dim offer As InvoiceSevenOfferService = New InvoiceSevenOfferService(basic.GetServiceMonth())
            If offer.GetOffer() = InvoiceSevenOfferService.InvoiceSevenService.NursingH1803 Then
                ' The H1803 layout stops at the claimed amount, two columns shorter than
                ' CreateCSVData, which adds the care manager number and the remark.
                csvDatas = CreateCSVDataH1803()
            Else
                csvDatas = CreateCSVData()
            End If
            ' The identification number becomes the first column. It comes from a fresh lookup by
            ' style number and service month, so objects built by either constructor get one.
            datas.Add(identification & csvDatas)

            Return datas
        End Function
        ''' <summary>
        ''' ヘッダー部分の作成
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
            ' Substring(2) drops the first two characters of the insurance number, so "12345678"
            ' becomes "345678". A value shorter than two characters throws
            ' ArgumentOutOfRangeException, Nothing throws NullReferenceException, and GetCSVData
            ' catches neither.
            sb.Append(CSVUtil.ToCSV(basic.GetInsuranceNo().Substring(2)))

            Return sb.ToString()
        End Function
        ''' <summary>
        ''' H1803版CSV Data の作成
        ''' </summary>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Private Function CreateCSVDataH1803() As String
            ' CSV 用 StringBuilder の生成
            Dim sb As New System.Text.StringBuilder()

            ' Both layouts start with the same four header columns from GetCSVHeader, then append
            ' fields in the fixed order below, which sets the column order of the line.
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
            ' サービス種類コード
            sb.Append(CSVUtil.ToCSV(basic.GetServiceCode()))
            ' 単位数
            sb.Append(CSVUtil.ToCSVZero(basic.GetUnitage()))
            ' 請求額
            sb.Append(CSVUtil.ToEndCSVZero(basic.GetAmountClaimed()))

            ' The claimed amount appended just above is this layout's final column, which is why
            ' it uses ToEndCSVZero; CreateCSVData writes it with ToCSVZero and ends on the remark
            ' instead.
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

            ' Columns up to and including the unit count match CreateCSVDataH1803 one for one;
            ' only the tail differs.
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
            ' サービス種類コード
            sb.Append(CSVUtil.ToCSV(basic.GetServiceCode()))
            ' 単位数
            sb.Append(CSVUtil.ToCSVZero(basic.GetUnitage()))

            ' 請求額
            sb.Append(CSVUtil.ToCSVZero(basic.GetAmountClaimed()))
            ' 担当 CM 番号
            sb.Append(CSVUtil.ToCSV(basic.GetChargeCareManagerNumber()))
            ' 備考
            sb.Append(CSVUtil.ToEndCSV(basic.GetRecapitulation()))

            ' The remark appended just above is the final column of this layout and is the only
            ' field written with ToEndCSV.
            Return sb.ToString()
        End Function
    End Class
End Namespace
