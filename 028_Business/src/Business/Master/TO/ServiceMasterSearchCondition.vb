' Holds three string search criteria for a service master query, each starting as String.Empty and
' set or read independently with no validation; the shared constructor does nothing.
Namespace Business.Master.[TO]
Public Class ServiceMasterSearchCondition

#Region "メンバー変数定義"
	Private officeType As String = String.Empty			'事業所・施設等区分
	Private allocationType As String = String.Empty		'人員配置区分
	Private nightWorkBase As String = String.Empty		'夜間勤務条件基準
#End Region

#Region "ファクトリーメソッド"
	Shared Sub New()
	End Sub
#End Region

#Region "メンバー変数getメソッド"
	Public Function GetOfficeType() As String
		Return officeType
	End Function

	Public Function GetAllocationType() As String
		Return allocationType
	End Function

	Public Function GetNightWorkBase() As String
		Return nightWorkBase
	End Function
#End Region

#Region "メンバー変数setメソッド"
	Public Sub SetOfficeType(ByVal officeType As String)
		Me.officeType = officeType
	End Sub

	Public Sub SetAllocationType(ByVal allocationType As String)
		Me.allocationType = allocationType
	End Sub

	Public Sub SetNightWorkBase(ByVal nightWorkBase As String)
		Me.nightWorkBase = nightWorkBase
	End Sub
#End Region

#Region "toStringメソッド"
	''' <summary>
	''' Declared Overloads, not Overrides, so only calls through a ServiceMasterSearchCondition
	''' reference produce these three labelled CR LF lines; through an Object reference the default
	''' type name is returned.
	''' </summary>
	Public Overloads Function ToString() As String
		Dim sb As New System.Text.StringBuilder
		sb.Append("事業所・施設等区分：" & officeType & vbCrLf)
		sb.Append("人員配置区分      ：" & allocationType & vbCrLf)
		sb.Append("夜間勤務条件基準  ：" & nightWorkBase & vbCrLf)

		Return sb.ToString()
	End Function
#End Region

End Class
End Namespace
