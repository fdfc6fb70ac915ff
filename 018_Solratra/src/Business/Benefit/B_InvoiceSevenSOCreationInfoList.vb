' Reads and updates 7SO creation data, and builds, loads, saves, deletes and exports one style's
' benefit-management record. The record has three parts: a basic part, a list of detail rows, and
' a terminal (totals) part. InvoiceSevenSOCreationInfoList is stateless: each call opens a
' connection, asks a DAO for data and closes the connection. StyleBenefit keeps the three parts as
' state. Its constructors either build a new record, optionally copying from a source record, or
' load an existing one. SaveStyle and DeleteStyle write all three parts in one transaction, and
' GetCSVData turns them into CSV rows. StyleBenefitFactory creates a StyleBenefit only for style
' number "13".
Option Explicit On

Imports Business
Imports Business.ControlMaster
Imports Business.ControlMaster.TO
Imports Business.Benefit.DAO
Imports Business.Benefit.TO
Imports DAO
Imports Util
Imports Util.Logger
Imports Util.Resource
Imports Business.Ledger.MUser.TO

Namespace Business.Benefit

    ''' <summary>7SO作成情報</summary>
    Public Class InvoiceSevenSOCreationInfoList

        ''' <summary>
        ''' 処理年月に紐付く作成保険者一覧を検索する
        ''' </summary>
        ''' <param name="serviceMonth">処理年月</param>
        ''' <returns>作成保険者リスト</returns>
        Public Function GetCreationUserList(ByVal serviceMonth As String) As IList
            ' Each public method of this class opens its own connection and gets its DAO from
            ' InvoiceSevenSODAOFactory. It closes the connection in Finally, so no connection or
            ' DAO state is kept between calls.
            Dim conn As IDbConnection = ConnectionFactory.GetOpenConnection()
            Try
                Dim dao As InvoiceSevenSOCreationInfoDAO = InvoiceSevenSODAOFactory.GetInvoiceSevenSOCreationInfoDAO()
                ' The hokensya lookup below runs once per creation user on this same open
                ' connection. With N users, the method makes N+1 DAO calls before the connection
                ' closes.
                Dim ls As IList = dao.FindCreationUser(conn, serviceMonth)
                For Each ccUser As InvoiceSevenSOCreationUser In ls
                    ' 紐付く保険者番号が1件の場合、設定する
                    Dim hokensyaNoList As IList = dao.FindHokensyaNo(conn, serviceMonth, ccUser)
                    ' Only an unambiguous match is written back. With exactly one number it is set
                    ' on the user; with zero, or two or more, the user keeps whatever
                    ' FindCreationUser returned. The inner loop therefore runs exactly once when
                    ' it runs at all.
                    If hokensyaNoList.Count = 1 Then
                        For Each hokensyaNo As InvoiceSevenSOCreationUser In hokensyaNoList
                            ccUser.SetHokensyaNo(hokensyaNo.GetHokensyaNo())
                        Next
                    End If
                Next
                ' Returns the same list FindCreationUser produced, now carrying any hokensya
                ' numbers set above.
                Return ls

            Catch e As DAOException
                ' A DAOException passes through unchanged and unlogged. Any other exception is
                ' logged and wrapped in a BusinessException carrying the EKB001 UI message. The
                ' other database methods in this file use the same pattern, except
                ' CopyStyleBenefit, which wraps everything.
                Throw e
            Catch e As Exception
                LogUtil.WriteLog(e, Nothing)
                Throw New BusinessException(UIMessageResource.GetInstance().GetUIMessage("EKB001").GetMessage(), e)
            Finally
                If conn IsNot Nothing Then
                    conn.Close()
                End If
            End Try
        End Function

        ''' <summary>
        ''' 処理年月に紐付くE-SO情報を検索する
        ''' </summary>
        ''' <param name="serviceMonth">処理年月</param>
        ''' <returns>E-SO情報リスト</returns>
        Public Function GetConditionSO(ByVal serviceMonth As String) As IList
            Dim conn As IDbConnection = ConnectionFactory.GetOpenConnection()
            Try
                Dim dao As IInvoiceSevenSOCreationInfoDAO = InvoiceSevenSODAOFactory.GetInvoiceSevenSOCreationInfoDAO()
                ' The list is returned exactly as the DAO built it. Finally closes the connection
                ' after Return has taken the value.
                Return dao.FindConditionSO(conn, serviceMonth)
            Catch e As DAOException
                Throw e
            Catch e As Exception
                LogUtil.WriteLog(e, Nothing)
                Throw New BusinessException(UIMessageResource.GetInstance().GetUIMessage("EKB001").GetMessage(), e)
            Finally
                If conn IsNot Nothing Then
                    conn.Close()
                End If
            End Try
        End Function

        ''' <summary>
        ''' 7SO作成相談一覧情報を取得する
        ''' </summary>
        ''' <param name="result">7SO取得結果</param>
        ''' <returns>7SO作成相談一覧情報</returns>
        Public Function GetCreationConsultList(ByVal result As InvoiceSevenSOResult) As IList
            Dim conn As IDbConnection = ConnectionFactory.GetOpenConnection()
            Try
                Dim dao As InvoiceSevenSOCreationInfoDAO = InvoiceSevenSODAOFactory.GetInvoiceSevenSOCreationInfoDAO()
                ' All search conditions come from the InvoiceSevenSOResult passed in; nothing is
                ' checked here before the query.
                Return dao.FindCreationConsult(conn, result)
            Catch e As DAOException
                Throw e
            Catch e As Exception
                LogUtil.WriteLog(e, Nothing)
                Throw New BusinessException(UIMessageResource.GetInstance().GetUIMessage("EKB001").GetMessage(), e)
            Finally
                If conn IsNot Nothing Then
                    conn.Close()
                End If
            End Try
        End Function

        ''' <summary>
        ''' 7SO作成相談一覧の給付額を取得する
        ''' </summary>
        ''' <param name="result">7SO取得結果</param>
        ''' <returns>給付額一覧情報</returns>
        Public Function GetBenefitRates(ByVal result As InvoiceSevenSOResult) As IList
            Dim conn As IDbConnection = ConnectionFactory.GetOpenConnection()
            Try
                Dim dao As InvoiceSevenSOCreationInfoDAO = InvoiceSevenSODAOFactory.GetInvoiceSevenSOCreationInfoDAO()
                ' Takes the same InvoiceSevenSOResult as GetCreationConsultList. A caller can
                ' fetch the consult rows and their benefit amounts with one result object, but
                ' over two separate connections.
                Return dao.FindBenefitRates(conn, result)
            Catch e As DAOException
                Throw e
            Catch e As Exception
                LogUtil.WriteLog(e, Nothing)
                Throw New BusinessException(UIMessageResource.GetInstance().GetUIMessage("EKB001").GetMessage(), e)
            Finally
                If conn IsNot Nothing Then
                    conn.Close()
                End If
            End Try
        End Function

        ''' <summary>
        ''' 7SO作成相談区分一覧情報を更新する
        ''' </summary>
        ''' <param name="info">相談更新情報</param>
        Public Sub UpdateCreationConsult(ByVal info As InvoiceSevenSOConsult)
            Dim conn As IDbConnection = ConnectionFactory.GetOpenConnection()
            Dim tx As IDbTransaction = Nothing
            Try
                ' The update runs inside a transaction. Commit happens only after
                ' UpdateCreationConsult returns, and both catch blocks roll back, so a failed
                ' update leaves no partial write.
                tx = conn.BeginTransaction()
                InvoiceSevenSODAOFactory.GetInvoiceSevenSOCreationInfoDAO().
                    UpdateCreationConsult(tx, info)
                tx.Commit()

            Catch e As DAOException
                tx.Rollback()
                Throw e
            Catch e As Exception
                tx.Rollback()
                LogUtil.WriteLog(e, Nothing)
                Throw New BusinessException(UIMessageResource.GetInstance().GetUIMessage("EKB001").GetMessage(), e)
            Finally
                If conn IsNot Nothing Then
                    conn.Close()
                End If
            End Try
        End Sub

    End Class

    ''' <summary>
    ''' 7SO内訳給付管理(13号)
    ''' </summary>
    Public Class StyleBenefit
        Implements IStyleBenefit

        ''' <summary>
        ''' basic carries the key values set in the constructors: service month, invoice sequence
        ''' number and style number. Every save, delete and lookup below uses it.
        ''' </summary>
        Protected basic As BenefitBasicInfo                 ' 給付管理基本情報
        ''' <summary>
        ''' detail holds both the detail rows and the terminal object that GetTerminalInfo and the
        ''' CSV builders read.
        ''' </summary>
        Protected detail As BenefitDetailInfoList           ' 給付管理内訳情報
        ''' <summary>
        ''' Only SetTerminalInfo writes this field. Every other member reaches the terminal through
        ''' detail.
        ''' </summary>
        Protected terminal As BenefitTerminalInfo           ' 給付管理終端情報
        ''' <summary>
        ''' Set by the two build-from-scratch constructors and used there to look up a copy source.
        ''' The loading constructor does not set it, and GetCSVData looks the number up again rather
        ''' than reading this field.
        ''' </summary>
        Protected identification As IdentificationNo        ' 識別番号情報

        ''' <summary>
        ''' Leaves basic, detail, terminal and identification as Nothing. SetTerminalInfo is the
        ''' only member here that checks for a missing detail list.
        ''' </summary>
        Public Sub New()
        End Sub

        ''' <summary>
        ''' Builds a new record for a style and month. If a copy-source record exists for this user
        ''' and identification number, its content is copied in. Otherwise the detail list starts
        ''' empty and no terminal is set here.
        ''' </summary>
        Public Sub New(serviceYmm As String, invoiceYmmSeqNo As Integer, styleNo As String, user As User)

            Dim identMaster As IdentificationNoMaster = IdentificationNoMaster.GetInstance()
            ' The identification must be resolved first, because its number drives the copy-source
            ' lookup on the next lines.
            identification = identMaster.GetIdentificationNoFromStyleNo(styleNo, serviceYmm)

            Dim creationInfoList As New BenefitCreationInfoList()
            Dim creationInfo As BenefitCreationInfo = creationInfoList.GetCreationInfoCopySource(user, identification.GetNo(), serviceYmm)

            ' 主キーを設定する
            Me.basic = New BenefitBasicInfo(user, serviceYmm)
            Me.basic.SetInvoiceYmmSeqNo(invoiceYmmSeqNo)
            Me.basic.SetStyleNo(styleNo)

            '給付管理基本情報の適用を完成させる
            Me.basic.SetCreationType(user.GetUserService().GetCreationType())
            ' basic and detail must both exist before CopyStyleBenefit runs. That method reads
            ' basic's service month and adds rows to Me.detail.
            detail = New BenefitDetailInfoList

            ' 複製元の給付管理があれば複製する
            If creationInfo IsNot Nothing Then
                CopyStyleBenefit(creationInfo)
            End If
        End Sub

        ''' <summary>
        ''' Same steps as the constructor above, except the copy source is supplied by the caller
        ''' and is always copied; no source lookup is made.
        ''' </summary>
        Public Sub New(serviceYmm As String, invoiceYmmSeqNo As Integer, styleNo As String, user As User, copySource As BenefitCreationInfo)

            '識別番号ﾏｽﾀから識別番号情報を取得する
            Dim identMaster As IdentificationNoMaster = IdentificationNoMaster.GetInstance()
            identification = identMaster.GetIdentificationNoFromStyleNo(styleNo, serviceYmm)

            ' 主キーを設定する
            Me.basic = New BenefitBasicInfo(user, serviceYmm)
            Me.basic.SetInvoiceYmmSeqNo(invoiceYmmSeqNo)
            Me.basic.SetStyleNo(styleNo)

            '給付管理基本情報の適用を完成させる
            Me.basic.SetCreationType(user.GetUserService().GetCreationType())
            detail = New BenefitDetailInfoList

            ' 複製元の給付管理を複製する
            CopyStyleBenefit(copySource)
        End Sub

        ''' <summary>
        ''' Loads an existing record. update True reads details through FindDetailBenefit; False
        ''' reads them through FindReferenceDetailBenefit. The factory passes True from
        ''' OpenBasicInfoBenefit and False from ReferenceBasicInfoBenefit. One connection serves all
        ''' three reads.
        ''' </summary>
        Public Sub New(info As BenefitCreationInfo, user As User, update As Boolean)
            Dim conn As IDbConnection = ConnectionFactory.GetOpenConnection()
            Try
                ' 給付管理基本情報を取得する
                Dim copyBasic As New BenefitBasicInfo(user, info.GetServiceYmm())
                copyBasic.SetServiceMonth(info.GetServiceYmm())
                copyBasic.SetInvoiceYmmSeqNo(info.GetClaimYmmSeqNo())
                copyBasic.SetStyleNo(info.GetStyleNo())
                detail = New BenefitDetailInfoList()
                Dim basicDao As IBenefitBasicInfoDAO = BenefitDAOFactory.GetBasicInfoBenefitDAO()
                basic = basicDao.FindBasicBenefit(conn, copyBasic)

                ' 給付管理内訳情報を取得する
                Dim detailDao As IBenefitDetailInfoDAO = BenefitDAOFactory.GetDetailInfoBenefitDAO()
                Dim details As IList = Nothing
                If (update) Then
                    details = detailDao.FindDetailBenefit(conn, copyBasic)
                Else
                    details = detailDao.FindReferenceDetailBenefit(conn, copyBasic)
                End If
                For Each det As BenefitDetailInfo In details
                    detail.AddDetail(det)
                Next

                ' 給付管理終端情報を取得する
                Dim terminal As BenefitTerminalInfo = BenefitDAOFactory.GetTerminalInfoBenefitDAO().FindTerminalBenefit(conn, Me.basic)
                Me.detail.SetTerminal(terminal)
            Catch e As DAOException
                Throw e
            Catch e As Exception
                LogUtil.WriteLog(e, Me)
                Throw New BusinessException(UIMessageResource.GetInstance().GetUIMessage("EKB001").GetMessage(), e)
            Finally
                If conn IsNot Nothing Then
                    conn.Close()
                End If
            End Try
        End Sub

        ''' <summary>処理年月</summary>
        Public Function GetServiceMonth() As String _
                                                Implements IStyleBenefit.GetServiceMonth
            Return basic.GetServiceMonth()
        End Function

        ''' <summary>
        ''' 給付管理基本情報を取得する
        ''' </summary>
        ''' <returns>給付管理基本情報</returns>
        Public Function GetBasicInfo() As BenefitBasicInfo _
                                                Implements IStyleBenefit.GetBasicInfo
            ' Hands out a Clone of basic instead of the held instance. Changes a caller makes take
            ' effect only when passed back through SetBasicInfo.
            Return CType(basic.Clone(), BenefitBasicInfo)
        End Function

        ''' <summary>
        ''' 給付管理基本情報を設定する
        ''' </summary>
        ''' <param name="basic">給付管理基本情報</param>
        Public Sub SetBasicInfo(basic As BenefitBasicInfo) _
                                           Implements IStyleBenefit.SetBasicInfo
            ' Stores a Clone, so the caller's object and this record's basic are not the same
            ' instance.
            Me.basic = CType(basic.Clone(), BenefitBasicInfo)
        End Sub

        ''' <summary>
        ''' 給付管理内訳情報を追加する
        ''' </summary>
        ''' <param name="detail">給付管理内訳情報</param>
        Public Sub AddDetailInfo(detail As BenefitDetailInfo) _
                                           Implements IStyleBenefit.AddDetailInfo
            ' These row methods only delegate to the detail list. No terminal recalculation is
            ' started from this class when rows change.
            Me.detail.AddDetail(detail)
        End Sub

        ''' <summary>
        ''' 給付管理内訳情報を更新する
        ''' </summary>
        ''' <param name="detail">給付管理内訳情報</param>
        Public Sub UpdateDetailInfo(detail As BenefitDetailInfo) _
                                           Implements IStyleBenefit.UpdateDetailInfo
            Me.detail.UpdateDetail(detail)
        End Sub

        ''' <summary>
        ''' 給付管理内訳情報を除外する
        ''' </summary>
        ''' <param name="detail">給付管理内訳情報</param>
        Public Sub RemoveDetailInfo(detail As BenefitDetailInfo) _
                                           Implements IStyleBenefit.RemoveDetailInfo
            Me.detail.RemoveDetail(detail)
        End Sub

        ''' <summary>
        ''' 給付管理内訳情報リストを取得する
        ''' </summary>
        ''' <returns>給付管理内訳情報リスト</returns>
        Public Function GetDetailInfoList() As IList _
                                           Implements IStyleBenefit.GetDetailInfoList
            Return detail.GetDetailList()
        End Function

        ''' <summary>
        ''' 給付管理内訳情報リストの件数を取得する
        ''' </summary>
        ''' <returns>給付管理内訳情報リストの件数</returns>
        Public Function GetDetailCount() As Integer _
                                           Implements IStyleBenefit.GetDetailCount
            Return detail.Count()
        End Function

        ''' <summary>
        ''' 給付管理内訳情報リストを開放する
        ''' </summary>
        Public Sub RemoveAllDetailInfo() _
                                           Implements IStyleBenefit.RemoveAllDetailInfo
            detail.RemoveAllDetail()
        End Sub

        ''' <summary>
        ''' 給付管理終端情報を生成する
        ''' </summary>
        ''' <param name="basic">給付管理基本情報</param>
        ''' <returns>給付管理終端情報</returns>
        Public Function CreateTerminalInfo(basic As BenefitBasicInfo) As BenefitTerminalInfo _
                                           Implements IStyleBenefit.CreateTerminalInfo
            ' Returns whatever CalcDetail derives from the current rows and the given basic.
            ' Unlike CopyStyleBenefit, it does not pass the result to SetTerminal.
            Return detail.CalcDetail(basic)
        End Function

        ''' <summary>
        ''' 給付管理終端情報を取得する
        ''' </summary>
        ''' <returns>給付管理終端情報</returns>
        Public Function GetTerminalInfo() As BenefitTerminalInfo _
                                           Implements IStyleBenefit.GetTerminalInfo
            ' Reads the terminal held by detail, which is the copy the loading constructor,
            ' CopyStyleBenefit and SetTerminalInfo update. The terminal field itself is not
            ' consulted.
            Return detail.GetTerminal()
        End Function

        ''' <summary>
        ''' 給付管理終端情報を設定する
        ''' </summary>
        ''' <param name="terminal">給付管理終端情報</param>
        Public Sub SetTerminalInfo(terminal As BenefitTerminalInfo) _
                                           Implements IStyleBenefit.SetTerminalInfo
            ' The clone is kept in the field and also pushed into detail, because GetTerminalInfo
            ' and the CSV builders read from detail. The null check covers objects made by the
            ' parameterless constructor.
            Me.terminal = CType(terminal.Clone(), BenefitTerminalInfo)
            If Me.detail IsNot Nothing Then Me.detail.SetTerminal(Me.terminal)
        End Sub

        ''' <summary>
        ''' 給付管理明細（１スタイル分）を保存する
        ''' </summary>
        Public Sub SaveStyle() _
                                           Implements IStyleBenefit.SaveStyle
            Dim conn As IDbConnection = ConnectionFactory.GetOpenConnection()
            Dim tx As IDbTransaction = Nothing

            Try
                ' Inserts run in the order basic, detail, terminal on one transaction. Either all
                ' three parts are stored or, on any exception, all are rolled back.
                tx = conn.BeginTransaction()

                ' 給付管理基本情報を登録する
                BenefitDAOFactory.GetBasicInfoBenefitDAO().
                        InsertBasicBenefit(tx, basic)

                ' 給付管理内訳情報を登録する
                BenefitDAOFactory.GetDetailInfoBenefitDAO().
                        InsertDetailBenefit(tx, detail, basic)

                ' 給付管理終端情報を登録する
                BenefitDAOFactory.GetTerminalInfoBenefitDAO().
                        InsertTerminalBenefit(tx, detail, basic)

                tx.Commit()

            Catch e As DAOException
                tx.Rollback()
                Throw e
            Catch e As Exception
                tx.Rollback()
                LogUtil.WriteLog(e, Me)
                Throw New BusinessException(UIMessageResource.GetInstance().GetUIMessage("EKB001").GetMessage(), e)
            Finally
                If conn IsNot Nothing Then
                    conn.Close()
                End If
            End Try
        End Sub

        ''' <summary>
        ''' 給付管理明細（１スタイル分）を削除する
        ''' </summary>
        Public Sub DeleteStyle(info As BenefitCreationInfo, user As User) _
                                        Implements IStyleBenefit.DeleteStyle
            Dim conn As IDbConnection = ConnectionFactory.GetOpenConnection()
            Dim tx As IDbTransaction = Nothing

            Try
                tx = conn.BeginTransaction()

                ' 給付管理基本情報を生成する
                basic = New BenefitBasicInfo(user, info.GetServiceYmm)
                basic.SetInvoiceYmmSeqNo(info.GetClaimYmmSeqNo)
                basic.SetStyleNo(info.GetStyleNo)

                ' 給付管理基本情報を削除する
                BenefitDAOFactory.GetBasicInfoBenefitDAO().
                        DeleteBasicBenefit(tx, basic)

                ' 給付管理内訳情報を削除する
                BenefitDAOFactory.GetDetailInfoBenefitDAO().
                        DeleteDetailBenefit(tx, basic)

                ' 給付管理終端情報を削除する
                BenefitDAOFactory.GetTerminalInfoBenefitDAO().
                        DeleteTerminalBenefit(tx, basic)

                ' The three deletes commit together. A failure in any of them rolls back the
                ' earlier ones.
                tx.Commit()

            Catch e As DAOException
                tx.Rollback()
                Throw e
            Catch e As Exception
                tx.Rollback()
                LogUtil.WriteLog(e, Me)
                Throw New BusinessException(UIMessageResource.GetInstance().GetUIMessage("EKB001").GetMessage(), e)
            Finally
                If conn IsNot Nothing Then
                    conn.Close()
                End If
            End Try
        End Sub

        ''' <summary>
        ''' 給付管理明細をCSV出力する(改行コードはCRLF)
        ''' </summary>
        ''' <returns>明細CSVリスト</returns>
        Public Function GetCSVData() As IList _
                                           Implements IStyleBenefit.GetCSVData

            ' Produces one row per detail, in GetDetailList order, followed by one terminal row.
            ' With zero details the list still holds exactly one element, the terminal row.
            Dim ls As IList = New ArrayList()

            ' Every row is prefixed with the identification number looked up afresh from the style
            ' number and service month, not taken from the identification field.
            Dim headerIdentificationNo As String = CSVUtil.ToCSV(IdentificationNoMaster.GetInstance().
                                                   GetIdentificationNoFromStyleNo(basic.GetStyleNo, Me.GetServiceMonth).GetNo())

            ' The offer service for the record's service month picks between the two CSV layouts.
            ' The same choice is applied to detail rows and the terminal row, so they always share
            ' one layout.
            Dim offer As New InvoiceSevenOfferService(basic.GetServiceMonth())

            '内訳部
            For Each det As BenefitDetailInfo In detail.GetDetailList()
                Dim line As String = ""

                If offer.GetOffer = InvoiceSevenOfferService.InvoiceSevenService.H18 Then
                    line = GetCSVDetailH1803(det)
                Else
                    line = GetCSVDetail(det)
                End If
                ls.Add(headerIdentificationNo + line)
            Next

            '終端部
            Dim terminalCsv As String = ""
            If offer.GetOffer = InvoiceSevenOfferService.InvoiceSevenService.H18 Then
                terminalCsv = GetCSVTerminalH1803()
            Else
                terminalCsv = GetCSVTerminal()
            End If
            ' The terminal row is always appended last, after all detail rows.
            ls.Add(headerIdentificationNo + terminalCsv)

            Return ls
        End Function

        ' 給付管理基本情報から複製する
        Private Sub CopyStyleBenefit(copySource As BenefitCreationInfo)
            ' Opens its own connection, separate from any connection the calling constructor
            ' holds.
            Dim conn As IDbConnection = ConnectionFactory.GetOpenConnection()

            Try
                Dim copyBasic As BenefitBasicInfo = BenefitDAOFactory.GetBasicInfoBenefitDAO().
                        FindCopyBasicBenefit(conn, basic, copySource)

                ' 複製元の基本情報は担当CM・委託先情報のみコピーする
                basic.SetChargeCareManagerNumber(copyBasic.GetChargeCareManagerNumber())
                basic.SetConsignmentOfficeNo(copyBasic.GetConsignmentOfficeNo())
                basic.SetConsignmentChargeCareManagerNumber(copyBasic.GetConsignmentChargeCareManagerNumber())

                ' 給付管理内訳情報を検索する
                Dim details As IList = BenefitDAOFactory.GetDetailInfoBenefitDAO().
                        FindCopyDetailBenefit(conn, basic, copySource)
                Dim copyDetailList As New BenefitDetailInfoList()
                ' The loop variable shadows the detail field, which is why the field is reached as
                ' Me.detail here.
                For Each detail As BenefitDetailInfo In details
                    ' サービス年月の範囲内であればコピーする
                    If basic.GetServiceMonth() >= detail.GetServiceKind().GetStartMonth() AndAlso _
                            basic.GetServiceMonth() <= detail.GetServiceKind().GetEndMonth() Then
                        ' 複製元の内訳の範囲がサービス年月を含む場合
                        Me.detail.AddDetail(detail)
                        copyDetailList.AddDetail(detail)
                    End If
                Next

                ' 終端部を生成する
                Me.detail.SetTerminal(copyDetailList.CalcDetail(basic))

            Catch e As Exception
                LogUtil.WriteLog(e, Me)
                Throw New BusinessException(UIMessageResource.GetInstance().GetUIMessage("EKB001").GetMessage(), e)
            Finally
                If conn IsNot Nothing Then
                    conn.Close()
                End If
            End Try
        End Sub

        ' ヘッダ部の作成
        Private Function GetCSVHeader() As String
            ' Six fields shared by the head of every detail and terminal row.
            Dim line As New Text.StringBuilder()
            line.Append(CSVUtil.ToCSV(basic.GetServiceMonth()))                     '処理年月
            line.Append(CSVUtil.ToCSV(basic.GetInsuranceNo()))                      '保険者番号
            line.Append(CSVUtil.ToCSV(basic.GetOfficeNo()))                         '事業所番号
            line.Append(CSVUtil.ToCSV(basic.GetMakingDivisionCode()))               '作成区分
            line.Append(CSVUtil.ToCSV(basic.GetMakingDate()))                       '作成年月日
            line.Append(CSVUtil.ToCSV(basic.GetTypeDivisionCode()))                 '種類区分
            Return line.ToString()
        End Function

        ' 基本部の作成
        Private Function GetCSVBasic() As String
            ' Six fields shared by every row; the last one is either the end date or an empty
            ' value.
            Dim line As New Text.StringBuilder()
            line.Append(CSVUtil.ToCSV(basic.GetInsuredNo()))                        '被保険者証番号
            line.Append(CSVUtil.ToCSV(basic.GetBirthDay()))                         '生年月日
            line.Append(CSVUtil.ToCSV(basic.GetGenderCode()))                       '性別
            line.Append(CSVUtil.ToCSV(basic.GetCareStateCode()))                    '要介護状態区分コード
            line.Append(CSVUtil.ToCSV(basic.GetUserInsuranceStartYmd()))            '認定開始年月日
            ' For care state code "06", the end-date column is still written, but empty, so every
            ' row keeps the same column count.
            If "06".Equals(basic.GetCareStateCode()) Then
                '要介護状態区分区分コードが認定外の場合は空白とする
                line.Append(CSVUtil.ToCSV(String.Empty))                            '認定期間(TO)
            Else
                line.Append(CSVUtil.ToCSV(basic.GetUserInsuranceEndYmd()))          '認定終了年月日
            End If
            Return line.ToString()
        End Function

        ' 内訳情報のCSV出力(H18.03より手動開始の場合)
        Private Function GetCSVDetailH1803(detail As BenefitDetailInfo) As String
            Dim line As New Text.StringBuilder()
            line.Append(GetCSVHeader())                                         'ヘッダ部共通
            ' Formats the sequence to at least two digits, so a sequence of 3 is written as "03".
            line.Append(CSVUtil.ToCSV(detail.GetDetailSeq().ToString("00")))    '内訳連番
            line.Append(GetCSVBasic())                                          '基本部共通
            line.Append(CSVUtil.ToCSV(""))                                      '給付額(制限内)
            line.Append(CSVUtil.ToCSV(basic.GetCreationType()))                 '作成区分コード
            line.Append(CSVUtil.ToCSV(detail.GetServiceOfficeNo()))             '事業所番号
            line.Append(CSVUtil.ToCSV(detail.GetBusinessOfficeType()))          '地域区分
            line.Append(CSVUtil.ToCSV(detail.GetServiceKindCode()))             'サービス種類等コード
            line.Append(CSVUtil.ToCSVZero(detail.GetSupplyPlanUnitage()))       '給付計画単位数
            line.Append(CSVUtil.ToCSV(""))                                      '１単位あたりの金額
            line.Append(CSVUtil.ToCSV(""))                                      '又は その給付費用金額
            line.Append(CSVUtil.ToCSV(""))                                      '上記のうち利用者負担額
            ' After the basic part, this layout adds 10 fields. With the 6 header fields, the
            ' sequence and the 6 basic fields, a row has 23 fields plus the identification prefix,
            ' the same as GetCSVTerminalH1803.
            line.Append(CSVUtil.ToEndCSV(""))                                   '給付サービス回数(月間)
            Return line.ToString()
        End Function

        ' 内訳情報のCSV出力
        Private Function GetCSVDetail(detail As BenefitDetailInfo) As String
            Dim line As New Text.StringBuilder()
            line.Append(GetCSVHeader())                                         'ヘッダ部共通
            line.Append(CSVUtil.ToCSV(detail.GetDetailSeq().ToString("00")))    '内訳連番
            line.Append(GetCSVBasic())                                          '基本部共通
            line.Append(CSVUtil.ToCSV(""))                                      '給付額(制限内)
            line.Append(CSVUtil.ToCSV(basic.GetCreationType()))                 '作成区分コード
            line.Append(CSVUtil.ToCSV(detail.GetServiceOfficeNo()))             '事業所番号
            line.Append(CSVUtil.ToCSV(detail.GetBusinessOfficeType()))          '地域区分
            line.Append(CSVUtil.ToCSV(detail.GetServiceKindCode()))             'サービス種類等コード
            line.Append(CSVUtil.ToCSVZero(detail.GetSupplyPlanUnitage()))       '給付計画単位数
            line.Append(CSVUtil.ToCSV(""))                                      '１単位あたりの金額
            line.Append(CSVUtil.ToCSV(""))                                      '又は その給付費用金額
            line.Append(CSVUtil.ToCSV(""))                                      '上記のうち利用者負担額
            line.Append(CSVUtil.ToCSV(""))                                      '給付サービス回数(月間)
            line.Append(CSVUtil.ToCSV(""))                                      '給付日数(月間)
            line.Append(CSVUtil.ToCSV(""))                                      '総給付計画単位数
            ' This layout adds 13 fields after the basic part, 26 in all plus the prefix, matching
            ' GetCSVTerminal.
            line.Append(CSVUtil.ToEndCSV(""))                                   '給付サービス回数(月間)
            Return line.ToString()
        End Function

        '終端部のCSV出力(H18.03より手動開始の場合)
        Private Function GetCSVTerminalH1803() As String
            Dim line As New Text.StringBuilder()
            line.Append(GetCSVHeader())                                                         'ヘッダー部
            ' The fixed "99" in the sequence column marks this row as the terminal row.
            line.Append(CSVUtil.ToCSV("99"))                                                    '内訳連番
            line.Append(GetCSVBasic())                                                          '基本部共通
            line.Append(CSVUtil.ToCSVZero(detail.GetTerminal().GetAmountSuppliedLimit()))       '給付額(制限内)
            line.Append(CSVUtil.ToCSV(basic.GetCreationType()))                                 '作成区分コード
            ' These five blanks fill the office, area, service kind, planned units and per-unit
            ' columns. As a result, (A), (B) and the total fall under the cost, user-burden and
            ' service-count columns of the H18 detail layout.
            line.Append(CSVUtil.ToCSV(""))
            line.Append(CSVUtil.ToCSV(""))
            line.Append(CSVUtil.ToCSV(""))
            line.Append(CSVUtil.ToCSV(""))
            line.Append(CSVUtil.ToCSV(""))
            line.Append(CSVUtil.ToCSVZero(detail.GetTerminal().GetSpecifiedServiceSubTotales()))            '介護保険給付対象サービス計(A)
            line.Append(CSVUtil.ToCSVZero(detail.GetTerminal().GetStandardPertinentServiceSubTotales()))    '基準該当居宅サービス計(B)
            line.Append(CSVUtil.ToEndCSVZero(detail.GetTerminal().GetSupplyPlanTotalUnits()))   '合計(A)+(B)
            Return line.ToString()
        End Function

        '終端部のCSV出力
        Private Function GetCSVTerminal() As String

            Dim line As New Text.StringBuilder()
            line.Append(GetCSVHeader())                                                         'ヘッダー部
            line.Append(CSVUtil.ToCSV("99"))                                                    '内訳連番
            line.Append(GetCSVBasic())                                                          '基本部共通
            line.Append(CSVUtil.ToCSVZero(detail.GetTerminal().GetAmountSuppliedLimit()))       '給付額(制限内)
            line.Append(CSVUtil.ToCSV(basic.GetCreationType()))                                 '作成区分コード
            ' These seven blanks cover the office through user-burden columns of GetCSVDetail. The
            ' total then falls under the first service-count column, followed by the three care
            ' manager and consignment fields.
            line.Append(CSVUtil.ToCSV(""))
            line.Append(CSVUtil.ToCSV(""))
            line.Append(CSVUtil.ToCSV(""))
            line.Append(CSVUtil.ToCSV(""))
            line.Append(CSVUtil.ToCSV(""))
            line.Append(CSVUtil.ToCSV(""))
            line.Append(CSVUtil.ToCSV(""))
            line.Append(CSVUtil.ToCSVZero(detail.GetTerminal().GetSupplyPlanTotalUnits()))      '合計(A)+(B)
            line.Append(CSVUtil.ToCSV(basic.GetChargeCareManagerNumber()))                      '担当CM連番
            line.Append(CSVUtil.ToCSV(basic.GetConsignmentOfficeNo()))                          '委託先事業所番号
            line.Append(CSVUtil.ToEndCSV(basic.GetConsignmentChargeCareManagerNumber()))        '委託先CM連番
            Return line.ToString()
        End Function

    End Class

    ''' <summary>スタイル部分給付管理見積ビジネスロジック生成</summary>
    Public Class StyleBenefitFactory

        ''' <summary>基本情報適用の新規スタイル部分給付管理見積作成ビジネスロジックを生成します。</summary>
        ''' <param name="serviceYmm">処理年月</param>
        ''' <param name="invoiceYmmSeqNo">請求年月連番</param>
        ''' <param name="styleNo">スタイル番号</param>
        ''' <param name="user">操作ユーザ情報</param>
        ''' <return>スタイル部分給付管理見積作成ビジネスロジック</return>
        Public Shared Function GetBasicInfoBenefit(serviceYmm As String, invoiceYmmSeqNo As Integer, _
                                                   styleNo As String, user As User) As IStyleBenefit
            ' Only style "13" is supported. Any other style number returns Nothing, so callers
            ' must check the result before use.
            Select Case styleNo
                Case "13"
                    Return New StyleBenefit(serviceYmm, invoiceYmmSeqNo, styleNo, user)
                Case Else
                    Return Nothing
            End Select
        End Function

        ''' <summary>複製元情報を適用した、新規スタイル部分給付管理見積作成ビジネスロジックを生成します。</summary>
        ''' <param name="serviceYmm">処理年月</param>
        ''' <param name="invoiceYmmSeqNo">請求年月連番</param>
        ''' <param name="styleNo">スタイル番号</param>
        ''' <param name="user">操作ユーザ情報</param>
        ''' <param name="copySource">複製元</param>
        ''' <return>スタイル部分給付管理見積作成ビジネスロジック</return>
        Public Shared Function GetBasicInfoBenefit(serviceYmm As String, invoiceYmmSeqNo As Integer, _
                                                   styleNo As String, user As User, _
                                                   copySource As BenefitCreationInfo) As IStyleBenefit
            ' Same style rule as the overload above, but the caller's copy source is always
            ' copied.
            Select Case styleNo
                Case "13"
                    Return New StyleBenefit(serviceYmm, invoiceYmmSeqNo, styleNo, user, copySource)
                Case Else
                    Return Nothing
            End Select
        End Function

        ''' <summary>スタイル部分給付管理見積修正ビジネスロジックを生成します。</summary>
        ''' <param name="info">給付管理情報</param>
        ''' <param name="user">操作ユーザ情報</param>
        ''' <return>スタイル部分給付管理見積ビジネスロジック</return>
        Public Shared Function OpenBasicInfoBenefit(info As BenefitCreationInfo, user As User) As IStyleBenefit
            ' Opens a stored record for editing (update True). Any style other than "13" returns
            ' Nothing.
            Select Case info.GetStyleNo()
                Case "13"
                    Return New StyleBenefit(info, user, True)
                Case Else
                    Return Nothing
            End Select
        End Function

        ''' <summary>スタイル部分給付管理計画参照ビジネスロジックを生成します。</summary>
        ''' <param name="info">給付管理情報</param>
        ''' <param name="user">操作ユーザ情報</param>
        ''' <return>スタイル部分給付管理見積ビジネスロジック</return>
        Public Shared Function ReferenceBasicInfoBenefit(info As BenefitCreationInfo, user As User) As IStyleBenefit
            ' Opens a stored record for reference (update False), which reads details through
            ' FindReferenceDetailBenefit.
            Select Case info.GetStyleNo()
                Case "13"
                    Return New StyleBenefit(info, user, False)
                Case Else
                    Return Nothing
            End Select
        End Function

        ''' <summary>基本情報適用の新規スタイル部分給付管理作成ビジネスロジックを生成します。</summary>
        ''' <param name="styleNo">スタイル番号</param>
        ''' <return>スタイル部分給付管理作成ビジネスロジック</return>
        Public Shared Function GetBasicInfoBenefit(styleNo As String) As IStyleBenefit
            ' Returns an empty StyleBenefit with no basic or detail. Its state must be supplied
            ' through the setters before other members that read basic or detail are used.
            Select Case styleNo
                Case "13"
                    Return New StyleBenefit()
                Case Else
                    Return Nothing
            End Select
        End Function

    End Class
End Namespace
