' Represents one care service kind offered by an office, built from a service kind code. The
' constructor looks the kind up in ServiceKindMaster, sets a base service expense rate of 100 or 0
' from it, and fills an InsuranceServiceKindPayLimitBase with per-level limit amounts taken from
' an optional InsurancePayLimitMap. Which levels get amounts depends first on the master's kind
' code (27, 28, 76, 77), then on the kind's ServiceType, and for OLD kinds on the argument code
' again; any level not assigned stays 0. Callers then read a level's limit through
' GetInsuranceServiceKindPayLimit, and may replace the rate or the whole limit object through the
' setters. Equals and GetHashCode use only the kind code, and CanUseServiceKindCode separately
' checks a code against the constants declared here.
Imports Solratra.Zalvaria.Jigyosyo.Business.Ledger.MOffice.TO
Imports Solratra.Zalvaria.Jigyosyo.Business.Master
Imports Solratra.Zalvaria.Jigyosyo.Business.Master.TO
Imports System.text

Namespace Ledger.MInsurance.TO


    ''' <summary>
    ''' 事業所にて提供するサービスを保持するクラスです。
    ''' </summary>
    Public Class InsuranceService

        ''' <summary>
        ''' The master record for this kind. It is fetched once in the constructor and never
        ''' reassigned. Code, name, Equals, GetHashCode and ToString all read through it, so it must
        ''' not be Nothing.
        ''' </summary>
        Private serviceKind As ServiceKind

        ''' <summary>
        ''' Starts at 0 and is overwritten in the constructor with 100 or 0.
        ''' SetBaseServiceExpenseRate can later store any Short value.
        ''' </summary>
        Private baseServiceExpenseRate As Short = 0
        ''' <summary>
        ''' A fresh instance whose nine amounts all start at 0, so any level the constructor's
        ''' branches leave alone keeps 0. The constructor only calls setters on this object.
        ''' SetInsuranceServiceKindPayLimitBase may later swap it for another object or for Nothing.
        ''' </summary>
        Private kindPayLimitBase As New InsuranceServiceKindPayLimitBase

#Region "サービス種類定数"

        ''' <summary>
        ''' 訪問介護
        ''' </summary>
        Friend Const ServiceKindCode11 As String = "11"

        ''' <summary>
        ''' 訪問入浴介護
        ''' </summary>
        Friend Const ServiceKindCode12 As String = "12"

        ''' <summary>
        ''' 訪問看護
        ''' </summary>
        Friend Const ServiceKindCode13 As String = "13"

        ''' <summary>
        ''' 訪問ﾘﾊﾋﾞﾘﾃｰｼｮﾝ
        ''' </summary>
        Friend Const ServiceKindCode14 As String = "14"

        ''' <summary>
        ''' 定期巡回・随時対応型訪問介護看護
        ''' </summary>
        Friend Const ServiceKindCode15 As String = "15"

        ''' <summary>
        ''' 夜間対応型訪問介護
        ''' </summary>
        Friend Const ServiceKindCode16 As String = "16"

        ''' <summary>
        ''' 身体介護 
        ''' </summary>
        Friend Const ServiceKindCode17 As String = "17"

        ''' <summary>
        ''' 通所介護
        ''' </summary>
        Friend Const ServiceKindCode21 As String = "21"

        ''' <summary>
        ''' 通所ﾘﾊﾋﾞﾘﾃｰｼｮﾝ
        ''' </summary>
        Friend Const ServiceKindCode22 As String = "22"

        ''' <summary>
        ''' 訪問リハビリテーション
        ''' </summary>
        Friend Const ServiceKindCode43 As String = "43"

        ''' <summary>
        ''' 短期入所生活介護費
        ''' </summary>
        Friend Const ServiceKindCode71 As String = "71"

        ''' <summary>
        ''' 短期入所療養介護費
        ''' </summary>
        Friend Const ServiceKindCode72 As String = "72"

        ''' <summary>
        ''' 介護予防訪問看護
        ''' </summary>
        Friend Const ServiceKindCode61 As String = "61"

        ''' <summary>
        ''' 介護予防訪問ﾘﾊﾋﾞﾘﾃｰｼｮﾝ
        ''' </summary>
        Friend Const ServiceKindCode62 As String = "62"

        ''' <summary>
        ''' 介護予防通所リハビリテーション
        ''' </summary>
        Friend Const ServiceKindCode63 As String = "63"

        ''' <summary>
        ''' 介護予防短期入所生活介護費
        ''' </summary>
        Friend Const ServiceKindCode64 As String = "64"

        ''' <summary>
        ''' 介護予防短期入所療養介護費
        ''' </summary>
        Friend Const ServiceKindCode65 As String = "65"

        ''' <summary>
        ''' 介護予防居宅療養管理指導
        ''' </summary>
        Friend Const ServiceKindCode67 As String = "67"

        ''' <summary>
        ''' 居宅療養管理指導
        ''' </summary>
        Friend Const ServiceKindCode24 As String = "24"

        ''' <summary>
        ''' 通所介護
        ''' </summary>
        Friend Const ServiceKindCode25 As String = "25"

        ''' <summary>
        ''' 通所リハビリテーション
        ''' </summary>
        Friend Const ServiceKindCode74 As String = "74"

        ''' <summary>
        ''' 訪問リハビリテーション
        ''' </summary>
        Friend Const ServiceKindCode46 As String = "46"

        ''' <summary>
        ''' 福祉用具貸与
        ''' </summary>
        Friend Const ServiceKindCode23 As String = "23"

        ''' <summary>
        ''' 特定福祉用具販売
        ''' </summary>
        Friend Const ServiceKindCode26 As String = "26"

        ''' <summary>
        ''' 介護予防福祉用具貸与
        ''' </summary>
        Friend Const ServiceKindCode38 As String = "38"

        ''' <summary>
        ''' 特定介護予防福祉用具販売
        ''' </summary>
        Friend Const ServiceKindCode39 As String = "39"

        ''' <summary>
        ''' 地域密着 短期入所生活介護費
        ''' </summary>
        Friend Const ServiceKindCode27 As String = "27"

        ''' <summary>
        ''' 地域密着 短期入所療養介護費
        ''' </summary>
        Friend Const ServiceKindCode28 As String = "28"

        ''' <summary>
        ''' 地域密着 介護予防短期入所生活介護費
        ''' </summary>
        Friend Const ServiceKindCode76 As String = "76"

        ''' <summary>
        ''' 地域密着 介護予防短期入所療養介護費
        ''' </summary>
        Friend Const ServiceKindCode77 As String = "77"

        ''' <summary>
        ''' 複合型サービス
        ''' </summary>
        ''' <remarks>追加(2018/4/2)</remarks>
        Friend Const ServiceKindCode78 As String = "78"

#End Region

        ''' <summary>
        ''' 引数の介護サービス種類コードが取り扱い可能であるかを判定します。
        ''' </summary>
        Public Shared Function CanUseServiceKindCode(ByVal serviceKindCode As String) As Boolean

            ' Matching is exact and case-sensitive, and a Nothing argument throws
            ' NullReferenceException.
            If serviceKindCode.Equals(ServiceKindCode11) _
                OrElse serviceKindCode.Equals(ServiceKindCode12) _
                OrElse serviceKindCode.Equals(ServiceKindCode13) _
                OrElse serviceKindCode.Equals(ServiceKindCode14) _
                OrElse serviceKindCode.Equals(ServiceKindCode15) _
                OrElse serviceKindCode.Equals(ServiceKindCode16) _
                OrElse serviceKindCode.Equals(ServiceKindCode17) _
                OrElse serviceKindCode.Equals(ServiceKindCode21) _
                OrElse serviceKindCode.Equals(ServiceKindCode22) _
                OrElse serviceKindCode.Equals(ServiceKindCode43) _
                OrElse serviceKindCode.Equals(ServiceKindCode71) _
                OrElse serviceKindCode.Equals(ServiceKindCode72) _
                OrElse serviceKindCode.Equals(ServiceKindCode62) _
                OrElse serviceKindCode.Equals(ServiceKindCode63) _
                OrElse serviceKindCode.Equals(ServiceKindCode64) _
                OrElse serviceKindCode.Equals(ServiceKindCode67) _
                OrElse serviceKindCode.Equals(ServiceKindCode24) _
                OrElse serviceKindCode.Equals(ServiceKindCode25) _
                OrElse serviceKindCode.Equals(ServiceKindCode74) _
                OrElse serviceKindCode.Equals(ServiceKindCode46) _
                OrElse serviceKindCode.Equals(ServiceKindCode61) _
                OrElse serviceKindCode.Equals(ServiceKindCode65) _
                OrElse serviceKindCode.Equals(ServiceKindCode23) _
                OrElse serviceKindCode.Equals(ServiceKindCode26) _
                OrElse serviceKindCode.Equals(ServiceKindCode38) _
                OrElse serviceKindCode.Equals(ServiceKindCode39) _
                OrElse serviceKindCode.Equals(ServiceKindCode27) _
                OrElse serviceKindCode.Equals(ServiceKindCode28) _
                OrElse serviceKindCode.Equals(ServiceKindCode76) _
                OrElse serviceKindCode.Equals(ServiceKindCode77) _
                OrElse serviceKindCode.Equals(ServiceKindCode78) _
            Then
                Return True
            End If

            ' Every constant in the region above is listed, and only those 31 strings return True.
            ' For example, "18" returns False, and so does "76 " with a trailing space.
            Return False

        End Function


        ''' <summary>
        ''' コンストラクタ
        ''' </summary>
        ''' <param name="serviceKindCode">種類コード</param>
        Public Sub New(ByVal serviceKindCode As String)
            ' Passing Nothing sends the other constructor down its no-map branch, so every limit
            ' amount of the new service is 0.
            Me.New(serviceKindCode, Nothing)
        End Sub
        ''' <summary>
        ''' コンストラクタ
        ''' </summary>
        ''' <param name="serviceKindCode">種類コード</param>
        ''' <param name="limitBase">支給限度額基準額マップ（指定なしの場合、NULL）</param>
        Public Sub New(ByVal serviceKindCode As String, ByVal limitBase As InsurancePayLimitMap)

            ' The following steps call methods on this result with no Nothing check, so if
            ' GetRecentServiceKind returns Nothing the next statement throws
            ' NullReferenceException.
            serviceKind = ServiceKindMaster.GetInstance.GetRecentServiceKind(serviceKindCode)

            ' Kinds whose master entry allows a base service expense rate start at 100, and all
            ' others start at 0. The setter can change this later without consulting the master
            ' again.
            If serviceKind.CanSetBseServiceExpenseRate Then
                baseServiceExpenseRate = 100
            Else
                baseServiceExpenseRate = 0
            End If

            ' With no map, every level is set to 0 explicitly, which leaves the same values as the
            ' fresh object already holds. With a map, the amounts come from it as chosen below.
            If Not limitBase Is Nothing Then
                ' 種類支給限度基準額を賄う場合

                Dim controlNeedOfSupport1Amount As Integer = limitBase.GetDivisionPayLimit(ServiceKindCode12)
                Dim controlNeedOfSupport2Amount As Integer = limitBase.GetDivisionPayLimit(ServiceKindCode13)

                ' Together with the two support lookups above, seven amounts are read from the map
                ' before any branching, even though each branch uses only some of them. The keys
                ' are the strings "12", "13" and "21" to "25" held in the service kind constants.
                ' They match the division codes GetLimitAmount later maps to support 1, support 2
                ' and care 1 to 5.
                Dim controlNeedOfCare1Amount As Integer = limitBase.GetDivisionPayLimit(ServiceKindCode21)
                Dim controlNeedOfCare2Amount As Integer = limitBase.GetDivisionPayLimit(ServiceKindCode22)
                Dim controlNeedOfCare3Amount As Integer = limitBase.GetDivisionPayLimit(ServiceKindCode23)
                Dim controlNeedOfCare4Amount As Integer = limitBase.GetDivisionPayLimit(ServiceKindCode24)
                Dim controlNeedOfCare5Amount As Integer = limitBase.GetDivisionPayLimit(ServiceKindCode25)


                ' 地域密着 短期入所生活介護費 ・短期入所療養介護費
                ' 地域密着　介護予防短期入所生活介護費 ・　介護予防短期入所療養介護費の場合
                Select Case serviceKind.GetServiceKindCode
                    ' This test runs before the service type is consulted, so codes 27, 28, 76 and
                    ' 77 always get care 1 to 5 from the map and 0 for every support amount,
                    ' whatever their ServiceType. It compares the code held by the master record,
                    ' while the OLD branch below compares the constructor argument.
                    Case ServiceKindCode27, ServiceKindCode28, ServiceKindCode76, ServiceKindCode77

                        ' 経過的要介護の種類支給限度基準額：０
                        kindPayLimitBase.SetNeedOfSupportAmount(0)
                        ' Support 1 and 2 are zeroed too, so GetInsuranceServiceKindPayLimit("12")
                        ' and ("13") return 0 for these kinds even when the map holds amounts for
                        ' them.
                        kindPayLimitBase.SetNeedOfSupport1Amount(0)
                        kindPayLimitBase.SetNeedOfSupport2Amount(0)
                        ' 要介護１の種類支給限度基準額：要介護１の種類支給限度基準額
                        kindPayLimitBase.SetNeedOfCare1Amount(controlNeedOfCare1Amount)
                        ' 要介護２の種類支給限度基準額：要介護２の種類支給限度基準額
                        kindPayLimitBase.SetNeedOfCare2Amount(controlNeedOfCare2Amount)
                        ' 要介護３の種類支給限度基準額：要介護３の種類支給限度基準額
                        kindPayLimitBase.SetNeedOfCare3Amount(controlNeedOfCare3Amount)
                        ' 要介護４の種類支給限度基準額：要介護４の種類支給限度基準額
                        kindPayLimitBase.SetNeedOfCare4Amount(controlNeedOfCare4Amount)
                        ' 要介護５の種類支給限度基準額：要介護５の種類支給限度基準額
                        kindPayLimitBase.SetNeedOfCare5Amount(controlNeedOfCare5Amount)
                    ' Any other code is decided by the ServiceType recorded in the master.
                    Case Else

                        ' サービス区分で判定し、支給限度基準額を設定
                        Select Case serviceKind.GetServiceType()
                            ' Same assignment as the 27, 28, 76 and 77 case: care 1 to 5 come from
                            ' the map and every support amount is 0. For example, if the map
                            ' returns 16000 for "21", GetInsuranceServiceKindPayLimit("21") gives
                            ' 16000 and ("12") gives 0.
                            Case ServiceType.CASUAL_NURSING
                                ' 要支援区分が指定されているサービス（介護予防サービス）を提供している場合

                                ' 経過的要介護の種類支給限度基準額：０
                                kindPayLimitBase.SetNeedOfSupportAmount(0)
                                kindPayLimitBase.SetNeedOfSupport1Amount(0)
                                kindPayLimitBase.SetNeedOfSupport2Amount(0)
                                ' 要介護１の種類支給限度基準額：要介護１の種類支給限度基準額
                                kindPayLimitBase.SetNeedOfCare1Amount(controlNeedOfCare1Amount)
                                ' 要介護２の種類支給限度基準額：要介護２の種類支給限度基準額
                                kindPayLimitBase.SetNeedOfCare2Amount(controlNeedOfCare2Amount)
                                ' 要介護３の種類支給限度基準額：要介護３の種類支給限度基準額
                                kindPayLimitBase.SetNeedOfCare3Amount(controlNeedOfCare3Amount)
                                ' 要介護４の種類支給限度基準額：要介護４の種類支給限度基準額
                                kindPayLimitBase.SetNeedOfCare4Amount(controlNeedOfCare4Amount)
                                ' 要介護５の種類支給限度基準額：要介護５の種類支給限度基準額
                                kindPayLimitBase.SetNeedOfCare5Amount(controlNeedOfCare5Amount)

                            ' The mirror image of the case above: support 1 and 2 come from the
                            ' map and care 1 to 5 are 0. With a map returning 5000 for "12" and
                            ' 16000 for "21", the service reports 5000 for "12" and 0 for "21".
                            Case ServiceType.COMMON_SUPPORT
                                ' 要支援区分が指定されないサービスの場合

                                ' 経過的要介護の種類支給限度基準額：０
                                kindPayLimitBase.SetNeedOfSupportAmount(0)
                                ' 要支援の種類支給限度基準額：要支援の種類支給限度基準額
                                kindPayLimitBase.SetNeedOfSupport1Amount(controlNeedOfSupport1Amount)
                                ' 要支援２の種類支給限度基準額：要支援２の種類支給限度基準額
                                kindPayLimitBase.SetNeedOfSupport2Amount(controlNeedOfSupport2Amount)
                                ' 要介護１の種類支給限度基準額：０
                                kindPayLimitBase.SetNeedOfCare1Amount(0)
                                ' 要介護２の種類支給限度基準額：０
                                kindPayLimitBase.SetNeedOfCare2Amount(0)
                                ' 要介護３の種類支給限度基準額：０
                                kindPayLimitBase.SetNeedOfCare3Amount(0)
                                ' 要介護４の種類支給限度基準額：０
                                kindPayLimitBase.SetNeedOfCare4Amount(0)
                                ' 要介護５の種類支給限度基準額：０
                                kindPayLimitBase.SetNeedOfCare5Amount(0)

                            ' OLD kinds are split again by the code passed to the constructor
                            ' rather than by the master's code. Codes 38, 71, 72 and 78 get care
                            ' amounts only, and 39 and 74 get support amounts only. Any other OLD
                            ' code fails both tests and keeps 0 at every level.
                            Case ServiceType.OLD
                                ' 要支援区分が指定されるが、新設の区分が異なるサービスの場合
                                If serviceKindCode = ServiceKindCode38 _
                                    OrElse serviceKindCode = ServiceKindCode71 _
                                    OrElse serviceKindCode = ServiceKindCode72 _
                                    OrElse serviceKindCode = ServiceKindCode78 _
                                Then
                                    ' 経過的要介護の種類支給限度基準額：０
                                    kindPayLimitBase.SetNeedOfSupportAmount(0)
                                    ' 要支援１の種類支給限度基準額：０
                                    kindPayLimitBase.SetNeedOfSupport1Amount(0)
                                    ' 要支援２の種類支給限度基準額：０
                                    kindPayLimitBase.SetNeedOfSupport2Amount(0)
                                    ' 要介護１の種類支給限度基準額：要介護１の種類支給限度基準額
                                    kindPayLimitBase.SetNeedOfCare1Amount(controlNeedOfCare1Amount)
                                    ' 要介護２の種類支給限度基準額：要介護２の種類支給限度基準額
                                    kindPayLimitBase.SetNeedOfCare2Amount(controlNeedOfCare2Amount)
                                    ' 要介護３の種類支給限度基準額：要介護３の種類支給限度基準額
                                    kindPayLimitBase.SetNeedOfCare3Amount(controlNeedOfCare3Amount)
                                    ' 要介護４の種類支給限度基準額：要介護４の種類支給限度基準額
                                    kindPayLimitBase.SetNeedOfCare4Amount(controlNeedOfCare4Amount)
                                    ' 要介護５の種類支給限度基準額：要介護５の種類支給限度基準額
                                    kindPayLimitBase.SetNeedOfCare5Amount(controlNeedOfCare5Amount)
                                ElseIf serviceKindCode = ServiceKindCode39 _
                                    OrElse serviceKindCode = ServiceKindCode74 _
                                Then
                                    ' 経過的要介護の種類支給限度基準額：０
                                    kindPayLimitBase.SetNeedOfSupportAmount(0)
                                    ' 要支援１の種類支給限度基準額：要支援１の種類支給限度基準額
                                    kindPayLimitBase.SetNeedOfSupport1Amount(controlNeedOfSupport1Amount)
                                    ' 要支援２の種類支給限度基準額：要支援２の種類支給限度基準額
                                    kindPayLimitBase.SetNeedOfSupport2Amount(controlNeedOfSupport2Amount)
                                    ' 要介護１の種類支給限度基準額：０
                                    kindPayLimitBase.SetNeedOfCare1Amount(0)
                                    ' 要介護２の種類支給限度基準額：０
                                    kindPayLimitBase.SetNeedOfCare2Amount(0)
                                    ' 要介護３の種類支給限度基準額：０
                                    kindPayLimitBase.SetNeedOfCare3Amount(0)
                                    ' 要介護４の種類支給限度基準額：０
                                    kindPayLimitBase.SetNeedOfCare4Amount(0)
                                    ' 要介護５の種類支給限度基準額：０
                                    kindPayLimitBase.SetNeedOfCare5Amount(0)
                                End If

                            ' No setter runs for other service types, so all amounts of such a
                            ' service stay at their starting 0, even though a map was given.
                            Case Else
                        End Select
                End Select

            Else
                ' 種類支給限度基準額を賄わない場合

                ' 経過的要介護の種類支給限度基準額：０
                kindPayLimitBase.SetNeedOfSupportAmount(0)
                ' 要支援の種類支給限度基準額：０
                kindPayLimitBase.SetNeedOfSupport1Amount(0)
                ' 要支援２の種類支給限度基準額：０
                kindPayLimitBase.SetNeedOfSupport2Amount(0)
                ' 要介護１の種類支給限度基準額：０
                kindPayLimitBase.SetNeedOfCare1Amount(0)
                ' 要介護２の種類支給限度基準額：０
                kindPayLimitBase.SetNeedOfCare2Amount(0)
                ' 要介護３の種類支給限度基準額：０
                kindPayLimitBase.SetNeedOfCare3Amount(0)
                ' 要介護４の種類支給限度基準額：０
                kindPayLimitBase.SetNeedOfCare4Amount(0)
                ' 要介護５の種類支給限度基準額：０
                kindPayLimitBase.SetNeedOfCare5Amount(0)
            End If

        End Sub


        ''' <summary>
        ''' サービス種類コードを取得します。
        ''' </summary>
        ''' <returns>サービス種類コード</returns>
        Public Function GetServiceKindCode() As String
            ' Code and name come from the master record, not from the constructor argument, so
            ' they reflect whatever GetRecentServiceKind returned.
            Return serviceKind.GetServiceKindCode()
        End Function
        ''' <summary>
        ''' サービス種類名称を取得します。
        ''' </summary>
        ''' <returns>サービス種類名称</returns>
        Public Function GetServiceKindName() As String
            Return serviceKind.GetServiceKindName()
        End Function
        ''' <summary>
        ''' サービス種類＆基準該当サービス費比率情報を取得します。
        ''' </summary>
        ''' <returns>サービス種類情報</returns>
        Public Function GetServiceKind() As ServiceKind
            ' Returns the held master object itself; no copy is made here.
            Return serviceKind
        End Function
        ''' <summary>
        ''' 基準該当サービス費比率を取得します。
        ''' </summary>
        ''' <returns>基準該当サービス費比率</returns>
        Public Function GetBaseServiceExpenseRate() As Short
            Return baseServiceExpenseRate
        End Function

        ''' <summary>
        ''' 種類毎の支給限度基準額を取得します。
        ''' </summary>
        ''' <returns>種類支給限度基準額</returns>
        Public Function GetInsuranceServiceKindPayLimitBase() As InsuranceServiceKindPayLimitBase
            ' Returns the live object, so calling its setters changes the limits this service
            ' reports. After SetInsuranceServiceKindPayLimitBase(Nothing), this returns Nothing.
            Return kindPayLimitBase
        End Function


        ''' <summary>
        ''' 要支援|要介護区分と紐づく支給限度額を取得します。
        ''' </summary>
        ''' <param name="code">要支援|要介護区分</param>
        ''' <returns>支給限度額</returns>
        Public Function GetInsuranceServiceKindPayLimit(ByVal code As String) As Integer
            ' Delegates to GetLimitAmount, so a code it does not map gives 0, the same value as a
            ' level set to 0. Throws NullReferenceException if the limit object was replaced with
            ' Nothing.
            Return kindPayLimitBase.GetLimitAmount(code)
        End Function

        ''' <summary>
        ''' 基準該当サービス費比率を設定します。
        ''' </summary>
        ''' <param name="rate">基準該当サービス費比率：標準あるいは基準該当比率が設定できないサービスの場合、０ 、基準該当比率が設定可能なサービスの場合、１００</param>
        Public Sub SetBaseServiceExpenseRate(ByVal rate As Short)
            ' No range check is made here; the constructor itself only ever stores 100 or 0.
            baseServiceExpenseRate = rate
        End Sub

        ''' <summary>
        ''' サービス毎の種類支給限度基準額を設定します。
        ''' </summary>
        ''' <param name="kindPayLimitBase">サービス種類支給限度基準額（支給限度基準額マスタに存在しない場合、NULL）</param>
        Public Sub SetInsuranceServiceKindPayLimitBase(ByVal kindPayLimitBase As InsuranceServiceKindPayLimitBase)
            ' Replaces the reference; the previous object keeps its values but is no longer used
            ' by this service. Nothing is accepted, after which GetInsuranceServiceKindPayLimit
            ' and ToString throw NullReferenceException.
            Me.kindPayLimitBase = kindPayLimitBase
        End Sub

        ''' <summary>
        ''' サービスコードにて同値判定を行います。
        ''' </summary>
        ''' <param name="obj">比較オブジェクト</param>
        ''' <returns>
        ''' True:一致
        ''' False：不一致
        ''' </returns>
        Public Overrides Function Equals(ByVal obj As Object) As Boolean

            ' TypeOf on Nothing is False, so Equals(Nothing) returns False rather than throwing.
            If Not TypeOf (obj) Is InsuranceService Then
                Return False
            Else
                ' The type test above guarantees this conversion succeeds.
                Dim another As InsuranceService = obj
                ' Only the service kind codes are compared, by ordinal, case-sensitive
                ' String.Equals; rate and limits are ignored. For example, two services built for
                ' "11", one with a map and one without, are equal even though their amounts
                ' differ.
                If serviceKind.GetServiceKindCode.Equals(another.serviceKind.GetServiceKindCode()) Then
                    Return True
                Else
                    Return False
                End If
            End If
        End Function

        ''' <summary>
        ''' ハッシュコードを取得します。
        ''' </summary>
        ''' <returns>整数</returns>
        Public Overrides Function GetHashCode() As Integer
            ' Hashes the same code string that Equals compares, so equal services always share a
            ' hash code.
            Dim code As Integer = serviceKind.GetServiceKindCode.GetHashCode
            Return code
        End Function

        Public Overrides Function ToString() As String
            ' Builds a multi-line text dump: code, name and rate first, then the limit object's
            ' own text between two separator lines.
            Dim buff As New StringBuilder

            buff.Append("サービス種類コード　　：").Append(serviceKind.GetServiceKindCode).Append(vbCrLf)
            buff.Append("サービス種類名称　　　：").Append(serviceKind.GetServiceKindName).Append(vbCrLf)
            buff.Append("基準該当サービス費比率：").Append(baseServiceExpenseRate).Append(vbCrLf)
            buff.Append("--- 種類支給限度基準 ---").Append(vbCrLf)
            ' The nested ToString already ends with a line break, so this extra vbCrLf leaves a
            ' blank line before the closing separator. Throws NullReferenceException if the limit
            ' object was set to Nothing.
            buff.Append(kindPayLimitBase.ToString).Append(vbCrLf)
            buff.Append("--------------").Append(vbCrLf)

            Return buff.ToString

        End Function

    End Class

End Namespace
