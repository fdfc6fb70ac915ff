' Keeps the division pay limit for each care level. InsurancePayLimitMap is a table keyed by code
' that callers fill one entry at a time. InsuranceDivisionPayLimitBase copies nine amounts out of
' such a map into fixed fields when it is constructed, and after that the two are independent:
' later additions to the map don't reach an existing base, and the base's setters change one
' amount at a time. Both return 0 for a code they don't hold, and the base's ToString prints all
' nine amounts on labelled lines.
Imports System.Text

Namespace Ledger.MInsurance.TO

Public Class InsuranceDivisionPayLimitBase

    Private needOfSupportAmount As Integer = 0     '経過的要介護
    Private needOfSupport1Amount As Integer = 0    '要支援１
    Private needOfSupport2Amount As Integer = 0    '要支援２
    Private needOfCare1Amount As Integer = 0       '要介護１
    Private needOfCare2Amount As Integer = 0       '要介護２
    Private needOfCare3Amount As Integer = 0       '要介護３
    Private needOfCare4Amount As Integer = 0       '要介護４
    Private needOfCare5Amount As Integer = 0       '要介護５
    Private needOfJigyoAmount As Integer = 0       '事業対象者

    ''' <summary>
    ''' Leaves all nine amounts at 0. Only code in the same assembly can create an instance this way
    ''' and then fill it through the setters.
    ''' </summary>
    Friend Sub New()
    End Sub

    ''' <summary>
    ''' Reads each amount by its code constant, and a code the map lacks yields 0. A map built by
    ''' Insurance.GetInsurancePayLimitMap never holds "11", so needOfSupportAmount stays 0.
    ''' </summary>
    Public Sub New(ByVal limitBases As InsurancePayLimitMap)
        needOfSupportAmount = limitBases.GetDivisionPayLimit(InsurancePayLimitMap.NeedOfSupportCode)
        needOfSupport1Amount = limitBases.GetDivisionPayLimit(InsurancePayLimitMap.NeedOfSupport1Code)
        needOfSupport2Amount = limitBases.GetDivisionPayLimit(InsurancePayLimitMap.NeedOfSupport2Code)
        needOfCare1Amount = limitBases.GetDivisionPayLimit(InsurancePayLimitMap.NeedOfCare1Code)
        needOfCare2Amount = limitBases.GetDivisionPayLimit(InsurancePayLimitMap.NeedOfCare2Code)
        needOfCare3Amount = limitBases.GetDivisionPayLimit(InsurancePayLimitMap.NeedOfCare3Code)
        needOfCare4Amount = limitBases.GetDivisionPayLimit(InsurancePayLimitMap.NeedOfCare4Code)
        needOfCare5Amount = limitBases.GetDivisionPayLimit(InsurancePayLimitMap.NeedOfCare5Code)
        needOfJigyoAmount = limitBases.GetDivisionPayLimit(InsurancePayLimitMap.NeedOfJigyoCode)
    End Sub

    ''' <summary>
    ''' Covers the same nine codes as the constructor, compared as exact strings, so "6" does not
    ''' match "06". Any other code, including Nothing, falls through to 0.
    ''' </summary>
    Friend Function GetDivisionPayLimit(ByVal code As String) As Integer
        Select Case code
            Case InsurancePayLimitMap.NeedOfSupportCode
                Return Me.needOfSupportAmount
            Case InsurancePayLimitMap.NeedOfSupport1Code
                Return Me.needOfSupport1Amount
            Case InsurancePayLimitMap.NeedOfSupport2Code
                Return Me.needOfSupport2Amount
            Case InsurancePayLimitMap.NeedOfCare1Code
                Return Me.needOfCare1Amount
            Case InsurancePayLimitMap.NeedOfCare2Code
                Return Me.needOfCare2Amount
            Case InsurancePayLimitMap.NeedOfCare3Code
                Return Me.needOfCare3Amount
            Case InsurancePayLimitMap.NeedOfCare4Code
                Return Me.needOfCare4Amount
            Case InsurancePayLimitMap.NeedOfCare5Code
                Return Me.needOfCare5Amount
            Case InsurancePayLimitMap.NeedOfJigyoCode
                Return Me.needOfJigyoAmount
            Case Else
        End Select
        Return 0
    End Function

    Public Function GetNeedOfSupportAmount() As Integer
        Return Me.needOfSupportAmount
    End Function

    Public Function GetNeedOfSupport1Amount() As Integer
        Return Me.needOfSupport1Amount
    End Function

    Public Function GetNeedOfSupport2Amount() As Integer
        Return Me.needOfSupport2Amount
    End Function

    Public Function GetNeedOfCare1Amount() As Integer
        Return Me.needOfCare1Amount
    End Function

    Public Function GetNeedOfCare2Amount() As Integer
        Return Me.needOfCare2Amount
    End Function

    Public Function GetNeedOfCare3Amount() As Integer
        Return Me.needOfCare3Amount
    End Function

    Public Function GetNeedOfCare4Amount() As Integer
        Return Me.needOfCare4Amount
    End Function

    Public Function GetNeedOfCare5Amount() As Integer
        Return Me.needOfCare5Amount
    End Function

    Public Function GetNeedOfJigyoAmount() As Integer
        Return Me.needOfJigyoAmount
    End Function

    ''' <summary>
    ''' Each setter overwrites one amount only. GetDivisionPayLimit and ToString read the new value
    ''' straight away.
    ''' </summary>
    Public Sub SetNeedOfSupportAmount(ByVal limit As Integer)
        Me.needOfSupportAmount = limit
    End Sub

    Public Sub SetNeedOfSupport1Amount(ByVal limit As Integer)
        Me.needOfSupport1Amount = limit
    End Sub

    Public Sub SetNeedOfSupport2Amount(ByVal limit As Integer)
        Me.needOfSupport2Amount = limit
    End Sub

    Public Sub SetNeedOfCare1Amount(ByVal limit As Integer)
        Me.needOfCare1Amount = limit
    End Sub

    Public Sub SetNeedOfCare2Amount(ByVal limit As Integer)
        Me.needOfCare2Amount = limit
    End Sub

    Public Sub SetNeedOfCare3Amount(ByVal limit As Integer)
        Me.needOfCare3Amount = limit
    End Sub

    Public Sub SetNeedOfCare4Amount(ByVal limit As Integer)
        Me.needOfCare4Amount = limit
    End Sub

    Public Sub SetNeedOfCare5Amount(ByVal limit As Integer)
        Me.needOfCare5Amount = limit
    End Sub

    Public Sub SetNeedOfJigyoAmount(ByVal limit As Integer)
        Me.needOfJigyoAmount = limit
    End Sub

    ''' <summary>
    ''' Every line ends in CRLF. Insurance.ToString adds another CRLF after this text, which leaves
    ''' a blank line before its closing separator.
    ''' </summary>
    Public Overrides Function ToString() As String
        Dim buff As New StringBuilder
        buff.Append("経過的要介護の区分支給限度基準額：")
        buff.Append(needOfSupportAmount & vbCrLf)
        buff.Append("要支援１の区分支給限度基準額　　：")
        buff.Append(needOfSupport1Amount & vbCrLf)
        buff.Append("要支援２の区分支給限度基準額　　：")
        buff.Append(needOfSupport2Amount & vbCrLf)
        buff.Append("要介護１の区分支給限度基準額　　：")
        buff.Append(needOfCare1Amount & vbCrLf)
        buff.Append("要介護２の区分支給限度基準額　　：")
        buff.Append(needOfCare2Amount & vbCrLf)
        buff.Append("要介護３の区分支給限度基準額　　：")
        buff.Append(needOfCare3Amount & vbCrLf)
        buff.Append("要介護４の区分支給限度基準額　　：")
        buff.Append(needOfCare4Amount & vbCrLf)
        buff.Append("要介護５の区分支給限度基準額　　：")
        buff.Append(needOfCare5Amount & vbCrLf)
        buff.Append("事業対象者の支給限度基準額　　  ：")
        buff.Append(needOfJigyoAmount & vbCrLf)
        Return buff.ToString()
    End Function

End Class

''' <summary>
''' Wraps a Hashtable from code string to limit. Insurance keeps one shared instance, and the
''' constants are the care-level codes used as keys.
''' </summary>
Public Class InsurancePayLimitMap

    Public Const NeedOfSupportCode As String = "11"
    Public Const NeedOfSupport1Code As String = "12"
    Public Const NeedOfSupport2Code As String = "13"
    Public Const NeedOfCare1Code As String = "21"
    Public Const NeedOfCare2Code As String = "22"
    Public Const NeedOfCare3Code As String = "23"
    Public Const NeedOfCare4Code As String = "24"
    Public Const NeedOfCare5Code As String = "25"
    Public Const NeedOfJigyoCode As String = "06"

    ''' <summary>
    ''' Limits are stored boxed and unboxed with CInt when read.
    ''' </summary>
    Private divisionPayLimits As New Hashtable()

    ''' <summary>
    ''' Hashtable.Add throws ArgumentException when the code is already present, so each code can be
    ''' added only once and a stored limit can't be replaced.
    ''' </summary>
    Public Sub AddDivisionPayLimit(ByVal code As String, ByVal limit As Integer)
        divisionPayLimits.Add(code, limit)
    End Sub

    ''' <summary>
    ''' A missing code returns 0, the same as a stored limit of 0, so callers can't tell the two
    ''' cases apart.
    ''' </summary>
    Public Function GetDivisionPayLimit(ByVal code As String) As Integer
        If divisionPayLimits.ContainsKey(code) Then
            Return CInt(divisionPayLimits.Item(code))
        End If
        Return 0
    End Function

End Class

End Namespace
