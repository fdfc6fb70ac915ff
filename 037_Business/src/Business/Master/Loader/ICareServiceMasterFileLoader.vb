Namespace Business.Master.Loader

    ''' <summary>
    ''' 介護サービスマスタファイルからデータを読み込み、ArrayList 返却するクラス
    ''' </summary>
    ''' <remarks></remarks>
    Public Interface ICareServiceMasterFileLoader

        ''' <summary>
        '''引数に指定されたマスタファイルからデータを読み込み、ArrayList 返却する 
        ''' </summary>
        ''' <param name="path">マスタファイルパス</param>
        ''' <returns>データ</returns>
        ''' <remarks></remarks>
        Function Load(ByVal path As String) As IList

    End Interface

End Namespace
