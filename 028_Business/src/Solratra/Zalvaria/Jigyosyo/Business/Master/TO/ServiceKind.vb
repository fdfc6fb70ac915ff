' Holds plain data objects for service master work. ServiceKind's identity is its service type,
' kind code and start month; its other attributes and flags are filled by setters after
' construction. ServiceLoadState lists load states with alias names, and ServiceLoadResult carries
' one state and two record counts. Three classes hold search conditions. ServiceKind resolves its
' identification number through IdentificationNoMaster using the start month fixed at
' construction, ServiceMasterOptionSearchCondition turns its stored duration code into a
' RequiredTime range through a shared table built once, and ServiceSearchConfiguration can be
' copied field by field with Clone.
Option Strict On

Imports System.Text

Namespace Solratra.Zalvaria.Jigyosyo.Business.Master.TO
    '**********************************************************
    ' サービス種類TO
    '**********************************************************
    Public Class ServiceKind

        ''' <summary>
        ''' Only the constructor sets this field, and the same holds for serviceKindCode and
        ''' startMonth. These three are the fields that Equals and GetHashCode use, so an instance's
        ''' hash cannot change after it is placed in a hashed collection.
        ''' </summary>
        Private serviceTypeValue As ServiceType             ' サービス区分
        ''' <summary>
        ''' The field starts as String.Empty, but the constructor overwrites it with whatever is
        ''' passed, Nothing included. Equals, GetHashCode and IsMunicipalityBenefit all call methods
        ''' on it, so a Nothing code makes them throw.
        ''' </summary>
        Private serviceKindCode As String = String.Empty    ' サービス種類コード
        ''' <summary>
        ''' The constructor overwrites this too. Besides being part of identity, it is the month
        ''' that SetIdentificationNo passes to the identification master, so every lookup uses this
        ''' one month.
        ''' </summary>
        Private startMonth As String = String.Empty         ' 適用開始年月
        ''' <summary>
        ''' Not part of identity, unlike the start month. It stays String.Empty until SetEndMonth is
        ''' called, and nothing compares it with the start month.
        ''' </summary>
        Private endMonth As String = String.Empty           ' 適用終了年月
        Private serviceKindName As String = String.Empty    ' サービス種類名称
        Private searchConditionCode As String = String.Empty    ' サービス種類コードSCコード
        Private daysPattern As String = String.Empty        ' 実日数計算パターン
        ''' <summary>
        ''' This and every later Boolean flag start False and change only through their own setter,
        ''' so a flag that no caller sets reads as False.
        ''' </summary>
        Private unitPriceInput As Boolean = False           ' 単位数単価入力可否フラグ
        Private discountInput As Boolean = False            ' 割引率入力可否フラグ
        Private lendWelfareEquipment As Boolean = False     ' 福祉用具貸与フラグ
        Private summaryPattern As String = String.Empty     ' 集計パターン
        Private socialWelfareReduction As Boolean = False   ' 社会福祉法人軽減対象フラグ
        Private tokuteiJigyousyo As Boolean = False         ' 特定事業所加算設定可否フラグ
        Private baseServiceExpenseRate As Boolean = False   ' 基準該当サービス費比率設定可否フラグ
        Private foodResidentCost As Boolean = False         '食費・居住費計算可否フラグ
        ''' <summary>
        ''' Holds the object that SetIdentificationNo resolved, not the raw code passed to it. It
        ''' keeps its type's default until that method runs.
        ''' </summary>
        Private identificationNo As ControlMaster.TO.IdentificationNo               ' 識別期間No
        '事業所区分
        Private businessOfficeTypeSpecification As Boolean = False          '指定 可能フラグ
        Private businessOfficeTypeStandardCorrespondence As Boolean = False '基準該当 可能フラグ
        Private businessOfficeTypeEquivalentService As Boolean = False      '相当サービス 可能フラグ
        Private businessOfficeTypeOthers As Boolean = False                 'その他 可能フラグ
        Private businessOfficeTypeRegionalSticking As Boolean = False       '地域密着 可能フラグ
        ''' <summary>
        ''' Kept apart from businessOfficeTypeRegionalSticking above. Each has its own setter and
        ''' getter, so setting one leaves the other unchanged.
        ''' </summary>
        Private enterpriseOfficeTypeRegionalSticking As Boolean = False     '事業所区分：地域密着 可能フラグ
        Private sogoRateGakuType As String = String.Empty   '総合単位数単価額区分
        Private areaUnitPriceType As String = String.Empty  '地域単価区分
        Private externalService As Boolean = False          '外部サービス利用可否フラグ
        ''' <summary>
        ''' Kept independently of externalService. Nothing here clears this code when that flag is
        ''' False.
        ''' </summary>
        Private externalServiceKindCode As String = String.Empty    '外部利用サービス種類コード
        Private specialAreaAdder As Boolean = False         '特別地域加算設定可能フラグ
        Private amountKindProvisionLimit As Boolean = False '種類支給限度額設定可能フラグ
        ''' <summary>
        ''' CanHaveOffice reads this field and SetHavaOffice writes it.
        ''' </summary>
        Private haveoffice As Boolean = False               '事務室設定可能フラグ
        Private syogukaizen As Boolean = False              '処遇改善加算設定可否フラグ

        ''' <summary>
        ''' コンストラクタ
        ''' </summary>
        ''' <param name="serviceTypeValue">サービス区分</param>
        ''' <param name="serviceKindCode">サービス種類コード</param>
        ''' <param name="startMonth">適用開始年月</param>
        Public Sub New(ByVal serviceTypeValue As ServiceType, _
                       ByVal serviceKindCode As String, _
                       ByVal startMonth As String)
            ' Stores the three identity values as given, without checks. The other initialized
            ' fields keep their empty strings and False flags until a setter runs.
            Me.serviceTypeValue = serviceTypeValue
            Me.serviceKindCode = serviceKindCode
            Me.startMonth = startMonth
        End Sub

        ''' <summary>
        ''' サービス区分の取得
        ''' </summary>
        ''' <returns>サービス区分</returns>
        Public Function GetServiceType() As ServiceType
            ' Returns the constructor's value. Aliases such as ServiceType.Kaigo and CareService
            ' are the same value 1, so a caller cannot tell which name was used.
            Return serviceTypeValue
        End Function

        ''' <summary>
        ''' サービス種類コードの取得
        ''' </summary>
        ''' <returns>サービス種類コード</returns>
        Public Function GetServiceKindCode() As String
            ' Returns the code exactly as passed, with no trimming or padding. This matters for
            ' the exact-string tests in IsMunicipalityBenefit and CanAbbreviation.
            Return serviceKindCode
        End Function

        ''' <summary>
        ''' 適用開始年月の取得
        ''' </summary>
        ''' <returns>適用開始年月</returns>
        Public Function GetStartMonth() As String
            ' This is the same start month that Equals compares and that SetIdentificationNo uses
            ' for its lookup.
            Return startMonth
        End Function

        ''' <summary>
        ''' 適用終了年月の取得
        ''' </summary>
        ''' <returns>適用終了年月</returns>
        Public Function GetEndMonth() As String
            ' String.Empty until SetEndMonth runs.
            Return endMonth
        End Function

        ''' <summary>
        ''' サービス種類名称の取得
        ''' </summary>
        ''' <returns>サービス種類名称</returns>
        Public Function GetServiceKindName() As String
            ' String.Empty until SetServiceKindName runs; the name plays no part in Equals.
            Return serviceKindName
        End Function

        ''' <summary>
        ''' サービス種類コード検索項目コードの取得
        ''' </summary>
        ''' <returns>サービス種類コード検索項目コード</returns>
        Public Function GetSearchConditionCode() As String
            ' Written by SetSearchConditionCode, whose parameter is named conditionCode;
            ' String.Empty before that.
            Return searchConditionCode
        End Function

        ''' <summary>
        ''' 実日数計算パターンの取得
        ''' </summary>
        ''' <returns>実日数計算パターン</returns>
        Public Function GetDaysPattern() As String
            ' Returns the pattern string as set; this class does no calculation with it.
            Return daysPattern
        End Function

        ''' <summary>
        ''' 摘要：単位数単価入力可否フラグの取得
        ''' </summary>
        ''' <returns>摘要：単位数単価入力可否フラグ</returns>
        Public Function CanInputUnitPrice() As Boolean
            ' False unless SetInputUnitPrice was called with True.
            Return unitPriceInput
        End Function

        ''' <summary>
        ''' 摘要：割引率入力可否フラグの取得
        ''' </summary>
        ''' <returns>摘要：割引率入力可否フラグ</returns>
        Public Function CanInputDiscount() As Boolean
            Return discountInput
        End Function

        ''' <summary>
        ''' 福祉用具貸与フラグの取得
        ''' </summary>
        ''' <returns>福祉用具貸与フラグ</returns>
        Public Function IsLendWelfareEquipment() As Boolean
            ' Paired with SetLendWelfareEquipment, whose parameter is named welfareEquipmentLend.
            Return lendWelfareEquipment
        End Function

        ''' <summary>
        ''' 集計パターンの取得
        ''' </summary>
        ''' <returns>集計パターン</returns>
        Public Function GetSummaryPattern() As String
            Return summaryPattern
        End Function

        ''' <summary>
        ''' 社会福祉法人軽減対象フラグの取得
        ''' </summary>
        ''' <returns>社会福祉法人軽減対象フラグ</returns>
        Public Function IsSocialWelfareReduction() As Boolean
            Return socialWelfareReduction
        End Function

        ''' <summary>
        ''' 特定事業所加算設定可否フラグの取得
        ''' </summary>
        ''' <returns>特定事業所加算設定可否フラグ</returns>
        Public Function IsTokuteiJigyousyo() As Boolean
            Return tokuteiJigyousyo
        End Function

        ''' <summary>
        ''' 基準該当サービス費比率設定可否フラグの取得
        ''' </summary>
        ''' <returns>基準該当サービス費比率設定可否フラグ</returns>
        Public Function CanSetBseServiceExpenseRate() As Boolean
            ' The getter is named CanSetBseServiceExpenseRate; it is paired with
            ' SetBaseServiceExpenseRate.
            Return baseServiceExpenseRate
        End Function

        ''' <summary>
        ''' 食費・居住費計算可否フラグの取得
        ''' </summary>
        ''' <returns>食費・居住費計算可否フラグ</returns>
        Public Function CanSetFoodResidentCost() As Boolean
            Return foodResidentCost
        End Function

        ''' <summary>
        ''' 識別区分の取得
        ''' </summary>
        ''' <returns>識別区分</returns>
        Public Function GetIdentificationNo() As ControlMaster.TO.IdentificationNo
            ' Returns what SetIdentificationNo looked up, or the type's default if that method has
            ' not run.
            Return Me.identificationNo
        End Function

        ''' <summary>
        ''' 事業所区分：指定 可能フラグの取得
        ''' </summary>
        ''' <returns>事業所区分：指定 可能フラグ</returns>
        Public Function CanSetBusinessOfficeTypeSpecification() As Boolean
            Return businessOfficeTypeSpecification
        End Function

        ''' <summary>
        ''' 事業所区分：基準該当 可能フラグの取得
        ''' </summary>
        ''' <returns>事業所区分：基準該当 可能フラグ</returns>
        Public Function CanSetBusinessOfficeTypeStandardCorrespondence() As Boolean
            Return businessOfficeTypeStandardCorrespondence
        End Function

        ''' <summary>
        ''' 事業所区分：相当サービス 可能フラグの取得
        ''' </summary>
        ''' <returns>事業所区分：相当サービス 可能フラグ</returns>
        Public Function CanSetBusinessOfficeTypeEquivalentService() As Boolean
            Return businessOfficeTypeEquivalentService
        End Function

        ''' <summary>
        ''' 事業所区分：その他 可能フラグの取得
        ''' </summary>
        ''' <returns>事業所区分：その他 可能フラグ</returns>
        Public Function CanSetBusinessOfficeTypeOthers() As Boolean
            Return businessOfficeTypeOthers
        End Function

        ''' <summary>
        ''' 事業所区分：地域密着 可能フラグの取得
        ''' </summary>
        ''' <returns>事業所区分：地域密着 可能フラグ</returns>
        Public Function CanSetBusinessOfficeTypeRegionalSticking() As Boolean
            ' Reads businessOfficeTypeRegionalSticking. CanSetEnterpriseOfficeTypeRegionalSticking
            ' below carries the same description but reads a different field.
            Return businessOfficeTypeRegionalSticking
        End Function

        ''' <summary>
        ''' 事業所区分：地域密着 可能フラグの取得
        ''' </summary>
        ''' <returns>事業所区分：地域密着 可能フラグ</returns>
        Public Function CanSetEnterpriseOfficeTypeRegionalSticking() As Boolean
            Return enterpriseOfficeTypeRegionalSticking
        End Function

        ''' <summary>
        ''' 総合単位数単価額区分の取得
        ''' </summary>
        ''' <returns>総合単位数単価額区分</returns>
        Public Function GetSogoRateGakuType() As String
            Return sogoRateGakuType
        End Function

        ''' <summary>
        ''' 地域単価区分の取得
        ''' </summary>
        ''' <returns>地域単価区分</returns>
        Public Function GetAreaUnitPriceType() As String
            Return areaUnitPriceType
        End Function

        ''' <summary>
        ''' 市町村単独事業かの取得
        ''' </summary>
        ''' <returns>市町村単独事業ならTrue</returns>
        Public Function IsMunicipalityBenefit() As Boolean
            ' String.Equals compares ordinally and is case-sensitive, so only the exact two
            ' characters "81" give True. Codes such as "081" or " 81" give False, and a Nothing
            ' code throws NullReferenceException.
            If serviceKindCode.Equals("81") Then
                Return True
            End If
            Return False
        End Function

        ''' <summary>
        ''' 外部サービス利用可否フラグの取得
        ''' </summary>
        ''' <returns>外部サービス利用可否フラグ</returns>
        Public Function CanUseExternalService() As Boolean
            Return externalService
        End Function

        ''' <summary>
        ''' 外部利用サービス種類コードの取得
        ''' </summary>
        ''' <returns>外部利用サービス種類コード</returns>
        Public Function GetExternalServiceKindCode() As String
            ' Returned whether or not CanUseExternalService is True; the two values are not linked
            ' here.
            Return externalServiceKindCode
        End Function

        ''' <summary>
        ''' 特別地域加算設定可能フラグの取得
        ''' </summary>
        ''' <returns>特別地域加算設定可能フラグ</returns>
        Public Function CanSetSpecialAreaAdder() As Boolean
            Return specialAreaAdder
        End Function

        ''' <summary>
        ''' 種類支給限度額設定可能フラグの取得
        ''' </summary>
        ''' <returns>種類支給限度額設定可能フラグ</returns>
        Public Function CanAmountKindProvisionLimit() As Boolean
            Return amountKindProvisionLimit
        End Function

        ''' <summary>
        ''' 事務室設定可能フラグの取得
        ''' </summary>
        ''' <returns>事務室設定可能フラグ</returns>
        Public Function CanHaveOffice() As Boolean
            ' Backed by the haveoffice field, which the setter SetHavaOffice writes.
            Return haveoffice
        End Function

        ''' <summary>
        ''' 処遇改善加算設定可能フラグの取得
        ''' </summary>
        ''' <returns>処遇改善加算設定可能フラグ</returns>
        Public Function IsSyogukaizen() As Boolean
            Return syogukaizen
        End Function

        ''' <summary>
        ''' 提供票区分がSammary、CheckSheet、Input1、Input2を持つものか
        ''' </summary>
        ''' <returns>Summary、CheckSheet、Input1、Input2を持つ場合はTrue</returns>
        Public Function CanAbbreviation() As Boolean
            ' Matches the kind code against a fixed list of thirteen exact strings. For example,
            ' "13" gives True and "14" gives False. Because VB string comparison treats Nothing as
            ' an empty string, a Nothing code falls to Case Else and gives False instead of
            ' throwing.
            Select Case serviceKindCode
                Case "13", _
                        "17", _
                        "33", _
                        "35", _
                        "61", _
                        "65", _
                        "66", _
                        "67", _
                        "71", _
                        "73", _
                        "75", _
                        "76", _
                        "77"
                    Return True
                Case Else
                    Return False
            End Select
        End Function


        ''' <summary>
        ''' サービス種類名称の設定
        ''' </summary>
        ''' <param name="serviceKindName">サービス種類名称</param>
        Public Sub SetServiceKindName(ByVal serviceKindName As String)
            ' Setters store the value as given, with no validation or trimming. Nothing is
            ' accepted and is later returned by the matching getter.
            Me.serviceKindName = serviceKindName
        End Sub

        ''' <summary>
        ''' 適用終了年月の指定
        ''' </summary>
        ''' <param name="endMonth">適用月度</param>
        Public Sub SetEndMonth(ByVal endMonth As String)
            ' Any string is kept; there is no check of its format or against the start month.
            Me.endMonth = endMonth
        End Sub

        ''' <summary>
        ''' サービス種類コード検索項目コードの設定
        ''' </summary>
        ''' <param name="conditionCode">サービス種類コード検索項目コード</param>
        Public Sub SetSearchConditionCode(ByVal conditionCode As String)
            searchConditionCode = conditionCode
        End Sub


        ''' <summary>
        ''' 実日数計算パターンの設定
        ''' </summary>
        ''' <param name="daysPattern">実日数計算パターン</param>
        Public Sub SetDaysPattern(ByVal daysPattern As String)
            Me.daysPattern = daysPattern
        End Sub

        ''' <summary>
        ''' 摘要：単位数単価入力可否フラグの設定
        ''' </summary>
        ''' <param name="unitPriceInput">摘要：単位数単価入力可否フラグ</param>
        Public Sub SetInputUnitPrice(ByVal unitPriceInput As Boolean)
            Me.unitPriceInput = unitPriceInput
        End Sub

        ''' <summary>
        ''' 摘要：割引率入力可否フラグの設定
        ''' </summary>
        ''' <param name="discountInput">摘要：割引率入力可否フラグ</param>
        Public Sub SetInputDiscount(ByVal discountInput As Boolean)
            Me.discountInput = discountInput
        End Sub

        ''' <summary>
        ''' 福祉用具貸与フラグの設定
        ''' </summary>
        ''' <param name="welfareEquipmentLend">福祉用具貸与フラグ</param>
        Public Sub SetLendWelfareEquipment(ByVal welfareEquipmentLend As Boolean)
            ' The parameter welfareEquipmentLend is assigned directly to the lendWelfareEquipment
            ' field.
            Me.lendWelfareEquipment = welfareEquipmentLend
        End Sub

        ''' <summary>
        ''' 集計パターンの設定
        ''' </summary>
        ''' <param name="summaryPattern">集計パターン</param>
        Public Sub SetSummaryPattern(ByVal summaryPattern As String)
            Me.summaryPattern = summaryPattern
        End Sub

        ''' <summary>
        ''' 特定事業所加算設定可否フラグの設定
        ''' </summary>
        ''' <param name="tokuteiJigyousyo">特定事業所加算設定可否フラグ</param>
        Public Sub SetTokuteiJigyousyo(ByVal tokuteiJigyousyo As Boolean)
            Me.tokuteiJigyousyo = tokuteiJigyousyo
        End Sub

        ''' <summary>
        ''' 社会福祉法人軽減対象フラグの設定
        ''' </summary>
        ''' <param name="socialWelfareReduction">社会福祉法人軽減対象フラグ</param>
        Public Sub SetSocialWelfareReduction(ByVal socialWelfareReduction As Boolean)
            Me.socialWelfareReduction = socialWelfareReduction
        End Sub

        ''' <summary>
        ''' 基準該当サービス費比率設定可否フラグの設定
        ''' </summary>
        ''' <param name="baseServiceExpenseRate">基準該当サービス費比率設定可否フラグ</param>
        Public Sub SetBaseServiceExpenseRate(ByVal baseServiceExpenseRate As Boolean)
            Me.baseServiceExpenseRate = baseServiceExpenseRate
        End Sub

        ''' <summary>
        ''' 食費・居住費計算可否フラグの設定
        ''' </summary>
        ''' <param name="foodResidentCost">食費・居住費計算可否フラグ</param>
        Public Sub SetFoodResidentCost(ByVal foodResidentCost As Boolean)
            Me.foodResidentCost = foodResidentCost
        End Sub

        ''' <summary>
        ''' 識別区分の指定
        ''' </summary>
        ''' <param name="identificationNo">識別区分</param>
        Public Sub SetIdentificationNo(ByVal identificationNo As String)
            ' Fetches the master on every call instead of keeping it in a field.
            Dim master As ControlMaster.IdentificationNoMaster = ControlMaster.IdentificationNoMaster.GetInstance()
            ' Resolves the raw code against startMonth, which the constructor fixed, so the result
            ' depends on both the code and this kind's start month. Whatever the master returns is
            ' stored without checks.
            Me.identificationNo = master.GetIdentificationNo(identificationNo, startMonth)
        End Sub

        ''' <summary>
        ''' 事業所区分：指定 可能フラグの設定
        ''' </summary>
        ''' <param name="businessOfficeTypeSpecification">事業所区分：指定 可能フラグ</param>
        Public Sub SetBusinessOfficeTypeSpecification(ByVal businessOfficeTypeSpecification As Boolean)
            Me.businessOfficeTypeSpecification = businessOfficeTypeSpecification
        End Sub

        ''' <summary>
        ''' 事業所区分：基準該当 可能フラグの設定
        ''' </summary>
        ''' <param name="businessOfficeTypeStandardCorrespondence">事業所区分：基準該当 可能フラグ</param>
        Public Sub SetBusinessOfficeTypeStandardCorrespondence(ByVal businessOfficeTypeStandardCorrespondence As Boolean)
            Me.businessOfficeTypeStandardCorrespondence = businessOfficeTypeStandardCorrespondence
        End Sub

        ''' <summary>
        ''' 事業所区分：相当サービス 可能フラグの設定
        ''' </summary>
        ''' <param name="businessOfficeTypeEquivalentService">事業所区分：相当サービス 可能フラグ</param>
        Public Sub SetBusinessOfficeTypeEquivalentService(ByVal businessOfficeTypeEquivalentService As Boolean)
            Me.businessOfficeTypeEquivalentService = businessOfficeTypeEquivalentService
        End Sub

        ''' <summary>
        ''' 事業所区分：その他 可能フラグの設定
        ''' </summary>
        ''' <param name="businessOfficeTypeOthers">事業所区分：その他 可能フラグ</param>
        Public Sub SetBusinessOfficeTypeOthers(ByVal businessOfficeTypeOthers As Boolean)
            Me.businessOfficeTypeOthers = businessOfficeTypeOthers
        End Sub

        ''' <summary>
        ''' 事業所区分：地域密着 可能フラグの設定
        ''' </summary>
        ''' <param name="businessOfficeTypeRegionalSticking">事業所区分：地域密着 可能フラグ</param>
        Public Sub SetBusinessOfficeTypeRegionalSticking(ByVal businessOfficeTypeRegionalSticking As Boolean)
            Me.businessOfficeTypeRegionalSticking = businessOfficeTypeRegionalSticking
        End Sub

        ''' <summary>
        ''' 事業所区分：地域密着 可能フラグの設定(事業所区分転用用)
        ''' </summary>
        ''' <param name="enterpriseOfficeTypeRegionalSticking">事業所区分：地域密着 可能フラグ</param>
        Public Sub SetEnterpriseOfficeTypeRegionalSticking(ByVal enterpriseOfficeTypeRegionalSticking As Boolean)
            ' Writes only enterpriseOfficeTypeRegionalSticking;
            ' CanSetBusinessOfficeTypeRegionalSticking is unaffected.
            Me.enterpriseOfficeTypeRegionalSticking = enterpriseOfficeTypeRegionalSticking
        End Sub

        ''' <summary>
        ''' 総合単位数単価額区分の設定
        ''' </summary>
        ''' <param name="sogoRateGakuType">総合単位数単価額区分</param>
        Public Sub SetSogoRateGakuType(ByVal sogoRateGakuType As String)
            Me.sogoRateGakuType = sogoRateGakuType
        End Sub

        ''' <summary>
        ''' 地域単価区分の設定
        ''' </summary>
        ''' <param name="areaUnitPriceType">地域単価区分</param>
        Public Sub SetAreaUnitPriceType(ByVal areaUnitPriceType As String)
            Me.areaUnitPriceType = areaUnitPriceType
        End Sub

        ''' <summary>
        ''' 外部サービス利用可否フラグの設定
        ''' </summary>
        ''' <param name="externalService">外部サービス利用可否フラグ</param>
        Public Sub SetExternalService(ByVal externalService As Boolean)
            Me.externalService = externalService
        End Sub

        ''' <summary>
        ''' 外部利用サービス種類コードの設定
        ''' </summary>
        ''' <param name="externalServiceKindCode">外部利用サービス種類コード</param>
        Public Sub SetExternalServiceKindCode(ByVal externalServiceKindCode As String)
            Me.externalServiceKindCode = externalServiceKindCode
        End Sub

        ''' <summary>
        ''' 特別地域加算設定可能フラグの設定
        ''' </summary>
        ''' <param name="specialAreaAdder">特別地域加算設定可能フラグ</param>
        Public Sub SetSpecialAreaAdder(ByVal specialAreaAdder As Boolean)
            Me.specialAreaAdder = specialAreaAdder
        End Sub

        ''' <summary>
        ''' 種類支給限度額設定可能フラグの設定
        ''' </summary>
        ''' <param name="amountKindProvisionLimit">種類支給限度額設定可能フラグ</param>
        Public Sub SetAmountKindProvisionLimit(ByVal amountKindProvisionLimit As Boolean)
            Me.amountKindProvisionLimit = amountKindProvisionLimit
        End Sub

        ''' <summary>
        ''' 事務室設定可能フラグの設定
        ''' </summary>
        ''' <param name="haveoffice">事務室設定可能フラグ</param>
        Public Sub SetHavaOffice(ByVal haveoffice As Boolean)
            Me.haveoffice = haveoffice
        End Sub

        ''' <summary>
        ''' 処遇改善加算設定可否フラグの設定
        ''' </summary>
        ''' <param name="syogukaizen">処遇改善加算設定可否フラグ</param>
        Public Sub SetSyogukaizen(ByVal syogukaizen As Boolean)
            Me.syogukaizen = syogukaizen
        End Sub

        ''' <summary>
        ''' 一致性の検証
        ''' </summary>
        ''' <param name="obj">検証対象オブジェクト</param>
        ''' <returns>一致する場合true、そうでない場合false</returns>
        Public Overrides Function Equals(ByVal obj As Object) As Boolean
            ' TypeOf is False for Nothing, so Equals(Nothing) returns False. An instance of a
            ' derived class passes this test and is compared by the same three fields.
            If Not TypeOf obj Is ServiceKind Then
                Return False
            End If

            Dim other As ServiceKind = DirectCast(obj, ServiceKind)
            ' Only type, kind code and start month decide equality. For example, two kinds built
            ' with (CareService, "13", the same month) are equal even if one has a name and flags
            ' set and the other has none. Building one with ServiceType.Kaigo still matches,
            ' because that alias is also 1. The string comparisons are ordinal, and a Nothing code
            ' or month on this instance throws.
            If serviceTypeValue = other.serviceTypeValue _
                    AndAlso serviceKindCode.Equals(other.serviceKindCode) _
                    AndAlso startMonth.Equals(other.startMonth) Then

                Return True
            End If

            Return False
        End Function

        ''' <summary>
        ''' ハッシュコードの取得
        ''' </summary>
        ''' <returns>ハッシュコード</returns>
        Public Overrides Function GetHashCode() As Integer
            ' XORs the hashes of the same three fields that Equals compares, so equal instances
            ' always get equal hashes. A Nothing code or month throws here as well.
            Return serviceTypeValue.GetHashCode() Xor _
                   serviceKindCode.GetHashCode() Xor _
                   startMonth.GetHashCode()
        End Function

        ''' <summary>
        ''' 文字列化
        ''' </summary>
        ''' <returns>自身の文字列表現</returns>
        Public Overrides Function ToString() As String
            ' Builds a multi-line dump with one label and value per line, each ending in CrLf, and
            ' appends the identification object last.
            Dim buf As New StringBuilder()
            ' Concatenating the enum with & writes its numeric value, such as 1 for CareService,
            ' not the member name.
            buf.Append("サービス区分　　　　　　　　　　　　：" & serviceTypeValue & ControlChars.CrLf)
            buf.Append("サービス種類コード　　　　　　　　　：" & serviceKindCode & ControlChars.CrLf)
            buf.Append("適用開始年月　　　　　　　　　　　　：" & startMonth & ControlChars.CrLf)
            buf.Append("適用終了年月　　　　　　　　　　　　：" & endMonth & ControlChars.CrLf)
            buf.Append("サービス種類名称　　　　　　　　　　：" & serviceKindName & ControlChars.CrLf)
            buf.Append("サービス種類コード検索項目コード　　：" & searchConditionCode & ControlChars.CrLf)
            buf.Append("実日数計算パターン　　　　　　　　　：" & daysPattern & ControlChars.CrLf)
            ' Booleans concatenate as True or False.
            buf.Append("摘要：単位数単価入力可否フラグ　　　：" & unitPriceInput & ControlChars.CrLf)
            buf.Append("摘要：割引率入力可否フラグ　　　　　：" & discountInput & ControlChars.CrLf)
            buf.Append("福祉用具貸与フラグ　　　　　　　　　：" & lendWelfareEquipment & ControlChars.CrLf)
            buf.Append("集計パターン　　　　　　　　　　　　：" & summaryPattern & ControlChars.CrLf)
            buf.Append("社会福祉法人軽減対象フラグ　　　　　：" & socialWelfareReduction & ControlChars.CrLf)
            buf.Append("基準該当サービス費比率設定可否フラグ：" & baseServiceExpenseRate & ControlChars.CrLf)
            buf.Append("食費・居住費設定可否フラグ　　　　　：" & foodResidentCost & ControlChars.CrLf)
            buf.Append("--- 交換情報識別番号 ---" & ControlChars.CrLf)
            buf.Append("事業所区分：指定 可能フラグ　　　　 ：" & businessOfficeTypeSpecification & ControlChars.CrLf)
            buf.Append("事業所区分：基準該当 可能フラグ　　 ：" & businessOfficeTypeStandardCorrespondence & ControlChars.CrLf)
            buf.Append("事業所区分：相当サービス 可能フラグ ：" & businessOfficeTypeEquivalentService & ControlChars.CrLf)
            buf.Append("事業所区分：その他 可能フラグ　　　 ：" & businessOfficeTypeOthers & ControlChars.CrLf)
            buf.Append("事業所区分：地域密着 可能フラグ　　 ：" & businessOfficeTypeRegionalSticking & ControlChars.CrLf)
            buf.Append("外部サービス利用可否フラグ　　　　　：" & externalService & ControlChars.CrLf)
            buf.Append("外部利用サービス種類コード 　　　　 ：" & externalServiceKindCode & ControlChars.CrLf)
            buf.Append("外部利用サービス種類コード 　　　　 ：" & externalServiceKindCode & ControlChars.CrLf)
            buf.Append("特別地域加算設定可能フラグ 　　　　 ：" & specialAreaAdder & ControlChars.CrLf)
            buf.Append("種類支給限度額設定可能フラグ 　　　 ：" & amountKindProvisionLimit & ControlChars.CrLf)
            buf.Append("処遇改善加算設定可能フラグ 　　　   ：" & syogukaizen & ControlChars.CrLf)


            ' The resolved identification object goes last, in whatever form its string conversion
            ' gives, followed by its own CrLf.
            buf.Append(identificationNo)
            buf.Append(ControlChars.CrLf)
            Return buf.ToString()
        End Function

    End Class
    '**********************************************************
    ' サービス取込み時状態
    '**********************************************************
    Public Enum ServiceLoadState
        ' “取込み準備完了”の状態
        BeforeLoad = 0
        ' 取込データロード中
        Loading = 1
        ' 取込データインポート中
        Importing = 2
        ' 事業所データにすべて取込み完了
        Complete = 3
        ' “取込みエラー”の状態
        Failer = 9

        ' The names below are the ones the callers use for these states.
        READ_FILE = Loading
        ''' <summary>
        ''' Each alias below is only another name for one of the five states. STATE_READING and
        ''' ReadStart equal Loading, which is 1, so a value set through one name compares equal to
        ''' all its aliases.
        ''' </summary>
        STATE_READING = Loading
        ReadStart = Loading
        ''' <summary>
        ''' CONNECT_DB, UPDATE_DATABASE, STATE_WRITING and ReadComp all equal Importing, which is 2.
        ''' If a Select Case has separate Case lines for two of them, only the first of those lines
        ''' ever runs.
        ''' </summary>
        CONNECT_DB = Importing
        UPDATE_DATABASE = Importing
        STATE_WRITING = Importing
        ReadComp = Importing
        ''' <summary>
        ''' LOADED, FINISHED and STATE_FINISH equal Complete, which is 3. Converting such a value to
        ''' text gives only one of the names that share it, and .NET does not promise which one.
        ''' </summary>
        LOADED = Complete
        FINISHED = Complete
        STATE_FINISH = Complete
        ''' <summary>
        ''' ROLLBACK, STATE_ERROR and [Error] equal Failer, which is 9. The values 4 to 8 have no
        ''' name, but an Integer cast into that range is still accepted by the type.
        ''' </summary>
        ROLLBACK = Failer
        STATE_ERROR = Failer
        [Error] = Failer
    End Enum
    '**********************************************************
    ' サービス取込み時結果
    '**********************************************************
    Public Class ServiceLoadResult
        ' 状態
        Private state As ServiceLoadState = ServiceLoadState.BeforeLoad
        ' 取込完了レコード件数
        Private loadedCount As Integer = 0
        ' 確定完了レコード件数
        Private importedCount As Integer = 0

        ''' <summary>
        ''' 初期化
        ''' </summary>
        Public Sub Initialize()
            ' Restores the values that the field initializers give a new instance, so one result
            ' object can be reused for another load.
            state = ServiceLoadState.BeforeLoad
            loadedCount = 0
            importedCount = 0
        End Sub


        ''' <summary>
        ''' 状態の取得
        ''' </summary>
        ''' <returns>状態</returns>
        Public Function GetLoadState() As ServiceLoadState
            ' Returns BeforeLoad on a new or initialized object. No order of states is enforced,
            ' because SetLoadState accepts any value.
            Return state
        End Function

        ''' <summary>
        ''' 取込完了レコード件数の取得
        ''' </summary>
        ''' <returns>取込完了レコード件数</returns>
        Public Function GetLoadedCount() As Integer
            ' Zero until SetLoadedCount runs.
            Return loadedCount
        End Function

        ''' <summary>
        ''' 確定完了レコード件数の取得
        ''' </summary>
        ''' <returns>確定完了レコード件数</returns>
        Public Function GetImportedCount() As Integer
            Return importedCount
        End Function

        ''' <summary>
        ''' 状態の設定
        ''' </summary>
        ''' <param name="state">状態</param>
        Public Sub SetLoadState(ByVal state As ServiceLoadState)
            ' Stores the state as given. Nothing checks that the counts match the state; callers
            ' set the state and the counts separately.
            Me.state = state
        End Sub

        ''' <summary>
        ''' 取込完了レコード件数の設定
        ''' </summary>
        ''' <param name="count">取込完了レコード件数</param>
        Public Sub SetLoadedCount(ByVal count As Integer)
            ' Any Integer is kept, including negative values or values larger than the imported
            ' count; the two counts are never compared here.
            Me.loadedCount = count
        End Sub

        ''' <summary>
        ''' 確定完了レコード件数の設定
        ''' </summary>
        ''' <param name="count">確定完了レコード件数</param>
        Public Sub SetImportedCount(ByVal count As Integer)
            ' Independent of loadedCount and may be set before or after it.
            Me.importedCount = count
        End Sub

    End Class
    '**********************************************************
    ' サービスマスタオプション検索条件
    '**********************************************************
    Public Class ServiceMasterOptionSearchCondition
        ''' <summary>
        ''' Every instance shares this table, which the shared constructor fills once before first
        ''' use; instances only read it. The keys are two-digit strings, so "01" is found but "1" is
        ''' not.
        ''' </summary>
        Private Shared requiredTimeMap As Hashtable = New Hashtable()

        ''' <summary>
        ''' Builds nine bands of 30 each, starting at 0; for example, "03" maps to 60 to 90.
        ''' Neighbouring bands share an edge: 30 ends "01" and starts "02". Whoever reads a range
        ''' decides whether its edges are inclusive.
        ''' </summary>
        Shared Sub New()
            requiredTimeMap.Add("01", New RequiredTime(0, 30))
            requiredTimeMap.Add("02", New RequiredTime(30, 60))
            requiredTimeMap.Add("03", New RequiredTime(60, 90))
            requiredTimeMap.Add("04", New RequiredTime(90, 120))
            requiredTimeMap.Add("05", New RequiredTime(120, 150))
            requiredTimeMap.Add("06", New RequiredTime(150, 180))
            requiredTimeMap.Add("07", New RequiredTime(180, 210))
            requiredTimeMap.Add("08", New RequiredTime(210, 240))
            ' The last band runs from 240 up to 9999, far wider than the others.
            requiredTimeMap.Add("09", New RequiredTime(240, 9999))
        End Sub

        ''' <summary>
        ''' 要介護状態コード
        ''' </summary>
        Private careStateCode As String = String.Empty
        ''' <summary>
        ''' 「加算・減算のみか」
        ''' </summary>
        Private onlyKagensan As Boolean = False
        ''' <summary>
        ''' 「定員超過・人員欠如」
        ''' </summary>
        Private lackStandardCode As String = String.Empty
        ''' <summary>
        ''' 旧措置入所者特定
        ''' </summary>
        Private oldMeasure As String = String.Empty
        ''' <summary>
        ''' 所要時間
        ''' </summary>
        Private requiredTimeCode As String = String.Empty
        ''' <summary>
        ''' 外部サービス種類コード
        ''' </summary>
        Private externalServiceKindCode As String = String.Empty

        ''' <summary>
        ''' コンストラクタ
        ''' </summary>
        Public Sub New()
            ' 処理なし
        End Sub

        ''' <summary>
        ''' 要介護状態コードの取得
        ''' </summary>
        ''' <returns>要介護状態コード</returns>
        Public Function GetCareStateCode() As String
            Return careStateCode
        End Function

        ''' <summary>
        ''' 「加算・減算のみか」の取得
        ''' </summary>
        ''' <returns>「加算・減算のみか」</returns>
        Public Function IsOnlyKagensan() As Boolean
            ' False until SetOnlyKagensan is called with True.
            Return onlyKagensan
        End Function

        ''' <summary>
        ''' 「定員超過・人員欠如」の取得
        ''' </summary>
        ''' <returns>「定員超過・人員欠如」</returns>
        Public Function GetLackStandardCode() As String
            Return lackStandardCode
        End Function

        ''' <summary>
        ''' 旧措置入所者特定の取得
        ''' </summary>
        ''' <returns>旧措置入所者特定</returns>
        Public Function GetOldMeasure() As String
            Return oldMeasure
        End Function

        ''' <summary>
        ''' 所要時間コードの取得
        ''' </summary>
        ''' <returns>所要時間コード</returns>
        Public Function GetRequiredTimeCode() As String
            ' Returns the raw code as stored; GetRequiredTime gives the range for it.
            Return requiredTimeCode
        End Function

        ''' <summary>
        ''' 所要時間の取得
        ''' </summary>
        ''' <returns>所要時間</returns>
        Public Function GetRequiredTime() As RequiredTime
            ' Looks the stored code up in the shared table. Hashtable returns Nothing for a
            ' missing key, and DirectCast passes that through, so any code other than "01" to
            ' "09", including the value held before SetRequiredTime runs, gives Nothing. A Nothing
            ' code throws, because Hashtable rejects Nothing keys. Every caller with the same code
            ' gets the same shared instance.
            Return DirectCast(requiredTimeMap(requiredTimeCode), RequiredTime)
        End Function

        ''' <summary>
        ''' 外部サービス種類コードの取得
        ''' </summary>
        ''' <returns>外部サービス種類コード</returns>
        Public Function GetExternalServiceKindCode() As String
            Return externalServiceKindCode
        End Function

        ''' <summary>
        ''' 要介護状態コードの設定
        ''' </summary>
        ''' <param name="careStateCode">要介護状態コード</param>
        Public Sub SetCareState(ByVal careStateCode As String)
            ' Stored as given; the matching getter is GetCareStateCode.
            Me.careStateCode = careStateCode
        End Sub

        ''' <summary>
        ''' 「加算・減算のみか」の設定
        ''' </summary>
        ''' <param name="onlyKagensan">「加算・減算のみか」</param>
        Public Sub SetOnlyKagensan(ByVal onlyKagensan As Boolean)
            Me.onlyKagensan = onlyKagensan
        End Sub

        ''' <summary>
        ''' 「定員超過・人員欠如」の設定
        ''' </summary>
        ''' <param name="lackStandardCode">「定員超過・人員欠如」</param>
        Public Sub SetLackStandard(ByVal lackStandardCode As String)
            ' Stored as given; the matching getter is GetLackStandardCode.
            Me.lackStandardCode = lackStandardCode
        End Sub

        ''' <summary>
        ''' 旧措置入所者特定の設定
        ''' </summary>
        ''' <param name="oldMeasure">旧措置入所者特定</param>
        Public Sub SetOldMeasure(ByVal oldMeasure As String)
            Me.oldMeasure = oldMeasure
        End Sub

        ''' <summary>
        ''' 所要時間コードの設定
        ''' </summary>
        ''' <param name="requiredTimeCode">所要時間コード</param>
        Public Sub SetRequiredTime(ByVal requiredTimeCode As String)
            ' Stores only the code and rejects no value. GetRequiredTime looks up the range on
            ' each call.
            Me.requiredTimeCode = requiredTimeCode
        End Sub

        ''' <summary>
        ''' 外部サービス種類コードの設定
        ''' </summary>
        ''' <param name="externalServiceKindCode">外部サービス種類コード</param>
        Public Sub SetExternalServiceKindCode(ByVal externalServiceKindCode As String)
            Me.externalServiceKindCode = externalServiceKindCode
        End Sub

        ''' <summary>
        ''' 文字列化
        ''' </summary>
        ''' <returns>自身の文字列表現</returns>
        Public Function ToString() As String
            ' Lists the six fields one per line; the duration code is printed, not its range.
            Dim buf As New StringBuilder()
            buf.Append("要介護状態コード：" & careStateCode & ControlChars.CrLf)
            buf.Append("加算・減算のみか：" & onlyKagensan & ControlChars.CrLf)
            buf.Append("定員超過・人員欠如：" & lackStandardCode & ControlChars.CrLf)
            buf.Append("旧措置入所者特定：" & oldMeasure & ControlChars.CrLf)
            buf.Append("所要時間コード：" & requiredTimeCode & ControlChars.CrLf)
            buf.Append("外部サービス種類コード：" & externalServiceKindCode & ControlChars.CrLf)
            Return buf.ToString()
        End Function

        ''' <summary>
        ''' 所要時間クラス
        ''' </summary>
        Public Class RequiredTime
            ''' <summary>
            ''' 開始時間
            ''' </summary>
            Private startTime As Short = 0
            ''' <summary>
            ''' 終了時間
            ''' </summary>
            Private endTime As Short = 0

            ''' <summary>
            ''' コンストラクタ
            ''' </summary>
            ''' <param name="startTime">開始時間</param>
            ''' <param name="endTime">終了時間</param>
            Public Sub New(ByVal startTime As Short, ByVal endTime As Short)
                ' Stores both ends without checking that start is below end; each entry in the
                ' shared table passes a start lower than its end.
                Me.startTime = startTime
                Me.endTime = endTime
            End Sub

            ''' <summary>
            ''' 開始時間の取得
            ''' </summary>
            ''' <returns>開始時間</returns>
            Public Function GetStartTime() As Short
                ' Only readers exist, so an instance keeps the range it was built with, even when
                ' the shared table hands it to many callers.
                Return startTime
            End Function

            ''' <summary>
            ''' 終了時間の取得
            ''' </summary>
            ''' <returns>終了時間</returns>
            Public Function GetEndTime() As Short
                Return Me.endTime
            End Function
        End Class
    End Class
    '**********************************************************
    ' サービスマスタ検索条件
    '**********************************************************
    Public Class ServiceMasterSearchCondition
        ''' <summary>
        ''' 事業所・施設等区分
        ''' </summary>
        Private officeType As String = String.Empty
        ''' <summary>
        ''' 人員配置区分
        ''' </summary>
        Private allocationType As String = String.Empty
        ''' <summary>
        ''' 夜間勤務条件基準
        ''' </summary>
        Private nightWorkBase As String = String.Empty

        ''' <summary>
        ''' コンストラクタ
        ''' </summary>
        Public Sub New()
            ' 処理なし
        End Sub

        ''' <summary>
        ''' 事業所・施設等区分の取得
        ''' </summary>
        ''' <returns>事業所・施設等区分</returns>
        Public Function GetOfficeType() As String
            ' String.Empty until SetOfficeType runs; this class only carries its three values.
            Return officeType
        End Function

        ''' <summary>
        ''' 人員配置区分の取得
        ''' </summary>
        ''' <returns>人員配置区分</returns>
        Public Function GetAllocationType() As String
            Return allocationType
        End Function

        ''' <summary>
        ''' 夜間勤務条件基準の取得
        ''' </summary>
        ''' <returns>夜間勤務条件基準</returns>
        Public Function GetNightWorkBase() As String
            Return nightWorkBase
        End Function

        ''' <summary>
        ''' 事業所・施設等区分の設定
        ''' </summary>
        ''' <param name="officeType">事業所・施設等区分</param>
        Public Sub SetOfficeType(ByVal officeType As String)
            ' Any string, including Nothing, is stored as given. ToString prints Nothing as empty
            ' because & treats it as an empty string.
            Me.officeType = officeType
        End Sub

        ''' <summary>
        ''' 人員配置区分の設定
        ''' </summary>
        ''' <param name="allocationType">人員配置区分</param>
        Public Sub SetAllocationType(ByVal allocationType As String)
            Me.allocationType = allocationType
        End Sub

        ''' <summary>
        ''' 夜間勤務条件基準の設定
        ''' </summary>
        ''' <param name="nightWorkBase">夜間勤務条件基準</param>
        Public Sub SetNightWorkBase(ByVal nightWorkBase As String)
            Me.nightWorkBase = nightWorkBase
        End Sub

        ''' <summary>
        ''' 文字列化
        ''' </summary>
        ''' <returns>自身の文字列表現</returns>
        Public Function ToString() As String
            ' Lists the three fields one per line, with labels padded to line up.
            Dim buf As New StringBuilder()
            buf.Append("事業所・施設等区分：" & officeType & ControlChars.CrLf)
            buf.Append("人員配置区分      ：" & allocationType & ControlChars.CrLf)
            buf.Append("夜間勤務条件基準  ：" & nightWorkBase & ControlChars.CrLf)
            Return buf.ToString()
        End Function
    End Class
    '**********************************************************
    ' サービス検索条件
    '**********************************************************
    Public Class ServiceSearchConfiguration
        ''' <summary>
        ''' The string fields start as String.Empty and the two times as 0, so an unset time cannot
        ''' be told apart from a time set to 0.
        ''' </summary>
        Private specialAreaAdder As String = String.Empty       ' 特別地域加算
        Private overLossType As String = String.Empty           ' 定員超過・人員欠如識別区分
        Private officeType As String = String.Empty             ' 事業所・施設区分
        Private facilityType As String = String.Empty           ' 施設類型
        ''' <summary>
        ''' Short limits the time to the range -32768 to 32767. The setters take Short, so a wider
        ''' value fails in the caller's conversion.
        ''' </summary>
        Private requiredStartTime As Short = 0                  ' 開始時間
        Private requiredEndTime As Short = 0                    ' 終了時間
        Private allocationType As String = String.Empty         ' 事業所　人員配置区分
        Private exerciseSystem As String = String.Empty         ' 機能訓練指導体制
        Private rehabilitation As String = String.Empty         ' リハビリテーション機能強化
        Private nightWorkBase As String = String.Empty          ' 夜間勤務条件基準
        Private acknowledgmentWing As String = String.Empty          ' 認知症専門棟
        Private officedivision As String = String.Empty      '事業所区分
        Private scaledivision As String = String.Empty      '規模区分
        Private areadivision As String = String.Empty      '地域区分
        Private syoguksn As String = String.Empty      '処遇改善加算

        ''' <summary>
        ''' Leaves every field at its initializer.
        ''' </summary>
        Public Sub New()
            ' 処理なし
        End Sub

        ''' <summary>
        ''' 特別地域加算の取得
        ''' </summary>
        ''' <returns>特別地域加算</returns>
        Public Function GetSpecialAreaAdder() As String
            Return Me.specialAreaAdder
        End Function

        ''' <summary>定員超過・人員欠如識別区分の取得</summary>
        Public Function GetOverLossType() As String
            Return Me.overLossType
        End Function

        ''' <summary>事業所・施設区分の取得</summary>
        Public Function GetOfficeType() As String
            Return Me.officeType
        End Function

        ''' <summary>施設類型の取得</summary>
        Public Function GetFacilityType() As String
            Return Me.facilityType
        End Function

        ''' <summary>開始時間の取得</summary>
        Public Function GetRequiredStartTime() As Short
            Return Me.requiredStartTime
        End Function

        ''' <summary>終了時間の取得</summary>
        Public Function GetRequiredEndTime() As Short
            ' Returned as stored, and 0 until SetRequiredEndTime runs.
            Return Me.requiredEndTime
        End Function

        ''' <summary>事業所　人員配置区分の取得</summary>
        Public Function GetAllocationType() As String
            Return Me.allocationType
        End Function

        ''' <summary>機能訓練指導体制の取得</summary>
        Public Function GetExerciseSystem() As String
            Return Me.exerciseSystem
        End Function

        ''' <summary>リハビリテーション機能強化の取得</summary>
        Public Function GetRehabilitation() As String
            Return Me.rehabilitation
        End Function

        ''' <summary>夜間勤務条件基準の取得</summary>
        Public Function GetNightWorkBase() As String
            Return Me.nightWorkBase
        End Function

        ''' <summary>認知症専門棟の取得</summary>
        Public Function GetAcknowledgmentWing() As String
            Return Me.acknowledgmentWing
        End Function

        ''' <summary>事業所区分の取得</summary>
        Public Function GetOfficedivision() As String
            ' Reads officedivision, which is separate from officeType above; each has its own
            ' setter.
            Return Me.officedivision
        End Function

        ''' <summary>規模区分の取得</summary>
        Public Function GetScaledivision() As String
            Return Me.scaledivision
        End Function

        ''' <summary>地域区分の取得</summary>
        Public Function GetAreaivision() As String
            ' The getter is named GetAreaivision; it returns areadivision, which SetAreadivision
            ' writes.
            Return Me.areadivision
        End Function

        ''' <summary>処遇改善加算の取得</summary>
        Public Function GetSyoguksn() As String
            ' Returned as a String.
            Return Me.syoguksn
        End Function

        ''' <summary>特別地域加算の設定</summary>
        Public Sub SetSpecialAreaAdder(ByVal specialAreaAdder As String)
            Me.specialAreaAdder = specialAreaAdder
        End Sub

        ''' <summary>定員超過・人員欠如識別区分の設定</summary>
        Public Sub SetOverLossType(ByVal overLossType As String)
            Me.overLossType = overLossType
        End Sub

        ''' <summary>事業所・施設区分の設定</summary>
        Public Sub SetOfficeType(ByVal officeType As String)
            Me.officeType = officeType
        End Sub

        ''' <summary>施設類型の設定</summary>
        Public Sub SetFacilityType(ByVal facilityType As String)
            Me.facilityType = facilityType
        End Sub

        ''' <summary>開始時間の設定</summary>
        Public Sub SetRequiredStartTime(ByVal requiredStartTime As Short)
            ' No check that the start is not after the end; each end is set on its own.
            Me.requiredStartTime = requiredStartTime
        End Sub

        ''' <summary>終了時間の設定</summary>
        Public Sub SetRequiredEndTime(ByVal requiredEndTime As Short)
            Me.requiredEndTime = requiredEndTime
        End Sub

        ''' <summary>事業所　人員配置区分の設定</summary>
        Public Sub SetAllocationType(ByVal allocationType As String)
            Me.allocationType = allocationType
        End Sub

        ''' <summary>機能訓練指導体制の設定</summary>
        Public Sub SetExerciseSystem(ByVal exerciseSystem As String)
            Me.exerciseSystem = exerciseSystem
        End Sub

        ''' <summary>リハビリテーション機能強化の設定</summary>
        Public Sub SetRehabilitation(ByVal rehabilitation As String)
            Me.rehabilitation = rehabilitation
        End Sub

        ''' <summary>夜間勤務条件基準の設定</summary>
        Public Sub SetNightWorkBase(ByVal nightWorkBase As String)
            Me.nightWorkBase = nightWorkBase
        End Sub

        ''' <summary>認知症専門棟の設定</summary>
        Public Sub SetAcknowledgmentWing(ByVal acknowledgmentWing As String)
            Me.acknowledgmentWing = acknowledgmentWing
        End Sub

        ''' <summary>事業所区分の設定</summary>
        Public Sub SetOfficedivision(ByVal officedivision As String)
            Me.officedivision = officedivision
        End Sub

        ''' <summary>規模区分の設定</summary>
        Public Sub SetScaledivision(ByVal scaledivision As String)
            Me.scaledivision = scaledivision
        End Sub

        ''' <summary>地域区分の設定</summary>
        Public Sub SetAreadivision(ByVal areadivision As String)
            Me.areadivision = areadivision
        End Sub

        ''' <summary>処遇改善加算の設定</summary>
        Public Sub SetSyoguksn(ByVal syoguksn As String)
            Me.syoguksn = syoguksn
        End Sub

        ''' <summary>
        ''' MemberwiseClone makes a shallow copy. Every field is a String or a Short and strings are
        ''' immutable, so setters on the copy leave the original unchanged. The result is typed
        ''' Object, so under Option Strict a caller must DirectCast it back to
        ''' ServiceSearchConfiguration to use its members.
        ''' </summary>
        Public Function Clone() As Object
            Return MemberwiseClone()
        End Function

        ''' <summary>文字列化</summary>
        Public Overrides Function ToString() As String
            ' Prints specialAreaAdder through acknowledgmentWing one per line; the times appear as
            ' plain numbers.
            Dim buf As New StringBuilder()
            buf.Append("特別地域加算　　　　　　　：" & specialAreaAdder & ControlChars.CrLf)
            buf.Append("定員超過・人員欠如識別区分：" & overLossType & ControlChars.CrLf)
            buf.Append("事業所・施設区分　　　　　：" & officeType & ControlChars.CrLf)
            buf.Append("施設類型　　　　　　　　　：" & facilityType & ControlChars.CrLf)
            buf.Append("開始時間　　　　　　　　　：" & requiredStartTime & ControlChars.CrLf)
            buf.Append("終了時間　　　　　　　　　：" & requiredEndTime & ControlChars.CrLf)
            buf.Append("事業所　人員配置区分　　　：" & allocationType & ControlChars.CrLf)
            buf.Append("機能訓練指導体制　　　　　：" & exerciseSystem & ControlChars.CrLf)
            buf.Append("リハビリテーション機能強化：" & rehabilitation & ControlChars.CrLf)
            buf.Append("夜間勤務条件基準　　　　　：" & nightWorkBase & ControlChars.CrLf)
            buf.Append("認知症専門棟　　　　　　　：" & acknowledgmentWing & ControlChars.CrLf)

            Return buf.ToString()
        End Function
    End Class
End Namespace
