Imports System.Text
Imports Solratra.Zalvaria.Jigyosyo.Util

''' <summary>
''' 緊急時施設療養・所定疾患施設療養費情報の明細クラス
''' </summary>
''' <remarks>明細は摘要を20行まで持つ。</remarks>
Public Class RecuperationEmergencySyoteiDetail

#Region "フィールド"
    ''' <summary>明細レコード順番号</summary>
    Private seqNo As Short = 0
    ''' <summary>往診日数</summary>
    Private houseCallDays As Short = 0
    ''' <summary>往診医療機関名</summary>
    Private houseCallMedicalInstitutionName As String = String.Empty
    ''' <summary>通院日数</summary>
    Private hospitalDays As Short = 0
    ''' <summary>通院医療機関名</summary>
    Private medicalInstitutionHospitalName As String = String.Empty
    ''' <summary>緊急時傷病名（1～3）</summary>
    Private woundName(3) As String
    ''' <summary>緊急時治療開始年月日（1～3）</summary>
    Private startDate(3) As String
    ''' <summary>所定疾患施設療養費の傷病名（1～3）</summary>
    Private syoteiWoundName(3) As String
    ''' <summary>所定疾患施設療養費の治療開始年月日（1～3）</summary>
    Private syoteiStartDate(3) As String
    ''' <summary>摘要（1～20）</summary>
    Private recapitulation(20) As String
#End Region

#Region "コンストラクタ"
    ''' <summary>
    ''' Fills every slot with String.Empty, including the unused index 0, so GetCSVFields never sees
    ''' Nothing unless a setter stores it later. One loop runs 0 to 20 for the summary lines, and
    ''' the no &lt;= 3 guard keeps it inside the four 3-bound name and date arrays.
    ''' </summary>
    Public Sub New()
        For no As Integer = 0 To 20
            recapitulation(no) = String.Empty
            If no <= 3 Then
                woundName(no) = String.Empty
                startDate(no) = String.Empty
                syoteiWoundName(no) = String.Empty
                syoteiStartDate(no) = String.Empty
            End If
        Next
    End Sub
#End Region

#Region "参照メソッド"
    ''' <summary>
    ''' 明細レコード順番号を返す
    ''' </summary>
    Public Function GetSeqNo() As Short
        Return seqNo
    End Function

    ''' <summary>
    ''' 往診日数を返す
    ''' </summary>
    Public Function GetHouseCallDays() As Short
        Return houseCallDays
    End Function

    ''' <summary>
    ''' 往診医療機関名を返す
    ''' </summary>
    Public Function GetHouseCallMedicalInstitutionName() As String
        Return houseCallMedicalInstitutionName
    End Function

    ''' <summary>
    ''' 通院日数を返す
    ''' </summary>
    Public Function GetHospitalDays() As Short
        Return hospitalDays
    End Function

    ''' <summary>
    ''' 通院医療機関名を返す
    ''' </summary>
    Public Function GetMedicalInstitutionHospitalName() As String
        Return medicalInstitutionHospitalName
    End Function

    ''' <summary>
    ''' 緊急時傷病名（1～3）を返す
    ''' </summary>
    Public Function GetWoundName(ByVal no As Short) As String
        ' no is 1 to 3 for values written to CSV; 0 is a valid index but is never output, and
        ' anything above 3 throws IndexOutOfRangeException.
        Return woundName(no)
    End Function

    ''' <summary>
    ''' 緊急時治療開始年月日（1～3）を返す
    ''' </summary>
    Public Function GetStartDate(ByVal no As Short) As String
        Return startDate(no)
    End Function

    ''' <summary>
    ''' 所定疾患施設療養費の傷病名（1～3）を返す
    ''' </summary>
    Public Function GetSyoteiWoundName(ByVal no As Short) As String
        ' Kept apart from woundName: emergency and syotei names and dates are stored and output
        ' independently, three of each.
        Return syoteiWoundName(no)
    End Function

    ''' <summary>
    ''' 所定疾患施設療養費の治療開始年月日（1～3）を返す
    ''' </summary>
    Public Function GetSyoteiStartDate(ByVal no As Short) As String
        Return syoteiStartDate(no)
    End Function

    ''' <summary>
    ''' 摘要（1～20）を返す
    ''' </summary>
    Public Function GetRecapitulation(ByVal no As Short) As String
        Return recapitulation(no)
    End Function

    ''' <summary>
    ''' 明細行の項目（傷病名、治療開始年月日、往診・通院、摘要）をCSV項目で返す（最後もカンマで終わる）
    ''' </summary>
    Friend Function GetCSVFields() As String
        Dim sb As New StringBuilder()
        sb.Append(CSVUtil.ToCSV(woundName(1)))
        sb.Append(CSVUtil.ToCSV(woundName(2)))
        sb.Append(CSVUtil.ToCSV(woundName(3)))
        sb.Append(CSVUtil.ToCSV(startDate(1)))
        sb.Append(CSVUtil.ToCSV(startDate(2)))
        sb.Append(CSVUtil.ToCSV(startDate(3)))
        ' The syotei names and dates come right after the emergency ones and before the visit
        ' fields. These are six columns that RecuperationEmergencyDetail's layout does not have.
        sb.Append(CSVUtil.ToCSV(syoteiWoundName(1)))
        sb.Append(CSVUtil.ToCSV(syoteiWoundName(2)))
        sb.Append(CSVUtil.ToCSV(syoteiWoundName(3)))
        sb.Append(CSVUtil.ToCSV(syoteiStartDate(1)))
        sb.Append(CSVUtil.ToCSV(syoteiStartDate(2)))
        sb.Append(CSVUtil.ToCSV(syoteiStartDate(3)))
        ' Day counts go through ToCSVSpace while names and dates go through ToCSV, the same split
        ' used for the numeric totals.
        sb.Append(CSVUtil.ToCSVSpace(houseCallDays))
        sb.Append(CSVUtil.ToCSV(houseCallMedicalInstitutionName))
        sb.Append(CSVUtil.ToCSVSpace(hospitalDays))
        sb.Append(CSVUtil.ToCSV(medicalInstitutionHospitalName))
        For no As Short = 1 To 20
            sb.Append(CSVUtil.ToCSV(recapitulation(no)))
        Next
        Return sb.ToString()
    End Function

    ''' <summary>
    ''' 明細行のCSV項目を返す（合計欄は空欄）
    ''' </summary>
    Public Function GetCSVData() As String
        ' Used for rows that carry no totals. The 17 blank fields come from
        ' RecuperationEmergencySyotei, so every row is as wide as the one that carries totals.
        Return GetCSVFields() & RecuperationEmergencySyotei.GetBlankTotalCSV()
    End Function

#End Region

#Region "設定メソッド"
    ''' <summary>
    ''' Nothing in this class keeps the numbers unique or contiguous; that is left to whatever holds
    ''' the list of details.
    ''' </summary>
    Public Sub SetSeqNo(ByVal seqNo As Short)
        Me.seqNo = seqNo
    End Sub

    Public Sub SetHouseCallDays(ByVal houseCallDays As Short)
        Me.houseCallDays = houseCallDays
    End Sub

    Public Sub SetHouseCallMedicalInstitutionName(ByVal houseCallMedicalInstitutionName As String)
        Me.houseCallMedicalInstitutionName = houseCallMedicalInstitutionName
    End Sub

    Public Sub SetHospitalDays(ByVal hospitalDays As Short)
        Me.hospitalDays = hospitalDays
    End Sub

    Public Sub SetMedicalInstitutionHospitalName(ByVal medicalInstitutionHospitalName As String)
        Me.medicalInstitutionHospitalName = medicalInstitutionHospitalName
    End Sub

    Public Sub SetWoundName(ByVal value As String, ByVal no As Short)
        woundName(no) = value
    End Sub

    Public Sub SetStartDate(ByVal value As String, ByVal no As Short)
        startDate(no) = value
    End Sub

    ''' <summary>
    ''' Takes the value then an index of 1 to 3, like SetWoundName; an index above 3 throws.
    ''' </summary>
    Public Sub SetSyoteiWoundName(ByVal value As String, ByVal no As Short)
        syoteiWoundName(no) = value
    End Sub

    Public Sub SetSyoteiStartDate(ByVal value As String, ByVal no As Short)
        syoteiStartDate(no) = value
    End Sub

    ''' <summary>
    ''' no is 1 to 20 for lines that reach CSV; index 0 is accepted but never output.
    ''' </summary>
    Public Sub SetRecapitulation(ByVal value As String, ByVal no As Short)
        recapitulation(no) = value
    End Sub

#End Region

End Class
