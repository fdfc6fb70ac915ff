' Holds one row of service code data: kind and item codes, validity dates, name, unit counts,
' calculation attributes, and one text value for each insured-person status from non-applicable
' through care level 5. The class is MustInherit, and its fields are private, so subclasses and
' callers reach every value only through the Get/Set pairs. The constructor fills all text with
' String.Empty and all numbers with 0. No setter checks or links values, so they may be called in
' any order. ToString renders a labelled dump with one line per field.
Namespace Solratra.Zalvaria.Jigyosyo.Business.Master.TO
''' <summary>
''' サービス制御コードに対応した料金を保持する<br/>
''' サービスコード基本情報TOオブジェクトの親クラスです.<br/>
''' </summary>
Public MustInherit Class Service

    ''' <summary>サービス種別</summary>
    Dim serviceTypeValue As ServiceType
    ''' <summary>サービス種類コード</summary>
    Dim serviceKindCode As String
    ''' <summary>サービス項目コード</summary>
    Dim serviceItemCode As String
    ''' <summary>適用開始年月日</summary>
    Dim startDate As String
    ''' <summary>適用終了年月日</summary>
    Dim endDate As String
    ''' <summary>サービス名称</summary>
    Dim serviceName As String
    ''' <summary>単位数</summary>
    Dim unitage As Integer
    ''' <summary>単位数識別</summary>
    Dim unitageType As String
    ''' <summary>算定単位</summary>
    Dim calcUnit As String
    ''' <summary>算定期間・時期</summary>
    Dim calcPriod As String
    ''' <summary>合成識別区分</summary>
    Dim combType As String
    ''' <summary>制限回数・日数</summary>
    Dim limitCount As Integer
    ''' <summary>摘要欄記載条件</summary>
    Dim remarksCondition As String
    ''' <summary>被保険者非該当</summary>
    Dim nonSupport As String
    ''' <summary>被保険者経過的要介護</summary>
    Dim progressSupport As String
    ''' <summary>被保険者要支援1</summary>
    Dim needOfSupport1 As String
    ''' <summary>被保険者要支援2</summary>
    Dim needOfSupport2 As String
    ''' <summary>被保険者要介護1</summary>
    Dim needOfCare1 As String
    ''' <summary>被保険者要介護2</summary>
    Dim needOfCare2 As String
    ''' <summary>被保険者要介護3</summary>
    Dim needOfCare3 As String
    ''' <summary>被保険者要介護4</summary>
    Dim needOfCare4 As String
    ''' <summary>被保険者要介護5</summary>
    Dim needOfCare5 As String
    ''' <summary>看取り期ケアシステム加算</summary>
    Dim terminalCareSystem As String
    ''' <summary>介護職員処遇改善加算単位数</summary>
    Dim unitageSyoguksn As Integer

    ''' <summary>
    ''' デフォルトコンストラクタ<br/>
    ''' </summary>
    Public Sub New()
        ' The default service type is CareService; a subclass or caller that represents another
        ' type must call SetServiceType, because nothing else in the class changes this field.
        Me.serviceTypeValue = ServiceType.CareService
        Me.serviceKindCode = String.Empty
        Me.serviceItemCode = String.Empty
        ' Validity dates are plain strings; the class never parses them, checks their format, or
        ' checks that the start comes before the end.
        Me.startDate = String.Empty
        Me.endDate = String.Empty
        Me.serviceName = String.Empty
        ' Integer fields start at 0, so a reader cannot tell a never-set count from one explicitly
        ' set to 0.
        Me.unitage = 0
        Me.unitageType = String.Empty
        Me.calcUnit = String.Empty
        Me.calcPriod = String.Empty
        Me.combType = String.Empty
        Me.limitCount = 0
        Me.remarksCondition = String.Empty
        ' These nine per-status values are strings, even though their getters call them unit
        ' prices, so any caller doing arithmetic must convert them itself and handle the empty
        ' default.
        Me.nonSupport = String.Empty
        Me.progressSupport = String.Empty
        Me.needOfSupport1 = String.Empty
        Me.needOfSupport2 = String.Empty
        Me.needOfCare1 = String.Empty
        Me.needOfCare2 = String.Empty
        Me.needOfCare3 = String.Empty
        Me.needOfCare4 = String.Empty
        Me.needOfCare5 = String.Empty
        ' The terminal-care value is text with an empty default, like the per-status fields, and
        ' is not interpreted here.
        Me.terminalCareSystem = String.Empty
        ' The treatment-improvement unit count is kept apart from unitage and also starts at 0;
        ' neither value is ever added into the other.
        Me.unitageSyoguksn = 0
    End Sub

    ' ------- Getter --------------------------------------------
    ''' <summary>
    ''' サービス種別を返す<br/>
    ''' </summary>
    ''' <returns>サービス種別</returns>
    Public Function GetServiceType() As ServiceType
        ' Getters hand back the stored value itself; strings and enum values are immutable, so
        ' nothing a caller does with the result can change this instance.
        Return Me.serviceTypeValue
    End Function

    ''' <summary>
    ''' サービス種類コードを返す<br/>
    ''' </summary>
    ''' <returns>サービス種類コード</returns>
    Public Function GetServiceKindCode() As String
        Return Me.serviceKindCode
    End Function

    ''' <summary>
    ''' サービス項目コードを返す<br/>
    ''' </summary>
    ''' <returns>サービス項目コード</returns>
    Public Function GetServiceItemCode() As String
        Return Me.serviceItemCode
    End Function

    ''' <summary>
    ''' 適用開始年月日を返す<br/>
    ''' </summary>
    ''' <returns>適用開始年月日</returns>
    Public Function GetStartDate() As String
        Return Me.startDate
    End Function

    ''' <summary>
    ''' 適用終了年月日を返す<br/>
    ''' </summary>
    ''' <returns>適用終了年月日</returns>
    Public Function GetEndDate() As String
        Return Me.endDate
    End Function

    ''' <summary>
    ''' サービス名称を返す<br/>
    ''' </summary>
    ''' <returns>サービス名称</returns>
    Public Function GetServiceName() As String
        Return Me.serviceName
    End Function

    ''' <summary>
    ''' 単位数を返す<br/>
    ''' </summary>
    ''' <returns>単位数</returns>
    Public Function GetUnitage() As Integer
        ' Unlike the per-status values, the unit count is an Integer, so callers can sum it
        ' without converting.
        Return Me.unitage
    End Function

    ''' <summary>
    ''' 単位数識別を返す<br/>
    ''' </summary>
    ''' <returns>単位数識別</returns>
    Public Function GetUnitageType() As String
        ' The unit-count type is stored as text next to unitage; the class never uses one to
        ' interpret the other.
        Return Me.unitageType
    End Function

    ''' <summary>
    ''' 算定単位を返す<br/>
    ''' </summary>
    ''' <returns>算定単位</returns>
    Public Function GetCalcUnit() As String
        Return Me.calcUnit
    End Function

    ''' <summary>
    ''' 算定期間・時期を返す<br/>
    ''' </summary>
    ''' <returns>算定期間・時期</returns>
    Public Function GetCalcPriod() As String
        Return Me.calcPriod
    End Function

    ''' <summary>
    ''' 合成識別区分を返す<br/>
    ''' </summary>
    ''' <returns>合成識別区分</returns>
    Public Function GetCombType() As String
        ' Stored and returned unchanged; the class does not use this code to decide anything.
        Return Me.combType
    End Function

    ''' <summary>
    ''' 制限回数・日数を返す<br/>
    ''' </summary>
    ''' <returns>制限回数・日数</returns>
    Public Function GetLimitCount() As Integer
        ' Returns 0 until set; the limit is only carried here and is not enforced anywhere in this
        ' class.
        Return Me.limitCount
    End Function

    ''' <summary>
    ''' 摘要欄記載条件を返す<br/>
    ''' </summary>
    ''' <returns>摘要欄記載条件</returns>
    Public Function GetRemarksCondition() As String
        Return Me.remarksCondition
    End Function

    ''' <summary>
    ''' 被保険者非該当単価を返す<br/>
    ''' </summary>
    ''' <returns>被保険者非該当単価</returns>
    Public Function GetNonSupport() As String
        ' Returns the last string stored, which is Nothing if a caller set Nothing, so callers
        ' should not assume the empty default survives.
        Return Me.nonSupport
    End Function

    ''' <summary>
    ''' 被保険者経過的要介護単価を返す<br/>
    ''' </summary>
    ''' <returns>被保険者経過的要介護単価</returns>
    Public Function GetProgressSupport() As String
        Return Me.progressSupport
    End Function

    ''' <summary>
    ''' 被保険者要支援1単価を返す<br/>
    ''' </summary>
    ''' <returns>被保険者要支援1単価</returns>
    Public Function GetNeedOfSupport1() As String
        Return Me.needOfSupport1
    End Function

    ''' <summary>
    ''' 被保険者要支援2単価を返す<br/>
    ''' </summary>
    ''' <returns>被保険者要支援2単価</returns>
    Public Function GetNeedOfSupport2() As String
        Return Me.needOfSupport2
    End Function

    ''' <summary>
    ''' 被保険者要介護1単価を返す<br/>
    ''' </summary>
    ''' <returns>被保険者要介護1単価</returns>
    Public Function GetNeedOfCare1() As String
        Return Me.needOfCare1
    End Function

    ''' <summary>
    ''' 被保険者要介護2単価を返す<br/>
    ''' </summary>
    ''' <returns>被保険者要介護2単価</returns>
    Public Function GetNeedOfCare2() As String
        Return Me.needOfCare2
    End Function

    ''' <summary>
    ''' 被保険者要介護3単価を返す<br/>
    ''' </summary>
    ''' <returns>被保険者要介護3単価</returns>
    Public Function GetNeedOfCare3() As String
        Return Me.needOfCare3
    End Function

    ''' <summary>
    ''' 被保険者要介護4単価を返す<br/>
    ''' </summary>
    ''' <returns>被保険者要介護4単価</returns>
    Public Function GetNeedOfCare4() As String
        Return Me.needOfCare4
    End Function

    ''' <summary>
    ''' 被保険者要介護5単価を返す<br/>
    ''' </summary>
    ''' <returns>被保険者要介護5単価</returns>
    Public Function GetNeedOfCare5() As String
        Return Me.needOfCare5
    End Function

    ''' <summary>
    ''' 看取期ケアシステム加算を返す<br/>
    ''' </summary>
    ''' <returns>看取期ケアシステム加算</returns>
    Public Function GetTerminalCareSystem() As String
        ' Returns the terminal-care value as text; it starts empty and is not interpreted here.
        Return Me.terminalCareSystem
    End Function

    ''' <summary>
    ''' 介護職員処遇改善加算単位数を返す<br/>
    ''' </summary>
    ''' <returns>介護職員処遇改善加算単位数</returns>
    Public Function GetUnitageSyoguksn() As Integer
        ' Read separately from GetUnitage; a caller that needs the total must add the two values
        ' itself.
        Return Me.unitageSyoguksn
    End Function
    ' ------- Setter --------------------------------------------
    ''' <summary>
    ''' サービス種別を設定する<br/>
    ''' </summary>
    ''' <param name="serviceType">サービス種別</param>
    Public Sub SetServiceType(ByVal serviceType As ServiceType)
        ' VB enums are not range-checked, so an integer cast to ServiceType that matches no member
        ' is stored as is.
        Me.serviceTypeValue = serviceType
    End Sub

    ''' <summary>
    ''' サービス種類コードを設定する<br/>
    ''' </summary>
    ''' <param name="serviceKindCode">サービス種類コード</param>
    Public Sub SetServiceKindCode(ByVal serviceKindCode As String)
        ' Setters store the argument unchanged, with no trimming, format check or null check, and
        ' none of them updates any other field.
        Me.serviceKindCode = serviceKindCode
    End Sub

    ''' <summary>
    ''' サービス項目コードを設定する<br/>
    ''' </summary>
    ''' <param name="serviceItemCode">サービス項目コード</param>
    Public Sub SetServiceItemCode(ByVal serviceItemCode As String)
        Me.serviceItemCode = serviceItemCode
    End Sub

    ''' <summary>
    ''' 適用開始年月日を設定する<br/>
    ''' </summary>
    ''' <param name="startDate">適用開始年月日</param>
    Public Sub SetStartDate(ByVal startDate As String)
        Me.startDate = startDate
    End Sub

    ''' <summary>
    ''' 適用終了年月日を設定する<br/>
    ''' </summary>
    ''' <param name="endDate">適用終了年月日</param>
    Public Sub SetEndDate(ByVal endDate As String)
        Me.endDate = endDate
    End Sub

    ''' <summary>
    ''' サービス名称を設定する<br/>
    ''' </summary>
    ''' <param name="serviceName">サービス名称</param>
    Public Sub SetServiceName(ByVal serviceName As String)
        Me.serviceName = serviceName
    End Sub

    ''' <summary>
    ''' 単位数を設定する<br/>
    ''' </summary>
    ''' <param name="unitage">単位数</param>
    Public Sub SetUnitage(ByVal unitage As Integer)
        ' Any Integer is accepted, including negative values; no bound is applied.
        Me.unitage = unitage
    End Sub

    ''' <summary>
    ''' 単位数識別を設定する<br/>
    ''' </summary>
    ''' <param name="unitageType">単位数識別</param>
    Public Sub SetUnitageType(ByVal unitageType As String)
        Me.unitageType = unitageType
    End Sub

    ''' <summary>
    ''' 介護職員処遇改善加算単位数を設定する<br/>
    ''' </summary>
    ''' <param name="unitageSyoguksn">介護職員処遇改善加算単位数</param>
    Public Sub SetUnitageSyoguksn(ByVal unitageSyoguksn As Integer)
        ' Sets only the improvement unit count; unitage is left as it was.
        Me.unitageSyoguksn = unitageSyoguksn
    End Sub

    ''' <summary>
    ''' 算定単位を設定する<br/>
    ''' </summary>
    ''' <param name="calcUnit">算定単位</param>
    Public Sub SetCalcUnit(ByVal calcUnit As String)
        Me.calcUnit = calcUnit
    End Sub

    ''' <summary>
    ''' 算定期間・時期を設定する<br/>
    ''' </summary>
    ''' <param name="calcPriod">算定期間・時期</param>
    Public Sub SetCalcPriod(ByVal calcPriod As String)
        Me.calcPriod = calcPriod
    End Sub

    ''' <summary>
    ''' 合成識別区分を設定する<br/>
    ''' </summary>
    ''' <param name="combType">合成識別区分</param>
    Public Sub SetCombType(ByVal combType As String)
        Me.combType = combType
    End Sub

    ''' <summary>
    ''' 制限回数・日数を設定する<br/>
    ''' </summary>
    ''' <param name="limitCount">制限回数・日数</param>
    Public Sub SetLimitCount(ByVal limitCount As Integer)
        ' Any Integer is stored, including 0 and negative values.
        Me.limitCount = limitCount
    End Sub

    ''' <summary>
    ''' 摘要欄記載条件を設定する<br/>
    ''' </summary>
    ''' <param name="remarksCondition">摘要欄記載条件</param>
    Public Sub SetRemarksCondition(ByVal remarksCondition As String)
        Me.remarksCondition = remarksCondition
    End Sub

    ''' <summary>
    ''' 被保険者非該当単価を設定する<br/>
    ''' </summary>
    ''' <param name="nonSupport">被保険者非該当単価</param>
    Public Sub SetNonSupport(ByVal nonSupport As String)
        ' Each per-status setter replaces one string on its own; the nine are not kept in step
        ' with each other.
        Me.nonSupport = nonSupport
    End Sub

    ''' <summary>
    ''' 被保険者経過的要介護単価を設定する<br/>
    ''' </summary>
    ''' <param name="progressSupport">被保険者経過的要介護単価</param>
    Public Sub SetProgressSupport(ByVal progressSupport As String)
        Me.progressSupport = progressSupport
    End Sub

    ''' <summary>
    ''' 被保険者要支援1単価を設定する<br/>
    ''' </summary>
    ''' <param name="needOfSupport1">被保険者要支援1単価</param>
    Public Sub SetNeedOfSupport1(ByVal needOfSupport1 As String)
        Me.needOfSupport1 = needOfSupport1
    End Sub

    ''' <summary>
    ''' 被保険者要支援2単価を設定する<br/>
    ''' </summary>
    ''' <param name="needOfSupport2">被保険者要支援2単価</param>
    Public Sub SetNeedOfSupport2(ByVal needOfSupport2 As String)
        Me.needOfSupport2 = needOfSupport2
    End Sub

    ''' <summary>
    ''' 被保険者要介護1単価を設定する<br/>
    ''' </summary>
    ''' <param name="needOfCare1">被保険者要介護1単価</param>
    Public Sub SetNeedOfCare1(ByVal needOfCare1 As String)
        Me.needOfCare1 = needOfCare1
    End Sub

    ''' <summary>
    ''' 被保険者要介護2単価を設定する<br/>
    ''' </summary>
    ''' <param name="needOfCare2">被保険者要介護2単価</param>
    Public Sub SetNeedOfCare2(ByVal needOfCare2 As String)
        Me.needOfCare2 = needOfCare2
    End Sub

    ''' <summary>
    ''' 被保険者要介護3単価を設定する<br/>
    ''' </summary>
    ''' <param name="needOfCare3">被保険者要介護3単価</param>
    Public Sub SetNeedOfCare3(ByVal needOfCare3 As String)
        Me.needOfCare3 = needOfCare3
    End Sub

    ''' <summary>
    ''' 被保険者要介護4単価を設定する<br/>
    ''' </summary>
    ''' <param name="needOfCare4">被保険者要介護4単価</param>
    Public Sub SetNeedOfCare4(ByVal needOfCare4 As String)
        Me.needOfCare4 = needOfCare4
    End Sub

    ''' <summary>
    ''' 被保険者要介護5単価を設定する<br/>
    ''' </summary>
    ''' <param name="needOfCare5">被保険者要介護5単価</param>
    Public Sub SetNeedOfCare5(ByVal needOfCare5 As String)
        Me.needOfCare5 = needOfCare5
    End Sub

    ''' <summary>
    ''' 看取期ケアシステム加算を設定する<br/>
    ''' </summary>
    ''' <param name="terminalCareSystem">看取期ケアシステム加算</param>
    Public Sub SetTerminalCareSystem(ByVal terminalCareSystem As String)
        ' Stores the terminal-care text as given, without checking its content.
        Me.terminalCareSystem = terminalCareSystem
    End Sub

    ''' <summary>
    ''' 現在のオブジェクトを表す文字列を返す<br/>
    ''' </summary>
    ''' <returns>文字列表現</returns>
    Public Overrides Function ToString() As String
        ' StringBuilder is fully qualified here because this file has no Imports for System.Text.
        Dim builder As System.Text.StringBuilder = New System.Text.StringBuilder()
        ' CInt turns the enum into its underlying number, so the dump shows a number rather than
        ' the member name.
        builder.Append("サービス種別　　　　　：" + CStr(CInt(Me.serviceTypeValue)) + ControlChars.NewLine)
        ' VB's + between Strings treats Nothing as empty, so a field set to Nothing prints as a
        ' blank value instead of throwing.
        builder.Append("サービス種類コード　　：" + Me.serviceKindCode + ControlChars.NewLine)
        builder.Append("サービス項目コード　　：" + Me.serviceItemCode + ControlChars.NewLine)
        builder.Append("適用開始年月日　　　　：" + Me.startDate + ControlChars.NewLine)
        builder.Append("適用終了年月日　　　　：" + Me.endDate + ControlChars.NewLine)
        builder.Append("サービス名称　　　　　：" + Me.serviceName + ControlChars.NewLine)
        builder.Append("単位数　　　　　　　　：" + CStr(Me.unitage) + ControlChars.NewLine)
        builder.Append("単位数識別　　　　　　：" + Me.unitageType + ControlChars.NewLine)
        builder.Append("算定単位　　　　　　　：" + Me.calcUnit + ControlChars.NewLine)
        builder.Append("算定期間・時期　　　　：" + Me.calcPriod + ControlChars.NewLine)
        builder.Append("合成識別区分　　　　　：" + Me.combType + ControlChars.NewLine)
        builder.Append("制限回数・日数　　　　：" + CStr(Me.limitCount) + ControlChars.NewLine)
        builder.Append("摘要欄記載条件　　　　：" + Me.remarksCondition + ControlChars.NewLine)
        ' Labels are padded with full-width spaces so the colons line up when viewed in a
        ' monospaced font.
        builder.Append("被保険者 非該当 　　　：" + Me.nonSupport + ControlChars.NewLine)
        builder.Append("被保険者 経過的要介護 ：" + Me.progressSupport + ControlChars.NewLine)
        builder.Append("被保険者 要支援1　　　：" + Me.needOfSupport1 + ControlChars.NewLine)
        builder.Append("被保険者 要支援2　　　：" + Me.needOfSupport2 + ControlChars.NewLine)
        builder.Append("被保険者 要介護1　　　：" + Me.needOfCare1 + ControlChars.NewLine)
        builder.Append("被保険者 要介護2　　　：" + Me.needOfCare2 + ControlChars.NewLine)
        builder.Append("被保険者 要介護3　　　：" + Me.needOfCare3 + ControlChars.NewLine)
        builder.Append("被保険者 要介護4　　　：" + Me.needOfCare4 + ControlChars.NewLine)
        builder.Append("被保険者 要介護5　　　：" + Me.needOfCare5 + ControlChars.NewLine)
        ' Every line, including this last one, ends with NewLine, so dumps of several instances
        ' join cleanly.
        builder.Append("介護職員処遇改善加算単位数　：" + CStr(Me.unitageSyoguksn) + ControlChars.NewLine)
        ' The text is built anew on each call; nothing is cached, so it always reflects the
        ' current field values.
        Return builder.ToString()
    End Function

End Class
End Namespace
