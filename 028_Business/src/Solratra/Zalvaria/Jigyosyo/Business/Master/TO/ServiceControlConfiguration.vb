' Holds one set of service control attributes as eighteen private text fields. These cover day
' counting, supply-limit and office-size calculation categories, external kind code, service
' content, small-office scope, zone, and treatment-improvement category. Each value is read and
' written through its own Get/Set pair with no validation, conversion or link to the others, so
' calls may come in any order. ToString gives a labelled, line-per-field text for logging. Clone
' returns a member-wise copy, and since every field is a string, that copy shares no mutable state
' with the original.
Imports System.Text

Namespace Solratra.Zalvaria.Jigyosyo.Business.Master.TO
''' <summary>
''' サービス表示順序を保持するTOクラスです.<br/>
''' </summary>
Public Class ServiceControlConfiguration

    ''' <summary>サービス実日数対象区分</summary>
    Dim serviceDayType As String
    ''' <summary>支給限度額対象区分</summary>
    Dim supplyLimitType As String
    ''' <summary>緊急時治療管理算定区分</summary>
    Dim emergencyCalcType As String
    ''' <summary>外泊日数制御区分</summary>
    Dim overnightType As String
    ''' <summary>他科受診算定区分</summary>
    Dim consultationType As String
    ''' <summary>サービス内容・居室区分</summary>
    Dim serviceRoomType As String
    ''' <summary>運営基準減算算定区分</summary>
    Dim managementStandard As String
    ''' <summary>種類数加算算定区分</summary>
    Dim kindNumCalcType As String
    ''' <summary>サービス利用条件</summary>
    Dim serviceCondition As String
    ''' <summary>取扱利用者件数</summary>
    Dim acceptUserCount As String
    ''' <summary>特定事業所集中減算算定区分</summary>
    Dim specialOfficeType As String
    ''' <summary>外部サービス種類コード</summary>
    Dim externalServiceKindCode As String
    ''' <summary>大規模事業所減算算定区分</summary>
    Dim bigOfficeCalcType As String
    ''' <summary>サービス提供内容</summary>
    Dim serviceOfferContent As String
    ''' <summary>小規模事業所特例対象区分</summary>
    Dim smallOfficeZoneType As String
    ''' <summary>小規模事業所対象範囲</summary>
    Dim smallOfficeScopeType As String
    ''' <summary>サービス提供地域区分</summary>
    Dim serviceZoneType As String
    ''' <summary>処遇改善加算区分</summary>
    Dim syoguksn As String

    ''' <summary>
    ''' デフォルトコンストラクタです.<br/>
    ''' </summary>
    Public Sub New()
        ' Every field is text and starts as an empty string, not Nothing, so a fresh instance can
        ' be printed or compared without null checks.
        Me.serviceDayType = String.Empty
        Me.supplyLimitType = String.Empty
        Me.emergencyCalcType = String.Empty
        Me.overnightType = String.Empty
        Me.consultationType = String.Empty
        Me.serviceRoomType = String.Empty
        Me.managementStandard = String.Empty
        Me.kindNumCalcType = String.Empty
        Me.serviceCondition = String.Empty
        Me.acceptUserCount = String.Empty
        Me.specialOfficeType = String.Empty
        Me.externalServiceKindCode = String.Empty
        Me.bigOfficeCalcType = String.Empty
        Me.serviceOfferContent = String.Empty
        Me.smallOfficeZoneType = String.Empty
        Me.smallOfficeScopeType = String.Empty
        Me.serviceZoneType = String.Empty
        Me.syoguksn = String.Empty
    End Sub

    ' ------- Getter --------------------------------------------
    ''' <summary>
    ''' サービス実日数対象区分を返す<br/>
    ''' </summary>
    ''' <returns>サービス実日数対象区分</returns>
    Public Function GetServiceDayType() As String
        ' Getters return the stored string itself; strings are immutable, so a caller cannot
        ' change this instance through the result.
        Return Me.serviceDayType
    End Function

    ''' <summary>
    ''' 支給限度額対象区分を返す<br/>
    ''' </summary>
    ''' <returns>支給限度額対象区分</returns>
    Public Function GetSupplyLimitType() As String
        ' Returned as text; the class does not check it against any set of allowed codes.
        Return Me.supplyLimitType
    End Function

    ''' <summary>
    ''' 緊急時治療管理算定区分を返す<br/>
    ''' </summary>
    ''' <returns>緊急時治療管理算定区分</returns>
    Public Function GetEmergencyCalcType() As String
        Return Me.emergencyCalcType
    End Function

    ''' <summary>
    ''' 外泊日数制御区分を返す<br/>
    ''' </summary>
    ''' <returns>外泊日数制御区分</returns>
    Public Function GetOvernightType() As String
        Return Me.overnightType
    End Function

    ''' <summary>
    ''' 他科受診算定区分を返す<br/>
    ''' </summary>
    ''' <returns>他科受診算定区分</returns>
    Public Function GetConsultationType() As String
        Return Me.consultationType
    End Function

    ''' <summary>
    ''' サービス内容・居室区分を返す<br/>
    ''' </summary>
    ''' <returns>サービス内容・居室区分</returns>
    Public Function GetServiceRoomType() As String
        Return Me.serviceRoomType
    End Function

    ''' <summary>
    ''' 運営基準減算算定区分を返す<br/>
    ''' </summary>
    ''' <returns>運営基準減算算定区分</returns>
    Public Function GetManagementStandard() As String
        Return Me.managementStandard
    End Function

    ''' <summary>
    ''' 種類数加算算定区分を返す<br/>
    ''' </summary>
    ''' <returns>種類数加算算定区分</returns>
    Public Function GetKindNumCalcType() As String
        Return Me.kindNumCalcType
    End Function

    ''' <summary>
    ''' サービス利用条件を返す<br/>
    ''' </summary>
    ''' <returns>サービス利用条件</returns>
    Public Function GetServiceCondition() As String
        Return Me.serviceCondition
    End Function

    ''' <summary>
    ''' 取扱利用者件数を返す<br/>
    ''' </summary>
    ''' <returns>取扱利用者件数</returns>
    Public Function GetAcceptUserCount() As String
        ' The handled-user count is a String, not a number; empty text or non-digits pass through,
        ' so callers must parse and check it themselves.
        Return Me.acceptUserCount
    End Function

    ''' <summary>
    ''' 特定事業所集中減算算定区分を返す<br/>
    ''' </summary>
    ''' <returns>特定事業所集中減算算定区分</returns>
    Public Function GetSpecialOfficeType() As String
        Return Me.specialOfficeType
    End Function

    ''' <summary>
    ''' 外部サービス種類コード
    ''' </summary>
    ''' <returns>外部サービス種類コード</returns>
    Public Function GetExternalServiceKindCode() As String
        ' Kept as free text; nothing here compares it with any other service kind code.
        Return Me.externalServiceKindCode
    End Function

    ''' <summary>
    ''' 大規模事業所減算算定区分
    ''' </summary>
    ''' <returns>大規模事業所減算算定区分</returns>
    Public Function GetBigOfficeCalcType() As String
        Return Me.bigOfficeCalcType
    End Function

    ''' <summary>
    ''' サービス提供内容を取得する
    ''' </summary>
    ''' <returns>サービス提供内容</returns>
    Public Function GetServiceOfferContent() As String
        Return Me.serviceOfferContent
    End Function

    ''' <summary>
    ''' 小規模事業所特例対象区分を取得する
    ''' </summary>
    ''' <returns>小規模事業所特例対象区分</returns>
    Public Function GetSmallOfficeZoonType() As String
        ' The accessor is spelled Zoon but reads smallOfficeZoneType, so search for both spellings
        ' when renaming.
        Return Me.smallOfficeZoneType
    End Function

    ''' <summary>
    ''' 小規模事業所対象範囲を取得する
    ''' </summary>
    ''' <returns>小規模事業所対象範囲</returns>
    Public Function GetSmallOfficeScopeType() As String
        ' Returned unchanged; the class does not relate this scope to the small-office category
        ' above.
        Return Me.smallOfficeScopeType
    End Function

    ''' <summary>
    ''' サービス提供地域区分を取得する
    ''' </summary>
    ''' <returns>サービス提供地域区分</returns>
    Public Function GetServiceZoneType() As String
        Return Me.serviceZoneType
    End Function

    ''' <summary>
    ''' 処遇改善加算区分を取得する
    ''' </summary>
    ''' <returns>処遇改善加算区分</returns>
    Public Function GetSyoguksn() As String
        ' Returns the treatment-improvement category as text; it starts as an empty string.
        Return Me.syoguksn
    End Function
    ' ------- Setter --------------------------------------------
    ''' <summary>
    ''' サービス実日数対象区分を設定する<br/>
    ''' </summary>
    ''' <param name="serviceDayType">サービス実日数対象区分</param>
    Public Sub SetServiceDayType(ByVal serviceDayType As String)
        ' Setters store the argument as given, with no trimming or check, and Nothing is accepted
        ' as well; each one changes only its own field.
        Me.serviceDayType = serviceDayType
    End Sub

    ''' <summary>
    ''' 支給限度額対象区分を設定する<br/>
    ''' </summary>
    ''' <param name="supplyLimitType">支給限度額対象区分</param>
    Public Sub SetSupplyLimitType(ByVal supplyLimitType As String)
        Me.supplyLimitType = supplyLimitType
    End Sub

    ''' <summary>
    ''' 緊急時治療管理算定区分を設定する<br/>
    ''' </summary>
    ''' <param name="emergencyCalcType">緊急時治療管理算定区分</param>
    Public Sub SetEmergencyCalcType(ByVal emergencyCalcType As String)
        Me.emergencyCalcType = emergencyCalcType
    End Sub

    ''' <summary>
    ''' 外泊日数制御区分を設定する<br/>
    ''' </summary>
    ''' <param name="overnightType">外泊日数制御区分</param>
    Public Sub SetOvernightType(ByVal overnightType As String)
        ' Any string is accepted; no allowed values are enforced.
        Me.overnightType = overnightType
    End Sub


    ''' <summary>
    ''' 他科受診算定区分を設定する<br/>
    ''' </summary>
    ''' <param name="consultationType">他科受診算定区分</param>
    Public Sub SetConsultationType(ByVal consultationType As String)
        Me.consultationType = consultationType
    End Sub

    ''' <summary>
    ''' サービス内容・居室区分を設定する<br/>
    ''' </summary>
    ''' <param name="serviceRoomType">サービス内容・居室区分</param>
    Public Sub SetServiceRoomType(ByVal serviceRoomType As String)
        Me.serviceRoomType = serviceRoomType
    End Sub

    ''' <summary>
    ''' 運営基準減算算定区分を設定する<br/>
    ''' </summary>
    ''' <param name="managementStandard">運営基準減算算定区分</param>
    Public Sub SetManagementStandard(ByVal managementStandard As String)
        Me.managementStandard = managementStandard
    End Sub

    ''' <summary>
    ''' 種類数加算算定区分を設定する<br/>
    ''' </summary>
    ''' <param name="kindNumCalcType">種類数加算算定区分</param>
    Public Sub SetKindNumCalcType(ByVal kindNumCalcType As String)
        Me.kindNumCalcType = kindNumCalcType
    End Sub

    ''' <summary>
    ''' サービス利用条件を設定する<br/>
    ''' </summary>
    ''' <param name="serviceCondition">サービス利用条件</param>
    Public Sub SetServiceCondition(ByVal serviceCondition As String)
        Me.serviceCondition = serviceCondition
    End Sub

    ''' <summary>
    ''' 取扱利用者件数を設定する<br/>
    ''' </summary>
    ''' <param name="acceptUserCount">取扱利用者件数</param>
    Public Sub SetAcceptUserCount(ByVal acceptUserCount As String)
        ' Accepts any text, so a value that is not a number is stored without error.
        Me.acceptUserCount = acceptUserCount
    End Sub

    ''' <summary>
    ''' 特定事業所集中減算算定区分
    ''' </summary>
    ''' <param name="specialOfficeType">特定事業所集中減算算定区分</param>
    Public Sub SetSpecialOfficeType(ByVal specialOfficeType As String)
        ' The value is stored unchanged; it is not checked against the other office categories.
        Me.specialOfficeType = specialOfficeType
    End Sub

    ''' <summary>
    ''' 外部サービス種類コードを設定する<br/>
    ''' </summary>
    ''' <param name="externalServiceKindCode">外部サービス種類コード</param>
    Public Sub SetExternalServiceKindCode(ByVal externalServiceKindCode As String)
        ' Stored as given and not checked against any other kind code.
        Me.externalServiceKindCode = externalServiceKindCode
    End Sub

    ''' <summary>
    ''' 大規模事業所減算算定区分を設定する<br/>
    ''' </summary>
    ''' <param name="bigOfficeCalcType">大規模事業所減算算定区分</param>
    Public Sub SetBigOfficeCalcType(ByVal bigOfficeCalcType As String)
        Me.bigOfficeCalcType = bigOfficeCalcType
    End Sub

    ''' <summary>
    ''' サービス提供内容を設定する
    ''' </summary>
    ''' <param name="serviceOfferContent">サービス提供内容</param>
    Public Sub SetServiceOfferContent(ByVal serviceOfferContent As String)
        Me.serviceOfferContent = serviceOfferContent
    End Sub

    ''' <summary>
    ''' 小規模事業所特例対象区分を設定する
    ''' </summary>
    ''' <param name="smallOfficeZoonType">小規模事業所特例対象区分</param>
    Public Sub SetSmallOfficeZoonType(ByVal smallOfficeZoonType As String)
        ' The parameter keeps the Zoon spelling but the value goes into smallOfficeZoneType, the
        ' field the Zoon getter reads.
        Me.smallOfficeZoneType = smallOfficeZoonType
    End Sub

    ''' <summary>
    ''' 小規模事業所対象範囲を設定する
    ''' </summary>
    ''' <param name="smallOfficeScopeType">小規模事業所対象範囲</param>
    Public Sub SetSmallOfficeScopeType(ByVal smallOfficeScopeType As String)
        Me.smallOfficeScopeType = smallOfficeScopeType
    End Sub

    ''' <summary>
    ''' サービス提供地域区分を設定する
    ''' </summary>
    ''' <param name="serviceZoneType">サービス提供地域区分</param>
    Public Sub SetServiceZoneType(ByVal serviceZoneType As String)
        ' Stored as given; no check that the zone is one the service supports.
        Me.serviceZoneType = serviceZoneType
    End Sub

    ''' <summary>
    ''' 処遇改善加算区分を設定する
    ''' </summary>
    ''' <param name="syoguksn">処遇改善加算区分</param>
    Public Sub SetSyoguksn(ByVal syoguksn As String)
        ' Stores the treatment-improvement category text as given.
        Me.syoguksn = syoguksn
    End Sub

    ''' <summary>
    ''' 現在のオブジェクトを表す文字列を返す.<br/>
    ''' </summary>
    ''' <returns>文字列表現</returns>
    Public Overrides Function ToString() As String
        ' Here StringBuilder comes from the Imports System.Text at the top of this file.
        Dim builder As StringBuilder = New StringBuilder()

        ' Labels are padded with full-width spaces so the colons line up when viewed in a
        ' monospaced font; each value is followed by NewLine.
        builder.Append("サービス実日数対象区分　　：" + Me.serviceDayType + ControlChars.NewLine)
        builder.Append("支給限度額対象区分　　　　：" + Me.supplyLimitType + ControlChars.NewLine)
        builder.Append("緊急時治療管理算定区分　　：" + Me.emergencyCalcType + ControlChars.NewLine)
        builder.Append("外泊日数制御区分　　　　　：" + Me.overnightType + ControlChars.NewLine)
        builder.Append("他科受診算定区分　　　　　：" + Me.consultationType + ControlChars.NewLine)
        builder.Append("サービス内容・居室区分　　：" + Me.serviceRoomType + ControlChars.NewLine)
        builder.Append("運営基準減算算定区分　　　：" + Me.managementStandard + ControlChars.NewLine)
        builder.Append("種類数加算算定区分　　　　：" + Me.kindNumCalcType + ControlChars.NewLine)
        builder.Append("サービス利用条件　　　　　：" + Me.serviceCondition + ControlChars.NewLine)
        builder.Append("取扱利用者件数　　　　　　：" + Me.acceptUserCount + ControlChars.NewLine)
        ' This label is the longest one, so it needs no padding and sets the column width for the
        ' others.
        builder.Append("特定事業所集中減算算定区分：" + Me.specialOfficeType + ControlChars.NewLine)
        builder.Append("外部サービス種類コード　　：" + Me.externalServiceKindCode + ControlChars.NewLine)
        ' The text stops at bigOfficeCalcType; the five fields declared after it are not written,
        ' so two instances can print alike and still differ.
        builder.Append("大規模事業所減算算定区分　：" + Me.bigOfficeCalcType + ControlChars.NewLine)

        ' VB's + treats a Nothing string as empty, so a field set to Nothing prints blank instead
        ' of throwing.
        Return builder.ToString()
    End Function

    ''' <summary>
    ''' This class does not implement ICloneable, so callers reach Clone only through this type and
    ''' must DirectCast the Object result back.
    ''' </summary>
    Public Function Clone() As Object
        ' MemberwiseClone copies all eighteen string references; strings are immutable, so later
        ' setter calls on either object leave the other unchanged.
        Return MemberwiseClone()
    End Function

End Class
End Namespace
