' Carries many independent search criteria (codes, a name, a unit count and flags) for service
' master lookups, each defaulting to empty text, zero or False and set with no validation. The
' required-time criterion is kept as a code string. GetRequiredTime turns that code into a
' start/end pair through a table shared by every instance and filled once by the shared
' constructor.
Namespace Business.Master.[TO]
Public Class ServiceMasterOptionSearchCondition

	#Region "独自定義クラス"
	''' <summary>
	''' Immutable pair of start and end values for one required-time band; both are Short and fixed
	''' by the constructor, with no setters.
	''' </summary>
	Public Class RequiredTime
		Private startTime As Short = 0	'開始時間
		Private endTime As Short = 0	'終了時間
		Public Sub New(ByVal startTime As Short, ByVal endTime As Short)
			Me.startTime = startTime
			Me.endTime = endTime
		End Sub
		Public Function GetStartTime() As Short
			Return startTime
		End Function
		Public Function GetEndTime() As Short
			Return endTime
		End Function
	End Class
#End Region

#Region "メンバー変数定義"
	''' <summary>
	''' Shared by every instance. Being Private, it is filled only by the shared constructor, so
	''' lookups read a fixed table. Hashtable is untyped, so entries come back as Object and must be
	''' cast.
	''' </summary>
	Private Shared requiredTimeMap As Hashtable		'所要時間開始時間・終了時間MAP
	Private careStateCode As String = String.Empty		'要介護状態コード
	Private onlyKagensan As Boolean = False				'加算・減算のみフラグ
	Private lackStandardCode As String = String.Empty	'定員超過・人員欠如時コード
	Private oldMeasure As String = String.Empty			'旧措置入所者の特定
	Private requiredTimeCode As String = String.Empty	'所要時間コード
	Private externalServiceKindCode As String = String.Empty '外部サービスコード
	Private serviceCode As String = String.Empty			'サービスコード
	Private serviceKindCode As String = String.Empty		'サービス種類コード
	Private serviceItemCode As String = String.Empty		'サービス項目コード
	Private serviceName As String = String.Empty			'サービス名称
	Private unitage As Integer = 0							'単位数
	Private calcUnit As String = String.Empty				'算定単位
	Private shisetsuInsurance As String = String.Empty		'施設所在保険者
	Private jyushothiCheck As Boolean = False				'住所地マージフラグ
	Private meisaiFlag As Boolean = False					'別枠請求情報フラグ
#End Region

#Region "ファクトリーメソッド"
	''' <summary>
	''' Runs once, before the type is first used. Keys are two-digit zero-padded strings "01" to
	''' "09". Each band is 30 wide and starts where the previous one ends, so "04" maps to 90 and
	''' 120. The last key, "09", starts at 240 and ends at 9999 rather than 270.
	''' </summary>
	Shared Sub New()
		' 所要時間開始時・終了時間テーブルの生成
		requiredTimeMap = New Hashtable
		requiredTimeMap.Add("01", New RequiredTime(0, 30))
		requiredTimeMap.Add("02", New RequiredTime(30, 60))
		requiredTimeMap.Add("03", New RequiredTime(60, 90))
		requiredTimeMap.Add("04", New RequiredTime(90, 120))
		requiredTimeMap.Add("05", New RequiredTime(120, 150))
		requiredTimeMap.Add("06", New RequiredTime(150, 180))
		requiredTimeMap.Add("07", New RequiredTime(180, 210))
		requiredTimeMap.Add("08", New RequiredTime(210, 240))
		requiredTimeMap.Add("09", New RequiredTime(240, 9999))
	End Sub
#End Region

#Region "メンバー変数getメソッド"
	Public Function GetCareStateCode() As String
		Return careStateCode
	End Function

	Public Function IsOnlyKagensan() As Boolean
		Return onlyKagensan
	End Function

	Public Function GetLackStandardCode() As String
		Return lackStandardCode
	End Function

	Public Function GetOldMeasure() As String
		Return oldMeasure
	End Function

	Public Function GetRequiredTimeCode() As String
		Return requiredTimeCode
	End Function

	' 所要時間開始時間・終了時間を取得
	Public Function GetRequiredTime() As RequiredTime
		' Looks the stored code up in the shared table. Hashtable returns Nothing for a missing
		' key and DirectCast passes Nothing through. The default empty code, or any code outside
		' "01" to "09" such as "1" or "10", therefore yields Nothing, which callers must check
		' before reading times. Example: after SetRequiredTime("03") this returns the pair 60 and
		' 90.
		Return DirectCast(requiredTimeMap(requiredTimeCode), RequiredTime)
	End Function

	Public Function GetExternalServiceKindCode() As String
		Return externalServiceKindCode
	End Function

	Public Function GetServiceCode() As String
		Return serviceCode
	End Function

	Public Function GetServiceKindCode() As String
		Return serviceKindCode
	End Function

	Public Function GetServiceItemCode() As String
		Return serviceItemCode
	End Function

	Public Function GetServiceName() As String
		Return serviceName
	End Function

	Public Function GetUnitage() As Integer
		Return unitage
	End Function

	Public Function GetCalcUnit() As String
		Return calcUnit
	End Function

	Public Function GetShisetsuInsurance() As String
		Return shisetsuInsurance
	End Function

	Public Function GetJyushothiCheck() As Boolean
		Return jyushothiCheck
	End Function
	Public Function GetMeisaiFlag() As Boolean
		Return meisaiFlag
	End Function
#End Region

#Region "メンバー変数setメソッド"
	Public Sub SetCareState(ByVal careStateCode As String)
		Me.careStateCode = careStateCode
	End Sub

	Public Sub SetOnlyKagensan(ByVal onlyKagensan As Boolean)
		Me.onlyKagensan = onlyKagensan
	End Sub

	Public Sub SetLackStandard(ByVal lackStandardCode As String)
		Me.lackStandardCode = lackStandardCode
	End Sub

	Public Sub SetOldMeasure(ByVal oldMeasure As String)
		Me.oldMeasure = oldMeasure
	End Sub

	''' <summary>
	''' Stores only the code and does not check it against the table, so an unknown code is accepted
	''' here and shows up later as Nothing from GetRequiredTime.
	''' </summary>
	Public Sub SetRequiredTime(ByVal requiredTimeCode As String)
		Me.requiredTimeCode = requiredTimeCode
	End Sub

	Public Sub SetExternalServiceKindCode(ByVal externalServiceKindCode As String)
		Me.externalServiceKindCode = externalServiceKindCode
	End Sub

	Public Sub SetServiceCode(ByVal serviceCode As String)
		Me.serviceCode = serviceCode
	End Sub

	Public Sub SetServiceKindCode(ByVal serviceKindCode As String)
		Me.serviceKindCode = serviceKindCode
	End Sub

	Public Sub SetServiceItemCode(ByVal serviceItemCode As String)
		Me.serviceItemCode = serviceItemCode
	End Sub

	Public Sub SetServiceName(ByVal serviceName As String)
		Me.serviceName = serviceName
	End Sub

	Public Sub SetUnitage(ByVal unitage As Integer)
		Me.unitage = unitage
	End Sub

	Public Sub SetCalcUnit(ByVal calcUnit As String)
		Me.calcUnit = calcUnit
	End Sub

	Public Sub SetShisetsuInsurance(ByVal shisetsuInsurance As String)
		Me.shisetsuInsurance = shisetsuInsurance
	End Sub

	Public Sub SetJyushothiCheck(ByVal jyushothiCheck As Boolean)
		Me.jyushothiCheck = jyushothiCheck
	End Sub
	Public Sub SetMeisaiFlag(ByVal meisaiFlag As Boolean)
		Me.meisaiFlag = meisaiFlag
	End Sub
#End Region

#Region "toStringメソッド"
	''' <summary>
	''' Declared Overloads rather than Overrides, so this text is produced only when called through
	''' a ServiceMasterOptionSearchCondition reference; through an Object reference the default
	''' Object.ToString runs instead. jyushothiCheck and meisaiFlag are not printed.
	''' </summary>
	Public Overloads Function ToString() As String
		Dim sb As New System.Text.StringBuilder
		sb.Append("要介護状態コード：" & careStateCode & vbCrLf)
		sb.Append("加算・減算のみか：" & onlyKagensan & vbCrLf)
		sb.Append("定員超過・人員欠如：" & lackStandardCode & vbCrLf)
		sb.Append("旧措置入所者特定：" & oldMeasure & vbCrLf)
		sb.Append("所要時間コード：" & requiredTimeCode & vbCrLf)
		sb.Append("外部サービス種類コード：" & externalServiceKindCode & vbCrLf)
		sb.Append("サービスコード：" & serviceCode & vbCrLf)
		sb.Append("サービス種類コード：" & serviceKindCode & vbCrLf)
		sb.Append("サービス項目コード：" & serviceItemCode & vbCrLf)
		sb.Append("サービス名称：" & serviceName & vbCrLf)
		sb.Append("単位数：" & unitage & vbCrLf)
		sb.Append("算定単位：" & calcUnit & vbCrLf)
		sb.Append("施設所在保険者：" & shisetsuInsurance & vbCrLf)

		Return sb.ToString()
	End Function
#End Region

End Class
End Namespace
