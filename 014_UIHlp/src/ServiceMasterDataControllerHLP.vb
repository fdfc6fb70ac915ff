' Read-side facade that supplies master-screen lists from the ServiceKindMaster, CodeNameMaster
' and OfficeLedger singletons. Most methods forward to GetInstance and return the result as is.
' GetServiceKinds instead copies the list without kind code "59". searchForKubun picks one
' CodeName out of a list the caller already fetched, such as the result of GetSpecialSettings.
Imports Business.Master
Imports Business.Master.TO
Imports Business.ControlMaster
Imports Business.Ledger.MOffice.TO
Imports Business.Ledger.MOffice
Imports Business.ControlMaster.TO


Public Class ServiceMasterDataControllerHlp

    Public Function GetServiceKinds(ByVal serviceType As ServiceType) As IList

        ' Filters into a new ArrayList, keeping the original order and leaving the master's list
        ' untouched; codes "11","59","21" give "11","21".
        Dim lst As IList = ServiceKindMaster.GetInstance().GetServiceKinds(serviceType)
        Dim retLst As ArrayList = New ArrayList
        For Each sk As ServiceKind In lst
            Dim kindCode As String = sk.GetServiceKindCode()
            ' This is a string comparison, so only the exact code "59" is removed.
            If Not kindCode = "59" Then
                retLst.Add(sk)
            End If
        Next
        Return retLst

    End Function

    ''' <summary>
    ''' 単位コード名称コードマスタを取得するメソッド
    ''' </summary>
    ''' <returns>単位コード群</returns>
    Public Function GetCalcUnits() As IList
        'Inコードマスタにアクセス
        Dim ctlMaster As CodeNameMaster = CodeNameMaster.GetInstance()
        Return ctlMaster.GetCalcUnits()
    End Function

    ''' <summary>
    ''' 基本単位期間コード名称コードマスタを取得するメソッド
    ''' </summary>
    ''' <returns>基本単位期間コード群</returns>
    Public Function GetCalcPriods() As IList
        'Inコードマスタにアクセス
        Dim ctlMaster As CodeNameMaster = CodeNameMaster.GetInstance()
        Return ctlMaster.GetCalcPriods()
    End Function

    Public Function GetRemarksConditions(ByVal serviceKindCode As String) As IList
        Return CodeNameMaster.GetInstance().GetRemarksConditions(serviceKindCode)
    End Function

    Public Function GetShisetuRukeis() As IList
        Return CodeNameMaster.GetInstance().GetShisetuRukeis()
    End Function

    Public Function GetSpecialSettings(ByVal serviceKindCode As String) As IList
        Return CodeNameMaster.GetInstance().GetSpecialSettings(serviceKindCode)
    End Function

    Public Function GetServiceKind(ByVal serviceType As ServiceType, ByVal serviceKindCode As String, ByVal startMonth As String) As ServiceKind
        Return ServiceKindMaster.GetInstance().GetServiceKind(serviceType, serviceKindCode, startMonth)
    End Function

    Public Function GetExternalServiceKinds(ByVal serviceKindCode As String) As IList
        Return ServiceKindMaster.GetInstance().GetExternalServiceKinds(serviceKindCode)
    End Function
    Public Function GetLoginOffice() As Office
        Return OfficeLedger.GetInstance().GetLoginOffice()
    End Function
    Public Function GetKaisuuLmtTrms() As IList
        Return CodeNameMaster.GetInstance.GetKaisuuLmtTrms
    End Function
#Region "補足説明フラグチェック"
    Function searchForKubun(ByVal specialSettings As IList, ByVal code As String) As CodeName

        ' Each element is cast with DirectCast, so a non-CodeName entry throws
        ' InvalidCastException; matching uses exact, case-sensitive string equality.
        Dim list As IList = specialSettings.Cast(Of Object) _
            .Where(Function(obj) DirectCast(obj, CodeName).GetCode.Equals(code)) _
            .ToList()

        ' Returns the first match when codes repeat; with no match the list is empty and indexing
        ' 0 throws, so the code must be in specialSettings.
        Return list(0)

    End Function
#End Region
End Class
