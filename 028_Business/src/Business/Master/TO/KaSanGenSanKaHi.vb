Namespace Solratra.Zalvaria.Jigyosyo.Business.Master.TO
''' <summary>
''' An add-on and deduction calculation row, keyed by service kind code and service item code and
''' valid from startDate to endDate. Every value is a String that starts empty. Setters store what
''' they are given without checking format, range, or whether endDate comes after startDate.
''' </summary>
Public Class KaSanGenSanKaHi
    '介護報酬算定
    Private serviceKindCode As String = String.Empty
    ''' <summary>
    ''' serviceKindCode and this code form the row's key. Neither setter trims or checks them, so
    ''' under ordinal string equality, codes that differ only by padding or letter case count as
    ''' different keys.
    ''' </summary>
    Private serviceItemCode As String = String.Empty
    ''' <summary>
    ''' The validity period is held as two plain Strings with no parsing here. Comparing dates
    ''' therefore needs either parsing first or a fixed-width, most-significant-first text format,
    ''' where character order matches date order.
    ''' </summary>
    Private startDate As String = String.Empty
    Private endDate As String = String.Empty
    ''' <summary>
    ''' specialAdder through seikatuRiha are stored as free text, and no allowed set of values is
    ''' enforced here.
    ''' </summary>
    Private specialAdder As String = String.Empty
    Private officedivision As String = String.Empty
    Private areadivision As String = String.Empty
    Private sybsgsn As String = String.Empty
    Private smbldgsn As String = String.Empty
    Private kansenTiaou As String = String.Empty
    Private ikouMitei As String = String.Empty
    Private tokuteiV As String = String.Empty
    Private seikatuRiha As String = String.Empty
    '介護保険特例
    Private kaigoKansenTokurei As String = String.Empty
    Private kaigoKsyouService As String = String.Empty
    Private kaigoSatelliteTaisei As String = String.Empty

    ''' <summary>
    ''' Getters return the stored value as it is. After a setter receives Nothing, the getter
    ''' returns Nothing rather than String.Empty, so callers that concatenate or compare should
    ''' allow for both.
    ''' </summary>
    Public Function GetServiceKindCode() As String
        Return serviceKindCode
    End Function
    Public Function GetServiceItemCode() As String
        Return serviceItemCode
    End Function
    Public Function GetStartDate() As String
        Return startDate
    End Function
    Public Function GetEndDate() As String
        Return endDate
    End Function
    Public Function GetSpecialAdder() As String
        Return specialAdder
    End Function
    Public Function GetOfficedivision() As String
        Return officedivision
    End Function
    Public Function GetAreadivision() As String
        Return areadivision
    End Function
    Public Function GetSybsgsn() As String
        Return sybsgsn
    End Function
    Public Function GetSmbldgsn() As String
        Return smbldgsn
    End Function
    Public Function GetKansenTiaou() As String
        Return kansenTiaou
    End Function
    Public Function GetIkouMitei() As String
        Return ikouMitei
    End Function
    Public Function GetTokuteiV() As String
        Return tokuteiV
    End Function
    Public Function GetSeikatuRiha() As String
        Return seikatuRiha
    End Function
    Public Function GetKaigoKsyouService() As String
        Return kaigoKsyouService
    End Function
    Public Function GetKaigoSatelliteTaisei() As String
        Return kaigoSatelliteTaisei
    End Function
    ''' <summary>
    ''' Setters are independent and can run in any order. No setter derives or clears another field,
    ''' so changing the key does not reset the dates or flags already stored.
    ''' </summary>
    Public Sub SetServiceKindCode(ByVal serviceKindCode As String)
        Me.serviceKindCode = serviceKindCode
    End Sub
    Public Sub SetServiceItemCode(ByVal serviceItemCode As String)
        Me.serviceItemCode = serviceItemCode
    End Sub
    ''' <summary>
    ''' Changing startDate alone leaves endDate as it was, so callers moving a row's period should
    ''' set both.
    ''' </summary>
    Public Sub SetStartDate(ByVal startDate As String)
        Me.startDate = startDate
    End Sub
    Public Sub SetEndDate(ByVal endDate As String)
        Me.endDate = endDate
    End Sub
    Public Sub SetSpecialAdder(ByVal specialAdder As String)
        Me.specialAdder = specialAdder
    End Sub
    Public Sub SetOfficedivision(ByVal officedivision As String)
        Me.officedivision = officedivision
    End Sub
    Public Sub SetAreadivision(ByVal areadivision As String)
        Me.areadivision = areadivision
    End Sub
    Public Sub SetSybsgsn(ByVal sybsgsn As String)
        Me.sybsgsn = sybsgsn
    End Sub
    Public Sub SetSmbldgsn(ByVal smbldgsn As String)
        Me.smbldgsn = smbldgsn
    End Sub
    Public Sub SetKansenTiaou(ByVal kansenTiaou As String)
        Me.kansenTiaou = kansenTiaou
    End Sub
    Public Sub SetIkouMitei(ByVal ikouMitei As String)
        Me.ikouMitei = ikouMitei
    End Sub
    Public Sub SetTokuteiV(ByVal tokuteiV As String)
        Me.tokuteiV = tokuteiV
    End Sub
    Public Sub SetSeikatuRiha(ByVal seikatuRiha As String)
        Me.seikatuRiha = seikatuRiha
    End Sub
    Public Sub SetKaigoKsyouService(ByVal kaigoKsyouService As String)
        Me.kaigoKsyouService = kaigoKsyouService
    End Sub
    ''' <summary>
    ''' Each setter replaces the whole value, with no appending or merging, and the field keeps
    ''' whatever it is given, Nothing included.
    ''' </summary>
    Public Sub SetKaigoSatelliteTaisei(ByVal kaigoSatelliteTaisei As String)
        Me.kaigoSatelliteTaisei = kaigoSatelliteTaisei
    End Sub
End Class
End Namespace
