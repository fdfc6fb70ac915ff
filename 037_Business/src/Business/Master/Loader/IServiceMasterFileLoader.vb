Imports Business.Master.TO
Imports Business.Master.Validater

Namespace Business.Master.Loader

    ''' <summary>
    ''' サービスマスタファイルからデータを読み込み、ArrayList 返却するクラス
    ''' </summary>
    ''' <remarks></remarks>
    Public Interface IServiceMasterFileLoader

        ''' <summary>
        '''引数に指定されたマスタファイルからデータを読み込み、ArrayList 返却する 
        ''' </summary>
        ''' <param name="path">マスタファイルパス</param>
        ''' <returns>データ</returns>
        ''' <remarks></remarks>
        Function Load(ByVal path As String) As IList

        ''' <summary>
        ''' 取込ファイルに存在している保険証情報を取得する。（重複なし）
        ''' </summary>
        ''' <param name="filePath">取込ファイルパス</param>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Function GetImportHokenNo(ByVal filePath As String) As System.Collections.IList

        ''' <summary>
        ''' 取り込み不可フラグを更新する。
        ''' </summary>
        ''' <remarks></remarks>
        Sub ChangeShikyuFlag()

        ''' <summary>
        ''' getErrorArray()
        ''' </summary>
        ''' <returns>String[Integer]</returns>
        ''' <remarks></remarks>
        Function getErrorArray() As String()

    End Interface

End Namespace
