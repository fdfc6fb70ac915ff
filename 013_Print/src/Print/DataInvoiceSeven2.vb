' Thin data-access layer for the seven-type invoice print. Each method passes its arguments
' straight to a shared master singleton or to the style factory and returns the result unchanged.
' InvoiceSeven2ReportWrite uses it for three things: header style names, rebuilding a full style
' from its basic info, and service names.
Imports System
Imports Business.Benefit
Imports Business.Benefit.TO
Imports Business.ControlMaster.TO
Imports Business.Master

Namespace Print
Public Class DataInvoiceSeven2
    '-----------------------------------------------------------------------------------------------
    ' 識別番号マスタ
    '-----------------------------------------------------------------------------------------------
    Public Function GetIdentificationNo(ByVal styleNo As String, ByVal yyyymm As String) As IdentificationNo
        Return Business.ControlMaster.IdentificationNoMaster.GetInstance().GetIdentificationNoFromStyleNo(styleNo, yyyymm)
    End Function
    ''' <summary>
    ''' サービス提供票並介護給付費情報＿利用者負担がない場合
    ''' </summary>
    ''' <param name="basic"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function GetStyleInvoiceSeven2(ByVal basic As InvoiceSevenBasicInfo2) As IStyleInvoiceSeven2
        Return StyleInvoiceSevenFactory.GetBasicInfoInvoiceSeven2(basic)
    End Function

    ''' <summary>
    ''' 介護サービスマスタから取得します
    ''' </summary>
    ''' <param name="serviceKindCode"></param>
    ''' <param name="serviceItemCode"></param>
    ''' <param name="yyyymm"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function GetCareService(ByVal serviceKindCode As String, ByVal serviceItemCode As String, ByVal yyyymm As String) As Business.Master.TO.CareService
        ' InvoiceSeven2ReportWrite.GetDetail calls this once for each service line. If it throws,
        ' the caller catches the exception and writes an empty service name instead.
        Return ServiceMaster.GetInstance.GetInvoiceCareService(serviceKindCode, serviceItemCode, yyyymm)
    End Function

End Class
End Namespace
