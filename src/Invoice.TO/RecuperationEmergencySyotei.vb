Imports System.Text
Imports Solratra.Zalvaria.Jigyosyo.Util

''' <summary>
''' 緊急時施設療養・所定疾患施設療養費情報クラス
''' </summary>
''' <remarks>明細（RecuperationEmergencySyoteiDetail）の合計と、緊急時治療管理・リハビリテーション等の単位数を保持する。</remarks>
Public Class RecuperationEmergencySyotei

#Region "フィールド"
    ''' <summary>緊急時治療管理の単位数</summary>
    Private treatmentEmergencyUnits As Short = 0
    ''' <summary>緊急時治療管理の日数</summary>
    Private treatmentEmergencyDays As Short = 0
    ''' <summary>緊急時治療管理の小計</summary>
    Private treatmentEmergencySubTotal As Long = 0
    ''' <summary>所定疾患施設療養費の単位数</summary>
    Private treatmentEmergencySyoteiUnits As Short = 0
    ''' <summary>所定疾患施設療養費の日数</summary>
    Private treatmentEmergencySyoteiDays As Short = 0
    ''' <summary>所定疾患施設療養費の小計</summary>
    Private treatmentEmergencySyoteiSubTotal As Long = 0
    ''' <summary>リハビリテーション点数</summary>
    Private rehabilitationUnits As Long = 0
    ''' <summary>処置点数</summary>
    Private treatmentUnits As Long = 0
    ''' <summary>手術点数</summary>
    Private operationUnits As Long = 0
    ''' <summary>麻酔点数</summary>
    Private anesthetizingUnits As Long = 0
    ''' <summary>放射線治療点数</summary>
    Private radiationTherapyUnits As Long = 0
    ''' <summary>緊急時施設療養費の合計単位数</summary>
    Private treatmentEmergencyTotal As Long = 0
    ''' <summary>公費（1～3）の対象単位数</summary>
    Private publicExpenseServiceUnits(DetailInfo.PublicExpenseMaxCount) As Long
#End Region

#Region "参照メソッド"
    ''' <summary>
    ''' 緊急時治療管理の単位数を返す
    ''' </summary>
    Public Function GetTreatmentEmergencyUnits() As Short
        Return treatmentEmergencyUnits
    End Function

    ''' <summary>
    ''' 緊急時治療管理の日数を返す
    ''' </summary>
    Public Function GetTreatmentEmergencyDays() As Short
        Return treatmentEmergencyDays
    End Function

    ''' <summary>
    ''' 緊急時治療管理の小計を返す
    ''' </summary>
    Public Function GetTreatmentEmergencySubTotal() As Long
        Return treatmentEmergencySubTotal
    End Function

    ''' <summary>
    ''' 所定疾患施設療養費の単位数を返す
    ''' </summary>
    Public Function GetTreatmentEmergencySyoteiUnits() As Short
        ' Short like treatmentEmergencyUnits. The subtotal is held separately as Long and is not
        ' derived from units and days here.
        Return treatmentEmergencySyoteiUnits
    End Function

    ''' <summary>
    ''' 所定疾患施設療養費の日数を返す
    ''' </summary>
    Public Function GetTreatmentEmergencySyoteiDays() As Short
        Return treatmentEmergencySyoteiDays
    End Function

    ''' <summary>
    ''' 所定疾患施設療養費の小計を返す
    ''' </summary>
    Public Function GetTreatmentEmergencySyoteiSubTotal() As Long
        ' Returned as stored; this class does no arithmetic on its fields, so nothing checks this
        ' value against the units and days.
        Return treatmentEmergencySyoteiSubTotal
    End Function

    ''' <summary>
    ''' リハビリテーション点数を返す
    ''' </summary>
    Public Function GetRehabilitationUnits() As Long
        Return rehabilitationUnits
    End Function

    ''' <summary>
    ''' 処置点数を返す
    ''' </summary>
    Public Function GetTreatmentUnits() As Long
        Return treatmentUnits
    End Function

    ''' <summary>
    ''' 手術点数を返す
    ''' </summary>
    Public Function GetOperationUnits() As Long
        Return operationUnits
    End Function

    ''' <summary>
    ''' 麻酔点数を返す
    ''' </summary>
    Public Function GetAnesthetizingUnits() As Long
        Return anesthetizingUnits
    End Function

    ''' <summary>
    ''' 放射線治療点数を返す
    ''' </summary>
    Public Function GetRadiationTherapyUnits() As Long
        Return radiationTherapyUnits
    End Function

    ''' <summary>
    ''' 緊急時施設療養費の合計単位数を返す
    ''' </summary>
    Public Function GetTreatmentEmergencyTotal() As Long
        Return treatmentEmergencyTotal
    End Function

    ''' <summary>
    ''' 公費（1～3）の対象単位数を返す
    ''' </summary>
    Public Function GetPublicExpenseServiceUnits(ByVal no As Short) As Long
        ' no is the 1-based public expense number. The array has PublicExpenseMaxCount + 1 slots
        ' because a VB array bound is its upper index, so slot 0 exists but GetCSVData does not
        ' output it. A number above the bound throws IndexOutOfRangeException.
        Return publicExpenseServiceUnits(no)
    End Function

    ''' <summary>
    ''' レコード種別コードを返す
    ''' </summary>
    Public Function GetRecordKindCode() As String
        ' Fixed literal; RecuperationEmergency returns "03" instead, so this value alone tells the
        ' two classes' records apart.
        Return "18"
    End Function

    ''' <summary>
    ''' 最後の明細行のCSV項目を返す（明細の項目に往診・通院日数の合計と各単位数の合計を付ける）
    ''' </summary>
    ''' <param name="detail">最後の明細</param>
    ''' <param name="houseCallDaysTotal">往診日数の合計</param>
    ''' <param name="hospitalDaysTotal">通院日数の合計</param>
    Public Function GetCSVData(ByVal detail As RecuperationEmergencySyoteiDetail, ByVal houseCallDaysTotal As Integer, ByVal hospitalDaysTotal As Integer) As String
        ' Builds one row from the detail's 36 fields followed by 17 total fields. The totals are 2
        ' day totals, 3 emergency treatment values, 3 syotei values, 6 unit values and 3 public
        ' expense values. The day totals are passed in because this class keeps no list of
        ' details.
        Dim sb As New StringBuilder()
        sb.Append(detail.GetCSVFields())
        sb.Append(CSVUtil.ToCSVSpace(houseCallDaysTotal))
        sb.Append(CSVUtil.ToCSVSpace(hospitalDaysTotal))
        sb.Append(CSVUtil.ToCSVSpace(treatmentEmergencyUnits))
        sb.Append(CSVUtil.ToCSVSpace(treatmentEmergencyDays))
        sb.Append(CSVUtil.ToCSVSpace(treatmentEmergencySubTotal))
        ' The three syotei values sit between the emergency treatment values and the
        ' rehabilitation units. This position is what separates the layout from
        ' RecuperationEmergency.GetCSVData.
        sb.Append(CSVUtil.ToCSVSpace(treatmentEmergencySyoteiUnits))
        sb.Append(CSVUtil.ToCSVSpace(treatmentEmergencySyoteiDays))
        sb.Append(CSVUtil.ToCSVSpace(treatmentEmergencySyoteiSubTotal))
        sb.Append(CSVUtil.ToCSVSpace(rehabilitationUnits))
        sb.Append(CSVUtil.ToCSVSpace(treatmentUnits))
        sb.Append(CSVUtil.ToCSVSpace(operationUnits))
        sb.Append(CSVUtil.ToCSVSpace(anesthetizingUnits))
        sb.Append(CSVUtil.ToCSVSpace(radiationTherapyUnits))
        sb.Append(CSVUtil.ToCSVSpace(treatmentEmergencyTotal))
        ' Public expense slots 1 to 3 are read by fixed index, so the row always has three public
        ' expense columns whatever PublicExpenseMaxCount is. The array needs at least four slots
        ' or this line throws.
        sb.Append(CSVUtil.ToCSVSpace(publicExpenseServiceUnits(1)))
        sb.Append(CSVUtil.ToCSVSpace(publicExpenseServiceUnits(2)))
        ' Only this last field uses the End variant; all fields before it, including the detail's,
        ' use the non-End helpers.
        sb.Append(CSVUtil.ToEndCSVSpace(publicExpenseServiceUnits(3)))
        Return sb.ToString()
    End Function

    ''' <summary>
    ''' 最後以外の明細行に付ける空の合計欄（17項目）を返す
    ''' </summary>
    Friend Shared Function GetBlankTotalCSV() As String
        ' Must match the 17 total fields of GetCSVData: 16 plain fields plus one End field. That
        ' is three more than RecuperationEmergency.GetBlankTotalCSV because of the syotei units,
        ' days and subtotal. Changing either column list needs the other changed too.
        Dim sb As New StringBuilder()
        For index As Integer = 1 To 16
            sb.Append(CSVUtil.ToCSV(String.Empty))
        Next
        sb.Append(CSVUtil.ToEndCSV(String.Empty))
        Return sb.ToString()
    End Function

#End Region

#Region "設定メソッド"
    ''' <summary>
    ''' Stored as is; changing units or days does not update treatmentEmergencySubTotal or
    ''' treatmentEmergencyTotal.
    ''' </summary>
    Public Sub SetTreatmentEmergencyUnits(ByVal treatmentEmergencyUnits As Short)
        Me.treatmentEmergencyUnits = treatmentEmergencyUnits
    End Sub

    Public Sub SetTreatmentEmergencyDays(ByVal treatmentEmergencyDays As Short)
        Me.treatmentEmergencyDays = treatmentEmergencyDays
    End Sub

    Public Sub SetTreatmentEmergencySubTotal(ByVal treatmentEmergencySubTotal As Long)
        Me.treatmentEmergencySubTotal = treatmentEmergencySubTotal
    End Sub

    ''' <summary>
    ''' Likewise not linked to treatmentEmergencySyoteiSubTotal or treatmentEmergencyTotal; each
    ''' value is set separately.
    ''' </summary>
    Public Sub SetTreatmentEmergencySyoteiUnits(ByVal treatmentEmergencySyoteiUnits As Short)
        Me.treatmentEmergencySyoteiUnits = treatmentEmergencySyoteiUnits
    End Sub

    Public Sub SetTreatmentEmergencySyoteiDays(ByVal treatmentEmergencySyoteiDays As Short)
        Me.treatmentEmergencySyoteiDays = treatmentEmergencySyoteiDays
    End Sub

    Public Sub SetTreatmentEmergencySyoteiSubTotal(ByVal treatmentEmergencySyoteiSubTotal As Long)
        Me.treatmentEmergencySyoteiSubTotal = treatmentEmergencySyoteiSubTotal
    End Sub

    Public Sub SetRehabilitationUnits(ByVal rehabilitationUnits As Long)
        Me.rehabilitationUnits = rehabilitationUnits
    End Sub

    Public Sub SetTreatmentUnits(ByVal treatmentUnits As Long)
        Me.treatmentUnits = treatmentUnits
    End Sub

    Public Sub SetOperationUnits(ByVal operationUnits As Long)
        Me.operationUnits = operationUnits
    End Sub

    Public Sub SetAnesthetizingUnits(ByVal anesthetizingUnits As Long)
        Me.anesthetizingUnits = anesthetizingUnits
    End Sub

    Public Sub SetRadiationTherapyUnits(ByVal radiationTherapyUnits As Long)
        Me.radiationTherapyUnits = radiationTherapyUnits
    End Sub

    ''' <summary>
    ''' Nothing here adds the subtotals or unit fields into this total; the caller supplies it.
    ''' </summary>
    Public Sub SetTreatmentEmergencyTotal(ByVal treatmentEmergencyTotal As Long)
        Me.treatmentEmergencyTotal = treatmentEmergencyTotal
    End Sub

    ''' <summary>
    ''' Arguments are value then number, the number being the same 1-based public expense index the
    ''' getter takes.
    ''' </summary>
    Public Sub SetPublicExpenseServiceUnits(ByVal value As Long, ByVal no As Short)
        publicExpenseServiceUnits(no) = value
    End Sub

#End Region

End Class
