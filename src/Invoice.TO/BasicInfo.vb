Imports System.Text
Imports Solratra.Zalvaria.Jigyosyo.Business.ControlMaster
Imports Solratra.Zalvaria.Jigyosyo.Business.Ledger.MOffice
Imports Solratra.Zalvaria.Jigyosyo.Business.Ledger.MOffice.TO
Imports Solratra.Zalvaria.Jigyosyo.Business.Ledger.MUser.TO
Imports Solratra.Zalvaria.Jigyosyo.Util

''' <summary>
''' 請求明細書の基本情報クラス
''' </summary>
''' <remarks>
''' 事業所・利用者・サービス提供年月・様式番号をキーに、被保険者欄、公費欄、
''' 居宅サービス計画、開始／中止、入所（院）の各項目を保持する（T3KHN01 の１行）。
''' </remarks>
Public Class BasicInfo
    Implements ICloneable

#Region "フィールド"
    ''' <summary>
    ''' Both constructors set this from the ledger's login office, and no setter changes it.
    ''' GetOfficeNo and GetOfficeName read through it on every call.
    ''' </summary>
    Private office As Office
    ''' <summary>
    ''' Holds the object returned by user.Clone, not the caller's reference. The identity, name,
    ''' birth date and sex getters all delegate to it.
    ''' </summary>
    Private user As User
    ''' <summary>
    ''' A six-character year-month. GetFromStartEnd appends "01" to it and compares it with the
    ''' first six characters of the start and end dates, and GetCSVHeader writes it first.
    ''' </summary>
    Private serviceYmm As String = String.Empty
    Private invoiceYmmSeqNo As Integer = 0
    Private styleNo As String = String.Empty
    ''' <summary>
    ''' Both constructors replace this Nothing with a UserCareState, built from empty strings when
    ''' no state is known. The care-state getters therefore call through it without a null check.
    ''' </summary>
    Private careState As UserCareState = Nothing
    ''' <summary>
    ''' Stays 0 when the user is flagged by IsLifeInsurance or has no insurance for the month.
    ''' GetCSVData writes it with ToCSVZero.
    ''' </summary>
    Private insureBenefitRate As Short = 0
    ''' <summary>
    ''' The month-based constructor sets "1" or "2". The user-only constructor leaves it empty until
    ''' SetOldMeasure is called.
    ''' </summary>
    Private oldMeasure As String = String.Empty
    Private creationType As String = String.Empty
    Private supportOfficeNo As String = String.Empty
    Private startYmd As String = String.Empty
    Private endYmd As String = String.Empty
    ''' <summary>
    ''' Shares one CSV column with comingHospital, and GetCSVData chooses between them by styleNo.
    ''' </summary>
    Private discontinuaranceReason As String = String.Empty
    Private serviceDays As Short = 0
    Private hospitalizationYmd As String = String.Empty
    Private leavingHospitalYmd As String = String.Empty
    Private hospitalizationDays As Short = 0
    Private stayingOutOvernightDays As Short = 0
    Private leavingHospital As String = String.Empty
    Private comingHospital As String = String.Empty
    ''' <summary>公費一覧（公費１～３の順、BasicPublicExpense）</summary>
    Private publicExpenseList As ArrayList = New ArrayList
#End Region

#Region "コンストラクタ"
    ''' <summary>
    ''' コンストラクタ（保存済みの基本情報を読み込む場合）
    ''' </summary>
    ''' <param name="user">利用者</param>
    ''' <remarks>要介護状態は SetCareStateCode で設定される</remarks>
    Public Sub New(ByVal user As User)
        ' The office comes from the ledger's login office at the moment of creation, not from the
        ' caller.
        Me.office = OfficeLedger.GetInstance.GetLoginOffice()
        Me.user = DirectCast(user.Clone, User)
        ' An empty-date, empty-code placeholder, so the care-state getters return empty strings
        ' until SetCareStateCode replaces it. serviceYmm likewise stays empty until SetServiceYmm
        ' is called.
        Me.careState = New UserCareState("", "", "")
    End Sub

    ''' <summary>
    ''' コンストラクタ
    ''' </summary>
    ''' <param name="user">利用者</param>
    ''' <param name="serviceYmm">サービス提供年月</param>
    ''' <remarks>要介護状態はサービス提供月末時点のもの、保険給付率は提供月に有効な利用者保険のものとする</remarks>
    Public Sub New(ByVal user As User, ByVal serviceYmm As String)
        Me.serviceYmm = serviceYmm
        Me.office = OfficeLedger.GetInstance.GetLoginOffice()
        Me.user = DirectCast(user.Clone, User)
        'サービス提供月末時点の被保険者状態
        Me.careState = Me.user.GetUserCareStateByEndOfMonth(serviceYmm)
        ' GetUserCareStateByEndOfMonth can return Nothing. In that case this falls back to the
        ' same empty placeholder the other constructor uses.
        If Me.careState Is Nothing Then
            Me.careState = New UserCareState("", "", "")
        End If
        '保険給付率（生活保護単独の利用者は保険給付なし）
        If Not Me.user.IsLifeInsurance Then
            ' Only the first insurance returned for the month supplies the rate. An empty list
            ' leaves the rate at 0.
            Dim insurances As IList = Me.user.GetUserInsurances(serviceYmm)
            If insurances.Count > 0 Then
                Me.insureBenefitRate = DirectCast(insurances(0), UserInsurance).GetBenefitRate()
            End If
        End If
        '旧措置入所者特例コード（1:なし 2:あり）
        If Me.user.GetUserService() IsNot Nothing AndAlso Me.user.GetUserService().IsOldMeasure() Then
            ' "2" only when the user has a service record that reports IsOldMeasure. A missing
            ' service record counts as "1".
            Me.oldMeasure = "2"
        Else
            Me.oldMeasure = "1"
        End If
    End Sub
#End Region

#Region "参照メソッド"
    ''' <summary>
    ''' 事業所を返す
    ''' </summary>
    Public Function GetOffice() As Office
        Return office
    End Function

    ''' <summary>
    ''' 事業所番号を返す
    ''' </summary>
    Public Function GetOfficeNo() As String
        Return office.GetOfficeNo()
    End Function

    ''' <summary>
    ''' 事業所名を返す
    ''' </summary>
    Public Function GetOfficeName() As String
        Return office.GetOfficeName()
    End Function

    ''' <summary>
    ''' 利用者を返す
    ''' </summary>
    Public Function GetUser() As User
        Return user
    End Function

    ''' <summary>
    ''' 被保険者番号を返す
    ''' </summary>
    Public Function GetInsuredNo() As String
        Return user.GetInsuredNo()
    End Function

    ''' <summary>
    ''' 保険者番号を返す
    ''' </summary>
    Public Function GetInsuranceNo() As String
        Return user.GetInsuranceNo()
    End Function

    ''' <summary>
    ''' 氏名を返す
    ''' </summary>
    Public Function GetName() As String
        Return user.GetName()
    End Function

    ''' <summary>
    ''' 生年月日を返す
    ''' </summary>
    Public Function GetBirthDay() As String
        Return user.GetBirthDay()
    End Function

    ''' <summary>
    ''' 性別コードを返す（1:男 2:女）
    ''' </summary>
    Public Function GetSexCode() As String
        ' Every user for whom IsMan is False gets "2"; no third code is ever returned.
        If user.IsMan Then
            Return "1"
        End If
        Return "2"
    End Function

    ''' <summary>
    ''' 性別名を返す
    ''' </summary>
    Public Function GetSexName() As String
        Return user.GetGenderName()
    End Function

    ''' <summary>
    ''' サービス提供年月を返す
    ''' </summary>
    Public Function GetServiceYmm() As String
        Return serviceYmm
    End Function

    ''' <summary>
    ''' 請求年月順番号を返す
    ''' </summary>
    Public Function GetInvoiceYmmSeqNo() As Integer
        Return invoiceYmmSeqNo
    End Function

    ''' <summary>
    ''' 様式番号を返す
    ''' </summary>
    Public Function GetStyleNo() As String
        Return styleNo
    End Function

    ''' <summary>
    ''' レコード種別コード（基本情報）を返す
    ''' </summary>
    Public Function GetRecordKindCode() As String
        ' The constant "01" for the basic-information record, independent of any field.
        Return "01"
    End Function

    ''' <summary>
    ''' 要介護状態区分コードを返す
    ''' </summary>
    Public Function GetCareStateCode() As String
        ' Reads through careState, which the constructors and SetCareStateCode always leave
        ' non-Nothing.
        Return careState.GetCareStateCode()
    End Function

    ''' <summary>
    ''' 要介護状態区分名を返す
    ''' </summary>
    Public Function GetCareStateName() As String
        Return careState.GetCareStateName()
    End Function

    ''' <summary>
    ''' 認定有効期間の開始年月日を返す
    ''' </summary>
    Public Function GetUserInsuranceStartYmd() As String
        Return careState.GetStartDate()
    End Function

    ''' <summary>
    ''' 認定有効期間の終了年月日を返す
    ''' </summary>
    Public Function GetUserInsuranceEndYmd() As String
        Return careState.GetEndDate()
    End Function

    ''' <summary>
    ''' 保険給付率を返す
    ''' </summary>
    Public Function GetInsureBenefitRate() As Short
        Return insureBenefitRate
    End Function

    ''' <summary>
    ''' 旧措置入所者特例コードを返す
    ''' </summary>
    Public Function GetOldMeasure() As String
        Return oldMeasure
    End Function

    ''' <summary>
    ''' 居宅サービス計画作成区分コードを返す
    ''' </summary>
    Public Function GetCreationType() As String
        Return creationType
    End Function

    ''' <summary>
    ''' 居宅サービス計画作成区分名を返す
    ''' </summary>
    ''' <remarks>区分コードが未設定またはコードマスタにない場合は空文字</remarks>
    Public Function GetCreationTypeName() As String
        ' Scans the code master's plan-creation types on every call and returns the name of the
        ' first entry whose code equals creationType under case-sensitive String.Equals.
        For Each codeName As ControlMaster.TO.CodeName In CodeNameMaster.GetInstance.GetServicePlanCreationTypes()
            If codeName.GetCode.Equals(creationType) Then
                Return codeName.GetName
            End If
        Next
        Return String.Empty
    End Function

    ''' <summary>
    ''' 居宅サービス計画作成事業所番号を返す
    ''' </summary>
    Public Function GetSupportOfficeNo() As String
        Return supportOfficeNo
    End Function

    ''' <summary>
    ''' 開始年月日を返す
    ''' </summary>
    Public Function GetStartYmd() As String
        Return startYmd
    End Function

    ''' <summary>
    ''' 中止年月日を返す
    ''' </summary>
    Public Function GetEndYmd() As String
        Return endYmd
    End Function

    ''' <summary>
    ''' 開始年月日から中止年月日までのサービス提供月内の日数を返す
    ''' </summary>
    ''' <remarks>開始年月日がなければ月初、中止年月日がなければ月末とする</remarks>
    Public Function GetFromStartEnd() As Short
        ' serviceYmm plus "01" gives the first day. Adding one month and subtracting one day gives
        ' the last day, so months of 28 to 31 days come out right.
        Dim firstDay As DateTime = DateUtil.ToDate(serviceYmm & "01")
        Dim lastDay As DateTime = firstDay.AddMonths(1).AddDays(-1)
        Dim fromDay As DateTime = firstDay
        Dim toDay As DateTime = lastDay
        ' A start date is used only if it has eight characters and falls in the service month.
        ' Otherwise counting begins on the 1st.
        If startYmd.Length = 8 AndAlso startYmd.Substring(0, 6).Equals(serviceYmm) Then
            fromDay = DateUtil.ToDate(startYmd)
        End If
        ' Likewise, an end date of another length or in another month leaves the month's last day
        ' as the end.
        If endYmd.Length = 8 AndAlso endYmd.Substring(0, 6).Equals(serviceYmm) Then
            toDay = DateUtil.ToDate(endYmd)
        End If
        ' An end that comes before the start yields 0 rather than a negative count.
        If toDay < fromDay Then
            Return 0
        End If
        ' The count includes both ends. In a 30-day month, a start on the 10th with no end date
        ' gives 30 - 10 + 1 = 21, and a start and end on the same day gives 1.
        Return CShort(toDay.Subtract(fromDay).Days + 1)
    End Function

    ''' <summary>
    ''' 中止理由コードを返す
    ''' </summary>
    Public Function GetDiscontinuaranceReason() As String
        Return discontinuaranceReason
    End Function

    ''' <summary>
    ''' サービス実日数を返す
    ''' </summary>
    Public Function GetServiceDays() As Short
        Return serviceDays
    End Function

    ''' <summary>
    ''' 入所（院）年月日を返す
    ''' </summary>
    Public Function GetHospitalizationYmd() As String
        Return hospitalizationYmd
    End Function

    ''' <summary>
    ''' 退所（院）年月日を返す
    ''' </summary>
    Public Function GetLeavingHospitalYmd() As String
        Return leavingHospitalYmd
    End Function

    ''' <summary>
    ''' 入所（院）実日数を返す
    ''' </summary>
    Public Function GetHospitalizationDays() As Short
        Return hospitalizationDays
    End Function

    ''' <summary>
    ''' 外泊日数を返す
    ''' </summary>
    Public Function GetStayingOutOvernightDays() As Short
        Return stayingOutOvernightDays
    End Function

    ''' <summary>
    ''' 退所（院）後の状態コードを返す
    ''' </summary>
    Public Function GetLeavingHospital() As String
        Return leavingHospital
    End Function

    ''' <summary>
    ''' 入所（院）前の状況コードを返す
    ''' </summary>
    Public Function GetComingHospital() As String
        Return comingHospital
    End Function

    ''' <summary>
    ''' 公費一覧を返す
    ''' </summary>
    Public Function GetBasicPublicExpenseList() As IList
        Return publicExpenseList
    End Function

    ''' <summary>
    ''' 指定位置（1～3）の公費を返す。ない場合はNothing
    ''' </summary>
    Public Function GetBasicPublicExpense(ByVal index As Short) As BasicPublicExpense
        ' Positions are 1-based. Zero, negative values and anything past the list length give
        ' Nothing; for example, with two entries, index 3 returns Nothing.
        If index < 1 OrElse index > publicExpenseList.Count Then
            Return Nothing
        End If
        Return DirectCast(publicExpenseList(index - 1), BasicPublicExpense)
    End Function

    ''' <summary>
    ''' 指定位置の公費の法別番号を返す。ない場合は空文字
    ''' </summary>
    Public Function GetLawNo(ByVal index As Short) As String
        ' This getter and the ones below share the same pattern: an empty slot yields an empty
        ' string or 0 instead of failing.
        Dim pe As BasicPublicExpense = GetBasicPublicExpense(index)
        If pe Is Nothing Then
            Return String.Empty
        End If
        Return pe.GetLawNo()
    End Function

    ''' <summary>
    ''' 指定位置の公費の負担者番号を返す。ない場合は空文字
    ''' </summary>
    Public Function GetDefrayerNo(ByVal index As Short) As String
        Dim pe As BasicPublicExpense = GetBasicPublicExpense(index)
        If pe Is Nothing Then
            Return String.Empty
        End If
        Return pe.GetDefrayerNo()
    End Function

    ''' <summary>
    ''' 指定位置の公費の受給者番号を返す。ない場合は空文字
    ''' </summary>
    Public Function GetBeneficiaryNo(ByVal index As Short) As String
        Dim pe As BasicPublicExpense = GetBasicPublicExpense(index)
        If pe Is Nothing Then
            Return String.Empty
        End If
        Return pe.GetBeneficiaryNo()
    End Function

    ''' <summary>
    ''' 指定位置の公費の給付率を返す。ない場合は0
    ''' </summary>
    Public Function GetBenefitRate(ByVal index As Short) As Short
        Dim pe As BasicPublicExpense = GetBasicPublicExpense(index)
        If pe Is Nothing Then
            Return 0
        End If
        Return pe.GetBenefitRate()
    End Function

    ''' <summary>
    ''' 指定位置の公費の本人負担額を返す。ない場合は0
    ''' </summary>
    Public Function GetOwnBurdenAmount(ByVal index As Short) As Integer
        Dim pe As BasicPublicExpense = GetBasicPublicExpense(index)
        If pe Is Nothing Then
            Return 0
        End If
        Return pe.GetOwnBurdenAmount()
    End Function

    ''' <summary>
    ''' 公費が２件以上設定されている（生活保護と他の公費の併用）場合Trueを返す
    ''' </summary>
    Public Function IsLifeInsuranceMore() As Boolean
        ' True when two or more entries are held. IsMorePublicAssistances applies the same count
        ' test.
        Return publicExpenseList.Count >= 2
    End Function

    ''' <summary>
    ''' 公費が２件以上設定されている場合Trueを返す（特定入所者の自動作成を行わない）
    ''' </summary>
    Public Function IsMorePublicAssistances() As Boolean
        Return publicExpenseList.Count >= 2
    End Function

    ''' <summary>
    ''' CSVのキー項目（サービス提供年月、事業所番号、保険者番号、被保険者番号）を返す
    ''' </summary>
    Public Function GetCSVHeader() As String
        ' Writes service month, office number, insurer number and insured number in that order,
        ' each through CSVUtil.ToCSV.
        Dim sb As New StringBuilder()
        sb.Append(CSVUtil.ToCSV(serviceYmm))
        sb.Append(CSVUtil.ToCSV(GetOfficeNo()))
        sb.Append(CSVUtil.ToCSV(GetInsuranceNo()))
        sb.Append(CSVUtil.ToCSV(GetInsuredNo()))
        Return sb.ToString()
    End Function

    ''' <summary>
    ''' 基本情報レコードのCSV項目を返す
    ''' </summary>
    ''' <remarks>後ろに集計項目が続くため、最後の項目もカンマで終わる</remarks>
    Public Function GetCSVData() As String
        Dim sb As New StringBuilder()
        ' Always emits three defrayer/beneficiary pairs, with empty strings for empty slots, so
        ' the column count does not depend on how many expenses are held.
        For index As Short = 1 To 3
            sb.Append(CSVUtil.ToCSV(GetDefrayerNo(index)))
            sb.Append(CSVUtil.ToCSV(GetBeneficiaryNo(index)))
        Next
        sb.Append(CSVUtil.ToCSV(GetBirthDay()))
        sb.Append(CSVUtil.ToCSV(GetSexCode()))
        sb.Append(CSVUtil.ToCSV(GetCareStateCode()))
        sb.Append(CSVUtil.ToCSV(oldMeasure))
        sb.Append(CSVUtil.ToCSV(GetUserInsuranceStartYmd()))
        sb.Append(CSVUtil.ToCSV(GetUserInsuranceEndYmd()))
        sb.Append(CSVUtil.ToCSV(creationType))
        sb.Append(CSVUtil.ToCSV(supportOfficeNo))
        sb.Append(CSVUtil.ToCSV(startYmd))
        sb.Append(CSVUtil.ToCSV(endYmd))
        ' 中止理由と入所（院）前の状況は同じ項目（保存時と同じく様式で切り替える）
        If styleNo = "03" OrElse styleNo = "14" OrElse styleNo = "27" Then
            sb.Append(CSVUtil.ToCSV(discontinuaranceReason))
        Else
            sb.Append(CSVUtil.ToCSV(comingHospital))
        End If
        sb.Append(CSVUtil.ToCSV(hospitalizationYmd))
        sb.Append(CSVUtil.ToCSV(leavingHospitalYmd))
        ' Day counts use ToCSVSpace, unlike the insurance benefit rate below, which uses
        ' ToCSVZero.
        sb.Append(CSVUtil.ToCSVSpace(hospitalizationDays))
        sb.Append(CSVUtil.ToCSVSpace(stayingOutOvernightDays))
        sb.Append(CSVUtil.ToCSV(leavingHospital))
        sb.Append(CSVUtil.ToCSVZero(insureBenefitRate))
        ' Three public-expense benefit rates follow, and an empty slot passes 0 from
        ' GetBenefitRate.
        For index As Short = 1 To 3
            sb.Append(CSVUtil.ToCSVSpace(GetBenefitRate(index)))
        Next
        Return sb.ToString()
    End Function
#End Region

#Region "設定メソッド"
    ''' <summary>
    ''' Changing the month here does not recompute careState, insureBenefitRate or oldMeasure, which
    ''' the two-argument constructor derived from the month it was given.
    ''' </summary>
    Public Sub SetServiceYmm(ByVal serviceYmm As String)
        Me.serviceYmm = serviceYmm
    End Sub

    Public Sub SetInvoiceYmmSeqNo(ByVal invoiceYmmSeqNo As Integer)
        Me.invoiceYmmSeqNo = invoiceYmmSeqNo
    End Sub

    Public Sub SetStyleNo(ByVal styleNo As String)
        Me.styleNo = styleNo
    End Sub

    ''' <summary>
    ''' 要介護状態区分を設定する
    ''' </summary>
    ''' <param name="startDate">認定有効期間開始年月日</param>
    ''' <param name="endDate">認定有効期間終了年月日</param>
    ''' <param name="careStateCode">要介護状態区分コード</param>
    Public Sub SetCareStateCode(ByVal startDate As String, ByVal endDate As String, ByVal careStateCode As String)
        ' Replaces the whole UserCareState object rather than altering the existing one, so a
        ' clone still sharing the old object is unaffected.
        careState = New UserCareState(startDate, endDate, careStateCode)
    End Sub

    Public Sub SetInsureBenefitRate(ByVal insureBenefitRate As Short)
        Me.insureBenefitRate = insureBenefitRate
    End Sub

    Public Sub SetOldMeasure(ByVal oldMeasure As String)
        Me.oldMeasure = oldMeasure
    End Sub

    Public Sub SetCreationType(ByVal creationType As String)
        Me.creationType = creationType
    End Sub

    Public Sub SetSupportOfficeNo(ByVal supportOfficeNo As String)
        Me.supportOfficeNo = supportOfficeNo
    End Sub

    Public Sub SetStartYmd(ByVal startYmd As String)
        Me.startYmd = startYmd
    End Sub

    Public Sub SetEndYmd(ByVal endYmd As String)
        Me.endYmd = endYmd
    End Sub

    Public Sub SetDiscontinuaranceReason(ByVal discontinuaranceReason As String)
        Me.discontinuaranceReason = discontinuaranceReason
    End Sub

    Public Sub SetServiceDays(ByVal serviceDays As Short)
        Me.serviceDays = serviceDays
    End Sub

    Public Sub SetHospitalizationYmd(ByVal hospitalizationYmd As String)
        Me.hospitalizationYmd = hospitalizationYmd
    End Sub

    Public Sub SetLeavingHospitalYmd(ByVal leavingHospitalYmd As String)
        Me.leavingHospitalYmd = leavingHospitalYmd
    End Sub

    Public Sub SetHospitalizationDays(ByVal hospitalizationDays As Short)
        Me.hospitalizationDays = hospitalizationDays
    End Sub

    Public Sub SetStayingOutOvernightDays(ByVal stayingOutOvernightDays As Short)
        Me.stayingOutOvernightDays = stayingOutOvernightDays
    End Sub

    Public Sub SetLeavingHospital(ByVal leavingHospital As String)
        Me.leavingHospital = leavingHospital
    End Sub

    Public Sub SetComingHospital(ByVal comingHospital As String)
        Me.comingHospital = comingHospital
    End Sub

    ''' <summary>
    ''' 公費を末尾に追加する
    ''' </summary>
    Public Sub AddBasicPublicExpense(ByVal publicExpense As BasicPublicExpense)
        ' No limit or position check is made here. List order decides which entry is public
        ' expense 1, 2 or 3, and GetCSVData outputs only the first three.
        publicExpenseList.Add(publicExpense)
    End Sub

    ''' <summary>
    ''' 公費を全て削除する
    ''' </summary>
    Public Sub RemoveBasicPublicExpense()
        ' After clearing, every indexed public-expense getter returns its empty or zero default.
        publicExpenseList.Clear()
    End Sub

    ''' <summary>
    ''' クローンを作成する
    ''' </summary>
    ''' <remarks>公費一覧は別のリストにコピーするので、クローンへの公費の追加・削除は元に影響しない</remarks>
    Public Function Clone() As Object Implements ICloneable.Clone
        ' MemberwiseClone copies field values, so the clone and the original share the same
        ' office, user and care-state objects until a setter replaces one.
        Dim copy As BasicInfo = DirectCast(Me.MemberwiseClone(), BasicInfo)
        copy.publicExpenseList = New ArrayList(publicExpenseList)
        Return copy
    End Function
#End Region

End Class
