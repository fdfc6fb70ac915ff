' Chooses the IStyleInvoiceSevenSO implementation for a style number. One overload builds a
' StyleInvoiceSevenSO from service month, sequence number, style number and creation data. The
' other builds it from an existing result record. Both return Nothing for any other style, so
' callers must check for Nothing.
Option Strict Off
Option Explicit On

Imports Solratra.Zalvaria.Jigyosyo.Business.Benefit
Imports Solratra.Zalvaria.Jigyosyo.Business.Benefit.TO
Imports Solratra.Zalvaria.Jigyosyo.Business.Ledger.MUser.TO

Namespace Solratra.Zalvaria.Jigyosyo.Business.Benefit
    Public Class StyleInvoiceSevenSOFactory

        Public Shared Function GetBasicInfoInvoiceSevenSO(ByVal serviceYmm As String, _
                                                          ByVal invoiceYmmSeqNo As Integer, _
                                                          ByVal styleNo As String, _
                                                          ByVal info As InvoiceSevenSOCreationUser, _
                                                          ByVal user As Solratra.Zalvaria.Jigyosyo.Business.Ledger.MUser.TO.User) As IStyleInvoiceSevenSO

            ' Only the exact string "28" matches, so a value such as "028" or " 28" falls through
            ' to Nothing.
            Select Case styleNo
                Case "28"
                    Return New StyleInvoiceSevenSO(serviceYmm, invoiceYmmSeqNo, styleNo, info, user)
            End Select
            Return Nothing
        End Function

        Public Shared Function GetBasicInfoInvoiceSevenSO(ByVal info As InvoiceSevenSOResult, _
                                                          ByVal user As Solratra.Zalvaria.Jigyosyo.Business.Ledger.MUser.TO.User) As IStyleInvoiceSevenSO
            ' The style number is read from the result record itself, so the same exact "28" rule
            ' applies to the stored value.
            Select Case info.GetStyleNo
                Case "28"
                    Return New StyleInvoiceSevenSO(info, user)
            End Select
            Return Nothing
        End Function


    End Class
End Namespace
