' Classifies a yyyymm service month into one of the InvoiceSevenService periods. It chooses the
' nursing or prevention variant by whether the login office has an office service under kind "43"
' for that month, and keeps that service's GetTokuteiJigyousyo value when one is found.
' GetServiceKindCode and GetInvoiceSevenStyleNo then give "43"/"12" for nursing values and
' "46"/"24" for prevention values. For example, "201004" with an office service gives
' NursingH2104, "43" and "12"; without one it gives PreventionH2104, "46" and "24".
Imports Solratra.Zalvaria.Jigyosyo.Business.Ledger.MOffice
Imports Solratra.Zalvaria.Jigyosyo.Business.Ledger.MOffice.TO
Public Class InvoiceSevenOfferService

    Dim serviceMonth As String
    Dim nursingPrevention As InvoiceSevenService
    ''' <summary>
    ''' Assigned only when the office service is found; otherwise it keeps the String default
    ''' Nothing, which GetTokuteiJigyousyo then returns.
    ''' </summary>
    Dim tokuteiJigyousyo As String
    ''' <summary>
    ''' Nursing and Prevention cover 200604 to 200903, and each later period has its own pair;
    ''' NursingH1803 has no prevention partner.
    ''' </summary>
    Public Enum InvoiceSevenService
        ''' <summary>
        ''' 居宅介護サービス H18.3まで
        ''' </summary>
        ''' <remarks></remarks>
        NursingH1803 = 0
        ''' <summary>
        ''' 居宅介護サービス
        ''' </summary>
        ''' <remarks></remarks>
        Nursing = 1
        ''' <summary>
        ''' 予防給付
        ''' </summary>
        ''' <remarks></remarks>
        Prevention = 2
        ''' <summary>
        ''' 居宅介護サービス H21.4から
        ''' </summary>
        ''' <remarks></remarks>
        NursingH2104 = 3
        ''' <summary>
        ''' 予防給付 H21.4から
        ''' </summary>
        ''' <remarks></remarks>
        PreventionH2104 = 4
        ''' <summary>
        ''' 居宅介護サービス H24.4から
        ''' </summary>
        ''' <remarks></remarks>
        NursingH2404 = 5
        ''' <summary>
        ''' 予防給付 H24.4から
        ''' </summary>
        ''' <remarks></remarks>
        PreventionH2404 = 6
        ''' <summary>
        ''' 居宅介護サービス H27.4から
        ''' </summary>
        ''' <remarks></remarks>
        NursingH2704 = 7
        ''' <summary>
        ''' 予防給付 H27.4から
        ''' </summary>
        ''' <remarks></remarks>
        PreventionH2704 = 8
    End Enum

    Public Sub New(ByVal serviceMonth As String)

        Me.serviceMonth = serviceMonth

        Dim office As Office = OfficeLedger.GetInstance.GetLoginOffice
        ' From 200604 on, a Nothing result here is what selects the prevention value in every
        ' branch.
        Dim officeService As OfficeService = office.GetOfficeService("43", serviceMonth)

        ' The CInt comparisons need serviceMonth as a yyyymm number; text that does not convert
        ' throws InvalidCastException. Bounds are exclusive, so 200903 still falls in the
        ' Nursing/Prevention branch and 200904 falls in the next.
        If CInt(serviceMonth) < 200604 Then
            If Not officeService Is Nothing Then
                nursingPrevention = InvoiceSevenService.NursingH1803
                tokuteiJigyousyo = officeService.GetTokuteiJigyousyo()
            Else
                ' Before 200604 the value is NursingH1803 whether or not the office service
                ' exists, so kind code "43" and style "12" follow.
                nursingPrevention = InvoiceSevenService.NursingH1803
            End If
        ElseIf CInt(serviceMonth) < 200904 Then
            'H21.3 用様式（20）
            If Not officeService Is Nothing Then
                nursingPrevention = InvoiceSevenService.Nursing
                tokuteiJigyousyo = officeService.GetTokuteiJigyousyo()
            Else
                nursingPrevention = InvoiceSevenService.Prevention
            End If
        ElseIf CInt(serviceMonth) < 201204 Then
            If Not officeService Is Nothing Then
                'H21.4 居宅介護サービス
                nursingPrevention = InvoiceSevenService.NursingH2104
                tokuteiJigyousyo = officeService.GetTokuteiJigyousyo()
            Else
                'H21.4 予防給付
                nursingPrevention = InvoiceSevenService.PreventionH2104
            End If
        ElseIf CInt(serviceMonth) < 201504 Then
            If Not officeService Is Nothing Then
                'H24.4 居宅介護サービス
                nursingPrevention = InvoiceSevenService.NursingH2404
                tokuteiJigyousyo = officeService.GetTokuteiJigyousyo()
            Else
                'H24.4 予防給付
                nursingPrevention = InvoiceSevenService.PreventionH2404
            End If
        Else
            If Not officeService Is Nothing Then
                'H27.4 居宅介護サービス
                nursingPrevention = InvoiceSevenService.NursingH2704
                tokuteiJigyousyo = officeService.GetTokuteiJigyousyo()
            Else
                'H27.4 予防給付
                nursingPrevention = InvoiceSevenService.PreventionH2704
            End If

        End If

    End Sub
    Public Function GetServiceMonth() As String

        Return serviceMonth

    End Function

    Public Function GetServiceKindCode() As String

        ' NursingH1803, Nursing, NursingH2104, NursingH2404 and NursingH2704 fall to the Else
        ' branch.
        If nursingPrevention = InvoiceSevenService.Prevention Or
            nursingPrevention = InvoiceSevenService.PreventionH2104 Or
            nursingPrevention = InvoiceSevenService.PreventionH2404 _
            Or nursingPrevention = InvoiceSevenService.PreventionH2704 Then
            Return "46"
        Else
            Return "43"
        End If

    End Function

    Public Function GetInvoiceSevenStyleNo() As String

        If nursingPrevention = InvoiceSevenService.Prevention Or
            nursingPrevention = InvoiceSevenService.PreventionH2104 Or
            nursingPrevention = InvoiceSevenService.PreventionH2404 _
            Or nursingPrevention = InvoiceSevenService.PreventionH2704 Then
            Return "24"
        Else
            Return "12"
        End If

    End Function

    ''' <summary>
    ''' Exposes the raw period value for callers that need more than the kind code and style number.
    ''' </summary>
    Public Function GetOffer() As InvoiceSevenService

        Return nursingPrevention

    End Function
    '2012.1
    Public Function GetTokuteiJigyousyo() As String
        Return tokuteiJigyousyo
    End Function


End Class
