' Chooses the invoice-seven implementation for a style number, with one overload pair per
' interface. One overload builds a new object from service month, sequence number, style number
' and user, and the other loads one from a key record. Only style numbers "12" and "24" produce an
' object; every other style number returns Nothing, so callers must check the result.
Imports Solratra.Zalvaria.Jigyosyo.Business.Benefit.TO
Imports Solratra.Zalvaria.Jigyosyo.Business.Benefit
Imports Solratra.Zalvaria.Jigyosyo.Business.Ledger.MUser.TO
Namespace Solratra.Zalvaria.Jigyosyo.Business.Benefit
    Public Class StyleInvoiceSevenFactory
        ''' <summary>
        ''' 指定された様式の請求書情報インスタンスを取得する
        ''' </summary>
        ''' <param name="serviceYmm">サービス月</param>
        ''' <param name="invoiceYmmSeqNo">請求連番</param>
        ''' <param name="styleNo">様式番号</param>
        ''' <param name="user">事業所情報</param>
        ''' <returns>様式情報</returns>
        ''' <remarks></remarks>
        Public Shared Function GetBasicInfoInvoiceSeven(ByVal serviceYmm As String, ByVal invoiceYmmSeqNo As Integer, _
                                                        ByVal styleNo As String, ByVal user As User) As IStyleInvoiceSeven
            ' Matching is exact string equality, so "012" or "12 " falls through to Nothing.
            Select Case styleNo
                Case "12", "24"
                    Return New StyleInvoiceSeven(serviceYmm, invoiceYmmSeqNo, styleNo, user)

            End Select
            Return Nothing
        End Function
        ''' <summary>
        ''' 指定された様式の請求書情報インスタンスを取得する
        ''' </summary>
        ''' <param name="serviceYmm">サービス月</param>
        ''' <param name="invoiceYmmSeqNo">請求連番</param>
        ''' <param name="styleNo">様式番号</param>
        ''' <param name="user">事業所情報</param>
        ''' <returns>様式情報</returns>
        ''' <remarks></remarks>
        Public Shared Function GetBasicInfoInvoiceSeven2(ByVal serviceYmm As String, ByVal invoiceYmmSeqNo As Integer, _
                                                        ByVal styleNo As String, ByVal user As User) As IStyleInvoiceSeven2
            Select Case styleNo
                Case "12", "24"
                    Return New StyleInvoiceSeven2(serviceYmm, invoiceYmmSeqNo, styleNo, user)

            End Select
            Return Nothing
        End Function
        ''' <summary>
        ''' 指定された様式の請求書情報インスタンスを取得する
        ''' </summary>
        ''' <param name="pkBasic">基本情報PK</param>
        ''' <returns>請求書情報</returns>
        ''' <remarks></remarks>
        Public Shared Function GetBasicInfoInvoiceSeven(ByVal pkBasic As InvoiceSevenBasicInfo) As IStyleInvoiceSeven
            ' The style number is read from the key record, so a Nothing pkBasic throws
            ' NullReferenceException here before any database access.
            Select Case pkBasic.GetStyleNo()
                Case "12", "24"
                    Return New StyleInvoiceSeven(pkBasic)
            End Select
            Return Nothing
        End Function
        ''' <summary>
        ''' 指定された様式の請求書情報インスタンスを取得する
        ''' </summary>
        ''' <param name="pkBasic">基本情報PK</param>
        ''' <returns>請求書情報</returns>
        ''' <remarks></remarks>
        Public Shared Function GetBasicInfoInvoiceSeven2(ByVal pkBasic As InvoiceSevenBasicInfo2) As IStyleInvoiceSeven2
            Select Case pkBasic.GetStyleNo()
                Case "12", "24"
                    ' This constructor loads the row list for the key, and the key itself becomes
                    ' the head record.
                    Return New StyleInvoiceSeven2(pkBasic)
            End Select
            Return Nothing
        End Function
    End Class
End Namespace
