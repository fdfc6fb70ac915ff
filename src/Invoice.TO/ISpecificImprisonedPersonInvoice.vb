''' <summary>
''' 特定入所者介護サービス費情報（明細と合計）を管理するインターフェース
''' </summary>
Public Interface ISpecificImprisonedPersonInvoice
    ''' <summary>日数の上限をチェックして明細を追加する</summary>
    Sub AddImprisonedPersonDetail(ByVal detail As SpecificImprisonedPersonDetail, ByVal maxDays As Short)
    ''' <summary>チェックせずに明細を追加する</summary>
    Sub AddNoCheckImprisonedPersonDetail(ByVal detail As SpecificImprisonedPersonDetail)
    ''' <summary>日数の上限をチェックして明細を更新する</summary>
    Sub UpdateImprisonedPersonDetail(ByVal detail As SpecificImprisonedPersonDetail, ByVal maxDays As Short)
    ''' <summary>明細を削除する</summary>
    Sub RemoveImprisonedPersonDetail(ByVal detail As SpecificImprisonedPersonDetail)
    ''' <summary>明細と合計を全て削除する</summary>
    Sub RemoveAllImprisonedPerson()
    ''' <summary>レコード順番号の明細を返す</summary>
    Function GetImprisonedPersonDetail(ByVal recordSeqNo As Short) As SpecificImprisonedPersonDetail
    ''' <summary>明細一覧を返す</summary>
    Function GetImprisonedPersonDetailList() As IList
    ''' <summary>明細の日数をチェックする</summary>
    ''' <param name="foodDays">食費の明細の上限日数</param>
    ''' <param name="roomDays">居住費の明細の上限日数</param>
    Sub CheckImprisonedPersonDetail(ByVal foodDays As Short, ByVal roomDays As Short)
    ''' <summary>明細から合計を計算して返す</summary>
    Function CalcImprisonedPerson() As SpecificImprisonedPerson
    ''' <summary>合計を返す</summary>
    Function GetImprisonedPerson() As SpecificImprisonedPerson
    ''' <summary>合計を設定する</summary>
    Sub SetImprisonedPerson(ByVal imprisonedPerson As SpecificImprisonedPerson)
End Interface
