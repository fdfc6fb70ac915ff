''' <summary>
''' 特定診療費情報（明細と合計）を管理するインターフェース
''' </summary>
Public Interface ISpecificConsultationInvoice
    ''' <summary>レコード種別コードを返す</summary>
    Function GetRecordKindCode() As String
    ''' <summary>明細を追加し、その明細レコード順番号を返す</summary>
    Function AddConsultation(ByVal specific As SpecificConsultation) As Short
    ''' <summary>明細を更新する</summary>
    Sub UpdateConsultation(ByVal specific As SpecificConsultation)
    ''' <summary>明細を削除する</summary>
    Sub RemoveConsultation(ByVal specific As SpecificConsultation)
    ''' <summary>明細を全て削除する</summary>
    Sub RemoveAll()
    ''' <summary>明細レコード順番号の明細を返す</summary>
    Function GetSpecificConsultation(ByVal seqNo As Short) As SpecificConsultation
    ''' <summary>明細一覧を返す</summary>
    Function GetSpecificConsultationList() As IList
    ''' <summary>傷病名の一覧を返す</summary>
    Function GetWoundNameList() As IList
    ''' <summary>保険分のサービス単位数合計を返す</summary>
    Function GetTotalServiceUnitage() As Long
    ''' <summary>公費（1～3）のサービス単位数合計を返す</summary>
    Function GetTotalPublicExpenseServiceUnitage(ByVal no As Short) As Long
    ''' <summary>基本情報の公費に合わせて明細の公費欄を更新する</summary>
    Sub UpdatePublicExpenseConsultation(ByVal basic As BasicInfo)
    ''' <summary>合計の単位数を集計情報の出来高欄に設定する</summary>
    Sub SetConsultationToTotalInfo(ByVal total As TotalInfo)
End Interface
