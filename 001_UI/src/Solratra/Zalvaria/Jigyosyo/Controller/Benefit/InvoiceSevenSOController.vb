Imports Solratra.Zalvaria.Jigyosyo.Business.Benefit
Imports Solratra.Zalvaria.Jigyosyo.Business.Benefit.TO
Imports Solratra.Zalvaria.Jigyosyo.Business.Invoice.TO
Imports Solratra.Zalvaria.Jigyosyo.Business.Ledger.MOffice
Imports Solratra.Zalvaria.Jigyosyo.Business.Ledger.MOffice.TO
Imports Solratra.Zalvaria.Jigyosyo.Business.Ledger.MUser.TO
Imports Solratra.Zalvaria.Jigyosyo.Business.Master
Imports Solratra.Zalvaria.Jigyosyo.Business.Master.TO
Imports Solratra.Zalvaria.Jigyosyo.Business.Sender
Imports Solratra.Zalvaria.Jigyosyo.Business.Sender.TO

Namespace Solratra.Zalvaria.Jigyosyo.Controller.Benefit
    ''' <summary>
    ''' 様式第七の三（介護予防ケアマネジメント費の請求書、様式番号28）画面のコントローラ。
    ''' 請求書は請求書のテーブルに保存され、請求年は業務コード7113。
    ''' </summary>
    Public Class InvoiceSevenSOController

        ''' <summary>様式番号</summary>
        Public Const STYLE_NO As String = "28"

        ''' <summary>介護予防ケアマネジメントのサービス種類コード</summary>
        Public Const SERVICE_KIND_SO As String = "AF"

        ''' <summary>業務コード</summary>
        Private Const CLAIM_CODE As String = "7113"

        ''' <summary>住所地特例でない場合の保険者番号</summary>
        Private Const NO_USER_ADDRESS As String = "000000"

        Public Sub New()
        End Sub

        ''' <summary>
        ''' ログイン事業所が提供年月に介護予防ケアマネジメントを行うか
        ''' </summary>
        Public Function HasOfficeService(ByVal serviceMonth As String) As Boolean
            ' True only when the login office has service kind "AF" registered for the service
            ' month.
            Return OfficeLedger.GetInstance.GetLoginOffice.GetOfficeService(SERVICE_KIND_SO, serviceMonth) IsNot Nothing
        End Function

        ''' <summary>
        ''' 作成対象の利用者（InvoiceSevenSOCreationUser）の一覧を取得する
        ''' </summary>
        Public Function GetCreationUserList(ByVal serviceMonth As String) As IList
            ' Each call builds a new InvoiceSevenSOCreationInfoList; no list is kept by the
            ' controller.
            Return New InvoiceSevenSOCreationInfoList().GetCreationUserList(serviceMonth)
        End Function

        ''' <summary>
        ''' 提供年月に有効な介護予防ケアマネジメントのサービス（InvoiceSevenSOConditions）の一覧を取得する
        ''' </summary>
        Public Function GetConditions(ByVal serviceMonth As String) As IList
            Return New InvoiceSevenSOCreationInfoList().GetConditionSO(serviceMonth)
        End Function

        ''' <summary>
        ''' 提供年月の作成済の請求書の一覧を取得する
        ''' </summary>
        ''' <param name="transmitted">送付ファイル作成済の請求年のものならTrue、未送信のものならFalse</param>
        ''' <returns>InvoiceSevenSOResult（提供年月、請求年月順番号、様式番号、被保険者番号、保険者番号）のリスト</returns>
        Public Function GetInvoices(ByVal serviceMonth As String, ByVal transmitted As Boolean) As IList
            Dim office As Office = OfficeLedger.GetInstance.GetLoginOffice
            Dim claimYears As IList
            ' Transmitted claim years are fetched without a business code, untransmitted ones with
            ' code 7113; the loop below checks the code in both cases.
            If transmitted Then
                claimYears = ClaimYearInfo.GetInstance.GetTransmissions(office)
            Else
                claimYears = ClaimYearInfo.GetInstance.GetUntransmissions(office, CLAIM_CODE)
            End If

            Dim result As New ArrayList
            ' With no claim years the result is an empty list rather than Nothing.
            If claimYears Is Nothing Then
                Return result
            End If
            For Each claimYear As ClaimYear In claimYears
                ' Claim years of another business code or service month are skipped.
                If Not claimYear.GetExchangeInfoIdentificationNo.Equals(CLAIM_CODE) _
                   OrElse Not claimYear.GetServiceMonth.Equals(serviceMonth) Then
                    Continue For
                End If
                ' Only basic info of style "28" is kept; each becomes an InvoiceSevenSOResult key
                ' whose sequence number is taken from the claim year, and GetConsults,
                ' GetBenefitRates, GetStyle and DeleteStyle take these keys.
                For Each basic As BasicInfo In ClaimYearInfo.GetInstance.GetClaimYearInvoiceBasicInfoList(claimYear)
                    If basic.GetStyleNo.Equals(STYLE_NO) Then
                        Dim info As New InvoiceSevenSOResult
                        info.SetServiceMonth(serviceMonth)
                        info.SetInvoiceYmmSeqNo(claimYear.GetInvoiceYmmSeqNo)
                        info.SetStyleNo(STYLE_NO)
                        info.SetInsuredNo(basic.GetInsuredNo)
                        info.SetInsuranceNo(basic.GetInsuranceNo)
                        result.Add(info)
                    End If
                Next
            Next
            Return result
        End Function

        ''' <summary>
        ''' サービス種類・項目コードの介護予防ケアマネジメントのサービスを取得する（ない場合Nothing）。
        ''' 住所地特例の保険者、利用者の保険者、全国共通（000000）の順に探す。
        ''' </summary>
        Public Function GetEnterpriseService(ByVal kind As String, ByVal item As String, ByVal serviceMonth As String, _
                                             ByVal creationUser As InvoiceSevenSOCreationUser) As EnterpriseService
            Dim master As ServiceMaster = ServiceMaster.GetInstance
            Dim service As EnterpriseService = Nothing
            ' The search stops at the first hit: the special-address insurer number (only when
            ' set), then the user's insurance number, then "000000"; when all three miss, Nothing
            ' is returned and callers must not pass it to NewDetail.
            If Not String.IsNullOrEmpty(creationUser.GetHokensyaNo) Then
                service = master.GetEnterpriseService(kind, item, serviceMonth, creationUser.GetHokensyaNo)
            End If
            If service Is Nothing Then
                service = master.GetEnterpriseService(kind, item, serviceMonth, creationUser.GetInsuranceNo)
            End If
            If service Is Nothing Then
                service = master.GetEnterpriseService(kind, item, serviceMonth, NO_USER_ADDRESS)
            End If
            Return service
        End Function

        ''' <summary>
        ''' 明細を作る
        ''' </summary>
        ''' <param name="detailSeq">明細情報順番号</param>
        ''' <param name="service">サービス</param>
        ''' <param name="count">回数</param>
        ''' <param name="memo">摘要</param>
        Public Function NewDetail(ByVal detailSeq As Integer, ByVal service As EnterpriseService, ByVal count As Short, _
                                  ByVal memo As String, ByVal creationUser As InvoiceSevenSOCreationUser) As InvoiceSevenDetailInfoSOConsult
            ' service must not be Nothing; the same service object is stored both as the care
            ' service and as the enterprise service.
            Dim detail As New InvoiceSevenDetailInfoSOConsult
            detail.SetDetailSeq(detailSeq)
            detail.SetServiceKindCode(service.GetServiceKindCode)
            detail.SetServiceItemCode(service.GetServiceItemCode)
            detail.SetCareService(service)
            detail.SetEnterpriseService(service)
            detail.SetUnitage(service.GetUnitage)
            detail.SetServiceCount(count)
            ' Service units are unitage times count, for example 250 units × 2 = 500.
            detail.SetServiceUnitage(service.GetUnitage * count)
            detail.SetRecapitulation(memo)
            ' The user address is set only when the special-address insurer number exists;
            ' otherwise the detail keeps its default user address.
            If Not String.IsNullOrEmpty(creationUser.GetHokensyaNo) Then
                detail.SetUserAddress(creationUser.GetHokensyaNo)
            End If
            Return detail
        End Function

        ''' <summary>
        ''' 請求書を新規作成し、明細から集計を計算する
        ''' </summary>
        ''' <remarks>請求年月順番号は保存時に採番するので、ここでは0とする。</remarks>
        Public Function CreateStyle(ByVal serviceMonth As String, ByVal creationUser As InvoiceSevenSOCreationUser, _
                                    ByVal details As IList) As IStyleInvoiceSevenSO
            ' The sequence number is 0 until SaveStyle numbers it; creationUser is passed both as
            ' the creation user and, through GetUser, as the user.
            Dim style As IStyleInvoiceSevenSO = StyleInvoiceSevenSOFactory.GetBasicInfoInvoiceSevenSO( _
                serviceMonth, 0, STYLE_NO, creationUser, creationUser.GetUser)
            ' All details are added before any total is created, and every total is then
            ' calculated with Nothing as its second argument.
            For Each detail As DetailInfo In details
                style.AddDetailInfo(detail)
            Next
            For Each total As TotalInfo In style.CreateTotalInfo()
                style.CalcTotalInfo(total, Nothing)
            Next
            Return style
        End Function

        ''' <summary>
        ''' 新規の請求書を保存する（請求年（未送信）を採番する）
        ''' </summary>
        Public Sub SaveStyle(ByVal style As IStyleInvoiceSevenSO)
            Dim basic As BasicInfo = style.GetBasicInfo()
            ' A number is always requested here and nothing is deleted first, so this path suits
            ' only invoices created by CreateStyle, not updates of saved ones.
            Dim claimYear As ClaimYear = ClaimYearInfo.GetInstance.GetPossibleRegisterClaimNo( _
                CLAIM_CODE, style.GetServiceMonth(), OfficeLedger.GetInstance.GetLoginOffice)
            basic.SetInvoiceYmmSeqNo(claimYear.GetInvoiceYmmSeqNo)
            style.SetBasicInfo(basic)
            style.SaveStyle()
        End Sub

        ''' <summary>
        ''' 作成済の請求書の明細（InvoiceSevenSOConsult）を取得する
        ''' </summary>
        Public Function GetConsults(ByVal info As InvoiceSevenSOResult) As IList
            ' The key from GetInvoices selects which saved invoice's details are read.
            Return New InvoiceSevenSOCreationInfoList().GetCreationConsultList(info)
        End Function

        ''' <summary>
        ''' 作成済の請求書のサービス種類ごとの給付率・請求額（InvoiceSevenSOResult）を取得する
        ''' </summary>
        Public Function GetBenefitRates(ByVal info As InvoiceSevenSOResult) As IList
            Return New InvoiceSevenSOCreationInfoList().GetBenefitRates(info)
        End Function

        ''' <summary>
        ''' 作成済の請求書の明細の摘要を更新する
        ''' </summary>
        Public Sub UpdateConsults(ByVal consults As IList)
            Dim infoList As New InvoiceSevenSOCreationInfoList()
            ' Each consult is updated by its own call, in list order.
            For Each consult As InvoiceSevenSOConsult In consults
                infoList.UpdateCreationConsult(consult)
            Next
        End Sub

        ''' <summary>
        ''' 作成済の請求書を取得する（印刷用）
        ''' </summary>
        Public Function GetStyle(ByVal info As InvoiceSevenSOResult, ByVal user As User) As IStyleInvoiceSevenSO
            ' Built from the GetInvoices key and the user for printing; saving goes through
            ' CreateStyle and SaveStyle instead.
            Return StyleInvoiceSevenSOFactory.GetBasicInfoInvoiceSevenSO(info, user)
        End Function

        ''' <summary>
        ''' 作成済の請求書を削除する
        ''' </summary>
        Public Sub DeleteStyle(ByVal info As InvoiceSevenSOResult, ByVal user As User)
            ' Which rows are deleted is decided by info and user, not by the object's own state.
            Dim style As IStyleInvoiceSevenSO = New StyleInvoiceSevenSO()
            style.DeleteStyle(info, user)
        End Sub

    End Class
End Namespace
