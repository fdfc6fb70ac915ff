''' <summary>
''' MDB更新の状態を表す列挙型.
''' </summary>
''' <remarks>
''' MaintenanceManager.UpdateMDBが更新結果(MDBUpdateResult)に設定します。
''' </remarks>
Public Enum MDBUpdateState
    ''' <summary>更新対象なし(初期状態)</summary>
    UPDATE_NO
    ''' <summary>更新実行中</summary>
    UPDATED
    ''' <summary>更新完了</summary>
    UPDATE_COMPLETE
    ''' <summary>ロールバック済み</summary>
    ROLLBACKED
End Enum
