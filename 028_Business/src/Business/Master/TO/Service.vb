' Two plain data holders for service master records. Service keeps the attributes of one service
' row behind Get/Set method pairs. ServiceCondition keeps the kind code, item code, date range and
' one Boolean flag. Neither class validates, parses or relates its fields: each setter stores its
' argument and each getter returns it, so callers may fill an object through the setters in any
' order and read it back. Both override ToString to dump their fields as labelled, CRLF-terminated
' lines.
Namespace Business.Master.TO
''' <summary>
''' Declared MustInherit but has no MustOverride members, so only derived classes can be
''' instantiated. They inherit every field and accessor as written, because none of the members are
''' Overridable.
''' </summary>
Public MustInherit Class Service
    ''' <summary>
    ''' Starts as CareService, so an object whose type is never set reports that value from
    ''' GetServiceType and ToString.
    ''' </summary>
    Private serviceType As ServiceType = ServiceType.CareService
    Private serviceKindCode As String = String.Empty
    Private serviceItemCode As String = String.Empty
    ''' <summary>
    ''' Start and end dates are held as strings, not Date values. Nothing here checks their format
    ''' or that the start falls before the end.
    ''' </summary>
    Private startDate As String = String.Empty
    Private endDate As String = String.Empty
    Private serviceName As String = String.Empty
    ''' <summary>
    ''' Integer fields default to 0, so an unset count cannot be told apart from one deliberately
    ''' set to zero.
    ''' </summary>
    Private unitage As Integer = 0
    Private unitageType As String = String.Empty
    Private calcUnit As String = String.Empty
    Private calcPriod As String = String.Empty
    Private combType As String = String.Empty
    Private limitCount As Integer = 0
    Private remarksCondition As String = String.Empty
    Private nonSupport As String = String.Empty
    Private progressSupport As String = String.Empty
    Private needOfSupport1 As String = String.Empty
    Private needOfSupport2 As String = String.Empty
    Private needOfCare1 As String = String.Empty
    Private needOfCare2 As String = String.Empty
    Private needOfCare3 As String = String.Empty
    Private needOfCare4 As String = String.Empty
    Private needOfCare5 As String = String.Empty
    Private terminalCareSystem As String = String.Empty
    Private unitageSyoguksn As Integer = 0
    Private insuranceNo As String = String.Empty
    Private DPCFlag As String = String.Empty
    Private kaigoKansenTokurei As String = String.Empty
    Private kansenTiaou As String = String.Empty
    Private tokuteiV As String = String.Empty
    Private seikatuRiha As String = String.Empty
    Private ikouMitei As String = String.Empty

    ''' <summary>
    ''' Each getter returns the stored field directly, with no copying or conversion.
    ''' </summary>
    Public Function GetServiceType() As ServiceType
        Return Me.serviceType
    End Function

    Public Function GetServiceKindCode() As String
        Return Me.serviceKindCode
    End Function

    Public Function GetServiceItemCode() As String
        Return Me.serviceItemCode
    End Function

    Public Function GetStartDate() As String
        Return Me.startDate
    End Function

    Public Function GetEndDate() As String
        Return Me.endDate
    End Function

    Public Function GetServiceName() As String
        Return Me.serviceName
    End Function

    Public Function GetUnitage() As Integer
        Return Me.unitage
    End Function

    Public Function GetUnitageType() As String
        Return Me.unitageType
    End Function

    Public Function GetCalcUnit() As String
        Return Me.calcUnit
    End Function

    Public Function GetCalcPriod() As String
        Return Me.calcPriod
    End Function

    Public Function GetCombType() As String
        Return Me.combType
    End Function

    Public Function GetLimitCount() As Integer
        Return Me.limitCount
    End Function

    Public Function GetRemarksCondition() As String
        Return Me.remarksCondition
    End Function

    Public Function GetNonSupport() As String
        Return Me.nonSupport
    End Function

    Public Function GetProgressSupport() As String
        Return Me.progressSupport
    End Function

    Public Function GetNeedOfSupport1() As String
        Return Me.needOfSupport1
    End Function

    Public Function GetNeedOfSupport2() As String
        Return Me.needOfSupport2
    End Function

    Public Function GetNeedOfCare1() As String
        Return Me.needOfCare1
    End Function

    Public Function GetNeedOfCare2() As String
        Return Me.needOfCare2
    End Function

    Public Function GetNeedOfCare3() As String
        Return Me.needOfCare3
    End Function

    Public Function GetNeedOfCare4() As String
        Return Me.needOfCare4
    End Function

    Public Function GetNeedOfCare5() As String
        Return Me.needOfCare5
    End Function

    Public Function GetTerminalCareSystem() As String
        Return Me.terminalCareSystem
    End Function

    Public Function GetInsuranceNo() As String
        Return Me.insuranceNo
    End Function

    Public Function GetUnitageSyoguksn() As Integer
        Return Me.unitageSyoguksn
    End Function

    Public Function GetDPCFlag() As String
        Return Me.DPCFlag
    End Function

    ''' <summary>
    ''' Each setter assigns its argument without checks. Passing Nothing replaces the String.Empty
    ''' default, and the matching getter then returns Nothing.
    ''' </summary>
    Public Sub SetServiceType(ByVal serviceType As ServiceType)
        Me.serviceType = serviceType
    End Sub

    Public Sub SetServiceKindCode(ByVal serviceKindCode As String)
        Me.serviceKindCode = serviceKindCode
    End Sub
    Public Sub SetServiceItemCode(ByVal serviceItemCode As String)
        Me.serviceItemCode = serviceItemCode
    End Sub
    Public Sub SetStartDate(ByVal startDate As String)
        Me.startDate = startDate
    End Sub
    Public Sub SetEndDate(ByVal endDate As String)
        Me.endDate = endDate
    End Sub
    Public Sub SetServiceName(ByVal serviceName As String)
        Me.serviceName = serviceName
    End Sub
    Public Sub SetUnitage(ByVal unitage As Integer)
        Me.unitage = unitage
    End Sub

    Public Sub SetUnitageType(ByVal unitageType As String)
        Me.unitageType = unitageType
    End Sub
    ''' <summary>
    ''' Sits among the setters out of field order; placement has no effect, since each accessor
    ''' touches only its own field.
    ''' </summary>
    Public Sub SetUnitageSyoguksn(ByVal unitageSyoguksn As Integer)
        Me.unitageSyoguksn = unitageSyoguksn
    End Sub
    Public Sub SetCalcUnit(ByVal calcUnit As String)
        Me.calcUnit = calcUnit
    End Sub

    Public Sub SetCalcPriod(ByVal calcPriod As String)
        Me.calcPriod = calcPriod
    End Sub

    Public Sub SetCombType(ByVal combType As String)
        Me.combType = combType
    End Sub

    Public Sub SetLimitCount(ByVal limitCount As Integer)
        Me.limitCount = limitCount
    End Sub

    Public Sub SetRemarksCondition(ByVal remarksCondition As String)
        Me.remarksCondition = remarksCondition
    End Sub

    Public Sub SetNonSupport(ByVal nonSupport As String)
        Me.nonSupport = nonSupport
    End Sub
    Public Sub SetProgressSupport(ByVal progressSupport As String)
        Me.progressSupport = progressSupport
    End Sub

    Public Sub SetNeedOfSupport1(ByVal needOfSupport1 As String)
        Me.needOfSupport1 = needOfSupport1
    End Sub
    Public Sub SetNeedOfSupport2(ByVal needOfSupport2 As String)
        Me.needOfSupport2 = needOfSupport2
    End Sub
    Public Sub SetNeedOfCare1(ByVal needOfCare1 As String)
        Me.needOfCare1 = needOfCare1
    End Sub

    Public Sub SetNeedOfCare2(ByVal needOfCare2 As String)
        Me.needOfCare2 = needOfCare2
    End Sub

    Public Sub SetNeedOfCare3(ByVal needOfCare3 As String)
        Me.needOfCare3 = needOfCare3
    End Sub

    Public Sub SetNeedOfCare4(ByVal needOfCare4 As String)
        Me.needOfCare4 = needOfCare4
    End Sub

    Public Sub SetNeedOfCare5(ByVal needOfCare5 As String)
        Me.needOfCare5 = needOfCare5
    End Sub

    Public Sub SetTerminalCareSystem(ByVal terminalCareSystem As String)
        Me.terminalCareSystem = terminalCareSystem
    End Sub

    Public Sub SetInsuranceNo(ByVal insuranceNo As String)
        Me.insuranceNo = insuranceNo
    End Sub

    Public Sub SetDPCFlag(ByVal DPCFlag As String)
        Me.DPCFlag = DPCFlag
    End Sub

    ''' <summary>
    ''' Accessors for the last five fields follow the same pattern as the earlier ones, and all five
    ''' fields are also written by ToString.
    ''' </summary>
    Public Function GetKaigoKansenTokurei() As String
        Return Me.kaigoKansenTokurei
    End Function

    Public Sub SetKaigoKansenTokurei(ByVal kaigoKansenTokurei As String)
        Me.kaigoKansenTokurei = kaigoKansenTokurei
    End Sub

    Public Function GetKansenTiaou() As String
        Return Me.kansenTiaou
    End Function

    Public Sub SetKansenTiaou(ByVal kansenTiaou As String)
        Me.kansenTiaou = kansenTiaou
    End Sub

    Public Function GetTokuteiV() As String
        Return Me.tokuteiV
    End Function

    Public Sub SetTokuteiV(ByVal tokuteiV As String)
        Me.tokuteiV = tokuteiV
    End Sub

    Public Function GetSeikatuRiha() As String
        Return Me.seikatuRiha
    End Function

    Public Sub SetSeikatuRiha(ByVal seikatuRiha As String)
        Me.seikatuRiha = seikatuRiha
    End Sub

    Public Function GetIkouMitei() As String
        Return Me.ikouMitei
    End Function

    Public Sub SetIkouMitei(ByVal ikouMitei As String)
        Me.ikouMitei = ikouMitei
    End Sub

    ''' <summary>
    ''' Builds one "label：value" line per field in declaration order. The labels are Japanese text
    ''' padded with full-width spaces to line up the colons, and every line, including the last,
    ''' ends with vbCrLf, so the result ends with a line break. terminalCareSystem and insuranceNo
    ''' are not written.
    ''' </summary>
    Public Overrides Function ToString() As String
        Dim buf As New Text.StringBuilder()
        ' CStr on an enum produces its underlying numeric value as text rather than the member
        ' name.
        buf.Append("サービス種別　　　　　：" + CStr(serviceType) + vbCrLf)
        buf.Append("サービス種類コード　　：" + serviceKindCode + vbCrLf)
        buf.Append("サービス項目コード　　：" + serviceItemCode + vbCrLf)
        ' startDate is already a String, so CStr leaves it unchanged.
        buf.Append("適用開始年月日　　　　：" + CStr(startDate) + vbCrLf)
        buf.Append("適用終了年月日　　　　：" + CStr(endDate) + vbCrLf)
        buf.Append("サービス名称　　　　　：" + serviceName + vbCrLf)
        ' CStr on the Integer fields writes plain decimal digits, for example a unitage of 250
        ' becomes "250".
        buf.Append("単位数　　　　　　　　：" + CStr(unitage) + vbCrLf)
        buf.Append("単位数識別　　　　　　：" + unitageType + vbCrLf)
        buf.Append("算定単位　　　　　　　：" + calcUnit + vbCrLf)
        buf.Append("算定期間・時期　　　　：" + calcPriod + vbCrLf)
        buf.Append("合成識別区分　　　　　：" + combType + vbCrLf)
        buf.Append("制限回数・日数　　　　：" + CStr(limitCount) + vbCrLf)
        buf.Append("摘要欄記載条件　　　　：" + remarksCondition + vbCrLf)
        buf.Append("被保険者 非該当 　　　：" + nonSupport + vbCrLf)
        buf.Append("被保険者 経過的要介護 ：" + progressSupport + vbCrLf)
        buf.Append("被保険者 要支援1　　　：" + needOfSupport1 + vbCrLf)
        buf.Append("被保険者 要支援2　　　：" + needOfSupport2 + vbCrLf)
        buf.Append("被保険者 要介護1　　　：" + needOfCare1 + vbCrLf)
        buf.Append("被保険者 要介護2　　　：" + needOfCare2 + vbCrLf)
        buf.Append("被保険者 要介護3　　　：" + needOfCare3 + vbCrLf)
        buf.Append("被保険者 要介護4　　　：" + needOfCare4 + vbCrLf)
        buf.Append("被保険者 要介護5　　　：" + needOfCare5 + vbCrLf)
        ' The labels from here on use a shorter padding, so these lines do not align with those
        ' above.
        buf.Append("介護職員処遇改善加算単位数　：" + CStr(unitageSyoguksn) + vbCrLf)
        buf.Append("DPCコード（疾患コード）記載有無　：" + DPCFlag + vbCrLf)
        buf.Append("感染症特例加算　：" + kaigoKansenTokurei + vbCrLf)
        buf.Append("感染症等対応加算　：" + kansenTiaou + vbCrLf)
        buf.Append("特定事業所加算Ⅴ(訪問介護)　：" + tokuteiV + vbCrLf)
        buf.Append("生活行為向上リハ継続減算　：" + seikatuRiha + vbCrLf)
        buf.Append("移行計画未提出減算　：" + ikouMitei + vbCrLf)
        Return buf.ToString()
    End Function
End Class

''' <summary>
''' A separate class, not derived from Service. It shares Service's kind code, item code and date
''' fields, but none of its other attributes, plus one Boolean flag of its own.
''' </summary>
Public Class ServiceCondition

    Private serviceKindCode As String = String.Empty
    Private serviceItemCode As String = String.Empty
    Private startDate As String = String.Empty
    Private endDate As String = String.Empty
    ''' <summary>
    ''' Defaults to False until SetYsk_banFlg is called.
    ''' </summary>
    Private ysk_banFlg As Boolean = False

    ''' <summary>
    ''' Returns the field without the Me qualifier; the field is the same either way, since no local
    ''' or parameter shadows it here.
    ''' </summary>
    Public Function GetServiceKindCode() As String
        Return serviceKindCode
    End Function

    Public Function GetServiceItemCode() As String
        Return serviceItemCode
    End Function

    Public Function GetStartDate() As String
        ' Visual Basic identifiers are case-insensitive, so Me.StartDate here and in the setters
        ' refers to the private field startDate, not to a separate property.
        Return Me.StartDate
    End Function

    Public Function GetEndDate() As String
        Return Me.EndDate
    End Function

    Public Function GetYsk_banFlg() As Boolean
        Return Me.ysk_banFlg
    End Function


    ''' <summary>
    ''' The parameter shares the field's name, so Me is what makes the left side the field. Without
    ''' it, the assignment would write the parameter to itself.
    ''' </summary>
    Public Sub SetServiceKindCode(ByVal serviceKindCode As String)
        Me.ServiceKindCode = serviceKindCode
    End Sub
    Public Sub SetServiceItemCode(ByVal serviceItemCode As String)
        Me.ServiceItemCode = serviceItemCode
    End Sub
    Public Sub SetStartDate(ByVal startDate As String)
        Me.StartDate = startDate
    End Sub
    Public Sub SetEndDate(ByVal endDate As String)
        Me.EndDate = endDate
    End Sub
    Public Sub SetYsk_banFlg(ByVal ysk_banFlg As Boolean)
        Me.ysk_banFlg = ysk_banFlg
    End Sub


    ''' <summary>
    ''' Same layout as Service.ToString, with the four key fields and the flag, each on a line
    ''' ending in vbCrLf.
    ''' </summary>
    Public Overrides Function ToString() As String
        Dim buf As New Text.StringBuilder()
        buf.Append("サービス種類コード　　：" + ServiceKindCode + vbCrLf)
        buf.Append("サービス項目コード　　：" + ServiceItemCode + vbCrLf)
        buf.Append("適用開始年月日　　　　：" + CStr(StartDate) + vbCrLf)
        buf.Append("適用終了年月日　　　　：" + CStr(EndDate) + vbCrLf)
        ' Boolean.ToString renders the flag as "True" or "False".
        buf.Append("様式番号flg　　　　：" + ysk_banFlg.ToString() + vbCrLf)
        Return buf.ToString()


    End Function

End Class

End Namespace
