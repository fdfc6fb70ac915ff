' Holds one insurer's record (number, name, start and end month, district type code, area price
' list, type code) with the pay limits for each care level and a services list, and checks insurer
' numbers by a check digit. All instances share one static limit map. GetInsurancePayLimitMap
' fills it from DivisionPayLimitMaster on the first call and returns the same map afterwards. The
' constructor passes that map to a new InsuranceDivisionPayLimitBase and a new
' InsuranceServiceList, and limit and service calls are handed straight to those two objects.
Imports Solratra.Zalvaria.Jigyosyo.Business.ControlMaster
Imports Solratra.Zalvaria.Jigyosyo.Business.Master.TO
Imports Solratra.Zalvaria.Jigyosyo.Business.ControlMaster.TO
Imports System.Text

Namespace Ledger.MInsurance.TO
Public Class Insurance

    Private insuranceNo As String = String.Empty

    Private insuranceName As String = String.Empty

    Private startMonth As String = String.Empty

    ''' <summary>
    ''' Unlike the other text fields this starts as "999999" rather than empty, so an instance whose
    ''' end month is never set still carries a six-character value.
    ''' </summary>
    Private endMonth As String = "999999"

    Private districtTypeCode As String = String.Empty

    Private insuranceAreaPriceList As IList = New ArrayList

    Private insuranceType As CodeName = Nothing

    Private divisionPayLimitBase As InsuranceDivisionPayLimitBase = Nothing

    Private serviceList As IInsuranceServiceList = Nothing

    ''' <summary>
    ''' Shared by every instance and built only once, so later changes in the master are not picked
    ''' up while the process runs.
    ''' </summary>
    Private Shared limitMap As InsurancePayLimitMap

    Sub New()
        ' The local variable and the value passed on the next line refer to the same map, because
        ' after the first call GetInsurancePayLimitMap returns the cached instance.
        Dim limitMap As InsurancePayLimitMap = GetInsurancePayLimitMap()
        Me.divisionPayLimitBase = New InsuranceDivisionPayLimitBase(GetInsurancePayLimitMap())
        Me.serviceList = New InsuranceServiceList(limitMap)
    End Sub

#Region "共通情報"

    ''' <summary>
    ''' On the first call this reads the recent limits from DivisionPayLimitMaster and copies each
    ''' row's limit under its care-state code. Later calls return the cached map without reading the
    ''' master again.
    ''' </summary>
    Public Shared Function GetInsurancePayLimitMap() As InsurancePayLimitMap
        If Insurance.limitMap Is Nothing Then     '## インスタンスが未生成である 
            Dim divisionPayoymits As IList = DivisionPayLimitMaster.GetInstance().GetRecentDivisionPayLimits()

            Insurance.limitMap = New InsurancePayLimitMap
            Dim limit As Integer = 0
            Dim limitCode As String = Nothing
            ' Only the eight codes tested below are copied, and rows with any other code are
            ' skipped. NeedOfSupportCode "11" is one of them, so GetDivisionPayLimit("11") returns
            ' 0. AddDivisionPayLimit uses Hashtable.Add, so two rows with the same listed code
            ' make this loop throw ArgumentException.
            For i As Integer = 0 To divisionPayoymits.Count - 1
                limitCode = DirectCast(divisionPayoymits(i), DivisionPayLimit).GetNeedOfCareStateCode()
                limit = DirectCast(divisionPayoymits(i), DivisionPayLimit).GetLimitUnitage()
                If limitCode.Equals(InsurancePayLimitMap.NeedOfJigyoCode) Then
                    Insurance.limitMap.AddDivisionPayLimit(InsurancePayLimitMap.NeedOfJigyoCode, limit)
                ElseIf limitCode.Equals(InsurancePayLimitMap.NeedOfSupport1Code) Then
                    Insurance.limitMap.AddDivisionPayLimit(InsurancePayLimitMap.NeedOfSupport1Code, limit)
                ElseIf limitCode.Equals(InsurancePayLimitMap.NeedOfSupport2Code) Then
                    Insurance.limitMap.AddDivisionPayLimit(InsurancePayLimitMap.NeedOfSupport2Code, limit)
                ElseIf limitCode.Equals(InsurancePayLimitMap.NeedOfCare1Code) Then
                    Insurance.limitMap.AddDivisionPayLimit(InsurancePayLimitMap.NeedOfCare1Code, limit)
                ElseIf limitCode.Equals(InsurancePayLimitMap.NeedOfCare2Code) Then
                    Insurance.limitMap.AddDivisionPayLimit(InsurancePayLimitMap.NeedOfCare2Code, limit)
                ElseIf limitCode.Equals(InsurancePayLimitMap.NeedOfCare3Code) Then
                    Insurance.limitMap.AddDivisionPayLimit(InsurancePayLimitMap.NeedOfCare3Code, limit)
                ElseIf limitCode.Equals(InsurancePayLimitMap.NeedOfCare4Code) Then
                    Insurance.limitMap.AddDivisionPayLimit(InsurancePayLimitMap.NeedOfCare4Code, limit)
                ElseIf limitCode.Equals(InsurancePayLimitMap.NeedOfCare5Code) Then
                    Insurance.limitMap.AddDivisionPayLimit(InsurancePayLimitMap.NeedOfCare5Code, limit)
                End If
            Next
        End If
        Return Insurance.limitMap
    End Function

    ''' <summary>
    ''' Treats the last character as a check digit over the preceding digits. Digits at even
    ''' indexes, counted from the left, are doubled, and a doubled value of 10 or more adds its two
    ''' digits separately. The expected digit is 10 minus the last digit of the sum, or 0 when the
    ''' sum ends in 0 or is 0. For example, "123455" gives 2, 2, 6, 4 and 10 split into 1 and 0,
    ''' which sum to 15, so the expected digit is 5 and the number passes. Any mismatch throws
    ''' InvalidInsuranceNoException.
    ''' </summary>
    Public Shared Sub ValidateInsuranceNo(ByVal insuranceNo As String)
        Dim checkDigit As Integer = 0
        ' An empty string makes this Substring throw ArgumentOutOfRangeException before any check
        ' runs.
        Dim inputDigit As String = insuranceNo.Substring(insuranceNo.Length - 1, 1)   'チェックデジット(最後の一桁をチェックデジットとする)

        Dim digitList As IList = New ArrayList
        Dim digit As Integer = 0

        For num As Integer = 0 To insuranceNo.Length - 2
            ' A non-digit character makes Byte.Parse throw FormatException rather than
            ' InvalidInsuranceNoException.
            digit = CInt(Byte.Parse(insuranceNo.Substring(num, 1)))
            If num Mod 2 = 0 Then
                digit = digit * 2
                If digit < 10 Then
                    digitList.Add(digit)
                Else
                    ' A doubled digit is at most 18, so this adds 1, and the next line adds the
                    ' units digit.
                    digitList.Add(CInt(Math.Floor(digit / 10)))
                    digitList.Add(digit - 10)
                End If
            Else
                digitList.Add(digit)
            End If
        Next

        Dim tmpValue As Integer = 0
        Dim sumValue As Integer = 0
        For Each tmpValue In digitList
            sumValue += tmpValue
        Next

        checkDigit = 0
        If sumValue > 0 Then
            Dim sumString As String = sumValue.ToString()
            If sumValue Mod 10 <> 0 Then
                checkDigit = 10 - CInt(sumString.Substring(sumString.Length - 1))
            End If
        End If

        If Not checkDigit.Equals(CInt(inputDigit)) Then
            Throw New InvalidInsuranceNoException("保険者番号に誤りがあります。")
        End If
    End Sub

    Public Function GetInsuranceNo() As String
        Return Me.insuranceNo
    End Function

    Public Function GetInsuranceName() As String
        Return Me.insuranceName
    End Function

    Public Function GetStartMonth() As String
        Return Me.startMonth
    End Function

    Public Function GetEndMonth() As String
        Return Me.endMonth
    End Function

    Public Enum InsuranceTypes
        None = 0
        SingleInsurance
        GovernmentInsurance
        RegionalInsurance
    End Enum

    ''' <summary>
    ''' Maps the stored code "1", "2" or "3" to its enum value. Any other code, or no type set,
    ''' gives None.
    ''' </summary>
    Public Function GetInsuranceType() As InsuranceTypes
        If Not Me.insuranceType Is Nothing Then
            Dim code As String = Me.insuranceType.GetCode()
            If code = "1" Then
                Return InsuranceTypes.SingleInsurance
            ElseIf code = "2" Then
                Return InsuranceTypes.GovernmentInsurance
            ElseIf code = "3" Then
                Return InsuranceTypes.RegionalInsurance
            End If
        Else
            Return InsuranceTypes.None
        End If
        Return InsuranceTypes.None
    End Function

    Public Function GetInsuranceTypeCode() As String
        If Not Me.insuranceType Is Nothing Then
            Return Me.insuranceType.GetCode()
        End If
        Return String.Empty
    End Function

    Public Function GetInsuranceTypeName() As String
        If Not Me.insuranceType Is Nothing Then
            Return Me.insuranceType.GetName()
        End If
        Return String.Empty
    End Function

    Public Function GetInsuranceDivisionPayLimitBase() As InsuranceDivisionPayLimitBase
        Return Me.divisionPayLimitBase
    End Function

    Public Function GetInsuranceDivisionPayLimit(ByVal code As String) As Integer
        Return Me.divisionPayLimitBase.GetDivisionPayLimit(code)
    End Function

    Public Function GetInsuranceServices() As IList
        Return Me.serviceList.GetAllInsuranceServies()
    End Function

    Public Function GetInsuranceService(ByVal serviceKindCode As String) As InsuranceService
        Return Me.serviceList.GetInsuranceService(serviceKindCode)
    End Function

    Public Sub SetInsuranceNo(ByVal insuranceNo As String)
        Me.insuranceNo = insuranceNo
    End Sub

    Public Sub SetStartMonth(ByVal startMonth As String)
        Me.startMonth = startMonth
    End Sub

    Public Sub SetInsuranceName(ByVal insuranceName As String)
        Me.insuranceName = insuranceName
    End Sub

    Public Sub SetEndMonth(ByVal endMonth As String)
        Me.endMonth = endMonth
    End Sub

    ''' <summary>
    ''' Searches the insurance types from CodeNameMaster and keeps the first entry whose code
    ''' matches exactly. If nothing matches, the previously stored type stays unchanged.
    ''' </summary>
    Public Sub SetInsuranceType(ByVal insuranceTypeCode As String)
        Dim typeList As IList = CodeNameMaster.GetInstance().GetInsuranceTypes()
        Dim insuranceType As CodeName
        For Each insuranceType In typeList
            If insuranceType.GetCode().Equals(insuranceTypeCode) Then
                Me.insuranceType = insuranceType
                Exit For
            End If
        Next
    End Sub

    ''' <summary>
    ''' Replaces the limits built in the constructor. ToString calls ToString on this object, so
    ''' after Nothing is passed here ToString throws NullReferenceException.
    ''' </summary>
    Public Sub SetInsuranceDivisionPayLimitBase(ByVal limitBase As InsuranceDivisionPayLimitBase)
        Me.divisionPayLimitBase = limitBase
    End Sub

    Public Sub ModifyInsuranceService(ByVal insuranceService As InsuranceService)
        Me.serviceList.ModifyInsuranceService(insuranceService)
    End Sub

    Public Function GetDistrictTypeCode() As String
        Return Me.districtTypeCode
    End Function

    Public Sub SetDistrictTypeCode(ByVal districtTypeCode As String)
        Me.districtTypeCode = districtTypeCode
    End Sub

    ''' <summary>
    ''' Returns the stored list itself, so changes the caller makes show up in this object.
    ''' </summary>
    Public Function GetInsuranceAreaPriceList() As IList
        Return Me.insuranceAreaPriceList
    End Function

    Public Sub SetInsuranceAreaPriceList(ByVal insuranceAreaPriceList As IList)
        Me.insuranceAreaPriceList = insuranceAreaPriceList
    End Sub

    ''' <summary>
    ''' Prints one field per line with CRLF endings, then the limit block between separator lines.
    ''' The type line shows the type name, which is empty while no type is set.
    ''' </summary>
    Public Overrides Function ToString() As String
        Dim buff As New StringBuilder
        buff.Append("証記載保険者番号：" & Me.insuranceNo & vbCrLf)

        buff.Append("地域区分：" & Me.districtTypeCode & vbCrLf)

        buff.Append("保険者名称　　　：" & Me.insuranceName & vbCrLf)

        buff.Append("開始年月　　　　：" & Me.startMonth & vbCrLf)

        buff.Append("終了年月　　　　：" & Me.endMonth & vbCrLf)

        buff.Append("保険者区分　　　：" & Me.GetInsuranceTypeName() & vbCrLf)

        buff.Append("--- 区分支給限度基準 ---" & vbCrLf)
        buff.Append(Me.divisionPayLimitBase.ToString() & vbCrLf)
        buff.Append("--------------" & vbCrLf)

        Return buff.ToString()
    End Function
#End Region

End Class
End Namespace
