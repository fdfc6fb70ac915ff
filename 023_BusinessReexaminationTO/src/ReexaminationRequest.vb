Imports Business.ControlMaster
Imports Business.ControlMaster.TO
Namespace Global.Solratra.Zalvaria.Jigyosyo.Business.Reexamination.TO

''' <summary>
''' 再審査依頼共通転送オブジェクト
''' </summary>
''' <remarks></remarks>
Public Class ReexaminationRequest

    ''' <summary>
    ''' 返戻連番
    ''' </summary>
    ''' <remarks></remarks>
    Private invoiceYmmSeqNo As Integer

    ''' <summary>
    ''' 再審査依頼対象の返戻情報
    ''' </summary>
    ''' <remarks></remarks>
    Private notificationDetail As UnitageNotificationDetail

    ''' <summary>
    ''' 減点後点数
    ''' </summary>
    ''' <remarks></remarks>
    Private requestUnitage As Integer = Nothing

    ''' <summary>
    ''' 再審査依頼対象項目
    ''' </summary>
    ''' <remarks></remarks>
    Private requestTargetItem As String = ""

    ''' <summary>
    ''' 再審査依頼理由
    ''' </summary>
    ''' <remarks></remarks>
    Private requestReason As String = ""

    ''' <summary>
    ''' 再審査依頼データ
    ''' </summary>
    ''' <remarks></remarks>
    Private reexaminationCSVData As String = ""

    ''' <summary>
    ''' 依頼者コード
    ''' </summary>
    ''' <remarks></remarks>
    Private ReadOnly requesterCode As String = "1"

    ''' <summary>
    ''' 依頼年月日
    ''' </summary>
    ''' <remarks></remarks>
    Private requestYMD As String = ""

    ''' <summary>
    ''' 再審査依頼項目の様式番号
    ''' </summary>
    ''' <remarks></remarks>
    Private styleNo As String = ""

#Region "ゲッター"

    ''' <summary>
    ''' 返戻連番を取得します。
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function GetInvoiceYmmSeqNo() As Integer
        Return invoiceYmmSeqNo
    End Function

    ''' <summary>
    ''' 通知操作対象の返戻情報を取得します。
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function GetUnitageNotificationDetail() As UnitageNotificationDetail
        Return notificationDetail
    End Function

    ''' <summary>
    ''' 減点後点数を取得します。
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function GetRequestUnitage() As Integer
        ' Returns 0 when SetRequestUnitage was never called.
        Return requestUnitage
    End Function

    ''' <summary>
    ''' 再審査依頼対象項目を取得します。
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function GetRequestTargetItem() As String
        Return requestTargetItem
    End Function

    ''' <summary>
    ''' 再審査依頼理由を取得します。
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function GetRequestReason() As String
        Return requestReason
    End Function

    ''' <summary>
    ''' 再審査依頼データを取得します。
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function GetCSVData(ByVal claimMonth As String) As String

        ' The notification detail must be set before this call. If it is Nothing, the service
        ' month lookup below throws a NullReferenceException.
        Dim detail As UnitageNotificationDetail _
            = Me.GetUnitageNotificationDetail
        Dim fileBuilder As New System.Text.StringBuilder
        ' The ID code comes from the style number and the detail's service month, so
        ' SetStyleNo must be called first. The same style number can give a different ID in a
        ' different month.
        Dim identificationNo As String = _
            Util.CSVUtil.ToCSV(IdentificationNoMaster.GetInstance.GetIdentificationNoFromStyleNo(GetStyleNo, detail.GetServiceYM).GetNo)

        'CSVデータ作成
        SetRequestYMD(claimMonth + "01")
        ' The append order is the column order of the output line. Moving, adding or dropping
        ' a field shifts every later column.
        fileBuilder.Append(identificationNo) 'IDコード
        ' The request date is overwritten on each call with claimMonth followed by "01". A
        ' "YYYYMM" month becomes "YYYYMM01", so an earlier SetRequestYMD has no effect on the
        ' output.
        fileBuilder.Append(Util.CSVUtil.ToCSV(GetRequestYMD)) '依頼年月日
        ' Always "1", because the field is ReadOnly and has no setter.
        fileBuilder.Append(Util.CSVUtil.ToCSV(GetRequesterCode)) '依頼者コード
        fileBuilder.Append(Util.CSVUtil.ToCSV(detail.GetOfficeNo)) '保険者等番号
        fileBuilder.Append(Util.CSVUtil.ToCSV(detail.GetInsuranceNo)) '被保険者証等番号
        fileBuilder.Append(Util.CSVUtil.ToCSV(detail.GetInsuredNo)) '被保険者番号
        fileBuilder.Append(Util.CSVUtil.ToCSV(detail.GetServiceYM)) '発生年月
        fileBuilder.Append(Util.CSVUtil.ToCSV(detail.GetServiceKindCode)) '保険・公費種別
        fileBuilder.Append(Util.CSVUtil.ToCSV(detail.GetServiceItemCode)) '診療項目コード
        ' The unitage is an Integer initialised to Nothing, so an unset value is written as 0
        ' through ToCSVZero.
        fileBuilder.Append(Util.CSVUtil.ToCSVZero(GetRequestUnitage)) '請求単位
        ' The target item and the reason are joined with no separator into one field. ToEndCSV
        ' is used because this field closes the line.
        fileBuilder.Append(Util.CSVUtil.ToEndCSV(GetRequestTargetItem + GetRequestReason)) '再審査依頼文字情報

        Return fileBuilder.ToString
    End Function

    ''' <summary>
    ''' 依頼者コードを取得します。
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function GetRequesterCode() As String
        Return requesterCode
    End Function

    ''' <summary>
    ''' 依頼年月日を取得します。
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function GetRequestYMD() As String
        Return requestYMD
    End Function

    ''' <summary>
    ''' 様式番号を取得します。
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function GetStyleNo() As String
        Return _
            Me.styleNo
    End Function

#End Region

#Region "セッター"

    ''' <summary>
    ''' 返戻連番を設定します。
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub SetInvoiceYmmSeqNo(ByVal invoiceYmmSeqNo As Integer)
        Me.invoiceYmmSeqNo = invoiceYmmSeqNo
    End Sub

    ''' <summary>
    ''' 通知操作対象の返戻情報を設定します。
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub SetUnitageNotificationDetail(ByVal notificationDetail As UnitageNotificationDetail)
        Me.notificationDetail = notificationDetail
    End Sub

    ''' <summary>
    ''' 減点後点数を設定します。
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub SetRequestUnitage(ByVal requestUnitage As Integer)
        Me.requestUnitage = requestUnitage
    End Sub

    ''' <summary>
    ''' 再審査依頼対象項目を設定します。
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub SetRequestTargetItem(ByVal requestTargetItem As String)
        Me.requestTargetItem = requestTargetItem
    End Sub

    ''' <summary>
    ''' 再審査依頼理由を設定します。
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub SetRequestReason(ByVal requestReason As String)
        Me.requestReason = requestReason
    End Sub

    ''' <summary>
    ''' 様式番号を設定します。
    ''' </summary>
    ''' <param name="styleNo">様式番号</param>
    ''' <remarks></remarks>
    Public Sub SetStyleNo(ByVal styleNo As String)
        Me.styleNo = styleNo
    End Sub

    ''' <summary>
    ''' 依頼年月日を設定します。
    ''' </summary>
    ''' <param name="requestYMD">依頼年月日</param>
    ''' <remarks></remarks>
    Public Sub SetRequestYMD(ByVal requestYMD As String)
        ' GetCSVData calls this itself, so a value set from outside only lasts until the next
        ' GetCSVData call.
        Me.requestYMD = requestYMD
    End Sub

#End Region

End Class
End Namespace
