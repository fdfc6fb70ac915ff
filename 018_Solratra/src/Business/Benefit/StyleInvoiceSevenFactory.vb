' Chooses StyleInvoiceSeven2 only for style numbers "12" and "24". Any other style returns
' Nothing, so callers must check the result before using it.
Imports Business.ControlMaster.TO
Imports Business.Ledger.MUser.TO
Imports Business.Benefit.TO

Namespace Business.Benefit

Public Class StyleInvoiceSevenFactory

    ''' <summary>
    ''' Builds a new record from the service month, sequence number, style number and user.
    ''' </summary>
    Public Shared Function GetBasicInfoInvoiceSeven2(ByVal serviceYmm As String, _
                                                    ByVal invoiceYmmSeqNo As Integer, _
                                                    ByVal styleNo As String, _
                                                    ByVal user As User) _
                                                    As IStyleInvoiceSeven2

        Select Case styleNo

            Case "12", "24"

                Return New StyleInvoiceSeven2(serviceYmm, invoiceYmmSeqNo, styleNo, user)
            Case Else
                Return Nothing

        End Select
    End Function

    ''' <summary>
    ''' Reads the style number from the given key object and loads the stored record through it.
    ''' </summary>
    Public Shared Function GetBasicInfoInvoiceSeven2(ByVal pkBasic As InvoiceSevenBasicInfo2) _
                        As IStyleInvoiceSeven2

        Select Case pkBasic.GetStyleNo()

            Case "12", "24"

                Return New StyleInvoiceSeven2(pkBasic)
            Case Else
                Return Nothing

        End Select
    End Function

End Class

End Namespace
