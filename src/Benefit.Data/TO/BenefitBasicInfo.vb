Imports System.Globalization
Imports Solratra.Zalvaria.Jigyosyo.Business.ControlMaster
Imports Solratra.Zalvaria.Jigyosyo.Business.ControlMaster.TO
Imports Solratra.Zalvaria.Jigyosyo.Business.Ledger.MOffice
Imports Solratra.Zalvaria.Jigyosyo.Business.Ledger.MOffice.TO
Imports Solratra.Zalvaria.Jigyosyo.Business.Ledger.MUser.TO

Namespace Global.Solratra.Zalvaria.Jigyosyo.Business.Benefit.TO

    ''' <summary>
    ''' 給付管理票基本情報クラス
    ''' </summary>
    ''' <remarks>
    ''' 事業所・利用者・サービス提供年月ごとの給付管理票の見出し（作成区分、作成年月日、種別区分、
    ''' 要介護状態、居宅サービス計画作成区分、担当介護支援専門員、委託先）を表す。
    ''' 事業所と利用者は InvoiceSevenBasicInfo と同じく、ログイン事業所と利用者の複写を持つ。
    ''' </remarks>
    Public Class BenefitBasicInfo
        Implements ICloneable

#Region "フィールド"
        ''' <summary>事業所</summary>
        Private office As Office
        ''' <summary>利用者</summary>
        Private user As User
        ''' <summary>サービス提供年月</summary>
        Private serviceMonth As String = String.Empty
        ''' <summary>請求年月順番号</summary>
        Private invoiceYmmSeqNo As Integer = 0
        ''' <summary>様式番号</summary>
        Private styleNo As String = String.Empty
        ''' <summary>要介護状態</summary>
        Private careState As UserCareState = Nothing
        ''' <summary>居宅サービス計画作成区分コード</summary>
        Private creationType As String = String.Empty
        ''' <summary>給付管理票作成区分コード（1:新規 2:修正 3:取消）</summary>
        Private makingDivisionCode As String = "1"
        ''' <summary>給付管理票作成年月日(YYYYMMDD)</summary>
        Private makingDate As String = String.Empty
        ''' <summary>給付管理票種別区分コード（1:居宅介護支援 2:介護予防支援）</summary>
        Private typeDivisionCode As String = String.Empty
        ''' <summary>担当介護支援専門員番号</summary>
        Private chargeCareManagerNumber As String = String.Empty
        ''' <summary>委託先事業所番号</summary>
        Private consignmentOfficeNo As String = String.Empty
        ''' <summary>委託先担当介護支援専門員番号</summary>
        Private consignmentChargeCareManagerNumber As String = String.Empty
#End Region

#Region "コンストラクタ"
        ''' <summary>
        ''' コンストラクタ
        ''' </summary>
        ''' <param name="user">利用者</param>
        ''' <param name="serviceMonth">サービス提供月</param>
        ''' <remarks>
        ''' 新規の給付管理票として、作成区分「新規」、作成年月日は当日、種別区分はログイン事業所が
        ''' 当月に居宅介護支援（サービス種類43）を行う場合「1」、それ以外は「2」とする。
        ''' </remarks>
        Public Sub New(ByVal user As User, ByVal serviceMonth As String)
            ' Unlike SetServiceMonth, the month given here also decides the care state and the
            ' type division below.
            Me.serviceMonth = serviceMonth
            ' The office returned at construction is kept for the object's lifetime. Every office
            ' getter reads this same reference.
            Me.office = OfficeLedger.GetInstance.GetLoginOffice()
            ' The object holds the result of user.Clone, and the care state for the end of
            ' serviceMonth is read from this copy.
            Me.user = user.Clone
            'サービス提供月末時点の被保険者状態
            Me.careState = Me.user.GetUserCareStateByEndOfMonth(serviceMonth)
            ' InvariantCulture keeps the Gregorian year and ASCII digits, so the value is always
            ' eight characters in YYYYMMDD form, whatever the thread culture's calendar.
            Me.makingDate = DateTime.Today.ToString("yyyyMMdd", CultureInfo.InvariantCulture)
            ' Only an exact "43" from InvoiceSevenOfferService for this month gives type 1. Any
            ' other kind code, including an empty one, gives 2.
            If New InvoiceSevenOfferService(serviceMonth).GetServiceKindCode().Equals("43") Then
                Me.typeDivisionCode = "1"
            Else
                Me.typeDivisionCode = "2"
            End If
        End Sub
#End Region

#Region "参照メソッド"
        ''' <summary>事業所を返す</summary>
        Public Function GetOffice() As Office
            Return office
        End Function

        ''' <summary>事業所番号を返す</summary>
        Public Function GetOfficeNo() As String
            ' This reads from the held office on each call; the number is not stored separately.
            Return office.GetOfficeNo()
        End Function

        ''' <summary>事業所名を返す</summary>
        Public Function GetOfficeName() As String
            Return office.GetOfficeName()
        End Function

        ''' <summary>利用者を返す</summary>
        Public Function GetUser() As User
            Return user
        End Function

        ''' <summary>被保険者番号を返す</summary>
        Public Function GetInsuredNo() As String
            ' The insured and insurer numbers are read from the user copy on each call.
            Return user.GetInsuredNo()
        End Function

        ''' <summary>保険者番号を返す</summary>
        Public Function GetInsuranceNo() As String
            Return user.GetInsuranceNo()
        End Function

        ''' <summary>サービス提供月を返す</summary>
        Public Function GetServiceMonth() As String
            Return serviceMonth
        End Function

        ''' <summary>請求年月順番号を返す</summary>
        Public Function GetInvoiceYmmSeqNo() As Integer
            Return invoiceYmmSeqNo
        End Function

        ''' <summary>様式番号を返す</summary>
        Public Function GetStyleNo() As String
            Return styleNo
        End Function

        ''' <summary>生年月日を返す</summary>
        Public Function GetBirthDay() As String
            Return user.GetBirthDay()
        End Function

        ''' <summary>性別コード（1:男 2:女）を返す</summary>
        Public Function GetGenderCode() As String
            ' Any user for whom IsMan is false is reported as 2.
            If user.IsMan Then
                Return "1"
            Else
                Return "2"
            End If
        End Function

        ''' <summary>要介護状態区分コードを返す</summary>
        Public Function GetCareStateCode() As String
            ' The care-state getters all read the careState object. It holds the end-of-month
            ' state from the constructor until SetCareStateCode replaces it.
            Return careState.GetCareStateCode()
        End Function

        ''' <summary>要介護状態区分名を返す</summary>
        Public Function GetCareStateName() As String
            Return careState.GetCareStateName()
        End Function

        ''' <summary>認定有効期間の開始年月日を返す</summary>
        Public Function GetUserInsuranceStartYmd() As String
            Return careState.GetStartDate()
        End Function

        ''' <summary>認定有効期間の終了年月日を返す</summary>
        Public Function GetUserInsuranceEndYmd() As String
            Return careState.GetEndDate()
        End Function

        ''' <summary>居宅サービス計画作成区分コードを返す</summary>
        Public Function GetCreationType() As String
            Return creationType
        End Function

        ''' <summary>居宅サービス計画作成区分名を返す</summary>
        Public Function GetCreationTypeName() As String
            ' The code is looked up in the plan creation type list on every call. An unknown or
            ' empty code gives an empty string.
            Return GetCodeName(CodeNameMaster.GetInstance().GetServicePlanCreationTypes(), creationType)
        End Function

        ''' <summary>給付管理票作成区分コードを返す</summary>
        Public Function GetMakingDivisionCode() As String
            Return makingDivisionCode
        End Function

        ''' <summary>給付管理票作成区分名（情報区分）を返す</summary>
        Public Function GetMakingDivisionName() As String
            ' This uses the same lookup against the information division list. The default code 1
            ' is looked up like any other.
            Return GetCodeName(CodeNameMaster.GetInstance().GetInformationDivisions(), makingDivisionCode)
        End Function

        ''' <summary>給付管理票作成年月日を返す</summary>
        Public Function GetMakingDate() As String
            Return makingDate
        End Function

        ''' <summary>給付管理票種別区分コードを返す</summary>
        Public Function GetTypeDivisionCode() As String
            Return typeDivisionCode
        End Function

        ''' <summary>担当介護支援専門員番号を返す</summary>
        Public Function GetChargeCareManagerNumber() As String
            Return chargeCareManagerNumber
        End Function

        ''' <summary>委託先事業所番号を返す</summary>
        Public Function GetConsignmentOfficeNo() As String
            Return consignmentOfficeNo
        End Function

        ''' <summary>委託先担当介護支援専門員番号を返す</summary>
        Public Function GetConsignmentChargeCareManagerNumber() As String
            Return consignmentChargeCareManagerNumber
        End Function
#End Region

#Region "設定メソッド"
        ''' <summary>
        ''' サービス提供月を設定する（要介護状態はコンストラクタの月のまま）
        ''' </summary>
        Public Sub SetServiceMonth(ByVal serviceMonth As String)
            ' Only the month string changes. careState and typeDivisionCode keep the values
            ' derived from the constructor's month.
            Me.serviceMonth = serviceMonth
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
        ''' <param name="startDate">開始年月日</param>
        ''' <param name="endDate">終了年月日</param>
        ''' <param name="careStateCode">要介護状態区分コード</param>
        Public Sub SetCareStateCode(ByVal startDate As String, ByVal endDate As String, ByVal careStateCode As String)
            ' This builds a new object rather than changing the current one, so clones made
            ' earlier keep their old care state.
            careState = New UserCareState(startDate, endDate, careStateCode)
        End Sub

        Public Sub SetCreationType(ByVal creationType As String)
            Me.creationType = creationType
        End Sub

        Public Sub SetMakingDivisionCode(ByVal makingDivisionCode As String)
            Me.makingDivisionCode = makingDivisionCode
        End Sub

        Public Sub SetMakingDate(ByVal makingDate As String)
            Me.makingDate = makingDate
        End Sub

        Public Sub SetTypeDivisionCode(ByVal typeDivisionCode As String)
            Me.typeDivisionCode = typeDivisionCode
        End Sub

        Public Sub SetChargeCareManagerNumber(ByVal chargeCareManagerNumber As String)
            Me.chargeCareManagerNumber = chargeCareManagerNumber
        End Sub

        Public Sub SetConsignmentOfficeNo(ByVal consignmentOfficeNo As String)
            Me.consignmentOfficeNo = consignmentOfficeNo
        End Sub

        Public Sub SetConsignmentChargeCareManagerNumber(ByVal consignmentChargeCareManagerNumber As String)
            Me.consignmentChargeCareManagerNumber = consignmentChargeCareManagerNumber
        End Sub

        ''' <summary>
        ''' クローンを作成する（事業所・利用者・要介護状態は複写元と共有する）
        ''' </summary>
        Public Function Clone() As Object Implements ICloneable.Clone
            ' Strings and numbers become independent in the copy, but office, user and careState
            ' point to the same objects as the original.
            Return Me.MemberwiseClone()
        End Function
#End Region

#Region "ユーティリティメソッド"
        ''' <summary>
        ''' コード名称リストからコードに一致する名称を返す（ない場合は空文字）
        ''' </summary>
        Private Shared Function GetCodeName(ByVal codeNames As IList, ByVal code As String) As String
            ' This is a linear search that returns the first matching name. On duplicate codes,
            ' the list order decides which name wins.
            For Each codeName As CodeName In codeNames
                If codeName.GetCode().Equals(code) Then
                    Return codeName.GetName()
                End If
            Next
            ' No match, or an empty list, gives String.Empty rather than Nothing.
            Return String.Empty
        End Function
#End Region

    End Class

End Namespace
