' Reads counts, load dates and load results for the imported masters back from the business layer.
' Each call fetches ServiceMaster, MedicalCareMaster or EnterpriseServiceMaster through
' GetInstance and returns that object's value unchanged. The controller holds no state, so what it
' reports reflects the state those business objects hold. GetInsuranceName is the one method with
' logic of its own: it resolves a hokenNo by a linear search of the recent insurance records from
' InsuranceLedger.
Namespace Controller.Master

    ''' <summary>
    ''' インポートされたマスターの取得用コントローラ
    ''' </summary>
    ''' <remarks>2013.07.10</remarks>
    Public Class MasterImportDataController


        ''' <summary>
        ''' サービス数を返す(介護保険)
        ''' </summary>
        ''' <returns></returns>
        Public Function GetCountOfCareService() As Integer
            Return Solratra.Zalvaria.Jigyosyo.Business.Master.ServiceMaster.GetInstance.GetCountOfCareService()
        End Function

        ''' <summary>
        ''' サービス数を返す(自治体助成)
        ''' </summary>
        ''' <returns></returns>
        Public Function GetCountOfMunicipalityBenefit() As Integer
            Return Solratra.Zalvaria.Jigyosyo.Business.Master.ServiceMaster.GetInstance.GetCountOfMunicipalityBenefit()
        End Function

        ''' <summary>
        ''' サービス数を返す(地域支援)
        ''' </summary>
        ''' <returns></returns>
        Public Function GetCountOfCommunityService(ByVal input As Boolean) As Integer
            ' The input flag is forwarded unchanged, and ServiceMaster alone decides how it
            ' affects the count.
            Return Solratra.Zalvaria.Jigyosyo.Business.Master.ServiceMaster.GetInstance.GetCountOfCommunityService(input)
        End Function

        ''' <summary>
        ''' 医療区分の数を返す
        ''' </summary>
        ''' <returns></returns>
        Public Function GetCountOfMedicalCare() As Integer
            Return Solratra.Zalvaria.Jigyosyo.Business.Master.MedicalCareMaster.GetInstance.GetCountOfMedicalCare()
        End Function

        ''' <summary>
        ''' サービスマスター登録日を取得する(介護保険)
        ''' </summary>
        ''' <returns>登録日(yyyy/mm形式)</returns>
        Public Function GetImportedDateOfCareService() As String
            ' For ServiceMaster, only the care-service date is exposed; this controller has no
            ' separate date method for the enterprise master.
            Return Solratra.Zalvaria.Jigyosyo.Business.Master.ServiceMaster.GetInstance.GetLoadedDate()
        End Function

        ''' <summary>
        ''' 医療区分マスター登録日時を取得する
        ''' </summary>
        ''' <returns>登録日(yyyy/mm形式)</returns>
        Public Function GetImportedDateOfMedicalCare() As String
            Return Solratra.Zalvaria.Jigyosyo.Business.Master.MedicalCareMaster.GetInstance.GetLoadedDate()
        End Function

        ''' <summary>
        ''' サービスマスター取り込み結果を返す
        ''' </summary>
        ''' <returns></returns>
        Public Function GetServiceMasterLoadResult() As Solratra.Zalvaria.Jigyosyo.Business.Master.TO.ServiceLoadResult
            Return Solratra.Zalvaria.Jigyosyo.Business.Master.ServiceMaster.GetInstance.GetServiceLoadResult()
        End Function

        ''' <summary>
        ''' 医療区分マスター取り込み結果を返す
        ''' </summary>
        ''' <returns></returns>
        Public Function GetMedicalCareMasterLoadResult() As Solratra.Zalvaria.Jigyosyo.Business.Master.TO.ServiceLoadResult
            ' MedicalCareMaster reports through the same ServiceLoadResult type as the service
            ' masters, so callers can handle all three results in the same way.
            Return Solratra.Zalvaria.Jigyosyo.Business.Master.MedicalCareMaster.GetInstance.GetServiceLoadResult()
        End Function

        ''' <summary>
        ''' 事業所マスター取り込み結果を返す
        ''' </summary>
        ''' <returns></returns>
        Public Function GetEnterpriseServiceMasterLoadResult() As Solratra.Zalvaria.Jigyosyo.Business.Master.TO.ServiceLoadResult
            Return Solratra.Zalvaria.Jigyosyo.Business.Master.EnterpriseServiceMaster.GetInstance.GetServiceLoadResult()
        End Function

        ''' <summary>
        ''' 事業所総合事業(A1)の数を返す
        ''' </summary>
        ''' <returns>サービス数</returns>
        Public Function GetCountOfA1EnterpriseServices() As Integer
            Dim instance As Business.Master.EnterpriseServiceMaster = Business.Master.EnterpriseServiceMaster.GetInstance
            Return instance.GetCountOfA1EnterpriseService()
        End Function


        ''' <summary>
        ''' 事業所総合事業(AF)の数を返す
        ''' </summary>
        ''' <returns>サービス数</returns>
        Public Function GetCountOfAFEnterpriseServices() As Integer
            ' The A1 and AF counts both come from EnterpriseServiceMaster and differ only in which
            ' method is called.
            Dim instance As Business.Master.EnterpriseServiceMaster = Business.Master.EnterpriseServiceMaster.GetInstance
            Return instance.GetCountOfAFEnterpriseService()
        End Function

        ''' <summary>
        ''' 国保連事業所リストを返す
        ''' </summary>
        ''' <returns>ユニットスのリスト</returns>
        Public Function GetUnitsMasterList() As IList
            Return Business.Master.EnterpriseServiceMaster.GetInstance.GetUnitsMaster()
        End Function

        ''' <summary>
        ''' 保険者番号から保険者名を返す
        ''' </summary>
        ''' <param name="hokenNo">保険者番号</param>
        ''' <returns>保険者名</returns>
        Public Function GetInsuranceName(ByVal hokenNo As String) As String
            ' GetRecentInsurances is called anew on every lookup, and nothing is cached in this
            ' controller.
            Dim insuranceList As IList = Business.Ledger.MInsurance.InsuranceLedger.GetInstance.GetRecentInsurances()
            Dim insuranceTO As Business.Ledger.MInsurance.TO.Insurance
            ' The name starts empty so that an empty list, or a hokenNo with no match, returns an
            ' empty name rather than Nothing.
            Dim insuranceName As String = ""

            ' The For Each converts each element to Insurance, and an element of any other type
            ' raises InvalidCastException.
            For Each insuranceTO In insuranceList
                ' hokenNo must not be Nothing, because Equals is called on it. The comparison is
                ' exact and case-sensitive, so "0123" does not match "123". For example, with
                ' entries numbered "111" and "222" and a hokenNo of "222", the second entry's name
                ' is returned.
                If hokenNo.Equals(insuranceTO.GetInsuranceNo) Then
                    insuranceName = insuranceTO.GetInsuranceName
                    ' The first match wins, and later entries with the same number are never
                    ' examined.
                    Exit For
                End If
            Next
            Return insuranceName
        End Function

        ''' <summary>
        ''' サービス数を返す
        ''' </summary>
        ''' <returns></returns>
        Public Function GetCountOfEnterpriseServices(ByVal hokenNo As String) As Integer
            ' hokenNo is passed through unchanged, and EnterpriseServiceMaster decides which
            ' services the count covers for it.
            Return Solratra.Zalvaria.Jigyosyo.Business.Master.EnterpriseServiceMaster.GetInstance.GetCountOfEnterpriseService(hokenNo)
        End Function

    End Class

End Namespace
