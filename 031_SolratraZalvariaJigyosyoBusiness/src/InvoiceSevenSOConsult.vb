''' <summary>
''' Holds one invoice line as plain values: service month and sequence, style and insurer
''' identifiers, the service code split into kind and item, and several unit, count and price
''' figures. Callers fill it through the Set methods and read it back through the Get methods. No
''' method checks or computes anything except GetServiceCode, which joins the two code parts.
''' Integer fields start at 0 and String fields start empty, so an unset value reads as 0 or an
''' empty string rather than failing. Clone returns a member-by-member copy, and that copy is
''' complete because every field is a String or an Integer.
''' </summary>
Public Class InvoiceSevenSOConsult
    Implements ICloneable

    Private serviceMonth As String = ""
    ''' <summary>
    ''' Assigning Nothing to an Integer gives its default 0, so every Integer field here reads 0
    ''' until its setter runs. A real 0 and an unset value cannot be told apart.
    ''' </summary>
    Private invoiceYmmSeqNo As Integer = Nothing
    Private styleNo As String = ""
    Private serviceKindCode As String = ""
    Private serviceItemCode As String = ""
    Private unitage As Integer = Nothing
    Private serviceUnitage As Integer = Nothing
    Private times As Integer = Nothing
    Private limitCount As Integer = Nothing
    Private pubTimes As Integer = Nothing
    Private pubUnitage As Integer = Nothing
    Private hokensyaNo As String = ""
    Private serviceName As String = ""

    Private insuredNo As String = ""
    Private insuranceNo As String = ""
    Private memo As String = ""

    Private officeNo As String = ""
    ''' <summary>
    ''' seqNo is kept separately from invoiceYmmSeqNo; the two are set independently, and nothing
    ''' here keeps them in step.
    ''' </summary>
    Private seqNo As Integer = Nothing

    Private unitagePrice As Integer = Nothing

    Public Sub SetServiceName(ByVal serviceName As String)
        Me.serviceName = serviceName
    End Sub

    Public Function GetServiceName() As String
        Return serviceName
    End Function

    Public Sub SetOfficeNo(ByVal officeNo As String)
        Me.officeNo = officeNo
    End Sub

    Public Function GetOfficeNo() As String
        Return officeNo
    End Function

    Public Sub SetSeqNo(ByVal seqNo As Integer)
        Me.seqNo = seqNo
    End Sub

    Public Function GetSeqNo() As Integer
        Return seqNo
    End Function

    Public Sub SetMemo(ByVal memo As String)
        Me.memo = memo
    End Sub

    Public Function GetMemo() As String
        Return memo
    End Function

    Public Function GetLimitCount() As Integer
        Return limitCount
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

    Public Function GetPubUnitage() As Integer
        Return pubUnitage
    End Function

    Public Function GetHokensyaNo() As String
        Return hokensyaNo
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
    ''' Joins kind and item with a hyphen, so kind "11" and item "2345" give "11-2345". If both
    ''' parts are unset the result is just "-", so callers cannot treat an empty result as a missing
    ''' code.
    ''' </summary>
    Public Function GetServiceCode() As String
        Return serviceKindCode + "-" + serviceItemCode
    End Function

    Public Function GetUnitage() As Integer
        Return unitage
    End Function

    Public Function GetUnitagePrice() As Integer
        Return unitagePrice
    End Function

    Public Function GetServiceUnitage() As Integer
        Return serviceUnitage
    End Function

    Public Function GetTimes() As Integer
        Return times
    End Function

    Public Function GetPubTimes() As Integer
        Return pubTimes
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

    Public Sub SetPubUnitage(ByVal pubUnitage As Integer)
        Me.pubUnitage = pubUnitage
    End Sub

    Public Sub SetUnitage(ByVal unitage As Integer)
        Me.unitage = unitage
    End Sub

    Public Sub SetUnitagePrice(ByVal unitagePrice As Integer)
        Me.unitagePrice = unitagePrice
    End Sub

    Public Sub SetHokensyaNo(ByVal hokensyaNo As String)
        Me.hokensyaNo = hokensyaNo
    End Sub

    Public Sub SetTimes(ByVal times As Integer)
        Me.times = times
    End Sub

    Public Sub SetPubTimes(ByVal pubTimes As Integer)
        Me.pubTimes = pubTimes
    End Sub

    Public Sub SetServiceUnitage(ByVal serviceUnitage As Integer)
        Me.serviceUnitage = serviceUnitage
    End Sub

    Public Sub SetLimitCount(ByVal limitCount As Integer)
        Me.limitCount = limitCount
    End Sub

    Public Function Clone() As Object _
                 Implements ICloneable.Clone
        ' MemberwiseClone copies each field's value. Strings are immutable and the rest are
        ' Integers, so later Set calls on the copy never change the original.
        Return MemberwiseClone()
    End Function

End Class
