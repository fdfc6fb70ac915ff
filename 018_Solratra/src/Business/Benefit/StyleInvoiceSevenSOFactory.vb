' Picks the invoice implementation by style number. Each overload builds a StyleInvoiceSevenSO
' only for "28" and returns Nothing for any other style, so callers must check for Nothing.
#Region "名称空間の取り込み"

Imports Business.Benefit.TO
Imports Business.Ledger.MUser.TO

#End Region

Namespace Business.Benefit

    Public Class StyleInvoiceSevenSOFactory

        ''' <summary>
        ''' Creation overload: builds an empty record for a new entry and does no database access.
        ''' </summary>
        Public Shared Function GetBasicInfoInvoiceSevenSO( _
                             ByVal serviceYmm As String, _
                             ByVal invoiceYmmSeqNo As Integer, _
                             ByVal styleNo As String, _
                             ByVal info As InvoiceSevenSOCreationUser, ByVal user As User) As IStyleInvoiceSevenSO

            Dim result As IStyleInvoiceSevenSO
            Select Case styleNo
                Case "28"
                    result = New StyleInvoiceSevenSO(serviceYmm, invoiceYmmSeqNo, styleNo, info, user)
                Case Else
                    result = Nothing
            End Select

            Return result
        End Function

        ''' <summary>
        ''' Loading overload: reads the stored record with printFlag left False, so a missing
        ''' service master raises the WKW097 message.
        ''' </summary>
        Public Shared Function GetBasicInfoInvoiceSevenSO( _
                           ByVal info As InvoiceSevenSOResult, ByVal user As User) As IStyleInvoiceSevenSO

            Dim result As IStyleInvoiceSevenSO
            Select Case info.GetStyleNo()
                Case "28"
                    result = New StyleInvoiceSevenSO(info, user)
                Case Else
                    result = Nothing
            End Select

            Return result
        End Function

        ''' <summary>
        ''' Same load, but printFlag is passed through; when True, a missing service master raises
        ''' the WKB046 message instead.
        ''' </summary>
        Public Shared Function GetBasicInfoInvoiceSevenSO( _
                           ByVal info As InvoiceSevenSOResult, ByVal user As User, ByVal printFlag As Boolean) As IStyleInvoiceSevenSO

            Dim result As IStyleInvoiceSevenSO
            Select Case info.GetStyleNo()
                Case "28"
                    result = New StyleInvoiceSevenSO(info, user, printFlag)
                Case Else
                    result = Nothing
            End Select

            Return result
        End Function
    End Class

End Namespace
