' Holds one row that links an insurer number and a service kind code, over a start and end month,
' to a payroll type code. It offers getters, setters and a ToString for display. All five fields
' start empty, and the setters store whatever they are given without checking it.
Imports System.Text

Namespace Master.TO
Public Class InsuranceDistrictCost

    Private insuranceNo As String = String.Empty

    Private serviceKindCode As String = String.Empty

    Private startMonth As String = String.Empty

    Private endMonth As String = String.Empty

    Private payrollTypeCode As String = String.Empty

    Public Function GetInsuranceNo() As String
        Return Me.insuranceNo
    End Function

    Public Function GetServiceKindCode() As String
        Return Me.serviceKindCode
    End Function

    Public Function GetStartMonth() As String
        Return Me.startMonth
    End Function

    Public Function GetEndMonth() As String
        Return Me.endMonth
    End Function

    Public Function GetPayrollTypeCode() As String
        Return Me.payrollTypeCode
    End Function

    Public Sub SetInsuranceNo(ByVal insuranceNo As String)
        Me.insuranceNo = insuranceNo
    End Sub

    Public Sub SetServiceKindCode(ByVal serviceKindCode As String)
        Me.serviceKindCode = serviceKindCode
    End Sub

    Public Sub SetStartMonth(ByVal startMonth As String)
        Me.startMonth = startMonth
    End Sub

    Public Sub SetEndMonth(ByVal endMonth As String)
        Me.endMonth = endMonth
    End Sub

    Public Sub SetPayrollTypeCode(ByVal payrollTypeCode As String)
        Me.payrollTypeCode = payrollTypeCode
    End Sub

    ''' <summary>
    ''' Starts with Object.ToString, which gives the full type name, and adds no line break after
    ''' it. The last field has no trailing CRLF, so text appended later continues on the same line.
    ''' </summary>
    Public Overrides Function ToString() As String
        Dim buff As New StringBuilder
        buff.Append(MyBase.ToString())
        buff.Append("証記載保険者番号　　　　　：" & Me.insuranceNo & vbCrLf)
        buff.Append("サービス種類コード　　　　：" & Me.serviceKindCode & vbCrLf)
        buff.Append("適用開始年月　　　：" & Me.startMonth & vbCrLf)
        buff.Append("適用終了年月　　　：" & Me.endMonth & vbCrLf)
        buff.Append("人件費割合区分　　：" & Me.payrollTypeCode)
        Return buff.ToString()
    End Function

End Class
End Namespace
