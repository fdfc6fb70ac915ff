Namespace Business.Master.TO
    ''' <summary>
    ''' サービスのロード状態を表す列挙値
    ''' </summary>
    ''' <remarks></remarks>
    Public Enum ServiceLoadState

        ''' <summary>ロード前</summary>
        BeforeLoad = 0

        ''' <summary>ロード中</summary>
        Loading = 1

        ''' <summary>インポート中</summary>
        Importing = 2

        ''' <summary>ロード/インポート正常終了</summary>
        Complete = 3

        ''' <summary>ロード/インポート異常終了</summary>
        Failer = 9

    End Enum
End Namespace
