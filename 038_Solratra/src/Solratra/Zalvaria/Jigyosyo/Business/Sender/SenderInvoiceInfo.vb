' Assembles, for one claim year, the keyed invoice and invoice-seven style objects, the CSV rows
' to transmit and two sets of totals, all stored in fields inherited from the base class. The
' constructor does all of this work: each loaded record is wrapped in a style object and keyed,
' then passed to a breakdown aggregator (invoiceInfoList, one InvoiceInfo per key) and a
' grand-total aggregator (iAndI7Info), and then its CSV rows are appended. Invoice-seven records
' come from one of two loaders chosen by service month, and each loader has its own aggregator
' overloads. The aggregators take an existing entry out, add to it and put it back under the same
' key.
Option Strict Off
Imports Solratra.Zalvaria.Jigyosyo.Business.Invoice.TO
Imports Solratra.Zalvaria.Jigyosyo.Business.Benefit.TO
Imports Solratra.Zalvaria.Jigyosyo.Business.Invoice
Imports Solratra.Zalvaria.Jigyosyo.Business.Benefit
Imports Solratra.Zalvaria.Jigyosyo.Business.Sender.TO
Imports System.text

Namespace Solratra.Zalvaria.Jigyosyo.Business.Sender

	Public Class SenderInvoiceInfo : Inherits AbstractSenderInvoiceInfo

		Public Sub New(ByVal claimYear As ClaimYear)
			Me.claimYear = claimYear

			'請求情報(5,7のみ)を取得するよう変更
			'「療養費第11号別表9請求」において、療養費の情報のみの「請求データ」でも作成できるように変更したので、
			'調剤報酬、柔整でも続柄表示看護費の分類情報が必要になったため、「請求明細データ」が全てを取得するように変更した。
			Dim invoiceBasicInfoList As IList = ClaimYearInfo.GetInstance().GetClaimYearInvoiceBasicInfoList(claimYear)

			Dim publicExpenses As IList
			Dim basic As BasicInfo
			Dim creation As CreationInfo
			Dim key As StringBuilder
			Dim styleInvoice As IStyleInvoice

			For Each basic In invoiceBasicInfoList
				' Style numbers "28" and "27" are dropped entirely: they get no style object, key,
				' totals or CSV rows.
				If basic.GetStyleNo() <> "28" AndAlso basic.GetStyleNo() <> "27" Then

					creation = New CreationInfo
					creation.SetServiceYmd(basic.GetServiceYmm())
					creation.SetStyleNo(basic.GetStyleNo())
					creation.SetClaimYmmSeqNo(basic.GetInvoiceYmmSeqNo())
					styleInvoice = StyleInvoiceFactory.GetBasicInfoInvoice(creation, basic.GetUser())

					key = New StringBuilder
					key.Append(basic.GetServiceYmm())
					key.Append(basic.GetStyleNo())
					key.Append(basic.GetInsuredNo())
					key.Append(basic.GetInsuranceNo())
					' The key joins the service month, style number, insured number, insurance
					' number and the sequence number padded to ten digits, so sequence 42 adds
					' "0000000042" and the tail of the key always has a fixed width.
					key.Append(basic.GetInvoiceYmmSeqNo().ToString("0000000000"))

					invoiceStyleList.Add(key.ToString, styleInvoice)

					'続柄表示看護費に関する情報を設定する
					SetInvoiceStyleToInvoiceInfoListInfo(styleInvoice)
					SetInvoiceStyleToInvoiceAndInvoiceSevenInfo(styleInvoice)

					' All invoice rows go into invoiceAndInvoiceSevenCSVList before any
					' invoice-seven row, in load order.
					For Each row As String In styleInvoice.GetCSVData()
						Me.invoiceAndInvoiceSevenCSVList.Add(row)
					Next
				End If
			Next

			' Adds the size of invoiceStyleList after the loop, which equals the number of records
			' that passed the style filter when the list started empty.
			iAndI7Info.AddCount(invoiceStyleList.Count)

			publicExpenses = Nothing

			' The service month is read as a yyyymm number: "200903" gives 200903 and takes the
			' older loader, while "200904" and later take the newer one; a non-numeric month makes
			' CInt throw.
			If CInt(claimYear.GetServiceMonth()) < 200904 Then ' サービス提供年月が2009年3月以前ならば
				' 2009年3月以前なので期間項目は使用しないため削除した
				publicExpenses = ClaimYearInfo.GetInstance().GetClaimYearInvoiceSevenInfoList(claimYear)
				Dim basic7 As InvoiceSevenBasicInfo
				For Each basic7 In publicExpenses

					' In this older branch every record is keyed, fed to both aggregators and
					' written to the CSV list.
					Dim seven As IStyleInvoiceSeven = StyleInvoiceSevenFactory.GetBasicInfoInvoiceSeven(basic7)
					'キー作成
					key = New StringBuilder
					Dim info As InvoiceSevenBasicInfo = seven.GetInvoiceSevenBasicInfo()
					key.Append(info.GetServiceMonth())
					key.Append(info.GetStyleNo())
					key.Append(info.GetInvoiceYmmSeqNo.ToString("0000000000"))
					key.Append(info.GetInsuranceNo())
					' The key order here differs from the invoice key: the padded sequence comes
					' before the insurance number, and the defrayer number is right-padded with
					' spaces to eight characters, so "1234" becomes "1234    " while a longer
					' value is kept as it is.
					key.Append(info.GetDefrayerNo().PadRight(8))
					key.Append(info.GetInsuredNo())

					invoiceSevenStyleList.Add(key.ToString, seven)

					'続柄表示看護費に関する情報を設定する
					SetInvoiceSevenStyleToInvoiceInfoListInfo(seven)
					SetInvoiceSevenStyleToInvoiceAndInvoiceSevenInfo(seven)

					For Each row As String In seven.GetCSVData()
						Me.invoiceAndInvoiceSevenCSVList.Add(row)
					Next
				Next
			Else
				' 2009年4月以降なので期間項目を連結する。
				publicExpenses = ClaimYearInfo.GetInstance().GetClaimYearInvoiceSevenInfoList2104(claimYear)
				Dim basic7 As InvoiceSevenBasicInfo2
				For Each basic7 In publicExpenses

					Dim seven As IStyleInvoiceSeven2 = StyleInvoiceSevenFactory.GetBasicInfoInvoiceSeven2(basic7)
					'キー作成
					key = New StringBuilder
					Dim info As InvoiceSevenBasicInfo2 = seven.GetInvoiceSevenBasicInfo()
					key.Append(info.GetServiceMonth())
					key.Append(info.GetStyleNo())
					key.Append(info.GetInvoiceYmmSeqNo.ToString("0000000000"))
					key.Append(info.GetInsuranceNo())
					key.Append(info.GetDefrayerNo().PadRight(8))
					key.Append(info.GetInsuredNo())
					' Appending the service number gives separate keys to records that differ only
					' in service number.
					key.Append(info.GetServiceNo())

					' 当該IDのサービス番号が99なら請求書に含む。
					If info.GetServiceNo().Equals("99") = True Then
						' Only service-"99" records reach the keyed list and both aggregators, so
						' the count added after the loop leaves out every other service number.
						invoiceSevenStyleList.Add(key.ToString, seven)

						'続柄表示看護費に関する情報を設定する
						SetInvoiceSevenStyleToInvoiceInfoListInfo(seven)
						SetInvoiceSevenStyleToInvoiceAndInvoiceSevenInfo(seven)
					End If

					' サービス番号によって請求書の対象でない場合でも、請求明細書には含む。
					For Each row As String In seven.GetCSVData()
						Me.invoiceAndInvoiceSevenCSVList.Add(row)
					Next
				Next
			End If
			iAndI7Info.AddCount(invoiceSevenStyleList.Count)

		End Sub

		''' <summary>
		''' 請求書(入力方法別内訳書（表彰、移送）)に関する情報を取得し、設定する
		''' </summary>
		Private Sub SetInvoiceStyleToInvoiceInfoListInfo(ByVal style As IStyleInvoice)

			Dim basic As Business.Invoice.TO.BasicInfo = style.GetBasicInfo

			'保険者負担に関する設定
			If basic.GetUser.IsLifeInsurance = False Then
				' Called only for users not flagged as life insurance; the public-expense slots
				' below are visited for every user.
				SetInvoiceToInsuranceClaimItacServiceAndFacilitiesService(style)
			End If

			'公費(1)～公費(3)を設定する
			For publicExpenseNo As Short = 1 To 3
				' Each of slots 1 to 3 is tried, and an empty slot returns at once without
				' touching any entry.
				SetInvoiceToPublicExpenseClaimAccordingNo(style, publicExpenseNo)
			Next

		End Sub

		''' <summary>
		''' 通常保険分と移送サービス・入所サービスの内訳に関する値を設定する
		''' </summary>
		Private Sub SetInvoiceToInsuranceClaimItacServiceAndFacilitiesService(ByVal style As IStyleInvoice)
			' 1 & "00" & 1 concatenates to the string "1001", the single fixed key that every
			' qualifying record adds into.
			Dim key As String = 1 & "00" & 1
			Dim targetInfo As InvoiceInfo = Nothing
			' The first record creates the entry and sets its insurance, law-number and division
			' fields. Later records take the same object out and add to it, and it is re-added
			' under the same key after the sums, so the list keeps one entry per key.
			If invoiceInfoList.Contains(key) = True Then
				targetInfo = CType(invoiceInfoList(key), InvoiceInfo)
				invoiceInfoList.Remove(key)
			Else
				targetInfo = New InvoiceInfo

				'項目をすべて設定する
				targetInfo.SetInsurancePublicExpense(InvoiceInfo.InsurancePublicExpenseDivision.Insurance)
				targetInfo.SetLawNo("00")
				targetInfo.SetInvoiceInfo(InvoiceInfo.InvoiceInfoDivision.InvoiceInsuranceClaimItacServiceAndFacilitiesService)
			End If

			'伝送中の療養費(柔整or鍼灸)のデータより情報を取得する
			Dim totals As TotalCollection = style.GetTotalCollection()

			'項目を集計する
			'件数(検索用総件数、療養費件数)
			targetInfo.AddServiceCostCount(1)
			'実日数または単位数(療養費実日数または単位数)
			targetInfo.AddServiceCostAmount(totals.GetUnitNumberTotal)
			' Each measure adds both the regular and the trading-volume total, so a record with
			' unit totals 10 and 4 raises the entry by 14.
			targetInfo.AddServiceCostAmount(totals.GetTradingVolumeUnitNumberTotal)
			'所要額(療養費所要額計)
			targetInfo.AddServiceCostCostTotal(totals.GetCostAmountTotal)
			targetInfo.AddServiceCostCostTotal(totals.GetTradingVolumeCostAmountTotal)
			'療養費請求額(療養費保険請求額)
			targetInfo.AddServiceCostInsuranceAmountClaimed(totals.GetAmountClaimed)
			targetInfo.AddServiceCostInsuranceAmountClaimed(totals.GetTradingVolumeAmountClaimed)
			'療養費請求額(療養費公費請求額)
			For publicExpenseNo As Short = 1 To 3
				' The public-expense claims of all three slots, regular and trading-volume, sum
				' into one field.
				targetInfo.AddServiceCostPublicExpenseAmountClaimed(totals.GetPublicExpenseAmountClaimed(publicExpenseNo))
				targetInfo.AddServiceCostPublicExpenseAmountClaimed(totals.GetTradingVolumePublicExpenseAmountClaimed(publicExpenseNo))
			Next
			'一部負担額(療養費一部負担金額計)
			targetInfo.AddServiceCostUserWeightedAmount(totals.GetUserWeightedAmountTotal)
			targetInfo.AddServiceCostUserWeightedAmount(totals.GetTradingVolumeUserWeightedAmountTotal)

			'伝送中の特定疾病のデータより情報を取得する
			If totals.IsImprisonedPerson = True Then
				'特定疾病件数(検索用総件数、特定疾病件数)
				targetInfo.AddSpecificImprisonedPersonCount(1)
				'特定疾病所要額(特定疾病所要額計)
				targetInfo.AddSpecificImprisonedPersonCostTotal(totals.GetImprisonedCostAmountTotal)
				'特定疾病請求額(特定疾病保険請求額)
				targetInfo.AddSpecificImprisonedPersonInsuranceAmountClaimed(totals.GetImprisonedPersonAmountClaimed)
				'高額対象一部負担額(特定疾病一部負担額計)
				targetInfo.AddSpecificImprisonedPersonUserWeightedAmount(totals.GetImprisonedUserWeightedAmountTotal)
				'特定疾病請求額(特定疾病公費請求額)
				For publicExpenseNo As Short = 1 To 3
					' Specific-disease figures are added only for records whose totals flag them,
					' and again the three slots sum into one field.
					targetInfo.AddSpecificImprisonedPersonPublicExpenseAmountClaimed(totals.GetImprisonedPublicExpensePersonAmountClaimed(publicExpenseNo))
				Next
			End If

			'項目をすべて設定する
			invoiceInfoList.Add(key, targetInfo)

		End Sub

		''' <summary>
		''' 公費に関する値を設定する
		''' </summary>
		''' <param name="style">伝送中の療養費(柔整or鍼灸)のデータ</param>
		''' <param name="publicExpenseNo">公費を判別する番号</param>
		Private Sub SetInvoiceToPublicExpenseClaimAccordingNo(ByVal style As IStyleInvoice, ByVal publicExpenseNo As Short)

			Dim basic As Business.Invoice.TO.BasicInfo = style.GetBasicInfo

			'保持しているデータがない場合は何もせず処理を終了する
			If basic.GetBasicPublicExpense(publicExpenseNo) Is Nothing Then
				' A slot with no public-expense data adds nothing and creates no entry.
				Exit Sub
			End If

			Dim targetInfo As InvoiceInfo = Nothing
			Dim info As Solratra.Zalvaria.Jigyosyo.Business.Sender.TO.InvoiceInfo.InvoiceInfoDivision

			'公費負担区分に関する設定(公費負担医療事業充当額)
			If basic.GetBasicPublicExpense(publicExpenseNo).GetLawNo.Equals("12") Then
				' Law number "12" files the slot under the insurance-claim division, and any other
				' law number files it under the public-expense-claim division; the division is
				' part of the key.
				info = Solratra.Zalvaria.Jigyosyo.Business.Sender.TO.InvoiceInfo.InvoiceInfoDivision.InvoiceInsuranceClaimItacServiceAndFacilitiesService
			Else
				info = Solratra.Zalvaria.Jigyosyo.Business.Sender.TO.InvoiceInfo.InvoiceInfoDivision.InvoicePublicExpenseClaim
			End If

			' The key is the public-expense division code, the slot's law number and the division
			' code joined as text, so one law number in slot 1 of one record and in slot 2 of
			' another lands in the same entry.
			Dim key As String = CType(InvoiceInfo.InsurancePublicExpenseDivision.PublicExpense, Integer) & basic.GetLawNo(publicExpenseNo) & CType(info, Integer)

			targetInfo = Nothing

			If invoiceInfoList.Contains(key) = True Then
				targetInfo = CType(invoiceInfoList(key), InvoiceInfo)
				invoiceInfoList.Remove(key)
			Else
				targetInfo = New InvoiceInfo

				'項目をすべて設定する
				targetInfo.SetInsurancePublicExpense(InvoiceInfo.InsurancePublicExpenseDivision.PublicExpense)
				' A new entry keeps the law number of the slot that created it.
				targetInfo.SetLawNo(basic.GetLawNo(publicExpenseNo))
				targetInfo.SetInvoiceInfo(info)
			End If

			'伝送中の療養費(柔整or鍼灸)のデータに該当する公費（1、2、3）の情報を取得する
			Dim totals As TotalCollection = style.GetTotalCollection()

			'項目を集計する
			'件数(検索用総件数、療養費件数)
			targetInfo.AddServiceCostCount(1)

			'実日数または単位数(療養費実日数または単位数)
			targetInfo.AddServiceCostAmount(totals.GetUnitNumberTotal)
			targetInfo.AddServiceCostAmount(totals.GetTradingVolumeUnitNumberTotal)

			'療養費請求額(療養費公費請求額)
			targetInfo.AddServiceCostPublicExpenseAmountClaimed(totals.GetPublicExpenseAmountClaimed(publicExpenseNo))
			targetInfo.AddServiceCostPublicExpenseAmountClaimed(totals.GetTradingVolumePublicExpenseAmountClaimed(publicExpenseNo))

			'所要額(療養費所要額計)
			targetInfo.AddServiceCostCostTotal(totals.GetCostAmountTotal)
			' The record's full cost total is added to every entry that one of its filled slots
			' reaches, so a record with two filled slots of different law numbers adds its cost to
			' two entries. Specific-disease figures follow only when the flag is set and this
			' slot's specific-disease claim is not zero.
			targetInfo.AddServiceCostCostTotal(totals.GetTradingVolumeCostAmountTotal)

			'特定疾病の項目を集計する
			If totals.IsImprisonedPerson = True AndAlso totals.GetImprisonedPublicExpensePersonAmountClaimed(publicExpenseNo) <> 0 Then
				'件数(検索用総件数、特定疾病件数)
				targetInfo.AddSpecificImprisonedPersonCount(1)

				'所要額(特定疾病所要額計)
				targetInfo.AddSpecificImprisonedPersonCostTotal(totals.GetImprisonedCostAmountTotal)

				'療養費請求額(特定疾病公費請求額)
				targetInfo.AddSpecificImprisonedPersonPublicExpenseAmountClaimed(totals.GetImprisonedPublicExpensePersonAmountClaimed(publicExpenseNo))
			End If

			'項目をすべて設定する
			invoiceInfoList.Add(key, targetInfo)

		End Sub

		''' <summary>
		''' 続柄表示看護費（伝送要）に関する値を設定する
		''' </summary>
		''' <param name="style">続柄表示看護費（伝送要）データ</param>
		''' <remarks>※「続柄表示看護費_003_01.xls」の内訳書の仕様の行番号を基に呼称しています。（例：「3.2」は内訳書の3.2行目に該当する項目）</remarks>
		Private Sub SetInvoiceSevenStyleToInvoiceInfoListInfo(ByVal style As IStyleInvoiceSeven)

			' Builds the breakdown for the older invoice-seven records. The key is the division
			' code, "00" and the Invoice7 code, so all such records fall into at most two entries:
			' one for insured users and one for life-insurance users.
			Dim basicInfo7 As InvoiceSevenBasicInfo = style.GetInvoiceSevenBasicInfo

			'項目の設定
			'3.1データ内容―種別コードの項目(ユーザーID(診療年月から数える、日)により判断する)
			Dim key As Integer = 0
			If basicInfo7.GetUser.IsLifeInsurance = False Then
				'保険対象
				key = CType(InvoiceInfo.InsurancePublicExpenseDivision.Insurance, Integer)
			Else
				'生命保険対象
				key = CType(InvoiceInfo.InsurancePublicExpenseDivision.PublicExpense, Integer)
			End If

			'キー項目の設定										区分(療養費, 移送または入所), 区分法NO(常に00), 請求区分(請療)
			'3.3データ内容―界区分法NOの項目、柔整、鍼灸のみ				3.4データ内容―請求区分
			Dim keyInvoice7 As String = key & "00" & CType(InvoiceInfo.InvoiceInfoDivision.Invoice7, Integer)

			Dim targetInfo As InvoiceInfo = Nothing

			If invoiceInfoList.Contains(keyInvoice7) Then
				targetInfo = CType(invoiceInfoList(keyInvoice7), InvoiceInfo)
				invoiceInfoList.Remove(keyInvoice7)
			Else
				' For life-insurance users the new entry stores law number "12" even though its
				' key carries "00"; the leading division code is what keeps the two entries apart.
				targetInfo = New InvoiceInfo

				'項目をすべて設定する
				If basicInfo7.GetUser.IsLifeInsurance = False Then
					'3.1種別コードの項目＝「1」の場合は下記を設定する（その他の3行は設定値なし）
					targetInfo.SetInsurancePublicExpense(1)
					'3.3項目＝保険者
					targetInfo.SetLawNo("00")
				Else
					'3.1種別コードの項目＝「2」の場合は下記を設定する（3.2公費法別のみ設定値あり）
					targetInfo.SetInsurancePublicExpense(2)
					'3.3項目＝「12」
					targetInfo.SetLawNo("12")
				End If
				'3.4データ内容―請求区分の項目
				targetInfo.SetInvoiceInfo(InvoiceInfo.InvoiceInfoDivision.Invoice7)
			End If

			' 3.5件数(検索用総件数、療養費件数)
			targetInfo.AddServiceCostCount(1)
			' 3.5療養費請求額(療養費実日数または単位数)
			targetInfo.AddServiceCostAmount(basicInfo7.GetUnitage)

			' The claimed amount always raises the cost total. It goes to the insurance claim for
			' insured users or to the public-expense claim for life-insurance users, and the zero
			' additions leave their fields unchanged.
			If basicInfo7.GetUser.IsLifeInsurance = False Then
				'3.1種別コードの項目＝「1」の場合は下記の項目を集計する
				' 3.5療養費請求額(療養費所要額計)
				targetInfo.AddServiceCostCostTotal(basicInfo7.GetAmountClaimed)
				' 3.5療養費請求額(療養費保険請求額)
				targetInfo.AddServiceCostInsuranceAmountClaimed(basicInfo7.GetAmountClaimed)
				' 3.5療養費請求額(療養費公費請求額)
				targetInfo.AddServiceCostPublicExpenseAmountClaimed(0)
				' 3.5一部負担額(療養費一部負担金額計)
				targetInfo.AddServiceCostUserWeightedAmount(0)
			Else
				'3.1種別コードの項目＝「2」の場合は下記を設定する
				' 3.5療養費請求額(療養費所要額計)
				targetInfo.AddServiceCostCostTotal(basicInfo7.GetAmountClaimed)
				' 3.5療養費請求額(療養費保険請求額)
				targetInfo.AddServiceCostInsuranceAmountClaimed(0)
				' 3.5療養費請求額(療養費公費請求額)
				targetInfo.AddServiceCostPublicExpenseAmountClaimed(basicInfo7.GetAmountClaimed)
				' 3.5一部負担額(療養費一部負担金額計)
				targetInfo.AddServiceCostUserWeightedAmount(0)
			End If

			'項目をすべて設定する
			invoiceInfoList.Add(keyInvoice7, targetInfo)

		End Sub

		''' <summary>
		''' 続柄表示看護費（伝送要）に関する値を設定する
		''' </summary>
		''' <param name="style">続柄表示看護費（伝送要）データ</param>
		''' <remarks>※「続柄表示看護費_003_01.xls」の内訳書の仕様の行番号を基に呼称しています。（例：「3.2」は内訳書の3.2行目に該当する項目）</remarks>
		Private Sub SetInvoiceSevenStyleToInvoiceInfoListInfo(ByVal style As IStyleInvoiceSeven2)

			' Works the same as the older overload, except that units come from
			' GetServiceUnitageTotal; the constructor calls it only for service-"99" records.
			Dim basicInfo7 As InvoiceSevenBasicInfo2 = style.GetInvoiceSevenBasicInfo

			'項目の設定
			'3.1データ内容―種別コードの項目(ユーザーID(診療年月から数える、日)により判断する)
			Dim key As Integer = 0
			If basicInfo7.GetUser.IsLifeInsurance = False Then
				'保険対象
				key = CType(InvoiceInfo.InsurancePublicExpenseDivision.Insurance, Integer)
			Else
				'生命保険対象
				key = CType(InvoiceInfo.InsurancePublicExpenseDivision.PublicExpense, Integer)
			End If

			'キー項目の設定										区分(療養費, 移送または入所), 区分法NO(常に00), 請求区分(請療)
			'3.3データ内容―界区分法NOの項目、柔整、鍼灸のみ				3.4データ内容―請求区分
			Dim keyInvoice7 As String = key & "00" & CType(InvoiceInfo.InvoiceInfoDivision.Invoice7, Integer)

			Dim targetInfo As InvoiceInfo = Nothing

			If invoiceInfoList.Contains(keyInvoice7) Then
				targetInfo = CType(invoiceInfoList(keyInvoice7), InvoiceInfo)
				invoiceInfoList.Remove(keyInvoice7)
			Else
				targetInfo = New InvoiceInfo

				'項目をすべて設定する
				If basicInfo7.GetUser.IsLifeInsurance = False Then
					'3.1種別コードの項目＝「1」の場合は下記を設定する（その他の3行は設定値なし）
					targetInfo.SetInsurancePublicExpense(1)
					'3.3項目＝保険者
					targetInfo.SetLawNo("00")
				Else
					'3.1種別コードの項目＝「2」の場合は下記を設定する（3.2公費法別のみ設定値あり）
					targetInfo.SetInsurancePublicExpense(2)
					'3.3項目＝「12」
					targetInfo.SetLawNo("12")
				End If
				'3.4データ内容―請求区分の項目
				targetInfo.SetInvoiceInfo(InvoiceInfo.InvoiceInfoDivision.Invoice7)
			End If

			' 3.5件数(検索用総件数、療養費件数)
			targetInfo.AddServiceCostCount(1)
			' 3.5療養費請求額(療養費実日数または単位数)
			targetInfo.AddServiceCostAmount(basicInfo7.GetServiceUnitageTotal())

			If basicInfo7.GetUser.IsLifeInsurance = False Then
				'3.1種別コードの項目＝「1」の場合は下記の項目を集計する
				' 3.5療養費請求額(療養費所要額計)
				targetInfo.AddServiceCostCostTotal(basicInfo7.GetAmountClaimed)
				' 3.5療養費請求額(療養費保険請求額)
				targetInfo.AddServiceCostInsuranceAmountClaimed(basicInfo7.GetAmountClaimed)
				' 3.5療養費請求額(療養費公費請求額)
				targetInfo.AddServiceCostPublicExpenseAmountClaimed(0)
				' 3.5一部負担額(療養費一部負担金額計)
				targetInfo.AddServiceCostUserWeightedAmount(0)
			Else
				'3.1種別コードの項目＝「2」の場合は下記を設定する
				' 3.5療養費請求額(療養費所要額計)
				targetInfo.AddServiceCostCostTotal(basicInfo7.GetAmountClaimed)
				' 3.5療養費請求額(療養費保険請求額)
				targetInfo.AddServiceCostInsuranceAmountClaimed(0)
				' 3.5療養費請求額(療養費公費請求額)
				targetInfo.AddServiceCostPublicExpenseAmountClaimed(basicInfo7.GetAmountClaimed)
				' 3.5一部負担額(療養費一部負担金額計)
				targetInfo.AddServiceCostUserWeightedAmount(0)
			End If

			'項目をすべて設定する
			invoiceInfoList.Add(keyInvoice7, targetInfo)

		End Sub

		''' <summary>
		''' 請求書(入力方法別内訳書（療養費）)に関する値を設定する
		''' </summary>
		Private Sub SetInvoiceStyleToInvoiceAndInvoiceSevenInfo(ByVal style As IStyleInvoice)

			' The grand totals take every record's regular, specific-disease and trading-volume
			' insurance claims, with no life-insurance check, unlike the breakdown.
			Dim totalColection As TotalCollection = style.GetTotalCollection

			'療養費請求額
			iAndI7Info.AddMainRewardInsuranceAmountClaimed(totalColection.GetAmountClaimed)
			iAndI7Info.AddSpecificImprisonedPersonInsuranceAmountClaimed(totalColection.GetImprisonedPersonAmountClaimed)
			iAndI7Info.AddTradingVolumeInsuranceAmountClaimed(totalColection.GetTradingVolumeAmountClaimed)
			'療養費公費請求額
			For publicExpenseNo As Short = 1 To 3
				' Each of the three slots adds its regular, specific-disease and trading-volume
				' public-expense claims to the matching grand total.
				iAndI7Info.AddMainRewardPublicExpenseAmountClaimed(totalColection.GetPublicExpenseAmountClaimed(publicExpenseNo))
				iAndI7Info.AddSpecificImprisonedPersonPublicExpenseAmountClaimed(totalColection.GetImprisonedPublicExpensePersonAmountClaimed(publicExpenseNo))
				iAndI7Info.AddTradingVolumePublicExpenseAmountClaimed(totalColection.GetTradingVolumePublicExpenseAmountClaimed(publicExpenseNo))
			Next

		End Sub

		''' <summary>
		''' 請求書(入力方法別内訳書（続柄表示看護費）)に関する値を設定する
		''' </summary>
		Private Sub SetInvoiceSevenStyleToInvoiceAndInvoiceSevenInfo(ByVal style As IStyleInvoiceSeven)

			Dim basicInfo7 As InvoiceSevenBasicInfo = style.GetInvoiceSevenBasicInfo

			' Here the life-insurance flag is read from the basic info itself, while the breakdown
			' overloads read it from the basic info's user.
			If basicInfo7.IsLifeInsurance = False Then
				'3.1種別コードの項目＝「1」の場合は下記を設定する
				iAndI7Info.AddMainRewardInsuranceAmountClaimed(basicInfo7.GetAmountClaimed)
			Else
				'3.1種別コードの項目＝「2」の場合は下記を設定する
				iAndI7Info.AddMainRewardPublicExpenseAmountClaimed(basicInfo7.GetAmountClaimed)
			End If

		End Sub

		''' <summary>
		''' 請求書(入力方法別内訳書（続柄表示看護費）)に関する値を設定する
		''' </summary>
		Private Sub SetInvoiceSevenStyleToInvoiceAndInvoiceSevenInfo(ByVal style As IStyleInvoiceSeven2)

			Dim basicInfo7 As InvoiceSevenBasicInfo2 = style.GetInvoiceSevenBasicInfo

			' Runs only for service-"99" records, and the amount goes to either the insurance main
			' total or the public-expense main total, never both.
			If basicInfo7.IsLifeInsurance = False Then
				'3.1種別コードの項目＝「1」の場合は下記を設定する
				iAndI7Info.AddMainRewardInsuranceAmountClaimed(basicInfo7.GetAmountClaimed)
			Else
				'3.1種別コードの項目＝「2」の場合は下記を設定する
				iAndI7Info.AddMainRewardPublicExpenseAmountClaimed(basicInfo7.GetAmountClaimed)
			End If

		End Sub

	End Class

End Namespace
