' Assembles the invoice data for one user: office, a cloned user, service month, care state,
' defrayer and beneficiary numbers, care manager number, service code, units, unit price, claimed
' amount and remarks. Many getters read through the office, user or careState objects rather than
' stored copies, so those must be non-Nothing, which the parameterless constructor does not
' ensure. Clone is shallow, so office, user and careState are shared with the copy.
' SetBusinessOfficeType or SetCreationDate on a clone therefore changes what the original reports,
' while SetCareStateCode and setOffice only rebind the field on the object they are called on.
Imports Solratra.Zalvaria.Jigyosyo.Business.Ledger.MOffice
Imports Solratra.Zalvaria.Jigyosyo.Business.Ledger.MOffice.TO
Imports Solratra.Zalvaria.Jigyosyo.Business.Ledger.MUser
Imports Solratra.Zalvaria.Jigyosyo.Business.Ledger.MUser.TO

Public Class InvoiceSevenBasicInfo
    Implements ICloneable
    Private office As Office
    ''' <summary>
    ''' Holds the result of user.Clone, not the caller's reference, and GetUser hands this same
    ''' object back out.
    ''' </summary>
    Private user As User
    Private serviceMonth As String = ""
    ''' <summary>
    ''' Stays 0 until SetInvoiceYmmSeqNo is called; no constructor assigns it.
    ''' </summary>
    Private invoiceYmmSeqNo As Integer = 0
    Private styleNo As String = ""
    ''' <summary>
    ''' Nothing after the parameterless constructor; until SetCareStateCode runs, the care-state
    ''' getters then throw NullReferenceException.
    ''' </summary>
    Private careState As UserCareState = Nothing

    Private defrayerNo As String = ""
    Private beneficiaryNo As String = ""

    Private chargeCareManagerNumber As String = ""

    ''' <summary>
    ''' Expected to hold a two-character kind code followed by the item code. With the empty
    ''' default, GetServiceKindCode, GetServiceItemCode and GetServiceCodeHyphen all throw.
    ''' </summary>
    Private serviceCode As String = ""
    Private unitage As Integer = 0

    ''' <summary>
    ''' Kept in hundredths; GetUnitPricePoint divides by 100 for display.
    ''' </summary>
    Private unitPrice As Short = 0

    Private amountClaimed As Long = 0

    Private recapitulation As String = ""

    ''' <summary>
    ''' Leaves office, user and careState Nothing, so only the plainly stored fields are usable
    ''' until setOffice and SetCareStateCode fill office and careState.
    ''' </summary>
    Public Sub New()

    End Sub

    ''' <summary>
    ''' コンストラクタ
    ''' </summary>
    ''' <param name="user">利用者</param>
    ''' <remarks></remarks>
    Public Sub New(ByVal user As User)
        ' Reads the login office once, at construction.
        Me.office = OfficeLedger.GetInstance.GetLoginOffice()
        Me.user = user.Clone
        ' An empty care state gives the care-state getters an object to call instead of Nothing;
        ' SetCareStateCode later replaces it with real values.
        Me.careState = New UserCareState("", "", "")
    End Sub

    ''' <summary>
    ''' コンストラクタ
    ''' </summary>
    ''' <param name="user">利用者</param>
    ''' <param name="serviceMonth">サービス提供月</param>
    ''' <remarks></remarks>
    Public Sub New(ByVal user As User, ByVal serviceMonth As String)
        Me.serviceMonth = serviceMonth
        Me.office = OfficeLedger.GetInstance.GetLoginOffice()
        ' The clone is taken before the care-state lookup below, which runs on Me.user, so the
        ' state comes from the copy rather than the argument.
        Me.user = user.Clone
        'サービス提供月末時点の被保険者状態
        Me.careState = Me.user.GetUserCareStateByEndOfMonth(serviceMonth)

    End Sub

#Region "参照メソッド"
    ''' <summary>
    ''' 利用者の生活保護の有無判定
    ''' </summary>
    ''' <returns>生活保護の場合、真を返す</returns>
    ''' <remarks></remarks>
    Public Function IsLifeInsurance() As Boolean
        Return user.IsLifeInsurance()
    End Function

    ''' <summary>
    ''' 事業所クラス	を返す
    ''' </summary>
    ''' <returns>事業所クラス</returns>
    ''' <remarks></remarks>
    Public Function GetOffice() As Office
        Return office
    End Function
    ''' <summary>
    ''' 事業所番号を返す
    ''' </summary>
    ''' <returns>事業所番号</returns>
    ''' <remarks></remarks>
    Public Function GetOfficeNo() As String
        ' GetOfficeNo, GetOfficeName and GetBusinessOfficeType all need a non-Nothing office,
        ' which only the user constructors and setOffice provide.
        Return office.GetOfficeNo()
    End Function
    ''' <summary>
    ''' 事業所名を返す
    ''' </summary>
    ''' <returns>事業所名</returns>
    ''' <remarks></remarks>
    Public Function GetOfficeName() As String
        Return office.GetOfficeName()
    End Function
    ''' <summary>
    ''' 利用者クラス	を返す
    ''' </summary>
    ''' <returns>利用者クラス</returns>
    ''' <remarks></remarks>
    Public Function GetUser() As User
        ' Returns the held clone itself, so a caller who changes it also changes this record and
        ' any shallow Clone of it.
        Return user
    End Function
    ''' <summary>
    ''' 被保険者番号を返す
    ''' </summary>
    ''' <returns>被保険者番号</returns>
    ''' <remarks></remarks>
    Public Function GetInsuredNo() As String
        Return user.GetInsuredNo()
    End Function
    ''' <summary>
    ''' 氏名を返す
    ''' </summary>
    ''' <returns>氏名</returns>
    ''' <remarks></remarks>
    Public Function GetName() As String
        Return user.GetName()
    End Function
    ''' <summary>
    ''' 保険者番号を返す
    ''' </summary>
    ''' <returns>保険者番号</returns>
    ''' <remarks></remarks>
    Public Function GetInsuranceNo() As String
        Return user.GetInsuranceNo()
    End Function
    ''' <summary>
    ''' サービス提供月を返す
    ''' </summary>
    ''' <returns>サービス提供月</returns>
    ''' <remarks></remarks>
    Public Function GetServiceMonth() As String
        Return serviceMonth
    End Function
    ''' <summary>
    ''' 年月内連番号
    ''' </summary>
    ''' <returns>年月内連番号</returns>
    ''' <remarks></remarks>
    Public Function GetInvoiceYmmSeqNo() As Integer
        Return invoiceYmmSeqNo
    End Function
    ''' <summary>
    ''' 様式番号を返す
    ''' </summary>
    ''' <returns>様式番号</returns>
    ''' <remarks></remarks>
    Public Function GetStyleNo() As String
        Return styleNo
    End Function
    ''' <summary>
    ''' 事業所種別（種類計画か予防か）を返す
    ''' </summary>
    ''' <returns>事業所種別</returns>
    ''' <remarks></remarks>
    Public Function GetBusinessOfficeType() As String
        Return office.GetBusinessOfficeType()
    End Function
    ''' <summary>
    ''' 生年月日を返す
    ''' </summary>
    ''' <returns>生年月日</returns>
    ''' <remarks></remarks>
    Public Function GetBirthDay() As String
        Return user.GetBirthDay()
    End Function
    ''' <summary>
    ''' 性別コードを返す
    ''' </summary>
    ''' <returns>性別コード</returns>
    ''' <remarks></remarks>
    Public Function GetGenderCode() As String

        ' Returns the Integer 1 when IsMan is true and 2 otherwise; the declared String return
        ' type turns these into "1" or "2".
        If user.IsMan Then
            Return 1
        Else
            Return 2
        End If
    End Function
    ''' <summary>
    ''' 性別名を返す
    ''' </summary>
    ''' <returns>性別名</returns>
    ''' <remarks></remarks>
    Public Function GetSexName() As String

        Return user.GetGenderName()
    End Function

    ''' <summary>
    ''' 負担者番号を返す
    ''' </summary>
    ''' <returns>負担者番号</returns>
    ''' <remarks></remarks>
    Public Function GetDefrayerNo() As String
        Return defrayerNo
    End Function
    ''' <summary>
    ''' 受給者番号を返す
    ''' </summary>
    ''' <returns>受給者番号</returns>
    ''' <remarks></remarks>
    Public Function GetBeneficiaryNo() As String
        Return beneficiaryNo
    End Function

    ''' <summary>
    ''' 要介護状態区分名
    ''' </summary>
    ''' <returns>要介護状態区分名</returns>
    ''' <remarks></remarks>
    Public Function GetCareStateName() As String
        Return careState.GetCareStateName()
    End Function

    ''' <summary>
    ''' 要介護状態区分コード
    ''' </summary>
    ''' <returns>要介護状態区分コード</returns>
    ''' <remarks></remarks>
    Public Function GetCareStateCode() As String
        Return careState.GetCareStateCode()
    End Function
    ''' <summary>
    ''' 認定情報の適用開始年月日を返す
    ''' </summary>
    ''' <returns>適用開始年月日</returns>
    ''' <remarks></remarks>
    Public Function GetUserInsuranceStartYmd() As String
        Return careState.GetStartDate()
    End Function
    ''' <summary>
    ''' 認定情報の適用終了年月日を返す
    ''' </summary>
    '''  <returns>適用終了年月日</returns>
    ''' <remarks></remarks>
    Public Function GetUserInsuranceEndYmd() As String
        Return careState.GetEndDate()
    End Function
    ''' <summary>
    ''' サービス開始年月日を返す
    ''' </summary>
    ''' <returns>サービス開始年月日</returns>
    ''' <remarks></remarks>
    Public Function GetCreationDate() As String
        ' Reads through the user's service object, the same object that SetCreationDate writes to.
        Return user.GetUserService().GetCreationDate()
    End Function

    ''' <summary>
    ''' 担当介護支援専門員番号
    ''' </summary>
    ''' <returns>担当介護支援専門員番号</returns>
    ''' <remarks></remarks>
    Public Function GetChargeCareManagerNumber() As String
        Return chargeCareManagerNumber
    End Function
    ''' <summary>
    ''' サービス種類コードを返す
    ''' </summary>
    ''' <returns>サービス種類コード</returns>
    ''' <remarks></remarks>
    Public Function GetServiceKindCode() As String
        ' Example: "431001" gives kind "43" here and item "1001" from GetServiceItemCode.
        Return serviceCode.Substring(0, 2)
    End Function
    ''' <summary>
    ''' サービス項目コードを返す
    ''' </summary>
    ''' <returns>サービス項目コード</returns>
    ''' <remarks></remarks>
    Public Function GetServiceItemCode() As String
        Return serviceCode.Substring(2)
    End Function
    ''' <summary>
    ''' サービスコードを返す
    ''' </summary>
    ''' <returns>サービスコード</returns>
    ''' <remarks></remarks>
    Public Function GetServiceCode() As String
        Return serviceCode
    End Function

    ''' <summary>
    ''' サービスコードを返す（編集）
    ''' </summary>
    ''' <returns>サービスコード</returns>
    ''' <remarks></remarks>
    Public Function GetServiceCodeHyphen() As String
        ' Passes through an integer, so leading zeros are lost: "431001" becomes "43-1001", while
        ' "021234" becomes "2-1234". A non-numeric code throws InvalidCastException.
        Return CInt(serviceCode).ToString("##-####")
    End Function

    ''' <summary>
    ''' 単位数を返す
    ''' </summary>
    ''' <returns>単位数</returns>
    ''' <remarks></remarks>
    Public Function GetUnitage() As Integer
        Return unitage
    End Function
    ''' <summary>
    ''' 単価区分コードを返す
    ''' </summary>
    ''' <returns>単価区分コード</returns>
    ''' <remarks></remarks>
    Public Function GetUnitPrice() As Short
        Return unitPrice
    End Function

    ''' <summary>
    ''' 単価区分ポイント数を返す
    ''' </summary>
    ''' <returns>単価区分ポイント数</returns>
    ''' <remarks></remarks>
    Public Function GetUnitPricePoint() As String
        ' The / operator yields a Double, so 1000 formats as "10.00" and 5 as "0.05".
        Return (unitPrice / 100).ToString("#0.00")
    End Function

    ''' <summary>
    ''' 請求額を返す
    ''' </summary>
    ''' <returns>請求額</returns>
    ''' <remarks></remarks>
    Public Function GetAmountClaimed() As Long
        Return amountClaimed
    End Function
    ''' <summary>
    ''' 摘要（備考）を返す
    ''' </summary>
    ''' <returns>摘要（備考）</returns>
    ''' <remarks></remarks>
    Public Function GetRecapitulation() As String
        Return recapitulation
    End Function

#End Region

#Region "設定メソッド"

    Public Sub SetServiceMonth(ByVal serviceMonth As String)
        Me.serviceMonth = serviceMonth
    End Sub
    Public Sub SetInvoiceYmmSeqNo(ByVal invoiceYmmSeqNo As Integer)
        Me.invoiceYmmSeqNo = invoiceYmmSeqNo
    End Sub
    ''' <summary>
    ''' 様式番号を設定する
    ''' </summary>
    ''' <param name="styleNo">様式番号</param>
    ''' <remarks></remarks>
    Public Sub SetStyleNo(ByVal styleNo As String)
        Me.styleNo = styleNo
    End Sub
    ''' <summary>
    ''' Writes into the referenced Office object rather than a field of this record, so clones and
    ''' anything else holding that object see the new type.
    ''' </summary>
    Public Sub SetBusinessOfficeType(ByVal businessOfficeType As String)
        office.SetBusinessOfficeType(businessOfficeType)
    End Sub

    Public Sub SetDefrayerNo(ByVal defrayerNo As String)
        Me.defrayerNo = defrayerNo
    End Sub

    Public Sub SetBeneficiaryNo(ByVal beneficiaryNo As String)
        Me.beneficiaryNo = beneficiaryNo
    End Sub

    ''' <summary>
    ''' Writes into the user's service object, which a shallow Clone shares with this record.
    ''' </summary>
    Public Sub SetCreationDate(ByVal creationDate As String)
        user.GetUserService().SetCreationDate(creationDate)
    End Sub

    ''' <summary>
    ''' 要介護状態区分を設定する
    ''' </summary>
    ''' <param name="startDate">開始年月日</param>
    ''' <param name="endDate">終了年月日</param>
    ''' <param name="careStateCode">要介護状態区分コード</param>
    ''' <remarks></remarks>
    Public Sub SetCareStateCode(ByVal startDate As String, ByVal endDate As String, ByVal careStateCode As String)
        ' Whatever the current value, the field ends up bound to a new UserCareState built from
        ' the three arguments. The old object is not modified, so a clone made earlier keeps its
        ' own care state.
        If Not careState Is Nothing Then
            careState = Nothing
        End If
        careState = New UserCareState(startDate, endDate, careStateCode)

    End Sub

    Public Sub SetChargeCareManagerNumber(ByVal chargeCareManagerNumber As String)
        Me.chargeCareManagerNumber = chargeCareManagerNumber
    End Sub


    Public Sub SetServiceCode(ByVal serviceCode As String)
        Me.serviceCode = serviceCode
    End Sub

    Public Sub SetUnitage(ByVal unitage As Integer)
        Me.unitage = unitage
    End Sub

    Public Sub SetUnitPrice(ByVal unitPrice As Short)
        Me.unitPrice = unitPrice
    End Sub

    Public Sub SetAmountClaimed(ByVal amountClaimed As Long)
        Me.amountClaimed = amountClaimed
    End Sub

    Public Sub SetRecapitulation(ByVal recapitulation As String)
        Me.recapitulation = recapitulation
    End Sub

    ''' <summary>
    ''' クローンを作成する
    ''' </summary>
    ''' <returns>自クラスのクローン</returns>
    ''' <remarks></remarks>
    Public Function Clone() As Object Implements ICloneable.Clone
        ' Shallow copy: numbers and strings are separate per copy, but the office, user and
        ' careState references are shared until one side rebinds them.
        Return Me.MemberwiseClone()
    End Function
#End Region
    ''' <summary>
    ''' 事業所を指定する
    ''' </summary>
    ''' <param name="officeNo">事業所番号</param>
    ''' <remarks></remarks>
    Public Sub setOffice(ByVal officeNo As String)
        ' Rebinds office to the ledger's entry for the given number; other copies keep referencing
        ' the office they had before.
        Me.office = OfficeLedger.GetInstance.GetOffice(officeNo)
    End Sub

End Class
