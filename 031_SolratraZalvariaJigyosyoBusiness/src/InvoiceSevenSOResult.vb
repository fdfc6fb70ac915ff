' Carries one invoice result row. It holds the service month and sequence, the style, the service
' code parts, the recipient's name and numbers, and a care-state period. It also holds
' business-side and public-side unit counts, the unit price and the request amounts. Every value
' arrives through a Set method and comes back unchanged through a Get method; only GetServiceCode
' builds a value, by joining the kind and item codes with a hyphen. The care state starts as
' Nothing, so SetCareStateCode must run before any of the four care-state getters, which otherwise
' throw NullReferenceException. Clone makes a member-by-member copy in which only the
' UserCareState is shared by reference.
Imports Solratra.Zalvaria.Jigyosyo.Business.Ledger.MUser.TO

Public Class InvoiceSevenSOResult
    Implements ICloneable

    Private serviceMonth As String = ""
    Private invoiceYmmSeqNo As Integer = Nothing
    Private styleNo As String = ""
    ''' <summary>
    ''' This field stays Nothing until SetCareStateCode runs. Unlike the creation-user class, this
    ''' class gives it no empty default.
    ''' </summary>
    Private careState As UserCareState = Nothing
    Private serviceKindCode As String = ""
    Private serviceItemCode As String = ""
    Private unitage As Integer = Nothing
    Private name As String = ""
    Private insuredNo As String = ""
    Private insuranceNo As String = ""

    Private defrayerNo1 As String = ""
    Private beneficiaryNo1 As String = ""
    ''' <summary>
    ''' Integer fields set to Nothing start at 0, so an unset rate, count, price or amount reads as
    ''' 0.
    ''' </summary>
    Private benefitRate As Integer = Nothing
    Private jigyoServiceUnitCount As Integer = Nothing
    ''' <summary>
    ''' The jigyo and public amounts are stored exactly as given. No method here multiplies counts
    ''' by jigyoUnitPrice or applies benefitRate, so callers must supply figures that agree with
    ''' each other.
    ''' </summary>
    Private jigyoUnitPrice As Integer = Nothing
    Private jigyoRequest As Integer = Nothing
    Private publicServiceUnitCount As Integer = Nothing
    Private publicRequest As Integer = Nothing

    Private userSeq As Integer = Nothing
    Private lawNo As String = ""

    Public Sub SetName(ByVal name As String)
        Me.name = name
    End Sub

    Public Function GetName() As String
        Return name
    End Function

    Public Sub SetDefrayerNo1(ByVal defrayerNo1 As String)
        Me.defrayerNo1 = defrayerNo1
    End Sub

    Public Function GetDefrayerNo1() As String
        Return defrayerNo1
    End Function
    Public Sub SetBeneficiaryNo1(ByVal beneficiaryNo1 As String)
        Me.beneficiaryNo1 = beneficiaryNo1
    End Sub

    Public Function GetBeneficiaryNo1() As String
        Return beneficiaryNo1
    End Function


    Public Function GetBenefitRate() As Integer
        Return benefitRate
    End Function

    Public Sub SetInsuredNo(ByVal insuredNo As String)
        Me.insuredNo = insuredNo
    End Sub

    Public Function GetInsuredNo() As String
        Return insuredNo
    End Function

    Public Sub SetInsuranceNo(ByVal insuranceNo As String)
        Me.insuranceNo = insuranceNo
    End Sub

    Public Function GetInsuranceNo() As String
        Return insuranceNo
    End Function

    Public Function GetServiceMonth() As String
        Return serviceMonth
    End Function

    Public Function GetInvoiceYmmSeqNo() As Integer
        Return invoiceYmmSeqNo
    End Function

    Public Function GetStyleNo() As String
        Return styleNo
    End Function

    Public Function GetUserSeq() As Integer
        Return userSeq
    End Function

    Public Function GetCareStateName() As String
        Return careState.GetCareStateName()
    End Function

    Public Function GetCareStateCode() As String
        Return careState.GetCareStateCode()
    End Function

    Public Function GetUserInsuranceStartYmd() As String
        Return careState.GetStartDate()
    End Function

    Public Function GetUserInsuranceEndYmd() As String
        Return careState.GetEndDate()
    End Function

    Public Sub SetServiceKindCode(ByVal serviceKindCode As String)
        Me.serviceKindCode = serviceKindCode
    End Sub

    Public Sub SetServiceItemCode(ByVal serviceItemCode As String)
        Me.serviceItemCode = serviceItemCode
    End Sub

    Public Function GetServiceKindCode() As String
        Return serviceKindCode
    End Function

    Public Function GetServiceItemCode() As String
        Return serviceItemCode
    End Function

    ''' <summary>
    ''' Returns kind and item joined by a hyphen, so kind "15" and item "1234" give "15-1234". The
    ''' parts are not checked, so unset codes give "-".
    ''' </summary>
    Public Function GetServiceCode() As String
        Return serviceKindCode + "-" + serviceItemCode
    End Function

    Public Function GetUnitage() As Integer
        Return unitage
    End Function

    Public Sub SetServiceMonth(ByVal serviceMonth As String)
        Me.serviceMonth = serviceMonth
    End Sub

    Public Sub SetInvoiceYmmSeqNo(ByVal invoiceYmmSeqNo As Integer)
        Me.invoiceYmmSeqNo = invoiceYmmSeqNo
    End Sub

    Public Sub SetStyleNo(ByVal styleNo As String)
        Me.styleNo = styleNo
    End Sub

    ''' <summary>
    ''' Builds a fresh UserCareState from the three values instead of changing the existing one. As
    ''' a result, an object made by Clone stops sharing care state with its source once either side
    ''' calls this method.
    ''' </summary>
    Public Sub SetCareStateCode(ByVal startDate As String, ByVal endDate As String, ByVal careStateCode As String)
        If careState IsNot Nothing Then
            careState = Nothing
        End If
        careState = New UserCareState(startDate, endDate, careStateCode)
    End Sub

    Public Sub SetBenefitRate(ByVal benefitRate As Integer)
        Me.benefitRate = benefitRate
    End Sub


    Public Sub SetUnitage(ByVal unitage As Integer)
        Me.unitage = unitage
    End Sub

    Public Sub SetUserSeq(ByVal userSeq As Integer)
        Me.userSeq = userSeq
    End Sub

    Public Sub SetJigyoServiceUnitCount(ByVal jigyoServiceUnitCount As Integer)
        Me.jigyoServiceUnitCount = jigyoServiceUnitCount
    End Sub

    Public Sub SetJigyoUnitPrice(ByVal jigyoUnitPrice As Integer)
        Me.jigyoUnitPrice = jigyoUnitPrice
    End Sub

    Public Sub SetJigyoRequest(ByVal jigyoRequest As Integer)
        Me.jigyoRequest = jigyoRequest
    End Sub

    Public Sub SetPublicServiceUnitCount(ByVal publicServiceUnitCount As Integer)
        Me.publicServiceUnitCount = publicServiceUnitCount
    End Sub

    Public Sub SetPublicRequest(ByVal publicRequest As Integer)
        Me.publicRequest = publicRequest
    End Sub

    Public Function GetJigyoServiceUnitCount() As Integer
        Return jigyoServiceUnitCount
    End Function

    Public Function GetJigyoUnitPrice() As Integer
        Return jigyoUnitPrice
    End Function

    Public Function GetJigyoRequest() As Integer
        Return jigyoRequest
    End Function

    Public Function GetPublicServiceUnitCount() As Integer
        Return publicServiceUnitCount
    End Function

    Public Function GetPublicRequest() As Integer
        Return publicRequest
    End Function

    Public Sub SetLawNo(ByVal lawNo As String)
        Me.lawNo = lawNo
    End Sub

    Public Function GetLawNo() As String
        Return lawNo
    End Function

    Public Function Clone() As Object _
                 Implements ICloneable.Clone
        ' Strings and Integers copy by value, but careState is copied as a reference. Both objects
        ' therefore read the same care-state data until SetCareStateCode replaces it on one side.
        Return MemberwiseClone()
    End Function

End Class
