' Holds one style record for a service month and moves it between screens, the database and CSV
' output. The record has three parts: a basic record, a list of detail rows, and a terminal
' (totals) record that lives inside the detail list rather than in its own field. A new record is
' either built empty or filled by copying from an earlier creation record. An existing record is
' loaded from the database, and a mode flag chooses which detail query to use. SaveStyle and
' DeleteStyle write or remove all three parts inside one transaction on their own connection, and
' GetCSVData turns the record into one CSV line per detail plus a totals line. StyleBenefitFactory
' builds the class only for style number "13" and returns Nothing for any other number.
Imports System.Text
Imports Solratra.Zalvaria.Jigyosyo.Business.Benefit.DAO
Imports Solratra.Zalvaria.Jigyosyo.DAO
Imports Solratra.Zalvaria.Jigyosyo.Business.ControlMaster
Imports Solratra.Zalvaria.Jigyosyo.Business.ControlMaster.TO
Imports Solratra.Zalvaria.Jigyosyo.Business.Benefit.TO
Imports Solratra.Zalvaria.Jigyosyo.Business.Ledger.MUser.TO
Imports Solratra.Zalvaria.Jigyosyo.Util
Imports Solratra.Zalvaria.Jigyosyo.Util.Logger
Imports Solratra.Zalvaria.Jigyosyo.Util.Resource

Namespace Solratra.Zalvaria.Jigyosyo.Business.Benefit


    ''' <summary>
    ''' Styleヘルプ上部クラス
    ''' </summary>
    Public Class StyleBenefit
        Implements IStyleBenefit

#Region "プロパティ定義"
        ''' <summary>Style情報(基本情報)</summary>
        Protected basic As BenefitBasicInfo

        ''' <summary>Style情報(明細情報)</summary>
        Protected detail As BenefitDetailInfoList

        ''' <summary>ターミナル情報</summary>
        Protected terminal As BenefitTerminalInfo

        ''' <summary>
        ''' Assigned only by the two new-record constructors, from the style number and service
        ''' month; the load constructor and the default constructor leave it Nothing, and GetCSVData
        ''' looks the number up again instead of reading this field.
        ''' </summary>
        Protected identification As IdentificationNo
#End Region

        ''' <summary>
        ''' デフォルトコンストラクタ
        ''' </summary>
        Public Sub New()
        End Sub

        ''' <summary>
        ''' コンストラクタ(新規)
        ''' </summary>
        ''' <param name="serviceYmm">サービス提供年月</param>
        ''' <param name="invoiceYmmSeqNo">請求年月連番</param>
        ''' <param name="styleNo">Style番号</param>
        ''' <param name="user">ユーザ情報</param>
        Public Sub New(serviceYmm As String, invoiceYmmSeqNo As Integer, styleNo As String _
                       , user As User)
            ' The identification master comes from a shared instance, and the identification is
            ' resolved before anything else because its number is the lookup key for the copy
            ' source below.
            Dim maker As IdentificationNoMaster = IdentificationNoMaster.GetInstance
            identification = maker.GetIdentificationNoFromStyleNo(styleNo, serviceYmm)

            'Style情報(基本)
            Dim list As New BenefitCreationInfoList()
            ' Looks for an earlier creation record for this user, identification number and month;
            ' when none is found, info is Nothing and the record starts with no detail rows and no
            ' terminal.
            Dim info As BenefitCreationInfo =
                list.GetCreationInfoCopySource(user, identification.GetNo(), serviceYmm)

            ' The basic record must exist before CopyStyleBenefit runs, because the copy queries
            ' use Me.basic as their key and write three of its fields.
            Me.basic = New BenefitBasicInfo(user, serviceYmm)
            Me.basic.SetInvoiceYmmSeqNo(invoiceYmmSeqNo)
            Me.basic.SetStyleNo(styleNo)

            'ユーザー情報から作成区分設定
            Me.basic.SetCreationType(user.GetUserService.GetCreationType)


            'Style情報(明細)
            Me.detail = New BenefitDetailInfoList

            ' The copy needs both Me.basic and the fresh, empty Me.detail to be in place; the
            ' copied rows are appended to that empty list.
            If info IsNot Nothing Then
                '前月分を取得しコピー
                CopyStyleBenefit(info)
            End If

        End Sub

        ''' <summary>
        ''' コンストラクタ(複数呼び出し)
        ''' </summary>
        ''' <param name="serviceYmm">サービス提供年月</param>
        ''' <param name="invoiceYmmSeqNo">請求年月連番</param>
        ''' <param name="styleNo">Style番号</param>
        ''' <param name="user">ユーザ情報</param>
        ''' <param name="copySource">コピー元情報</param>
        Public Sub New(serviceYmm As String, invoiceYmmSeqNo As Integer, styleNo As String _
                       , user As User, copySource As BenefitCreationInfo)
            ' Same as the new-record constructor, except the copy source is supplied by the caller
            ' instead of being looked up.
            Dim maker As IdentificationNoMaster = IdentificationNoMaster.GetInstance
            identification = maker.GetIdentificationNoFromStyleNo(styleNo, serviceYmm)

            'Style情報(基本)
            Me.basic = New BenefitBasicInfo(user, serviceYmm)
            Me.basic.SetInvoiceYmmSeqNo(invoiceYmmSeqNo)
            Me.basic.SetStyleNo(styleNo)

            Me.basic.SetCreationType(user.GetUserService.GetCreationType)
            'Style情報(明細)
            Me.detail = New BenefitDetailInfoList
            ' Unlike the other constructor, no Nothing check is made here, so copySource is passed
            ' straight to the copy queries.
            CopyStyleBenefit(copySource)

        End Sub

        ''' <summary>
        ''' コンストラクタ(既存登録データ読込)
        ''' </summary>
        ''' <param name="info">対象請求</param>
        ''' <param name="user">ユーザー情報</param>
        ''' <param name="update">更新モードならTrue</param>
        Public Sub New(info As BenefitCreationInfo, user As User, update As Boolean)

            ' Opened before Try, so if opening fails nothing needs closing; every later path
            ' closes it in Finally.
            Dim conn As IDbConnection = ConnectionFactory.GetOpenConnection()

            Try
                'Style情報(基本)
                Dim searchCondition As New BenefitBasicInfo(user, info.GetServiceYmm())
                searchCondition.SetServiceMonth(info.GetServiceYmm())
                searchCondition.SetInvoiceYmmSeqNo(info.GetClaimYmmSeqNo())
                searchCondition.SetStyleNo(info.GetStyleNo())
                ' Created before any query, so the detail list exists even when the detail query
                ' returns no rows.
                Me.detail = New BenefitDetailInfoList()

                '基本情報の取得
                Dim basicDao As IBenefitBasicInfoDAO = BenefitDAOFactory.GetBasicInfoBenefitDAO()
                ' The terminal query below is keyed on this loaded record, so this call must come
                ' first.
                Me.basic = basicDao.FindBasicBenefit(conn, searchCondition)

                '明細情報の取得
                Dim detailDao As IBenefitDetailInfoDAO = BenefitDAOFactory.GetDetailInfoBenefitDAO()
                Dim detailList As IList = Nothing
                ' True (OpenBasicInfoBenefit) reads rows with FindDetailBenefit; False
                ' (ReferenceBasicInfoBenefit) reads them with FindReferenceDetailBenefit.
                If update = True Then
                    '更新モードならば参照テーブルから取得
                    detailList = detailDao.FindDetailBenefit(conn, searchCondition)
                Else
                    '閲覧モードならば追加した情報を取得
                    detailList = detailDao.FindReferenceDetailBenefit(conn, searchCondition)
                End If

                '明細情報の詰め替え
                For Each detailInfo As BenefitDetailInfo In detailList
                    ' Rows are added one by one through AddDetail, so whatever rules the list
                    ' applies on add also apply to loaded rows.
                    Me.detail.AddDetail(detailInfo)
                Next

                ' The loaded totals go into the detail list with SetTerminal, which is where
                ' GetTerminalInfo and the CSV writers read them from.
                Dim terminalDao As IBenefitTerminalInfoDAO = BenefitDAOFactory.GetTerminalInfoBenefitDAO
                '合計データの取得と設定
                Dim terminalData As BenefitTerminalInfo = terminalDao.FindTerminalBenefit(conn, Me.basic)
                Me.detail.SetTerminal(terminalData)

            Catch ex As DAOException
                ' DAO errors pass through unchanged; any other error is logged and wrapped in a
                ' BusinessException carrying message BSN001.
                Throw ex
            Catch ex As Exception
                LogUtil.WriteLog(ex, Me)
                Throw New BusinessException(ErrorMessageResource.GetInstance.GetMessage("BSN001"), ex)
            Finally
                ' Runs on success and on failure, so the connection opened above is always closed.
                If conn IsNot Nothing Then
                    conn.Close()
                End If
            End Try

        End Sub

        ''' <summary>
        ''' サービス年月を取得する
        ''' </summary>
        ''' <returns>サービス年月</returns>
        Public Function GetServiceMonth() As String Implements IStyleBenefit.GetServiceMonth
            ' Reads from basic, so the record must already hold a basic record; the default
            ' constructor leaves it Nothing.
            Return basic.GetServiceMonth()
        End Function

        ''' <summary>
        ''' 基本情報を取得する
        ''' </summary>
        ''' <returns>基本情報</returns>
        Public Function GetBasicInfo() As BenefitBasicInfo Implements IStyleBenefit.GetBasicInfo
            ' A clone is returned so that a caller's edits do not change the held record until it
            ' is passed back through SetBasicInfo.
            Return basic.Clone()
        End Function

        ''' <summary>
        ''' 基本情報を設定する
        ''' </summary>
        ''' <param name="basic">基本情報</param>
        Public Sub SetBasicInfo(basic As BenefitBasicInfo) Implements IStyleBenefit.SetBasicInfo
            ' Stores a clone, so later changes to the caller's object do not reach this record.
            Me.basic = basic.Clone()
        End Sub

        ''' <summary>
        ''' 明細情報を追加する
        ''' </summary>
        ''' <param name="detail">明細情報</param>
        Public Sub AddDetailInfo(detail As BenefitDetailInfo) Implements IStyleBenefit.AddDetailInfo
            ' Matching and ordering of rows are handled by BenefitDetailInfoList; this class adds
            ' no rules of its own.
            Me.detail.AddDetail(detail)
        End Sub

        ''' <summary>
        ''' 明細情報を更新する
        ''' </summary>
        ''' <param name="detail">明細情報</param>
        Public Sub UpdateDetailInfo(detail As BenefitDetailInfo) Implements IStyleBenefit.UpdateDetailInfo
            ' Which row gets replaced is decided by BenefitDetailInfoList.UpdateDetail.
            Me.detail.UpdateDetail(detail)
        End Sub

        ''' <summary>
        ''' 指定された明細書番号を削除する
        ''' </summary>
        ''' <param name="detail">明細情報</param>
        Public Sub RemoveDetailInfo(detail As BenefitDetailInfo) Implements IStyleBenefit.RemoveDetailInfo
            ' Which row gets removed is decided by BenefitDetailInfoList.RemoveDetail.
            Me.detail.RemoveDetail(detail)
        End Sub

        ''' <summary>
        ''' 明細情報リストを取得する
        ''' </summary>
        ''' <returns>明細情報リスト</returns>
        Public Function GetDetailInfoList() As IList Implements IStyleBenefit.GetDetailInfoList
            Return Me.detail.GetDetailList()
        End Function

        ''' <summary>
        ''' 明細書リストの件数を返す
        ''' </summary>
        ''' <returns>件数</returns>
        Public Function GetDetailCount() As Integer Implements IStyleBenefit.GetDetailCount
            ' GetCSVData writes this many detail lines plus one totals line.
            Return Me.detail.Count()
        End Function

        ''' <summary>
        ''' 明細情報を全て削除する
        ''' </summary>
        Public Sub RemoveAllDetailInfo() Implements IStyleBenefit.RemoveAllDetailInfo
            ' Only the detail rows are cleared here; this method does not touch the terminal.
            Me.detail.RemoveAllDetail()
        End Sub

        ''' <summary>
        ''' ターミナル情報を作成する
        ''' </summary>
        ''' <param name="basic">基本情報</param>
        ''' <returns>ターミナル情報</returns>
        Public Function CreateTerminalInfo(basic As BenefitBasicInfo) As BenefitTerminalInfo Implements IStyleBenefit.CreateTerminalInfo
            ' Computes totals from the current rows and the given basic record and returns them;
            ' this method makes no SetTerminal call itself, so a caller who wants to keep the
            ' result passes it to SetTerminalInfo.
            Return Me.detail.CalcDetail(basic)
        End Function

        ''' <summary>
        ''' ターミナル情報を取得する
        ''' </summary>
        ''' <returns>ターミナル情報</returns>
        Public Function GetTerminalInfo() As BenefitTerminalInfo Implements IStyleBenefit.GetTerminalInfo
            ' Returns the terminal held by the detail list, which is set by the load constructor,
            ' CopyStyleBenefit or SetTerminalInfo.
            Return Me.detail.GetTerminal
        End Function

        ''' <summary>
        ''' ターミナル情報を設定する
        ''' </summary>
        ''' <param name="terminal">ターミナル情報</param>
        Public Sub SetTerminalInfo(terminal As BenefitTerminalInfo) Implements IStyleBenefit.SetTerminalInfo
            ' Stores a clone, so later edits to the caller's object do not change the saved
            ' totals.
            Me.detail.SetTerminal(terminal.Clone())
        End Sub

        ''' <summary>
        ''' 明細情報をDBに登録する
        ''' </summary>
        Public Sub SaveStyle() Implements IStyleBenefit.SaveStyle
            ' Uses its own connection, so the object does not need to stay connected between
            ' loading and saving.
            Dim conn As IDbConnection = ConnectionFactory.GetOpenConnection()
            Dim trans As IDbTransaction = Nothing

            Try
                ' The three inserts share this transaction, so the basic, detail and terminal
                ' writes are committed together or rolled back together.
                trans = conn.BeginTransaction()

                '基本情報の登録(更新があれば更新)
                Dim basicDao As IBenefitBasicInfoDAO = BenefitDAOFactory.GetBasicInfoBenefitDAO()
                ' The DAO's own comment says it updates instead of inserting when a row already
                ' exists; the detail and terminal writes below are described the same way.
                basicDao.InsertBasicBenefit(trans, Me.basic)

                '明細情報の登録(更新があれば更新)
                Dim detailDao As IBenefitDetailInfoDAO = BenefitDAOFactory.GetDetailInfoBenefitDAO()
                ' The basic record is passed along with the rows to give the DAO the key fields
                ' for every row.
                detailDao.InsertDetailBenefit(trans, Me.detail, Me.basic)

                'ターミナルデータの登録(更新があれば更新)
                Dim terminalDao As IBenefitTerminalInfoDAO = BenefitDAOFactory.GetTerminalInfoBenefitDAO()
                terminalDao.InsertTerminalBenefit(trans, Me.detail, Me.basic)

                ' Commit is reached only after all three writes succeed; any exception goes to a
                ' Catch branch that rolls back.
                trans.Commit()
            Catch ex As DAOException
                trans.Rollback()
                Throw ex
            Catch ex As Exception
                trans.Rollback()
                LogUtil.WriteLog(ex, Me)
                Throw New BusinessException(ErrorMessageResource.GetInstance.GetMessage("BSN001"), ex)
            Finally
                If conn IsNot Nothing Then
                    conn.Close()
                End If
            End Try
        End Sub

        ''' <summary>
        ''' Style情報を削除する
        ''' </summary>
        ''' <param name="info">作成情報</param>
        ''' <param name="user">ユーザー情報</param>
        Public Sub DeleteStyle(info As BenefitCreationInfo, user As User) Implements IStyleBenefit.DeleteStyle
            ' Like SaveStyle, this uses its own connection and a single transaction for all three
            ' deletes.
            Dim conn As IDbConnection = ConnectionFactory.GetOpenConnection()
            Dim trans As IDbTransaction = Nothing

            Try
                trans = conn.BeginTransaction()

                ' Me.basic is replaced by a record holding only the keys taken from info, so after
                ' a delete this object no longer holds the earlier basic data.
                Me.basic = New BenefitBasicInfo(user, info.GetServiceYmm())
                Me.basic.SetInvoiceYmmSeqNo(info.GetClaimYmmSeqNo())
                Me.basic.SetStyleNo(info.GetStyleNo())

                '基本情報の削除
                Dim basicDao As IBenefitBasicInfoDAO = BenefitDAOFactory.GetBasicInfoBenefitDAO()
                ' Deletes run in the order basic, detail, terminal; all three are keyed on the
                ' same record and are committed only together.
                basicDao.DeleteBasicBenefit(trans, Me.basic)

                '明細情報の削除
                Dim detailDao As IBenefitDetailInfoDAO = BenefitDAOFactory.GetDetailInfoBenefitDAO()
                detailDao.DeleteDetailBenefit(trans, Me.basic)

                'ターミナルデータの削除
                Dim terminalDao As IBenefitTerminalInfoDAO = BenefitDAOFactory.GetTerminalInfoBenefitDAO()
                terminalDao.DeleteTerminalBenefit(trans, Me.basic)

                ' Any failure in the three deletes is rolled back in the Catch branches, so a
                ' partly deleted record is never committed.
                trans.Commit()
            Catch ex As DAOException
                trans.Rollback()
                Throw ex
            Catch ex As Exception
                trans.Rollback()
                LogUtil.WriteLog(ex, Me)
                Throw New BusinessException(ErrorMessageResource.GetInstance.GetMessage("BSN001"), ex)
            Finally
                If conn IsNot Nothing Then
                    conn.Close()
                End If
            End Try
        End Sub

        ''' <summary>
        ''' CSVデータを取得する
        ''' </summary>
        ''' <returns>CSVデータ</returns>
        Public Function GetCSVData() As IList Implements IStyleBenefit.GetCSVData
            ' Each entry is one finished CSV line; the caller decides how to join and write the
            ' lines.
            Dim result As IList = New ArrayList

            '明細情報をCSVデータへ変換する
            Dim identifyNo As String = CSVUtil.ToCSV(IdentificationNoMaster.GetInstance().GetIdentificationNoFromStyleNo(Me.basic.GetStyleNo(), Me.GetServiceMonth()).GetNo)

            ' The offer for the service month decides the layout, and the same check is used for
            ' the detail lines and the totals line so that every line in one output shares a
            ' layout.
            Dim user As New InvoiceSevenOfferService(basic.GetServiceMonth)

            Dim detailList As IList = Me.detail.GetDetailList
            ' Every detail line starts with the same identification number, e.g. three rows
            ' produce three lines that each begin with that number.
            For Each detail As BenefitDetailInfo In detailList
                Dim tempDetail As String = ""
                'H18.3の場合別途対応
                If user.GetOffer = InvoiceSevenOfferService.InvoiceSevenService.NursingH1803 Then
                    tempDetail = GetCSVDetailH1803(detail)
                Else
                    tempDetail = GetCSVDetail(detail)
                End If
                result.Add(identifyNo + tempDetail)
            Next
            'ターミナル情報をCSVデータに変換する

            Dim tempTerminal As String = ""
            If user.GetOffer = InvoiceSevenOfferService.InvoiceSevenService.NursingH1803 Then
                'H18.3の場合別途対応
                tempTerminal = GetCSVTerminalH1803()
            Else
                tempTerminal = GetCSVTerminal()
            End If
            ' The totals line is always added last, so the result has the number of detail rows
            ' plus one lines, and a single line when there are no rows.
            result.Add(identifyNo + tempTerminal)

            Return result
        End Function

#Region " ユーティリティメソッド "
        ''' <summary>
        ''' 既存情報を複写する
        ''' </summary>
        ''' <param name="copySource">複写元情報</param>
        Private Sub CopyStyleBenefit(copySource As BenefitCreationInfo)

            ' Called only from the two new-record constructors, after Me.basic has its keys and
            ' Me.detail has been created empty.
            Dim conn As IDbConnection = ConnectionFactory.GetOpenConnection()

            Try
                'Style情報(基本)
                '基本情報の複写
                Dim basicDao As IBenefitBasicInfoDAO = BenefitDAOFactory.GetBasicInfoBenefitDAO()
                ' Only three fields are taken from the source record (care manager number,
                ' consignment office number and consignment care manager number); every other
                ' basic field keeps the value set in the constructor.
                Dim tmp As BenefitBasicInfo = basicDao.FindCopyBasicBenefit(conn, Me.basic, copySource)


                Me.basic.SetChargeCareManagerNumber(tmp.GetChargeCareManagerNumber())
                Me.basic.SetConsignmentOfficeNo(tmp.GetConsignmentOfficeNo())
                Me.basic.SetConsignmentChargeCareManagerNumber(tmp.GetConsignmentChargeCareManagerNumber())


                '明細情報の複写
                Dim detailDao As IBenefitDetailInfoDAO = BenefitDAOFactory.GetDetailInfoBenefitDAO()
                ' The copy queries are keyed on both the new basic record and the source, and the
                ' rows they return are appended as they are.
                Dim detailList As IList = detailDao.FindCopyDetailBenefit(conn, Me.basic, copySource)


                ' A second list collects the same copied rows so that totals are computed only
                ' from them; because Me.detail starts empty at both call sites, the two lists hold
                ' the same rows.
                Dim detailDetailList As New BenefitDetailInfoList

                For Each info As BenefitDetailInfo In detailList
                    Me.detail.AddDetail(info)
                    detailDetailList.AddDetail(info)
                Next

                ' The totals are recalculated against the new basic record instead of being copied
                ' from the source.
                Dim terminal As BenefitTerminalInfo = detailDetailList.CalcDetail(Me.basic)
                Me.detail.SetTerminal(terminal)

            Catch ex As Exception
                ' Unlike the other database methods, every error here, DAO errors included, is
                ' logged and wrapped in a BusinessException.
                LogUtil.WriteLog(ex, Me)
                Throw New BusinessException(ErrorMessageResource.GetInstance.GetMessage("BSN001"), ex)
            Finally
                If conn IsNot Nothing Then
                    conn.Close()
                End If
            End Try
        End Sub

        ''' <summary>
        ''' ヘッダ情報のCSVデータを取得する
        ''' </summary>
        ''' <returns>CSVデータ</returns>
        Private Function GetCSVHeader() As String
            ' These six fields open every line, detail and totals alike.
            Dim result As New StringBuilder
            result.Append(CSVUtil.ToCSV(Me.basic.GetServiceMonth))
            result.Append(CSVUtil.ToCSV(Me.basic.GetInsuranceNo))
            result.Append(CSVUtil.ToCSV(Me.basic.GetOfficeNo))
            result.Append(CSVUtil.ToCSV(Me.basic.GetMakingDivisionCode))
            result.Append(CSVUtil.ToCSV(Me.basic.GetMakingDate))
            result.Append(CSVUtil.ToCSV(Me.basic.GetTypeDivisionCode))
            Return result.ToString()
        End Function

        ''' <summary>
        ''' 基本情報のCSVデータを取得する
        ''' </summary>
        ''' <returns>CSVデータ</returns>
        Private Function GetCSVBasic() As String
            ' The insured person's fields come after the sequence column in every line.
            Dim result As New StringBuilder
            result.Append(CSVUtil.ToCSV(Me.basic.GetInsuredNo))
            result.Append(CSVUtil.ToCSV(Me.basic.GetBirthDay))
            result.Append(CSVUtil.ToCSV(Me.basic.GetGenderCode))
            result.Append(CSVUtil.ToCSV(Me.basic.GetCareStateCode))

            result.Append(CSVUtil.ToCSV(Me.basic.GetUserInsuranceStartYmd))

            '要介護状態区分コードが「06」の場合は日付を設定しない
            If "06".Equals(Me.basic.GetCareStateCode()) Then
                ' When the care state code is "06", an empty field is written so that the column
                ' count stays the same while the end date is left out.
                result.Append(CSVUtil.ToCSV(String.Empty))
            Else
                result.Append(CSVUtil.ToCSV(Me.basic.GetUserInsuranceEndYmd))
            End If


            Return result.ToString()
        End Function

        ''' <summary>
        ''' 明細情報のCSVデータを取得する
        ''' </summary>
        ''' <param name="detail">明細情報</param>
        ''' <returns>CSVデータ</returns>
        Private Function GetCSVDetailH1803(detail As BenefitDetailInfo) As String
            ' Layout for the NursingH1803 offer: header, sequence number, basic fields, one blank
            ' field, creation type, office fields, service kind and units, then four trailing
            ' blank fields.
            Dim result As New StringBuilder
            result.Append(GetCSVHeader())
            ' Formatted to two digits, e.g. a sequence number of 3 becomes "03".
            result.Append(CSVUtil.ToCSV(detail.GetDetailSeq.ToString("00")))
            result.Append(GetCSVBasic())

            result.Append(CSVUtil.ToCSV(""))
            result.Append(CSVUtil.ToCSV(Me.basic.GetCreationType))
            result.Append(CSVUtil.ToCSV(detail.GetServiceOfficeNo))
            result.Append(CSVUtil.ToCSV(detail.GetBusinessOfficeType))

            result.Append(CSVUtil.ToCSV(detail.GetServiceKindCode))
            result.Append(CSVUtil.ToCSVZero(detail.GetSupplyPlanUnitage))

            result.Append(CSVUtil.ToCSV(""))
            result.Append(CSVUtil.ToCSV(""))
            result.Append(CSVUtil.ToCSV(""))
            ' The last field goes through ToEndCSV, unlike the fields before it.
            result.Append(CSVUtil.ToEndCSV(""))

            Return result.ToString()
        End Function

        ''' <summary>
        ''' 明細情報のCSVデータを取得する
        ''' </summary>
        ''' <param name="detail">明細情報</param>
        ''' <returns>CSVデータ</returns>
        Private Function GetCSVDetail(detail As BenefitDetailInfo) As String
            ' Same leading fields as GetCSVDetailH1803; the only difference is seven trailing
            ' blank fields instead of four.
            Dim result As New StringBuilder
            result.Append(GetCSVHeader())
            result.Append(CSVUtil.ToCSV(detail.GetDetailSeq.ToString("00")))
            result.Append(GetCSVBasic())

            result.Append(CSVUtil.ToCSV(""))
            result.Append(CSVUtil.ToCSV(Me.basic.GetCreationType))
            result.Append(CSVUtil.ToCSV(detail.GetServiceOfficeNo))
            result.Append(CSVUtil.ToCSV(detail.GetBusinessOfficeType))

            result.Append(CSVUtil.ToCSV(detail.GetServiceKindCode))
            result.Append(CSVUtil.ToCSVZero(detail.GetSupplyPlanUnitage))

            result.Append(CSVUtil.ToCSV(""))
            result.Append(CSVUtil.ToCSV(""))
            result.Append(CSVUtil.ToCSV(""))
            result.Append(CSVUtil.ToCSV(""))
            result.Append(CSVUtil.ToCSV(""))
            result.Append(CSVUtil.ToCSV(""))
            result.Append(CSVUtil.ToEndCSV(""))
            Return result.ToString()
        End Function


        ''' <summary>
        ''' ターミナル情報計のCSVデータを取得する
        ''' </summary>
        ''' <returns>CSVデータ</returns>
        Private Function GetCSVTerminalH1803() As String
            ' Totals line for the NursingH1803 offer; "99" goes in the sequence column in place of
            ' a detail sequence number.
            Dim result As New StringBuilder
            result.Append(GetCSVHeader())
            result.Append(CSVUtil.ToCSV("99"))
            result.Append(GetCSVBasic())

            ' The limit amount sits where a detail line has its blank field, and the creation type
            ' follows it as in the detail layouts.
            result.Append(CSVUtil.ToCSVZero(Me.detail.GetTerminal.GetAmountSuppliedLimit))
            result.Append(CSVUtil.ToCSV(Me.basic.GetCreationType))
            result.Append(CSVUtil.ToCSV(""))
            result.Append(CSVUtil.ToCSV(""))

            result.Append(CSVUtil.ToCSV(""))
            result.Append(CSVUtil.ToCSV(""))
            result.Append(CSVUtil.ToCSV(""))
            ' This layout writes two subtotals before the total units, and GetCSVTerminal writes
            ' neither.
            result.Append(CSVUtil.ToCSVZero(Me.detail.GetTerminal.GetSpecifiedServiceSubTotales))

            result.Append(CSVUtil.ToCSVZero(Me.detail.GetTerminal.GetStandardPertinentServiceSubTotales))
            result.Append(CSVUtil.ToEndCSVZero(Me.detail.GetTerminal.GetSupplyPlanTotalUnits))

            Return result.ToString
        End Function


        ''' <summary>
        ''' ターミナル情報計のCSVデータを取得する
        ''' </summary>
        ''' <returns>CSVデータ</returns>
        Private Function GetCSVTerminal() As String
            ' Totals line for every other offer: after the blank fields it writes the total units
            ' and then the three care manager and consignment fields that CopyStyleBenefit copies.
            Dim result As New StringBuilder
            result.Append(GetCSVHeader())
            result.Append(CSVUtil.ToCSV("99"))
            result.Append(GetCSVBasic())

            result.Append(CSVUtil.ToCSVZero(Me.detail.GetTerminal.GetAmountSuppliedLimit))
            result.Append(CSVUtil.ToCSV(Me.basic.GetCreationType))
            result.Append(CSVUtil.ToCSV(""))
            result.Append(CSVUtil.ToCSV(""))

            result.Append(CSVUtil.ToCSV(""))
            result.Append(CSVUtil.ToCSV(""))
            result.Append(CSVUtil.ToCSV(""))
            result.Append(CSVUtil.ToCSV(""))
            result.Append(CSVUtil.ToCSV(""))

            result.Append(CSVUtil.ToCSVZero(Me.detail.GetTerminal.GetSupplyPlanTotalUnits))
            ' These three values come from the basic record, not from the terminal.
            result.Append(CSVUtil.ToCSV(basic.GetChargeCareManagerNumber))
            result.Append(CSVUtil.ToCSV(basic.GetConsignmentOfficeNo))
            result.Append(CSVUtil.ToEndCSV(basic.GetConsignmentChargeCareManagerNumber))

            Return result.ToString
        End Function

#End Region

    End Class


    ''' <summary>
    ''' Styleヘルプファクトリクラス
    ''' </summary>
    Public Class StyleBenefitFactory

        ''' <summary>
        ''' Only style number "13" is supported; any other number returns Nothing, so callers must
        ''' check the result.
        ''' </summary>
        Public Shared Function GetBasicInfoBenefit(serviceYmm As String, invoiceYmmSeqNo As Integer, styleNo As String _
                       , user As User) As IStyleBenefit


            Select Case styleNo
                Case "13"
                    Return New StyleBenefit(serviceYmm, invoiceYmmSeqNo, styleNo, user)
            End Select

            Return Nothing

        End Function

        ''' <summary>
        ''' Same as the overload above, but passes the copy source through to the copying
        ''' constructor.
        ''' </summary>
        Public Shared Function GetBasicInfoBenefit(serviceYmm As String, invoiceYmmSeqNo As Integer, styleNo As String _
                       , user As User, copySource As BenefitCreationInfo) As IStyleBenefit

            Select Case styleNo
                Case "13"
                    Return New StyleBenefit(serviceYmm, invoiceYmmSeqNo, styleNo, user, copySource)
            End Select
            Return Nothing

        End Function


        ''' <summary>
        ''' Loads an existing record with update set to True, so details are read with
        ''' FindDetailBenefit.
        ''' </summary>
        Public Shared Function OpenBasicInfoBenefit(info As BenefitCreationInfo, user As User) As IStyleBenefit

            Select Case info.GetStyleNo
                Case "13"
                    Return New StyleBenefit(info, user, True)
            End Select

            Return Nothing

        End Function

        ''' <summary>
        ''' Loads an existing record with update set to False, so details are read with
        ''' FindReferenceDetailBenefit.
        ''' </summary>
        Public Shared Function ReferenceBasicInfoBenefit(info As BenefitCreationInfo, user As User) As IStyleBenefit

            Select Case info.GetStyleNo
                Case "13"
                    Return New StyleBenefit(info, user, False)
            End Select

            Return Nothing

        End Function


        ''' <summary>
        ''' Returns an object from the default constructor, which leaves the basic record and the
        ''' detail list unset; SetBasicInfo assigns only the basic record.
        ''' </summary>
        Public Shared Function GetBasicInfoBenefit(styleNo As String) As IStyleBenefit

            Select Case styleNo
                Case "13"
                    Return New StyleBenefit
            End Select

            Return Nothing

        End Function


    End Class

End Namespace
