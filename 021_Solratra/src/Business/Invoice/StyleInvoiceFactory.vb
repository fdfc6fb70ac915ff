' Maps an invoice style number to one of four invoice classes and builds it, in three overloads
' that differ only in what they pass to the constructor: service month, sequence number, style and
' user; a creation info record and user; or nothing. All three overloads use the same style
' groups, so a new style number has to be added to every Select block or the overloads will
' disagree. A style number in none of the groups yields Nothing, which callers have to check.
Namespace Business.Invoice
Public Class StyleInvoiceFactory

    Public Shared Function GetBasicInfoInvoice(ByVal serviceYmm As String, ByVal invoiceYmmSeqNo As Integer, _
                                               ByVal styleNo As String, _
                                               ByVal user As Business.Ledger.MUser.TO.User) As IStyleInvoice
        Select Case styleNo
            Case "03", "14", "27"
                Return New Style02Invoice(serviceYmm, invoiceYmmSeqNo, styleNo, user)
            Case "04", "15", "05", "16", "29", "30", "06", "17", "22", "23", "25"
                Return New StyleShortTermInvoice(serviceYmm, invoiceYmmSeqNo, styleNo, user)
            Case "07", "18", "19", "08", "09", "31", "10"
                Return New StyleFacilitiesInvoice(serviceYmm, invoiceYmmSeqNo, styleNo, user)
            Case "20", "21"
                Return New StyleExternalUseInvoice(serviceYmm, invoiceYmmSeqNo, styleNo, user)
            ' Styles outside the four groups, such as "01" or an empty string, fall through here
            ' and no exception is raised.
            Case Else
                Return Nothing
        End Select
    End Function

    Public Shared Function GetBasicInfoInvoice(ByVal info As [TO].CreationInfo, _
                        ByVal user As Business.Ledger.MUser.TO.User) As IStyleInvoice
        Select Case info.GetStyleNo()
            Case "03", "14", "27"
                Return New Style02Invoice(info, user)
            Case "04", "15", "05", "16", "29", "30", "06", "17", "22", "23", "25"
                Return New StyleShortTermInvoice(info, user)
            Case "07", "18", "19", "08", "09", "31", "10"
                Return New StyleFacilitiesInvoice(info, user)
            Case "20", "21"
                Return New StyleExternalUseInvoice(info, user)
            Case Else
                Return Nothing
        End Select
    End Function

    ''' <summary>
    ''' Lookup by style alone; in this overload the style number is not passed on to the object
    ''' created.
    ''' </summary>
    Public Shared Function GetBasicInfoInvoice(ByVal styleNo As String) As IStyleInvoice

        Select Case styleNo
            Case "03", "14", "27"
                Return New Style02Invoice()
            Case "04", "15", "05", "16", "29", "30", "06", "17", "22", "23", "25"
                Return New StyleShortTermInvoice()
            Case "07", "18", "19", "08", "09", "31", "10"
                Return New StyleFacilitiesInvoice()
            Case "20", "21"
                Return New StyleExternalUseInvoice()
            Case Else
                Return Nothing
        End Select
    End Function

End Class
End Namespace
