''' <summary>
''' アーカイバを生成するファクトリクラス
''' </summary>
''' <remarks>
''' バックアップ・リストア・最適化前のバックアップ(MaintenanceManager)が使います。
''' </remarks>
Public Class ArchiverFactory

    Private Sub New()
    End Sub

    ''' <summary>
    ''' LZH形式のアーカイバを取得する
    ''' </summary>
    ''' <returns>LZHアーカイバ</returns>
    Public Shared Function GetLzhArchiver() As LzhArchiver
        Return New LzhArchiver()
    End Function

End Class
