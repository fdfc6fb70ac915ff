' Declares the contract for a benefit style object for one service month. It holds one basic
' record, a list of detail records and a terminal record, and offers save, delete and CSV export.
' Detail records are edited one at a time or cleared together. The detail list and CSV rows come
' back as untyped IList.
Option Strict Off
Option Explicit On
Imports Solratra.Zalvaria.Jigyosyo.Business.Benefit.TO
Imports Solratra.Zalvaria.Jigyosyo.Business.Ledger.MUser.TO


Namespace Solratra.Zalvaria.Jigyosyo.Business.Benefit
    Public Interface IStyleBenefit

        Function GetServiceMonth() As String

        Function GetBasicInfo() As BenefitBasicInfo
        Sub SetBasicInfo(ByVal basic As BenefitBasicInfo)

        Sub AddDetailInfo(ByVal detail As BenefitDetailInfo)
        Sub UpdateDetailInfo(ByVal detail As BenefitDetailInfo)
        Sub RemoveDetailInfo(ByVal detail As BenefitDetailInfo)
        Function GetDetailInfoList() As IList
        Sub RemoveAllDetailInfo()
        Function GetDetailCount() As Integer

        Function CreateTerminalInfo(ByVal basic As BenefitBasicInfo) As BenefitTerminalInfo
        Function GetTerminalInfo() As BenefitTerminalInfo
        Sub SetTerminalInfo(ByVal terminal As BenefitTerminalInfo)

        Sub SaveStyle()
        ''' <summary>
        ''' Unlike SaveStyle, which takes no arguments, deletion is given the creation record and
        ''' the user explicitly.
        ''' </summary>
        Sub DeleteStyle(ByVal info As BenefitCreationInfo, _
                        ByVal user As User)
        Function GetCSVData() As IList

    End Interface
End Namespace
