' Holds one invoice of a given style number in memory as three parts. The parts are a basic
' record, a detail collection (which also owns the totals and reductions) and a basic abstract
' record. One constructor starts a new invoice from the user's usable public expenses, copying
' rows from an earlier invoice when CreationInfoList finds a copy source. The other loads a stored
' invoice through the DAO factory. Most public members delegate to detailInvoice and pass the held
' basicInvoice, so calculations see only what SetBasicInfo last stored. Saving and deleting run
' every DAO step and then a subclass hook inside one transaction, and subclasses also supply
' option, CSV and public-expense pieces through the abstract members at the end.
Imports Business.Common
Imports Business.Invoice.DAO
Imports Business.Invoice.TO
Imports Business.Ledger.MUser.TO
Imports Business.Ledger.MOffice.TO
Imports Business.ControlMaster.TO
Imports Business.Master
Imports Business.Master.TO
Imports Business.ControlMaster
Imports DAO
Imports Util

Namespace Business.Invoice
    ''' <summary>
    ''' Base for the style-specific invoices; the style number decides the CSV layout, how abstract
    ''' records are saved, and which total is returned after calculation.
    ''' </summary>
    Public MustInherit Class AbstractStyleInvoice
        Implements IStyleInvoice

        ''' <summary>
        ''' Basic record of the invoice; the member passed to nearly every detailInvoice call, and
        ''' the key used by every DAO insert, find and delete.
        ''' </summary>
        Protected basicInvoice As BasicInfo
        ''' <summary>
        ''' Holds the detail rows and also gives access to totals and reductions (GetTotal,
        ''' GetTotalList, GetReductionInfoInvoice), so clearing or replacing it affects all three.
        ''' </summary>
        Protected detailInvoice As IDetailInfoInvoice
        ''' <summary>
        ''' Abstract (comment) record; DPC code and user condition are read from it for styles 29,
        ''' 30 and 31 when saving and writing CSV.
        ''' </summary>
        Protected basicAbstract As BasicAbstractInfo
        ''' <summary>
        ''' Earlier invoice to copy from; set only by the new-invoice constructor, and left Nothing
        ''' when no copy source exists.
        ''' </summary>
        Protected copySource As CreationInfo = Nothing

        ''' <summary>
        ''' Identification number resolved from the style number and service month, cached for
        ''' GetIdentificationNo.
        ''' </summary>
        Protected identification As IdentificationNo
        Private totalInvoice As ITotalInfoInvoice


        ''' <summary>
        ''' Leaves every field Nothing; any delegating member dereferences basicInvoice or
        ''' detailInvoice, so they must be assigned before use.
        ''' </summary>
        Public Sub New()
        End Sub
        ''' <summary>
        ''' Builds a new, unsaved invoice for the user, service month and style, either empty or
        ''' pre-filled from a copy source.
        ''' </summary>
        Public Sub New(ByVal serviceYmm As String, ByVal invoiceYmmSeqNo As Integer, ByVal styleNo As String, ByVal user As User)

            Dim idNoMaster As IdentificationNoMaster = IdentificationNoMaster.GetInstance()
            identification = idNoMaster.GetIdentificationNoFromStyleNo(styleNo, serviceYmm)

            Dim crList As CreationInfoList = New CreationInfoList
            ' Looked up by user, identification number and month; a Nothing result selects the
            ' empty-invoice path below.
            copySource = crList.GetCreationInfoCopySource(user, identification.GetNo, serviceYmm)


            ' basicInvoice must exist before GetUserPublicExpenseList, because that method reads
            ' the user, office, month and style from it.
            basicInvoice = New BasicInfo(user, serviceYmm, styleNo)
            basicInvoice.SetInvoiceYmmSeqNo(invoiceYmmSeqNo)
            basicInvoice.SetStyleNo(styleNo)

            Dim userPEList As IList = GetUserPublicExpenseList()
            Dim cnt As Integer = 0
            ' Usable expenses are copied into the basic record in list order, and only up to
            ' DetailInfo.PublicExpenseMaxCount of them are kept. The count is checked after each
            ' add, so with a maximum of 3 and five usable entries, only the first three are
            ' stored.
            For Each userPE As UserPublicExpense In userPEList
                Dim pe As BasicPublicExpense = New BasicPublicExpense(userPE.GetPublicExpense.GetLawNo, userPE.GetDefrayerNo, userPE.GetBeneficiaryNo, userPE.GetBenefitRate, userPE.GetOwnBurdenAmount)
                basicInvoice.AddBasicPublicExpense(pe)
                cnt = cnt + 1
                If cnt = DetailInfo.PublicExpenseMaxCount Then
                    Exit For
                End If
            Next
            basicInvoice.SetCreationType(user.GetUserService.GetCreationType)
            basicInvoice.SetSupportOfficeNo(user.GetUserService.GetSupportOfficeNo)

            ' Created before CopyStyleInvoice because that method adds the copied detail rows into
            ' it.
            detailInvoice = New DetailInfoInvoice()

            ' The copy path also sets basicAbstract from the copy source, so both branches leave
            ' basicAbstract non-Nothing.
            If Not copySource Is Nothing Then
                'コピー作成
                CopyStyleInvoice()
            Else
                basicAbstract = New BasicAbstractInfo()
            End If

        End Sub
        ''' <summary>
        ''' Loads a saved invoice identified by the creation info. All reads share one open
        ''' connection, which the Finally block closes whether loading succeeds or throws.
        ''' </summary>
        Public Sub New(ByVal info As CreationInfo, ByVal user As User)

            Dim idNoMaster As IdentificationNoMaster = IdentificationNoMaster.GetInstance()
            identification = idNoMaster.GetIdentificationNoFromStyleNo(info.GetStyleNo, info.GetServiceYmm)

            Dim con As IDbConnection = ConnectionFactory.GetOpenConnection()
            Try
                ' Key object used only for the basic and detail queries; the stored record found
                ' with it becomes basicInvoice.
                Dim basic As BasicInfo = New BasicInfo(user, info.GetServiceYmm)
                basic.SetServiceYmm(info.GetServiceYmm)
                basic.SetInvoiceYmmSeqNo(info.GetClaimYmmSeqNo)
                basic.SetStyleNo(info.GetStyleNo)

                detailInvoice = New DetailInfoInvoice()

                Dim basicInvoiceDAO As IBasicInfoInvoiceDAO = InvoiceDAOFactory.GetBasicInfoInvoiceDAO
                basicInvoice = basicInvoiceDAO.FindBasicInvoice(con, basic)

                ' Refreshes each stored public expense's own burden amount from the user's current
                ' usable expenses. This runs after basicInvoice is loaded because
                ' GetUserPublicExpenseList reads it.
                Dim userPEList As IList = basicInvoice.GetBasicPublicExpenseList
                For Each pe As BasicPublicExpense In userPEList
                    Dim userPEList1 As IList = GetUserPublicExpenseList()
                    For Each userPE As UserPublicExpense In userPEList1
                        ' Matches on law number and defrayer number; the first match wins, and a
                        ' stored expense with no match keeps its saved amount.
                        If pe.GetLawNo.Equals(userPE.GetPublicExpense.GetLawNo) AndAlso pe.GetDefrayerNo.Equals(userPE.GetDefrayerNo) Then
                            pe.SetOwnBurdenAmount(userPE.GetOwnBurdenAmount)
                            Exit For
                        End If
                    Next
                Next

                Dim detailList As IList = InvoiceDAOFactory.GetDetailInfoInvoiceDAO().FindDetailInvoice(con, basic)
                For Each detail As DetailInfo In detailList
                    Dim svcMaster As ServiceMaster = ServiceMaster.GetInstance()

                    ' Kinds A1 to AF are resolved as enterprise services through a fallback chain.
                    ' The detail's own address is tried first, then the basic insurance number,
                    ' then the literal "000000".
                    Select Case detail.GetServiceKindCode()
                        Case "A1", "A2", "A3", "A4", "A5", "A6", "A7", "A8", "A9", "AA", "AB", "AC", "AD", "AE", "AF"
                            Dim entService As EnterpriseService = Nothing
                            ' The address-keyed lookup runs whenever the detail's address differs
                            ' from "000000", including when it is empty.
                            If (Not detail.GetUserAddress.Equals("000000")) OrElse (detail.GetUserAddress.Equals("")) Then
                                entService = svcMaster.GetEnterpriseService(detail.GetServiceKindCode, detail.GetServiceItemCode, basicInvoice.GetServiceYmm, detail.GetUserAddress)
                            End If
                            If entService Is Nothing Then
                                entService = svcMaster.GetEnterpriseService(detail.GetServiceKindCode, detail.GetServiceItemCode, basicInvoice.GetServiceYmm, basicInvoice.GetInsuranceNo)
                                If entService Is Nothing Then
                                    entService = svcMaster.GetEnterpriseService(detail.GetServiceKindCode, detail.GetServiceItemCode, basicInvoice.GetServiceYmm, "000000")
                                End If
                            End If
                            ' If no service is found, the whole load stops with message WKB046,
                            ' which names the kind and item code.
                            If entService Is Nothing Then
                                Throw New BusinessException(Resource.UIMessageResource.GetInstance().GetUIMessage("WKB046", New String() {detail.GetServiceKindCode, detail.GetServiceItemCode}).GetMessage, New Exception)
                            End If
                            ' The same enterprise service object is set both as the care service
                            ' and as the enterprise service of the detail.
                            detail.SetCareService(entService)
                            detail.SetEnterpriseService(entService)
                        Case Else
                            ' All other kinds are resolved from the invoice care service master by
                            ' kind, item and month only.
                            Dim careSvc As CareService = svcMaster.GetInvoiceCareService(detail.GetServiceKindCode, detail.GetServiceItemCode, basicInvoice.GetServiceYmm)
                            If careSvc Is Nothing Then
                                Throw New BusinessException(Resource.UIMessageResource.GetInstance().GetUIMessage("WKB046", New String() {detail.GetServiceKindCode, detail.GetServiceItemCode}).GetMessage, New Exception)
                            End If
                            detail.SetCareService(careSvc)
                    End Select

                    ' Stored rows go in through AddDetailNoCheck rather than AddDetailInfo's path,
                    ' so they are not given basicInvoice or a check flag.
                    detailInvoice.AddDetailNoCheck(detail)
                Next

                ' Totals and reductions are queried with the loaded basicInvoice, not with the key
                ' object used for details.
                Dim totalList As IList = InvoiceDAOFactory.GetTotalInfoInvoiceDAO().FindTotalInvoice(con, basicInvoice)
                For Each total As TotalInfo In totalList
                    detailInvoice.AddTotal(total)
                Next

                Dim reductionList As IList = InvoiceDAOFactory.GetReductionInfoInvoiceDAO().FindReductionInvoice(con, basicInvoice)
                For i As Integer = 0 To reductionList.Count - 1
                    detailInvoice.GetReductionInfoInvoice.AddReduction(DirectCast(reductionList.Item(i), ReductionInfo))
                Next

                Dim basicAbstractDAO As IBasicAbstractInfoInvoiceDAO = InvoiceDAOFactory.GetBasicAbstractInfoInvoiceDAO()
                ' Replaces basicAbstract with the stored abstract record for this basic record.
                basicAbstract = basicAbstractDAO.FindBasicAbstractInfo(con, basicInvoice)
            Catch daoEx As DAOException
                Throw daoEx
            Catch bizEx As BusinessException
                Throw bizEx
            Finally
                If con IsNot Nothing Then
                    con.Close()
                End If
            End Try
        End Sub

        Public Function GetIdentificationNo() As IdentificationNo Implements IStyleInvoice.GetIdentificationNo
            Return identification
        End Function

        ''' <summary>
        ''' Reads the month from basicInvoice, so it is valid only after a constructor or
        ''' SetBasicInfo has set that field.
        ''' </summary>
        Public Function GetServiceYmm() As String Implements IStyleInvoice.GetServiceYmm
            Return basicInvoice.GetServiceYmm()
        End Function

        ''' <summary>
        ''' Runs the transactional save; a BusinessException propagates unchanged to the caller.
        ''' </summary>
        Friend Sub SaveStyle() Implements IStyleInvoice.SaveStyle
            Try
                SaveStyleInvoice()
            Catch bizEx As BusinessException
                Throw bizEx
            End Try
        End Sub

        ''' <summary>
        ''' Deletes every stored part of the invoice named by the creation info in one transaction.
        ''' Note that it replaces the held basicInvoice with a minimal key built from that info.
        ''' </summary>
        Friend Sub DeleteStyle(ByVal info As CreationInfo, ByVal user As User) Implements IStyleInvoice.DeleteStyle

            Dim con As IDbConnection = ConnectionFactory.GetOpenConnection()
            Dim tx As IDbTransaction = Nothing
            Try

                ' Each DAO delete and the subclass's DeleteStyleType share this transaction, so a
                ' failure in any of them rolls back all.
                tx = con.BeginTransaction()

                basicInvoice = New BasicInfo(user, info.GetServiceYmm)
                basicInvoice.SetInvoiceYmmSeqNo(info.GetClaimYmmSeqNo)
                basicInvoice.SetStyleNo(info.GetStyleNo)

                Dim basicInvoiceDAO As IBasicInfoInvoiceDAO = InvoiceDAOFactory.GetBasicInfoInvoiceDAO()
                basicInvoiceDAO.DeleteBasicInvoice(tx, basicInvoice)

                Dim detailInvoiceDAO As IDetailInfoInvoiceDAO = InvoiceDAOFactory.GetDetailInfoInvoiceDAO()
                detailInvoiceDAO.DeleteDetailInvoice(tx, basicInvoice)

                Dim totalInvoiceDAO As ITotalInfoInvoiceDAO = InvoiceDAOFactory.GetTotalInfoInvoiceDAO()
                totalInvoiceDAO.DeleteTotalInvoice(tx, basicInvoice)

                Dim reductionInvoiceDAO As IReductionInfoInvoiceDAO = InvoiceDAOFactory.GetReductionInfoInvoiceDAO()
                reductionInvoiceDAO.DeleteReductionInvoice(tx, basicInvoice)

                Dim basicAbstractDAO As IBasicAbstractInfoInvoiceDAO = InvoiceDAOFactory.GetBasicAbstractInfoInvoiceDAO()
                basicAbstractDAO.DeleteBasicAbstractInfo(tx, basicInvoice)

                ' The subclass removes its style-specific data last, still before the commit.
                DeleteStyleType(tx)
                tx.Commit()
            Catch daoEx As DAOException
                tx.Rollback()
                Throw daoEx
            Catch bizEx As BusinessException
                tx.Rollback()
                Throw bizEx
            Catch ex As Exception
                tx.Rollback()
                Util.Logger.LogUtil.WriteLog(ex, Me)
                Throw New BusinessException(Resource.UIMessageResource.GetInstance().GetUIMessage("EKB001").GetMessage, ex)
            Finally
                If con IsNot Nothing Then
                    con.Close()
                End If
            End Try
        End Sub

        ''' <summary>
        ''' Returns the user's UserPublicExpense entries whose public expense can be used with the
        ''' office's service kinds for this month and style. The result keeps the user's original
        ''' order.
        ''' </summary>
        Public Function GetUserPublicExpenseList() As IList Implements IStyleInvoice.GetUserPublicExpenseList

            Try
                Dim allUPEs As IList = basicInvoice.GetUser.GetUserPublicExpenses(GetServiceYmm)
                Dim allPublicExpenses As IList = New ArrayList()
                ' A user with no public expenses gets an empty list at once, before the office
                ' services are read.
                If allUPEs.Count = 0 Then
                    Return allPublicExpenses
                End If
                For Each upe As UserPublicExpense In allUPEs
                    allPublicExpenses.Add(upe.GetPublicExpense)
                Next

                ' Collects the service kind of each office service so ServiceKindMaster can filter
                ' the user's expenses against them.
                Dim allOfficeServiceList As IList = basicInvoice.GetOffice.GetOfficeServices(GetServiceYmm, basicInvoice.GetStyleNo)
                Dim allServiceKindList As IList = New ArrayList()
                For Each offService As OfficeService In allOfficeServiceList
                    allServiceKindList.Add(ServiceKindMaster.GetInstance.GetServiceKind(offService.GetServiceKindCode, Me.GetServiceYmm, basicInvoice.GetStyleNo))
                Next

                Dim usablePublicExpenseList As IList = ServiceKindMaster.GetInstance.GetUsablePublicExpenses(allPublicExpenses, allServiceKindList)
                Dim usePublicExpenseList As IList = New ArrayList()
                Dim cnt As Integer = 0
                ' For each usable expense, the user entries are scanned from cnt onward and the
                ' first one with the same law number is taken. cnt advances past every entry
                ' examined, so an entry skipped while looking for one expense is not revisited for
                ' a later one. For example, with user entries L1, L2, L3 and usable L1, L3: L1
                ' matches at index 0 (cnt 1), then L3 skips L2 and matches at index 2 (cnt 3),
                ' giving L1, L3.
                For Each pubExpense As PublicExpense In usablePublicExpenseList
                    For i As Integer = cnt To allUPEs.Count - 1
                        Dim upe As UserPublicExpense = DirectCast(allUPEs(i), UserPublicExpense)
                        If pubExpense.GetLawNo.Equals(upe.GetPublicExpense.GetLawNo) Then
                            usePublicExpenseList.Add(upe)
                            cnt = cnt + 1
                            Exit For
                        End If
                        cnt = cnt + 1
                    Next
                Next
                Return usePublicExpenseList
            Catch bizEx As BusinessException
                Throw bizEx
            End Try

        End Function

        ''' <summary>
        ''' Returns exactly PublicExpenseMaxCount items, one per public expense slot, so item i-1
        ''' always corresponds to slot i.
        ''' </summary>
        Public Function GetUsePublicExpenseServiceList(ByVal serviceKindCode As String) As IList Implements IStyleInvoice.GetUsePublicExpenseServiceList

            Try
                Dim publicExpenseServiceList As IList = New ArrayList()
                For no As Short = 1 To DetailInfo.PublicExpenseMaxCount
                    Dim basicPE As BasicPublicExpense = basicInvoice.GetBasicPublicExpense(no)
                    Dim pes As PublicExpenseService = Nothing
                    If Not basicPE Is Nothing Then
                        pes = detailInvoice.GetPublicExpenseService(basicPE, basicInvoice, serviceKindCode)
                    End If
                    ' An empty PublicExpenseService fills a slot that has no basic expense or for
                    ' which detailInvoice found nothing, which keeps the positions aligned.
                    If pes Is Nothing Then
                        publicExpenseServiceList.Add(New PublicExpenseService())
                    Else
                        publicExpenseServiceList.Add(pes)
                    End If
                Next
                Return publicExpenseServiceList
            Catch bizEx As BusinessException
                Throw bizEx
            End Try

        End Function

        ''' <summary>
        ''' Callers receive the object returned by Clone rather than the held field, so their edits
        ''' reach the invoice only through SetBasicInfo.
        ''' </summary>
        Public Function GetBasicInfo() As BasicInfo Implements IStyleInvoice.GetBasicInfo
            Return DirectCast(basicInvoice.Clone(), BasicInfo)
        End Function

        ''' <summary>
        ''' Stores a Clone of the argument, so later changes the caller makes to its own object do
        ''' not reach the invoice.
        ''' </summary>
        Public Sub SetBasicInfo(ByVal basic As BasicInfo) Implements IStyleInvoice.SetBasicInfo
            basicInvoice = DirectCast(basic.Clone(), BasicInfo)

        End Sub

        ''' <summary>
        ''' Forwards the check flag (True by default) together with the held basic record for
        ''' validation inside detailInvoice.
        ''' </summary>
        Public Sub AddDetailInfo(ByVal detail As DetailInfo, Optional ByVal checkFlag As Boolean = True) Implements IStyleInvoice.AddDetailInfo
            detailInvoice.AddDetail(detail, basicInvoice, checkFlag)

        End Sub

        Public Sub UpdateDetailInfo(ByVal detail As DetailInfo) Implements IStyleInvoice.UpdateDetailInfo

            detailInvoice.UpdateDetail(detail, basicInvoice)

        End Sub
        ''' <summary>
        ''' Unlike UpdateDetailInfo, the held basic record is not passed along here.
        ''' </summary>
        Public Sub UpdateSpreadDetailInfo(ByVal detail As DetailInfo) Implements IStyleInvoice.UpdateSpreadDetailInfo

            detailInvoice.UpdateSpreadDetailInfo(detail)

        End Sub

        ''' <summary>
        ''' The basic parameter is not used; this calculation and the pattern variants below all
        ''' pass the held basicInvoice instead.
        ''' </summary>
        Public Sub CalcDetailInfoForSyoguksn(ByVal total As TotalInfo, ByVal basic As BasicInfo, ByVal syoguksn As DetailInfo) Implements IStyleInvoice.CalcDetailInfoForSyoguksn

            detailInvoice.CalcDetailInfoForSyoguksn(total, Me.basicInvoice, syoguksn)

        End Sub


        Public Sub CalcDetailInfoForSyoguksnPtn1(ByVal total As TotalInfo, ByVal basic As BasicInfo, ByVal syoguksn As DetailInfo) Implements IStyleInvoice.CalcDetailInfoForSyoguksnPtn1

            detailInvoice.CalcDetailInfoForSyoguksnPtn1(total, Me.basicInvoice, syoguksn)

        End Sub

        Public Sub CalcDetailInfoForSyoguksnPtn2(ByVal total As TotalInfo, ByVal basic As BasicInfo, ByVal syoguksn As DetailInfo) Implements IStyleInvoice.CalcDetailInfoForSyoguksnPtn2

            detailInvoice.CalcDetailInfoForSyoguksnPtn2(total, Me.basicInvoice, syoguksn)

        End Sub

        Public Sub CalcDetailInfoForSyoguksnPtn3(ByVal total As TotalInfo, ByVal basic As BasicInfo, ByVal syoguksn As DetailInfo) Implements IStyleInvoice.CalcDetailInfoForSyoguksnPtn3

            detailInvoice.CalcDetailInfoForSyoguksnPtn3(total, Me.basicInvoice, syoguksn)

        End Sub

        ''' <summary>
        ''' The Tkt pattern methods follow the same rule: the basic argument is ignored and
        ''' Me.basicInvoice is used.
        ''' </summary>
        Public Sub CalcDetailInfoForTktSyoguksnPtn1(ByVal total As TotalInfo, ByVal basic As BasicInfo, ByVal tktSyoguksn As DetailInfo) Implements IStyleInvoice.CalcDetailInfoForTktSyoguksnPtn1
            detailInvoice.CalcDetailInfoForTktSyoguksnPtn1(total, Me.basicInvoice, tktSyoguksn)
        End Sub

        Public Sub CalcDetailInfoForTktSyoguksnPtn2(ByVal total As TotalInfo, ByVal basic As BasicInfo, ByVal tktSyoguksn As DetailInfo) Implements IStyleInvoice.CalcDetailInfoForTktSyoguksnPtn2
            detailInvoice.CalcDetailInfoForTktSyoguksnPtn2(total, Me.basicInvoice, tktSyoguksn)
        End Sub

        Public Sub CalcDetailInfoForTktSyoguksnPtn3(ByVal total As TotalInfo, ByVal basic As BasicInfo, ByVal tktSyoguksn As DetailInfo) Implements IStyleInvoice.CalcDetailInfoForTktSyoguksnPtn3
            detailInvoice.CalcDetailInfoForTktSyoguksnPtn3(total, Me.basicInvoice, tktSyoguksn)
        End Sub

        ''' <summary>
        ''' The interface members are named with "Fo" while the detailInvoice methods they call are
        ''' named with "For"; the basic argument is again ignored.
        ''' </summary>
        Public Sub CalcDetailInfoFoBaseUpksnPtn1(ByVal total As TotalInfo, ByVal basic As BasicInfo, ByVal baseUpsyoguksn As DetailInfo) Implements IStyleInvoice.CalcDetailInfoFoBaseUpksnPtn1
            detailInvoice.CalcDetailInfoForBaseUpksnPtn1(total, Me.basicInvoice, baseUpsyoguksn)
        End Sub

        Public Sub CalcDetailInfoFoBaseUpksnPtn2(ByVal total As TotalInfo, ByVal basic As BasicInfo, ByVal baseUpsyoguksn As DetailInfo) Implements IStyleInvoice.CalcDetailInfoFoBaseUpksnPtn2
            detailInvoice.CalcDetailInfoForBaseUpksnPtn2(total, Me.basicInvoice, baseUpsyoguksn)
        End Sub

        Public Sub CalcDetailInfoFoBaseUpksnPtn3(ByVal total As TotalInfo, ByVal basic As BasicInfo, ByVal baseUpsyoguksn As DetailInfo) Implements IStyleInvoice.CalcDetailInfoFoBaseUpksnPtn3
            detailInvoice.CalcDetailInfoForBaseUpksnPtn3(total, Me.basicInvoice, baseUpsyoguksn)
        End Sub

        Public Sub RemoveDetailInfo(ByVal detail As DetailInfo) Implements IStyleInvoice.RemoveDetailInfo

            detailInvoice.RemoveDetail(detail)

        End Sub

        ''' <summary>
        ''' No Clone is applied here, unlike GetBasicInfo; the list comes directly from
        ''' detailInvoice.
        ''' </summary>
        Public Function GetDetailInfoList() As IList Implements IStyleInvoice.GetDetailInfoList

            Return detailInvoice.GetDetailList()

        End Function

        Public Function GetDetailInfoListForSyoguksn() As IList Implements IStyleInvoice.GetDetailInfoListForSyoguksn

            Return detailInvoice.GetDetailListForSyoguksn()

        End Function

        ''' <summary>
        ''' Overload that passes a number through to detailInvoice to select a subset of the
        ''' syoguksn rows.
        ''' </summary>
        Public Function GetDetailInfoListForSyoguksn(ByVal no As Integer) As IList Implements IStyleInvoice.GetDetailInfoListForSyoguksn

            Return detailInvoice.GetDetailListForSyoguksn(no)

        End Function

        Public Function GetDetailInfoListForTokuteiSyoguksn() As IList Implements IStyleInvoice.GetDetailInfoListForTokuteiSyoguksn

            Return detailInvoice.GetDetailListForTokuteiSyoguksn()

        End Function

        Public Function GetDetailInfoListForTktSyoguksn(ByVal no As Integer) As IList Implements IStyleInvoice.GetDetailInfoListForTktSyoguksn

            Return detailInvoice.GetDetailListForTktSyoguksn(no)

        End Function

        Public Function GetDetailInfoListForBaseUpksn() As IList Implements IStyleInvoice.GetDetailInfoListForBaseUpksn
            Return detailInvoice.GetDetailListForBaseUpksn()
        End Function

        Public Function GetDetailInfoListForSisetuBaseUpksn(ByVal no As Integer) As IList Implements IStyleInvoice.GetDetailInfoListForSisetuBaseUpksn
            Return detailInvoice.GetDetailListForSisetuBaseUpksn(no)
        End Function

        Public Sub RemoveAllDetailInfo() Implements IStyleInvoice.RemoveAllDetailInfo

            detailInvoice.RemoveAllDetail()

        End Sub

        Public Sub RemoveAllDetailInfoForSyoguksn() Implements IStyleInvoice.RemoveAllDetailInfoForSyoguksn

            detailInvoice.RemoveAllDetailForSyoguksn()

        End Sub

        Public Sub RemoveAllDetailInfoForTktSyoguksn() Implements IStyleInvoice.RemoveAllDetailInfoForTktSyoguksn

            detailInvoice.RemoveAllDetailForTktSyoguksn()

        End Sub

        ''' <summary>
        ''' The interface member and the detailInvoice method it calls have different names for the
        ''' same operation.
        ''' </summary>
        Public Sub RemoveAllDetailInfoForBaseUpksn() Implements IStyleInvoice.RemoveAllDetailInfoForBaseUpksn
            detailInvoice.RemoveAllDetailInfoForBaseUpksn()
        End Sub

        Public Sub CheckBeforeAdd(ByVal careService As CareService) Implements IStyleInvoice.CheckBeforeAdd

            ' Checks a care service against the current details and the held basic record before
            ' it is added.
            detailInvoice.CheckBeforeAdd(careService, Me.basicInvoice)

        End Sub

        Public Sub CheckDetailList() Implements IStyleInvoice.CheckDetailList

            detailInvoice.CheckDetailList(Me.basicInvoice)

        End Sub

        ''' <summary>
        ''' The Creation flag and the hashtable are passed through unchanged, along with the held
        ''' basic record.
        ''' </summary>
        Public Sub UpdatePublicExpenseDetailInfo(ByVal publicExpenseHT As Hashtable, ByVal Creation As Boolean) Implements IStyleInvoice.UpdatePublicExpenseDetailInfo

            detailInvoice.UpdatePublicExpenseDetailInfo(Me.basicInvoice, publicExpenseHT, Creation)

        End Sub

        ''' <summary>
        ''' Computes totals from the current details and the held basic record, and returns them as
        ''' a list.
        ''' </summary>
        Public Function CreateTotalInfo() As IList Implements IStyleInvoice.CreateTotalInfo

            Return detailInvoice.CalcDetail(Me.basicInvoice)

        End Function

        Public Function GetSyntheticUnit(ByVal careService As CareService) As Integer Implements IStyleInvoice.GetSyntheticUnit

            Return detailInvoice.GetSyntheticUnit(careService, basicInvoice)

        End Function

        Public Function GetLimitCount(ByVal careService As CareService) As Integer Implements IStyleInvoice.GetLimitCount

            Return detailInvoice.GetLimitCount(careService, basicInvoice)

        End Function

        ''' <summary>
        ''' Most Exists checks below need only the details; ExistsExternalServiceDetail also uses
        ''' the held basic record.
        ''' </summary>
        Public Function ExistsEmergencyDetail() As Boolean Implements IStyleInvoice.ExistsEmergencyDetail

            Return detailInvoice.ExistsEmergencyDetail()

        End Function


        Public Function ExistsExternalServiceDetail() As Boolean Implements IStyleInvoice.ExistsExternalServiceDetail

            Return detailInvoice.ExistsExternalServiceDetail(basicInvoice)

        End Function

        Public Function ExistsFacilityTypeSyoguksnDetail() As Boolean Implements IStyleInvoice.ExistsFacilityTypeSyoguksnDetail

            Return detailInvoice.ExistsFacilityTypeSyoguksnDetail()

        End Function

        Public Function ExistsFacilityTypeTktSyoguksnDetail() As Boolean Implements IStyleInvoice.ExistsFacilityTypeTktSyoguksnDetail

            Return detailInvoice.ExistsFacilityTypeTktSyoguksnDetail()

        End Function

        Public Function ExistsFacilityTypeBaseUpksnDetail() As Boolean Implements IStyleInvoice.ExistsFacilityTypeBaseUpksnDetail

            Return detailInvoice.ExistsFacilityTypeBaseUpksnDetail()

        End Function
        ''' <summary>
        ''' Looks up the total held in detailInvoice by service code.
        ''' </summary>
        Public Function GetTotalInfo(ByVal serviceCode As String) As TotalInfo Implements IStyleInvoice.GetTotalInfo

            Return detailInvoice.GetTotal(serviceCode)

        End Function

        Public Function GetTotalInfoList() As IList Implements IStyleInvoice.GetTotalInfoList

            Return detailInvoice.GetTotalList()

        End Function

        Public Sub UpdateTotalInfo(ByVal total As TotalInfo) Implements IStyleInvoice.UpdateTotalInfo

            detailInvoice.UpdateTotal(total)

        End Sub

        ''' <summary>
        ''' The new total and the list are handed to detailInvoice's UpdateNewSOTotal.
        ''' </summary>
        Public Sub UpdateNewTotalInfo(ByVal total As TotalInfo, ByVal totalList As IList) Implements IStyleInvoice.UpdateNewTotalInfo

            detailInvoice.UpdateNewSOTotal(total, totalList)

        End Sub

        ''' <summary>
        ''' Clears the totals and then calls the subclass's RemoveOption, so option data does not
        ''' outlive the totals it belongs to.
        ''' </summary>
        Public Sub RemoveAllTotalInfo() Implements IStyleInvoice.RemoveAllTotalInfo

            detailInvoice.RemoveAllTotal()
            RemoveOption()

        End Sub

        ''' <summary>
        ''' Recalculates the total for one service kind and then runs the subclass's CalcStyleType.
        ''' It then picks which total object to return based on the style number.
        ''' </summary>
        Public Function CalcTotalInfo(ByVal total As TotalInfo, ByVal syoguksn As DetailInfo, ByVal tktSyoguksn As DetailInfo, ByVal baseUpksn As DetailInfo) As TotalInfo Implements IStyleInvoice.CalcTotalInfo

            Dim result As TotalInfo

            ' The zero and the three Nothing arguments are passed as fixed values; only the total,
            ' the held basic record and the three detail rows vary.
            Dim detailTotal As TotalInfo = detailInvoice.CalcTotal(total, Me.basicInvoice, 0, Nothing, Nothing, Nothing, syoguksn, tktSyoguksn, baseUpksn)

            CalcStyleType()

            'PG_ID:4HH07
            Select Case basicInvoice.GetStyleNo
                ' For styles 03, 14, 27 and 28, kind "81" returns the freshly computed total. Any
                ' other kind returns the total that GetNewSOTotal gives for that kind and
                ' syoguksn.
                Case "03", "14", "27", "28"

                    If detailTotal.GetServiceKindCode.Equals("81") Then
                        result = detailTotal
                    Else
                        result = detailInvoice.GetNewSOTotal(detailTotal.GetServiceKindCode, syoguksn)
                    End If
                Case Else
                    ' For every other style, the result is the total that detailInvoice holds for
                    ' the kind after both calls, not the detailTotal object itself.
                    result = detailInvoice.GetTotal(detailTotal.GetServiceKindCode)
            End Select

            Return result
        End Function

        ''' <summary>
        ''' All reduction operations go through GetReductionInfoInvoice; single-record lookups and
        ''' removals are keyed by service kind code.
        ''' </summary>
        Public Sub AddReduction(ByVal reduction As ReductionInfo) Implements IStyleInvoice.AddReduction

            detailInvoice.GetReductionInfoInvoice.AddReduction(reduction)

        End Sub

        Public Sub UpdateReductionInfo(ByVal reduction As ReductionInfo) Implements IStyleInvoice.UpdateReductionInfo

            detailInvoice.GetReductionInfoInvoice.UpdateReduction(reduction)

        End Sub

        Public Sub RemoveReduction(ByVal serviceKindCode As String) Implements IStyleInvoice.RemoveReduction

            detailInvoice.GetReductionInfoInvoice.RemoveReduction(serviceKindCode)

        End Sub

        Public Function GetReductionInfo(ByVal serviceKindCode As String) As ReductionInfo Implements IStyleInvoice.GetReductionInfo

            Return detailInvoice.GetReductionInfoInvoice.GetReduction(serviceKindCode)

        End Function

        Public Function GetReductionList() As IList Implements IStyleInvoice.GetReductionList

            Return detailInvoice.GetReductionInfoInvoice.GetReductionList()

        End Function

        Public Sub RemoveAllReductionInfo() Implements IStyleInvoice.RemoveAllReductionInfo

            detailInvoice.GetReductionInfoInvoice.RemoveAllReduction()

        End Sub

        Public Sub CheckTotalServiceUnitage() Implements IStyleInvoice.CheckTotalServiceUnitage

            detailInvoice.CheckTotalServiceUnitage(Me.basicInvoice)

        End Sub

        ''' <summary>
        ''' Checks each public expense slot from 1 upward and stops at the first slot whose law
        ''' number is empty, so later slots are never checked. Within a slot, the expense counts as
        ''' used if any total has a positive unit price, trading volume unit price, amount claimed
        ''' or trading volume amount claimed for that slot.
        ''' </summary>
        Public Sub CheckUsePublicExpense() Implements IStyleInvoice.CheckUsePublicExpense

            Try
                Dim totalList As IList = detailInvoice.GetTotalList()

                Dim pubcExpenseNum As Short = DetailInfo.PublicExpenseMaxCount
                For no As Short = 1 To pubcExpenseNum
                    If basicInvoice.GetLawNo(no).Equals(String.Empty) Then
                        Exit Sub
                    End If

                    Dim is_requert As Boolean = False

                    For Each total As TotalInfo In totalList
                        If total.GetPublicExpenseUnitPrice(no) > 0 _
                        OrElse total.GetPublicExpenseTradingVolumeUnitPrice(no) > 0 _
                        OrElse total.GetPublicExpenseAmountClaimed(no) > 0 _
                        OrElse total.GetPublicExpenseTradingVolumeAmountClaimed(no) > 0 Then
                            is_requert = True
                            Exit For
                        End If
                    Next

                    'オプションで選択必須の場合
                    If Not is_requert AndAlso Not CheckOptionUsePublicExpense(no) Then
                        Dim parameters As String() = New String() {no.ToString()}
                        Throw New InvoiceException(Resource.UIMessageResource.GetInstance().GetUIMessage("WKB072", parameters).GetMessage, New Exception)
                    End If
                Next
            Catch invEx As InvoiceException
                Throw invEx
            Catch bizEx As BusinessException
                Throw bizEx
            End Try
        End Sub

        ''' <summary>
        ''' Compares, per slot, the sum of user weighted amounts with the basic record's own burden
        ''' amount. The sum covers all totals (normal plus trading volume) plus the subclass's
        ''' GetPublicExpenseWeightedAmount.
        ''' </summary>
        Public Sub ComparePublicExpenseWeightedAmount() Implements IStyleInvoice.ComparePublicExpenseWeightedAmount

            Try
                Dim msg As String = ""
                Dim msg2 As String = ""
                Dim totalList As IList = detailInvoice.GetTotalList()

                Dim pubcExpenseNum As Short = DetailInfo.PublicExpenseMaxCount
                For no As Short = 1 To pubcExpenseNum
                    ' Stops at the first slot with an empty law number, but any messages gathered
                    ' so far are still raised after the loop.
                    If basicInvoice.GetLawNo(no).Equals(String.Empty) Then
                        Exit For
                    End If

                    Dim totalWeightedAmount As Long = 0
                    For Each total As TotalInfo In totalList
                        totalWeightedAmount = totalWeightedAmount + (total.GetPublicExpenseUserWeightedAmount(no) + total.GetPublicExpenseTradingVolumeUserWeightedAmount(no))
                    Next
                    ' Example: own burden 10,000; totals add up to 9,000 and the subclass adds
                    ' 1,500, so 10,500 exceeds the limit. Equal amounts produce no message.
                    totalWeightedAmount = totalWeightedAmount + GetPublicExpenseWeightedAmount(no)

                    If totalWeightedAmount > basicInvoice.GetOwnBurdenAmount(no) Then
                        If Not msg.Equals(String.Empty) Then
                            msg = msg & System.Environment.NewLine
                        End If
                        ' The format "###,###,##0" writes 10000 as "10,000" and still writes 0 as
                        ' "0"; each over-limit slot adds one line.
                        msg = msg & "公費" & CInt(no) & "の本人負担額合計が、" & basicInvoice.GetOwnBurdenAmount(no).ToString("###,###,##0") & "円を超えています。"
                    ElseIf totalWeightedAmount < basicInvoice.GetOwnBurdenAmount(no) Then
                        If Not msg2.Equals(String.Empty) Then
                            msg2 = msg2 & System.Environment.NewLine
                        End If
                        msg2 = msg2 & "公費" & CInt(no) & "の本人負担額合計が、" & basicInvoice.GetOwnBurdenAmount(no).ToString("###,###,##0") & "円に達していません。"
                    End If
                Next

                ' Any over-limit slot raises a BusinessException prefixed with WK0027, and the
                ' under-limit messages are then discarded.
                If Not msg.Equals(String.Empty) Then
                    msg = msg & Environment.NewLine & "集計情報、又は特定入所者介護サービス費等情報の公費本人負担額を修正してください。"

                    msg = "[WK0027]" & Environment.NewLine & msg
                    Throw New BusinessException(msg, New Exception)
                End If

                ' Under-limit slots alone raise an InvoiceException prefixed with QK0001, whose
                ' text ends by asking whether to save anyway.
                If Not msg2.Equals(String.Empty) Then
                    msg2 = msg2 & Environment.NewLine & "このまま保存してよろしいですか？"

                    msg2 = "[QK0001]" & Environment.NewLine & msg2
                    Throw New InvoiceException(msg2, New Exception)
                End If

            Catch invEx As InvoiceException
                Throw invEx
            Catch bizEx As BusinessException
                Throw bizEx
            End Try
        End Sub


        ''' <summary>
        ''' Builds a fresh TotalCollection from every current total. It copies law numbers for all
        ''' slots, including empty ones, and sums insurance and public expense figures per slot.
        ''' </summary>
        Public Function GetTotalCollection() As TotalCollection Implements IStyleInvoice.GetTotalCollection

            Dim result As TotalCollection = New TotalCollection

            Dim totalList As IList = GetTotalInfoList()

            Dim publicExpenseNum As Short = DetailInfo.PublicExpenseMaxCount
            For no As Short = 1 To publicExpenseNum
                result.SetLawNo(basicInvoice.GetLawNo(no), no)
            Next

            For Each total As TotalInfo In totalList
                result.SetUnitNumberTotal(result.GetUnitNumberTotal() + total.GetTotalUnitage)
                result.SetAmountClaimed(result.GetAmountClaimed() + total.GetInsuranceAmountClaimed)
                result.SetUserWeightedAmount(result.GetUserWeightedAmount() + total.GetInsuranceUserWeightedAmount)
                ' The cost amount is floored for each total before summing. For example, 1,234
                ' units at unit price 1,072 gives 1,322,848 / 100 = 13,228.48, which adds 13,228.
                result.SetCostAmountTotal(result.GetCostAmountTotal() + CLng(Math.Floor(total.GetTotalUnitage * total.GetUnitPrice() / 100)))

                ' The trading volume unit number total is accumulated from
                ' GetInsuranceTradingVolumeUnitPrice.
                result.SetTradingVolumeUnitNumberTotal(result.GetTradingVolumeUnitNumberTotal() + total.GetInsuranceTradingVolumeUnitPrice)
                result.SetTradingVolumeAmountClaimed(result.GetTradingVolumeAmountClaimed() + total.GetInsuranceTradingVolumeAmountClaimed)
                result.SetTradingVolumeUserWeightedAmount(result.GetTradingVolumeUserWeightedAmount() + total.GetInsuranceTradingVolumeUserWeightedAmount)

                For no As Short = 1 To DetailInfo.PublicExpenseMaxCount
                    result.SetPublicExpenseUnitNumberTotal(result.GetPublicExpenseUnitNumberTotal(no) + total.GetPublicExpenseUnitPrice(no), no)
                    result.SetPublicExpenseAmountClaimed(result.GetPublicExpenseAmountClaimed(no) + total.GetPublicExpenseAmountClaimed(no), no)
                    result.SetPublicExpenseUserWeightedAmount(result.GetPublicExpenseUserWeightedAmount(no) + total.GetPublicExpenseUserWeightedAmount(no), no)
                    result.SetTradingVolumePublicExpenseUnitNumberTotal(result.GetTradingVolumePublicExpenseUnitNumberTotal(no) + total.GetPublicExpenseTradingVolumeUnitPrice(no), no)
                    result.SetTradingVolumePublicExpenseAmountClaimed(result.GetTradingVolumePublicExpenseAmountClaimed(no) + total.GetPublicExpenseTradingVolumeAmountClaimed(no), no)
                    result.SetTradingVolumePublicExpensePersonUserWeightedAmount(result.GetTradingVolumePublicExpensePersonUserWeightedAmount(no) + total.GetPublicExpenseTradingVolumeUserWeightedAmount(no), no)

                Next
            Next

            ' The subclass first computes option amounts into the result and only then copies its
            ' option data in; both receive the collection ByRef.
            CalcOptionAmountClaimed(result)

            SetOptionInTotalCollection(result)

            Return result
        End Function

        ''' <summary>
        ''' Returns the invoice as CSV lines, each starting with the identification field, a record
        ''' kind code and the shared header from the basic record. The order is: the basic line with
        ''' totals, abstract lines for styles 29 to 31, detail lines, the subclass's trading volume
        ''' lines, total lines, the subclass's imprisoned person lines, and then reductions.
        ''' </summary>
        Public Function GetCSVData() As IList Implements IStyleInvoice.GetCSVData

            Dim csvList As IList = New ArrayList

            Dim clmkyouDouke As String = "0"
            Dim styleno As String = basicInvoice.GetStyleNo()
            ' Style "09" writes the fixed value "7195" as the identification field; every other
            ' style uses the number from IdentificationNoMaster.
            If styleno.Equals("09") Then
                clmkyouDouke = "1"
            End If

            Dim _identificationNo As String = ""

            'CSVファイルに請求共同支援センターを追加．
            If clmkyouDouke = "1" Then
                _identificationNo = CsvUtil.ToCSV("7195")
            Else
                _identificationNo = CsvUtil.ToCSV(IdentificationNoMaster.GetInstance.GetIdentificationNoFromStyleNo(basicInvoice.GetStyleNo(), Me.GetServiceYmm()).GetNo)
            End If

            Dim header As String = basicInvoice.GetCSVHeader

            Dim total As TotalCollection = GetTotalCollection()

            ' The first line combines the basic record's data with the collection from
            ' GetTotalCollection, so the option hooks run on every export.
            Dim content As String = _identificationNo & _
                                    CsvUtil.ToCSV(basicInvoice.GetRecordKindCode) & _
                                    header & _
                                    basicInvoice.GetCSVData & _
                                    total.GetCSVData(Nothing)

            csvList.Add(content)

            Dim con As String

            'PG_ID:19000 施設種別・データＳの出力
            If Me.basicInvoice.GetStyleNo.Equals("29") _
                    OrElse Me.basicInvoice.GetStyleNo.Equals("30") _
                        OrElse Me.basicInvoice.GetStyleNo.Equals("31") Then

                ' A DPC code line is tagged "01" and a user condition line "02", the same comment
                ' codes SaveStyleInvoice stores for them. Each line is written only when its value
                ' is non-empty, and basicAbstract must not be Nothing here.
                If Not String.IsNullOrEmpty(Me.basicAbstract.GetDPCCode) Then
                    con = _identificationNo & _
                          CsvUtil.ToCSV(Me.basicAbstract.GetRecordKindCode) & _
                          header & _
                          CsvUtil.ToCSV("01") & _
                          CsvUtil.ToEndCSV(Me.basicAbstract.GetDPCCode)

                    csvList.Add(con)
                End If

                If Not String.IsNullOrEmpty(Me.basicAbstract.GetUserCondition) Then
                    con = _identificationNo & _
                          CsvUtil.ToCSV(Me.basicAbstract.GetRecordKindCode) & _
                          header & _
                          CsvUtil.ToCSV("02") & _
                          CsvUtil.ToEndCSV(Me.basicAbstract.GetUserCondition)

                    csvList.Add(con)
                End If
            End If    'PG_ID:19000

            Dim detailList As IList = Me.detailInvoice.GetDetailList()

            For Each detail As DetailInfo In detailList
                ' Each detail writes its own record kind code, and its data is formatted with the
                ' service month and the literal "7111".
                content = _identificationNo & _
                          CsvUtil.ToCSV(detail.GetRecordKindCode) & _
                          header & _
                          detail.GetCSVData(basicInvoice.GetServiceYmm, "7111")

                csvList.Add(content)
            Next

            '交通費
            SetTradingVolumeCSVData(csvList, _identificationNo, header)

            Dim totalList As IList = Me.detailInvoice.GetTotalList()

            ' Total lines are formatted with the same literal "7111" as the detail lines.
            For Each total1 As TotalInfo In totalList
                content = _identificationNo & _
                          CsvUtil.ToCSV(total1.GetRecordKindCode) & _
                          header & _
                          total1.GetCSVData("7111")

                csvList.Add(content)
            Next

            '拘束者数
            SetImprisonedPersonCSVData(csvList, _identificationNo, header)

            Dim reductionList As IList = Me.detailInvoice.GetReductionInfoInvoice.GetReductionList()

            ' Reductions whose user weighted total is zero or negative are left out of the export.
            For Each reduction As ReductionInfo In reductionList
                If (reduction.GetUserWeightedTotal > 0) Then
                    content = _identificationNo & _
                        CsvUtil.ToCSV(reduction.GetRecordKindCode) & _
                        header & _
                        reduction.GetCSVData()

                    csvList.Add(content)
                End If
            Next

            Return csvList
        End Function

        ''' <summary>
        ''' Validation runs on a new TotalInfoInvoice, and here the supplied basic record is used
        ''' rather than the held one. The local variable has the same name as the private field.
        ''' </summary>
        Public Sub CheckPublicExpenseCombination(ByVal basic As BasicInfo, ByVal totalUnitage As Long, ByVal pe1Unitage As Long, ByVal pe2Unitage As Long, ByVal pe3Unitage As Long, ByVal calcMode As Short) Implements IStyleInvoice.CheckPublicExpenseCombination

            Dim totalInvoice As TotalInfoInvoice = New TotalInfoInvoice()

            totalInvoice.CheckPublicExpenseCombination(basic, totalUnitage, pe1Unitage, pe2Unitage, pe3Unitage, calcMode)

        End Sub

        ''' <summary>
        ''' Writes all parts of the invoice in one transaction, in this order: basic, details,
        ''' totals, reductions, abstract by style, and then the subclass's SaveStyleType.
        ''' </summary>
        Private Sub SaveStyleInvoice()

            Dim con As IDbConnection = ConnectionFactory.GetOpenConnection()
            Dim tx As IDbTransaction = Nothing
            Try

                tx = con.BeginTransaction()
                Dim basicInvoiceDAO As IBasicInfoInvoiceDAO = InvoiceDAOFactory.GetBasicInfoInvoiceDAO()
                basicInvoiceDAO.InsertBasicInvoice(tx, basicInvoice)

                Dim detailInvoiceDAO As IDetailInfoInvoiceDAO = InvoiceDAOFactory.GetDetailInfoInvoiceDAO()
                detailInvoiceDAO.InsertDetailInvoice(tx, Me.detailInvoice, basicInvoice)

                Dim totalInvoiceDAO As ITotalInfoInvoiceDAO = InvoiceDAOFactory.GetTotalInfoInvoiceDAO()
                totalInvoiceDAO.InsertTotalInvoice(tx, Me.detailInvoice, basicInvoice)

                Dim reductionInvoiceDAO As IReductionInfoInvoiceDAO = InvoiceDAOFactory.GetReductionInfoInvoiceDAO()
                reductionInvoiceDAO.InsertReductionInvoice(tx, Me.detailInvoice, basicInvoice)

                Dim basicAbstractDAO As IBasicAbstractInfoInvoiceDAO = InvoiceDAOFactory.GetBasicAbstractInfoInvoiceDAO()
                ' Abstract handling depends on the style. Styles 29 and 30 store only the user
                ' condition, with code "02", or delete the abstract when it is empty. Style 31 may
                ' store two rows, and any other style leaves stored abstract rows untouched.
                Select Case basicInvoice.GetStyleNo
                    Case "29", "30"
                        If Not String.IsNullOrEmpty(basicAbstract.GetUserCondition) Then
                            basicAbstract.SetDescriptionValue(basicAbstract.GetUserCondition)
                            basicAbstract.SetCommentCode("02")
                            basicAbstractDAO.InsertBasicAbstractInfo(tx, basicAbstract, basicInvoice)
                        Else
                            basicAbstractDAO.DeleteBasicAbstractInfo(tx, basicInvoice)
                        End If
                    Case "31"
                        ' For style 31, existing abstract rows are deleted only when both the DPC
                        ' code and the user condition are empty.
                        If String.IsNullOrEmpty(basicAbstract.GetDPCCode) AndAlso String.IsNullOrEmpty(basicAbstract.GetUserCondition) Then
                            basicAbstractDAO.DeleteBasicAbstractInfo(tx, basicInvoice)
                        End If
                        ' The same basicAbstract object is reused for both rows, with its
                        ' description and code overwritten in turn. So the DPC row (code "01") is
                        ' written through InsertBasicAbstractInfo before the user condition row.
                        If Not String.IsNullOrEmpty(basicAbstract.GetDPCCode) Then
                            basicAbstract.SetDescriptionValue(basicAbstract.GetDPCCode)
                            basicAbstract.SetCommentCode("01")
                            basicAbstractDAO.InsertBasicAbstractInfo(tx, basicAbstract, basicInvoice)
                        End If
                        If Not String.IsNullOrEmpty(basicAbstract.GetUserCondition) Then
                            ' When a DPC row was already inserted, the user condition row (code
                            ' "02") goes through InsertOnlyBasicAbstractInfo, which is not given
                            ' basicInvoice. Otherwise it takes the same insert path as the DPC
                            ' row.
                            If Not String.IsNullOrEmpty(basicAbstract.GetDPCCode) Then
                                basicAbstract.SetDescriptionValue(basicAbstract.GetUserCondition)
                                basicAbstract.SetCommentCode("02")
                                basicAbstractDAO.InsertOnlyBasicAbstractInfo(tx, basicAbstract)
                            Else
                                basicAbstract.SetDescriptionValue(basicAbstract.GetUserCondition)
                                basicAbstract.SetCommentCode("02")
                                basicAbstractDAO.InsertBasicAbstractInfo(tx, basicAbstract, basicInvoice)
                            End If
                        End If
                End Select

                ' The subclass's inserts share the transaction, so a failure there also undoes the
                ' base inserts above.
                SaveStyleType(tx)
                tx.Commit()
            Catch daoEx As DAOException
                tx.Rollback()
                Throw daoEx
            Catch ex As Exception
                tx.Rollback()
                Util.Logger.LogUtil.WriteLog(ex, Me)
                Throw New BusinessException(Resource.UIMessageResource.GetInstance().GetUIMessage("EKB001").GetMessage, ex)
            Finally
                If con IsNot Nothing Then
                    con.Close()
                End If
            End Try
        End Sub

        ''' <summary>
        ''' Fills the new invoice from the copy source. It loads the basic record in place,
        ''' re-resolves each copied detail's service for the current month, recomputes units, and
        ''' then loads the copied abstract.
        ''' </summary>
        Private Sub CopyStyleInvoice()

            Dim con As IDbConnection = ConnectionFactory.GetOpenConnection()
            Try

                Dim basicInvoiceDAO As IBasicInfoInvoiceDAO = InvoiceDAOFactory.GetBasicInfoInvoiceDAO()
                ' FindCopyBasicInvoice receives the existing basicInvoice and returns nothing, so
                ' the copied values land in the object created by the constructor.
                basicInvoiceDAO.FindCopyBasicInvoice(con, basicInvoice, copySource)

                Dim detailInvoiceDAO As IDetailInfoInvoiceDAO = InvoiceDAOFactory.GetDetailInfoInvoiceDAO()
                Dim detailList As IList = detailInvoiceDAO.FindCopyDetailInvoice(con, basicInvoice, copySource)

                For Each detail As DetailInfo In detailList
                    Dim careSvc As CareService = Nothing

                    ' For style 27, the insurer code is the detail's address unless that address
                    ' is empty or "000000", in which case the basic insurance number is used.
                    If "27".Equals(basicInvoice.GetStyleNo) Then
                        Dim entMaster As EnterpriseServiceMaster = EnterpriseServiceMaster.GetInstance
                        Dim usehokensyaCd As String = ""
                        If String.IsNullOrEmpty(detail.GetUserAddress) OrElse "000000".Equals(detail.GetUserAddress) Then
                            usehokensyaCd = basicInvoice.GetInsuranceNo.ToString()
                        Else
                            usehokensyaCd = detail.GetUserAddress.ToString()
                        End If
                        ' With address "000000", the service is looked up directly. Otherwise it
                        ' is looked up only if the user's residence list for the month has an
                        ' entry whose SSHokensyaCD equals the detail address; with no match,
                        ' careSvc stays Nothing and the row is skipped.
                        If "000000".Equals(detail.GetUserAddress) Then
                            careSvc = entMaster.GetEnterpriseService(detail.GetServiceKindCode, detail.GetServiceItemCode, Me.basicInvoice.GetServiceYmm, usehokensyaCd)
                        Else
                            Dim jusyochiList As IList = GetBasicInfo.GetUser.GetUserJusyochiInfoList(Me.basicInvoice.GetServiceYmm)
                            Dim uselist As IList = New ArrayList
                            For Each jusyochi As UserJusyochi In jusyochiList
                                '「訪問介護」や「介護予防訪問介護」の場合、ユーザーマスター内の保険者以外は介護保健
                                'サービス事業者となる。
                                If jusyochi.GetSSHokensyaCD.Equals(detail.GetUserAddress) Then
                                    careSvc = entMaster.GetEnterpriseService(detail.GetServiceKindCode, detail.GetServiceItemCode, Me.basicInvoice.GetServiceYmm, usehokensyaCd)
                                    Exit For
                                End If
                            Next
                        End If

                    Else
                        Dim svcMaster As ServiceMaster = ServiceMaster.GetInstance

                        ' Styles 03 and 14 apply the same address rule through the invoice care
                        ' service master; every other style looks the service up directly.
                        If "03".Equals(basicInvoice.GetStyleNo) OrElse "14".Equals(basicInvoice.GetStyleNo) Then
                            If "000000".Equals(detail.GetUserAddress) Then
                                careSvc = svcMaster.GetInvoiceCareService(detail.GetServiceKindCode, detail.GetServiceItemCode, Me.basicInvoice.GetServiceYmm)
                            Else
                                Dim jusyochiList As IList = GetBasicInfo.GetUser.GetUserJusyochiInfoList(Me.basicInvoice.GetServiceYmm)
                                Dim uselist As IList = New ArrayList
                                For Each jusyochi As UserJusyochi In jusyochiList
                                    '「訪問介護」や「介護予防訪問介護」の場合、ユーザーマスター内の保険者以外は介護保健
                                    'サービス事業者となる。
                                    If jusyochi.GetSSHokensyaCD.Equals(detail.GetUserAddress) Then
                                        careSvc = svcMaster.GetInvoiceCareService(detail.GetServiceKindCode, detail.GetServiceItemCode, Me.basicInvoice.GetServiceYmm)
                                        Exit For
                                    End If
                                Next
                            End If
                        Else
                            careSvc = svcMaster.GetInvoiceCareService(detail.GetServiceKindCode, detail.GetServiceItemCode, Me.basicInvoice.GetServiceYmm)
                        End If
                    End If

                    ' A copied row is kept only when both its care service and an office service
                    ' for its kind, month and style exist; other rows are skipped without an
                    ' error.
                    Dim offiecService As OfficeService = basicInvoice.GetOffice().GetOfficeService(detail.GetServiceKindCode, basicInvoice.GetServiceYmm, basicInvoice.GetStyleNo)
                    If careSvc IsNot Nothing AndAlso offiecService IsNot Nothing Then
                        detail.SetCareService(careSvc)

                        ' [特定]傷病類型以外のデータのみ設定する
                        If Not detail.GetCareService.IsSyoguksn AndAlso
                            Not detail.GetCareService.IsTokuteiSyoguksn AndAlso
                            Not detail.GetCareService.IsBaseupSienKsn Then

                            ' Kinds 17, 81 and 67 keep their copied unit values. Other kinds get
                            ' the synthetic unit recomputed unless their external service kind
                            ' code is 17 or 67. For example, a unit of 250 with a service count of
                            ' 4 gives a service unitage of 1,000.
                            Select Case detail.GetServiceKindCode()
                                Case "17", "81", "67"
                                    ''居宅介護支援事業所、健康管理費
                                    ' 何もしない

                                Case Else
                                    ''左記以外のサービス
                                    If Not "17".Equals(detail.GetCareService.GetControlConfiguration.GetExternalServiceKindCode()) AndAlso
                                        Not "67".Equals(detail.GetCareService.GetControlConfiguration.GetExternalServiceKindCode()) Then
                                        detail.SetUnitage(detailInvoice.GetSyntheticUnit(careSvc, basicInvoice))
                                        detail.SetServiceUnitage(detail.GetUnitage * detail.GetServiceCount)
                                    End If

                            End Select

                            ' Runs after the unit recalculation and before the benefit rate or
                            ' user cost is set on the row.
                            detailInvoice.ModifyCopyRecapitulation(basicInvoice, detail)

                            ' Kinds A4, A8, AA, AC and AE take the user cost from the enterprise
                            ' service. Kinds A3, A7, A9, AB and AD take its benefit rate, and the
                            ' DirectCast needs careSvc to be an EnterpriseService. All other kinds
                            ' use the basic record's insurance benefit rate.
                            Select Case detail.GetServiceKindCode()
                                Case "A4", "A8", "AA", "AC", "AE"

                                    detail.SetUserCost(DirectCast(careSvc, EnterpriseService).GetUserWeightedAmount())

                                Case "A3", "A7", "A9", "AB", "AD"
                                    detail.SetBenefitRate(CInt(DirectCast(careSvc, EnterpriseService).GetBenefitRate()))
                                Case Else
                                    detail.SetBenefitRate(CInt(GetBasicInfo().GetInsureBenefitRate()))
                            End Select


                            ' Only non-syoguksn, non-tokutei and non-baseup rows reach here, so
                            ' those categories are never copied.
                            detailInvoice.AddDetailNoCheck(detail)
                        End If
                    End If
                Next

                Dim basicAbstractDAO As IBasicAbstractInfoInvoiceDAO = InvoiceDAOFactory.GetBasicAbstractInfoInvoiceDAO()
                basicAbstract = basicAbstractDAO.FindCopyBasicAbstractInfo(con, basicInvoice, copySource)
            Catch ex As Exception
                Util.Logger.LogUtil.WriteLog(ex, Me)
                Throw New BusinessException(Resource.UIMessageResource.GetInstance().GetUIMessage("EKB001").GetMessage, ex)
            Finally
                If con IsNot Nothing Then
                    con.Close()
                End If
            End Try
        End Sub
        Public Function GetPrintDetailInfoList() As IList Implements IStyleInvoice.GetPrintDetailInfoList
            Return detailInvoice.GetPrintDetailInfoList()
        End Function
        Public Function GetResidenceDetailInfoList() As IList Implements IStyleInvoice.GetResidenceDetailInfoList
            Return detailInvoice.GetResidenceList()
        End Function

        ''' <summary>
        ''' SO勘定書合計情報を更新する。
        ''' </summary>
        ''' <param name="total">[IN]勘定書合計情報</param>
        ''' <remarks></remarks>
        Public Sub UpdateSOTotalInfo(ByVal total As TotalInfo) Implements IStyleInvoice.UpdateSOTotalInfo
            ' Forwards the total to detailInvoice's UpdateSOTotal without the basic record.
            detailInvoice.UpdateSOTotal(total)
        End Sub

        ''' <summary>
        ''' SO算出処理を行う。
        ''' </summary>
        ''' <param name="total">[IN]勘定書合計情報</param>
        ''' <param name="syoguksn">[IN]傷病区分名</param>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Function CalcTotalInfoFixed(ByVal total As TotalInfo, ByVal syoguksn As DetailInfo) As TotalInfo Implements IStyleInvoice.CalcTotalInfoFixed
            ' Uses a new TotalInfoInvoice on each call, passing the held basic record, a fixed
            ' zero and the total's own service kind code. The details held in detailInvoice are
            ' not touched.
            Dim totalInvoice As ITotalInfoInvoice = New TotalInfoInvoice()
            Return totalInvoice.CalcTotalFixed(total, Me.basicInvoice, 0, syoguksn, total.GetServiceKindCode)
        End Function

        ''' <summary>
        ''' 基本摘要情報を取得する。
        ''' </summary>
        ''' <returns>基本摘要情報</returns>
        Public Function GetBasicAbstractInfo() As BasicAbstractInfo Implements IStyleInvoice.GetBasicAbstractInfo
            ' Returns the result of Clone, so callers must pass their edits back through
            ' SetBasicAbstractInfo.
            Return DirectCast(Me.basicAbstract.Clone(), BasicAbstractInfo)
        End Function

        ''' <summary>
        ''' 基本摘要情報を設定する。
        ''' </summary>
        ''' <param name="basic">基本摘要情報</param>
        Public Sub SetBasicAbstractInfo(ByVal basic As BasicAbstractInfo) Implements IStyleInvoice.SetBasicAbstractInfo
            Me.basicAbstract = DirectCast(basic.Clone(), BasicAbstractInfo)
        End Sub

        ''' <summary>
        ''' 基本摘要情報を削除する。
        ''' </summary>
        Public Sub RemoveBasicAbstractInfo() Implements IStyleInvoice.RemoveBasicAbstractInfo
            ' Replaced with an empty instance rather than Nothing, so saving and CSV export can
            ' still read its DPC code and user condition.
            Me.basicAbstract = New BasicAbstractInfo()
        End Sub

        Public Sub SetSecondTimeFlag(ByVal secondTimeFlag As Boolean) Implements IStyleInvoice.SetSecondTimeFlag
            ' Sets the flag on the held basic record directly, not through a Clone.
            Me.basicInvoice.SetSecondTimeFlag(secondTimeFlag)
        End Sub
        '1項用
        Public MustOverride Function CreateReductionInfo() As IList Implements IStyleInvoice.CreateReductionInfo
        '9項用
        Protected MustOverride Sub CalcStyleType()
        ''' <summary>
        ''' Called inside the save transaction after every base insert and before the commit; an
        ''' exception here rolls everything back.
        ''' </summary>
        Protected MustOverride Sub SaveStyleType(ByVal tx As IDbTransaction)
        ''' <summary>
        ''' Called inside the delete transaction after the five base deletes and before the commit.
        ''' </summary>
        Protected MustOverride Sub DeleteStyleType(ByVal tx As IDbTransaction)

        ''' <summary>
        ''' Called by RemoveAllTotalInfo right after the totals are cleared.
        ''' </summary>
        Protected MustOverride Sub RemoveOption()

        ''' <summary>
        ''' Called last in GetTotalCollection, after CalcOptionAmountClaimed has run on the same
        ''' collection.
        ''' </summary>
        Protected MustOverride Sub SetOptionInTotalCollection(ByRef total As TotalCollection)

        ''' <summary>
        ''' Appends lines to the CSV list; it is given the identification field and the shared
        ''' header, and runs between the detail lines and the total lines.
        ''' </summary>
        Protected MustOverride Sub SetTradingVolumeCSVData(ByRef list As IList, ByVal no As String, ByVal header As String)

        ''' <summary>
        ''' Appends lines after all total lines and before the reduction lines, using the same
        ''' identification field and header.
        ''' </summary>
        Protected MustOverride Sub SetImprisonedPersonCSVData(ByRef list As IList, ByVal no As String, ByVal header As String)

        'オプションの「公費を設定する」指定なし
        Protected MustOverride Function CheckOptionUsePublicExpense(ByVal lawNo As Short) As Boolean

        '公費単位数、オプション単位数に設定された単位数を請求限度額按分率,請求割合を乗じ本人負担額に加算する
        Protected MustOverride Function GetPublicExpenseWeightedAmount(ByVal lawNo As Short) As Long

        ''' <summary>
        ''' Adds option amounts into the collection during GetTotalCollection, after all totals have
        ''' been summed.
        ''' </summary>
        Protected MustOverride Sub CalcOptionAmountClaimed(ByRef totalData As TotalCollection)

    End Class
End Namespace
