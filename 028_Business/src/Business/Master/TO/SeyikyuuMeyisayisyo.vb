' Plain holder for six strings, each starting as String.Empty. Each field has one getter and one
' setter that return or overwrite it as is, with no validation, trimming or conversion. The fields
' are independent, so callers may set any subset in any order. Unset fields read back as empty
' text rather than Nothing, though a setter given Nothing stores Nothing.
Namespace Solratra.Zalvaria.Jigyosyo.Business.Master.[TO]
Public Class SeyikyuuMeyisayisyo
	Private officeNo As String = String.Empty		'連番
	Private jgsnam_knj As String = String.Empty		'事業所名
	''' <summary>
	''' The year-month is kept as a plain string, with no format or range enforced, so any parsing
	''' or comparison is left to the code that reads it.
	''' </summary>
	Private svstky_ymm As String = String.Empty		'サービス提供年月
	Private ysk_ban As String = String.Empty		'事業所番号

	Private styleName As String = String.Empty		'帳票パターン
	Private knjName As String = String.Empty		'利用者名

	'----------------------
	'officeNo取得
	'----------------------
	Public Function GetOfficeNo() As String
		Return officeNo
	End Function
	'----------------------
	'jgsnam_knj取得
	'----------------------
	Public Function GetJgsnam_knj() As String
		Return jgsnam_knj
	End Function

	'----------------------
	'svstky_ymm取得
	'----------------------
	Public Function GetSvstky_ymm() As String
		Return svstky_ymm
	End Function
	'----------------------
	'ysk_ban取得
	'----------------------
	Public Function GetYsk_ban() As String
		Return ysk_ban
	End Function
	'----------------------
	'styleName取得
	'----------------------
	Public Function GetStyleName() As String
		Return styleName
	End Function
	'----------------------
	'knjName取得
	'----------------------
	Public Function GetKnjName() As String
		Return knjName
	End Function

	'----------------------
	'officeNo設定
	'----------------------
	Public Sub SetOfficeNo(ByVal officeNo As String)
		Me.officeNo = officeNo
	End Sub
	'----------------------
	'jgsnam_knj設定
	'----------------------
	Public Sub SetJgsnam_knj(ByVal jgsnam_knj As String)
		Me.jgsnam_knj = jgsnam_knj
	End Sub

	'----------------------
	'svstky_ymm設定
	'----------------------
	Public Sub SetSvstky_ymm(ByVal svstky_ymm As String)
		Me.svstky_ymm = svstky_ymm
	End Sub
	'----------------------
	'ysk_ban設定
	'----------------------
	Public Sub SetYsk_ban(ByVal ysk_ban As String)
		Me.ysk_ban = ysk_ban
	End Sub
	'----------------------
	'styleName設定
	'----------------------
	Public Sub SetStyleName(ByVal styleName As String)
		Me.styleName = styleName
	End Sub
	'----------------------
	'knjName設定
	'----------------------
	Public Sub SetKnjName(ByVal knjName As String)
		Me.knjName = knjName
	End Sub

End Class
End Namespace
