Namespace Business.Master.TO
''' <summary>
''' Per-service control settings from the master. Every value, including the user counts, is a
''' string code defaulting to String.Empty. Nothing converts or range-checks them, so callers parse
''' and validate counts themselves.
''' </summary>
Public Class ServiceControlConfiguration
    ''' <summary>
    ''' Each field starts as String.Empty, so a fresh instance's getters return "" rather than
    ''' Nothing. Only a setter called with Nothing changes that.
    ''' </summary>
    Private serviceDayType As String = String.Empty
    Private supplyLimitType As String = String.Empty
    Private emergencyCalcType As String = String.Empty
    Private overnightType As String = String.Empty
    Private consultationType As String = String.Empty
    Private serviceRoomType As String = String.Empty
    Private managementStandard As String = String.Empty
    Private kindNumCalcType As String = String.Empty
    Private serviceCondition As String = String.Empty
    ''' <summary>
    ''' A count kept as text. An empty string means it was never set, and callers must handle that
    ''' before any arithmetic.
    ''' </summary>
    Private acceptUserCount As String = String.Empty
    Private specialOfficeType As String = String.Empty
    Private externalServiceKindCode As String = String.Empty
    Private bigOfficeCalcType As String = String.Empty
    ''' <summary>
    ''' This field and the next four, through syoguksn, are not written by ToString. Their values
    ''' can be read only through their getters.
    ''' </summary>
    Private serviceOfferContent As String = String.Empty
    Private smallOfficeZoneType As String = String.Empty
    Private smallOfficeScopeType As String = String.Empty
    Private serviceZoneType As String = String.Empty
    Private syoguksn As String = String.Empty
    ''' <summary>
    ''' Like acceptUserCount, this is a count kept as text with no parsing. ToString prints it on
    ''' its own line, separate from acceptUserCount.
    ''' </summary>
    Private acceptUserCountAdd As String = String.Empty

    ''' <summary>
    ''' Each getter returns the stored string reference unchanged. Strings are immutable, so a
    ''' caller cannot alter the field through the returned value.
    ''' </summary>
    Public Function GetServiceDayType() As String
        Return Me.serviceDayType
    End Function

    Public Function GetSupplyLimitType() As String
        Return Me.supplyLimitType
    End Function

    Public Function GetEmergencyCalcType() As String
        Return Me.emergencyCalcType
    End Function

    Public Function GetOvernightType() As String
        Return Me.overnightType
    End Function

    Public Function GetConsultationType() As String
        Return Me.consultationType
    End Function

    Public Function GetServiceRoomType() As String
        Return Me.serviceRoomType
    End Function

    Public Function GetManagementStandard() As String
        Return Me.managementStandard
    End Function

    Public Function GetKindNumCalcType() As String
        Return Me.kindNumCalcType
    End Function

    Public Function GetServiceCondition() As String
        Return Me.serviceCondition
    End Function

    Public Function GetAcceptUserCount() As String
        Return Me.acceptUserCount
    End Function

    Public Function GetSpecialOfficeType() As String
        Return Me.specialOfficeType
    End Function

    Public Function GetExternalServiceKindCode() As String
        Return Me.externalServiceKindCode
    End Function

    Public Function GetBigOfficeCalcType() As String
        Return Me.bigOfficeCalcType
    End Function

    Public Function GetServiceOfferContent() As String
        Return Me.serviceOfferContent
    End Function

    ''' <summary>
    ''' The getter and setter are spelled Zoon while the field is smallOfficeZoneType. Callers must
    ''' use the Zoon spelling, and a search for one spelling misses the other.
    ''' </summary>
    Public Function GetSmallOfficeZoonType() As String
        Return Me.smallOfficeZoneType
    End Function

    Public Function GetSmallOfficeScopeType() As String
        Return Me.smallOfficeScopeType
    End Function

    Public Function GetServiceZoneType() As String
        Return Me.serviceZoneType
    End Function

    Public Function GetSyoguksn() As String
        Return Me.syoguksn
    End Function

    Public Function GetAcceptUserCountAdd() As String
        Return Me.acceptUserCountAdd
    End Function

    ''' <summary>
    ''' Each setter stores its argument as given, with no trimming, null check or code validation.
    ''' Passing Nothing replaces the String.Empty default, so a later getter returns Nothing, and
    ''' callers that compare against "" must allow for that.
    ''' </summary>
    Public Sub SetServiceDayType(ByVal serviceDayType As String)
        Me.serviceDayType = serviceDayType
    End Sub
    Public Sub SetSupplyLimitType(ByVal supplyLimitType As String)
        Me.supplyLimitType = supplyLimitType
    End Sub
    Public Sub SetEmergencyCalcType(ByVal emergencyCalcType As String)
        Me.emergencyCalcType = emergencyCalcType
    End Sub
    Public Sub SetOvernightType(ByVal overnightType As String)
        Me.overnightType = overnightType
    End Sub
    Public Sub SetConsultationType(ByVal consultationType As String)
        Me.consultationType = consultationType
    End Sub
    Public Sub SetServiceRoomType(ByVal serviceRoomType As String)
        Me.serviceRoomType = serviceRoomType
    End Sub
    Public Sub SetManagementStandard(ByVal managementStandard As String)
        Me.managementStandard = managementStandard
    End Sub
    Public Sub SetKindNumCalcType(ByVal kindNumCalcType As String)
        Me.kindNumCalcType = kindNumCalcType
    End Sub
    Public Sub SetServiceCondition(ByVal serviceCondition As String)
        Me.serviceCondition = serviceCondition
    End Sub
    ''' <summary>
    ''' Any text is accepted here, including non-numeric text. Whatever is stored appears verbatim
    ''' after the 取扱利用者件数 label in ToString.
    ''' </summary>
    Public Sub SetAcceptUserCount(ByVal acceptUserCount As String)
        Me.acceptUserCount = acceptUserCount
    End Sub
    Public Sub SetSpecialOfficeType(ByVal specialOfficeType As String)
        Me.specialOfficeType = specialOfficeType
    End Sub
    Public Sub SetExternalServiceKindCode(ByVal externalServiceKindCode As String)
        Me.externalServiceKindCode = externalServiceKindCode
    End Sub
    Public Sub SetBigOfficeCalcType(ByVal bigOfficeCalcType As String)
        Me.bigOfficeCalcType = bigOfficeCalcType
    End Sub
    Public Sub SetServiceOfferContent(ByVal serviceOfferContent As String)
        Me.serviceOfferContent = serviceOfferContent
    End Sub
    ''' <summary>
    ''' The value lands in the smallOfficeZoneType field. It round-trips through
    ''' GetSmallOfficeZoonType but never shows in ToString output.
    ''' </summary>
    Public Sub SetSmallOfficeZoonType(ByVal smallOfficeZoonType As String)
        Me.smallOfficeZoneType = smallOfficeZoonType
    End Sub
    Public Sub SetSmallOfficeScopeType(ByVal smallOfficeScopeType As String)
        Me.smallOfficeScopeType = smallOfficeScopeType
    End Sub
    Public Sub SetServiceZoneType(ByVal serviceZoneType As String)
        Me.serviceZoneType = serviceZoneType
    End Sub
    Public Sub SetSyoguksn(ByVal syoguksn As String)
        Me.syoguksn = syoguksn
    End Sub
    ''' <summary>
    ''' Stored verbatim like SetAcceptUserCount. Its value is the last line ToString prints.
    ''' </summary>
    Public Sub SetAcceptUserCountAdd(ByVal acceptUserCountAdd As String)
        Me.acceptUserCountAdd = acceptUserCountAdd
    End Sub
    ''' <summary>
    ''' Output order follows the labels below, not the field declaration order; for example,
    ''' acceptUserCountAdd is printed last.
    ''' </summary>
    Public Overrides Function ToString() As String
        ' ToString builds one CRLF-terminated line per printed field, in a fixed label order.
        Dim buf As New Text.StringBuilder()
        ' String + Nothing yields the other operand in VB, so a field set to Nothing prints as an
        ' empty value instead of raising an error.
        buf.Append("サービス実日数対象区分　　：" + serviceDayType + vbCrLf)
        ' Each label is padded with ideographic spaces to 13 characters before the full-width
        ' colon. For example, 支給限度額対象区分 is 9 characters plus 4 spaces, and 特定事業所集中減算算定区分 is 13
        ' characters with none. This keeps the colons aligned in a fixed-width view, so a new
        ' label should keep that width.
        buf.Append("支給限度額対象区分　　　　：" + supplyLimitType + vbCrLf)
        buf.Append("緊急時治療管理算定区分　　：" + emergencyCalcType + vbCrLf)
        buf.Append("外泊日数制御区分　　　　　：" + overnightType + vbCrLf)
        buf.Append("他科受診算定区分　　　　　：" + consultationType + vbCrLf)
        buf.Append("サービス内容・居室区分　　：" + serviceRoomType + vbCrLf)
        buf.Append("運営基準減算算定区分　　　：" + managementStandard + vbCrLf)
        buf.Append("種類数加算算定区分　　　　：" + kindNumCalcType + vbCrLf)
        buf.Append("サービス利用条件　　　　　：" + serviceCondition + vbCrLf)
        ' This count line and the one labelled 取扱利用者件数（居宅） both appear in the output. The second
        ' label is the first with （居宅） appended, so readers must tell them apart by the suffix.
        buf.Append("取扱利用者件数　　　　　　：" + acceptUserCount + vbCrLf)
        ' specialOfficeType comes right after the count. The label order here matches declaration
        ' order up to bigOfficeCalcType.
        buf.Append("特定事業所集中減算算定区分：" + specialOfficeType + vbCrLf)
        buf.Append("外部サービス種類コード　　：" + externalServiceKindCode + vbCrLf)
        buf.Append("大規模事業所減算算定区分　：" + bigOfficeCalcType + vbCrLf)
        ' Printed after bigOfficeCalcType even though its field is declared last, after the five
        ' fields this method skips.
        buf.Append("取扱利用者件数（居宅）　　：" + acceptUserCountAdd + vbCrLf)
        ' The last appended line also ends in vbCrLf, so the returned text always ends with a
        ' trailing CRLF. Trim it if the text is embedded in a single-line log.
        Return buf.ToString()
    End Function
End Class
End Namespace
