' Declares a variant of the same contract built on InvoiceSevenBasicInfo2. Here SaveStyle receives
' the record to save, and a separate record list can be read.
Option Strict Off
Option Explicit On
Imports Solratra.Zalvaria.Jigyosyo.Business.Benefit.TO

Namespace Solratra.Zalvaria.Jigyosyo.Business.Benefit
    Public Interface IStyleInvoiceSeven2

        Function GetServiceMonth() As String

        Function GetInvoiceSevenBasicInfo() As InvoiceSevenBasicInfo2
        Sub SetInvoiceSevenBasicInfo(ByVal basic As InvoiceSevenBasicInfo2)

        Sub SaveStyle(ByVal detail As InvoiceSevenBasicInfo2)
        Sub DeleteStyle()
        Function GetCSVData() As IList
        Function GetInvoiceSevenInfoList() As IList

    End Interface
End Namespace
