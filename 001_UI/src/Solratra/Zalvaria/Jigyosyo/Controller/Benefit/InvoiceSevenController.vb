Imports Solratra.Zalvaria.Jigyosyo.Business.Benefit
Imports Solratra.Zalvaria.Jigyosyo.Business.Benefit.TO
Imports Solratra.Zalvaria.Jigyosyo.Business.Ledger.MOffice
Imports Solratra.Zalvaria.Jigyosyo.Business.Ledger.MOffice.TO
Imports Solratra.Zalvaria.Jigyosyo.Business.Master
Imports Solratra.Zalvaria.Jigyosyo.Business.Master.TO
Imports Solratra.Zalvaria.Jigyosyo.Business.Sender
Imports Solratra.Zalvaria.Jigyosyo.Business.Sender.TO

Namespace Solratra.Zalvaria.Jigyosyo.Controller.Benefit
    ''' <summary>
    ''' 様式第七・七の二（居宅介護支援・介護予防支援の給付費明細書）画面のコントローラ。
    ''' 2009年3月以前の提供年月は様式第七（IStyleInvoiceSeven、１請求書１行）、2009年4月以降は
    ''' サービス番号ごとの行を持つ IStyleInvoiceSeven2 で扱う。請求年は業務コード7111。
    ''' </summary>
    Public Class InvoiceSevenController

        ''' <summary>合計単位数・請求額を持つ行のサービス番号</summary>
        Public Const TOTAL_SERVICE_NO As String = "99"

        ''' <summary>様式番号（居宅介護支援）</summary>
        Public Const STYLE_NURSING As String = "12"

        ''' <summary>様式番号（介護予防支援）</summary>
        Public Const STYLE_PREVENTION As String = "24"

        ''' <summary>業務コード</summary>
        Private Const CLAIM_CODE As String = "7111"

        Public Sub New()
        End Sub

        ''' <summary>
        ''' サービス番号ごとの行で作成する提供年月か（2009年4月以降）
        ''' </summary>
        Public Function IsSeven2(ByVal serviceMonth As String) As Boolean
            ' CInt turns the YYYYMM string into a number, so the comparison is chronological:
            ' "200903" gives 200903, which is below 200904 and means the one-row style, while
            ' "200904" and later mean the per-service-number style; a non-numeric string raises
            ' InvalidCastException.
            Return CInt(serviceMonth) >= 200904
        End Function

        ''' <summary>
        ''' ログイン事業所が提供年月に作成できる様式番号の一覧を取得する
        ''' （サービス種類43があれば居宅介護支援、46があれば介護予防支援）
        ''' </summary>
        Public Function GetStyleNos(ByVal serviceMonth As String) As IList
            ' The same login office is checked for both styles, nursing first and prevention
            ' second, so the list holds zero, one or two style numbers in that order.
            Dim office As Office = OfficeLedger.GetInstance.GetLoginOffice
            Dim result As New ArrayList
            ' A style is offered only when the office has the matching service kind ("43" or "46")
            ' registered for the service month.
            If office.GetOfficeService(GetServiceKindCode(STYLE_NURSING), serviceMonth) IsNot Nothing Then
                result.Add(STYLE_NURSING)
            End If
            If office.GetOfficeService(GetServiceKindCode(STYLE_PREVENTION), serviceMonth) IsNot Nothing Then
                result.Add(STYLE_PREVENTION)
            End If
            Return result
        End Function

        ''' <summary>
        ''' 様式のサービス種類コード
        ''' </summary>
        Public Function GetServiceKindCode(ByVal styleNo As String) As String
            ' Any style number other than "12", including unknown ones, maps to "46".
            If styleNo.Equals(STYLE_NURSING) Then
                Return "43"
            End If
            Return "46"
        End Function

        ''' <summary>
        ''' 作成対象の利用者（InvoiceSevenCreationUser）の一覧を取得する
        ''' </summary>
        Public Function GetCreationUserList(ByVal serviceMonth As String, ByVal styleNo As String) As IList
            Dim infoList As New InvoiceSevenCreationInfoList()
            ' The service month alone decides which list method is used; the style number is
            ' passed through to both.
            If IsSeven2(serviceMonth) Then
                Return infoList.GetCreationUserList2(serviceMonth, styleNo)
            End If
            Return infoList.GetCreationUserList(serviceMonth, styleNo)
        End Function

        ''' <summary>
        ''' 提供年月・様式の作成済の請求書の一覧を取得する
        ''' </summary>
        ''' <param name="transmitted">送付ファイル作成済の請求年のものならTrue、未送信のものならFalse</param>
        ''' <returns>様式第七はInvoiceSevenBasicInfo、様式第七の二はサービス番号99のInvoiceSevenBasicInfo2のリスト
        ''' （送付ファイル作成済は新しい請求年月から）</returns>
        Public Function GetInvoices(ByVal serviceMonth As String, ByVal styleNo As String, ByVal transmitted As Boolean) As IList
            Dim office As Office = OfficeLedger.GetInstance.GetLoginOffice
            Dim claimYears As IList
            ' Transmitted claim years are fetched without a business code, while untransmitted
            ' ones are filtered by code 7111, which is why the loop below checks the code again.
            If transmitted Then
                claimYears = ClaimYearInfo.GetInstance.GetTransmissions(office)
            Else
                claimYears = ClaimYearInfo.GetInstance.GetUntransmissions(office, CLAIM_CODE)
            End If

            Dim result As New ArrayList
            ' With no claim years the result is an empty list, not Nothing.
            If claimYears Is Nothing Then
                Return result
            End If
            For Each claimYear As ClaimYear In claimYears
                ' Claim years of another business code or another service month are skipped, so
                ' only code 7111 for serviceMonth contributes invoices.
                If Not claimYear.GetExchangeInfoIdentificationNo.Equals(CLAIM_CODE) _
                   OrElse Not claimYear.GetServiceMonth.Equals(serviceMonth) Then
                    Continue For
                End If
                If IsSeven2(serviceMonth) Then
                    ' For the per-service-number style each invoice has several rows; keeping only
                    ' the chosen style's rows with service number 99 yields one entry per invoice.
                    For Each basic As InvoiceSevenBasicInfo2 In ClaimYearInfo.GetInstance.GetClaimYearInvoiceSevenInfoList2104(claimYear)
                        ' One row per invoice: the row with service number 99, as the sender counts them.
                        If basic.GetStyleNo.Equals(styleNo) AndAlso basic.GetServiceNo.Equals(TOTAL_SERVICE_NO) Then
                            result.Add(basic)
                        End If
                    Next
                Else
                    ' For the one-row style each basic info is one invoice, so filtering by style
                    ' number alone is enough.
                    For Each basic As InvoiceSevenBasicInfo In ClaimYearInfo.GetInstance.GetClaimYearInvoiceSevenInfoList(claimYear)
                        If basic.GetStyleNo.Equals(styleNo) Then
                            result.Add(basic)
                        End If
                    Next
                End If
            Next
            Return result
        End Function

        ''' <summary>
        ''' 請求書を新規作成する（担当介護支援専門員番号と摘要は作成対象者の保存済みの値）
        ''' </summary>
        ''' <returns>IStyleInvoiceSeven または IStyleInvoiceSeven2</returns>
        ''' <remarks>請求年月順番号は保存時に採番するので、ここでは0とする。</remarks>
        Public Function CreateStyle(ByVal serviceMonth As String, ByVal styleNo As String, ByVal creationUser As InvoiceSevenCreationUser) As Object
            ' The sequence number is 0 until SaveStyle numbers the invoice; the care manager
            ' number and remarks are copied from the creation user, and the count is set to 1,
            ' which the one-row style below has no field for.
            If IsSeven2(serviceMonth) Then
                Dim style2 As IStyleInvoiceSeven2 = StyleInvoiceSevenFactory.GetBasicInfoInvoiceSeven2(serviceMonth, 0, styleNo, creationUser.GetUser)
                Dim basic2 As InvoiceSevenBasicInfo2 = style2.GetInvoiceSevenBasicInfo()
                basic2.SetChargeCareManagerNumber(creationUser.GetChargeCareManagerNumber)
                basic2.SetRecapitulation(creationUser.GetRecapitulation)
                basic2.SetTimes(1)
                style2.SetInvoiceSevenBasicInfo(basic2)
                Return style2
            End If
            Dim style As IStyleInvoiceSeven = StyleInvoiceSevenFactory.GetBasicInfoInvoiceSeven(serviceMonth, 0, styleNo, creationUser.GetUser)
            Dim basic As InvoiceSevenBasicInfo = style.GetInvoiceSevenBasicInfo()
            basic.SetChargeCareManagerNumber(creationUser.GetChargeCareManagerNumber)
            basic.SetRecapitulation(creationUser.GetRecapitulation)
            style.SetInvoiceSevenBasicInfo(basic)
            Return style
        End Function

        ''' <summary>
        ''' 作成済の請求書を取得する
        ''' </summary>
        ''' <param name="basic">GetInvoicesの行</param>
        Public Function GetStyle(ByVal basic As Object) As Object
            ' The type of the row decides which factory method rebuilds the invoice; rows from
            ' GetInvoices are one of these two types, and any other object fails the cast in the
            ' second branch.
            If TypeOf basic Is InvoiceSevenBasicInfo2 Then
                Return StyleInvoiceSevenFactory.GetBasicInfoInvoiceSeven2(CType(basic, InvoiceSevenBasicInfo2))
            End If
            Return StyleInvoiceSevenFactory.GetBasicInfoInvoiceSeven(CType(basic, InvoiceSevenBasicInfo))
        End Function

        ''' <summary>
        ''' 様式第七の二の行（サービス番号99の行を先頭に）を取得する
        ''' </summary>
        Public Function GetRows(ByVal style As IStyleInvoiceSeven2) As IList
            ' Each row with service number 99 is inserted at the front while the others keep their
            ' order, so CalculateTotal can treat row 0 as the total row.
            Dim rows As New ArrayList
            For Each row As InvoiceSevenBasicInfo2 In style.GetInvoiceSevenInfoList()
                If row.GetServiceNo.Equals(TOTAL_SERVICE_NO) Then
                    rows.Insert(0, row)
                Else
                    rows.Add(row)
                End If
            Next
            Return rows
        End Function

        ''' <summary>
        ''' 様式第七の二の新しい行（合計の行と同じ請求書・利用者）を作る
        ''' </summary>
        Public Function NewRow(ByVal totalRow As InvoiceSevenBasicInfo2) As InvoiceSevenBasicInfo2
            ' The clone starts from the total row so the new row keeps that row's invoice keys and
            ' user, and only the amounts, service code and remarks are cleared; its service number
            ' is left as copied and is reassigned by CalculateTotal.
            Dim row As InvoiceSevenBasicInfo2 = CType(totalRow.Clone(), InvoiceSevenBasicInfo2)
            row.SetServiceCode(String.Empty)
            row.SetUnitage(0)
            row.SetTimes(1)
            row.SetServiceUnitage(0)
            row.SetServiceUnitageTotal(0)
            row.SetAmountClaimed(0)
            row.SetRecapitulation(String.Empty)
            Return row
        End Function

        ''' <summary>
        ''' サービスコードのサービスを取得する（ない場合Nothing）
        ''' </summary>
        Public Function GetCareService(ByVal serviceCode As String, ByVal serviceMonth As String) As CareService
            ' The service code is split after two characters into kind and item, for example
            ' "431111" into "43" and "1111"; a code shorter than two characters raises an
            ' exception from Substring.
            Return ServiceMaster.GetInstance.GetInvoiceCareService(serviceCode.Substring(0, 2), serviceCode.Substring(2), serviceMonth)
        End Function

        ''' <summary>
        ''' 様式第七の二の行の単位数・単位数単価・サービス単位数を計算する
        ''' </summary>
        Public Sub CalculateRow(ByVal row As InvoiceSevenBasicInfo2, ByVal careService As CareService)
            ' Unit price is set after unitage, and service units are computed last from the
            ' unitage just stored times the row's count, for example 1000 units × 1 time = 1000.
            row.SetUnitage(CalculationInvoiceSeven2.GetBaseServiceExpenseRateUnit(careService, row))
            row.SetUnitPrice(CalculationInvoiceSeven2.GetUnitPrice(row.GetServiceKindCode, row))
            row.SetServiceUnitage(row.GetUnitage * row.GetTimes)
        End Sub

        ''' <summary>
        ''' 様式第七の二の行にサービス番号を付け、先頭（サービス番号99）の行に合計単位数と請求額を設定する
        ''' </summary>
        Public Sub CalculateTotal(ByVal rows As IList)
            ' Needs at least one row, since row 0 is read after the loop; the sum includes every
            ' row's service units, row 0's as well.
            Dim total As Integer = 0
            For i As Integer = 0 To rows.Count - 1
                Dim row As InvoiceSevenBasicInfo2 = CType(rows(i), InvoiceSevenBasicInfo2)
                total += row.GetServiceUnitage
                ' Numbers are assigned by position, so the list must already be in GetRows order
                ' with the total row first; for rows of 1000, 300 and 200 units the numbers become
                ' "99", "01" and "02" and the total is 1500.
                If i = 0 Then
                    row.SetServiceNo(TOTAL_SERVICE_NO)
                Else
                    ' Format "00" gives "01" to "99"; other rows lose their total and claim
                    ' amount, so only row 0 carries them.
                    row.SetServiceNo(i.ToString("00"))
                    row.SetServiceUnitageTotal(0)
                    row.SetAmountClaimed(0)
                End If
            Next
            Dim totalRow As InvoiceSevenBasicInfo2 = CType(rows(0), InvoiceSevenBasicInfo2)
            totalRow.SetServiceUnitageTotal(total)
            ' The claim amount comes from the summed units and row 0's unit price, so row 0's unit
            ' price must already have been calculated by CalculateRow.
            totalRow.SetAmountClaimed(CalculationInvoiceSeven2.GetSyntheticUnit(total, totalRow.GetUnitPrice))
        End Sub

        ''' <summary>
        ''' 様式第七の単位数・単位数単価・請求額を計算する
        ''' </summary>
        Public Sub CalculateBasic(ByVal basic As InvoiceSevenBasicInfo, ByVal careService As CareService)
            ' Order matters: the claim amount is calculated from the unitage and unit price stored
            ' in the two lines before it.
            basic.SetUnitage(CalculationInvoiceSeven.GetBaseServiceExpenseRateUnit(careService, basic))
            basic.SetUnitPrice(CalculationInvoiceSeven.GetUnitPrice(careService, basic))
            basic.SetAmountClaimed(CalculationInvoiceSeven.GetSyntheticUnit(basic.GetUnitage, basic.GetUnitPrice))
        End Sub

        ''' <summary>
        ''' 請求書を保存する。保存済みの請求書は削除してから登録し直す。新規の場合は請求年（未送信）を採番する
        ''' </summary>
        ''' <param name="style">IStyleInvoiceSeven または IStyleInvoiceSeven2</param>
        ''' <param name="rows">保存する行（様式第七は基本情報１行）</param>
        ''' <param name="isNew">新規作成ならTrue</param>
        Public Sub SaveStyle(ByVal style As Object, ByVal rows As IList, ByVal isNew As Boolean)
            ' The style's runtime type decides the path; rows must match it, holding
            ' InvoiceSevenBasicInfo2 items for the per-service-number style and an
            ' InvoiceSevenBasicInfo in position 0 otherwise.
            If TypeOf style Is IStyleInvoiceSeven2 Then
                Dim style2 As IStyleInvoiceSeven2 = CType(style, IStyleInvoiceSeven2)
                If isNew Then
                    ' One sequence number is fetched per save and stamped on every row, so all
                    ' rows of the new invoice share the same claim-year number.
                    Dim seqNo As Integer = GetPossibleRegisterClaimNo(style2.GetServiceMonth())
                    For Each row As InvoiceSevenBasicInfo2 In rows
                        row.SetInvoiceYmmSeqNo(seqNo)
                    Next
                Else
                    ' SaveStyle only inserts, so the rows loaded when the invoice was opened go first.
                    style2.DeleteStyle()
                End If
                ' Every row, the total row included, is saved separately in list order.
                For Each row As InvoiceSevenBasicInfo2 In rows
                    style2.SaveStyle(row)
                Next
            Else
                Dim style1 As IStyleInvoiceSeven = CType(style, IStyleInvoiceSeven)
                ' Only rows(0) is used for the one-row style; any further items are ignored.
                Dim basic As InvoiceSevenBasicInfo = CType(rows(0), InvoiceSevenBasicInfo)
                If isNew Then
                    basic.SetInvoiceYmmSeqNo(GetPossibleRegisterClaimNo(style1.GetServiceMonth()))
                Else
                    ' An existing invoice is deleted and saved again, the same delete-then-insert
                    ' order as the per-service-number path.
                    style1.DeleteStyle()
                End If
                style1.SetInvoiceSevenBasicInfo(basic)
                style1.SaveStyle()
            End If
        End Sub

        ''' <summary>
        ''' 提供年月の請求年（未送信）の請求年月順番号を取得する（ない場合は作成する）
        ''' </summary>
        Private Function GetPossibleRegisterClaimNo(ByVal serviceMonth As String) As Integer
            ' Returns the claim year for code 7111, the service month and the login office; per
            ' the summary it is created when missing.
            Dim claimYear As ClaimYear = ClaimYearInfo.GetInstance.GetPossibleRegisterClaimNo( _
                CLAIM_CODE, serviceMonth, OfficeLedger.GetInstance.GetLoginOffice)
            Return claimYear.GetInvoiceYmmSeqNo
        End Function

        ''' <summary>
        ''' 請求書を削除する
        ''' </summary>
        ''' <param name="basic">GetInvoicesの行</param>
        Public Sub DeleteStyle(ByVal basic As Object)
            ' The invoice is rebuilt from the row first, so the row must come from GetInvoices and
            ' carry the keys that pick what is deleted.
            Dim style As Object = GetStyle(basic)
            If TypeOf style Is IStyleInvoiceSeven2 Then
                CType(style, IStyleInvoiceSeven2).DeleteStyle()
            Else
                CType(style, IStyleInvoiceSeven).DeleteStyle()
            End If
        End Sub

    End Class
End Namespace
