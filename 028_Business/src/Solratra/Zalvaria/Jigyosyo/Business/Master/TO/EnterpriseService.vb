' Extends CareService with per-provider billing and ledger data: a benefit rate, a user burden
' amount, the sogo type codes, an insurer number, a creation date, and the trkm date, counts and
' flag with two service classification codes. Every field has a plain getter and setter, and the
' constructor resets numbers to 0 and strings to String.Empty. Cloning is inherited from
' CareService, whose MemberwiseClone produces an EnterpriseService, so these fields are carried
' into the copy too. ToString appends part of these fields to the CareService text.
Imports System.Text

Namespace Solratra.Zalvaria.Jigyosyo.Business.Master.TO

    ''' <summary>
    ''' 事業所によって提供されているサービスを表すTOクラス.
    ''' </summary>
    ''' <remarks></remarks>
    Public Class EnterpriseService
        Inherits CareService

        ''' <summary>
        ''' Short, so SetBenefitRate accepts -32768 to 32767 and this class applies no narrower
        ''' range.
        ''' </summary>
        Private benefitRate As Short
        ''' <summary>
        ''' Integer amount held as set; nothing in this class rounds it or derives it from
        ''' benefitRate.
        ''' </summary>
        Private userWeightedAmount As Integer
        Private jigyoTaisyo As String
        Private createYMD As String
        Private sogoServiceType As String
        Private sogoServiceCategoryType As String
        Private sogoServiceChangeType As String
        Private sogoRateGakuType As String
        Private insuranceNo As String
        Private trkmYmd As String
        ''' <summary>
        ''' trkmNumBef is an Integer while trkmNumAft is a String, so the two counts cannot be
        ''' compared or subtracted without converting the latter first.
        ''' </summary>
        Private trkmNumBef As Integer
        Private trkmFlg As String
        Private trkmNumAft As String
        Private serviceKbn As String
        Private kkhitkKbn As String

        ''' <summary>
        ''' VB calls CareService's constructor implicitly before this body, so the search and
        ''' control configurations already exist when these fields are reset.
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
        End Sub

        Public Function GetBenefitRate() As Short
            Return Me.benefitRate
        End Function

        Public Function GetUserWeightedAmount() As Integer
            Return userWeightedAmount
        End Function
        ''' <summary>
        ''' 事業対象者実施区分　取得
        ''' </summary>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Function GetJigyoTaisyo() As String
            Return jigyoTaisyo
        End Function
        ''' <summary>
        ''' 作成年月日　取得
        ''' </summary>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Function GetCreateYMD() As String
            Return createYMD
        End Function
        Public Function GetSogoServiceType() As String
            Return sogoServiceType
        End Function
        Public Function GetSogoServiceCategoryType() As String
            Return sogoServiceCategoryType
        End Function
        ''' <summary>
        ''' VB identifiers are case-insensitive, so calls written as GetSogoServiceChangeType bind
        ''' to this method as well.
        ''' </summary>
        Public Function GetsogoServiceChangeType() As String
            Return sogoServiceChangeType
        End Function

        ''' <summary>
        ''' 総合事業・定率・定額区分　取得
        ''' </summary>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Function GetSogoRateGakuType() As String
            Return sogoRateGakuType
        End Function
        ''' <summary>
        ''' 証記載保険者番号　取得
        ''' </summary>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Function GetInsuranceNo() As String
            Return insuranceNo
        End Function

        ''' <summary>
        ''' 登録日　取得：台帳日付
        ''' </summary>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Function GetTrkmYmd() As String
            ' The date is kept as an unparsed string, like createYMD; no format is enforced on it.
            Return trkmYmd
        End Function

        ''' <summary>
        ''' 登録時回数BEF取得：台帳１回数
        ''' </summary>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Function GetTrkmNumBef() As Integer
            Return trkmNumBef
        End Function

        ''' <summary>
        ''' 実績確定区分取得：台帳１実績確定区分
        ''' </summary>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Function GetTrkmFlg() As String
            Return trkmFlg
        End Function

        ''' <summary>
        ''' 登録時回数AFT取得：台帳２回数
        ''' </summary>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Function GetTrkmNumAft() As String
            ' Returns the String-typed count exactly as set; unlike GetTrkmNumBef it is not
            ' numeric.
            Return trkmNumAft
        End Function

        ''' <summary>
        ''' サービス情報区分取得：訂正時台帳用
        ''' </summary>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Function GetKkhitkKbn() As String
            Return kkhitkKbn
        End Function

        ''' <summary>
        ''' サービス情報区分指定がない場合：変更時台帳用
        ''' </summary>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Function GetServiceKbn() As String
            ' kkhitkKbn and serviceKbn are independent fields, and neither getter falls back to
            ' the other when one is empty.
            Return serviceKbn
        End Function


        ''' <summary>
        ''' The value is only stored; nothing here recalculates userWeightedAmount from it.
        ''' </summary>
        Public Sub SetBenefitRate(ByVal benefitRate As Short)
            Me.benefitRate = benefitRate
        End Sub

        Public Sub SetUserWeightedAmount(ByVal userWeightedAmount As Integer)
            Me.userWeightedAmount = userWeightedAmount
        End Sub

        ''' <summary>
        ''' 事業対象者実施区分　セット
        ''' </summary>
        ''' <remarks></remarks>
        Public Sub SetJigyoTaisyo(ByVal jigyoTaisyo As String)
            Me.jigyoTaisyo = jigyoTaisyo
        End Sub

        ''' <summary>
        ''' 作成年月日　セット
        ''' </summary>
        ''' <remarks></remarks>
        Public Sub SetCreateYMD(ByVal createYMD As String)
            Me.createYMD = createYMD
        End Sub

        ''' <summary>
        ''' 総合事業サービス種別　セット
        ''' </summary>
        ''' <remarks></remarks>
        Public Sub SetSogoServiceType(ByVal sogoServiceType As String)
            Me.sogoServiceType = sogoServiceType
        End Sub

        ''' <summary>
        ''' 総合事業サービス識別区分　セット
        ''' </summary>
        ''' <remarks></remarks>
        Public Sub SetSogoServiceCategoryType(ByVal sogoServiceCategoryType As String)
            Me.sogoServiceCategoryType = sogoServiceCategoryType
        End Sub

        ''' <summary>
        ''' 総合事業サービス内容変更区分　セット
        ''' </summary>
        ''' <remarks></remarks>
        Public Sub SetSogoServiceChangeType(ByVal sogoServiceChangeType As String)
            Me.sogoServiceChangeType = sogoServiceChangeType
        End Sub

        ''' <summary>
        ''' 総合事業・定率・定額区分　セット
        ''' </summary>
        ''' <remarks></remarks>
        Public Sub SetSogoRateGakuType(ByVal sogoRateGakuType As String)
            Me.sogoRateGakuType = sogoRateGakuType
        End Sub

        ''' <summary>
        ''' 証記載保険者番号　セット
        ''' </summary>
        ''' <remarks></remarks>
        Public Sub SetInsuranceNo(ByVal insuranceNo As String)
            Me.insuranceNo = insuranceNo
        End Sub

        ''' <summary>
        ''' 登録日　セット
        ''' </summary>
        ''' <remarks></remarks>
        Public Sub SetTrkmYmd(ByVal trkmYmd As String)
            Me.trkmYmd = trkmYmd
        End Sub

        ''' <summary>
        ''' 登録時回数BEF　セット
        ''' </summary>
        ''' <remarks></remarks>
        Public Sub SetTrkmNumBef(ByVal trkmNumBef As Integer)
            Me.trkmNumBef = trkmNumBef
        End Sub

        ''' <summary>
        ''' 実績確定区分　セット
        ''' </summary>
        ''' <remarks></remarks>
        Public Sub SetTrkmFlg(ByVal trkmFlg As String)
            Me.trkmFlg = trkmFlg
        End Sub

        ''' <summary>
        ''' 登録時回数AFT　セット
        ''' </summary>
        ''' <remarks></remarks>
        Public Sub SetTrkmNumAft(ByVal trkmNumAft As String)
            Me.trkmNumAft = trkmNumAft
        End Sub

        ''' <summary>
        ''' サービス情報区分　セット
        ''' </summary>
        ''' <remarks></remarks>
        Public Sub SetKkhitkKbn(ByVal kkhitkKbn As String)
            Me.kkhitkKbn = kkhitkKbn
        End Sub

        ''' <summary>
        ''' サービス情報区分指定がない場合　セット
        ''' </summary>
        ''' <remarks></remarks>
        Public Sub SetServiceKbn(ByVal serviceKbn As String)
            Me.serviceKbn = serviceKbn
        End Sub

        Public Overrides Function ToString() As String

            Dim sb As New StringBuilder

            ' MyBase.ToString is CareService's override, which itself begins with the Service
            ' text, so output reads Service, then CareService, then these lines.
            sb.Append(MyBase.ToString)
            ' Each String field is dereferenced with .ToString, so this method relies on no setter
            ' having stored Nothing; the constructor's String.Empty defaults satisfy that.
            sb.Append("給付率　　　　　                ：" & benefitRate.ToString & vbCrLf)
            sb.Append("利用者負担額　　　　　          ：" & userWeightedAmount.ToString & vbCrLf)
            sb.Append("事業対象者実施区分　　　　　     ：" & jigyoTaisyo.ToString & vbCrLf)
            sb.Append("作成年月日　　　　　          ：" & createYMD.ToString & vbCrLf)
            sb.Append("総合事業サービス類型　　　      ：" & sogoServiceType.ToString & vbCrLf)
            sb.Append("総合事業サービス識別区分　　　　 ：" & sogoServiceCategoryType.ToString & vbCrLf)
            sb.Append("総合事業サービス内容変更区分　　　　 ：" & sogoServiceChangeType.ToString & vbCrLf)
            sb.Append("総合事業定率・定額区分　　　　  ：" & sogoRateGakuType.ToString & vbCrLf)
            ' Lines run from benefit rate through insurer number only; the trkm fields, serviceKbn
            ' and kkhitkKbn are not written.
            sb.Append("証記載保険者番号      　　　　 ：" & insuranceNo.ToString & vbCrLf)
            ' Every line ends with vbCrLf, so text appended by a subclass override starts on a new
            ' line.
            Return sb.ToString

        End Function
    End Class

End Namespace
