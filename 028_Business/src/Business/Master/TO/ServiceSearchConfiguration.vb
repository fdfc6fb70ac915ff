' Holds one set of service search conditions in private fields, each read and written through its
' own Get and Set pair, and renders most of them as labeled text through ToString. Callers fill an
' instance with setters and later read the same values back through getters. No method derives,
' trims or checks a value, so whatever is set, including Nothing or an empty string, is what the
' getter returns. Most conditions are strings that start as String.Empty, the coexistence and
' same-building codes start as "0", and the start and end times are Short values starting at 0.
Imports Business.Master
Imports Business.Master.TO

Namespace Business.Master.TO

    ''' <summary>
    ''' サービス検索設定クラス
    ''' </summary>
    ''' <remarks>
    ''' サービスの検索条件として使用されるフィールドを保持するクラス
    ''' </remarks>
    Public Class ServiceSearchConfiguration
        ''' <summary>特別地域加算</summary>
        Private specialAreaAdder As String = String.Empty
        ''' <summary>定員超過・人員欠如識別区分</summary>
        Private overLossType As String = String.Empty
        ''' <summary>事業所・施設区分</summary>
        Private officeType As String = String.Empty
        ''' <summary>施設類型</summary>
        Private facilityType As String = String.Empty
        ''' <summary>開始時間</summary>
        Private requiredStartTime As Short = 0
        ''' <summary>終了時間</summary>
        Private requiredEndTime As Short = 0
        ''' <summary>事業所配置区分</summary>
        Private allocationType As String = String.Empty
        ''' <summary>機能訓練指導体制</summary>
        Private exerciseSystem As String = String.Empty
        ''' <summary>リハビリテーション機能強化</summary>
        Private rehabilitation As String = String.Empty
        ''' <summary>夜間勤務条件基準</summary>
        Private nightWorkBase As String = String.Empty
        ''' <summary>認知症専門棟</summary>
        Private acknowledgmentWing As String = String.Empty
        ''' <summary>事業所区分</summary>
        Private officedivision As String = String.Empty
        ''' <summary>規模区分</summary>
        Private scaledivision As String = String.Empty
        ''' <summary>地域区分</summary>
        Private areadivision As String = String.Empty
        ''' <summary>処遇改善加算（訪問介護）</summary>
        Private syoguksn As String = String.Empty
        ''' <summary>処遇改善加算（特定施設入居者生活介護）</summary>
        Private tokuteiSyoguksn As String = String.Empty
        ''' <summary>ベースアップ等支援加算</summary>
        Private BaseupSienKsn As String = String.Empty
        ''' <summary>共生型サービス区分</summary>
        Private sybsgsn As String = "0"
        ''' <summary>同一建物減算区分</summary>
        Private smbldgsn As String = "0"
        ''' <summary>特定事業所加算Ⅳ</summary>
        Private ttjgsksn4 As String = String.Empty
        ''' <summary>ターミナルケアマネジメント加算</summary>
        Private tercaremng As String = String.Empty
        ''' <summary>令和３年９月３０日までの上乗せ分</summary>
        Private kaigoKansenTokurei As String = String.Empty
        ''' <summary>感染症等対応加算</summary>
        Private kansenTiaou As String = String.Empty
        ''' <summary>特定事業所加算Ⅴ(訪問介護)</summary>
        Private tokuteiV As String = String.Empty
        ''' <summary>生活行為向上リハ継続減算</summary>
        Private seikatuRiha As String = String.Empty
        ''' <summary>移行計画未提出減算</summary>
        Private ikouMitei As String = String.Empty
        ''' <summary>虐待防止減算</summary>
        Private kaigoGyakutaiBoushi As String = String.Empty
        ''' <summary>過少サービス減算</summary>
        Private kaigoKsyouService As String = String.Empty
        ''' <summary>サテライト体制未整備減算 2024.4追加</summary>
        Private kaigoSatelliteTaisei As String = String.Empty
        ''' <summary>業務継続計画未策定減算 2024.4追加</summary>
        Private kaigoGyomuKeikakuMisakutei As String = String.Empty
        ''' <summary>利用定員区分 2024.10追加 中規模多機能訪問介護対応 </summary>
        Private riyouTeiinType As String = String.Empty

        ''' <summary>特別地域加算を取得します(看護小規模多機能生活介護)</summary>
        Public Function GetSpecialAreaAdder() As String
            ' Returns String.Empty until SetSpecialAreaAdder stores something, and then returns
            ' that value unchanged, with no trimming or code lookup.
            Return specialAreaAdder
        End Function

        ''' <summary>定員超過・人員欠如識別区分を取得します(看護小規模多機能生活介護)</summary>
        Public Function GetOverLossType() As String
            ' Like the other string getters, this returns the stored reference directly, so a
            ' Nothing passed to SetOverLossType comes back as Nothing rather than as an empty
            ' string.
            Return overLossType
        End Function

        ''' <summary>事業所・施設区分を取得します(看護小規模多機能生活介護)</summary>
        Public Function GetOfficeType() As String
            ' Nothing in this class parses the category, so any agreement on its format lies with
            ' the callers that set it and compare it.
            Return officeType
        End Function

        ''' <summary>施設類型を取得します(看護小規模多機能生活介護)</summary>
        Public Function GetFacilityType() As String
            ' A fresh instance reports String.Empty here.
            Return facilityType
        End Function

        ''' <summary>開始時刻を取得します</summary>
        ''' <returns>開始時刻</returns>
        Public Function GetRequiredStartTime() As Short
            ' Short holds -32768 to 32767, and a fresh instance reports 0, which a caller cannot
            ' tell apart from an explicitly set 0.
            Return requiredStartTime
        End Function

        ''' <summary>終了時刻を取得します</summary>
        ''' <returns>終了時刻</returns>
        Public Function GetRequiredEndTime() As Short
            ' No check ties this to the start time, so a pair such as start 10 and end 5 comes
            ' back exactly as it was set.
            Return requiredEndTime
        End Function

        ''' <summary>事業所配置区分を取得します
        ''' </summary>
        ''' <returns>事業所配置区分</returns>
        Public Function GetAllocationType() As String
            ' Reports the most recent SetAllocationType argument, or String.Empty if the setter
            ' was never called.
            Return allocationType
        End Function

        ''' <summary>機能訓練指導体制を取得します
        ''' </summary>
        ''' <returns>機能訓練指導体制</returns>
        Public Function GetExerciseSystem() As String
            ' Unset instances give String.Empty, which callers must treat as "no condition" or as
            ' a real value themselves.
            Return exerciseSystem
        End Function

        ''' <summary>リハビリテーション機能強化を取得します
        ''' </summary>
        ''' <returns>リハビリテーション機能強化</returns>
        Public Function GetRehabilitation() As String
            ' Returns the rehabilitation value with no conversion.
            Return rehabilitation
        End Function

        ''' <summary>夜間勤務条件基準を取得します
        ''' </summary>
        ''' <returns>夜間勤務条件基準</returns>
        Public Function GetNightWorkBase() As String
            ' Reports the night-work value last stored, String.Empty by default.
            Return nightWorkBase
        End Function

        ''' <summary>認知症専門棟を取得します
        ''' </summary>
        ''' <returns>認知症専門棟</returns>
        Public Function GetAcknowledgmentWing() As String
            ' Returns whatever SetAcknowledgmentWing last received.
            Return acknowledgmentWing
        End Function

        ''' <summary>事業所区分を取得します
        ''' </summary>
        ''' <returns>事業所区分</returns>
        Public Function GetOfficedivision() As String
            ' This value is held and returned here but is not written by ToString.
            Return officedivision
        End Function

        ''' <summary>規模区分を取得します
        ''' </summary>
        ''' <returns>規模区分</returns>
        Public Function GetScaledivision() As String
            ' Like the office division, the scale division is absent from the ToString text.
            Return scaledivision
        End Function

        ''' <summary>地域区分を取得します
        ''' </summary>
        ''' <returns>地域区分</returns>
        Public Function GetAreaivision() As String
            ' Reads areadivision, the same field that SetAreadivision writes, even though the two
            ' method names differ.
            Return areadivision
        End Function

        ''' <summary>処遇改善加算（訪問介護）を取得します
        ''' </summary>
        ''' <returns>処遇改善加算</returns>
        Public Function GetSyoguksn() As String
            ' The visiting-care treatment-improvement value is kept separately from the facility
            ' one returned by GetTokuteiSyoguksn.
            Return syoguksn
        End Function

        ''' <summary>処遇改善加算（特定施設入居者生活介護）を取得します
        ''' </summary>
        ''' <returns>処遇改善加算</returns>
        Public Function GetTokuteiSyoguksn() As String
            ' Returned as stored; it does not appear in ToString.
            Return tokuteiSyoguksn
        End Function

        ''' <summary>ベースアップ等支援加算を取得します
        ''' </summary>
        ''' <returns>ベースアップ等支援加算</returns>
        Public Function GetBaseupSienKsn() As String
            ' Returns the field as set, String.Empty by default.
            Return BaseupSienKsn
        End Function

        ''' <summary>共生型サービス区分を取得します
        ''' </summary>
        ''' <returns>共生型サービス区分</returns>
        Public Function GetSybsgsn() As String
            ' This field starts at "0" rather than String.Empty, so an instance that was never
            ' configured reports "0" here.
            Return sybsgsn
        End Function

        ''' <summary>同一建物減算区分を取得します
        ''' </summary>
        ''' <returns>同一建物減算区分</returns>
        Public Function GetSmbldgsn() As String
            ' Like the coexistence code, this starts at "0", so callers that test for an empty
            ' string will not match an unset instance.
            Return smbldgsn
        End Function

        ''' <summary> 特定事業所加算Ⅳを取得します
        ''' </summary>
        ''' <returns>特定事業所加算Ⅳ</returns>
        Public Function GetTtjgsksn4() As String
            ' Returns String.Empty on a fresh instance.
            Return ttjgsksn4
        End Function

        ''' <summary>ターミナルケアマネジメント加算を取得します(訪問看護)
        ''' </summary>
        ''' <returns>ターミナルケアマネジメント加算</returns>
        Public Function GetTercaremng() As String
            ' Reports the last value passed to SetTercaremng.
            Return tercaremng
        End Function

        ''' <summary>令和３年９月３０日までの上乗せ分を取得します
        ''' </summary>
        ''' <returns>令和３年９月３０日までの上乗せ分</returns>
        Public Function GetKaigoKansenTokurei() As String
            ' Returned as stored, String.Empty by default.
            Return kaigoKansenTokurei
        End Function

        ''' <summary>感染症等対応加算を取得します(訪問介護・通所介護)
        ''' </summary>
        ''' <returns>感染症等対応加算</returns>
        Public Function GetKansenTiaou() As String
            ' Reports the value last stored through SetKansenTiaou.
            Return kansenTiaou
        End Function

        ''' <summary>特定事業所加算Ⅴ(訪問介護)を取得します
        ''' </summary>
        ''' <returns>特定事業所加算Ⅴ(訪問介護)</returns>
        Public Function GetTokuteiV() As String
            ' Returns the stored value unchanged.
            Return tokuteiV
        End Function

        ''' <summary>生活行為向上リハ継続減算を取得します
        ''' </summary>
        ''' <returns>生活行為向上リハ継続減算</returns>
        Public Function GetSeikatuRiha() As String
            ' Returns String.Empty until set.
            Return seikatuRiha
        End Function

        ''' <summary>移行計画未提出減算を取得します
        ''' </summary>
        ''' <returns>移行計画未提出減算</returns>
        Public Function GetIkouMitei() As String
            ' Reports the last stored value.
            Return ikouMitei
        End Function

        ''' <summary>虐待防止減算を取得します
        ''' </summary>
        ''' <returns>虐待防止減算</returns>
        Public Function GetKaigoGyakutaiBoushi() As String
            ' ToString writes this same field under a longer label.
            Return kaigoGyakutaiBoushi
        End Function

        ''' <summary>過少サービス減算を取得します
        ''' </summary>
        ''' <returns>過少サービス減算</returns>
        Public Function GetKaigoKsyouService() As String
            ' Returns the value as set, String.Empty by default.
            Return kaigoKsyouService
        End Function
        ''' <summary> 2024.4追加
        ''' 　サテライト体制未整備減算を取得します
        ''' </summary>
        ''' <returns>サテライト体制未整備減算</returns>
        Public Function GetKaigoSatelliteTaisei() As String
            ' Returns String.Empty until SetKaigoSatelliteTaisei is called.
            Return kaigoSatelliteTaisei
        End Function
        ''' <summary> 2024.4追加
        ''' 　業務継続計画未策定減算を取得します
        ''' </summary>
        ''' <returns>業務継続計画未策定減算</returns>
        Public Function GetKaigoGyomuKeikakuMisakutei() As String
            ' Reports the last stored value.
            Return kaigoGyomuKeikakuMisakutei
        End Function

        ''' <summary> 追加 2024.10
        ''' 　利用定員区分を取得します
        ''' </summary>
        ''' <returns>利用定員区分</returns>
        Public Function GetRiyouTeiinType() As String
            ' Reports the last stored value, String.Empty by default, and it is the final line in
            ' the ToString output.
            Return riyouTeiinType
        End Function

        ''' <summary>特別地域加算を設定します(看護小規模多機能生活介護)</summary>
        Public Sub SetSpecialAreaAdder(ByVal specialAreaAdder As String)
            ' Me. is required because the parameter has the same name as the field; without it the
            ' assignment would write the parameter to itself and leave the field unchanged.
            Me.specialAreaAdder = specialAreaAdder
        End Sub

        ''' <summary>定員超過・人員欠如識別区分を設定します(看護小規模多機能生活介護)</summary>
        Public Sub SetOverLossType(ByVal overLossType As String)
            ' The argument is stored as given, so passing Nothing makes GetOverLossType return
            ' Nothing.
            Me.overLossType = overLossType
        End Sub

        ''' <summary>事業所・施設区分を設定します(看護小規模多機能生活介護)</summary>
        Public Sub SetOfficeType(ByVal officeType As String)
            ' Overwrites any earlier value; no history is kept.
            Me.officeType = officeType
        End Sub

        ''' <summary>施設類型を設定します(看護小規模多機能生活介護)</summary>
        Public Sub SetFacilityType(ByVal facilityType As String)
            ' Accepts any string, including an empty one.
            Me.facilityType = facilityType
        End Sub

        ''' <summary>開始時刻を設定します
        ''' </summary>
        ''' <returns>開始時刻</returns>
        Public Sub SetRequiredStartTime(ByVal requiredStartTime As Short)
            ' Stores the Short as given; negative values are accepted.
            Me.requiredStartTime = requiredStartTime
        End Sub

        ''' <summary>終了時刻設定します
        ''' </summary>
        ''' <returns>終了時刻</returns>
        Public Sub SetRequiredEndTime(ByVal requiredEndTime As Short)
            ' The end time is stored without comparing it to the start time.
            Me.requiredEndTime = requiredEndTime
        End Sub

        ''' <summary>事業所配置区分を設定します
        ''' </summary>
        ''' <returns>事業所配置区分</returns>
        Public Sub SetAllocationType(ByVal allocationType As String)
            ' Overwrites the previous value without checks.
            Me.allocationType = allocationType
        End Sub

        ''' <summary>機能訓練指導体制を設定します
        ''' </summary>
        ''' <returns>機能訓練指導体制</returns>
        Public Sub SetExerciseSystem(ByVal exerciseSystem As String)
            ' Stores the argument unchanged.
            Me.exerciseSystem = exerciseSystem
        End Sub

        ''' <summary>リハビリテーション機能強化を設定します
        ''' </summary>
        ''' <returns>リハビリテーション機能強化</returns>
        Public Sub SetRehabilitation(ByVal rehabilitation As String)
            ' Stores the argument unchanged.
            Me.rehabilitation = rehabilitation
        End Sub

        ''' <summary>夜間勤務条件基準を設定します
        ''' </summary>
        ''' <returns>夜間勤務条件基準</returns>
        Public Sub SetNightWorkBase(ByVal nightWorkBase As String)
            ' Stores the argument unchanged.
            Me.nightWorkBase = nightWorkBase
        End Sub

        ''' <summary>認知症専門棟を設定します
        ''' </summary>
        ''' <returns>認知症専門棟</returns>
        Public Sub SetAcknowledgmentWing(ByVal acknowledgmentWing As String)
            ' Stores the argument unchanged.
            Me.acknowledgmentWing = acknowledgmentWing
        End Sub

        ''' <summary>事業所区分を設定します
        ''' </summary>
        ''' <returns>事業所区分</returns>
        Public Sub SetOfficedivision(ByVal officedivision As String)
            ' Stores the argument unchanged.
            Me.officedivision = officedivision
        End Sub

        ''' <summary>規模区分を設定します
        ''' </summary>
        ''' <returns>規模区分</returns>
        Public Sub SetScaledivision(ByVal scaledivision As String)
            ' Stores the argument unchanged.
            Me.scaledivision = scaledivision
        End Sub

        ''' <summary>地域区分を設定します
        ''' </summary>
        ''' <returns>地域区分</returns>
        Public Sub SetAreadivision(ByVal areadivision As String)
            ' Writes the field that GetAreaivision reads.
            Me.areadivision = areadivision
        End Sub

        ''' <summary>処遇改善加算（訪問介護）を設定します
        ''' </summary>
        ''' <returns>処遇改善加算</returns>
        Public Sub SetSyoguksn(ByVal syoguksn As String)
            ' Stores the argument unchanged.
            Me.syoguksn = syoguksn
        End Sub

        ''' <summary>処遇改善加算（特定施設入居者生活介護）を設定します
        ''' </summary>
        ''' <returns>処遇改善加算</returns>
        Public Sub SetTokuteiSyoguksn(ByVal tokuteiSyoguksn As String)
            ' Stores the argument unchanged.
            Me.tokuteiSyoguksn = tokuteiSyoguksn
        End Sub

        ''' <summary>ベースアップ等支援加算を設定します
        ''' </summary>
        ''' <returns>ベースアップ等支援加算</returns>
        Public Sub SetBaseupSienKsn(ByVal BaseupSienKsn As String)
            ' VB names are case-insensitive, so the parameter hides the field even though the
            ' casing looks different; Me. selects the field.
            Me.BaseupSienKsn = BaseupSienKsn
        End Sub

        ''' <summary>共生型サービス区分を設定します
        ''' </summary>
        ''' <returns>共生型サービス区分</returns>
        Public Sub SetSybsgsn(ByVal sybsgsn As String)
            ' Replaces the "0" default; passing String.Empty leaves an empty value rather than
            ' restoring "0".
            Me.sybsgsn = sybsgsn
        End Sub

        ''' <summary>同一建物減算区分を設定します(訪問看護)
        ''' </summary>
        ''' <returns>同一建物減算区分</returns>
        Public Sub SetSmbldgsn(ByVal smbldgsn As String)
            ' Replaces the "0" default with the argument as given.
            Me.smbldgsn = smbldgsn
        End Sub

        ''' <summary>特定事業所加算Ⅳを設定します
        ''' </summary>
        ''' <returns>特定事業所加算Ⅳ</returns>
        Public Sub SetTtjgsksn4(ByVal ttjgsksn4 As String)
            ' Stores the argument unchanged.
            Me.ttjgsksn4 = ttjgsksn4
        End Sub

        ''' <summary>ターミナルケアマネジメント加算を設定します(訪問看護)
        ''' </summary>
        ''' <returns>ターミナルケアマネジメント加算</returns>
        Public Sub SetTercaremng(ByVal tercaremng As String)
            ' Stores the argument unchanged.
            Me.tercaremng = tercaremng
        End Sub

        ''' <summary>令和３年９月３０日までの上乗せ分を設定します
        ''' </summary>
        ''' <returns>令和３年９月３０日までの上乗せ分</returns>
        Public Sub SetKaigoKansenTokurei(ByVal kaigoKansenTokurei As String)
            ' Stores the argument unchanged.
            Me.kaigoKansenTokurei = kaigoKansenTokurei
        End Sub

        ''' <summary>感染症等対応加算を設定します(訪問介護・通所介護)
        ''' </summary>
        ''' <returns>感染症等対応加算</returns>
        Public Sub SetKansenTiaou(ByVal kansenTiaou As String)
            ' Stores the argument unchanged.
            Me.kansenTiaou = kansenTiaou
        End Sub

        ''' <summary>特定事業所加算Ⅴ(訪問介護)を設定します
        ''' </summary>
        ''' <returns>特定事業所加算Ⅴ(訪問介護)</returns>
        Public Sub SetTokuteiV(ByVal tokuteiV As String)
            ' Stores the argument unchanged.
            Me.tokuteiV = tokuteiV
        End Sub

        ''' <summary>生活行為向上リハ継続減算を設定します
        ''' </summary>
        ''' <returns>生活行為向上リハ継続減算</returns>
        Public Sub SetSeikatuRiha(ByVal seikatuRiha As String)
            ' Stores the argument unchanged.
            Me.seikatuRiha = seikatuRiha
        End Sub

        ''' <summary>移行計画未提出減算を設定します
        ''' </summary>
        ''' <returns>移行計画未提出減算</returns>
        Public Sub SetIkouMitei(ByVal ikouMitei As String)
            ' Stores the argument unchanged.
            Me.ikouMitei = ikouMitei
        End Sub

        ''' <summary>虐待防止減算を設定します
        ''' </summary>
        ''' <returns>虐待防止減算</returns>
        Public Sub SetKaigoGyakutaiBoushi(ByVal kaigoGyakutaiBoushi As String)
            ' Stores the argument unchanged.
            Me.kaigoGyakutaiBoushi = kaigoGyakutaiBoushi
        End Sub

        ''' <summary>過少サービス減算を設定します
        ''' </summary>
        ''' <returns>過少サービス減算</returns>
        Public Sub SetKaigoKsyouService(ByVal kaigoKsyouService As String)
            ' Stores the argument unchanged.
            Me.kaigoKsyouService = kaigoKsyouService
        End Sub
        ''' <summary> 2024.4追加
        ''' 　サテライト体制未整備減算を設定します
        ''' </summary>
        ''' <returns>サテライト体制未整備減算</returns>
        Public Sub SetKaigoSatelliteTaisei(ByVal kaigoSatelliteTaisei As String)
            ' Stores the argument unchanged.
            Me.kaigoSatelliteTaisei = kaigoSatelliteTaisei
        End Sub
        ''' <summary> 2024.4追加
        ''' 　業務継続計画未策定減算を設定します
        ''' </summary>
        ''' <returns>業務継続計画未策定減算</returns>
        Public Sub SetKaigoGyomuKeikakuMisakutei(ByVal kaigoGyomuKeikakuMisakutei As String)
            ' Stores the argument unchanged.
            Me.kaigoGyomuKeikakuMisakutei = kaigoGyomuKeikakuMisakutei
        End Sub

        ''' <summary> 追加 2024.10
        ''' 　利用定員区分を設定します
        ''' </summary>
        ''' <returns>利用定員区分</returns>
        Public Sub SetRiyouTeiinType(ByVal riyouTeiinType As String)
            ' Stores the argument unchanged.
            Me.riyouTeiinType = riyouTeiinType
        End Sub

        ''' <summary>
        ''' Builds a dump with one labeled line per condition, and each line, including the last,
        ''' ends with vbNewLine, so the result ends with a line break.
        ''' </summary>
        Public Overrides Function ToString() As String
            ' A local StringBuilder collects the 26 lines, so each call rebuilds the text from the
            ' current field values.
            Dim builder As New Text.StringBuilder
            ' With String operands, + concatenates and a Nothing field is treated as an empty
            ' string, so the line still ends in the colon.
            builder.Append("特別地域加算　　　　　　　：" + Me.specialAreaAdder + vbNewLine)
            builder.Append("定員超過・人員欠如識別区分：" + Me.overLossType + vbNewLine)
            builder.Append("事業所・施設区分　　　　　：" + Me.officeType + vbNewLine)
            builder.Append("施設類型　　　　　　　　　：" + Me.facilityType + vbNewLine)
            ' The times are Short, so & is used to turn the number into decimal text; a fresh
            ' instance prints 0 after the colon.
            builder.Append("開始時間　　　　　　　　　：" & Me.requiredStartTime & vbNewLine)
            builder.Append("終了時間　　　　　　　　　：" & Me.requiredEndTime & vbNewLine)
            builder.Append("事業所　人員配置区分　　　：" + Me.allocationType + vbNewLine)
            builder.Append("機能訓練指導体制　　　　　：" + Me.exerciseSystem + vbNewLine)
            builder.Append("リハビリテーション機能強化：" + Me.rehabilitation + vbNewLine)
            builder.Append("夜間勤務条件基準　　　　　：" + Me.nightWorkBase + vbNewLine)
            builder.Append("認知症専門棟　　　　　　　：" + Me.acknowledgmentWing + vbNewLine)
            ' The office, scale and area divisions and both treatment-improvement additions are
            ' not appended anywhere below, so two instances that differ only in those fields give
            ' the same text.
            builder.Append("共生型サービス区分　　：" + Me.sybsgsn + vbNewLine)
            builder.Append("同一建物減算区分　　　　　：" + Me.smbldgsn + vbNewLine)
            builder.Append("特定事業所加算Ⅳ　　      ：" + Me.ttjgsksn4 + vbNewLine)
            builder.Append("ターミナルケアマネジメント加算　　　　　：" + Me.tercaremng + vbNewLine)
            builder.Append("感染症等対応加算　　　　　　　　　　　　：" + Me.kansenTiaou + vbNewLine)
            builder.Append("移行計画未提出減算　　　　　　　　　　　：" + Me.ikouMitei + vbNewLine)
            builder.Append("特定事業所加算Ⅴ(訪問介護)　　　　　　　：" + Me.tokuteiV + vbNewLine)
            builder.Append("生活行為向上リハ継続減算　　　　　　　　：" + Me.seikatuRiha + vbNewLine)
            ' The output order differs from the field declaration order, so lines must be matched
            ' by label, not by position.
            builder.Append("令和３年９月３０日までの上乗せ分　　　　：" + Me.kaigoKansenTokurei + vbNewLine)
            builder.Append("ベースアップ等支援加算　　　　：" + Me.BaseupSienKsn + vbNewLine)
            ' This label names the field that GetKaigoGyakutaiBoushi returns.
            builder.Append("高齢者虐待防止措置未実施減算　　：" + Me.kaigoGyakutaiBoushi + vbNewLine)
            builder.Append("過少サービス減算　　　　        ：" + Me.kaigoKsyouService + vbNewLine)
            builder.Append("サテライト体制未整備減算　　　　：" + Me.kaigoSatelliteTaisei + vbNewLine)
            builder.Append("業務継続計画未策定減算          ：" + Me.kaigoGyomuKeikakuMisakutei + vbNewLine)
            builder.Append("利用定員区分                    ：" + Me.riyouTeiinType + vbNewLine)

            ' Nothing is cached; the returned string reflects the fields at the time of the call.
            Return builder.ToString()
        End Function
    End Class

End Namespace
