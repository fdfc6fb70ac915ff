Imports System.Text
Imports Solratra.Zalvaria.Jigyosyo.Business.Master.TO
Imports Solratra.Zalvaria.Jigyosyo.Util

''' <summary>
''' 特定診療費情報の明細クラス（識別番号・傷病名・単位数・回数・公費対象回数と単位数・摘要）
''' </summary>
Public Class SpecificConsultation

#Region "フィールド"
    ''' <summary>明細レコード順番号</summary>
    Private seqNo As Short = 0
    ''' <summary>識別番号（特定診療費マスタ）</summary>
    Private identificationNo As String = String.Empty
    ''' <summary>傷病名</summary>
    Private woundName As String = String.Empty
    ''' <summary>特定診療費マスタ</summary>
    Private medicalCare As MedicalCare = Nothing
    ''' <summary>単位数</summary>
    Private unitage As Integer = 0
    ''' <summary>回数</summary>
    Private serviceCount As Short = 0
    ''' <summary>サービス単位数</summary>
    Private serviceUnitage As Long = 0
    ''' <summary>摘要</summary>
    Private recapitulation As String = String.Empty
    ''' <summary>公費（1～3）の対象回数</summary>
    Private publicExpenseCount(DetailInfo.PublicExpenseMaxCount) As Short
    ''' <summary>公費（1～3）の対象サービス単位数</summary>
    Private publicExpenseServiceUnitage(DetailInfo.PublicExpenseMaxCount) As Long
#End Region

#Region "参照メソッド"
    ''' <summary>
    ''' 明細レコード順番号を返す
    ''' </summary>
    Public Function GetSeqNo() As Short
        ' Assigned by SpecificConsultationInvoice on add and after a removal; it is not part of
        ' the CSV row.
        Return seqNo
    End Function

    ''' <summary>
    ''' 識別番号（特定診療費マスタ）を返す
    ''' </summary>
    Public Function GetIdentificationNo() As String
        Return identificationNo
    End Function

    ''' <summary>
    ''' 傷病名を返す
    ''' </summary>
    Public Function GetWoundName() As String
        Return woundName
    End Function

    ''' <summary>
    ''' 特定診療費マスタを返す
    ''' </summary>
    Public Function GetMedicalCare() As MedicalCare
        ' The master reference is not written to the CSV; only identificationNo is.
        Return medicalCare
    End Function

    ''' <summary>
    ''' 単位数を返す
    ''' </summary>
    Public Function GetUnitage() As Integer
        Return unitage
    End Function

    ''' <summary>
    ''' 回数を返す
    ''' </summary>
    Public Function GetServiceCount() As Short
        Return serviceCount
    End Function

    ''' <summary>
    ''' サービス単位数を返す
    ''' </summary>
    Public Function GetServiceUnitage() As Long
        ' Not derived from unitage and serviceCount here. Unitage 30 with count 2 still returns 0
        ' until SetServiceUnitage is called.
        Return serviceUnitage
    End Function

    ''' <summary>
    ''' 摘要を返す
    ''' </summary>
    Public Function GetRecapitulation() As String
        Return recapitulation
    End Function

    ''' <summary>
    ''' 公費（1～3）の対象回数を返す
    ''' </summary>
    Public Function GetPublicExpenseCount(ByVal no As Short) As Short
        ' The arrays are declared with upper bound PublicExpenseMaxCount, so valid indexes run
        ' from 0 to that bound. Slot 0 is never written by this code, and indexes outside the
        ' range throw IndexOutOfRangeException.
        Return publicExpenseCount(no)
    End Function

    ''' <summary>
    ''' 公費（1～3）の対象サービス単位数を返す
    ''' </summary>
    Public Function GetPublicExpenseServiceUnitage(ByVal no As Short) As Long
        Return publicExpenseServiceUnitage(no)
    End Function

    ''' <summary>
    ''' 明細行のCSV項目を返す（合計欄は空欄）
    ''' </summary>
    Public Function GetCSVData() As String
        ' Four blank columns follow the item fields: three from the loop plus the closing
        ' ToEndCSV. They match the four total columns of the other overload while
        ' PublicExpenseMaxCount is 3, so every row has the same column count.
        Dim sb As New StringBuilder()
        sb.Append(GetCSVFields())
        For index As Integer = 1 To DetailInfo.PublicExpenseMaxCount
            sb.Append(CSVUtil.ToCSV(String.Empty))
        Next
        sb.Append(CSVUtil.ToEndCSV(String.Empty))
        Return sb.ToString()
    End Function

    ''' <summary>
    ''' 最後の明細行のCSV項目を返す（合計欄に保険・公費の単位数合計を付ける）
    ''' </summary>
    ''' <param name="totalServiceUnitage">保険分の単位数合計</param>
    ''' <param name="publicExpenseServiceUnitages">公費（1～3）の単位数合計（添字1～3）</param>
    Public Function GetCSVData(ByVal totalServiceUnitage As Long, ByVal publicExpenseServiceUnitages As Long()) As String
        ' Only the last row carries totals; the results of
        ' SpecificConsultationInvoice.GetTotalServiceUnitage and
        ' GetTotalPublicExpenseServiceUnitage(1..3) fit these parameters. The array needs indexes
        ' 1 to 3 and index 0 is ignored, so {0, 120, 0, 0} puts 120 in the first public column.
        Dim sb As New StringBuilder()
        sb.Append(GetCSVFields())
        sb.Append(CSVUtil.ToCSVSpace(totalServiceUnitage))
        sb.Append(CSVUtil.ToCSVSpace(publicExpenseServiceUnitages(1)))
        sb.Append(CSVUtil.ToCSVSpace(publicExpenseServiceUnitages(2)))
        sb.Append(CSVUtil.ToEndCSVSpace(publicExpenseServiceUnitages(3)))
        Return sb.ToString()
    End Function

    ''' <summary>
    ''' 明細行の項目をCSV項目で返す（最後もカンマで終わる）
    ''' </summary>
    Private Function GetCSVFields() As String
        ' Column order: identification number, wound name, unit count, times, public counts 1–3,
        ' service units, public units 1–3, summary. Slots 1–3 are hard-coded, so a
        ' PublicExpenseMaxCount below 3 throws here. Insurance values use the Zero variant and
        ' public ones the Space variant; keep each column's variant when changing the layout.
        Dim sb As New StringBuilder()
        sb.Append(CSVUtil.ToCSV(identificationNo))
        sb.Append(CSVUtil.ToCSV(woundName))
        sb.Append(CSVUtil.ToCSVZero(unitage))
        sb.Append(CSVUtil.ToCSVZero(serviceCount))
        sb.Append(CSVUtil.ToCSVSpace(publicExpenseCount(1)))
        sb.Append(CSVUtil.ToCSVSpace(publicExpenseCount(2)))
        sb.Append(CSVUtil.ToCSVSpace(publicExpenseCount(3)))
        sb.Append(CSVUtil.ToCSVZero(serviceUnitage))
        sb.Append(CSVUtil.ToCSVSpace(publicExpenseServiceUnitage(1)))
        sb.Append(CSVUtil.ToCSVSpace(publicExpenseServiceUnitage(2)))
        sb.Append(CSVUtil.ToCSVSpace(publicExpenseServiceUnitage(3)))
        sb.Append(CSVUtil.ToCSV(recapitulation))
        Return sb.ToString()
    End Function

#End Region

#Region "設定メソッド"
    ''' <summary>
    ''' SpecificConsultationInvoice overwrites this on add and on remove, so a value set by hand
    ''' matters only for lookups before those calls.
    ''' </summary>
    Public Sub SetSeqNo(ByVal seqNo As Short)
        Me.seqNo = seqNo
    End Sub

    Public Sub SetIdentificationNo(ByVal identificationNo As String)
        Me.identificationNo = identificationNo
    End Sub

    Public Sub SetWoundName(ByVal woundName As String)
        Me.woundName = woundName
    End Sub

    Public Sub SetMedicalCare(ByVal medicalCare As MedicalCare)
        Me.medicalCare = medicalCare
    End Sub

    Public Sub SetUnitage(ByVal unitage As Integer)
        Me.unitage = unitage
    End Sub

    Public Sub SetServiceCount(ByVal serviceCount As Short)
        Me.serviceCount = serviceCount
    End Sub

    Public Sub SetServiceUnitage(ByVal serviceUnitage As Long)
        Me.serviceUnitage = serviceUnitage
    End Sub

    Public Sub SetRecapitulation(ByVal recapitulation As String)
        Me.recapitulation = recapitulation
    End Sub

    ''' <summary>
    ''' Value comes first, slot second. UpdatePublicExpenseConsultation overwrites both public
    ''' arrays from serviceCount and serviceUnitage.
    ''' </summary>
    Public Sub SetPublicExpenseCount(ByVal value As Short, ByVal no As Short)
        publicExpenseCount(no) = value
    End Sub

    Public Sub SetPublicExpenseServiceUnitage(ByVal value As Long, ByVal no As Short)
        publicExpenseServiceUnitage(no) = value
    End Sub

#End Region

End Class
