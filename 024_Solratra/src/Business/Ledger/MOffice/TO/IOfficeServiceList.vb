' Declares two collection contracts: one for CareManager objects, and one for OfficeService
' entries that can be looked up by service kind code, month, style number and
' social-welfare-reduction flag. OfficeServiceList implements IOfficeServiceList, and there each
' month argument is compared as a yyyymm string against an entry's start and end month, inclusive
' at both ends.
Imports Business.Master.TO
Namespace Business.Ledger.MOffice.TO
    Interface ICareManagerList
        Sub AddCareManager(ByVal careManager As CareManager)
        Sub RemoveCareManager(ByVal careManager As CareManager)
        Function GetAllCareManagers() As IList
        Sub ClearAllCareManagers()
    End Interface

    Interface IOfficeServiceList
        ''' <summary>
        ''' serviceKinds is read only for its count. In OfficeServiceList, a count above one when
        ''' entries already exist for the same key picks the insertion that keeps an entry with the
        ''' same start month instead of replacing it.
        ''' </summary>
        Sub AddOfficeService(ByVal officeService As OfficeService, ByVal serviceKinds As IList)
        Sub RemoveOfficeService(ByVal officeService As OfficeService)
        Function GetOfficeServices() As IList
        Function GetOfficeServices(ByVal yyyymm As String) As IList
        Function GetOfficeServices(ByVal yyyymm As String, ByVal style As String) As IList
        Function GetOfficeService(ByVal serviceKindCode As String, ByVal yyyymm As String) As OfficeService
        Function GetOfficeService(ByVal serviceType As Master.TO.ServiceType, ByVal serviceKindCode As String, ByVal yyyymm As String) As OfficeService
        Function GetOfficeService(ByVal serviceKindCode As String, ByVal yyyymm As String, ByVal styleNo As String) As OfficeService
        ''' <summary>
        ''' True if any entry, in any period, has this code. The two-argument overload below also
        ''' requires the month to fall inside the entry's period.
        ''' </summary>
        Function HasOfficeService(ByVal serviceKindCode As String) As Boolean
        Function GetSocialWelfareReductionServices() As IList
        Function GetSocialWelfareReductionServices(ByVal yyyymm As String, ByVal styleNo As String) As IList

        ''' <summary>
        ''' 指定ヶ月に有効な請求書用様式番号(２０以外の様式)の様式情報を返す
        ''' </summary>
        ''' <param name="yyyymm">対象年月</param>
        ''' <returns></returns>
        ''' <remarks>指定月において最後の開始年月を持つ提供実績記録票サービスの請求書の様式情報を返す</remarks>
        Function GetAvailableInvoiceStyleInfo(ByVal yyyymm As String) As IList

        ''' <summary>
        ''' 指定ヶ月に有効な請求書用様式番号(２８)の様式情報を返す
        ''' </summary>
        ''' <param name="yyyymm"></param>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Function GetAvailableInvoicesSevenStyleInfo(ByVal yyyymm As String) As IList

        ''' <summary>
        ''' 指定ヶ月に有効な給付管理様式番号(４３)の様式情報を返す
        ''' </summary>
        ''' <param name="yyyymm"></param>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Function GetAvailableBenefitStyleInfo(ByVal yyyymm As String) As IList

        ''' <summary>
        ''' Matches by style number only, with no month filter. GetOfficeStyleTwoServices instead
        ''' takes a Like pattern, a month and the group-home service type.
        ''' </summary>
        Function GetOfficeEnterpriseServices(ByVal styleNo As String) As IList
        Function GetOfficeStyleTwoServices(ByVal styleNo As String, ByVal serviceYmm As String) As IList

        ''' <summary>
        ''' 指定されたサービス種類コードを持つ事業所サービスがもっており、稼動期間中かどうか
        ''' </summary>
        ''' <param name="serviceKindCode">サービス種類コード</param>
        ''' <param name="serviceYmm">対象日付</param>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Function HasOfficeService(ByVal serviceKindCode As String, ByVal serviceYmm As String) As Boolean
    End Interface

End Namespace
