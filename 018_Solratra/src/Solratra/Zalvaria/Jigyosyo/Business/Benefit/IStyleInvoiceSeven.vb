' Declares the contract for a style object that holds a single InvoiceSevenBasicInfo record per
' service month, with argument-free save, delete and CSV export.
Option Strict Off
Option Explicit On

Imports Solratra.Zalvaria.Jigyosyo.Business.Benefit.TO


Namespace Solratra.Zalvaria.Jigyosyo.Business.Benefit
    Public Interface IStyleInvoiceSeven

        Function GetServiceMonth() As String

        Function GetInvoiceSevenBasicInfo() As InvoiceSevenBasicInfo
        Sub SetInvoiceSevenBasicInfo(ByVal basic As InvoiceSevenBasicInfo)

        Sub SaveStyle()
        Sub DeleteStyle()
        Function GetCSVData() As IList


    End Interface
End Namespace
