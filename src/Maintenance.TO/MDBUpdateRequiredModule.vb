''' <summary>
''' MDB更新後のアプリケーション実行に必要なモジュールを表すTOクラス.
''' </summary>
''' <remarks>
''' 対象テーブルリストファイルの required-modules 要素(module-name, module-version)1件分です。
''' </remarks>
Public Class MDBUpdateRequiredModule

    ''' <summary>モジュール名(アプリケーションフォルダからの相対パス)</summary>
    Private moduleName As String
    ''' <summary>必要なモジュールバージョン</summary>
    Private moduleVersion As String

#Region "コンストラクタ"

    ''' <summary>
    ''' コンストラクタ
    ''' </summary>
    ''' <param name="moduleName">モジュール名</param>
    ''' <param name="moduleVersion">モジュールバージョン</param>
    Public Sub New(ByVal moduleName As String, ByVal moduleVersion As String)
        Me.moduleName = moduleName
        Me.moduleVersion = moduleVersion
    End Sub

#End Region

#Region "取得メソッド"

    Public Function GetModuleName() As String
        Return Me.moduleName
    End Function

    Public Function GetModuleVersion() As String
        Return Me.moduleVersion
    End Function

#End Region

End Class
