' Adds four optional invoice sections to the base invoice and keeps them in sync: a
' recuperation/emergency treatment section, a designated (Syotei) variant of it, a
' specific-consultation section and a specific-imprisoned-person addition section. The
' CreationInfo constructor loads each present section from the database on one connection. Later
' calls save or delete the sections inside the caller's transaction, aggregate their units into
' the TotalInfo held by detailInvoice, split claimed amounts between sections, and emit CSV rows.
' All methods share the four fields and the base's basicInvoice, detailInvoice and copySource. The
' thin delegating accessors need the matching section field to be set before they are called.
Imports Business.Master
Imports Business.Master.TO
Imports Business.ControlMaster
Imports Business.Invoice.DAO
Imports Business.Invoice.TO
Imports Business.Common
Imports Business.Common.TO
Imports Business.Ledger.MOffice
Imports Business.Ledger.MOffice.TO
Imports Business.Ledger.MUser
Imports Business.Ledger.MUser.TO
Imports Util
Imports Util.Resource
Imports Util.Logger

Namespace Business.Invoice

    ''' <summary>
    ''' Subclasses supply the per-style rules: creating and checking the imprisoned-person detail,
    ''' the maximum days per care service and the basic day count. This class overrides the base
    ''' hooks for saving, deleting, calculating, CSV output and totals so that they also cover the
    ''' optional sections. A field left Nothing means that section was never loaded or created. Most
    ''' overrides test for that and skip the section, but many public accessors below dereference
    ''' the field directly.
    ''' </summary>
    Public MustInherit Class OptionStyleInvoice
        Inherits AbstractStyleInvoice

        ''' <summary>
        ''' Holds the recuperation/emergency treatment section together with its detail pages. The
        ''' CreationInfo constructor sets it only when the DAO returns a header. SaveStyleType,
        ''' CalcStyleType, the CSV writer and the unit sums all skip it while it is Nothing.
        ''' </summary>
        Protected recuperationEmergency As IRecuperationEmergencyInvoice = Nothing
        ''' <summary>
        ''' Holds the designated variant of the recuperation section. The CreationInfo constructor
        ''' tries to load it only when the style number is "09", and SetTradingVolumeCSVData writes
        ''' its rows instead of the plain section's rows for that same style.
        ''' </summary>
        Protected recuperationEmergencySyotei As IRecuperationEmergencySyoteiInvoice = Nothing
        ''' <summary>
        ''' Holds the specific-consultation rows. The CreationInfo constructor creates it only when
        ''' the DAO returns at least one row. CopySpecificConsultationInvoice can create it later,
        ''' and may leave it present but empty.
        ''' </summary>
        Protected consulation As ISpecificConsultationInvoice = Nothing
        ''' <summary>
        ''' Holds the specific-imprisoned-person addition and its details. Its figures feed the
        ''' public-expense checks, the TotalCollection and the reduction info. It plays no part in
        ''' CalcStyleType or in the unit sums used by the Syoguksn and BaseUpksn calculations.
        ''' </summary>
        Protected imprisonedPerson As ISpecificImprisonedPersonInvoice = Nothing

        ''' <summary>
        ''' 特定入院者加算保険請求内訳書を作成します。
        ''' </summary>
        ''' <remarks></remarks>
        Public MustOverride Sub CreateImprisonedPersonDetail()

        ''' <summary>
        ''' 特定入院者加算保険請求内訳書を確定します。
        ''' </summary>
        ''' <remarks></remarks>
        Public MustOverride Sub CheckImprisonedPersonDetail()

        ''' <summary>
        ''' 特定入院者加算保険請求内訳書をへ加算一覧を追加します。
        ''' </summary>
        ''' <remarks></remarks>
        Public MustOverride Sub AddImprisonedPersonDetail(ByVal detail As SpecificImprisonedPersonDetail)

        ''' <summary>
        ''' 特定入院者加算保険請求内訳書をへ加算一覧を変更します。
        ''' </summary>
        ''' <remarks></remarks>
        Public MustOverride Sub UpdateImprisonedPersonDetail(ByVal detail As SpecificImprisonedPersonDetail)

        ''' <summary>
        ''' サービス加算の告示番号に対応した最大入院日数を取得します。
        ''' </summary>
        ''' <remarks></remarks>
        Public MustOverride Function GetMaxImprisonedPersonDetailDays(ByVal care As CareService) As Integer


        ''' <summary>
        ''' 給付日数を取得します
        ''' </summary>
        ''' <remarks></remarks>
        Public MustOverride Function GetBasicDays() As Short

        ''' <summary>
        ''' Leaves all four section fields as Nothing, so every guarded override treats the invoice
        ''' as having no optional sections.
        ''' </summary>
        Public Sub New()
            MyBase.New()
        End Sub

        ''' <summary>
        ''' Passes the identifying values to the base class and loads no optional sections. A caller
        ''' that needs the sections must set them before using the unguarded accessors.
        ''' </summary>
        Public Sub New(ByVal serviceYmm As String, _
                       ByVal invoiceYmmSeqNo As Integer, _
                       ByVal styleNo As String, _
                       ByVal user As User)
            MyBase.New(serviceYmm, invoiceYmmSeqNo, styleNo, user)
        End Sub

        ''' <summary>
        ''' Reads every optional section that exists for the invoice named by info, using one opened
        ''' connection that the Finally block closes. It runs in this order: recuperation,
        ''' designated recuperation (style "09" only), consultations, then imprisoned-person
        ''' additions. A DAO or business error in any step stops the remaining steps.
        ''' </summary>
        Public Sub New(ByVal info As CreationInfo, ByVal user As User)
            MyBase.New(info, user)

            '/* 20110427 Mod Start */
            Dim conn As IDbConnection = Global.DAO.ConnectionFactory.GetOpenConnection

            Try
                ' Builds the lookup key every DAO call below uses. The service month, claim
                ' sequence number and style number are copied from info, so each section is read
                ' for the same invoice.
                Dim info2 As New BasicInfo(user, info.GetServiceYmm())

                info2.SetServiceYmm(info.GetServiceYmm())
                info2.SetInvoiceYmmSeqNo(info.GetClaimYmmSeqNo())
                info2.SetStyleNo(info.GetStyleNo())
                '/* 20110523 Mod Start java移植DBから情報取得するよう再修正 */
                Dim pre_emer_other_dao As IRecuperationEmergencyInvoiceDAO = DAO.InvoiceDAOFactory.GetRecuperationEmergencyInvoiceDAO()
                '社会復帰促進・緊急その他の治療
                Dim pre_emer_other As RecuperationEmergency = _
                        pre_emer_other_dao.FindRecuperationInvoice(conn, info2)
                ' A missing header means the section stays Nothing. Details are read only when a
                ' header exists, and each returned detail is added in the DAO's order.
                If Not pre_emer_other Is Nothing Then
                    recuperationEmergency = New RecuperationEmergencyInvoice
                    recuperationEmergency.SetRecuperationEmergency(pre_emer_other)
                    Dim dataList As IList = pre_emer_other_dao.FindRecuperationDetailInvoice(conn, info2)
                    For Each detail As RecuperationEmergencyDetail In dataList
                        recuperationEmergency.AddDetail(detail)
                    Next
                End If

                '社会復帰促進・緊急その他の治療（指定）
                If info.GetStyleNo() = "09" Then
                    ' Loaded in the same way as the plain recuperation section: header first, and
                    ' then its detail pages are added one by one through AddDetail.
                    Dim pre_emer_other_syotei_dao As IRecuperationEmergencySyoteiInvoiceDAO = DAO.InvoiceDAOFactory.GetRecuperationEmergencySyoteiInvoiceDAO()
                    '社会復帰促進・緊急その他の治療
                    Dim pre_emer_other_syotei As RecuperationEmergencySyotei = _
                            pre_emer_other_syotei_dao.FindRecuperationSyoteiInvoice(conn, info2)
                    If Not pre_emer_other_syotei Is Nothing Then
                        recuperationEmergencySyotei = New RecuperationEmergencySyoteiInvoice
                        recuperationEmergencySyotei.SetRecuperationSyoteiEmergency(pre_emer_other_syotei)
                        Dim dataList As IList = pre_emer_other_syotei_dao.FindRecuperationSyoteiDetailInvoice(conn, info2)
                        For Each detail As RecuperationEmergencySyoteiDetail In dataList
                            recuperationEmergencySyotei.AddDetail(detail)
                        Next
                    End If
                End If

                '特別診察
                Dim pre_consul_list As IList = DAO.InvoiceDAOFactory.GetSpecificConsultationInvoiceDAO() _
                          .FindConsultationInvoice(conn, info2)
                ' The consultation holder is created only when rows exist. An empty result keeps
                ' consulation as Nothing, so saving later neither inserts nor deletes consultation
                ' data for this invoice.
                If pre_consul_list.Count > 0 Then

                    consulation = New SpecificConsultationInvoice
                    For Each consul As SpecificConsultation In pre_consul_list
                        Dim care As MedicalCare

                        '傷病治癒連絡票・再診療連絡票識別番号を確認
                        If consul.GetIdentificationNo().Trim().Equals("") Then
                            '記録されていないサービス（TOをnewして空のまま入れ込む)
                            care = New MedicalCare
                        Else
                            '特別診療費の基本単位検索用サービス種類コード生成
                            '******** サービス種類コード
                            Dim serviceKindCode As String = ""
                            ' Picks the service kind code used to find the consultation's master
                            ' entry from the invoice style. Styles 05/16/09 map to 70, 06/17/10 to
                            ' 60 and 29/30/31 to 80. CopySpecificConsultationInvoice repeats the
                            ' same mapping, so both must change together.
                            Select Case info.GetStyleNo()

                                Case "05", "16", "09"
                                    '******* サービス項目を70
                                    serviceKindCode = "70" '特別診療

                                Case "06", "17", "10"
                                    '******* サービス項目を70　
                                    serviceKindCode = "60"  '訪問看護
                                Case "29", "30", "31"
                                    '特別訪看($29以降)の場合は'********サービス種類コード80
                                    '******* サービス項目を70　
                                    serviceKindCode = "80"  '特別訪問看護

                                Case Else

                            End Select

                            ' Looks up the medical care master entry by kind code, identification
                            ' number and the invoice's service month. A row with a blank
                            ' identification number instead got an empty MedicalCare above, so no
                            ' lookup is made for it.
                            care = MedicalCareMaster.GetInstance().GetInvoiceMedicalCare( _
                                                                serviceKindCode, _
                                                                consul.GetIdentificationNo(), _
                                                                MyBase.GetServiceYmm())
                        End If

                        ' Every loaded consultation gets a MedicalCare attached before being
                        ' added, whether looked up or empty. Code that later reads the row's care
                        ' can therefore expect it to be set.
                        consul.SetMedicalCare(care)
                        consulation.AddConsultation(consul)
                    Next

                End If

                '特定入院者加算
                Dim imprisonedDao As ISpecificImprisonedPersonInvoiceDAO = DAO.InvoiceDAOFactory.GetSpecificImprisonedPersonInvoiceDAO()
                ' The imprisoned-person section follows the same pattern: header first, and only
                ' when one exists are its details read.
                Dim pre_imprisone As SpecificImprisonedPerson = imprisonedDao.FindImprisonedPersonInvoice(conn, info2)

                If Not pre_imprisone Is Nothing Then
                    imprisonedPerson = New SpecificImprisonedPersonInvoice
                    imprisonedPerson.SetImprisonedPerson(pre_imprisone)

                    Dim detailList As IList = imprisonedDao.FindImprisonedPersonDetailInvoice(conn, info2)
                    For Each detail As SpecificImprisonedPersonDetail In detailList
                        ' Attaches the care service master entry for each stored detail's kind and
                        ' item codes in the service month. The detail is then added through the
                        ' NoCheck variant of the add call instead of the checking path exposed to
                        ' callers.
                        Dim careService As CareService = ServiceMaster.GetInstance().GetInvoiceCareService(detail.GetServiceKindCode(), detail.GetServiceItemCode(), MyBase.GetServiceYmm())
                        detail.SetCareService(careService)
                        imprisonedPerson.AddNoCheckImprisonedPersonDetail(detail)
                    Next
                End If

                '/* 20110523 Mod End   */
            Catch ex As Global.DAO.DAOException
                ' DAO and business exceptions pass through unchanged so callers still see their
                ' own messages and types.
                Throw ex
            Catch ex As BusinessException
                Throw ex
            Catch ex As Exception
                ' Any other failure is logged and wrapped in a BusinessException carrying the
                ' EKB001 UI message, with the original exception kept as the inner exception.
                LogUtil.WriteLog(ex, Me)
                'エラーログ出力
                Throw New BusinessException( _
                          UIMessageResource.GetInstance().GetUIMessage("EKB001").GetMessage(), _
                          ex)
                'システムエラーが発生しました。システム管理者に連絡してください。 
            Finally
                ' Closes the connection on success and on every failure path. The connection is
                ' opened before the Try, so it is not Nothing here unless the factory returned
                ' Nothing.
                If Not conn Is Nothing Then
                    conn.Close()
                End If
            End Try
            '/* 20110427 Mod End   */
        End Sub

        ''' <summary>
        ''' 請求書の種類毎の情報を保存します。(styleInvoice.Save)からコールされる
        ''' </summary>
        ''' <param name="tx"></param>
        ''' <remarks></remarks>
        Protected Overrides Sub SaveStyleType(ByVal tx As IDbTransaction)

            ' Persists each loaded section in the caller's transaction, in this order:
            ' recuperation, designated recuperation, consultation, imprisoned person. For each
            ' section, existing rows mean insert and an empty list means delete. A section that is
            ' Nothing is not touched at all, so its stored data is left as it was.
            Dim preEmerOtherDao As IRecuperationEmergencyInvoiceDAO
            Dim preEmerOtherSyoteiDao As IRecuperationEmergencySyoteiInvoiceDAO
            Dim consultationDao As ISpecificConsultationInvoiceDAO
            Dim imprisonedDao As ISpecificImprisonedPersonInvoiceDAO

            '/* 20110427 Mod Start */
            Dim detailList As IList

            '社会復帰促進・緊急その他の治療
            If Not recuperationEmergency Is Nothing Then
                preEmerOtherDao = InvoiceDAOFactory.GetRecuperationEmergencyInvoiceDAO()
                detailList = recuperationEmergency.GetDetailList()
                ' Example: if the user removed every recuperation detail page, the count is 0 and
                ' the stored recuperation rows for basicInvoice are deleted rather than saved as
                ' an empty header.
                If detailList.Count > 0 Then
                    preEmerOtherDao.InsertRecuperationInvoice(tx, recuperationEmergency, basicInvoice)
                Else
                    preEmerOtherDao.DeleteRecuperationInvoice(tx, basicInvoice)
                End If
            End If

            '社会復帰促進・緊急その他の治療（指定）
            If Not recuperationEmergencySyotei Is Nothing Then
                preEmerOtherSyoteiDao = InvoiceDAOFactory.GetRecuperationEmergencySyoteiInvoiceDAO()
                detailList = recuperationEmergencySyotei.GetDetailList()
                If detailList.Count > 0 Then
                    'データを残す
                    preEmerOtherSyoteiDao.InsertRecuperationSyoteiInvoice(tx, recuperationEmergencySyotei, basicInvoice)
                Else
                    'データを消す
                    preEmerOtherSyoteiDao.DeleteRecuperationSyoteiInvoice(tx, basicInvoice)
                End If
            End If

            '特別診察
            If Not consulation Is Nothing Then
                consultationDao = InvoiceDAOFactory.GetSpecificConsultationInvoiceDAO()
                detailList = consulation.GetSpecificConsultationList()

                'データの有・無しで処理を決定する
                If detailList.Count > 0 Then
                    'データを残す
                    consultationDao.InsertConsultationInvoice(tx, consulation, basicInvoice)
                Else
                    'データを消す
                    consultationDao.DeleteConsultationInvoice(tx, basicInvoice)
                End If
                '/* 20110427 Mod End   */
            End If



            '特定入院者加算
            If Not imprisonedPerson Is Nothing Then
                imprisonedDao = InvoiceDAOFactory.GetSpecificImprisonedPersonInvoiceDAO()
                detailList = imprisonedPerson.GetImprisonedPersonDetailList()

                'データの有・無しで処理を決定する
                If detailList.Count > 0 Then
                    'データを残す
                    imprisonedDao.InsertImprisonedPersonInvoice(tx, imprisonedPerson, basicInvoice)
                Else
                    'データを消す
                    imprisonedDao.DeleteImprisonedPersonInvoice(tx, basicInvoice)
                End If
            End If
        End Sub

        ''' <summary>
        ''' Unlike SaveStyleType, it deletes all four section tables for basicInvoice
        ''' unconditionally, whether or not the fields were ever loaded. Every delete runs in the
        ''' same transaction, so a failure in any one of them surfaces to the caller's transaction
        ''' handling.
        ''' </summary>
        Protected Overrides Sub DeleteStyleType(ByVal tx As IDbTransaction)
            InvoiceDAOFactory.GetRecuperationEmergencyInvoiceDAO().DeleteRecuperationInvoice(tx, basicInvoice)
            InvoiceDAOFactory.GetRecuperationEmergencySyoteiInvoiceDAO().DeleteRecuperationSyoteiInvoice(tx, basicInvoice)
            InvoiceDAOFactory.GetSpecificConsultationInvoiceDAO().DeleteConsultationInvoice(tx, basicInvoice)
            InvoiceDAOFactory.GetSpecificImprisonedPersonInvoiceDAO().DeleteImprisonedPersonInvoice(tx, basicInvoice)
        End Sub

        ''' <summary>
        ''' Runs CalcTradingVolumeTotal once for each present section, in the order recuperation
        ''' (mode 1), designated (mode 3), consultation (mode 2). CalcTradingVolumeTotal itself
        ''' branches on which sections exist, so with recuperation and consultation both present the
        ''' combined totals are computed twice, first with mode 1 and then with mode 2. The
        ''' imprisoned-person section is not part of this step.
        ''' </summary>
        Protected Overrides Sub CalcStyleType()

            '社会復帰促進・救急その他の治療
            If Not recuperationEmergency Is Nothing Then
                CalcTradingVolumeTotal(1) '救急・回復期リハ算定
            End If

            '社会復帰促進・救急その他の治療(指定)
            If Not recuperationEmergencySyotei Is Nothing Then
                CalcTradingVolumeTotal(3) '救急・回復期リハ算定
            End If

            '特別診察
            If Not consulation Is Nothing Then
                CalcTradingVolumeTotal(2) '特別診療算定
            End If
        End Sub

        ''' <summary>
        ''' Appends CSV lines to list, each built from no, the section's record kind code, header
        ''' and the row data. Within a section the rows go out in list order, and only the last row
        ''' carries the section totals. Recuperation rows, or their designated variant, come first,
        ''' followed by consultation rows.
        ''' </summary>
        Protected Overrides Sub SetTradingVolumeCSVData(ByRef list As System.Collections.IList, ByVal no As String, ByVal header As String)

            Dim recListEmergOther As IList
            Dim recEmergOther As RecuperationEmergency
            Dim recListEmergOtherSyotei As IList
            Dim recEmergOtherSyotei As RecuperationEmergencySyotei
            Dim count As Integer
            Dim houseCallDayTotal As Integer = 0
            Dim hospitalDayTotal As Integer = 0

            Try
                '指定の処理を呼ぶかを示すフラグ指定の場合1を設定	
                Dim emeroFlg As String = "0"
                ' Style "09" writes only the designated section's rows. Every other style writes
                ' only the plain recuperation rows, even if the other field happens to be loaded.
                If basicInvoice.GetStyleNo().Equals("09") Then
                    emeroFlg = "1"
                End If

                '指定フラグにより処理を振り分ける
                If emeroFlg = "1" Then
                    '第4号様式指定のとき
                    If Not recuperationEmergencySyotei Is Nothing Then
                        recListEmergOtherSyotei = recuperationEmergencySyotei.GetDetailList()
                        recEmergOtherSyotei = recuperationEmergencySyotei.GetRecuperationEmergencySyotei()
                        count = 1
                        For Each dt As RecuperationEmergencySyoteiDetail In recListEmergOtherSyotei

                            houseCallDayTotal = houseCallDayTotal + dt.GetHouseCallDays()
                            hospitalDayTotal = hospitalDayTotal + dt.GetHospitalDays()

                            ' count is 1-based, so it equals the list size only on the last
                            ' detail. Example: three pages with house-call days 2, 3 and 4 give
                            ' plain detail lines for the first two pages. The third page's line
                            ' carries houseCallDayTotal 9 and the accumulated hospital-day total
                            ' from the header's GetCSVData.
                            If count = recListEmergOtherSyotei.Count Then
                                list.Add( _
                                        no & _
                                            CSVUtil.ToCSV(recEmergOtherSyotei.GetRecordKindCode()) & header & _
                                            recEmergOtherSyotei.GetCSVData( _
                                                                dt, _
                                                                houseCallDayTotal, _
                                                                hospitalDayTotal))
                            Else
                                list.Add( _
                                        no & _
                                            CSVUtil.ToCSV(recEmergOtherSyotei.GetRecordKindCode()) & header & _
                                            dt.GetCSVData())
                            End If
                            count = count + 1
                        Next
                    End If
                Else
                    '第3号様式の場合
                    If Not recuperationEmergency Is Nothing Then
                        recListEmergOther = recuperationEmergency.GetDetailList()
                        recEmergOther = recuperationEmergency.GetRecuperationEmergency()
                        count = 1
                        ' Mirrors the designated loop. The running day totals start at zero and
                        ' are only used by the last row, which passes them to the header's
                        ' GetCSVData together with that row.
                        For Each dt As RecuperationEmergencyDetail In recListEmergOther

                            houseCallDayTotal = houseCallDayTotal + dt.GetHouseCallDays()
                            hospitalDayTotal = hospitalDayTotal + dt.GetHospitalDays()

                            If count = recListEmergOther.Count Then
                                list.Add( _
                                        no & _
                                            CSVUtil.ToCSV(recEmergOther.GetRecordKindCode()) & header & _
                                            recEmergOther.GetCSVData( _
                                                                dt, _
                                                                houseCallDayTotal, _
                                                                hospitalDayTotal))
                            Else
                                list.Add( _
                                        no & _
                                            CSVUtil.ToCSV(recEmergOther.GetRecordKindCode()) & header & _
                                            dt.GetCSVData())
                            End If
                            count = count + 1
                        Next
                    End If

                End If
                '特別診察
                If Not consulation Is Nothing Then
                    Dim consultaionList As IList = consulation.GetSpecificConsultationList()
                    count = 1
                    For Each dt As SpecificConsultation In consultaionList

                        ' The last consultation row carries the section's total service unitage
                        ' and the per-slot public-expense totals. The rows before it write only
                        ' their own data.
                        If count = consultaionList.Count Then
                            ' The array is sized PublicExpenseMaxCount, giving indexes 0 through
                            ' Max. The loop fills slots 1 through Max, so index 0 stays 0 in what
                            ' is passed to GetCSVData.
                            Dim PublicExpenseServicUnitege(DetailInfo.PublicExpenseMaxCount) As Long
                            For no2 As Short = 1 To DetailInfo.PublicExpenseMaxCount
                                PublicExpenseServicUnitege(no2) = consulation.GetTotalPublicExpenseServiceUnitage(no2)
                            Next
                            list.Add( _
                                    no & _
                                        CSVUtil.ToCSV(consulation.GetRecordKindCode()) & header & _
                                        dt.GetCSVData( _
                                                    consulation.GetTotalServiceUnitage(), _
                                                    PublicExpenseServicUnitege))
                        Else
                            list.Add( _
                                    no & _
                                        CSVUtil.ToCSV(consulation.GetRecordKindCode()) & header & _
                                        dt.GetCSVData())
                        End If
                        count = count + 1
                    Next

                End If
            Catch ex As BusinessException
                Throw ex
            End Try
        End Sub

        ''' <summary>
        ''' オプション様式を削除します
        ''' </summary>
        ''' <remarks></remarks>
        Protected Overrides Sub RemoveOption()

            ' Clears the in-memory rows of each section that currently has some, leaving the
            ' holder objects in place. A later SaveStyleType then sees empty lists and deletes the
            ' stored rows. Sections that are Nothing, or that are already empty, are left
            ' untouched.
            If Not recuperationEmergency Is Nothing Then
                If recuperationEmergency.GetDetailList().Count > 0 Then
                    recuperationEmergency.Remove()
                End If
            End If

            If Not recuperationEmergencySyotei Is Nothing Then
                If recuperationEmergencySyotei.GetDetailList().Count > 0 Then
                    recuperationEmergencySyotei.Remove()
                End If
            End If

            If Not consulation Is Nothing Then
                If consulation.GetSpecificConsultationList().Count > 0 Then
                    consulation.RemoveAll()
                End If
            End If

            If Not imprisonedPerson Is Nothing Then
                If imprisonedPerson.GetImprisonedPersonDetailList().Count > 0 Then
                    imprisonedPerson.RemoveAllImprisonedPerson()
                End If
            End If

        End Sub

        ''' <summary>
        ''' オプション様式のデータを合計情報群へセットします
        ''' </summary>
        ''' <param name="total"></param>
        ''' <remarks></remarks>
        Protected Overrides Sub SetOptionInTotalCollection(ByRef total As [TO].TotalCollection)

            ' Copies the imprisoned-person totals into total only when details exist. That covers
            ' the flag, cost total, insurance claim and user burden, plus the claimed amount and
            ' monthly load for each public-expense slot 1 through PublicExpenseMaxCount.
            If Not imprisonedPerson Is Nothing Then  '20111122 Upd Bug-1344
                If imprisonedPerson.GetImprisonedPersonDetailList().Count > 0 Then
                    ' This local reads the aggregated header through GetImprisonedPerson, so the
                    ' figures come from the section's current header.
                    Dim imprisonedPerson As SpecificImprisonedPerson = GetImprisonedPerson()
                    total.SetImprisonedPerson(True)
                    total.SetImprisonedCostAmountTotal(imprisonedPerson.GetCostAmountTotal())
                    total.SetImprisonedPersonAmountClaimed(imprisonedPerson.GetInsuranceAmountClaimedTotal())
                    total.SetImprisonedUserWeightedAmount(imprisonedPerson.GetUserWeightedAmountTotal())

                    ' Slot numbers start at 1, matching the 1-based public-expense indexing used
                    ' throughout this class.
                    For no As Short = 1 To DetailInfo.PublicExpenseMaxCount
                        total.SetImprisonedPublicExpensePersonAmountClaimed(imprisonedPerson.GetPublicExpenseAmountClaimed(no), no)
                        total.SetimprisonedPublicExpenseUserWeightedAmount(imprisonedPerson.GetPersonLoadMonthlySum(no), no)
                    Next
                End If
            End If   '20111122 Add Bug-1344

            '請求内訳書EX上下限登録（第四、五号）
            '第四号と特別診察が存在する場合
            If Not Me.recuperationEmergency Is Nothing AndAlso _
                Me.recuperationEmergency.GetDetailList().Count > 0 AndAlso _
                Not Me.consulation Is Nothing AndAlso _
                    Me.consulation.GetSpecificConsultationList().Count > 0 Then

                ' Trading volume 3 marks a recuperation section with rows together with
                ' consultation rows. The designated check below gives 3 for the same pairing with
                ' the designated section.
                total.SetTradingVolume(3)

                '第五号と特別診察が存在する場合
            ElseIf Not Me.recuperationEmergencySyotei Is Nothing AndAlso _
                Me.recuperationEmergencySyotei.GetDetailList().Count > 0 AndAlso _
                Not Me.consulation Is Nothing AndAlso _
                    Me.consulation.GetSpecificConsultationList().Count > 0 Then

                total.SetTradingVolume(3)

            Else
                ' This branch is reached only when consultations are empty or both recuperation
                ' variants are empty, so at most one kind of value is set here. Recuperation rows
                ' of either variant give 1, and consultation rows alone give 2. With no rows
                ' anywhere, the trading volume is left as it was.
                If Not Me.recuperationEmergency Is Nothing AndAlso _
                    Me.recuperationEmergency.GetDetailList().Count > 0 Then

                    '社会復帰促進・緊急その他の治療
                    total.SetTradingVolume(1)
                End If

                If Not Me.recuperationEmergencySyotei Is Nothing AndAlso _
                    Me.recuperationEmergencySyotei.GetDetailList().Count > 0 Then

                    '社会復帰促進・緊急その他の治療(指定)
                    total.SetTradingVolume(1)
                End If

                If Not Me.consulation Is Nothing AndAlso _
                    Me.consulation.GetSpecificConsultationList().Count > 0 Then

                    '特別診察
                    total.SetTradingVolume(2)
                End If
            End If

        End Sub

        ''' <summary>
        ''' Reports public-expense use from the imprisoned-person section only. It is true when
        ''' details exist and either the claimed amount or the load total for lawNo is positive.
        ''' Example: claimed 0 and load 1200 returns True.
        ''' </summary>
        Protected Overrides Function CheckOptionUsePublicExpense(ByVal lawNo As Short) As Boolean

            If Not imprisonedPerson Is Nothing Then
                If imprisonedPerson.GetImprisonedPersonDetailList().Count > 0 Then
                    ' Or does not short-circuit, so both getters run even when the first
                    ' comparison is already True.
                    If imprisonedPerson.GetImprisonedPerson().GetPublicExpenseAmountClaimed(lawNo) > 0 Or _
                         imprisonedPerson.GetImprisonedPerson().GetPublicExpenseLoadAmountTotal(lawNo) > 0 Then
                        Return True
                    End If
                End If
            End If

            Return False
        End Function

        ''' <summary>
        ''' Gives the imprisoned-person monthly personal load for lawNo as the option's
        ''' public-expense burden. It returns 0 when the section is absent or has no details.
        ''' </summary>
        Protected Overrides Function GetPublicExpenseWeightedAmount(ByVal lawNo As Short) As Long

            If Not imprisonedPerson Is Nothing Then
                If imprisonedPerson.GetImprisonedPersonDetailList().Count > 0 Then
                    '/* 20110520 Mod Start */
                    Dim wa As Long = imprisonedPerson.GetImprisonedPerson().GetPersonLoadMonthlySum(lawNo)

                    Return wa
                    '/* 20110520 Mod End */
                End If
            End If

            Return 0
        End Function

        ''' <summary>
        ''' 特別診察の複写を行っているかを返却します。
        ''' </summary>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Function IsSpecificConsultationCopySource() As Boolean
            ' Without a copy source the answer is False and no connection is opened.
            If copySource Is Nothing Then
                Return False
            End If

            Dim conn As IDbConnection = Global.DAO.ConnectionFactory.GetOpenConnection()
            Try
                ' True when the DAO finds any consultation rows to copy from copySource into
                ' basicInvoice. Any failure is logged and wrapped with the EKB001 message, and the
                ' connection is closed in Finally.
                Dim specList As IList = InvoiceDAOFactory.GetSpecificConsultationInvoiceDAO().FindCopyConsultationInvoice(conn, basicInvoice, copySource)

                If specList.Count > 0 Then
                    Return True
                Else
                    Return False
                End If

            Catch ex As Exception
                LogUtil.WriteLog(ex, Me)
                Throw New BusinessException( _
                    UIMessageResource.GetInstance().GetUIMessage("EKB001").GetMessage(), _
                    ex)
                'システムエラーが発生しました。システム管理者に連絡してください
            Finally
                If Not conn Is Nothing Then
                    conn.Close()
                End If
            End Try

        End Function

        ''' <summary>
        ''' 救急・回復期リハ、特別診療が存在する場合に選択可能にする
        ''' TRUE:選択可
        ''' FALSE:選択不可
        ''' </summary>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Function ExistsTradingVolume() As Boolean

            ' The consultation check uses the wound name list rather than the consultation list,
            ' so a consultation section with rows but no wound names does not count here. Either
            ' recuperation variant with detail pages also makes the result True.
            If Not Me.consulation Is Nothing AndAlso _
                Me.consulation.GetWoundNameList().Count > 0 Then
                Return True
            End If

            If Not Me.recuperationEmergency Is Nothing AndAlso _
                Me.recuperationEmergency.GetDetailList().Count > 0 Then
                Return True
            End If

            If Not Me.recuperationEmergencySyotei Is Nothing AndAlso _
                Me.recuperationEmergencySyotei.GetDetailList().Count > 0 Then
                Return True
            End If

            Return False

        End Function

        ''' <summary>
        ''' 特別診察が存在する場合に選択可能にする
        ''' TRUE:選択可
        ''' FALSE:選択不可
        ''' </summary>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Function Existsconsulation() As Boolean

            ' Like ExistsTradingVolume, it uses the wound name list to decide, not the
            ' consultation rows.
            If Not Me.consulation Is Nothing AndAlso _
                Me.consulation.GetWoundNameList().Count > 0 Then
                Return True
            End If

            Return False

        End Function

        ''' <summary>
        ''' True only when the plain recuperation section exists and has at least one detail page.
        ''' </summary>
        Public Function ExistsrecuperationEmergency() As Boolean

            If Not Me.recuperationEmergency Is Nothing AndAlso _
            Me.recuperationEmergency.GetDetailList().Count > 0 Then
                Return True
            End If

            Return False

        End Function


        ''' <summary>
        ''' 特別診察の複写を行います。
        ''' </summary>
        ''' <remarks></remarks>
        Public Sub CopySpecificConsultationInvoice()

            ' Replaces the current consultations with those found for copySource. It does nothing
            ' when no copy source is set.
            If copySource Is Nothing Then
                Exit Sub
            End If

            Dim conn As IDbConnection = Global.DAO.ConnectionFactory.GetOpenConnection()
            Try
                '特別診察をクリアする
                If Not consulation Is Nothing Then
                    ' Existing rows are cleared first. If the copy source has no rows, the invoice
                    ' ends up with an empty consultation section, which SaveStyleType turns into a
                    ' delete.
                    consulation.RemoveAll()
                End If

                ' Rows are processed in DAO order. That order matters, because a blank-ID row's
                ' fate depends on the row handled just before it.
                Dim specList As IList = InvoiceDAOFactory.GetSpecificConsultationInvoiceDAO().FindCopyConsultationInvoice(conn, basicInvoice, copySource)

                If specList.Count > 0 Then
                    If consulation Is Nothing Then
                        consulation = New SpecificConsultationInvoice
                    End If
                    Dim IsFind As Boolean = False

                    For Each target As SpecificConsultation In specList
                        '2011/02/10追加 算定区分が空で取得されている場合は空のMedicalCareをセットしてリストに追加
                        If target.GetIdentificationNo().Equals(String.Empty) Then
                            ' A row with an empty identification number is kept only when the most
                            ' recent row with an identification number was found in the master.
                            ' Example: rows A (found), blank, B (not found), blank keep A and the
                            ' first blank only. Blank rows before any found row are dropped.
                            If IsFind = True Then
                                target.SetMedicalCare(New MedicalCare)
                                consulation.AddConsultation(target)
                            End If
                        Else
                            '2011/02/10追加ここまで

                            Try
                                '特別診療費の基本単位検索用サービス種類コード生成
                                '******** サービス種類コード
                                Dim serviceKindCode As String = ""
                                ' Same style-to-service-kind mapping as the constructor, but read
                                ' from GetBasicInfo rather than from a CreationInfo.
                                Select Case GetBasicInfo().GetStyleNo()

                                    Case "05", "16", "09"
                                        '******* サービス項目を70
                                        serviceKindCode = "70" '特別診療

                                    Case "06", "17", "10"
                                        '******* サービス項目を70　
                                        serviceKindCode = "60"  '訪問看護
                                    Case "29", "30", "31"
                                        '特別訪看($29以降)の場合は'********サービス種類コード80
                                        '******* サービス項目を70　
                                        serviceKindCode = "80"  '特別訪問看護

                                    Case Else

                                End Select

                                Dim care As MedicalCare = MedicalCareMaster.GetInstance().GetInvoiceMedicalCare( _
                                                                    serviceKindCode, _
                                                                    target.GetIdentificationNo(), _
                                                                    MyBase.GetServiceYmm())
                                target.SetMedicalCare(care)
                                target.SetUnitage(care.GetUnitage())
                                ' Recomputes unit figures from the current master instead of
                                ' keeping the copied values. Example: master unitage 50 with
                                ' service count 3 gives unitage 50 and service unitage 150.
                                target.SetServiceUnitage(care.GetUnitage() * target.GetServiceCount())
                                consulation.AddConsultation(target)
                                IsFind = True
                            Catch ex As BusinessException
                                ' A master miss (a BusinessException wrapping
                                ' EntityNotFoundException) skips the row and clears IsFind. Any
                                ' other business error is rethrown and then wrapped by the outer
                                ' Catch.
                                If Not TypeOf ex.InnerException Is Global.DAO.EntityNotFoundException Then
                                    Throw ex
                                End If
                                IsFind = False
                            End Try
                        End If '2011/02/10追加
                    Next

                    '特定診療保険請求額・利用者負担額を訂正により変更する場合がある。
                    consulation.UpdatePublicExpenseConsultation(basicInvoice)
                End If

            Catch ex As Exception
                ' Every failure, including rethrown business errors, is logged and replaced by a
                ' BusinessException with the EKB001 message. Callers therefore do not see the
                ' original exception type.
                LogUtil.WriteLog(ex, Me)
                Throw New BusinessException( _
                    UIMessageResource.GetInstance().GetUIMessage("EKB001").GetMessage(), _
                    ex)
            Finally
                If Not conn Is Nothing Then
                    conn.Close()
                End If
            End Try
        End Sub

        ''' <summary>
        ''' 算定区分の計算処理を行います。
        ''' </summary>
        ''' <remarks></remarks>
        Public Function CalcTradingVolumeTotal(ByVal calcMode As Short) As TotalInfo
            Try
                ' Requires exactly one office service for the login office, service month and
                ' style. Zero or several services raise a BusinessException with the EKB001
                ' message and an empty inner exception.
                Dim listServices As IList = OfficeLedger.GetInstance().GetLoginOffice().GetOfficeServices(GetServiceYmm(), basicInvoice.GetStyleNo())
                If listServices.Count <> 1 Then
                    Throw New BusinessException( _
                        UIMessageResource.GetInstance().GetUIMessage("EKB001").GetMessage(), _
                        New Exception())
                End If

                ' The TotalInfo is chosen by the office service's kind code, so the totals land in
                ' the kind-specific total held by detailInvoice.
                Dim officeService As OfficeService = DirectCast(listServices(0), OfficeService)

                '入所介護サービスと通所介護サービスの介護識別コードの付加値は異なる
                Dim total As TotalInfo = MyBase.detailInvoice.GetTotal(officeService.GetServiceKindCode())

                ' And evaluates both operands, which is harmless here because each operand is only
                ' a Nothing test. This branch combines recuperation and consultation: insurance
                ' units are the recuperation treatment total plus consultation unitage, and both
                ' claimed amounts are reset to 0.
                If Not recuperationEmergency Is Nothing And Not consulation Is Nothing Then
                    '総計情報のセット（第四号）
                    total.SetInsuranceTradingVolumeUnitPrice(recuperationEmergency.GetRecuperationEmergency().GetTreatmentEmergencyTotal() + consulation.GetTotalServiceUnitage())                   '保険算定単位数
                    total.SetInsuranceTradingVolumeAmountClaimed(0)                               '保険算定請求額
                    total.SetInsuranceTradingVolumeUserWeightedAmount(0)                          '保険算定利用者負担額

                    '公費処理
                    For no As Integer = 1 To DetailInfo.PublicExpenseMaxCount
                        ' Each public-expense slot's units are the recuperation section's slot
                        ' units plus the consultation total for that slot. Example: 120 plus 80
                        ' gives 200 for slot 1, with that slot's claim and burden zeroed.
                        total.SetPublicExpenseTradingVolumeUnitPrice( _
                            recuperationEmergency.GetRecuperationEmergency().GetPublicExpenseServiceUnits(no) + _
                            GetTotalPublicExpenseServiceUnitage(no), no)       '公費算定単位数
                        total.SetPublicExpenseTradingVolumeAmountClaimed(0, no)                   '公費算定請求額
                        total.SetPublicExpenseTradingVolumeUserWeightedAmount(0, no)                   '公費利用者負担額
                    Next

                    '計算した値をセット
                    Me.UpdateRecuperationEmergency()
                ElseIf Not recuperationEmergencySyotei Is Nothing And Not consulation Is Nothing Then
                    '総計情報のセット（第五号）
                    total.SetInsuranceTradingVolumeUnitPrice(recuperationEmergencySyotei.GetRecuperationEmergencySyotei().GetTreatmentEmergencyTotal() + consulation.GetTotalServiceUnitage())                   '保険算定単位数
                    total.SetInsuranceTradingVolumeAmountClaimed(0)                               '保険算定請求額
                    total.SetInsuranceTradingVolumeUserWeightedAmount(0)                          '保険算定利用者負担額

                    '公費処理
                    For no As Integer = 1 To DetailInfo.PublicExpenseMaxCount
                        total.SetPublicExpenseTradingVolumeUnitPrice( _
                            recuperationEmergencySyotei.GetRecuperationEmergencySyotei().GetPublicExpenseServiceUnits(no) + _
                            GetTotalPublicExpenseServiceUnitage(no), no)       '公費算定単位数
                        total.SetPublicExpenseTradingVolumeAmountClaimed(0, no)                   '公費算定請求額
                        total.SetPublicExpenseTradingVolumeUserWeightedAmount(0, no)                   '公費利用者負担額
                    Next

                    '計算した値をセット
                    Me.UpdateRecuperationEmergencySyotei()
                ElseIf Not recuperationEmergency Is Nothing Then

                    ' With a single section present, that section writes its own figures into
                    ' total. The recuperation variants then refresh their header aggregates
                    ' through the matching Update call.
                    recuperationEmergency.SetRecuperationToTotalInfo(total)
                    '計算した値をセット
                    Me.UpdateRecuperationEmergency()

                ElseIf Not recuperationEmergencySyotei Is Nothing Then
                    recuperationEmergencySyotei.SetRecuperationToTotalInfo(total)

                    '計算した値をセット
                    Me.UpdateRecuperationEmergencySyotei()
                ElseIf Not consulation Is Nothing Then
                    consulation.SetConsultationToTotalInfo(total)
                Else
                    ' With no optional section at all, total is returned untouched and CalcTotal
                    ' is not called.
                    Return total
                End If

                ' Hands the prepared total and every section to detailInvoice.CalcTotal with
                ' calcMode; absent sections are passed as Nothing. The three trailing Nothing
                ' arguments fill parameters this class never supplies.
                Return detailInvoice.CalcTotal(total, _
                                               basicInvoice, _
                                               calcMode, _
                                               recuperationEmergency, _
                                               consulation, _
                                               recuperationEmergencySyotei, _
                                               Nothing, _
                                               Nothing, _
                                               Nothing)
            Catch ex As BusinessException
                Throw ex
            End Try
        End Function

        ''' <summary>
        ''' 特定診療費用等を実績をクリアします。
        ''' </summary>
        ''' <remarks></remarks>
        Public Sub ClearTradingVolumeTotal()
            Try
                ' Uses the same single-office-service rule as CalcTradingVolumeTotal, then zeroes
                ' every trading-volume figure, insurance and each public-expense slot. The zeroed
                ' total is written back through UpdateTotal.
                Dim listServices As IList = OfficeLedger.GetInstance().GetLoginOffice().GetOfficeServices(GetServiceYmm(), basicInvoice.GetStyleNo())
                If listServices.Count <> 1 Then
                    Throw New BusinessException( _
                        UIMessageResource.GetInstance().GetUIMessage("EKB001").GetMessage(), _
                        New Exception())
                End If

                Dim officeService As OfficeService = DirectCast(listServices(0), OfficeService)

                '入所介護サービスと通所介護サービスの介護識別コードの付加値は異なる
                Dim total As TotalInfo = MyBase.detailInvoice.GetTotal(officeService.GetServiceKindCode())

                '総計情報のクリア
                total.SetInsuranceTradingVolumeUnitPrice(0)                   '保険算定単位数
                total.SetInsuranceTradingVolumeAmountClaimed(0)                               '保険算定請求額
                total.SetInsuranceTradingVolumeUserWeightedAmount(0)                          '保険算定利用者負担額

                '公費処理
                For no As Integer = 1 To DetailInfo.PublicExpenseMaxCount
                    total.SetPublicExpenseTradingVolumeUnitPrice(0, no)       '公費算定単位数
                    total.SetPublicExpenseTradingVolumeAmountClaimed(0, no)                   '公費算定請求額
                    total.SetPublicExpenseTradingVolumeUserWeightedAmount(0, no)                   '公費利用者負担額
                Next

                '計算した値をセット
                MyBase.detailInvoice.UpdateTotal(total)
            Catch ex As BusinessException
                Throw ex
            End Try
        End Sub


        ''' <summary>
        ''' 介護職員処遇改善加算額を計算します
        ''' </summary>
        ''' <param name="totalList"></param>
        ''' <remarks></remarks>
        Public Sub CalcSyoguksn(ByVal totalList As IList)
            Try
                Dim total As TotalInfo
                ' Works on a clone of each total, so the entries in totalList are not changed
                ' here.
                For no As Integer = 0 To totalList.Count - 1
                    total = DirectCast(DirectCast(totalList(no), TotalInfo).Clone(), TotalInfo)

                    Dim syoguksn As DetailInfo = Nothing

                    ' Facility-type invoices compute the improvement detail separately for units
                    ' 1, 2 and 3. Other invoices fetch and compute a single detail per service
                    ' kind.
                    If ExistsFacilityTypeSyoguksnDetail() Then
                        syoguksn = detailInvoice.GetDetailForSyoguksn(total.GetServiceKindCode(), 1) 'ユニットⅠ
                        CalcSyoguksn(total, syoguksn)

                        syoguksn = detailInvoice.GetDetailForSyoguksn(total.GetServiceKindCode(), 2) 'ユニットⅡ
                        CalcSyoguksn(total, syoguksn)

                        syoguksn = detailInvoice.GetDetailForSyoguksn(total.GetServiceKindCode(), 3) 'ユニットⅢ
                        CalcSyoguksn(total, syoguksn)
                    Else
                        syoguksn = detailInvoice.GetDetailForSyoguksn(total.GetServiceKindCode())
                        CalcSyoguksn(total, syoguksn)
                    End If
                Next
            Catch ex As BusinessException
                Throw ex
            End Try
        End Sub

        Public Sub CalcTktSyoguksn(ByVal totalList As IList)
            Try
                Dim total As TotalInfo
                ' Same loop as CalcSyoguksn but for the Tkt variant. The non-facility path uses
                ' GetDetailForTokuteiSyoguksn.
                For no As Integer = 0 To totalList.Count - 1
                    total = DirectCast(DirectCast(totalList(no), TotalInfo).Clone(), TotalInfo)

                    Dim tktSyoguksn As DetailInfo = Nothing

                    ' The facility check and the per-unit detail lookups use the Tkt variants, so
                    ' the two calculations can differ in which invoices take the three-unit path.
                    If ExistsFacilityTypeTktSyoguksnDetail() Then
                        tktSyoguksn = detailInvoice.GetDetailForTktSyoguksn(total.GetServiceKindCode(), 1) 'ユニットⅠ
                        CalcTktSyoguksn(total, tktSyoguksn)

                        tktSyoguksn = detailInvoice.GetDetailForTktSyoguksn(total.GetServiceKindCode(), 2) 'ユニットⅡ
                        CalcTktSyoguksn(total, tktSyoguksn)

                        tktSyoguksn = detailInvoice.GetDetailForTktSyoguksn(total.GetServiceKindCode(), 3) 'ユニットⅢ
                        CalcTktSyoguksn(total, tktSyoguksn)
                    Else
                        tktSyoguksn = detailInvoice.GetDetailForTokuteiSyoguksn(total.GetServiceKindCode())
                        CalcTktSyoguksn(total, tktSyoguksn)
                    End If
                Next
            Catch ex As BusinessException
                Throw ex
            End Try
        End Sub

        ''' <summary>
        ''' 介護職員処遇改善加算額を計算します
        ''' </summary>
        ''' <param name="total"></param>
        ''' <param name="syoguksn"></param>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Function CalcSyoguksn(ByVal total As TotalInfo, _
                                     ByVal syoguksn As DetailInfo) As DetailInfo

            Try
                ' units is indexed 1 through PublicExpenseMaxCount (index 0 is unused). It
                ' collects the per-slot public-expense units from every present section, while sum
                ' collects their insurance units.
                Dim units(DetailInfo.PublicExpenseMaxCount) As Long
                Dim sum As Long = 0

                For no As Integer = 1 To DetailInfo.PublicExpenseMaxCount
                    units(no) = 0
                Next

                ' Example: recuperation total 300, designated section absent, consultation unitage
                ' 200 gives sum 500. Slot figures add the same way, one slot at a time.
                If Not recuperationEmergency Is Nothing Then
                    sum = sum + recuperationEmergency.GetRecuperationEmergency().GetTreatmentEmergencyTotal()

                    '公費
                    For no As Integer = 1 To DetailInfo.PublicExpenseMaxCount
                        units(no) = units(no) + recuperationEmergency.GetRecuperationEmergency().GetPublicExpenseServiceUnits(no)
                    Next

                End If

                If Not recuperationEmergencySyotei Is Nothing Then
                    sum = sum + recuperationEmergencySyotei.GetRecuperationEmergencySyotei().GetTreatmentEmergencyTotal()

                    '公費
                    For no As Integer = 1 To DetailInfo.PublicExpenseMaxCount
                        units(no) = units(no) + recuperationEmergencySyotei.GetRecuperationEmergencySyotei().GetPublicExpenseServiceUnits(no)
                    Next

                End If

                '特殊診察
                If Not consulation Is Nothing Then
                    sum = sum + consulation.GetTotalServiceUnitage()

                    '公費
                    For no As Integer = 1 To DetailInfo.PublicExpenseMaxCount
                        units(no) = units(no) + consulation.GetTotalPublicExpenseServiceUnitage(no)
                    Next
                End If

                ' The calculation runs on a second clone, so the insurance and public-expense unit
                ' figures set below never reach total itself.
                Dim calTotal As TotalInfo = DirectCast(total.Clone(), TotalInfo)

                ' Reads entries 0 to 2 of the public-expense service list, so it needs at least
                ' three entries. They map to slots 1 to 3, so PublicExpenseMaxCount must be at
                ' least 3.
                Dim publicExpensList As IList = GetUsePublicExpenseServiceList(calTotal.GetServiceKindCode())
                Dim service1 As PublicExpenseService = DirectCast(publicExpensList(0), PublicExpenseService)
                Dim service2 As PublicExpenseService = DirectCast(publicExpensList(1), PublicExpenseService)
                Dim service3 As PublicExpenseService = DirectCast(publicExpensList(2), PublicExpenseService)

                calTotal.SetInsuranceTradingVolumeUnitPrice(sum)

                ' A slot's unit figure is replaced only when its public-expense service is flagged
                ' for details. The other slots keep the value cloned from total.
                If service1.IsDetails() Then
                    calTotal.SetPublicExpenseTradingVolumeUnitPrice(units(1), 1)
                End If

                If service2.IsDetails() Then
                    calTotal.SetPublicExpenseTradingVolumeUnitPrice(units(2), 2)
                End If

                If service3.IsDetails() Then
                    calTotal.SetPublicExpenseTradingVolumeUnitPrice(units(3), 3)
                End If

                ' The returned detail is what detailInvoice computes for the improvement line from
                ' the adjusted total.
                Return detailInvoice.CalcDetailInfoForSyoguksn(calTotal, basicInvoice, syoguksn)
            Catch ex As BusinessException
                Throw ex
            End Try
        End Function

        Public Function CalcTktSyoguksn(ByVal total As TotalInfo, _
                                     ByVal tktSyoguksn As DetailInfo) As DetailInfo

            Try
                ' Same summing as CalcSyoguksn: both recuperation variants' treatment totals and
                ' the consultation unitage go into sum, and their slot units go into units.
                Dim units(DetailInfo.PublicExpenseMaxCount) As Long
                Dim sum As Long = 0

                For no As Integer = 1 To DetailInfo.PublicExpenseMaxCount
                    units(no) = 0
                Next

                If Not recuperationEmergency Is Nothing Then
                    sum = sum + recuperationEmergency.GetRecuperationEmergency().GetTreatmentEmergencyTotal()

                    '公費
                    For no As Integer = 1 To DetailInfo.PublicExpenseMaxCount
                        units(no) = units(no) + recuperationEmergency.GetRecuperationEmergency().GetPublicExpenseServiceUnits(no)
                    Next

                End If

                If Not recuperationEmergencySyotei Is Nothing Then
                    sum = sum + recuperationEmergencySyotei.GetRecuperationEmergencySyotei().GetTreatmentEmergencyTotal()

                    '公費
                    For no As Integer = 1 To DetailInfo.PublicExpenseMaxCount
                        units(no) = units(no) + recuperationEmergencySyotei.GetRecuperationEmergencySyotei().GetPublicExpenseServiceUnits(no)
                    Next

                End If

                '特殊診察
                If Not consulation Is Nothing Then
                    sum = sum + consulation.GetTotalServiceUnitage()

                    '公費
                    For no As Integer = 1 To DetailInfo.PublicExpenseMaxCount
                        units(no) = units(no) + consulation.GetTotalPublicExpenseServiceUnitage(no)
                    Next
                End If

                Dim calTotal As TotalInfo = DirectCast(total.Clone(), TotalInfo)

                Dim publicExpensList As IList = GetUsePublicExpenseServiceList(calTotal.GetServiceKindCode())
                Dim service1 As PublicExpenseService = DirectCast(publicExpensList(0), PublicExpenseService)
                Dim service2 As PublicExpenseService = DirectCast(publicExpensList(1), PublicExpenseService)
                Dim service3 As PublicExpenseService = DirectCast(publicExpensList(2), PublicExpenseService)

                calTotal.SetInsuranceTradingVolumeUnitPrice(sum)

                If service1.IsDetails() Then
                    calTotal.SetPublicExpenseTradingVolumeUnitPrice(units(1), 1)
                End If

                If service2.IsDetails() Then
                    calTotal.SetPublicExpenseTradingVolumeUnitPrice(units(2), 2)
                End If

                If service3.IsDetails() Then
                    calTotal.SetPublicExpenseTradingVolumeUnitPrice(units(3), 3)
                End If

                ' Only the final call differs from CalcSyoguksn: it uses the Tkt variant on the
                ' same adjusted clone.
                Return detailInvoice.CalcDetailInfoForTktSyoguksn(calTotal, basicInvoice, tktSyoguksn)
            Catch ex As BusinessException
                Throw ex
            End Try
        End Function

        ''' <summary>
        ''' 請求額集計表SET用の値を計算します。(基本介護給付費単位数等サービス)
        ''' </summary>
        ''' <param name="totalList"></param>
        ''' <remarks></remarks>
        Public Sub CalcBaseUpksn(ByVal totalList As IList)
            Try
                Dim total As TotalInfo
                ' Same per-total pattern as CalcSyoguksn, using the base-up detail lookups.
                ' Facility-type invoices compute units 1 to 3, and all others compute one detail
                ' per service kind.
                For no As Integer = 0 To totalList.Count - 1
                    total = DirectCast(DirectCast(totalList(no), TotalInfo).Clone(), TotalInfo)

                    Dim baseUpksn As DetailInfo = Nothing

                    ' The facility check decides between the three facility-unit base-up lookups
                    ' and the single per-kind lookup.
                    If ExistsFacilityTypeBaseUpksnDetail() Then
                        baseUpksn = detailInvoice.GetDetailForSisetuBaseUpksn(total.GetServiceKindCode(), 1) 'ユニットⅠ
                        CalcBaseUpksn(total, baseUpksn)

                        baseUpksn = detailInvoice.GetDetailForSisetuBaseUpksn(total.GetServiceKindCode(), 2) 'ユニットⅡ
                        CalcBaseUpksn(total, baseUpksn)

                        baseUpksn = detailInvoice.GetDetailForSisetuBaseUpksn(total.GetServiceKindCode(), 3) 'ユニットⅢ
                        CalcBaseUpksn(total, baseUpksn)
                    Else
                        '特定診療費等　施設区分は考慮しない
                        baseUpksn = detailInvoice.GetDetailForBaseUpksn(total.GetServiceKindCode())
                        CalcBaseUpksn(total, baseUpksn)
                    End If
                Next
            Catch ex As BusinessException
                Throw ex
            End Try
        End Sub

        ''' <summary>
        ''' 特定診療費の合計計算を行います。
        ''' </summary>
        ''' <param name="total"></param>
        ''' <param name="baseUpksn"></param>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Function CalcBaseUpksn(ByVal total As TotalInfo, _
                                     ByVal baseUpksn As DetailInfo) As DetailInfo

            Try
                ' Same unit sums as the other calculation functions, so the three must be changed
                ' together if a section's units change.
                Dim units(DetailInfo.PublicExpenseMaxCount) As Long
                Dim sum As Long = 0

                For no As Integer = 1 To DetailInfo.PublicExpenseMaxCount
                    units(no) = 0
                Next

                If Not recuperationEmergency Is Nothing Then
                    sum = sum + recuperationEmergency.GetRecuperationEmergency().GetTreatmentEmergencyTotal()

                    '公費
                    For no As Integer = 1 To DetailInfo.PublicExpenseMaxCount
                        units(no) = units(no) + recuperationEmergency.GetRecuperationEmergency().GetPublicExpenseServiceUnits(no)
                    Next

                End If

                If Not recuperationEmergencySyotei Is Nothing Then
                    sum = sum + recuperationEmergencySyotei.GetRecuperationEmergencySyotei().GetTreatmentEmergencyTotal()

                    '公費
                    For no As Integer = 1 To DetailInfo.PublicExpenseMaxCount
                        units(no) = units(no) + recuperationEmergencySyotei.GetRecuperationEmergencySyotei().GetPublicExpenseServiceUnits(no)
                    Next

                End If

                '特殊診察
                If Not consulation Is Nothing Then
                    sum = sum + consulation.GetTotalServiceUnitage()

                    '公費
                    For no As Integer = 1 To DetailInfo.PublicExpenseMaxCount
                        units(no) = units(no) + consulation.GetTotalPublicExpenseServiceUnitage(no)
                    Next
                End If

                Dim calTotal As TotalInfo = DirectCast(total.Clone(), TotalInfo)

                ' Like the other functions, it needs three public-expense services in the list. A
                ' slot is set only when its service is flagged for details.
                Dim publicExpensList As IList = GetUsePublicExpenseServiceList(calTotal.GetServiceKindCode())
                Dim service1 As PublicExpenseService = DirectCast(publicExpensList(0), PublicExpenseService)
                Dim service2 As PublicExpenseService = DirectCast(publicExpensList(1), PublicExpenseService)
                '2011/09/08追加
                Dim service3 As PublicExpenseService = DirectCast(publicExpensList(2), PublicExpenseService)

                calTotal.SetInsuranceTradingVolumeUnitPrice(sum)

                If service1.IsDetails() Then
                    calTotal.SetPublicExpenseTradingVolumeUnitPrice(units(1), 1)
                End If
                If service2.IsDetails() Then
                    calTotal.SetPublicExpenseTradingVolumeUnitPrice(units(2), 2)
                End If
                '2011/09/08追加　start
                If service3.IsDetails() Then
                    calTotal.SetPublicExpenseTradingVolumeUnitPrice(units(3), 3)
                End If
                '2011/09/08追加　end

                Return detailInvoice.CalcDetailInfoForBaseUpksn(calTotal, basicInvoice, baseUpksn)
            Catch ex As BusinessException
                Throw ex
            End Try
        End Function

#Region "社会復帰促進・救急その他の治療"

        Public Sub SetRecuperationEmergency(ByVal recuperationEmergency As RecuperationEmergency)
            ' Requires the recuperation holder to exist. It replaces the holder's header, not the
            ' holder itself.
            Me.recuperationEmergency.SetRecuperationEmergency(recuperationEmergency)
        End Sub

        Public Function GetRecuperationEmergency() As [TO].RecuperationEmergency
            Return recuperationEmergency.GetRecuperationEmergency()
        End Function

        ''' <summary>
        ''' 社会復帰促進・救急その他の治療に情報を集約する
        ''' </summary>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Function CreateRecuperationEmergency() As [TO].RecuperationEmergency

            ' Each element is cast to DetailInfo. When the list is Nothing, the existing header is
            ' left in place and returned unchanged.
            Dim list As IList = detailInvoice.GetEmergencyTreatmentDetail()
            Dim maxUnitage As Long = 0 '治療緊急その他　単位数
            Dim sumDay As Short = 0 '治療緊急その他　算定日数
            Dim sumTotalUnitage As Long = 0 '治療緊急その他　合計

            ' Builds a fresh header from the detail list. Units is the largest single unitage,
            ' days is the sum of service counts, and the subtotal is the sum of service unitages.
            ' Example: (100, 2, 200) and (150, 1, 150) give 150, 3 and 350.
            If Not list Is Nothing Then
                Dim recuperationEmergencyCsv As New [TO].RecuperationEmergency()
                For no As Integer = 0 To list.Count - 1
                    If maxUnitage < DirectCast(list(no), DetailInfo).GetUnitage() Then
                        maxUnitage = DirectCast(list(no), DetailInfo).GetUnitage()
                    End If

                    '回数
                    sumDay = CType(sumDay + DirectCast(list(no), DetailInfo).GetServiceCount(), Short)

                    '日数＊回数
                    sumTotalUnitage = sumTotalUnitage + DirectCast(list(no), DetailInfo).GetServiceUnitage()
                Next
                ' The day sum is converted to Short inside the loop, so a total above 32767 raises
                ' an OverflowException.
                recuperationEmergencyCsv.SetTreatmentEmergencyUnits(maxUnitage) '治療緊急その他　単位数
                recuperationEmergencyCsv.SetTreatmentEmergencyDays(sumDay) '治療緊急その他　算定日数
                recuperationEmergencyCsv.SetTreatmentEmergencySubTotal(sumTotalUnitage) '治療緊急その他　総合計
                recuperationEmergency.SetRecuperationEmergency(recuperationEmergencyCsv)
            End If

            ' Returns the holder's current header, which is the new one only if the list was not
            ' Nothing.
            Return GetRecuperationEmergency()

        End Function

        ''' <summary>
        ''' 社会復帰促進・救急その他の情報を集約する
        ''' </summary>
        ''' <remarks></remarks>
        Public Sub UpdateRecuperationEmergency()

            ' Unlike the Create method, it updates the existing header in place. That requires the
            ' holder and its header to exist.
            Dim detailList As IList = detailInvoice.GetEmergencyTreatmentDetail()
            Dim recuperationEmergencyCsv As RecuperationEmergency = recuperationEmergency.GetRecuperationEmergency()
            Dim maxUnitage As Long = 0 '治療緊急その他　単位数
            Dim sumDay As Short = 0 '治療緊急その他　算定日数
            Dim sumTotalUnitage As Long = 0 '治療緊急その他　合計

            ' A Nothing list zeroes units, days and subtotal instead of leaving stale values from
            ' earlier detail data.
            If detailList Is Nothing Then
                recuperationEmergencyCsv.SetTreatmentEmergencyUnits(0)
                recuperationEmergencyCsv.SetTreatmentEmergencyDays(0)
                recuperationEmergencyCsv.SetTreatmentEmergencySubTotal(0)
            Else
                For no As Integer = 0 To detailList.Count - 1
                    If maxUnitage < DirectCast(detailList(no), DetailInfo).GetUnitage() Then
                        maxUnitage = DirectCast(detailList(no), DetailInfo).GetUnitage()
                    End If

                    '各ページのサービス回数の計
                    sumDay = CType(sumDay + DirectCast(detailList(no), DetailInfo).GetServiceCount(), Short)

                    '各ページの日数＊回数の積計
                    sumTotalUnitage = sumTotalUnitage + DirectCast(detailList(no), DetailInfo).GetServiceUnitage()
                Next
                recuperationEmergencyCsv.SetTreatmentEmergencyUnits(maxUnitage) '単位数
                recuperationEmergencyCsv.SetTreatmentEmergencyDays(sumDay) '算定日数
                recuperationEmergencyCsv.SetTreatmentEmergencySubTotal(sumTotalUnitage) '合計
            End If
            ' Sets the same header object back on the holder so the holder records the refreshed
            ' figures.
            recuperationEmergency.SetRecuperationEmergency(recuperationEmergencyCsv)

        End Sub

        ''' <summary>
        ''' 社会復帰促進・救急その他の治療を削除します。
        ''' </summary>
        ''' <remarks></remarks>
        Public Sub RemoveRecuperationEmergency()

            ' Delegates to the holder and requires it to exist. How this differs from
            ' RemoveRecuperationEmergencyInvoice is decided inside the holder.
            recuperationEmergency.RemoveRecuperationEmergency()

        End Sub

        ''' <summary>
        ''' テーマ：請求書改善
        ''' 作成日：2011/04/26
        ''' 保険請求書ページカウント戻り値変更 start 
        ''' </summary>
        ''' <remarks></remarks>
        Public Function GetTotalHouseCallDays() As Integer
            ' Reads the holder's house-call day total. It requires the recuperation section to
            ' exist, unlike GetRecuperationEmergencyDetailList.
            Return recuperationEmergency.GetTotalHouseCallDays()
        End Function

        Public Function GetTotalHospitalDays() As Integer
            Return recuperationEmergency.GetTotalHospitalDays()
        End Function
        ' 保険請求書ページカウント戻り値変更 end

        Public Sub RemoveRecuperationEmergencyInvoice()

            ' Calls the holder's Remove, the same call RemoveOption makes when the section has
            ' pages.
            recuperationEmergency.Remove()

        End Sub

        Public Function AddRecuperationEmergencyDetail(ByVal detail As [TO].RecuperationEmergencyDetail) As Short

            ' Returns the holder's Short result for the added page. The holder must exist, or the
            ' call raises a NullReferenceException.
            Return recuperationEmergency.AddDetail(detail)

        End Function

        Public Sub UpdateRecuperationEmergencyDetail(ByVal detail As [TO].RecuperationEmergencyDetail)

            recuperationEmergency.UpdateDetail(detail)

        End Sub

        Public Sub RemoveRecuperationEmergencyDetail(ByVal detail As [TO].RecuperationEmergencyDetail)

            recuperationEmergency.RemoveDetail(detail)

        End Sub

        Public Function GetRecuperationEmergencyDetail(ByVal pageNo As Short) As [TO].RecuperationEmergencyDetail

            Return recuperationEmergency.GetDetail(pageNo)

        End Function

        Public Function GetRecuperationEmergencyDetailList() As IList
            ' One of the few accessors that guards the field, returning Nothing rather than
            ' failing when the section is absent.
            If recuperationEmergency Is Nothing Then
                Return Nothing
            End If

            Return recuperationEmergency.GetDetailList()

        End Function

#End Region


#Region "特別診察"

        Public Function AddConsultation(ByVal specific As SpecificConsultation) As Short

            ' Needs consulation set. After construction it is set only when rows were loaded or a
            ' copy created it.
            Return consulation.AddConsultation(specific)

        End Function

        Public Sub RemoveConsultation(ByVal specific As SpecificConsultation)

            consulation.RemoveConsultation(specific)

        End Sub

        ''' <summary>
        ''' 全ての特別診療を削除する
        ''' </summary>
        ''' <remarks></remarks>
        Public Sub RemoveAllConsultation()

            ' Clears every consultation row but keeps the holder, so a later save deletes the
            ' stored consultation data.
            consulation.RemoveAll()

        End Sub

        Public Sub UpdateConsultation(ByVal specific As SpecificConsultation)

            consulation.UpdateConsultation(specific)

        End Sub

        Public Function GetSpecificConsultation(ByVal seqNo As Short) As SpecificConsultation

            Return consulation.GetSpecificConsultation(seqNo)

        End Function

        Public Function GetSpecificConsultationList() As IList
            ' Returns Nothing for an absent section, which callers must tell apart from an empty
            ' list.
            If consulation Is Nothing Then
                Return Nothing
            End If

            Return consulation.GetSpecificConsultationList()

        End Function

        Public Function GetWoundNameList() As IList
            ' No Nothing guard here, unlike GetSpecificConsultationList.
            Return consulation.GetWoundNameList()
        End Function

        Public Function GetTotalServiceUnitage() As Long

            Return consulation.GetTotalServiceUnitage()

        End Function

        Public Function GetTotalPublicExpenseServiceUnitage(ByVal no As Short) As Long

            Return consulation.GetTotalPublicExpenseServiceUnitage(no)

        End Function


#End Region

#Region "特定入院者加算"

        Public Sub RemoveImprisonedPersonDetail(ByVal detail As SpecificImprisonedPersonDetail)

            ' The imprisoned-person accessors in this region all require the holder to exist,
            ' because none of them checks for Nothing.
            imprisonedPerson.RemoveImprisonedPersonDetail(detail)

        End Sub

        Public Function GetImprisonedPersonDetail(ByVal serviceCode As Short) As SpecificImprisonedPersonDetail

            Return imprisonedPerson.GetImprisonedPersonDetail(serviceCode)

        End Function

        Public Function GetImprisonedPersonDetailList() As IList

            Return imprisonedPerson.GetImprisonedPersonDetailList()

        End Function

        ''' <summary>
        ''' 特定入院者加算を全て削除する
        ''' </summary>
        ''' <remarks></remarks>
        Public Sub RemoveAllImprisonedPerson()

            ' Clears every detail in place, the same call RemoveOption makes when details exist.
            imprisonedPerson.RemoveAllImprisonedPerson()

        End Sub

        Public Function CalcImprisonedPerson() As SpecificImprisonedPerson

            ' Returns the holder's computed header, which is the source for
            ' SetOptionInTotalCollection and the public-expense checks.
            Return imprisonedPerson.CalcImprisonedPerson()

        End Function

        '/* 20110502 Add Start */
        Public Function GetImprisonedPerson() As SpecificImprisonedPerson

            Return imprisonedPerson.GetImprisonedPerson()

        End Function
        '/* 20110502 Add End   */

        '/* 20110427 Add Start */
        Public Sub SetImprisonedPerson(ByVal specific As SpecificImprisonedPerson)

            imprisonedPerson.SetImprisonedPerson(specific)

        End Sub
        '/* 20110427 Add End   */

        ''' <summary>
        ''' 特定入院者加算の内訳が指定かどうかにより上限値が変わるため、指摘されている内訳が入力可能かどうかを返却します。
        ''' </summary>
        ''' <param name="careService"></param>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Function GetInprosonedOfficeCost(ByVal careService As CareService) As Integer
            ' Returns 0 when the login office has no services for this month and style. Otherwise
            ' it looks for the service whose kind code matches the first two characters of the
            ' care service's item code.
            Dim empList As IList = OfficeLedger.GetInstance().GetLoginOffice().GetOfficeServices(GetServiceYmm(), basicInvoice.GetStyleNo())
            If empList.Count = 0 Then
                Return 0
            End If

            Dim office As OfficeService = Nothing
            For no As Integer = 0 To empList.Count - 1
                office = DirectCast(empList(no), OfficeService)

                Dim servicekindcode As String = String.Empty
                ' Item codes beginning "27" match office kind "2A", and those beginning "28" match
                ' "2B". Any other prefix must match the office kind code exactly. The item code
                ' must have at least four characters for the Substring calls.
                If DirectCast(careService, Service).GetServiceItemCode().Substring(0, 2).Equals("27") Then
                    servicekindcode = "2A"
                ElseIf DirectCast(careService, Service).GetServiceItemCode().Substring(0, 2).Equals("28") Then
                    servicekindcode = "2B"
                Else
                    servicekindcode = DirectCast(careService, Service).GetServiceItemCode().Substring(0, 2)
                End If

                If office.GetServiceKindCode().Equals(servicekindcode) Then
                    Exit For
                End If
                office = Nothing
            Next

            If office Is Nothing Then
                Return 0
            End If

            ' A third character of "1" selects the food cost. Otherwise the fourth character picks
            ' one of five room costs, and anything else returns 0. Example: item code "2721" finds
            ' the "2A" office and returns its unit private room cost.
            Select Case DirectCast(careService, Service).GetServiceItemCode().Substring(2, 1)
                Case "1"
                    Return office.GetFoodResidentCost().GetFoodCost()
                Case Else
                    Select Case DirectCast(careService, Service).GetServiceItemCode().Substring(3, 1)
                        Case "1"
                            Return office.GetFoodResidentCost().GetUnitPrivateRoomCost()
                        Case "2"
                            Return office.GetFoodResidentCost().GetUnitSemiPrivateRoomCost()
                        Case "3"
                            Return office.GetFoodResidentCost().GetPrivateRoomCost()
                        Case "4"
                            Return office.GetFoodResidentCost().GetLargeRoomCost()
                        Case "5"
                            Return office.GetFoodResidentCost().GetLargeRoomDeductCost()
                        Case Else
                            Return 0
                    End Select
            End Select
        End Function

        Public Overrides Function CreateReductionInfo() As System.Collections.IList
            ' The reduction info is built from the totals even when there is no imprisoned-person
            ' section, in which case Nothing is passed for the detail list.
            Dim imprisonedPersonDetailList As IList = Nothing
            'imprisonedPersonがNothingではないときに特定入院者実績を取得
            If Not imprisonedPerson Is Nothing Then
                imprisonedPersonDetailList = imprisonedPerson.GetImprisonedPersonDetailList()
            End If
            Return detailInvoice.GetTotalInfoInvoice().CreateReduction(basicInvoice, imprisonedPersonDetailList)
        End Function

        ''' <summary>
        ''' オプション様式個々の計算で金額を企画する　Date:2011/03/25 
        ''' </summary>
        ''' <param name="totalData"></param>
        ''' <remarks></remarks>
        Protected Overrides Sub CalcOptionAmountClaimed(ByRef totalData As TotalCollection)
            Try
                ' Splits the trading-volume insurance claim by unit share. The recuperation part
                ' is floor(claimed × treatment units ÷ total units). Example: 10000 × 300 ÷ 1000
                ' gives 3000, and consultation later gets 10000 − 3000 = 7000.
                If Not Me.recuperationEmergency Is Nothing AndAlso Not Me.recuperationEmergency.GetRecuperationEmergency().GetTreatmentEmergencyTotal() = 0 AndAlso Not totalData.GetTradingVolumeUnitNumberTotal() = 0 Then
                    totalData.SetTradingVolumeRecuperationAmountClaimed(Math.Floor((totalData.GetTradingVolumeAmountClaimed() * Me.recuperationEmergency.GetRecuperationEmergency().GetTreatmentEmergencyTotal()) / totalData.GetTradingVolumeUnitNumberTotal()))
                    '公費処理
                    For no As Integer = 1 To DetailInfo.PublicExpenseMaxCount
                        If Not Me.recuperationEmergency.GetRecuperationEmergency().GetPublicExpenseServiceUnits(no) = 0 Then
                            ' Slot shares are computed only for slots where the section has units.
                            ' The division uses that slot's unit total from totalData.
                            totalData.SetTradingVolumeRecuperationPublicExpenseAmountClaimed(Math.Floor((totalData.GetTradingVolumePublicExpenseAmountClaimed(no) * Me.recuperationEmergency.GetRecuperationEmergency().GetPublicExpenseServiceUnits(no)) / totalData.GetTradingVolumePublicExpenseUnitNumberTotal(no)), no)
                        End If
                    Next
                End If

                ' When both recuperation variants have units, this block runs second and its
                ' amounts overwrite those set by the plain section.
                If Not Me.recuperationEmergencySyotei Is Nothing AndAlso Not Me.recuperationEmergencySyotei.GetRecuperationEmergencySyotei().GetTreatmentEmergencyTotal() = 0 AndAlso Not totalData.GetTradingVolumeUnitNumberTotal() = 0 Then
                    totalData.SetTradingVolumeRecuperationAmountClaimed(Math.Floor((totalData.GetTradingVolumeAmountClaimed() * Me.recuperationEmergencySyotei.GetRecuperationEmergencySyotei().GetTreatmentEmergencyTotal()) / totalData.GetTradingVolumeUnitNumberTotal()))
                    '公費処理
                    For no As Integer = 1 To DetailInfo.PublicExpenseMaxCount
                        If Not Me.recuperationEmergencySyotei.GetRecuperationEmergencySyotei().GetPublicExpenseServiceUnits(no) = 0 Then
                            totalData.SetTradingVolumeRecuperationPublicExpenseAmountClaimed(Math.Floor((totalData.GetTradingVolumePublicExpenseAmountClaimed(no) * Me.recuperationEmergencySyotei.GetRecuperationEmergencySyotei().GetPublicExpenseServiceUnits(no)) / totalData.GetTradingVolumePublicExpenseUnitNumberTotal(no)), no)
                        End If
                    Next
                End If

                If Not Me.consulation Is Nothing AndAlso Not Me.consulation.GetTotalServiceUnitage() = 0 Then
                    '保険請求額
                    totalData.SetTradingVolumeConsultationAmountClaimed(totalData.GetTradingVolumeAmountClaimed() - totalData.GetTradingVolumeRecuperationAmountClaimed())
                    '公費処理
                    For no As Integer = 1 To DetailInfo.PublicExpenseMaxCount
                        '特定診療保険請求額を計算する
                        If Not Me.consulation.GetTotalPublicExpenseServiceUnitage(no) = 0 Then
                            ' The consultation share is the remainder after the recuperation
                            ' share, so the two always add up to the slot's claimed amount with no
                            ' rounding gap.
                            totalData.SetTradingVolumeConsultationPublicExpenseAmountClaimed(totalData.GetTradingVolumePublicExpenseAmountClaimed(no) - totalData.GetTradingVolumeRecuperationPublicExpenseAmountClaimed(no), no)
                        End If
                    Next
                End If
            Catch ex As BusinessException
                Throw ex
            End Try
        End Sub

        ''' <summary>
        ''' 社会復帰促進・救急その他の治療（指定）を追加します
        ''' </summary>
        ''' <param name="recuperationEmergencySyotei"></param>
        ''' <remarks></remarks>
        Public Sub SetRecuperationEmergencySyotei(ByVal recuperationEmergencySyotei As RecuperationEmergencySyotei)

            ' Replaces the designated holder's header and requires the holder to exist.
            Me.recuperationEmergencySyotei.SetRecuperationSyoteiEmergency(recuperationEmergencySyotei)

        End Sub

        Public Function GetRecuperationEmergencySyotei() As [TO].RecuperationEmergencySyotei
            Return recuperationEmergencySyotei.GetRecuperationEmergencySyotei()
        End Function

        ''' <summary>
        ''' 社会復帰促進・救急その他の治療(指定)に情報を集約します
        ''' </summary>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Function CreateRecuperationEmergencySyotei() As [TO].RecuperationEmergencySyotei

            ' A single new header receives two groups of aggregates: the plain treatment figures
            ' first, then the designated figures from GetEmergencyTreatmentDetailSyotei.
            Dim recuperationEmergencySyoteiCSV As New [TO].RecuperationEmergencySyotei

            Dim list As IList = detailInvoice.GetEmergencyTreatmentDetail()
            Dim maxUnitage As Long = 0 '治療緊急その他　単位数
            Dim sumDay As Short = 0 '治療緊急その他　算定日数
            Dim sumTotalUnitage As Long = 0 '治療緊急その他　合計

            If Not list Is Nothing Then
                For no As Integer = 0 To list.Count - 1
                    If maxUnitage < DirectCast(list(no), DetailInfo).GetUnitage() Then
                        maxUnitage = DirectCast(list(no), DetailInfo).GetUnitage()
                    End If

                    '各ページの回数の計
                    sumDay = CType(sumDay + DirectCast(list(no), DetailInfo).GetServiceCount(), Short)

                    '各ページの日数＊回数の積計
                    sumTotalUnitage = sumTotalUnitage + DirectCast(list(no), DetailInfo).GetServiceUnitage()
                Next
                recuperationEmergencySyoteiCSV.SetTreatmentEmergencyUnits(maxUnitage)
                recuperationEmergencySyoteiCSV.SetTreatmentEmergencyDays(sumDay)
                recuperationEmergencySyoteiCSV.SetTreatmentEmergencySubTotal(sumTotalUnitage)
                recuperationEmergencySyotei.SetRecuperationSyoteiEmergency(recuperationEmergencySyoteiCSV)
            End If

            ' The accumulators are reset so the designated figures do not include the plain list.
            ' Example: a plain list totaling 350 and a designated list totaling 120 give subtotals
            ' 350 and 120.
            list = detailInvoice.GetEmergencyTreatmentDetailSyotei()
            maxUnitage = 0 '治療緊急その他　単位数
            sumDay = 0 '治療緊急その他　算定日数
            sumTotalUnitage = 0 '治療緊急その他　合計

            If Not list Is Nothing Then
                For no As Integer = 0 To list.Count - 1
                    If maxUnitage < DirectCast(list(no), DetailInfo).GetUnitage() Then
                        maxUnitage = DirectCast(list(no), DetailInfo).GetUnitage()
                    End If

                    '各ページの回数の計
                    sumDay = CType(sumDay + DirectCast(list(no), DetailInfo).GetServiceCount(), Short)

                    '各ページの日数＊回数の積計
                    sumTotalUnitage = sumTotalUnitage + DirectCast(list(no), DetailInfo).GetServiceUnitage()
                Next
                recuperationEmergencySyoteiCSV.SetTreatmentEmergencySyoteiUnits(maxUnitage)
                recuperationEmergencySyoteiCSV.SetTreatmentEmergencySyoteiDays(sumDay)
                recuperationEmergencySyoteiCSV.SetTreatmentEmergencySyoteiSubTotal(sumTotalUnitage)
                recuperationEmergencySyotei.SetRecuperationSyoteiEmergency(recuperationEmergencySyoteiCSV)
            End If

            ' Returns the holder's header, which is the new one when either list was not Nothing.
            Return GetRecuperationEmergencySyotei()
        End Function

        ''' <summary>
        ''' 社会復帰促進・救急その他の情報を集約します
        ''' </summary>
        ''' <remarks></remarks>
        Public Sub UpdateRecuperationEmergencySyotei()

            ' Updates the existing designated header in place, recomputing both aggregate groups
            ' from detailInvoice.
            Dim recuperationEmergencySyoteiCsv As RecuperationEmergencySyotei = recuperationEmergencySyotei.GetRecuperationEmergencySyotei()
            Dim detailList As IList = detailInvoice.GetEmergencyTreatmentDetail()
            Dim maxUnitage As Long = 0 '治療緊急その他　単位数
            Dim sumDay As Short = 0 '治療緊急その他　算定日数
            Dim sumTotalUnitage As Long = 0 '治療緊急その他　合計

            ' Each group is zeroed on its own when its list is Nothing, so a plain list and a
            ' missing designated list leave the designated figures at 0.
            If detailList Is Nothing Then
                recuperationEmergencySyoteiCsv.SetTreatmentEmergencyUnits(0)
                recuperationEmergencySyoteiCsv.SetTreatmentEmergencyDays(0)
                recuperationEmergencySyoteiCsv.SetTreatmentEmergencySubTotal(0)
            Else
                For no As Integer = 0 To detailList.Count - 1
                    If maxUnitage < DirectCast(detailList(no), DetailInfo).GetUnitage() Then
                        maxUnitage = DirectCast(detailList(no), DetailInfo).GetUnitage()
                    End If

                    '各ページの回数の計
                    sumDay = CType(sumDay + DirectCast(detailList(no), DetailInfo).GetServiceCount(), Short)

                    '各ページの日数＊回数の積計
                    sumTotalUnitage = sumTotalUnitage + DirectCast(detailList(no), DetailInfo).GetServiceUnitage()
                Next
                recuperationEmergencySyoteiCsv.SetTreatmentEmergencyUnits(maxUnitage)
                recuperationEmergencySyoteiCsv.SetTreatmentEmergencyDays(sumDay)
                recuperationEmergencySyoteiCsv.SetTreatmentEmergencySubTotal(sumTotalUnitage)
            End If

            ' Reuses the accumulators for the designated list, so they are reset first to keep the
            ' two groups separate.
            detailList = detailInvoice.GetEmergencyTreatmentDetailSyotei()
            maxUnitage = 0 '治療緊急その他　単位数
            sumDay = 0 '治療緊急その他　算定日数
            sumTotalUnitage = 0 '治療緊急その他　合計

            If detailList Is Nothing Then
                recuperationEmergencySyoteiCsv.SetTreatmentEmergencySyoteiUnits(0)
                recuperationEmergencySyoteiCsv.SetTreatmentEmergencySyoteiDays(0)
                recuperationEmergencySyoteiCsv.SetTreatmentEmergencySyoteiSubTotal(0)
            Else
                For no As Integer = 0 To detailList.Count - 1
                    If maxUnitage < DirectCast(detailList(no), DetailInfo).GetUnitage() Then
                        maxUnitage = DirectCast(detailList(no), DetailInfo).GetUnitage()
                    End If

                    '各ページの回数の計
                    sumDay = CType(sumDay + DirectCast(detailList(no), DetailInfo).GetServiceCount(), Short)

                    '各ページの日数＊回数の積計
                    sumTotalUnitage = sumTotalUnitage + DirectCast(detailList(no), DetailInfo).GetServiceUnitage()
                Next
                recuperationEmergencySyoteiCsv.SetTreatmentEmergencySyoteiUnits(maxUnitage)
                recuperationEmergencySyoteiCsv.SetTreatmentEmergencySyoteiDays(sumDay)
                recuperationEmergencySyoteiCsv.SetTreatmentEmergencySyoteiSubTotal(sumTotalUnitage)
            End If

            ' Sets the updated header back on the holder after both groups are refreshed.
            recuperationEmergencySyotei.SetRecuperationSyoteiEmergency(recuperationEmergencySyoteiCsv)
        End Sub

        ''' <summary>
        ''' 社会復帰促進・救急その他の治療(指定）を削除します
        ''' </summary>
        ''' <remarks></remarks>
        Public Sub RemoveRecuperationEmergencySyotei()
            ' Requires the designated holder to exist. Whatever this removes, beyond what Remove
            ' does, is up to the holder.
            recuperationEmergencySyotei.RemoveRecuperationEmergencySyotei()
        End Sub

        ''' <summary>
        ''' 社会復帰促進・救急その他の治療を削除します
        ''' </summary>
        ''' <remarks></remarks>
        Public Sub RemoveRecuperationEmergencySyoteiInvoice()
            ' The same call RemoveOption makes when the designated section has pages.
            recuperationEmergencySyotei.Remove()
        End Sub

        ''' <summary>
        ''' 社会復帰促進・救急その他の治療へ加算を追加します
        ''' </summary>
        ''' <param name="detail"></param>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Function AddRecuperationEmergencySyoteiDetail(ByVal detail As RecuperationEmergencySyoteiDetail) As Short
            ' Returns the holder's Short result, and requires the holder to exist.
            Return recuperationEmergencySyotei.AddDetail(detail)
        End Function

        ''' <summary>
        ''' 社会復帰促進・救急その他の治療の加算を変更します
        ''' </summary>
        ''' <param name="detail"></param>
        ''' <remarks></remarks>
        Public Sub UpdateRecuperationEmergencySyoteiDetail(ByVal detail As RecuperationEmergencySyoteiDetail)
            recuperationEmergencySyotei.UpdateDetail(detail)
        End Sub

        ''' <summary>
        ''' 社会復帰促進・救急その他の治療の加算を削除します
        ''' </summary>
        ''' <param name="detail"></param>
        ''' <remarks></remarks>
        Public Sub RemoveRecuperationEmergencySyoteiDetail(ByVal detail As RecuperationEmergencySyoteiDetail)
            recuperationEmergencySyotei.RemoveDetail(detail)
        End Sub

        Public Function GetRecuperationEmergencySyoteiDetail(ByVal pageNo As Short) As RecuperationEmergencySyoteiDetail
            Return recuperationEmergencySyotei.GetDetail(pageNo)
        End Function

        Public Function GetRecuperationEmergencySyoteiDetailList() As IList
            ' Guards against an absent section by returning Nothing, as the plain recuperation
            ' list accessor does.
            If recuperationEmergencySyotei Is Nothing Then
                Return Nothing
            End If
            Return recuperationEmergencySyotei.GetDetailList()
        End Function

        Public Function ExistsrecuperationEmergencySyotei() As Boolean

            ' True only when the designated section exists and has at least one detail page, the
            ' same test SetOptionInTotalCollection uses for it.
            If Not Me.recuperationEmergencySyotei Is Nothing AndAlso _
            Me.recuperationEmergencySyotei.GetDetailList().Count > 0 Then
                Return True
            End If

            Return False

        End Function

#End Region

    End Class

End Namespace
