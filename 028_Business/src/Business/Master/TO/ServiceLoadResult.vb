' Holds the outcome of a service load: a state that starts at BeforeLoad and two counters, read
' and registered, that start at zero. Initialize puts an instance back to those starting values so
' one object can be reused across loads; the setters overwrite values without any checks.
Namespace Business.Master.[TO]
Public Class ServiceLoadResult

#Region "メンバー変数定義"
	Private state As ServiceLoadState = ServiceLoadState.BeforeLoad	'読込状態
	Private loadedCount As Integer = 0								'読込件数
	Private importedCount As Integer = 0							'登録件数
#End Region

#Region "メンバー変数初期化メソッド"
	Public Sub Initialize()
		Me.state = ServiceLoadState.BeforeLoad
		Me.loadedCount = 0
		Me.importedCount = 0
	End Sub
#End Region

#Region "メンバー変数getメソッド"
	Public Function GetLoadState() As ServiceLoadState
		Return state
	End Function
	Public Function GetLoadedCount() As Integer
		Return loadedCount
	End Function
	Public Function GetImportedCount() As Integer
		Return importedCount
	End Function
#End Region

#Region "メンバー変数setメソッド"
	Public Sub SetLoadState(ByVal state As ServiceLoadState)
		Me.state = state
	End Sub
	Public Sub SetLoadedCount(ByVal count As Integer)
		Me.loadedCount = count
	End Sub
	Public Sub SetImportedCount(ByVal count As Integer)
		Me.importedCount = count
	End Sub
#End Region

End Class
End Namespace
