' Supplies stateless Shared helpers for invoice calculation. They compute a unit count adjusted by
' an insurance rate, a unit price looked up by the office's area type, and a combined unit figure.
' They also build search-condition objects from raw codes. GetSyntheticUnit takes an Integer unit
' count and a Short price, the same types that GetBaseServiceExpenseRateUnit and GetUnitPrice
' return. The condition builders are independent of the calculations. Every code mapping first
' passes its input through ToValueNullToZero, so Nothing and the empty string behave exactly like
' "0".
Imports Solratra.Zalvaria.Jigyosyo.Business.ControlMaster
Imports Solratra.Zalvaria.Jigyosyo.Business.ControlMaster.TO
Imports Solratra.Zalvaria.Jigyosyo.Business.Ledger.MInsurance.TO
Imports Solratra.Zalvaria.Jigyosyo.Business.Master.TO
Imports Solratra.Zalvaria.Jigyosyo.Business.Benefit.TO
Imports Solratra.Zalvaria.Jigyosyo.Util
Namespace Solratra.Zalvaria.Jigyosyo.Business.Benefit
    ''' <summary>
    ''' 請求書計算項目観光（要介護１～７）(旧仕組み）
    ''' </summary>
    ''' <remarks></remarks>
    Public Class CalculationInvoiceSeven

        ''' <summary>
        ''' 基本サービス費単位数
        ''' </summary>
        ''' <param name="careService"></param>
        ''' <param name="basic"></param>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Shared Function GetBaseServiceExpenseRateUnit(ByVal careService As CareService, ByVal basic As InvoiceSevenBasicInfo) As Integer

            ' 事業所が指定訪介護事業所（特定）でない場合は指定単位数
            If basic.GetOffice.GetBusinessOfficeType.Equals("2") = False Then
                ' Only business office type "2" gets the rate adjustment; for any other office
                ' type, the service's own unit count is returned untouched.
                Return careService.GetUnitage
            End If

            ' 指定訪介護事業所（特定）の場合
            Dim result As Integer = careService.GetUnitage

            ' The rate comes from the user's insurance for the service month, matched on the
            ' service kind code. If no insurance service is found, the unadjusted unit count is
            ' kept.
            Dim insuranceService As InsuranceService = basic.GetUser.GetInsurance(basic.GetServiceMonth).GetInsuranceService(careService.GetServiceKindCode)
            If insuranceService Is Nothing = False Then
                ' Worked example: 815 units at a rate of 95 gives 815 * 95 / 100 = 774.25.
                ' MathUtil.ToHalfAjust brings this to 0 decimal places, and CInt then converts it
                ' to Integer.
                result = CInt(MathUtil.ToHalfAjust(result * insuranceService.GetBaseServiceExpenseRate / 100, 0))
            End If

            Return result

        End Function

        ''' <summary>
        ''' 単位数単価
        ''' </summary>
        ''' <param name="careService"></param>
        ''' <param name="basic"></param>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Shared Function GetUnitPrice(ByVal careService As CareService, ByVal basic As InvoiceSevenBasicInfo) As Short

            ' Stays 0 when no price row matches the office's area type, so a missing master entry
            ' yields a price of zero rather than an error.
            Dim result As Short = 0

            ' 事業所の地域区分
            Dim areaType As String = basic.GetOffice.GetOfficeService(careService.GetServiceKindCode, basic.GetServiceMonth).GetAreaType

            ' サービス種類コードの単位数単価一覧
            Dim list As IList = ServiceUnitPriceMaster.GetInstance.GetUnitPrices(careService.GetServiceKindCode, basic.GetServiceMonth)
            For Each sup As ServiceUnitPrice In list

                ' サービス種類コードと地域区分一致
                If sup.GetAreaType.Equals(areaType) Then
                    ' The first row with the same area type wins and the loop stops, so later rows
                    ' for that area are never read. CShort throws if the master price falls
                    ' outside the Short range.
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

            ' The product is computed in Integer before dividing by 100, so it must fit the
            ' Integer range, and Floor always rounds down. For example, 333 units at a price of
            ' 1072 gives 356976 / 100 = 3569.76, returned as 3569.
            Return CLng(Math.Floor(unitage * unitPrice / 100))

        End Function

        ''' <summary>
        ''' 請求書計算差額観光検索条件取得（要介護１～７）（看護）
        ''' </summary>
        ''' <param name="specialArea">特別地域加算区分コード</param>
        ''' <param name="managementStandard">管理者基準取得コード</param>
        ''' <param name="kindNumCalcType"></param>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Shared Function GetCareSupportSearchConditionNursingH1803(ByVal specialArea As String, _
                                                                      ByVal managementStandard As String, _
                                                                      ByVal kindNumCalcType As String) _
                                                                        As CareSupportSearchCondition
            ' specialArea is stored exactly as passed, while the count type and the management
            ' standard become "0" when they are Nothing or empty.
            Dim condition As New CareSupportSearchCondition

            ' 特別地域加算区分コード
            condition.SetSpecialArea(specialArea)

            ' 該当者数区分コード
            condition.SetKindNumCalcType(ToValueNullToZero(kindNumCalcType))

            ' 管理者基準取得コード
            condition.SetManagementStandard(ToValueNullToZero(managementStandard))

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
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Shared Function GetCareSupportSearchConditionNursing(ByVal acceptUserCount As String, _
                                                                    ByVal specialArea As String, _
                                                                    ByVal managementStandard As String, _
                                                                    ByVal specialOfficeType As String, _
                                                                    ByVal firstTime As String, _
                                                                    ByVal careStateKindCode As String) _
                                                                    As CareSupportSearchConditionNursing
            ' The same acceptUserCount feeds two fields. For input "4", the accept count becomes
            ' "1" and the special office support becomes "2"; any other input gives a support
            ' value of "0".
            Dim condition As New CareSupportSearchConditionNursing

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

            Return condition

        End Function

        ''' <summary>
        ''' 請求書計算差額観光検索条件取得（要介護１～７）（予防）
        ''' </summary>
        ''' <param name="firstTime">初回加算区分コード</param>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Shared Function GetCareSupportSearchConditionPrevention(ByVal firstTime As String) As CareSupportSearchConditionPrevention

            Dim condition As New CareSupportSearchConditionPrevention
            ' Only the first-time code is set here: "1" becomes "15", and every other input,
            ' including Nothing, becomes an empty string.
            condition.SetCalcPriod(ToFirstTimePreventionValue(firstTime))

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
            ' The check runs on the normalized value, so a care state of Nothing or empty becomes
            ' "0" and does not take this branch. Only an explicit "1" blanks the accept count,
            ' whatever the count is.
            If careStateKindCodeWk.Equals("1") Then
                Return String.Empty
            End If

            ' Example: accept count "4" with care state "3" returns "1". Any other count, such as
            ' "2", is returned unchanged, and Nothing or empty returns "0".
            If result.Equals("4") Then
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

            ' "4" is the only input that maps to a nonzero support code.
            If acceptUserCountWk.Equals("4") Then
                Return "2"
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
            ' Maps "1" to "15" and "2" to "13". "0", Nothing, empty and any unlisted code all end
            ' up as an empty string.
            If valueWk.Equals("0") Then
                Return String.Empty
            End If
            If valueWk.Equals("1") Then
                Return "15"
            End If
            If valueWk.Equals("2") Then
                Return "13"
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
            ' Unlike the nursing mapping, "2" has no entry here, so it falls through to an empty
            ' string.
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
            ' Nothing and the empty string both become "0", so this helper never returns Nothing.
            ' Whitespace or any other text is returned unchanged.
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

    End Class

End Namespace
