' Provides the same unit, price and combined-unit calculations as stateless Shared helpers,
' working against InvoiceSevenBasicInfo2. It also builds nursing and prevention search conditions
' that carry more fields. Each builder creates a fresh condition object, normalizes raw codes
' through private mappings (which first turn Nothing or empty into "0"), and sets the fields one
' by one. The two GetCareSupportSearchConditionNursing overloads share every mapping except the
' service use condition, which only the shorter overload converts; the longer overload adds two
' fields that are stored unchanged. GetUnitPrice here takes the service kind code as a string
' rather than a CareService.
Imports Solratra.Zalvaria.Jigyosyo.Business.ControlMaster
Imports Solratra.Zalvaria.Jigyosyo.Business.ControlMaster.TO
Imports Solratra.Zalvaria.Jigyosyo.Business.Ledger.MInsurance.TO
Imports Solratra.Zalvaria.Jigyosyo.Business.Master.TO
Imports Solratra.Zalvaria.Jigyosyo.Business.Benefit.TO
Imports Solratra.Zalvaria.Jigyosyo.Util
Namespace Solratra.Zalvaria.Jigyosyo.Business.Benefit
    ''' <summary>
    ''' 請求書計算項目観光（要介護１～７）(訪問看護）
    ''' </summary>
    ''' <remarks></remarks>
    Public Class CalculationInvoiceSeven2

        ''' <summary>
        ''' 基本サービス費単位数
        ''' </summary>
        ''' <param name="careService"></param>
        ''' <param name="basic"></param>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Shared Function GetBaseServiceExpenseRateUnit(ByVal careService As CareService, ByVal basic As InvoiceSevenBasicInfo2) As Integer

            ' 事業所が指定訪介護事業所（特定）でない場合は指定単位数
            If basic.GetOffice.GetBusinessOfficeType.Equals("2") = False Then
                ' Office types other than "2" keep the service's own unit count.
                Return careService.GetUnitage
            End If

            ' 指定訪介護事業所（特定）の場合
            Dim result As Integer = careService.GetUnitage

            ' When the user's insurance for the service month has no entry for the service kind
            ' code, the unit count stays unadjusted.
            Dim insuranceService As InsuranceService = basic.GetUser.GetInsurance(basic.GetServiceMonth).GetInsuranceService(careService.GetServiceKindCode)
            If insuranceService Is Nothing = False Then
                ' Example: 600 units at a rate of 70 gives 600 * 70 / 100 = 420, which has no
                ' fraction left for MathUtil.ToHalfAjust to round.
                result = CInt(MathUtil.ToHalfAjust(result * insuranceService.GetBaseServiceExpenseRate / 100, 0))
            End If

            Return result

        End Function

        ''' <summary>
        ''' 単位数単価
        ''' </summary>
        ''' <param name="careServiceCode"></param>
        ''' <param name="basic"></param>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Shared Function GetUnitPrice(ByVal careServiceCode As String, ByVal basic As InvoiceSevenBasicInfo2) As Short

            ' Returns 0 when no price row for the code and month matches the office's area type.
            Dim result As Short = 0

            ' 事業所の地域区分
            Dim areaType As String = basic.GetOffice.GetOfficeService(careServiceCode, basic.GetServiceMonth).GetAreaType

            ' サービス種類コードの単位数単価一覧
            Dim list As IList = ServiceUnitPriceMaster.GetInstance.GetUnitPrices(careServiceCode, basic.GetServiceMonth)
            For Each sup As ServiceUnitPrice In list

                ' サービス種類コードと地域区分一致
                If sup.GetAreaType.Equals(areaType) Then
                    ' The first match on area type is taken and the loop ends; CShort throws if
                    ' the price cannot fit in a Short.
                    result = CShort(sup.GetUnitPrice)
                    Exit For
                End If

            Next

            Return result

        End Function

        ''' <summary>
        ''' 合成単位数
        ''' </summary>
        ''' <param name="unitage"></param>
        ''' <param name="unitPrice"></param>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Shared Function GetSyntheticUnit(ByVal unitage As Integer, ByVal unitPrice As Short) As Long

            ' Integer times Short stays Integer, so the product must fit the Integer range before
            ' Floor truncates it. For example, 1000 units at 1140 gives exactly 11400, while 7
            ' units at 1140 gives 79.8, returned as 79.
            Return CLng(Math.Floor(unitage * unitPrice / 100))

        End Function


        ''' <summary>
        ''' 請求書計算差額観光検索条件取得（要介護１～７）（看護）
        ''' </summary>
        ''' <param name="acceptUserCount"></param>
        ''' <param name="specialArea">特別地域加算区分コード</param>
        ''' <param name="managementStandard">管理者基準取得コード</param>
        ''' <param name="specialOfficeType"></param>
        ''' <param name="firstTime"></param>
        ''' <param name="careStateKindCode">要介護状態区分コード</param>
        ''' <param name="littleOfficeType">小規模事業所加算(看護小規模)</param>
        ''' <param name="medicineType">医療連携</param>
        ''' <param name="serviceUseCondition">サービス利用状況</param>
        ''' <param name="serviceOfferContent">サービス提供内容</param>
        ''' <param name="nakayamaOffice">中山間地域等における小規模事業所加算</param>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Shared Function GetCareSupportSearchConditionNursing(ByVal acceptUserCount As String, _
                                                                    ByVal specialArea As String, _
                                                                    ByVal managementStandard As String, _
                                                                    ByVal specialOfficeType As String, _
                                                                    ByVal firstTime As String, _
                                                                    ByVal careStateKindCode As String, _
                                                                    ByVal littleOfficeType As String, _
                                                                    ByVal medicineType As String, _
                                                                    ByVal serviceUseCondition As String, _
                                                                    ByVal serviceOfferContent As IList, _
                                                                    ByVal nakayamaOffice As String) _
                                                                    As CareSupportSearchConditionNursing2
            ' The accept count and the special office support both derive from acceptUserCount.
            ' Input "5" yields accept count "1" and support "3"; input "6" yields "1" and "4".
            ' specialArea, careStateKindCode, medicineType and serviceOfferContent are stored
            ' without any conversion.
            Dim condition As New CareSupportSearchConditionNursing2

            ' 受入人数区分コード
            condition.SetAcceptUserCount(ToAcceptUserCountValue(acceptUserCount, careStateKindCode))

            ' 特別地域加算区分コード
            condition.SetSpecialArea(specialArea)

            ' 管理者基準取得コード
            condition.SetSpecialOfficeSupport(ToSpecialOfficeSupportValue(acceptUserCount))

            ' 管理者基準取得コード
            condition.SetManagementStandard(ToValueNullToZero(managementStandard))

            ' 特別事業所加算区分コード
            condition.SetSpecialOfficeType(ToValueNullToZero(specialOfficeType))

            ' 初回加算区分コード
            condition.SetCalcPriod(ToFirstTimeNursingValue(firstTime))

            ' 要介護状態区分コード
            condition.SetCareStateKindCode(careStateKindCode)

            '小規模事業所加算(看護小規模)
            condition.SetLittleOfficeType(ToLittleOfficeType(littleOfficeType))

            '医療連携加算
            condition.SetMedicineType(medicineType)

            'サービス利用状況
            condition.SetServiceUseCondition(ToValueServiceUseCondition(serviceUseCondition))

            'S001_サービス提供内容
            condition.SetServiceOfferContent(serviceOfferContent)

            '中山間地域等における小規模事業所加算
            condition.SetNakayama(ToNakayamaType(nakayamaOffice))

            ' The service use condition set above went through ToValueServiceUseCondition, so an
            ' input of "1" is stored as "25" and Nothing is stored as "0".
            Return condition

        End Function

        ''' <summary>
        ''' 請求書計算差額観光検索条件取得（要介護１～７）（看護）
        ''' </summary>
        ''' <param name="acceptUserCount"></param>
        ''' <param name="specialArea">特別地域加算区分コード</param>
        ''' <param name="managementStandard">管理者基準取得コード</param>
        ''' <param name="specialOfficeType"></param>
        ''' <param name="firstTime"></param>
        ''' <param name="careStateKindCode">要介護状態区分コード</param>
        ''' <param name="littleOfficeType">小規模事業所加算(看護小規模)</param>
        ''' <param name="medicineType">医療連携</param>
        ''' <param name="serviceUseCondition">サービス利用状況</param>
        ''' <param name="serviceOfferContent">サービス提供内容</param>
        ''' <param name="nakayamaOffice">中山間地域等における小規模事業所加算</param>
        ''' <param name="zaitakuType">在宅時医学管理</param>
        ''' <param name="fukugoType">複合型サービス体制減算</param>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Shared Function GetCareSupportSearchConditionNursing(ByVal acceptUserCount As String, _
                                                                    ByVal specialArea As String, _
                                                                    ByVal managementStandard As String, _
                                                                    ByVal specialOfficeType As String, _
                                                                    ByVal firstTime As String, _
                                                                    ByVal careStateKindCode As String, _
                                                                    ByVal littleOfficeType As String, _
                                                                    ByVal medicineType As String, _
                                                                    ByVal serviceUseCondition As String, _
                                                                    ByVal serviceOfferContent As IList, _
                                                                    ByVal nakayamaOffice As String, _
                                                                    ByVal zaitakuType As String, _
                                                                    ByVal fukugoType As String) _
                                                                    As CareSupportSearchConditionNursing2
            ' This overload stores the service use condition exactly as passed rather than mapping
            ' it. The in-home medical management and composite service fields it adds are also
            ' stored unconverted. Every other field goes through the same mappings as the shorter
            ' overload.
            Dim condition As New CareSupportSearchConditionNursing2

            ' 受入人数区分コード
            condition.SetAcceptUserCount(ToAcceptUserCountValue(acceptUserCount, careStateKindCode))

            ' 特別地域加算区分コード
            condition.SetSpecialArea(specialArea)

            ' 管理者基準取得コード
            condition.SetSpecialOfficeSupport(ToSpecialOfficeSupportValue(acceptUserCount))

            ' 管理者基準取得コード
            condition.SetManagementStandard(ToValueNullToZero(managementStandard))

            ' 特別事業所加算区分コード
            condition.SetSpecialOfficeType(ToValueNullToZero(specialOfficeType))

            ' 初回加算区分コード
            condition.SetCalcPriod(ToFirstTimeNursingValue(firstTime))

            ' 要介護状態区分コード
            condition.SetCareStateKindCode(careStateKindCode)

            '小規模事業所加算(看護小規模)
            condition.SetLittleOfficeType(ToLittleOfficeType(littleOfficeType))

            '医療連携加算
            condition.SetMedicineType(medicineType)

            'サービス利用状況
            condition.SetServiceUseCondition(serviceUseCondition)

            'S001_サービス提供内容
            condition.SetServiceOfferContent(serviceOfferContent)

            '中山間地域等における小規模事業所加算
            condition.SetNakayama(ToNakayamaType(nakayamaOffice))

            '在宅時医学管理
            condition.SetZaitaku(zaitakuType)

            '複合型サービス体制減算
            condition.SetFukugo(fukugoType)

            ' zaitakuType and fukugoType can reach the condition as Nothing, because no
            ' null-to-zero conversion is applied to them.
            Return condition

        End Function

        ''' <summary>
        ''' 請求書計算差額観光検索条件取得（要介護１～７）（予防）
        ''' </summary>
        ''' <param name="firstTime">初回加算区分コード</param>
        ''' <param name="serviceOfferContent">サービス提供内容</param>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Shared Function GetCareSupportSearchConditionPrevention(ByVal firstTime As String, _
                                                                       ByVal serviceOfferContent As String) As CareSupportSearchConditionPrevention2

            ' Each call builds a new condition, and the first-time code is the only field set
            ' unconditionally.
            Dim condition As New CareSupportSearchConditionPrevention2
            condition.SetCalcPriod(ToFirstTimePreventionValue(firstTime))
            ' Equals is called on serviceOfferContent directly, so it must not be Nothing. Only
            ' "1" sets the offer content, which is stored as "2"; any other value leaves that
            ' field as the new condition object starts it.
            If serviceOfferContent.Equals("1") Then
                condition.SetServiceOfferContent("2")
            End If

            Return condition

        End Function

        ''' <summary>
        ''' 受入人数区分コード
        ''' </summary>
        ''' <param name="acceptUserCount"></param>
        ''' <param name="careStateKindCode">要介護状態区分コード</param>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Private Shared Function ToAcceptUserCountValue(ByVal acceptUserCount As String, ByVal careStateKindCode As String) As String
            Dim result As String = ToValueNullToZero(acceptUserCount)
            Dim careStateKindCodeWk As String = ToValueNullToZero(careStateKindCode)
            ' Example: counts "4", "5" and "6" all become "1", while "2" stays "2" and Nothing or
            ' empty becomes "0".
            If result.Equals("4") Or result.Equals("5") Or result.Equals("6") Then
                Return "1"
            End If
            Return result
        End Function

        ''' <summary>
        ''' 特別事業所加算区分コード
        ''' </summary>
        ''' <param name="acceptUserCount"></param>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Private Shared Function ToSpecialOfficeSupportValue(ByVal acceptUserCount As String) As String

            Dim acceptUserCountWk As String = ToValueNullToZero(acceptUserCount)

            ' Maps "4", "5" and "6" to "2", "3" and "4" respectively, matching the accept count
            ' mapping that collapses those same inputs to "1". Every other input gives "0".
            If acceptUserCountWk.Equals("4") Then
                Return "2"
            End If

            If acceptUserCountWk.Equals("5") Then
                Return "3"
            End If

            If acceptUserCountWk.Equals("6") Then
                Return "4"
            End If

            Return "0"

        End Function

        ''' <summary>
        ''' 初回加算区分コード
        ''' </summary>
        ''' <param name="value"></param>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Private Shared Function ToFirstTimeNursingValue(ByVal value As String) As String
            Dim valueWk As String = ToValueNullToZero(value)
            ' Only "1" maps to "15". "2" has no entry in this mapping, so, like "0", Nothing or
            ' any other code, it yields an empty string.
            If valueWk.Equals("0") Then
                Return String.Empty
            End If
            If valueWk.Equals("1") Then
                Return "15"
            End If
            Return ""
        End Function

        ''' <summary>
        ''' 初回加算区分コード
        ''' </summary>
        ''' <param name="value"></param>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Private Shared Function ToFirstTimePreventionValue(ByVal value As String) As String
            Dim valueWk As String = ToValueNullToZero(value)
            If valueWk.Equals("0") Then
                Return String.Empty
            End If
            ' "1" becomes "15"; every other input becomes an empty string.
            If valueWk.Equals("1") Then
                Return "15"
            End If
            Return ""
        End Function

        ''' <summary>
        ''' 数値項目をNULL->0変換
        ''' </summary>
        ''' <param name="value"></param>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Private Shared Function ToValueNullToZero(ByVal value As String) As String
            ' Nothing and the empty string both normalize to "0"; any other text, including
            ' spaces, passes through unchanged.
            If value Is Nothing Then
                Return "0"
            Else
                If value.Equals("") Then
                    Return "0"
                Else
                    Return value
                End If
            End If
        End Function

        ''' <summary>
        ''' 小規模事業所加算(看護小規模)変換
        ''' </summary>
        ''' <param name="value"></param>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Private Shared Function ToLittleOfficeType(ByVal value As String) As String
            Dim valueWk As String = ToValueNullToZero(value)
            ' Only "2" is kept as is; "1" or any other code becomes "0".
            If valueWk.Equals("2") Then
                Return "2"
            End If
            Return "0"
        End Function

        ''' <summary>
        ''' サービス利用状況変換
        ''' </summary>
        ''' <param name="value"></param>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Private Shared Function ToValueServiceUseCondition(ByVal value As String) As String
            Dim valueWk As String = ToValueNullToZero(value)
            ' Maps "1" to "25", "2" to "26" and "3" to "-1". Nothing, empty and any unlisted code
            ' give "0".
            If valueWk.Equals("1") Then
                Return "25"
            End If
            If valueWk.Equals("2") Then
                Return "26"
            End If
            If valueWk.Equals("3") Then
                Return "-1"
            End If
            Return "0"
        End Function

        ''' <summary>
        ''' 中山間地域等における小規模事業所加算変換
        ''' </summary>
        ''' <param name="value"></param>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Private Shared Function ToNakayamaType(ByVal value As String) As String
            Dim valueWk As String = ToValueNullToZero(value)
            ' Input "1" becomes "2"; every other value, including "2" itself, becomes "0".
            If valueWk.Equals("1") Then
                Return "2"
            End If
            Return "0"
        End Function

    End Class

End Namespace
