' Extends the inherited service record with a benefit rate, a user burden amount,
' comprehensive-program classification values and a group of values kept for CSV registration.
' Apart from insuranceNo, each field has a getter and a setter that store and return the value
' unchanged, with no checks or conversion. The constructor fills every field with zero or
' String.Empty, so reads and the text dump meet no Nothing unless a setter was given it. ToString
' builds on the base class text and adds labelled lines for the rate, amount, classification and
' insurer fields only.
Imports System.Text

Namespace Business.Master.TO
Public Class EnterpriseService
    Inherits CareService

    '給付率
    Private benefitRate As Int16
    '利用者負担額
    Private userWeightedAmount As Integer
    '作成年月日
    Private createYMD As String
    '総合事業サービス類型
    Private sogoServiceType As String
    '総合事業サービス識別区分
    Private sogoServiceCategoryType As String
    '総合事業サービス内容変更区分
    Private sogoServiceChangeType As String

    '証記載保険者番号
    Private insuranceNo As String
    '総合事業定率・定額区分
    Private sogoRateGakuType As String

    'CSV登録用保持項目
    '総合事業対象者の実施区分
    Private jigyoTaisyo As String
    '総合事業削除or非該当区分
    Private kkhitkKbn As String
    ''' <summary>
    ''' trkmNumBef is stored as an Integer while trkmNumAft is stored as a String, so comparing the
    ''' two needs a conversion first.
    ''' </summary>
    Private trkmYmd As String
    Private trkmNumBef As Integer
    Private trkmFlg As String
    Private trkmNumAft As String
    Private serviceKbn As String
    Private gouseiKbn As String


    ''' <summary>
    ''' Also sets insuranceNo, which has no setter here. ToString calls ToString on each string
    ''' field it prints, so a field holding Nothing would raise a NullReferenceException there.
    ''' </summary>
    Public Sub New()
        benefitRate = 0
        userWeightedAmount = 0
        jigyoTaisyo = String.Empty
        createYMD = String.Empty
        sogoServiceType = String.Empty
        sogoServiceCategoryType = String.Empty
        sogoServiceChangeType = String.Empty
        sogoRateGakuType = String.Empty
        insuranceNo = String.Empty
        trkmYmd = String.Empty
        trkmNumBef = 0
        trkmFlg = String.Empty
        trkmNumAft = String.Empty
        serviceKbn = String.Empty
        kkhitkKbn = String.Empty
        gouseiKbn = String.Empty
    End Sub
    Public Function GetBenefitRate() As Int16
        Return benefitRate
    End Function
    Public Function GetUserWeightedAmount() As Integer
        Return userWeightedAmount
    End Function

    '事業対象者の実施区分
    Public Function GetJigyoTaisyo() As String
        Return jigyoTaisyo
    End Function
    '作成年月日
    Public Function GetCreateYMD() As String
        Return createYMD
    End Function
    '総合事業サービス類型
    Public Function GetSogoServiceType() As String
        Return sogoServiceType
    End Function
    '総合事業サービス識別区分
    Public Function GetSogoServiceCategoryType() As String
        Return sogoServiceCategoryType
    End Function
    '総合事業サービス内容変更区分
    Public Function GetsogoServiceChangeType() As String
        Return sogoServiceChangeType
    End Function
    '総合事業定率・定額区分
    Public Function GetSogoRateGakuType() As String
        Return sogoRateGakuType
    End Function

    Public Function GetTrkmYmd() As String
        Return trkmYmd
    End Function
    Public Function GetTrkmNumBef() As Integer
        Return trkmNumBef
    End Function
    Public Function GetTrkmFlg() As String
        Return trkmFlg
    End Function
    Public Function GetTrkmNumAft() As String
        Return trkmNumAft
    End Function
    Public Function GetKkhitkKbn() As String
        Return kkhitkKbn
    End Function

    Public Function GetServiceKbn() As String
        Return serviceKbn
    End Function

    Public Function GetGouseiKbn() As String
        Return gouseiKbn
    End Function

    Public Sub SetBenefitRate(ByVal benefitRate As Int16)
        Me.benefitRate = benefitRate
    End Sub
    Public Sub SetUserWeightedAmount(ByVal userWeightedAmount As Integer)
        Me.userWeightedAmount = userWeightedAmount
    End Sub
    Public Sub SetJigyoTaisyo(ByVal jigyoTaisyo As String)
        Me.jigyoTaisyo = jigyoTaisyo
    End Sub
    Public Sub SetCreateYMD(ByVal createYMD As String)
        Me.createYMD = createYMD
    End Sub
    Public Sub SetSogoServiceType(ByVal sogoServiceType As String)
        Me.sogoServiceType = sogoServiceType
    End Sub
    Public Sub SetSogoServiceCategoryType(ByVal sogoServiceCategoryType As String)
        Me.sogoServiceCategoryType = sogoServiceCategoryType
    End Sub
    Public Sub SetSogoServiceChangeType(ByVal sogoServiceChangeType As String)
        Me.sogoServiceChangeType = sogoServiceChangeType
    End Sub
    Public Sub SetSogoRateGakuType(ByVal sogoRateGakuType As String)
        Me.sogoRateGakuType = sogoRateGakuType
    End Sub
    Public Sub SetTrkmYmd(ByVal trkmYmd As String)
        Me.trkmYmd = trkmYmd
    End Sub
    Public Sub SetTrkmNumBef(ByVal trkmNumBef As Integer)
        Me.trkmNumBef = trkmNumBef
    End Sub
    Public Sub SetTrkmFlg(ByVal trkmFlg As String)
        Me.trkmFlg = trkmFlg
    End Sub
    Public Sub SetTrkmNumAft(ByVal trkmNumAft As String)
        Me.trkmNumAft = trkmNumAft
    End Sub
    Public Sub SetKkhitkKbn(ByVal kkhitkKbn As String)
        Me.kkhitkKbn = kkhitkKbn
    End Sub

    Public Sub SetServiceKbn(ByVal serviceKbn As String)
        Me.serviceKbn = serviceKbn
    End Sub

    ''' <summary>
    ''' The parameter name differs from the field, so this assignment needs no Me qualifier.
    ''' </summary>
    Public Sub SetGouseiKbn(ByVal gouSei As String)
        gouseiKbn = gouSei
    End Sub

    ''' <summary>
    ''' Each line is a label, a full-width colon, the value and a newline. The trkm fields,
    ''' serviceKbn, kkhitkKbn and gouseiKbn are not printed.
    ''' </summary>
    Public Overrides Function ToString() As String
        Dim buffer As New StringBuilder
        ' The base text comes first, so inherited fields come before these lines.
        buffer.Append(MyBase.ToString)
        buffer.Append("給付率　　　　　                ：" & Me.benefitRate.ToString & ControlChars.NewLine)

        buffer.Append("利用者負担額　　　　　          ：" & Me.userWeightedAmount.ToString & ControlChars.NewLine)

        buffer.Append("事業対象者実施区分　　　　　     ：" & Me.jigyoTaisyo.ToString & ControlChars.NewLine)
        buffer.Append("作成年月日　　　　　          ：" & Me.createYMD.ToString & ControlChars.NewLine)
        buffer.Append("総合事業サービス類型　　　      ：" & Me.sogoServiceType.ToString & ControlChars.NewLine)
        buffer.Append("総合事業サービス識別区分　　　　 ：" & Me.sogoServiceCategoryType.ToString & ControlChars.NewLine)
        buffer.Append("総合事業サービス内容変更区分　　　　 ：" & Me.sogoServiceChangeType.ToString & ControlChars.NewLine)
        buffer.Append("総合事業定率・定額区分　　　　  ：" & Me.sogoRateGakuType.ToString & ControlChars.NewLine)
        ' Within this class body only the constructor assigns insuranceNo, so here it prints the
        ' value that the constructor left.
        buffer.Append("証記載保険者番号      　　　　 ：" & Me.insuranceNo.ToString & ControlChars.NewLine)

        Return buffer.ToString

    End Function
End Class
End Namespace
