''' <summary>
''' 緊急時施設療養情報（合計と明細）を管理するインターフェース
''' </summary>
Public Interface IRecuperationEmergencyInvoice
    ''' <summary>合計情報を設定する</summary>
    Sub SetRecuperationEmergency(ByVal recuperation As RecuperationEmergency)
    ''' <summary>合計情報を返す</summary>
    Function GetRecuperationEmergency() As RecuperationEmergency
    ''' <summary>合計情報を初期化する</summary>
    Sub RemoveRecuperationEmergency()
    ''' <summary>明細を追加し、その明細レコード順番号を返す</summary>
    Function AddDetail(ByVal detail As RecuperationEmergencyDetail) As Short
    ''' <summary>明細を更新する</summary>
    Sub UpdateDetail(ByVal detail As RecuperationEmergencyDetail)
    ''' <summary>明細を削除する</summary>
    Sub RemoveDetail(ByVal detail As RecuperationEmergencyDetail)
    ''' <summary>明細レコード順番号の明細を返す</summary>
    Function GetDetail(ByVal pageNo As Short) As RecuperationEmergencyDetail
    ''' <summary>明細一覧を返す</summary>
    Function GetDetailList() As IList
    ''' <summary>往診日数の合計を返す</summary>
    Function GetTotalHouseCallDays() As Integer
    ''' <summary>通院日数の合計を返す</summary>
    Function GetTotalHospitalDays() As Integer
    ''' <summary>合計情報と明細を全て削除する</summary>
    Sub Remove()
    ''' <summary>合計の単位数を集計情報の出来高欄に設定する</summary>
    Sub SetRecuperationToTotalInfo(ByVal total As TotalInfo)
End Interface
