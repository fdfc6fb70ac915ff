' Holds the optional, style-dependent parts of a service record invoice on top of
' AbstractStyleInvoice: emergency treatment, its periodic (Syotei) variant, consultation acts and
' imprisoned-person details. It moves these parts between the database, the in-memory totals and
' the CSV output. The restoring constructor loads each part through the InvoiceDAOFactory DAOs on
' one connection and leaves a field Nothing when no row exists, so most methods test a field
' before using it. The base class drives the overridden hooks to save, delete, calculate, export
' and total these parts. All of them work on the shared basicInvoice and detailInvoice, and unit
' figures derived from detailInvoice lines are handed back to detailInvoice to compute amounts.
Imports Solratra.Zalvaria.Jigyosyo.Business.Invoice.DAO
Imports Solratra.Zalvaria.Jigyosyo.Business.Invoice.TO
Imports Solratra.Zalvaria.Jigyosyo.Business.Ledger.MOffice
Imports Solratra.Zalvaria.Jigyosyo.Business.Ledger.MOffice.TO
Imports Solratra.Zalvaria.Jigyosyo.Business.Master
Imports Solratra.Zalvaria.Jigyosyo.Business.Master.TO
Imports Solratra.Zalvaria.Jigyosyo.DAO
Imports Solratra.Zalvaria.Jigyosyo.Util
Imports Solratra.Zalvaria.Jigyosyo.Util.Logger
Imports Solratra.Zalvaria.Jigyosyo.Util.Resource

Namespace Solratra.Zalvaria.Jigyosyo.Business.Invoice
''' <summary>
''' 送信方式により特定の内容をもつ実態の基底クラス.
''' </summary>
Public MustInherit Class OptionStyleInvoice
    Inherits AbstractStyleInvoice
#Region "フィールド"

    ' 緊急診療
    Protected recuperationEmergency As [TO].IRecuperationEmergencyInvoice = Nothing
    ' 定期の緊急診療
    Protected recuperationEmergencySyotei As [TO].IRecuperationEmergencySyoteiInvoice = Nothing
    ' 診療行為
    Protected consulation As [TO].ISpecificConsultationInvoice = Nothing
    ' 全未決拘留者
    Protected imprisonedPerson As [TO].ISpecificImprisonedPersonInvoice = Nothing

#End Region

#Region "アブストラクト"

    ''' <summary>
    ''' 未決拘留者の詳細を作成する.
    ''' </summary>
    Public MustOverride Sub CreateImprisonedPersonDetail()

    ''' <summary>
    ''' 未決拘留者の詳細のチェックを行う.
    ''' </summary>
    Public MustOverride Sub CheckImprisonedPersonDetail()

    ''' <summary>
    ''' 未決拘留者の詳細を追加する.
    ''' </summary>
    ''' <param name="detail">未決拘留者の詳細.</param>
    Public MustOverride Sub AddImprisonedPersonDetail( _
        ByVal detail As SpecificImprisonedPersonDetail)

    ''' <summary>
    ''' 未決拘留者の詳細を更新する.
    ''' </summary>
    ''' <param name="detail">未決拘留者の詳細.</param>
    Public MustOverride Sub UpdateImprisonedPersonDetail( _
        ByVal detail As SpecificImprisonedPersonDetail)

    ''' <summary>
    ''' 介護サービス項目に応じて最大の単位数からの未決拘留者の詳細の日数を算出します。
    ''' </summary>
    ''' <param name="care">介護サービス項目.</param>
    ''' <returns>最大の単位数からの未決拘留者の詳細の日数.</returns>
    Public MustOverride Function GetMaxImprisonedPersonDetailDays( _
        ByVal care As CareService) As Integer

    ''' <summary>
    ''' 介護保険単位数を算出する元となる介護サービス項目コードから日数を取得する
    ''' </summary>
    ''' <returns>日数</returns>
    Public MustOverride Function GetBasicDays() As Short

#End Region

#Region "コンストラクタ"

    ''' <summary>
    ''' インスタンス生成の為のデフォルトコンストラクタ.
    ''' </summary>
    Public Sub New()
        ' Leaves all four optional parts as Nothing. Accessors that do not test their field for
        ' Nothing can only be used after a part has been assigned.
        MyBase.New()
    End Sub

    ''' <summary>
    ''' 新しい実績表届書を生成する.
    ''' </summary>
    ''' <param name="serviceYmm">サービス提供年月.</param>
    ''' <param name="invoiceYmmSeqNo">請求年月内連番.</param>
    ''' <param name="styleNo">様式番号.</param>
    ''' <param name="user">ユーザ.</param>
    Public Sub New( _
       ByVal serviceYmm As String, _
       ByVal invoiceYmmSeqNo As Integer, _
       ByVal styleNo As String, _
       ByVal user As Ledger.MUser.TO.User)
        ' Creates a new record through the base class only; no optional part is read from the
        ' database here, so all four fields stay Nothing.
        MyBase.New(serviceYmm, invoiceYmmSeqNo, styleNo, user)
    End Sub

    ''' <summary>
    ''' 既存の実績表届書を復元する.
    ''' </summary>
    ''' <param name="info">請求年月内連番.</param>
    ''' <param name="user">ユーザー</param>
    Public Sub New(ByVal info As [TO].CreationInfo, ByVal user As Solratra.Zalvaria.Jigyosyo.Business.Ledger.MUser.TO.User)
        ' The base class restores the common record first. The optional parts are then read on a
        ' connection opened below and closed in the Finally block, whether loading succeeds or
        ' not.
        MyBase.New(info, user)

        Dim con As IDbConnection = Jigyosyo.DAO.ConnectionFactory.GetOpenConnection()

        Try
            ' BasicInfo is rebuilt from the creation info so every DAO lookup below is keyed by
            ' the same service month, sequence number and style number.
            Dim basic As BasicInfo = New BasicInfo(user, info.GetServiceYmm())
            basic.SetServiceYmm(info.GetServiceYmm())
            basic.SetInvoiceYmmSeqNo(info.GetClaimYmmSeqNo())
            basic.SetStyleNo(info.GetStyleNo())

            '緊急診療
            Dim recuperationEmergencyDAO As IRecuperationEmergencyInvoiceDAO = _
                InvoiceDAOFactory.GetRecuperationEmergencyInvoiceDAO()
            ' When no header row is found, recuperationEmergency stays Nothing and its detail rows
            ' are never queried. When a header exists, every detail row is appended to the new
            ' wrapper in the order the DAO returns them.
            Dim recuperationEmer As RecuperationEmergency = _
                recuperationEmergencyDAO.FindRecuperationInvoice(con, basic)
            If Not recuperationEmer Is Nothing Then
                recuperationEmergency = New RecuperationEmergencyInvoice()
                recuperationEmergency.SetRecuperationEmergency(recuperationEmer)
                Dim lst As IList = _
                    recuperationEmergencyDAO.FindRecuperationDetailInvoice(con, basic)
                For Each detail As RecuperationEmergencyDetail In lst
                    recuperationEmergency.AddDetail(detail)
                Next
            End If

            '定期の緊急診療(実績表届書.様式番号="09" And 2012/04/01以降)
            If info.GetStyleNo() = "09" And DateUtil.ToDate("20120401") <= DateUtil.ToDate(info.GetServiceYmm() + "01") Then
                ' Reached only for style number "09" with a service month on or after the cut-off
                ' in the condition above; the month gets day "01" appended so DateUtil can parse a
                ' full date. For every other record recuperationEmergencySyotei stays Nothing, and
                ' the periodic branches elsewhere in the class are skipped.
                Dim recuperationEmergencySyoteiDAO As IRecuperationEmergencySyoteiInvoiceDAO = _
                    InvoiceDAOFactory.GetRecuperationEmergencySyoteiInvoiceDAO()
                Dim recuperationSyoteiEmer As RecuperationEmergencySyotei = _
                    recuperationEmergencySyoteiDAO.FindRecuperationSyoteiInvoice(con, basic)

                ' As with the regular part, a missing periodic header leaves the field Nothing,
                ' and details are read only when the header exists.
                If Not recuperationSyoteiEmer Is Nothing Then
                    recuperationEmergencySyotei = New RecuperationEmergencySyoteiInvoice()
                    recuperationEmergencySyotei.SetRecuperationSyoteiEmergency(recuperationSyoteiEmer)
                    Dim lst As IList = _
                    recuperationEmergencySyoteiDAO.FindRecuperationSyoteiDetailInvoice(con, basic)
                    For Each detail As RecuperationEmergencySyoteiDetail In lst
                        recuperationEmergencySyotei.AddDetail(detail)
                    Next
                End If
            End If

            '診察
            Dim consultationDAO As ISpecificConsultationInvoiceDAO = _
                InvoiceDAOFactory.GetSpecificConsultationInvoiceDAO()
            ' Consultations come back as a list rather than a header. An empty list leaves
            ' consulation as Nothing instead of creating an empty container, which matters for the
            ' Nothing checks in SaveStyleType and the calculations.
            Dim lstConsultationInvoice As IList = consultationDAO.FindConsultationInvoice(con, basic)
            If lstConsultationInvoice.Count > 0 Then
                consulation = New SpecificConsultationInvoice()
                Dim medical As MedicalCare
                For Each consultationInvoice As SpecificConsultation In lstConsultationInvoice
                    '診察を一枚も送信しない場合は、マスタを検索しない。
                    If consultationInvoice.GetIdentificationNo().Trim().Equals(String.Empty) Then
                        ' An identification number that is blank after trimming gets an empty
                        ' MedicalCare and skips the master lookup, so such rows cannot fail on a
                        ' missing master entry.
                        medical = New MedicalCare()
                    Else

                        'サービスコード算出
                        Dim serviceItemCode As String = ""
                        ' The style number picks the service item code passed to the master: "05",
                        ' "16" and "09" give "70", and "06", "17" and "10" give "60". Any other
                        ' style leaves the code as an empty string.
                        Select Case info.GetStyleNo()
                            Case "05", "16", "09"
                                serviceItemCode = "70"
                            Case "06", "17", "10"
                                serviceItemCode = "60"
                        End Select
                        ' A lookup that throws leaves the loop at once and is handled by the Catch
                        ' blocks of this constructor. Consultations already added stay in the
                        ' half-built object, but the constructor itself fails.
                        medical = MedicalCareMaster.GetInstance().GetInvoiceMedicalCare(serviceItemCode, consultationInvoice.GetIdentificationNo(), GetServiceYmm())
                    End If
                    consultationInvoice.SetMedicalCare(medical)
                    consulation.AddConsultation(consultationInvoice)
                Next
            End If

            '要介護被保険者入院(特定診療費)
            Dim imprisonedPersonDAO As ISpecificImprisonedPersonInvoiceDAO = _
               InvoiceDAOFactory.GetSpecificImprisonedPersonInvoiceDAO()
            ' Each imprisoned-person detail gets its CareService from ServiceMaster, keyed by the
            ' detail's own service kind and item codes plus the record's service month.
            Dim imprisonedPersonInvoice As SpecificImprisonedPerson = imprisonedPersonDAO.FindImprisonedPersonInvoice(con, basic)
            If Not imprisonedPersonInvoice Is Nothing Then
                imprisonedPerson = New SpecificImprisonedPersonInvoice()
                imprisonedPerson.SetImprisonedPerson(imprisonedPersonInvoice)
                Dim lstImprisonedPersonDetailInvoice As IList = imprisonedPersonDAO.FindImprisonedPersonDetailInvoice(con, basic)
                Dim care As CareService
                For Each imprisonedPersonDetailInvoice As SpecificImprisonedPersonDetail In lstImprisonedPersonDetailInvoice
                    care = ServiceMaster.GetInstance().GetInvoiceCareService( _
                                    imprisonedPersonDetailInvoice.GetServiceKindCode(), _
                                    imprisonedPersonDetailInvoice.GetServiceItemCode(), _
                                    GetServiceYmm())
                    imprisonedPersonDetailInvoice.SetCareService(care)
                    ' Restored details are attached with AddNoCheckImprisonedPersonDetail rather
                    ' than through the AddImprisonedPersonDetail path that subclasses implement.
                    imprisonedPerson.AddNoCheckImprisonedPersonDetail(imprisonedPersonDetailInvoice)
                Next
            End If

        Catch ex As DAOException
            ' DAOException and BusinessException are rethrown unchanged. Any other exception is
            ' logged with this instance and wrapped in a BusinessException carrying the BSN001
            ' message, with the original as the inner exception.
            Throw ex
        Catch ex As BusinessException
            Throw ex
        Catch ex As Exception
            LogUtil.WriteLog(ex, Me)
            Throw New BusinessException( _
                ErrorMessageResource.GetInstance().GetMessage("BSN001"), _
                ex)
        Finally
            ' The connection is closed in every case, including when a DAO or master lookup
            ' throws.
            If Not con Is Nothing Then
                con.Close()
            End If
        End Try
    End Sub

#End Region

#Region "実態の永続化"

    ''' <summary>
    ''' 送信方式により特定の内容をもつ実態の永続化を行う.
    ''' </summary>
    ''' <param name="tx">トランザクション.</param>
    Protected Overrides Sub SaveStyleType(ByVal tx As IDbTransaction)
        '緊急診療
        If Not recuperationEmergency Is Nothing Then
            ' Only parts that were loaded or created are touched; a field that is Nothing leaves
            ' its stored rows as they are. A part with details is written through the insert call.
            ' A part whose details are all gone has its stored rows deleted instead of saving an
            ' empty header.
            Dim recuperationEmergencyDAO As IRecuperationEmergencyInvoiceDAO = _
                InvoiceDAOFactory.GetRecuperationEmergencyInvoiceDAO()
            If recuperationEmergency.GetDetailList().Count > 0 Then
                recuperationEmergencyDAO.InsertRecuperationInvoice(tx, recuperationEmergency, basicInvoice)
            Else
                recuperationEmergencyDAO.DeleteRecuperationInvoice(tx, basicInvoice)
            End If
        End If

        '定期の緊急診療
        If Not recuperationEmergencySyotei Is Nothing Then
            Dim recuperationEmergencySyoteiDAO As IRecuperationEmergencySyoteiInvoiceDAO = _
                InvoiceDAOFactory.GetRecuperationEmergencySyoteiInvoiceDAO()
            If recuperationEmergencySyotei.GetDetailList().Count > 0 Then
                recuperationEmergencySyoteiDAO.InsertRecuperationSyoteiInvoice(tx, recuperationEmergencySyotei, basicInvoice)
            Else
                recuperationEmergencySyoteiDAO.DeleteRecuperationSyoteiInvoice(tx, basicInvoice)
            End If
        End If

        '診療行為
        If Not consulation Is Nothing Then
            Dim consultationDAO As ISpecificConsultationInvoiceDAO = _
                InvoiceDAOFactory.GetSpecificConsultationInvoiceDAO()
            ' The consultation list decides here between insert and delete. ExistsTradingVolume
            ' instead checks the wound-name list, so the two can disagree.
            If consulation.GetSpecificConsultationList().Count > 0 Then
                consultationDAO.InsertConsultationInvoice(tx, consulation, basicInvoice)
            Else
                consultationDAO.DeleteConsultationInvoice(tx, basicInvoice)
            End If
        End If

        '要介護被保険者等入院(特定診療費)
        If Not imprisonedPerson Is Nothing Then
            Dim imprisonedPersonDAO As ISpecificImprisonedPersonInvoiceDAO = _
                InvoiceDAOFactory.GetSpecificImprisonedPersonInvoiceDAO()
            If imprisonedPerson.GetImprisonedPersonDetailList().Count > 0 Then
                ' Imprisoned-person details are saved on the same transaction as the other parts,
                ' so a rollback by the caller undoes all four writes together.
                imprisonedPersonDAO.InsertImprisonedPersonInvoice(tx, imprisonedPerson, basicInvoice)
            Else
                imprisonedPersonDAO.DeleteImprisonedPersonInvoice(tx, basicInvoice)
            End If
        End If
    End Sub

#End Region

#Region "実態の物理削除"

    ''' <summary>
    ''' 送信方式により特定の内容をもつ実態の物理削除を行う.
    ''' </summary>
    ''' <param name="tx">トランザクション.</param>
    Protected Overrides Sub DeleteStyleType(ByVal tx As IDbTransaction)
        '緊急診療
        Dim recuperationEmergencyDAO As IRecuperationEmergencyInvoiceDAO = _
         InvoiceDAOFactory.GetRecuperationEmergencyInvoiceDAO()
        ' All four parts are deleted for this record, whichever fields are set. A physical delete
        ' therefore also clears stored rows of parts that were never loaded into memory.
        recuperationEmergencyDAO.DeleteRecuperationInvoice(tx, basicInvoice)

        '定期の緊急診療
        Dim recuperationEmergencySyoteiDAO As IRecuperationEmergencySyoteiInvoiceDAO = _
        InvoiceDAOFactory.GetRecuperationEmergencySyoteiInvoiceDAO()
        recuperationEmergencySyoteiDAO.DeleteRecuperationSyoteiInvoice(tx, basicInvoice)

        '診療行為
        Dim consultationDAO As ISpecificConsultationInvoiceDAO = _
         InvoiceDAOFactory.GetSpecificConsultationInvoiceDAO()
        consultationDAO.DeleteConsultationInvoice(tx, basicInvoice)

        '要介護被保険者入院
        Dim imprisonedPersonDAO As ISpecificImprisonedPersonInvoiceDAO = _
                InvoiceDAOFactory.GetSpecificImprisonedPersonInvoiceDAO()
        imprisonedPersonDAO.DeleteImprisonedPersonInvoice(tx, basicInvoice)

    End Sub

#End Region

#Region "実態の計算"

    ''' <summary>
    ''' 送信方式により特定の内容をもつ実態の計算を行う.
    ''' </summary>
    Protected Overrides Sub CalcStyleType()
        '緊急診療
        If Not recuperationEmergency Is Nothing Then
            ' Each present part triggers its own CalcTradingVolumeTotal, with calculation mode 1,
            ' 3 and 2 in that order, so the totals are recalculated once per present part. The
            ' mode is only forwarded to detailInvoice.CalcTotal. Which units are summed is decided
            ' inside CalcTradingVolumeTotal by which fields are set, not by the mode.
            CalcTradingVolumeTotal(1)
        End If
        '定期の緊急診療
        If Not recuperationEmergencySyotei Is Nothing Then
            CalcTradingVolumeTotal(3)
        End If

        '診療行為
        If Not consulation Is Nothing Then
            CalcTradingVolumeTotal(2)
        End If

    End Sub

#End Region

#Region "CSVデータの取得、設定"

    ''' <summary>
    ''' 送信方式により特定の内容をもつ実態のCSVデータの設定を行います。
    ''' </summary>
    ''' <param name="list">CSV設定対象のリスト</param>
    ''' <param name="no">記録番号</param>
    ''' <param name="header">共通Ｈ部CSVデータ</param>
    Protected Overrides Sub SetTradingVolumeCSVData( _
            ByRef list As IList, _
            ByVal no As String, _
            ByVal header As String)

        ' Each optional part adds one CSV row per detail to the list passed in. A row is built as
        ' the record number, the CSV-formatted record kind code, the common header and then the
        ' row data. Only the last row of each part carries the part-level fields.
        Try

            'まとめ開始～終了
            Dim houseCallStartEndDaysTotal As Integer = 0
            ' These hold running totals of house-call days and hospital days across the emergency
            ' details, and the last detail's row is written with the sums. For example, details
            ' with house-call days 2, 3 and 1 produce 6 on the third row.
            Dim hospitalStartEndDaysTotal As Integer = 0

            '定期の緊急診療利用区分
            Dim useFlag As String = "0"
            ' Periodic rows are exported only for style "09" with a service month, read as a
            ' yyyymm integer, at or past the threshold in the condition. The two blocks below are
            ' exclusive, so in that case the regular emergency part is not exported at all. CInt
            ' requires GetServiceYmm to be a numeric string.
            If basicInvoice.GetStyleNo.Equals("09") And CInt(Me.GetServiceYmm) >= 201204 Then
                useFlag = "1"
            End If
            If useFlag = "1" Then

                '定期の緊急診療
                Dim lstSyotei As IList
                If Not recuperationEmergencySyotei Is Nothing Then
                    lstSyotei = recuperationEmergencySyotei.GetDetailList()
                    Dim recuperationEmergencySyoteiCSV As RecuperationEmergencySyotei = _
                        recuperationEmergencySyotei.GetRecuperationEmergencySyotei()
                    Dim index As Integer = 1
                    For Each detail As RecuperationEmergencySyoteiDetail In lstSyotei
                        '訪問診療 
                        houseCallStartEndDaysTotal += detail.GetHouseCallDays()
                        '入院日数 
                        hospitalStartEndDaysTotal += detail.GetHospitalDays()
                        ' index starts at 1, so index equal to the list count marks the last
                        ' detail. That row uses the header's GetCSVData with the accumulated day
                        ' totals; every earlier row uses only the detail's own GetCSVData.
                        If index = lstSyotei.Count Then
                            list.Add(no + _
                                     CSVUtil.ToCSV( _
                                        recuperationEmergencySyoteiCSV.GetRecordKindCode()) + _
                                            header + _
                                        recuperationEmergencySyoteiCSV.GetCSVData(detail, _
                                        houseCallStartEndDaysTotal, _
                                        hospitalStartEndDaysTotal))
                        Else
                            list.Add(no + _
                                     CSVUtil.ToCSV( _
                                        recuperationEmergencySyoteiCSV.GetRecordKindCode()) + _
                                            header + _
                                        detail.GetCSVData())
                        End If
                        index += 1
                    Next
                End If

            Else
                '緊急診療
                Dim lst As IList
                If Not recuperationEmergency Is Nothing Then
                    lst = recuperationEmergency.GetDetailList()
                    Dim recuperationEmergencyCSV As RecuperationEmergency = _
                        recuperationEmergency.GetRecuperationEmergency()
                    Dim index As Integer = 1
                    For Each detail As RecuperationEmergencyDetail In lst
                        '訪問診療 
                        houseCallStartEndDaysTotal += detail.GetHouseCallDays()
                        '入院日数 
                        hospitalStartEndDaysTotal += detail.GetHospitalDays()
                        ' Same last-row rule as the periodic block, applied to the regular
                        ' emergency details with the same running day totals.
                        If index = lst.Count Then
                            list.Add(no + _
                                     CSVUtil.ToCSV( _
                                     recuperationEmergencyCSV.GetRecordKindCode()) + _
                                        header + _
                                     recuperationEmergencyCSV.GetCSVData(detail, _
                                     houseCallStartEndDaysTotal, _
                                     hospitalStartEndDaysTotal))
                        Else
                            list.Add(no + _
                                     CSVUtil.ToCSV( _
                                     recuperationEmergencyCSV.GetRecordKindCode()) + _
                                        header + _
                                     detail.GetCSVData())
                        End If
                        index += 1
                    Next
                End If

            End If

            '診療行為
            If Not consulation Is Nothing Then
                Dim lst As IList = consulation.GetSpecificConsultationList()
                Dim cnt As Integer = 1
                For Each specific As SpecificConsultation In lst
                    ' Only the final consultation row carries the total service units and the
                    ' per-priority public-expense totals; earlier rows carry just their own data.
                    If cnt = lst.Count Then
                        ' The array is declared with PublicExpenseMaxCount as its upper bound,
                        ' giving slots 0 to that count. Slot 0 stays zero, and slots 1 to the
                        ' count hold the consultation's public-expense units for each priority.
                        Dim publicExpenseServiceUnage(DetailInfo.PublicExpenseMaxCount) As Long
                        Dim publicExpenseServiceSeq As Short
                        For publicExpenseServiceSeq = 1 To DetailInfo.PublicExpenseMaxCount
                            '公費対象単位数 
                            publicExpenseServiceUnage(publicExpenseServiceSeq) = _
                                consulation.GetTotalPublicExpenseServiceUnitage( _
                                    publicExpenseServiceSeq)
                        Next
                        list.Add(no + _
                                 CSVUtil.ToCSV( _
                                    consulation.GetRecordKindCode()) + _
                                        header + _
                                specific.GetCSVData(consulation.GetTotalServiceUnitage(), publicExpenseServiceUnage))
                    Else
                        list.Add(no + _
                                 CSVUtil.ToCSV( _
                                    consulation.GetRecordKindCode()) + _
                                        header + _
                                 specific.GetCSVData())
                    End If
                    cnt = cnt + 1
                Next
            End If

        Catch ex As BusinessException
            ' A BusinessException is rethrown as it is. There is no other Catch, so any other
            ' exception also propagates unchanged.
            Throw ex
        End Try

    End Sub

#End Region

#Region "オプション（詳細）情報を削除する"
    ''' <summary>
    ''' 送信方式により特定の詳細情報が存在する場合は、削除する。
    ''' </summary>
    Protected Overrides Sub RemoveOption()
        '緊急診療
        If Not recuperationEmergency Is Nothing Then
            ' Each part is emptied only when it holds details. The fields themselves are not set
            ' to Nothing, so the part objects stay available to SaveStyleType and the other hooks
            ' afterwards.
            If recuperationEmergency.GetDetailList.Count > 0 Then
                recuperationEmergency.Remove()
            End If
        End If
        '定期の緊急診療
        If Not recuperationEmergencySyotei Is Nothing Then
            If recuperationEmergencySyotei.GetDetailList.Count > 0 Then
                recuperationEmergencySyotei.Remove()
            End If
        End If
        '診療行為
        If Not Me.consulation Is Nothing Then
            If Me.consulation.GetSpecificConsultationList.Count > 0 Then
                Me.consulation.RemoveAll()
            End If
        End If
        '全未決拘留者
        If Not Me.imprisonedPerson Is Nothing Then
            If Me.imprisonedPerson.GetImprisonedPersonDetailList.Count > 0 Then
                Me.imprisonedPerson.RemoveAllImprisonedPerson()
            End If
        End If
    End Sub
#End Region

#Region "合計情報へのオプション情報の設定"
    ''' <summary>
    ''' オプション項目の全体情報を計算し、設定する。
    ''' </summary>
    ''' <param name="total"></param>
    ''' <remarks></remarks>
    Protected Overrides Sub SetOptionInTotalCollection(ByRef total As [TO].TotalCollection)

        '全未決拘留者
        If Not Me.imprisonedPerson Is Nothing Then
            ' Imprisoned-person figures are copied only when details exist. They are read from the
            ' SpecificImprisonedPerson returned by GetImprisonedPerson, and the imprisoned flag on
            ' the total is set to True.
            If Me.imprisonedPerson.GetImprisonedPersonDetailList.Count > 0 Then
                Dim imprisonedPersonCalcBody As SpecificImprisonedPerson = GetImprisonedPerson()
                total.SetImprisonedPerson(True)
                total.SetImprisonedCostAmountTotal(imprisonedPersonCalcBody.GetCostAmountTotal)
                total.SetImprisonedPersonAmountClaimed(imprisonedPersonCalcBody.GetInsuranceAmountClaimedTotal)
                total.SetImprisonedUserWeightedAmount(imprisonedPersonCalcBody.GetUserWeightedAmountTotal)
                Dim no As Short

                ' For each priority from 1 to PublicExpenseMaxCount, the claimed amount and the
                ' monthly personal-load sum are copied into the matching slots of the total.
                For no = 1 To DetailInfo.PublicExpenseMaxCount
                    total.SetImprisonedPublicExpensePersonAmountClaimed(imprisonedPersonCalcBody.GetPublicExpenseAmountClaimed(no), no)
                    total.SetimprisonedPublicExpenseUserWeightedAmount(imprisonedPersonCalcBody.GetPersonLoadMonthlySum(no), no)
                Next
            End If
        End If

        '緊急診療、診療行為(様式番号ごとに扱いを分ける)
        If Not Me.recuperationEmergency Is Nothing AndAlso _
           Me.recuperationEmergency.GetDetailList.Count > 0 AndAlso _
           Not Me.consulation Is Nothing AndAlso _
           Me.consulation.GetSpecificConsultationList.Count > 0 Then
            ' Trading volume 3 means an emergency part, regular or periodic, and consultations
            ' both have entries. The Else branch sets 1 for an emergency part alone and 2 for
            ' consultations alone. For example, two emergency details and no consultations reach
            ' the Else branch and set 1. Adding one consultation makes the first condition true
            ' and sets 3.
            total.SetTradingVolume(3)
        ElseIf Not Me.recuperationEmergencySyotei Is Nothing AndAlso _
           Me.recuperationEmergencySyotei.GetDetailList.Count > 0 AndAlso _
           Not Me.consulation Is Nothing AndAlso _
           Me.consulation.GetSpecificConsultationList.Count > 0 Then
            total.SetTradingVolume(3)
        Else
            '緊急診療
            If Not Me.recuperationEmergency Is Nothing Then
                If Me.recuperationEmergency.GetDetailList.Count > 0 Then
                    total.SetTradingVolume(1)
                End If
            End If
            '定期の緊急診療
            If Not Me.recuperationEmergencySyotei Is Nothing Then
                If Me.recuperationEmergencySyotei.GetDetailList.Count > 0 Then
                    total.SetTradingVolume(1)
                End If
            End If
            '診療行為
            If Not Me.consulation Is Nothing Then
                If Me.consulation.GetSpecificConsultationList.Count > 0 Then
                    total.SetTradingVolume(2)
                End If
            End If
        End If
    End Sub

#End Region

#Region "基本情報の特定診療費について公費を使用するか"


    ''' <summary>
    ''' 基本情報の特定診療費を使用する場合にどこかで公費を使用するか
    ''' </summary>
    ''' <param name="lawNo">法</param>
    ''' <returns>True:使用する/False:使用しない</returns>
    ''' <remarks></remarks>
    Protected Overrides Function CheckOptionUsePublicExpense(ByVal lawNo As Short) As Boolean
        '全未決拘留者
        If Not Me.imprisonedPerson Is Nothing Then
            ' Answers for one law number. It returns True when the imprisoned-person part has
            ' details and either its public-expense claimed amount or its load total for that law
            ' is positive. An absent or empty part gives False.
            If Me.imprisonedPerson.GetImprisonedPersonDetailList.Count > 0 Then
                If Me.imprisonedPerson.GetImprisonedPerson.GetPublicExpenseAmountClaimed(lawNo) > 0 Or _
                   Me.imprisonedPerson.GetImprisonedPerson.GetPublicExpenseLoadAmountTotal(lawNo) > 0 Then
                    Return True
                Else
                    Return False
                End If
            End If
        End If
        Return False
    End Function


#End Region

#Region "前月纏めの保険請求額、公費請求額の算出"
    ''' <summary>
    ''' 公費の加重計算用の費用額を求めます
    ''' </summary>
    ''' <param name="lawNo">を表す法情報。</param>
    ''' <returns>加重計算用の費用額</returns>
    ''' <remarks></remarks>
    Protected Overrides Function GetPublicExpenseWeightedAmount(ByVal lawNo As Short) As Long
        ' Defaults to 0 when there is no imprisoned-person part or it has no details. Otherwise it
        ' returns the part's monthly personal-load sum for the given law number.
        Dim publicExpenseWeidgtedAmount As Long
        publicExpenseWeidgtedAmount = 0
        If Not Me.imprisonedPerson Is Nothing Then
            If Me.imprisonedPerson.GetImprisonedPersonDetailList.Count > 0 Then
                publicExpenseWeidgtedAmount = Me.imprisonedPerson.GetImprisonedPerson.GetPersonLoadMonthlySum(lawNo)
            End If
        End If
        Return publicExpenseWeidgtedAmount
    End Function
#End Region

#Region "特定診療のコピー"

    ''' <summary>
    ''' コピー元の特定診療の情報が存在する場合はTrueを返す
    ''' </summary>
    ''' <returns>存在する場合 True / 存在しない場合 False</returns>
    ''' <remarks>コピー元情報が存在しない場合はFalseを返す。</remarks>
    Public Function IsSpecificConsultationCopySource() As Boolean

        'コピー元情報が存在しない場合
        If copySource Is Nothing Then
            Return False
        End If

        ' copySource comes from the base class, and when it is Nothing the method returns False
        ' without touching the database. Otherwise a separate connection is opened only to test
        ' whether the source has consultation rows, keyed by basicInvoice and copySource.
        Dim con As IDbConnection = Jigyosyo.DAO.ConnectionFactory.GetOpenConnection()

        Try
            Dim consultationDAO As ISpecificConsultationInvoiceDAO = _
                InvoiceDAOFactory.GetSpecificConsultationInvoiceDAO()
            Dim lstSpecificConsultation As IList = _
            consultationDAO.FindCopyConsultationInvoice(con, basicInvoice, copySource)
            'コピー実態が存在する場合
            If (lstSpecificConsultation.Count > 0) Then
                'Trueを返す
                Return True
            Else
                '存在しない場合
                'Falseを返す
                Return False
            End If

        Catch ex As Exception
            ' Every failure is logged and rewrapped with the BSN001 message, including a
            ' BusinessException raised by the DAO. The connection is closed in Finally.
            LogUtil.WriteLog(ex, Me)
            Throw New BusinessException( _
                ErrorMessageResource.GetInstance().GetMessage("BSN001"), _
                ex)
        Finally
            If Not con Is Nothing Then
                con.Close()
            End If
        End Try
    End Function


    ''' <summary>
    ''' 取引量に関するデータが存在する場合はTrueを返す
    ''' </summary>
    ''' <returns>データが存在する場合 True / データが存在しない場合 False</returns>
    ''' <remarks>データが存在しない場合はFalseを返す。</remarks>
    Public Function ExistsTradingVolume() As Boolean

        '診療行為
        If Not consulation Is Nothing Then
            ' Consultation presence is judged by the wound-name list, while the emergency parts
            ' are judged by their detail lists. The first part found with entries returns True.
            If consulation.GetWoundNameList.Count > 0 Then
                Return True
            End If
        End If

        '緊急診療
        If Not recuperationEmergency Is Nothing Then
            If recuperationEmergency.GetDetailList.Count > 0 Then
                Return True
            End If
        End If

        '定期の緊急診療
        If Not recuperationEmergencySyotei Is Nothing Then
            If recuperationEmergencySyotei.GetDetailList.Count > 0 Then
                Return True
            End If
        End If

        Return False
    End Function

    ''' <summary>
    ''' 診療行為の情報が存在する場合はTrueを返す
    ''' </summary>
    ''' <returns>データが存在する場合 True / データが存在しない場合 False</returns>
    ''' <remarks>データが存在しない場合はFalseを返す。</remarks>
    Public Function Existsconsulation() As Boolean

        '診療行為
        If Not consulation Is Nothing Then
            ' Checks the wound-name list rather than the consultation list, the same test
            ' ExistsTradingVolume applies to consultations.
            If consulation.GetWoundNameList.Count > 0 Then
                Return True
            End If
        End If

        Return False
    End Function

    ''' <summary>
    ''' 緊急診療に関するデータが存在する場合はTrueを返す
    ''' </summary>
    ''' <returns>データが存在する場合 True / データが存在しない場合 False</returns>
    ''' <remarks>データが存在しない場合はFalseを返す。</remarks>
    Public Function ExistsrecuperationEmergency() As Boolean

        '緊急診療
        If Not recuperationEmergency Is Nothing Then
            If recuperationEmergency.GetDetailList.Count > 0 Then
                Return True
            End If
        End If
        Return False
    End Function

    ''' <summary>
    ''' 元となる実績にある[診療行為]の情報をコピーする
    ''' </summary>
    ''' <remarks>コピー元情報が存在しない（初期状態）の場合は、何もしない。</remarks>
    Public Sub CopySpecificConsultationInvoice()
        ' Replaces the current consultations with those of the copy source. Each copied entry is
        ' resolved again against the medical care master for this record's service month.
        Dim con As IDbConnection

        'コピー元情報が存在しない（初期状態）の場合は、何もしない。
        If copySource Is Nothing Then
            Return
        End If

        'コネクションの生成
        con = Jigyosyo.DAO.ConnectionFactory.GetOpenConnection()

        ' Existing consultations are cleared before the source is read. If the source has no rows,
        ' the record ends up with no consultations and the public-expense update below is skipped.
        Try
            'すべての診療行為の情報を削除する。
            consulation.RemoveAll()

            Dim consultationDAO As ISpecificConsultationInvoiceDAO = _
              InvoiceDAOFactory.GetSpecificConsultationInvoiceDAO()
            Dim lstSpecificConsultation As IList = _
            consultationDAO.FindCopyConsultationInvoice(con, basicInvoice, copySource)
            ' This flag tracks whether the most recent entry with an identification number was
            ' resolved from the master. An entry with an empty identification is copied only while
            ' the flag is True. Example: source rows A, blank, B (not in the master), blank copy A
            ' and the first blank, and drop B and the second blank. A blank entry before any
            ' identified one is also dropped.
            Dim isIdConstInaccuracyExist As Boolean = False '対象診療識別 存在フラグ
            'コピー実態が存在する場合
            If (lstSpecificConsultation.Count > 0) Then
                Dim medical As MedicalCare
                For Each specific As SpecificConsultation In lstSpecificConsultation
                    '対象診療識別なし（未入力）の場合
                    If (specific.GetIdentificationNo().Equals(String.Empty)) Then
                        '処理済の対象診療識別なし（未入力）の診療行為が存在する場合
                        If (isIdConstInaccuracyExist) Then
                            '空の診療情報をセットする。
                            specific.SetMedicalCare(New MedicalCare())
                            '診療行為に追加
                            consulation.AddConsultation(specific)
                        End If

                    Else
                        '対象診療識別がある場合
                        'サービス項目コード算出
                        Try
                            ' Uses the same style-number mapping as the restoring constructor, but
                            ' reads the style from GetBasicInfo of the current record instead of
                            ' from creation info.
                            Dim serviceItemCode As String = ""
                            Select Case GetBasicInfo.GetStyleNo
                                Case "05", "16", "09"
                                    serviceItemCode = "70"
                                Case "06", "17", "10"
                                    serviceItemCode = "60"
                            End Select
                            '介護サービス単位数
                            medical = _
                                MedicalCareMaster.GetInstance().GetInvoiceMedicalCare( _
                                serviceItemCode, _
                                specific.GetIdentificationNo, _
                                GetServiceYmm())
                            ' Unit values are refreshed from the master rather than kept from the
                            ' source. With master unitage 120 and a service count of 3, the
                            ' entry's service units become 360.
                            specific.SetMedicalCare(medical)
                            specific.SetUnitage(medical.GetUnitage)
                            specific.SetServiceUnitage(medical.GetUnitage * specific.GetServiceCount)

                            '診療行為に追加
                            consulation.AddConsultation(specific)
                            isIdConstInaccuracyExist = True
                        Catch ex As BusinessException
                            'マスタが存在しない場合は、
                            '診療情報のセットをとばす。
                            If (TypeOf ex.InnerException Is _
                                EntityNotFoundException) Then
                                ' A master miss arrives as a BusinessException wrapping
                                ' EntityNotFoundException. The entry is skipped and the flag is
                                ' cleared so that following blank entries are dropped too. Any
                                ' other BusinessException stops the copy.
                                isIdConstInaccuracyExist = False
                            Else
                                'それ以外のエラーの場合は、処理を中止する。
                                Throw ex
                            End If
                        End Try

                    End If
                Next

                '公費対象単位数の項目を更新する
                consulation.UpdatePublicExpenseConsultation(basicInvoice)

            End If

        Catch ex As Exception
            ' This outer handler wraps every failure, including a BusinessException rethrown by
            ' the inner handler, in a new BusinessException with the BSN001 message.
            LogUtil.WriteLog(ex, Me)
            Throw New BusinessException( _
                ErrorMessageResource.GetInstance().GetMessage("BSN001"), _
                ex)
        Finally
            If Not con Is Nothing Then
                con.Close()
            End If
        End Try
    End Sub

#End Region

#Region "関連金額が存在する合計情報の算出"

    ''' <summary>
    ''' 関連金額が存在する合計情報の算出.
    ''' </summary>
    ''' <param name="calcMode">計算モード</param>
    ''' <returns>サービス利用実績一覧の合計情報</returns>
    ''' <remarks>計算モードにより計算対象を変える</remarks>
    Public Function CalcTradingVolumeTotal(ByVal calcMode As Short) As TotalInfo
        ' Collects emergency and consultation units into the TotalInfo for the login office's
        ' service kind. It then has detailInvoice.CalcTotal compute the amounts, passing calcMode
        ' and all three parts.
        Dim ret As TotalInfo

        Try
            'ログインオフィスの機関情報取得
            Dim lstService As IList = _
                OfficeLedger.GetInstance().GetLoginOffice().GetOfficeServices( _
                 GetServiceYmm(), _
                 basicInvoice.GetStyleNo())
            ' The login office must have exactly one service for this month and style. Zero or
            ' several matches raise a BusinessException with the BSN001 message, because the total
            ' is looked up by that single service kind code.
            If lstService.Count <> 1 Then
                'システムエラー
                Throw New BusinessException( _
                    ErrorMessageResource.GetInstance().GetMessage("BSN001"), _
                    New Exception())
            End If
            Dim service As OfficeService = _
                 DirectCast(lstService.Item(0), OfficeService)
            Dim total As TotalInfo = _
                detailInvoice.GetTotal(service.GetServiceKindCode())

            ' Branches are tried in order, so a regular emergency part is used ahead of the
            ' periodic one when both exist. When an emergency part and consultations coexist,
            ' insurance units are the emergency total plus the consultation units, for example
            ' 1200 + 300 = 1500. Claimed and user-weighted amounts are reset to 0 before CalcTotal
            ' computes them again.
            If Not recuperationEmergency Is Nothing And Not consulation Is Nothing Then
                '緊急診療と診療行為が存在する場合
                total.SetInsuranceTradingVolumeUnitPrice(recuperationEmergency.GetRecuperationEmergency().GetTreatmentEmergencyTotal() + consulation.GetTotalServiceUnitage())
                total.SetInsuranceTradingVolumeAmountClaimed(0)
                total.SetInsuranceTradingVolumeUserWeightedAmount(0)
                ' For each priority, public-expense units are the emergency header's units for
                ' that priority plus the consultation total for it, read through this class's
                ' GetTotalPublicExpenseServiceUnitage.
                For no = 1 To DetailInfo.PublicExpenseMaxCount
                    '公費単位数
                    total.SetPublicExpenseTradingVolumeUnitPrice(
                        recuperationEmergency.GetRecuperationEmergency().GetPublicExpenseServiceUnits(no) + _
                        GetTotalPublicExpenseServiceUnitage(no), no)
                    total.SetPublicExpenseTradingVolumeAmountClaimed(0, no)
                    total.SetPublicExpenseTradingVolumeUserWeightedAmount(0, no)
                Next
                ' After the units are set, the emergency header is refreshed from the current
                ' detailInvoice lines, so CalcTotal receives the updated part.
                UpdateRecuperationEmergency()

            ElseIf Not recuperationEmergencySyotei Is Nothing And Not consulation Is Nothing Then
                '定期の緊急診療と診療行為が存在する場合
                total.SetInsuranceTradingVolumeUnitPrice(recuperationEmergencySyotei.GetRecuperationEmergencySyotei().GetTreatmentEmergencyTotal() + consulation.GetTotalServiceUnitage())
                total.SetInsuranceTradingVolumeAmountClaimed(0)
                total.SetInsuranceTradingVolumeUserWeightedAmount(0)
                For no = 1 To DetailInfo.PublicExpenseMaxCount
                    '公費単位数
                    total.SetPublicExpenseTradingVolumeUnitPrice(
                        recuperationEmergencySyotei.GetRecuperationEmergencySyotei().GetPublicExpenseServiceUnits(no) + _
                        GetTotalPublicExpenseServiceUnitage(no), no)
                    total.SetPublicExpenseTradingVolumeAmountClaimed(0, no)
                    total.SetPublicExpenseTradingVolumeUserWeightedAmount(0, no)
                Next
                UpdateRecuperationEmergencySyotei()

            ElseIf Not recuperationEmergency Is Nothing Then
                '緊急診療のみ存在する場合
                recuperationEmergency.SetRecuperationToTotalInfo(total)
                ' With only one part present, that part copies its own figures into the total
                ' through its SetRecuperationToTotalInfo or SetConsultationToTotalInfo call.
                UpdateRecuperationEmergency()

            ElseIf Not recuperationEmergencySyotei Is Nothing Then
                '定期の緊急診療のみ存在する場合
                recuperationEmergencySyotei.SetRecuperationToTotalInfo(total)
                UpdateRecuperationEmergencySyotei()

            ElseIf Not consulation Is Nothing Then
                '診療行為のみ存在する場合
                consulation.SetConsultationToTotalInfo(total)

            Else
                ' With no optional part present, the total is returned as fetched and CalcTotal is
                ' not called.
                Return total
            End If
            ret = detailInvoice.CalcTotal(total, _
                                   Me.basicInvoice, _
                                   calcMode, _
                                   recuperationEmergency, _
                                   consulation, _
                                   recuperationEmergencySyotei, _
                                   Nothing)

        Catch ex As BusinessException
            Throw ex
        End Try

        Return ret
    End Function

    ''' <summary>
    ''' 関連金額が存在する合計情報の削除.
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub ClearTradingVolumeTotal()
        ' Applies the same single-service requirement as CalcTradingVolumeTotal. Every
        ' trading-volume unit and amount, plus the per-priority limit-management values, is zeroed
        ' and written back through UpdateTotal.
        Try
            'ログインオフィスの機関情報取得
            Dim lstService As IList = _
                OfficeLedger.GetInstance().GetLoginOffice().GetOfficeServices( _
                 GetServiceYmm(), _
                 basicInvoice.GetStyleNo())
            If lstService.Count <> 1 Then
                'システムエラー
                Throw New BusinessException( _
                    ErrorMessageResource.GetInstance().GetMessage("BSN001"), _
                    New Exception())
            End If
            Dim service As OfficeService = _
                 DirectCast(lstService.Item(0), OfficeService)
            Dim total As TotalInfo = _
                detailInvoice.GetTotal(service.GetServiceKindCode())
            total.SetInsuranceTradingVolumeUnitPrice(0)
            total.SetInsuranceTradingVolumeAmountClaimed(0)
            total.SetInsuranceTradingVolumeUserWeightedAmount(0)

            For no As Short = 1 To DetailInfo.PublicExpenseMaxCount
                total.SetPublicExpenseTradingVolumeUnitPrice(0, no)
                total.SetPublicExpenseTradingVolumeAmountClaimed(0, no)
                total.SetPublicExpenseTradingVolumeUserWeightedAmount(0, no)
                total.SetPublicExpenseUnitsLimitAmountManagement(0, no)
                total.SetPublicExpenseUnitsLimitAmountManagementOff(0, no)
            Next

            detailInvoice.UpdateTotal(total)

        Catch ex As BusinessException
            Throw ex
        End Try
    End Sub

    ''' <summary>
    ''' 正常の合計情報に、正常の詳細を計算する
    ''' </summary>
    ''' <param name="totalList"></param>
    ''' <remarks></remarks>
    Public Sub CalcSyoguksn(ByVal totalList As IList)
        Try
            ' Each total is cloned, so the calculation below works on a copy and does not change
            ' the entries of the list passed in.
            For index As Integer = 0 To totalList.Count - 1
                Dim total As TotalInfo = DirectCast(DirectCast(totalList.Item(index), TotalInfo).Clone(), TotalInfo)

                '対象サービス種類に対する正常情報がひとつも存在しない場合は、ダミーの詳細を作成する。
                Dim detail As DetailInfo = Nothing
                Dim ary As ArrayList = New ArrayList()
                ' When ExistsFacilityTypeSyoguksnDetail is True, a detail is fetched and
                ' calculated separately for numbers 1, 2 and 3 of the service kind. Otherwise a
                ' single detail is fetched without a number.
                If Me.ExistsFacilityTypeSyoguksnDetail Then
                    detail = Me.detailInvoice.GetDetailForSyoguksn(total.GetServiceKindCode(), 1)
                    Me.CalcSyoguksn(total, detail)
                    detail = Me.detailInvoice.GetDetailForSyoguksn(total.GetServiceKindCode(), 2)
                    Me.CalcSyoguksn(total, detail)
                    detail = Me.detailInvoice.GetDetailForSyoguksn(total.GetServiceKindCode(), 3)
                    Me.CalcSyoguksn(total, detail)

                Else
                    detail = Me.detailInvoice.GetDetailForSyoguksn(total.GetServiceKindCode())
                    Me.CalcSyoguksn(total, detail)
                End If

            Next
        Catch ex As BusinessException
            Throw ex
        End Try
    End Sub

    ''' <summary>
    ''' 合計情報に対する正常の詳細を計算する。
    ''' </summary>
    ''' <param name="total">合計情報</param>
    ''' <param name="syoguksn"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function CalcSyoguksn( _
            ByVal total As TotalInfo, _
            ByVal syoguksn As DetailInfo) As DetailInfo

        ' Units are summed over every present part, with no branch priority. Insurance units are
        ' the emergency, periodic and consultation totals added together; for example, 400 + 0 +
        ' 250 gives 650 when there is no periodic part.
        Try
            '緊急診療と診療行為の保険請求単位数
            Dim publicExpande(DetailInfo.PublicExpenseMaxCount) As Long
            Dim noLimit As Long = 0

            Dim no As Integer
            ' Array slots run from 0 to PublicExpenseMaxCount. This loop zeroes slots 1 onward,
            ' and slot 0 is never read.
            For no = 1 To DetailInfo.PublicExpenseMaxCount
                publicExpande(no) = 0
            Next

            If Not recuperationEmergency Is Nothing Then
                '緊急診療が存在する場合
                noLimit = noLimit + recuperationEmergency.GetRecuperationEmergency.GetTreatmentEmergencyTotal
                For no = 1 To DetailInfo.PublicExpenseMaxCount
                    publicExpande(no) = publicExpande(no) + recuperationEmergency.GetRecuperationEmergency.GetPublicExpenseServiceUnits(CShort(no))
                Next
            End If
            If Not recuperationEmergencySyotei Is Nothing Then
                '定期の緊急診療が存在する場合
                noLimit = noLimit + recuperationEmergencySyotei.GetRecuperationEmergencySyotei.GetTreatmentEmergencyTotal
                For no = 1 To DetailInfo.PublicExpenseMaxCount
                    publicExpande(no) = publicExpande(no) + recuperationEmergencySyotei.GetRecuperationEmergencySyotei.GetPublicExpenseServiceUnits(CShort(no))
                Next
            End If
            If Not consulation Is Nothing Then
                '診療行為が存在する場合
                noLimit = noLimit + consulation.GetTotalServiceUnitage
                For no = 1 To DetailInfo.PublicExpenseMaxCount
                    publicExpande(no) = publicExpande(no) + consulation.GetTotalPublicExpenseServiceUnitage(CShort(no))
                Next
            End If

            ' The total is cloned again, so the units set below do not reach the TotalInfo the
            ' caller passed in.
            Dim syoguksnTotal As TotalInfo = DirectCast(total.Clone(), TotalInfo)
            Dim publics As IList = GetUsePublicExpenseServiceList(syoguksnTotal.GetServiceKindCode())
            ' The public-expense list for the service kind must hold at least three entries,
            ' because indexes 0 to 2 are read directly. They correspond to priorities 1 to 3.
            Dim publicExpenseLevel1 As PublicExpenseService = CType(publics(0), PublicExpenseService)
            Dim publicExpenseLevel2 As PublicExpenseService = CType(publics(1), PublicExpenseService)
            Dim publicExpenseLevel3 As PublicExpenseService = CType(publics(2), PublicExpenseService)

            '保険請求単位数
            syoguksnTotal.SetInsuranceTradingVolumeUnitPrice(noLimit)

            '公費対象単位数 
            If publicExpenseLevel1.IsDetails Then
                ' A priority's units are written only when its public expense has IsDetails set.
                ' Otherwise the clone keeps the value it copied from the incoming total.
                syoguksnTotal.SetPublicExpenseTradingVolumeUnitPrice(publicExpande(1), 1)
            End If
            If publicExpenseLevel2.IsDetails Then
                syoguksnTotal.SetPublicExpenseTradingVolumeUnitPrice(publicExpande(2), 2)
            End If
            If publicExpenseLevel3.IsDetails Then
                syoguksnTotal.SetPublicExpenseTradingVolumeUnitPrice(publicExpande(3), 3)
            End If

            '合計情報における正常情報を計算する。
            Return detailInvoice.CalcDetailInfoForSyoguksn( _
                syoguksnTotal, _
                basicInvoice, _
                syoguksn)

        Catch ex As BusinessException
            Throw ex
        End Try

    End Function

#End Region

#Region "緊急診療"

    ''' <summary>
    ''' 緊急診療情報を設定します.
    ''' </summary>
    ''' <param name="recuperationEmergency">緊急診療ビジネスオブジェクト</param>
    ''' <remarks></remarks>
    Public Sub SetRecuperationEmergency( _
        ByVal recuperationEmergency As RecuperationEmergency)
        ' Replaces the header inside the existing wrapper, so recuperationEmergency must already
        ' be set; no wrapper is created here.
        Me.recuperationEmergency.SetRecuperationEmergency(recuperationEmergency)
    End Sub

    ''' <summary>
    ''' 緊急診療情報を返します.
    ''' </summary>
    ''' <returns>緊急診療ビジネスオブジェクト</returns>
    ''' <remarks></remarks>
    Public Function GetRecuperationEmergency() As RecuperationEmergency
        Return recuperationEmergency.GetRecuperationEmergency()
    End Function

    ''' <summary>
    ''' 緊急診療を作成します.
    ''' </summary>
    ''' <returns>緊急診療ビジネスオブジェクト</returns>
    ''' <remarks></remarks>
    Public Function CreateRecuperationEmergency() As RecuperationEmergency
        ' Builds a new header from the emergency-treatment lines of detailInvoice. Units are the
        ' largest single unitage, days are the sum of service counts and the subtotal is the sum
        ' of service units. For example, lines with unitage 50, 80 and 50, counts 2, 1 and 3, and
        ' service units 100, 80 and 150 give 80 units, 6 days and a subtotal of 330.
        Dim lstEmergencyTreatment As IList = _
            detailInvoice.GetEmergencyTreatmentDetail()
        Dim unites As Long = 0
        ' Days accumulate as Short. Each CShort conversion and the running sum must stay within
        ' the Short range, or an OverflowException is raised.
        Dim days As Short = 0
        Dim subTotal As Long = 0
        ' When detailInvoice returns Nothing, no header is built and the header already held by
        ' the wrapper is returned unchanged.
        If Not lstEmergencyTreatment Is Nothing Then
            Dim emergency As New RecuperationEmergency()
            For i As Integer = 0 To lstEmergencyTreatment.Count - 1
                If unites < DirectCast(lstEmergencyTreatment(i), DetailInfo).GetUnitage() Then
                    unites = DirectCast(lstEmergencyTreatment(i), DetailInfo).GetUnitage
                End If
                days += CShort(DirectCast(lstEmergencyTreatment(i), DetailInfo).GetServiceCount())
                subTotal += DirectCast(lstEmergencyTreatment(i), DetailInfo).GetServiceUnitage()
            Next
            emergency.SetTreatmentEmergencyUnits(unites)
            emergency.SetTreatmentEmergencyDays(days)
            emergency.SetTreatmentEmergencySubTotal(subTotal)

            Me.recuperationEmergency.SetRecuperationEmergency(emergency)
        End If

        Return GetRecuperationEmergency()
    End Function

    ''' <summary>
    ''' 緊急診療を更新します.
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub UpdateRecuperationEmergency()
        ' Unlike CreateRecuperationEmergency, this updates the existing header object in place.
        ' When there are no emergency-treatment lines, it sets units, days and subtotal to zero.
        Dim lstEmergencyTreatment As IList = _
            detailInvoice.GetEmergencyTreatmentDetail()
        Dim emergency As RecuperationEmergency = _
            Me.recuperationEmergency.GetRecuperationEmergency()
        Dim unites As Long = 0
        Dim days As Short = 0
        Dim subTotal As Long = 0
        If lstEmergencyTreatment Is Nothing Then
            emergency.SetTreatmentEmergencyUnits(0)
            emergency.SetTreatmentEmergencyDays(0)
            emergency.SetTreatmentEmergencySubTotal(0)
        Else
            For i As Integer = 0 To lstEmergencyTreatment.Count - 1
                If unites < DirectCast(lstEmergencyTreatment(i), DetailInfo).GetUnitage() Then
                    unites = DirectCast(lstEmergencyTreatment(i), DetailInfo).GetUnitage
                End If
                days += CShort(DirectCast(lstEmergencyTreatment(i), DetailInfo).GetServiceCount())
                subTotal += DirectCast(lstEmergencyTreatment(i), DetailInfo).GetServiceUnitage()
            Next

            emergency.SetTreatmentEmergencyUnits(unites)
            emergency.SetTreatmentEmergencyDays(days)
            emergency.SetTreatmentEmergencySubTotal(subTotal)
        End If

        ' The header is stored back into the wrapper even though it was changed in place, keeping
        ' the wrapper's reference the one just updated.
        Me.recuperationEmergency.SetRecuperationEmergency(emergency)
    End Sub

    ''' <summary>
    ''' 緊急診療を削除します.
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub RemoveRecuperationEmergency()
        Me.recuperationEmergency.RemoveRecuperationEmergency()
    End Sub

    ''' <summary>
    ''' 緊急診療の訪問診療日数を取得します.
    ''' </summary>
    ''' <returns>緊急診療の訪問診療日数</returns>
    ''' <remarks></remarks>
    Public Function GetTotalHouseCallDays() As Integer
        Return Me.recuperationEmergency.GetTotalHouseCallDays()
    End Function

    ''' <summary>
    ''' 緊急診療の入院日数を取得します.
    ''' </summary>
    ''' <returns>緊急診療の入院日数</returns>
    ''' <remarks></remarks>
    Public Function GetTotalHospitalDays() As Integer
        Return Me.recuperationEmergency.GetTotalHospitalDays()
    End Function

    ''' <summary>
    ''' 緊急診療の情報を完全に削除します.
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub RemoveRecuperationEmergencyInvoice()
        ' Calls Remove on the wrapper, the same call RemoveOption uses, rather than
        ' RemoveRecuperationEmergency.
        Me.recuperationEmergency.Remove()
    End Sub

#Region "緊急診療詳細"

    ''' <summary>
    ''' 緊急診療詳細情報を追加します.
    ''' </summary>
    ''' <param name="detail">緊急診療詳細ビジネスオブジェクト</param>
    ''' <returns>緊急診療の詳細に付番された一意の連番</returns>
    ''' <remarks></remarks>
    Public Function AddRecuperationEmergencyDetail( _
        ByVal detail As RecuperationEmergencyDetail) As Short
        ' Returns the Short sequence number from the wrapper's AddDetail.
        ' GetRecuperationEmergencyDetail takes this kind of number to read a detail back.
        Return Me.recuperationEmergency.AddDetail(detail)
    End Function

    ''' <summary>
    ''' 緊急診療詳細情報を更新します.
    ''' </summary>
    ''' <param name="detail">緊急診療詳細ビジネスオブジェクト</param>
    ''' <remarks></remarks>
    Public Sub UpdateRecuperationEmergencyDetail( _
        ByVal detail As RecuperationEmergencyDetail)
        Me.recuperationEmergency.UpdateDetail(detail)
    End Sub

    ''' <summary>
    ''' 緊急診療詳細情報を削除します.
    ''' </summary>
    ''' <param name="detail">緊急診療詳細ビジネスオブジェクト</param>
    ''' <remarks></remarks>
    Public Sub RemoveRecuperationEmergencyDetail( _
        ByVal detail As RecuperationEmergencyDetail)
        Me.recuperationEmergency.RemoveDetail(detail)
    End Sub

    ''' <summary>
    ''' 緊急診療の指定された連番の詳細の情報を取得します.
    ''' </summary>
    ''' <param name="pageNo">緊急診療の詳細に付番された連番</param>
    ''' <returns>緊急診療詳細ビジネスオブジェクト</returns>
    ''' <remarks></remarks>
    Public Function GetRecuperationEmergencyDetail( _
        ByVal pageNo As Short) As RecuperationEmergencyDetail
        Return Me.recuperationEmergency.GetDetail(pageNo)
    End Function

    ''' <summary>
    ''' 緊急診療詳細リストを取得します.
    ''' </summary>
    ''' <returns>緊急診療詳細ビジネスオブジェクトのリスト</returns>
    ''' <remarks></remarks>
    Public Function GetRecuperationEmergencyDetailList() As IList
        ' Returns Nothing rather than an empty list when the part is absent, so callers must test
        ' for Nothing before reading Count.
        If Me.recuperationEmergency Is Nothing Then
            Return Nothing
        End If
        Return Me.recuperationEmergency.GetDetailList()
    End Function

#End Region

#End Region

#Region "具体的な診療内容"

    ''' <summary>
    ''' 具体的な診療内容を追加します.
    ''' </summary>
    ''' <param name="specific">具体的な診療内容ビジネスオブジェクト</param>
    ''' <returns>具体的な診療内容に付番された一意の連番</returns>
    ''' <remarks></remarks>
    Public Function AddConsultation( _
        ByVal specific As SpecificConsultation) As Short
        ' The consultation accessors from here on, apart from the list getter, call consulation
        ' directly. They need a record that already has a consultation part.
        Return Me.consulation.AddConsultation(specific)
    End Function

    ''' <summary>
    ''' 具体的な診療内容を削除します.
    ''' </summary>
    ''' <param name="specific">具体的な診療内容ビジネスオブジェクト</param>
    ''' <remarks></remarks>
    Public Sub RemoveConsultation( _
        ByVal specific As SpecificConsultation)
        Me.consulation.RemoveConsultation(specific)
    End Sub

    ''' <summary>
    ''' すべての具体的な診療内容を削除します.
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub RemoveAllConsultation()
        Me.consulation.RemoveAll()
    End Sub

    ''' <summary>
    ''' 具体的な診療内容を更新します.
    ''' </summary>
    ''' <param name="specific">具体的な診療内容ビジネスオブジェクト</param>
    ''' <remarks></remarks>
    Public Sub UpdateConsultation( _
        ByVal specific As SpecificConsultation)
        Me.consulation.UpdateConsultation(specific)
    End Sub

    ''' <summary>
    ''' 指定された連番の具体的な診療内容を取得します.
    ''' </summary>
    ''' <param name="seqNo">具体的な診療内容に付番された連番</param>
    ''' <returns>具体的な診療内容ビジネスオブジェクト</returns>
    ''' <remarks></remarks>
    Public Function GetSpecificConsultation( _
        ByVal seqNo As Short) As SpecificConsultation
        Return Me.consulation.GetSpecificConsultation(seqNo)
    End Function

    ''' <summary>
    ''' 具体的な診療内容リストを取得します. 
    ''' </summary>
    ''' <returns>診療内容ビジネスオブジェクトのリスト</returns>
    ''' <remarks></remarks>
    Public Function GetSpecificConsultationList() As IList
        ' Like the emergency list getter, this returns Nothing when there is no consultation part.
        If Me.consulation Is Nothing Then
            Return Nothing
        End If
        Return Me.consulation.GetSpecificConsultationList()
    End Function

    ''' <summary>
    ''' 傷病名リストを取得します.
    ''' </summary>
    ''' <returns>傷病名ビジネスオブジェクトのリスト</returns>
    ''' <remarks></remarks>
    Public Function GetWoundNameList() As IList
        Return Me.consulation.GetWoundNameList()
    End Function

    ''' <summary>
    ''' 診療明細書の合計単位数を取得します.
    ''' </summary>
    ''' <returns>診療明細書の合計単位数</returns>
    ''' <remarks></remarks>
    Public Function GetTotalServiceUnitage() As Long
        Return Me.consulation.GetTotalServiceUnitage()
    End Function

    ''' <summary>
    ''' 指定された公費優先順での公費対象単位数の合計を取得します.
    ''' </summary>
    ''' <param name="no">公費優先順</param>
    ''' <returns>公費対象単位数の合計</returns>
    ''' <remarks></remarks>
    Public Function GetTotalPublicExpenseServiceUnitage(ByVal no As Short) As Long
        ' CalcTradingVolumeTotal uses this same per-priority total when it adds consultation units
        ' to the emergency units.
        Return Me.consulation.GetTotalPublicExpenseServiceUnitage(no)
    End Function

#End Region

#Region "要介護被保険者等入院（特定診療費）"

#Region "  特定の要介護被保険者等入院の詳細"

    ''' <summary>
    ''' 特定の要介護被保険者等入院の詳細を削除します.
    ''' </summary>
    ''' <param name="detail">特定の要介護被保険者等入院の詳細ビジネスオブジェクト</param>
    ''' <remarks></remarks>
    Public Sub RemoveImprisonedPersonDetail(ByVal detail As SpecificImprisonedPersonDetail)
        ' The imprisoned-person accessors call the wrapper directly, so they need the
        ' imprisoned-person part to exist.
        Me.imprisonedPerson.RemoveImprisonedPersonDetail(detail)
    End Sub

    ''' <summary>
    ''' 特定の要介護被保険者等入院の指定されたサービス項目コードの情報を取得します.
    ''' </summary>
    ''' <param name="serviceCode">サービス項目コード</param>
    ''' <returns>特定の要介護被保険者等入院の詳細ビジネスオブジェクト</returns>
    ''' <remarks></remarks>
    Public Function GetImprisonedPersonDetail( _
        ByVal serviceCode As Short) As SpecificImprisonedPersonDetail
        Return Me.imprisonedPerson.GetImprisonedPersonDetail(serviceCode)
    End Function

    ''' <summary>
    ''' 特定の要介護被保険者等入院リストを取得します.
    ''' </summary>
    ''' <returns>特定の要介護被保険者等入院の詳細ビジネスオブジェクトのリスト</returns>
    ''' <remarks></remarks>
    Public Function GetImprisonedPersonDetailList() As IList
        Return Me.imprisonedPerson.GetImprisonedPersonDetailList()
    End Function

#End Region

#Region "  全ての要介護被保険者等入院（特定診療費）"

    ''' <summary>
    ''' すべての要介護被保険者等入院の情報を削除します.
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub RemoveAllImprisonedPerson()
        Me.imprisonedPerson.RemoveAllImprisonedPerson()
    End Sub

    ''' <summary>
    ''' 要介護被保険者等入院計算金額を計算します.
    ''' </summary>
    ''' <returns>要介護被保険者等入院（特定診療費）ビジネスオブジェクト</returns>
    ''' <remarks></remarks>
    Public Function CalcImprisonedPerson() As SpecificImprisonedPerson
        ' Delegates the calculation to the wrapper and returns the SpecificImprisonedPerson it
        ' produces. SetOptionInTotalCollection later reads amounts through GetImprisonedPerson.
        Return Me.imprisonedPerson.CalcImprisonedPerson
    End Function

    ''' <summary>
    ''' 要介護被保険者等入院計算金額を取得します.
    ''' </summary>
    ''' <returns>要介護被保険者等入院（特定診療費）ビジネスオブジェクト</returns>
    ''' <remarks></remarks>
    Public Function GetImprisonedPerson() As SpecificImprisonedPerson
        Return Me.imprisonedPerson.GetImprisonedPerson()
    End Function

    ''' <summary>
    ''' 要介護被保険者等入院を設定します.
    ''' </summary>
    ''' <param name="specific">要介護被保険者等入院（特定診療費）ビジネスオブジェクト</param>
    ''' <remarks></remarks>
    Public Sub SetImprisonedPerson( _
        ByVal specific As SpecificImprisonedPerson)
        Me.imprisonedPerson.SetImprisonedPerson(specific)
    End Sub

    ''' <summary>
    ''' 施設からの支給額を求めます.
    ''' </summary>
    ''' <param name="careService">利用者が利用した介護サービス</param>
    ''' <returns>施設からの支給額</returns>
    ''' <remarks></remarks>
    Public Function GetInprosonedOfficeCost( _
        ByVal careService As CareService) As Integer
        ' ログインオフィスを取得する
        Dim lst As IList = _
            OfficeLedger.GetInstance().GetLoginOffice().GetOfficeServices( _
                GetServiceYmm(), _
                Me.basicInvoice.GetStyleNo())
        ' When no office service is registered for this month and style, the method returns 0
        ' rather than raising an error.
        If lst.Count = 0 Then
            '施設種類に対応した施設情報が指定請求年月に登録されていない場合
            '0を返却する。
            Return 0
        End If

        ' 入力された介護サービスが属する事業所サービスを取得する
        Dim service As OfficeService = Nothing
        ' Finds the office service whose kind code equals the first two characters of the care
        ' service's item code. service is reset to Nothing after each miss, so a search with no
        ' match ends as Nothing and returns 0.
        For i As Integer = 0 To lst.Count - 1
            service = DirectCast(lst.Item(i), OfficeService)
            If service.GetServiceKindCode().Equals( _
                careService.GetServiceItemCode().Substring(0, 2)) = True Then
                Exit For
            End If
            service = Nothing
        Next

        ' 入力された介護サービスが属する事業所サービスが存在しない場合
        If service Is Nothing Then
            Return 0
        End If

        '- 機関情報の食費/居住費-食費
        '- 機関情報の食費/居住費-部屋ごと単位
        Select Case careService.GetServiceItemCode().Substring(2, 1)
            ' The third character of the item code selects the food cost when it is "1". Otherwise
            ' the fourth character picks one of four room costs for values "1" to "4", and any
            ' other value falls through to return 0. For example, item code "AB24" with office
            ' kind "AB" returns the large-room cost. The code needs at least four characters,
            ' since Substring throws for shorter input.
            Case "1"
                Return service.GetFoodResidentCost().GetFoodCost
            Case Else
                Select Case careService.GetServiceItemCode().Substring(3, 1)
                    Case "1"
                        Return service.GetFoodResidentCost().GetUnitPrivateRoomCost
                    Case "2"
                        Return service.GetFoodResidentCost().GetUnitSemiPrivateRoomCost
                    Case "3"
                        Return service.GetFoodResidentCost().GetPrivateRoomCost
                    Case "4"
                        Return service.GetFoodResidentCost().GetLargeRoomCost
                End Select
        End Select

        Return 0
    End Function

#End Region

#End Region

#Region "減算情報の作成"

    ''' <summary>
    ''' 減算情報を作成する。
    ''' </summary>
    ''' <returns>減算情報リスト</returns>
    ''' <remarks></remarks>
    Public Overrides Function CreateReductionInfo() As IList
        ' The imprisoned-person detail list, or Nothing when that part is absent, is handed to
        ' CreateReduction together with the basic record.
        Dim lstRemoveTarget As IList = Nothing
        '全未決拘留者
        If Not Me.imprisonedPerson Is Nothing Then
            lstRemoveTarget = Me.imprisonedPerson.GetImprisonedPersonDetailList
        End If

        Return Me.detailInvoice.GetTotalInfoInvoice.CreateReduction( _
            Me.basicInvoice, _
            lstRemoveTarget)
    End Function

#End Region

#Region "オプション項目に係る費用額の保険請求額、公費請求額の算出"

    ''' <summary>
    ''' オプション項目に係る費用額の保険請求額、公費請求額の算出
    ''' </summary>
    ''' <param name="totalData">取得対象の合計情報</param>
    ''' <remarks>前月の合計レコードと、当月の合計レコードから、当月の当該合計レコードに当たる
    ''' 保険請求額、公費請求金額を計算する。</remarks>
    Protected Overrides Sub CalcOptionAmountClaimed( _
        ByRef totalData As TotalCollection)
        Try
            ' Splits the trading-volume claimed amount in proportion to units. The emergency share
            ' is floor(claimed × emergency units ÷ total units). For example, a claimed amount of
            ' 10000 with 333 emergency units out of 1000 gives floor(3330.0) = 3330. Nothing is
            ' computed when the emergency units or the unit total are zero.
            If Not Me.recuperationEmergency Is Nothing Then
                '緊急診療に関する項目がひとつでも存在する場合
                If Me.recuperationEmergency.GetRecuperationEmergency.GetTreatmentEmergencyTotal() <> 0 Then
                    '単位数が0でない場合のみ、保険請求額を計算する
                    If totalData.GetTradingVolumeUnitNumberTotal() <> 0 Then
                        ' With Long operands, `/` yields a Double, so Math.Floor drops the
                        ' fraction before CLng converts back to Long.
                        totalData.SetTradingVolumeRecuperationAmountClaimed( _
                            CLng(Math.Floor(totalData.GetTradingVolumeAmountClaimed * _
                            Me.recuperationEmergency.GetRecuperationEmergency.GetTreatmentEmergencyTotal() / _
                            totalData.GetTradingVolumeUnitNumberTotal())))
                        ' Each priority with nonzero emergency units gets the same proportional
                        ' split, using that priority's claimed amount and its unit total.
                        For no As Integer = 1 To DetailInfo.PublicExpenseMaxCount
                            If Me.recuperationEmergency.GetRecuperationEmergency.GetPublicExpenseServiceUnits(CShort(no)) <> 0 Then
                                totalData.SetTradingVolumeRecuperationPublicExpenseAmountClaimed( _
                                    CLng(Math.Floor(totalData.GetTradingVolumePublicExpenseAmountClaimed(CShort(no)) * _
                                    Me.recuperationEmergency.GetRecuperationEmergency.GetPublicExpenseServiceUnits(CShort(no)) / _
                                    totalData.GetTradingVolumePublicExpenseUnitNumberTotal(CShort(no)))), CShort(no))
                            End If
                        Next
                    End If
                End If
            End If
            ' The regular and periodic blocks write through the same setters. When both parts have
            ' units, the values set by this later block are the ones kept.
            If Not Me.recuperationEmergencySyotei Is Nothing Then
                '定期緊急診療に関する項目がひとつでも存在する場合
                If Me.recuperationEmergencySyotei.GetRecuperationEmergencySyotei.GetTreatmentEmergencyTotal() <> 0 Then
                    '単位数が0でない場合のみ、保険請求額を計算する
                    If totalData.GetTradingVolumeUnitNumberTotal() <> 0 Then
                        totalData.SetTradingVolumeRecuperationAmountClaimed( _
                            CLng(Math.Floor(totalData.GetTradingVolumeAmountClaimed * _
                            Me.recuperationEmergencySyotei.GetRecuperationEmergencySyotei.GetTreatmentEmergencyTotal() / _
                            totalData.GetTradingVolumeUnitNumberTotal())))
                        For no As Integer = 1 To DetailInfo.PublicExpenseMaxCount
                            If Me.recuperationEmergencySyotei.GetRecuperationEmergencySyotei.GetPublicExpenseServiceUnits(CShort(no)) <> 0 Then
                                totalData.SetTradingVolumeRecuperationPublicExpenseAmountClaimed( _
                                    CLng(Math.Floor(totalData.GetTradingVolumePublicExpenseAmountClaimed(CShort(no)) * _
                                    Me.recuperationEmergencySyotei.GetRecuperationEmergencySyotei.GetPublicExpenseServiceUnits(CShort(no)) / _
                                    totalData.GetTradingVolumePublicExpenseUnitNumberTotal(CShort(no)))), CShort(no))
                            End If
                        Next
                    End If
                End If
            End If
            '診療行為
            If Not Me.consulation Is Nothing Then
                '診療行為に関する項目がひとつでも存在する場合
                If Me.consulation.GetTotalServiceUnitage() <> 0 Then
                    ' Consultations receive the remainder after the emergency share, so any
                    ' rounding remainder goes to consultations. Continuing the example, 10000 −
                    ' 3330 = 6670. This must run after the emergency blocks, which set the amount
                    ' it subtracts.
                    totalData.SetTradingVolumeConsultationAmountClaimed( _
                        totalData.GetTradingVolumeAmountClaimed - _
                        totalData.GetTradingVolumeRecuperationAmountClaimed)
                    '公費
                    For no As Integer = 1 To DetailInfo.PublicExpenseMaxCount
                        If Me.consulation.GetTotalPublicExpenseServiceUnitage(CShort(no)) <> 0 Then
                            ' Per priority, the consultation share is likewise the priority's
                            ' claimed amount minus the emergency share already stored for it.
                            totalData.SetTradingVolumeConsultationPublicExpenseAmountClaimed( _
                                totalData.GetTradingVolumePublicExpenseAmountClaimed(CShort(no)) - _
                                 totalData.GetTradingVolumeRecuperationPublicExpenseAmountClaimed(CShort(no)), CShort(no))
                        End If
                    Next
                End If
            End If
        Catch ex As BusinessException
            Throw ex
        End Try

    End Sub

#End Region

#Region "定期の緊急診療"

    ''' <summary>
    ''' 定期の緊急診療情報を設定します.
    ''' </summary>
    ''' <param name="recuperationEmergencySyotei">定期の緊急診療ビジネスオブジェクト</param>
    ''' <remarks></remarks>
    Public Sub SetRecuperationEmergencySyotei( _
        ByVal recuperationEmergencySyotei As RecuperationEmergencySyotei)
        ' As with the regular part, the header is replaced inside the existing wrapper, so
        ' recuperationEmergencySyotei must already be set.
        Me.recuperationEmergencySyotei.SetRecuperationSyoteiEmergency(recuperationEmergencySyotei)
    End Sub

    ''' <summary>
    ''' 定期の緊急診療情報を取得します.
    ''' </summary>
    ''' <returns>定期の緊急診療ビジネスオブジェクト</returns>
    ''' <remarks></remarks>
    Public Function GetRecuperationEmergencySyotei() As RecuperationEmergencySyotei
        Return recuperationEmergencySyotei.GetRecuperationEmergencySyotei()
    End Function

    ''' <summary>
    ''' 定期の緊急診療情報を作成します.
    ''' </summary>
    ''' <returns>定期の緊急診療ビジネスオブジェクト</returns>
    ''' <remarks></remarks>
    Public Function CreateRecuperationEmergencySyotei() As RecuperationEmergencySyotei
        ' Builds one periodic header that holds two sets of figures. The regular
        ' emergency-treatment lines fill the TreatmentEmergency fields and the periodic lines fill
        ' the TreatmentEmergencySyotei fields. Each set is the largest unitage, the summed counts
        ' and the summed service units.
        Dim lstEmergencyTreatment As IList
        Dim emergencySyotei As RecuperationEmergencySyotei _
            = New RecuperationEmergencySyotei()
        Dim unites As Long = 0
        Dim days As Short = 0
        Dim subTotal As Long = 0

        '緊急診療
        lstEmergencyTreatment = detailInvoice.GetEmergencyTreatmentDetail()
        If Not lstEmergencyTreatment Is Nothing Then
            For i As Integer = 0 To lstEmergencyTreatment.Count - 1
                If unites < DirectCast(lstEmergencyTreatment(i), DetailInfo).GetUnitage() Then
                    unites = DirectCast(lstEmergencyTreatment(i), DetailInfo).GetUnitage
                End If
                days += CShort(DirectCast(lstEmergencyTreatment(i), DetailInfo).GetServiceCount())
                subTotal += DirectCast(lstEmergencyTreatment(i), DetailInfo).GetServiceUnitage()
            Next
            emergencySyotei.SetTreatmentEmergencyUnits(unites)
            emergencySyotei.SetTreatmentEmergencyDays(days)
            emergencySyotei.SetTreatmentEmergencySubTotal(subTotal)

            Me.recuperationEmergencySyotei.SetRecuperationSyoteiEmergency(emergencySyotei)
        End If

        '定期の緊急診療
        lstEmergencyTreatment = detailInvoice.GetEmergencyTreatmentDetailSyotei()
        ' The accumulators are reset, so the periodic figures do not include the regular lines
        ' counted above.
        unites = 0
        days = 0
        subTotal = 0

        ' The header is stored whenever either list is present. A record with only periodic lines
        ' still gets a header, and its regular fields are simply not set here.
        If Not lstEmergencyTreatment Is Nothing Then
            For i As Integer = 0 To lstEmergencyTreatment.Count - 1
                If unites < DirectCast(lstEmergencyTreatment(i), DetailInfo).GetUnitage() Then
                    unites = DirectCast(lstEmergencyTreatment(i), DetailInfo).GetUnitage
                End If
                days += CShort(DirectCast(lstEmergencyTreatment(i), DetailInfo).GetServiceCount())
                subTotal += DirectCast(lstEmergencyTreatment(i), DetailInfo).GetServiceUnitage()
            Next
            emergencySyotei.SetTreatmentEmergencySyoteiUnits(unites)
            emergencySyotei.SetTreatmentEmergencySyoteiDays(days)
            emergencySyotei.SetTreatmentEmergencySyoteiSubTotal(subTotal)

            Me.recuperationEmergencySyotei.SetRecuperationSyoteiEmergency(emergencySyotei)
        End If

        ' When both lists are Nothing, nothing is stored and the header already held by the
        ' wrapper is returned.
        Return GetRecuperationEmergencySyotei()
    End Function

    ''' <summary>
    ''' 定期の緊急診療情報を更新します.
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub UpdateRecuperationEmergencySyotei()
        ' Updates the existing periodic header in place. Each of the two line sets that comes back
        ' as Nothing zeroes only its own three fields.
        Dim lstEmergencyTreatment As IList
        '定期の緊急診療
        Dim emergencySyotei As RecuperationEmergencySyotei _
            = Me.recuperationEmergencySyotei.GetRecuperationEmergencySyotei()

        '緊急診療
        lstEmergencyTreatment = detailInvoice.GetEmergencyTreatmentDetail()
        Dim unites As Long = 0
        Dim days As Short = 0
        Dim subTotal As Long = 0

        If lstEmergencyTreatment Is Nothing Then
            emergencySyotei.SetTreatmentEmergencyUnits(0)
            emergencySyotei.SetTreatmentEmergencyDays(0)
            emergencySyotei.SetTreatmentEmergencySubTotal(0)
        Else
            For i As Integer = 0 To lstEmergencyTreatment.Count - 1
                If unites < DirectCast(lstEmergencyTreatment(i), DetailInfo).GetUnitage() Then
                    unites = DirectCast(lstEmergencyTreatment(i), DetailInfo).GetUnitage
                End If
                days += CShort(DirectCast(lstEmergencyTreatment(i), DetailInfo).GetServiceCount())
                subTotal += DirectCast(lstEmergencyTreatment(i), DetailInfo).GetServiceUnitage()
            Next
            emergencySyotei.SetTreatmentEmergencyUnits(unites)
            emergencySyotei.SetTreatmentEmergencyDays(days)
            emergencySyotei.SetTreatmentEmergencySubTotal(subTotal)
        End If

        '定期の緊急診療
        lstEmergencyTreatment = detailInvoice.GetEmergencyTreatmentDetailSyotei()
        unites = 0
        days = 0
        subTotal = 0

        If lstEmergencyTreatment Is Nothing Then
            emergencySyotei.SetTreatmentEmergencySyoteiUnits(0)
            emergencySyotei.SetTreatmentEmergencySyoteiDays(0)
            emergencySyotei.SetTreatmentEmergencySyoteiSubTotal(0)
        Else
            For i As Integer = 0 To lstEmergencyTreatment.Count - 1
                If unites < DirectCast(lstEmergencyTreatment(i), DetailInfo).GetUnitage() Then
                    unites = DirectCast(lstEmergencyTreatment(i), DetailInfo).GetUnitage
                End If
                days += CShort(DirectCast(lstEmergencyTreatment(i), DetailInfo).GetServiceCount())
                subTotal += DirectCast(lstEmergencyTreatment(i), DetailInfo).GetServiceUnitage()
            Next
            emergencySyotei.SetTreatmentEmergencySyoteiUnits(unites)
            emergencySyotei.SetTreatmentEmergencySyoteiDays(days)
            emergencySyotei.SetTreatmentEmergencySyoteiSubTotal(subTotal)
        End If

        ' The updated header is stored back into the wrapper after both sets of figures have been
        ' refreshed.
        Me.recuperationEmergencySyotei.SetRecuperationSyoteiEmergency(emergencySyotei)
    End Sub

    ''' <summary>
    ''' 定期の緊急診療情報を削除します.
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub RemoveRecuperationEmergencySyotei()
        Me.recuperationEmergencySyotei.RemoveRecuperationEmergencySyotei()
    End Sub

    ''' <summary>
    ''' 定期の緊急診療情報を明細も含めて削除します.
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub RemoveRecuperationEmergencySyoteiInvoice()
        ' Calls Remove on the wrapper, as RemoveOption does, rather than the header-only
        ' RemoveRecuperationEmergencySyotei.
        Me.recuperationEmergencySyotei.Remove()
    End Sub

#Region "定期の緊急診療情報明細"

    ''' <summary>
    ''' 定期の緊急診療情報明細を追加します
    ''' </summary>
    ''' <param name="detail">定期の緊急診療明細情報ビジネスオブジェクト</param>
    ''' <returns>定期の緊急診療の詳細に付番された一意の連番</returns>
    ''' <remarks></remarks>
    Public Function AddRecuperationEmergencySyoteiDetail( _
        ByVal detail As RecuperationEmergencySyoteiDetail) As Short
        ' Returns the Short sequence number assigned by the wrapper, which
        ' GetRecuperationEmergencySyoteiDetail accepts as pageNo.
        Return Me.recuperationEmergencySyotei.AddDetail(detail)
    End Function

    ''' <summary>
    ''' 定期の緊急診療情報明細を更新します.
    ''' </summary>
    ''' <param name="detail">定期の緊急診療明細情報ビジネスオブジェクト</param>
    ''' <remarks></remarks>
    Public Sub UpdateRecuperationEmergencySyoteiDetail( _
        ByVal detail As RecuperationEmergencySyoteiDetail)
        Me.recuperationEmergencySyotei.UpdateDetail(detail)
    End Sub

    ''' <summary>
    ''' 定期の緊急診療情報明細を削除します.
    ''' </summary>
    ''' <param name="detail">定期の緊急診療明細情報ビジネスオブジェクト</param>
    ''' <remarks></remarks>
    Public Sub RemoveRecuperationEmergencySyoteiDetail( _
        ByVal detail As RecuperationEmergencySyoteiDetail)
        Me.recuperationEmergencySyotei.RemoveDetail(detail)
    End Sub

    ''' <summary>
    ''' 定期の緊急診療情報明細を取得します.
    ''' </summary>
    ''' <param name="pageNo">定期の緊急診療の詳細に付番された連番</param>
    ''' <returns>定期の緊急診療明細情報ビジネスオブジェクト</returns>
    ''' <remarks></remarks>
    Public Function GetRecuperationEmergencySyoteiDetail(ByVal pageNo As Short) _
        As RecuperationEmergencySyoteiDetail
        Return Me.recuperationEmergencySyotei.GetDetail(pageNo)
    End Function

    ''' <summary>
    ''' 定期の緊急診療情報明細のリストを取得します.
    ''' </summary>
    ''' <returns>定期の緊急診療明細情報ビジネスオブジェクトのリスト</returns>
    ''' <remarks></remarks>
    Public Function GetRecuperationEmergencySyoteiDetailList() As IList
        ' Returns Nothing instead of an empty list when the periodic part is absent, which is the
        ' usual case for styles other than "09".
        If Me.recuperationEmergencySyotei Is Nothing Then
            Return Nothing
        End If
        Return Me.recuperationEmergencySyotei.GetDetailList()
    End Function

#End Region

#End Region

#Region "定期の緊急診療に関するデータの存在チェック"
    ''' <summary>
    ''' 定期の緊急診療に関するデータが存在する場合はTrueを返す
    ''' </summary>
    ''' <returns>データが存在する場合 True / データが存在しない場合 False</returns>
    ''' <remarks>データが存在しない場合はFalseを返す。</remarks>
    Public Function ExistsrecuperationEmergencySyotei() As Boolean

        '定期の緊急診療
        If Not recuperationEmergencySyotei Is Nothing Then
            ' Mirrors ExistsrecuperationEmergency for the periodic part and returns True only when
            ' the part exists and has at least one detail.
            If recuperationEmergencySyotei.GetDetailList.Count > 0 Then
                Return True
            End If
        End If
        Return False
    End Function
#End Region

End Class

End Namespace
