' Describes one service kind from a master. Three identity values (service type, kind code and
' start month) are fixed at construction. Many descriptive strings and capability flags are filled
' in afterwards through setters. Equals and GetHashCode use only that identity trio, so instances
' with the same trio but different names or flags are interchangeable as hash keys.
' IsMunicipalityBenefit and CanAbbreviation are not stored; both are recomputed from the kind code
' on each call. SetIdentificationNo resolves a code through the shared IdentificationNoMaster
' using the start month, and ToString builds a multi-line labelled dump for inspection.
Imports Business.ControlMaster
Imports Business.ControlMaster.[TO]
Imports System

Namespace Business.Master.[TO]
Public Class ServiceKind

#Region "メンバー変数定義"
	''' <summary>
	''' These first three fields are the identity compared by Equals and hashed by GetHashCode. Only
	''' the constructor assigns them and no setter exists for them, so an instance's hash code
	''' cannot change after it is stored as a key in a Hashtable or dictionary.
	''' </summary>
	Private serviceType As ServiceType			'サービス区分
	''' <summary>
	''' Apart from identity, this code alone decides the results of IsMunicipalityBenefit and
	''' CanAbbreviation.
	''' </summary>
	Private serviceKindCode As String = String.Empty			'サービス種類コード
	Private startMonth As String = String.Empty				'適用開始年月
	Private endMonth As String = String.Empty					'適用終了年月
	''' <summary>
	''' String fields start as String.Empty, so an instance whose setters were never called reads
	''' back empty text rather than Nothing, but a setter passed Nothing stores Nothing.
	''' </summary>
	Private serviceKindName As String = String.Empty			'サービス種類名称
	Private searchConditionCode As String = String.Empty		'サービス種類コード検索項目コード
	Private daysPattern As String = String.Empty				'実日数計算パターン
	Private unitPriceInput As Boolean = False						'摘要：単位数単価入力可否フラグ
	Private discountInput As Boolean = False						'摘要：割引率入力可否フラグ
	Private welfareequipmentLend As Boolean = False					'福祉用具貸与フラグ
	Private summaryPattern As String = String.Empty			'集計パターン
	Private socialWelfareReduction As Boolean = False					'社会福祉法人軽減対象フラグ
	Private tokuteiJigyousyo As Boolean = False
	Private baseServiceExpenseRate As Boolean = False				'基準該当サービス費比率設定可否フラグ
	Private foodResidentCost As Boolean = False						'食費・居住費設定可否フラグ
	''' <summary>
	''' Holds the object resolved through IdentificationNoMaster, not the raw code handed to
	''' SetIdentificationNo, and keeps its default until that setter runs.
	''' </summary>
	Private identificationNo As IdentificationNo	'交換情報識別番号
	Private businessOfficeTypeSpecification As Boolean = False					'事業所区分：指定 可能フラグ
	Private businessOfficeTypeStandardCorrespondence As Boolean = False		'事業所区分：基準該当 可能フラグ
	Private businessOfficeTypeEquivalentService As Boolean = False				'事業所区分：相当サービス 可能フラグ
	Private businessOfficeTypeOthers As Boolean = False							'事業所区分：その他 可能フラグ
	Private businessOfficeTypeRegionalSticking As Boolean = False				'事業所区分：地域密着 可能フラグ
	Private enterpriseOfficeTypeRegionalSticking As Boolean = False				'事業所区分：地域密着 可能フラグ
	Private sogoRateGakuType As String = String.Empty				'集計単位数区分
	Private areaUnitPriceType As String = String.Empty				'単位数単価マスタ提供地域番号
	Private externalService As Boolean = False							'外部サービス利用可否フラグ
	Private externalServiceKindCode As String = String.Empty		'外部サービス種類コード
	Private specialAreaAdder As Boolean = False							'特別地域加算設定可能フラグ
	Private amountKindProvisionLimit As Boolean = False					'種類支給限度額設定可能フラグ
	Private haveoffice As Boolean = False
	Private syogukaizen As Boolean = False
	Private tokuteisyogukaizen As Boolean = False
    Private baseupsien As Boolean = False                               '基本報酬改定加算設定可能フラグ 2024改定対応
    Private officeOfServiceType As String = String.Empty        'サービス区分コード
#End Region

#Region "ファクトリーメソッド"
	''' <summary>
	''' Stores the three identity values as given. Equals and GetHashCode call methods on
	''' serviceKindCode and startMonth, so both strings must be non-Nothing or those calls throw
	''' NullReferenceException.
	''' </summary>
	Public Sub New(ByVal serviceType As ServiceType, ByVal serviceKindCode As String, ByVal startMonth As String)
		Me.serviceType = serviceType
		Me.serviceKindCode = serviceKindCode
		Me.startMonth = startMonth
	End Sub
#End Region

#Region "メンバー変数getメソッド"
	Public Function GetServiceType() As ServiceType
		Return serviceType
	End Function
	Public Function GetServiceKindCode() As String
		Return serviceKindCode
	End Function
	Public Function GetStartMonth() As String
		Return startMonth
	End Function
	Public Function GetEndMonth() As String
		Return endMonth
	End Function
	Public Function GetServiceKindName() As String
		Return serviceKindName
	End Function
	Public Function GetSearchConditionCode() As String
		Return searchConditionCode
	End Function
	Public Function GetDaysPattern() As String
		Return daysPattern
	End Function
	Public Function CanInputUnitPrice() As Boolean
		Return unitPriceInput
	End Function
	Public Function CanInputDiscount() As Boolean
		Return discountInput
	End Function
	Public Function IsLendWelfareEquipment() As Boolean
		Return welfareequipmentLend
	End Function
	Public Function GetSummaryPattern() As String
		Return summaryPattern
	End Function
	Public Function IsSocialWelfareReduction() As Boolean
		Return socialWelfareReduction
	End Function
	Public Function IsTokuteiJigyousyo() As Boolean
		Return Me.tokuteiJigyousyo
	End Function
	Public Function CanSetBseServiceExpenseRate() As Boolean
		Return baseServiceExpenseRate
	End Function
	Public Function CanSetFoodResidentCost() As Boolean
		Return foodResidentCost
	End Function
	Public Function GetIdentificationNo() As IdentificationNo
		Return identificationNo
	End Function
	Public Function CanSetBusinessOfficeTypeSpecification() As Boolean
		Return businessOfficeTypeSpecification
	End Function
	Public Function CanSetBusinessOfficeTypeStandardCorrespondence() As Boolean
		Return businessOfficeTypeStandardCorrespondence
	End Function
	Public Function CanSetBusinessOfficeTypeEquivalentService() As Boolean
		Return businessOfficeTypeEquivalentService
	End Function
	Public Function CanSetBusinessOfficeTypeOthers() As Boolean
		Return businessOfficeTypeOthers
	End Function
	Public Function CanSetBusinessOfficeTypeRegionalSticking() As Boolean
		Return businessOfficeTypeRegionalSticking
	End Function
	Public Function CanSetEnterpriseOfficeTypeRegionalSticking() As Boolean
		Return enterpriseOfficeTypeRegionalSticking
	End Function
	Public Function GetSogoRateGakuType() As String
		Return sogoRateGakuType
	End Function
	Public Function GetAreaUnitPriceType() As String
		Return areaUnitPriceType
	End Function
	''' <summary>
	''' Computed, not stored: True only when the kind code is exactly "81". String.Equals here is
	''' ordinal and case-sensitive, so a padded value such as " 81" or "81 " gives False.
	''' </summary>
	Public Function IsMunicipalityBenefit() As Boolean
		If serviceKindCode.Equals("81") Then
			Return True
		Else
			Return False
		End If
	End Function

	Public Function CanUseExternalService() As Boolean
		Return externalService
	End Function

	Public Function GetExternalServiceKindCode() As String
		Return externalServiceKindCode
	End Function

	Public Function CanSetSpecialAreaAdder() As Boolean
		Return specialAreaAdder
	End Function

	Public Function CanAmountKindProvisionLimit() As Boolean
		Return amountKindProvisionLimit
	End Function
	Public Function CanHaveOffice() As Boolean
		Return haveoffice
	End Function

	Public Function IsSyogukaizen() As Boolean
		Return syogukaizen
	End Function
	Public Function IsTokuteiSyogukaizen() As Boolean
		Return tokuteisyogukaizen
	End Function

	Public Function IsBaseupSien() As Boolean
		Return baseupsien
	End Function

	''' <summary>
	''' Recomputed from the kind code on every call. The fourteen listed codes give True, and
	''' anything else, including an empty or padded code, gives False. For example, "13" returns
	''' True while "14" returns False.
	''' </summary>
	Public Function CanAbbreviation() As Boolean
		Select Case Me.serviceKindCode
			Case "13"
				Return True
			Case "17"
				Return True
			Case "33"
				Return True
			Case "35"
				Return True
			Case "61"
				Return True
			Case "65"
				Return True
			Case "66"
				Return True
			Case "67"
				Return True
			Case "71"
				Return True
			Case "73"
				Return True
			Case "75"
				Return True
			Case "76"
				Return True
			Case "77"
				Return True
			Case "78"
				Return True
			Case Else
				Return False
		End Select
	End Function

	Public Function GetOfficeOfServiceType() As String
		Return Me.officeOfServiceType
	End Function

#End Region

#Region "メンバー変数setメソッド"
	''' <summary>
	''' Each setter overwrites one field with no checks, and none touches the identity trio, so
	''' setters may run in any order after construction without affecting Equals or the hash code.
	''' </summary>
	Public Sub SetOfficeOfServiceType(ByVal officeServiceType As String)
		Me.officeOfServiceType = officeServiceType
	End Sub
	Public Sub SetServiceKindName(ByVal serviceKindName As String)
		Me.serviceKindName = serviceKindName
	End Sub
	Public Sub SetEndMonth(ByVal endMonth As String)
		Me.endMonth = endMonth
	End Sub
	Public Sub SetSearchConditionCode(ByVal conditionCode As String)
		Me.searchConditionCode = conditionCode
	End Sub
	Public Sub SetDaysPattern(ByVal daysPattern As String)
		Me.daysPattern = daysPattern
	End Sub
	Public Sub SetInputUnitPrice(ByVal unitPriceInput As Boolean)
		Me.unitPriceInput = unitPriceInput
	End Sub
	Public Sub SetInputDiscount(ByVal discountInput As Boolean)
		Me.discountInput = discountInput
	End Sub
	Public Sub SetLendWelfareEquipment(ByVal welfareEquipmentLend As Boolean)
		Me.welfareequipmentLend = welfareEquipmentLend
	End Sub
	Public Sub SetSummaryPattern(ByVal summaryPattern As String)
		Me.summaryPattern = summaryPattern
	End Sub
	Public Sub SetTokuteiJigyousyo(ByVal tokuteiJigyousyo As Boolean)
		Me.tokuteiJigyousyo = tokuteiJigyousyo
	End Sub
	Public Sub SetSocialWelfareReduction(ByVal socialWelfareReduction As Boolean)
		Me.socialWelfareReduction = socialWelfareReduction
	End Sub

	Public Sub SetBaseServiceExpenseRate(ByVal baseServiceExpenseRate As Boolean)
		Me.baseServiceExpenseRate = baseServiceExpenseRate
	End Sub
	Public Sub SetFoodResidentCost(ByVal foodResidentCost As Boolean)
		Me.foodResidentCost = foodResidentCost
	End Sub
	''' <summary>
	''' Takes a raw code rather than an IdentificationNo and looks it up in the
	''' IdentificationNoMaster singleton together with this instance's start month. The same code
	''' can therefore resolve differently for instances constructed with different months. Whatever
	''' the lookup returns is stored unchanged.
	''' </summary>
	Public Sub SetIdentificationNo(ByVal identificationNo As String)
		Dim ctrMaster As IdentificationNoMaster = IdentificationNoMaster.GetInstance
		Me.identificationNo = ctrMaster.GetIdentificationNo(identificationNo, Me.startMonth)
	End Sub
	Public Sub SetBusinessOfficeTypeSpecification(ByVal businessOfficeTypeSpecification As Boolean)
		Me.businessOfficeTypeSpecification = businessOfficeTypeSpecification
	End Sub
	Public Sub SetBusinessOfficeTypeStandardCorrespondence(ByVal businessOfficeTypeStandardCorrespondence As Boolean)
		Me.businessOfficeTypeStandardCorrespondence = businessOfficeTypeStandardCorrespondence
	End Sub
	Public Sub SetBusinessOfficeTypeEquivalentService(ByVal businessOfficeTypeEquivalentService As Boolean)
		Me.businessOfficeTypeEquivalentService = businessOfficeTypeEquivalentService
	End Sub
	Public Sub SetBusinessOfficeTypeOthers(ByVal businessOfficeTypeOthers As Boolean)
		Me.businessOfficeTypeOthers = businessOfficeTypeOthers
	End Sub
	Public Sub SetBusinessOfficeTypeRegionalSticking(ByVal businessOfficeTypeRegionalSticking As Boolean)
		Me.businessOfficeTypeRegionalSticking = businessOfficeTypeRegionalSticking
	End Sub
	Public Sub SetEnterpriseOfficeTypeRegionalSticking(ByVal enterpriseOfficeTypeRegionalSticking As Boolean)
		Me.enterpriseOfficeTypeRegionalSticking = enterpriseOfficeTypeRegionalSticking
	End Sub

	Public Sub SetSogoRateGakuType(ByVal sogoRateGakuType As String)
		Me.sogoRateGakuType = sogoRateGakuType
	End Sub

	Public Sub SetAreaUnitPriceType(ByVal areaUnitPriceType As String)
		Me.areaUnitPriceType = areaUnitPriceType
	End Sub

	Public Sub SetExternalService(ByVal externalService As Boolean)
		Me.externalService = externalService
	End Sub

	Public Sub SetExternalServiceKindCode(ByVal externalServiceKindCode As String)
		Me.externalServiceKindCode = externalServiceKindCode
	End Sub
	Public Sub SetSpecialAreaAdder(ByVal specialAreaAdder As Boolean)
		Me.specialAreaAdder = specialAreaAdder
	End Sub

	Public Sub SetAmountKindProvisionLimit(ByVal amountKindProvisionLimit As Boolean)
		Me.amountKindProvisionLimit = amountKindProvisionLimit
	End Sub

	Public Sub SetHavaOffice(ByVal haveoffice As Boolean)
		Me.haveoffice = haveoffice
	End Sub
	Public Sub SetSyogukaizen(ByVal syogukaizen As Boolean)
		Me.syogukaizen = syogukaizen
	End Sub

	Public Sub SetTokuteisyogukaizen(ByVal tokuteisyogukaizen As Boolean)
		Me.tokuteisyogukaizen = tokuteisyogukaizen
	End Sub

	Public Sub SetBaseupSien(ByVal baseupsien As Boolean)
		Me.baseupsien = baseupsien
	End Sub

#End Region

#Region "Equalsメソッド"
	''' <summary>
	''' Compares only serviceType, serviceKindCode and startMonth; end month, name and every flag
	''' are ignored. TypeOf Nothing Is ServiceKind is False, so Equals(Nothing) returns False
	''' instead of throwing, and instances of derived classes pass the type test. The string
	''' comparisons are ordinal and case-sensitive.
	''' </summary>
	Public Overrides Function Equals(ByVal obj As Object) As Boolean
		If Not TypeOf (obj) Is ServiceKind Then
			Return False
		End If

		Dim other As ServiceKind = DirectCast(obj, ServiceKind)
		If Me.serviceType = other.serviceType AndAlso
		    Me.serviceKindCode.Equals(other.serviceKindCode) AndAlso
		    Me.startMonth.Equals(other.startMonth) Then
			Return True
		Else
			Return False
		End If
	End Function
#End Region

#Region "ハッシュコード生成メソッド"
	''' <summary>
	''' Hashes the same three fields that Equals compares, so equal instances always produce equal
	''' hash codes. XOR does not depend on order, so two instances whose code and month values are
	''' swapped collide, which only costs a lookup collision, not a false match.
	''' </summary>
	Public Overrides Function GetHashCode() As Integer
		Return Me.serviceType.GetHashCode Xor Me.serviceKindCode.GetHashCode Xor Me.startMonth.GetHashCode
	End Function
#End Region

#Region "toStringメソッド"
	''' <summary>
	''' Writes one labelled line per printed field, each ended by CR LF built from Chr(13) &amp;
	''' Chr(10), with Boolean fields rendered as True or False. Some fields, such as
	''' tokuteiJigyousyo, haveoffice, baseupsien, sogoRateGakuType and areaUnitPriceType, do not
	''' appear.
	''' </summary>
	Public Overrides Function ToString() As String
		Dim sb As System.Text.StringBuilder = New System.Text.StringBuilder
		sb.Append("サービス区分　　　　　　　　　　　　：" & CStr(Me.serviceType) & Chr(13) & Chr(10))
		sb.Append("サービス種類コード　　　　　　　　　：" & Me.serviceKindCode & Chr(13) & Chr(10))
		sb.Append("適用開始年月　　　　　　　　　　　　：" & Me.startMonth & Chr(13) & Chr(10))
		sb.Append("適用終了年月　　　　　　　　　　　　：" & Me.endMonth & Chr(13) & Chr(10))
		sb.Append("サービス種類名称　　　　　　　　　　：" & Me.serviceKindName & Chr(13) & Chr(10))
		sb.Append("サービス種類コード検索項目コード　　：" & Me.searchConditionCode & Chr(13) & Chr(10))
		sb.Append("実日数計算パターン　　　　　　　　　：" & Me.daysPattern & Chr(13) & Chr(10))
		sb.Append("摘要：単位数単価入力可否フラグ　　　：" & Me.unitPriceInput & Chr(13) & Chr(10))
		sb.Append("摘要：割引率入力可否フラグ　　　　　：" & Me.discountInput & Chr(13) & Chr(10))
		sb.Append("福祉用具貸与フラグ　　　　　　　　　：" & Me.welfareequipmentLend & Chr(13) & Chr(10))
		sb.Append("集計パターン　　　　　　　　　　　　：" & Me.summaryPattern & Chr(13) & Chr(10))
		sb.Append("社会福祉法人軽減対象フラグ　　　　　：" & Me.socialWelfareReduction & Chr(13) & Chr(10))
		sb.Append("基準該当サービス費比率設定可否フラグ：" & Me.baseServiceExpenseRate & Chr(13) & Chr(10))
		sb.Append("食費・居住費設定可否フラグ　　　　　：" & Me.foodResidentCost & Chr(13) & Chr(10))
		sb.Append("--- 交換情報識別番号 ---" & Chr(13) & Chr(10))
		sb.Append("事業所区分：指定 可能フラグ　　　　 ：" & Me.businessOfficeTypeSpecification & Chr(13) & Chr(10))
		sb.Append("事業所区分：基準該当 可能フラグ　　 ：" & Me.businessOfficeTypeStandardCorrespondence & Chr(13) & Chr(10))
		sb.Append("事業所区分：相当サービス 可能フラグ ：" & Me.businessOfficeTypeEquivalentService & Chr(13) & Chr(10))
		sb.Append("事業所区分：その他 可能フラグ　　　 ：" & Me.businessOfficeTypeOthers & Chr(13) & Chr(10))
		sb.Append("事業所区分：地域密着 可能フラグ　　 ：" & Me.businessOfficeTypeRegionalSticking & Chr(13) & Chr(10))
		sb.Append("外部サービス利用可否フラグ　　　　　：" & Me.externalService & Chr(13) & Chr(10))
		sb.Append("外部利用サービス種類コード 　　　　 ：" & Me.externalServiceKindCode & Chr(13) & Chr(10))
		sb.Append("外部利用サービス種類コード 　　　　 ：" & Me.externalServiceKindCode & Chr(13) & Chr(10))
		sb.Append("特別地域加算設定可能フラグ 　　　　 ：" & Me.specialAreaAdder & Chr(13) & Chr(10))
		sb.Append("種類支給限度額設定可能フラグ 　　　 ：" & Me.amountKindProvisionLimit & Chr(13) & Chr(10))
		sb.Append("処遇改善加算設定可能フラグ 　　　   ：" & Me.syogukaizen & Chr(13) & Chr(10))
		sb.Append("特定処遇改善加算設定可能フラグ 　　 ：" & Me.tokuteisyogukaizen & Chr(13) & Chr(10))
		sb.Append("サービス区分コード           　　　 ：" & Me.officeOfServiceType & Chr(13) & Chr(10))

		' The identification object goes last, after all labelled lines.
		' StringBuilder.Append(Object) writes the object's own ToString and appends nothing when
		' the reference is Nothing.
		sb.Append(Me.identificationNo)
		sb.Append(Chr(13) & Chr(10))

		Return sb.ToString()

	End Function
#End Region

End Class
End Namespace
