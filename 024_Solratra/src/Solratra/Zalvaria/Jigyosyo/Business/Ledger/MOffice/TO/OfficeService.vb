Imports Solratra.Zalvaria.Jigyosyo.Business.Master.TO
Imports Solratra.Zalvaria.Jigyosyo.Business.Master
Imports Solratra.Zalvaria.Jigyosyo.Business.ControlMaster.TO
Imports Solratra.Zalvaria.Jigyosyo.Business.ControlMaster
Imports System.Text

Namespace Solratra.Zalvaria.Jigyosyo.Business.Ledger.MOffice.TO

    ''' <summary>
    ''' Service settings of one office. Identity for equality is the service kind code and start
    ''' month. Code-name fields hold entries taken from the master lists.
    ''' </summary>
    Public Class OfficeService
        Implements ICloneable

        ''' <summary>
        ''' 事業所のサービス種類
        ''' </summary>
        ''' <remarks></remarks>
        Private serviceKind As ServiceKind

        ''' <summary>
        ''' 食費・居住費
        ''' </summary>
        ''' <remarks></remarks>
        Private foodResidentCost As New OfficeServiceFoodResidentBaseCost

        ''' <summary>
        ''' 適用開始年月
        ''' </summary>
        ''' <remarks></remarks>
        Private startMonth As String = String.Empty

        ''' <summary>
        ''' 適用終了年月
        ''' </summary>
        ''' <remarks></remarks>
        Private endMonth As String = "999999"

        ''' <summary>
        ''' 割引率
        ''' </summary>
        ''' <remarks></remarks>
        Private discountRate As Short = 0

        ''' <summary>
        ''' 地域区分
        ''' </summary>
        ''' <remarks></remarks>
        Private areaType As CodeName

        ''' <summary>
        ''' 特定事業所加算
        ''' </summary>
        ''' <remarks></remarks>
        Private tokuteiJigyousyo As CodeName

        ''' <summary>
        ''' 社福法人軽減
        ''' </summary>
        ''' <remarks></remarks>
        Private socialWelfareReduction As Boolean = False

        ''' <summary>
        ''' 特別地域加算
        ''' </summary>
        ''' <remarks></remarks>
        Private specialAdder As String = String.Empty

        ''' <summary>
        ''' 地域状況
        ''' </summary>
        ''' <remarks></remarks>
        Private areaStatus As String = String.Empty

        ''' <summary>
        ''' 規模状況
        ''' </summary>
        ''' <remarks></remarks>
        Private scaleStatus As String = String.Empty

        ''' <summary>
        ''' 処遇改善加算
        ''' </summary>
        ''' <remarks></remarks>
        Private syogukaizen As CodeName

        ''' <summary>
        ''' 食費・居住費レコードを持っているかどうか
        ''' 食費居住費マスタの有無を判断するのに利用する。
        ''' </summary>
        ''' <remarks></remarks>
        Private hasFoodResidentCost As Boolean = False

        ''' <summary>
        ''' 指定されたサービス種類で初期化する。
        ''' </summary>
        ''' <param name="serviceType">サービス種別</param>
        ''' <param name="serviceKindCode">サービス種類コード</param>
        ''' <param name="startMonth">適用開始年月</param>
        ''' <remarks></remarks>
        Public Sub New(ByVal serviceType As ServiceType, ByVal serviceKindCode As String, ByVal startMonth As String)
            ' Every getter that reads the service kind dereferences it, so this master lookup must
            ' yield a value for the given type, code and month.
            Me.serviceKind = Master.ServiceKindMaster.GetInstance().GetServiceKind(serviceType, serviceKindCode, startMonth)
            ' Together with the service kind code, this month forms the identity used by Equals
            ' and GetHashCode.
            Me.startMonth = startMonth
        End Sub

        ''' <summary>
        ''' サービス種類を返す。
        ''' </summary>
        ''' <returns>サービス種類</returns>
        ''' <remarks></remarks>
        Public Function GetServiceKind() As ServiceKind
            Return Me.serviceKind
        End Function

        ''' <summary>
        ''' サービス種類コードを返す
        ''' </summary>
        ''' <returns>サービス種類コード</returns>
        ''' <remarks></remarks>
        Public Function GetServiceKindCode() As String
            ' This throws if the constructor's master lookup found no service kind.
            Return Me.serviceKind.GetServiceKindCode
        End Function

        ''' <summary>
        ''' サービス種類名を返す。
        ''' </summary>
        ''' <returns>サービス種類名</returns>
        ''' <remarks></remarks>
        Public Function GetServiceKindName() As String
            Return Me.serviceKind.GetServiceKindName
        End Function

        ''' <summary>
        ''' 識別番号を返す。
        ''' </summary>
        ''' <returns>識別番号</returns>
        ''' <remarks></remarks>
        Public Function GetIdentificationNo() As IdentificationNo
            Return Me.serviceKind.GetIdentificationNo
        End Function

        ''' <summary>
        ''' 適用開始年月を返す
        ''' </summary>
        ''' <returns>適用開始年月</returns>
        ''' <remarks></remarks>
        Public Function GetStartMonth() As String
            Return Me.startMonth
        End Function

        ''' <summary>
        ''' 適用終了年月を返す
        ''' </summary>
        ''' <returns>適用終了年月</returns>
        ''' <remarks></remarks>
        Public Function GetEndMonth() As String
            Return Me.endMonth
        End Function

        ''' <summary>
        ''' 割引率を返す
        ''' </summary>
        ''' <returns>割引率</returns>
        ''' <remarks></remarks>
        Public Function GetDiscountRate() As Short
            Return Me.discountRate
        End Function

        ''' <summary>
        ''' 特定事業所加算の特定コードを返す。
        ''' </summary>
        ''' <returns>特定コード</returns>
        ''' <remarks></remarks>
        Public Function GetTokuteiJigyousyo() As String
            ' When nothing has been set, the result is an empty string, not Nothing, so callers
            ' can compare it directly.
            If Me.tokuteiJigyousyo IsNot Nothing Then
                Return Me.tokuteiJigyousyo.GetCode
            Else
                Return String.Empty
            End If
        End Function

        ''' <summary>
        ''' 特定事業所加算の名称を返す。
        ''' </summary>
        ''' <returns>特定事業所加算の名称</returns>
        ''' <remarks></remarks>
        Public Function GetTokuteiJigyousyoName() As String
            ' The name comes from the master list by code. The first entry with that code wins.
            If Me.tokuteiJigyousyo IsNot Nothing Then
                Dim tokuteiJigyousyoCode As String = String.Empty
                Dim tokuteiJigyousyoList As IList = CodeNameMaster.GetInstance.GetTokuteiCode
                tokuteiJigyousyoCode = Me.tokuteiJigyousyo.GetCode
                For Each tokuteiJigyous As CodeName In tokuteiJigyousyoList
                    If tokuteiJigyous.GetCode.Equals(tokuteiJigyousyoCode) Then
                        Return tokuteiJigyous.GetName
                    End If
                Next
            Else
                Return String.Empty
            End If
            ' This is reached when the stored code is no longer in the master list, so the caller
            ' sees an empty string rather than an error.
            Return String.Empty
        End Function

        ''' <summary>
        ''' 処遇改善加算の処遇コードを返す。
        ''' </summary>
        ''' <returns>処遇改善コード</returns>
        ''' <remarks></remarks>
        Public Function GetSyogukaizen() As String
            If Me.syogukaizen IsNot Nothing Then
                Return Me.syogukaizen.GetCode
            Else
                Return String.Empty
            End If
        End Function

        ''' <summary>
        ''' 処遇改善加算の名称を返す
        ''' </summary>
        ''' <returns>処遇改善加算名称</returns>
        ''' <remarks></remarks>
        Public Function GetSyogukaizenName() As String
            If Me.syogukaizen IsNot Nothing Then
                Dim syogukaizenCode As String = String.Empty
                Dim syogukaizenList As IList = CodeNameMaster.GetInstance.GetSyogukaizenCode
                syogukaizenCode = Me.syogukaizen.GetCode
                For Each syogukaizen As CodeName In syogukaizenList
                    If syogukaizen.GetCode.Equals(syogukaizenCode) Then
                        Return syogukaizen.GetName
                    End If
                Next
            Else
                Return String.Empty
            End If
            ' This is reached when the code is missing from the GetSyogukaizenCode list.
            Return String.Empty
        End Function

        ''' <summary>
        ''' 処遇改善加算を返す。
        ''' </summary>
        ''' <returns>処遇改善加算</returns>
        ''' <remarks></remarks>
        Public Function GetSyogukaizenType() As String
            If Me.syogukaizen IsNot Nothing Then
                Dim syogukaizenCode As String = String.Empty
                ' This searches a different master list from GetSyogukaizenName, using the same
                ' stored code. The returned text depends on which list is consulted.
                Dim syogukaizenList As IList = CodeNameMaster.GetInstance.GetSyogukaizenType
                syogukaizenCode = Me.syogukaizen.GetCode
                For Each syogukaizen As CodeName In syogukaizenList
                    If syogukaizen.GetCode.Equals(syogukaizenCode) Then
                        Return syogukaizen.GetName
                    End If
                Next
            Else
                Return String.Empty
            End If
            ' This is reached when the code is missing from the GetSyogukaizenType list.
            Return String.Empty
        End Function

        ''' <summary>
        ''' 新処遇改善加算を返す。
        ''' </summary>
        ''' <returns>新処遇改善加算</returns>
        ''' <remarks></remarks>
        Public Function GetNewSyogukaizenType() As String
            If Me.syogukaizen IsNot Nothing Then
                Dim syogukaizenCode As String = String.Empty
                ' This searches the GetNewSyogukaizenType list. A code present only in the older
                ' lists yields an empty string here.
                Dim syogukaizenList As IList = CodeNameMaster.GetInstance.GetNewSyogukaizenType
                syogukaizenCode = Me.syogukaizen.GetCode
                For Each syogukaizen As CodeName In syogukaizenList
                    If syogukaizen.GetCode.Equals(syogukaizenCode) Then
                        Return syogukaizen.GetName
                    End If
                Next
            Else
                Return String.Empty
            End If
            ' This is reached when the code is missing from the GetNewSyogukaizenType list.
            Return String.Empty
        End Function

        ''' <summary>
        ''' 地域区分コードを返す
        ''' </summary>
        ''' <returns>地域区分</returns>
        ''' <remarks></remarks>
        Public Function GetAreaType() As String
            ' When nothing has been set, the result is an empty string, not Nothing.
            If Me.areaType IsNot Nothing Then
                Return Me.areaType.GetCode
            Else
                Return String.Empty
            End If
        End Function

        ''' <summary>
        ''' 地域区分名称を返す
        ''' </summary>
        ''' <returns>地域区分名称</returns>
        ''' <remarks></remarks>
        Public Function GetAreaTypeName() As String
            If Me.areaType IsNot Nothing Then
                Dim areaTypeCode As String = String.Empty
                Dim areaTypeList As IList = CodeNameMaster.GetInstance.GetAreaTypes
                ' The name shown can differ from the stored area code. A special addition of "1"
                ' looks up entry "6" instead, and area status "2" together with scale status "2"
                ' looks up entry "7". The special-addition check comes first, so it wins when both
                ' hold. All three strings must be non-Nothing here, because Equals is called on
                ' each of them.
                If Me.specialAdder.Equals("1") Then
                    areaTypeCode = "6"
                ElseIf (Me.areaStatus.Equals("2")) AndAlso (Me.scaleStatus.Equals("2")) Then
                    areaTypeCode = "7"
                Else
                    areaTypeCode = Me.areaType.GetCode
                End If
                For Each areaType As CodeName In areaTypeList
                    If areaType.GetCode.Equals(areaTypeCode) Then
                        Return areaType.GetName
                    End If
                Next
            Else
                Return String.Empty
            End If
            ' This is reached when neither the overridden code nor the stored code is in the area
            ' list.
            Return String.Empty
        End Function

        ''' <summary>
        ''' 特別地域加算を返す
        ''' </summary>
        ''' <returns>特別地域加算</returns>
        ''' <remarks></remarks>
        Public Function GetSpecialAdder() As String
            Return Me.specialAdder
        End Function

        ''' <summary>
        ''' 食費・居住費を返す。
        ''' </summary>
        ''' <returns>食費・居住費マスタ</returns>
        ''' <remarks></remarks>
        Public Function GetFoodResidentCost() As OfficeServiceFoodResidentBaseCost
            Return Me.foodResidentCost
        End Function

        ''' <summary>
        ''' 社福法人軽減フラグを返す
        ''' </summary>
        ''' <returns>true:軽減, false:未軽減</returns>
        ''' <remarks></remarks>
        Public Function IsSocialWelfareReduction() As Boolean
            Return Me.socialWelfareReduction
        End Function

        ''' <summary>
        ''' 地域状況を返す
        ''' </summary>
        ''' <returns>地域状況</returns>
        ''' <remarks></remarks>
        Public Function GetAreaStatus() As String
            Return Me.areaStatus
        End Function

        ''' <summary>
        ''' 規模状況を返す
        ''' </summary>
        ''' <returns>規模状況</returns>
        ''' <remarks></remarks>
        Public Function GetScaleStatus() As String
            Return Me.scaleStatus
        End Function

        ''' <summary>
        ''' 適用開始年月を設定する。
        ''' </summary>
        ''' <param name="startMonth">適用開始年月</param>
        ''' <remarks></remarks>
        Public Sub SetStartMonth(ByVal startMonth As String)
            ' The start month is part of the identity used by Equals and GetHashCode. Changing it
            ' while the instance sits in a hashed collection leaves it under its old hash.
            Me.startMonth = startMonth
        End Sub

        ''' <summary>
        ''' 適用終了年月を設定する。最大値は"999999"
        ''' </summary>
        ''' <param name="endMonth">適用終了年月</param>
        ''' <remarks></remarks>
        Public Sub SetEndMonth(ByVal endMonth As String)
            ' The value is stored as given. The default "999999" is the documented maximum and
            ' stands for no end month.
            Me.endMonth = endMonth
        End Sub

        ''' <summary>
        ''' 割引率を設定する。
        ''' </summary>
        ''' <param name="discountRate">割引率</param>
        ''' <remarks></remarks>
        Public Sub SetDiscountRate(ByVal discountRate As Short)
            Me.discountRate = discountRate
        End Sub

        ''' <summary>
        ''' 地域区分を設定する。
        ''' </summary>
        ''' <param name="areaTypeCode">地域区分コード</param>
        ''' <remarks></remarks>
        Public Sub SetAreaType(ByVal areaTypeCode As String)
            ' The loop does not stop at the first match. With duplicate codes the last matching
            ' entry is kept. When nothing matches, the previous value stays unchanged and no error
            ' is raised, so an unknown code leaves the field as it was.
            Dim areaTypeList As IList = CodeNameMaster.GetInstance.GetAreaTypes
            Dim areaType As CodeName
            For Each areaType In areaTypeList
                If areaType.GetCode.Equals(areaTypeCode) Then
                    Me.areaType = areaType
                End If
            Next
        End Sub

        ''' <summary>
        ''' 特定事業所を設定する。
        ''' </summary>
        ''' <param name="tokuteiJigyousyoCode">特定事業所コード</param>
        ''' <remarks></remarks>
        Public Sub SetTokuteiJigyousyo(ByVal tokuteiJigyousyoCode As String)
            ' The loop does not stop at the first match. An unknown code leaves the current value
            ' in place, and among duplicates the last match is kept.
            Dim tokuteiJigyousyoList As IList = CodeNameMaster.GetInstance.GetTokuteiCode
            Dim tokuteiJigyousyo As CodeName
            For Each tokuteiJigyousyo In tokuteiJigyousyoList
                If tokuteiJigyousyo.GetCode.Equals(tokuteiJigyousyoCode) Then
                    Me.tokuteiJigyousyo = tokuteiJigyousyo
                End If
            Next
        End Sub

        ''' <summary>
        ''' 処遇改善加算を設定する。
        ''' </summary>
        ''' <param name="syogukaizenCode">処遇改善コード</param>
        ''' <remarks></remarks>
        Public Sub SetSyogukaizen(ByVal syogukaizenCode As String)
            ' The code is checked against the GetSyogukaizenCode list only. The name getters that
            ' read GetSyogukaizenType and GetNewSyogukaizenType need the same code to appear in
            ' those lists too, or they return an empty string. An unknown code leaves the current
            ' value in place.
            Dim syogukaizenList As IList = CodeNameMaster.GetInstance.GetSyogukaizenCode
            Dim syogukaizen As CodeName
            For Each syogukaizen In syogukaizenList
                If syogukaizen.GetCode.Equals(syogukaizenCode) Then
                    Me.syogukaizen = syogukaizen
                End If
            Next
        End Sub

        ''' <summary>
        ''' 特別地域加算を設定する。
        ''' </summary>
        ''' <param name="specialAdder"></param>
        ''' <remarks></remarks>
        Public Sub SetSpecialAdder(ByVal specialAdder As String)
            Me.specialAdder = specialAdder
        End Sub

        ''' <summary>
        ''' 社福軽減フラグを設定する。
        ''' </summary>
        ''' <param name="socialWelfareReduction">true:軽減 false:未軽減</param>
        ''' <remarks></remarks>
        Public Sub SetSocialWelfareReduction(ByVal socialWelfareReduction As Boolean)
            Me.socialWelfareReduction = socialWelfareReduction
        End Sub

        ''' <summary>
        ''' 地域状況を設定する
        ''' </summary>
        ''' <param name="areaStatus">地域状況</param>
        ''' <remarks></remarks>
        Public Sub SetAreaStatus(ByVal areaStatus As String)
            Me.areaStatus = areaStatus
        End Sub

        ''' <summary>
        ''' 規模状況を設定する
        ''' </summary>
        ''' <param name="scaleStatus">規模状況</param>
        ''' <remarks></remarks>
        Public Sub SetScaleStatus(ByVal scaleStatus As String)
            Me.scaleStatus = scaleStatus
        End Sub

        ''' <summary>
        ''' 食費・居住費を設定する。
        ''' </summary>
        ''' <param name="cost">食費・居住費マスタ</param>
        ''' <remarks></remarks>
        Public Sub SetFoodResidentCost(ByVal cost As OfficeServiceFoodResidentBaseCost)
            ' This replaces the shared object reference. Later changes the caller makes to the
            ' same object show here too.
            Me.foodResidentCost = cost
        End Sub

        ''' <summary>
        ''' 等価チェック
        ''' </summary>
        ''' <param name="obj"></param>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Overrides Function Equals(ByVal obj As Object) As Boolean
            ' Identity is only the service kind code plus the start month. Two services with
            ' different discount rates, area types or costs still compare equal. The method
            ' overrides Object.Equals, so it also runs when the instance is held as Object.
            If TypeOf obj Is OfficeService = False Then
                Return False
            End If
            Dim service As OfficeService = DirectCast(obj, OfficeService)
            If Me.serviceKind.GetServiceKindCode.Equals(service.serviceKind.GetServiceKindCode()) AndAlso _
                Me.startMonth.Equals(service.startMonth) Then
                Return True
            Else
                Return False
            End If
        End Function

        ''' <summary>
        ''' HashCode
        ''' </summary>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Overrides Function GetHashCode() As Integer
            ' This must stay consistent with Equals, so it hashes the same two values and nothing
            ' else. For example, two services with the same kind code and the same start month
            ' give the same XOR result. Like Equals, it overrides the Object member, so hashing
            ' through an Object reference uses it.
            Dim serviceKindCodeHash As Integer = Me.serviceKind.GetServiceKindCode.GetHashCode
            Dim startMonthHash As Integer = Me.startMonth.GetHashCode
            Return serviceKindCodeHash Xor startMonthHash
        End Function

        ''' <summary>
        ''' 複製：設定値をすべて値渡しする。
        ''' 食費居住費の情報は含めない。
        ''' </summary>
        ''' <returns>全く同じ事業所サービス</returns>
        ''' <remarks></remarks>
        Public Function DeepCopy() As OfficeService
            ' The copy is rebuilt by looking the service kind up in the master again, using this
            ' instance's type, code and start month. It does not reuse the same object.
            Dim copy As New OfficeService(Me.serviceKind.GetServiceType, _
                                        Me.serviceKind.GetServiceKindCode, _
                                        Me.startMonth)
            copy.SetEndMonth(Me.endMonth)
            copy.SetDiscountRate(Me.discountRate)
            copy.SetSpecialAdder(Me.specialAdder)

            If Me.areaType IsNot Nothing Then
                ' Code-name fields are re-resolved from the master lists by code. If the master no
                ' longer lists a code, that field of the copy stays Nothing.
                copy.SetAreaType(Me.areaType.GetCode)
            End If

            copy.SetSocialWelfareReduction(Me.socialWelfareReduction)

            If Me.tokuteiJigyousyo IsNot Nothing Then
                copy.SetTokuteiJigyousyo(Me.tokuteiJigyousyo.GetCode)
            End If

            If Me.syogukaizen IsNot Nothing Then
                copy.SetSyogukaizen(Me.syogukaizen.GetCode())
            End If

            copy.SetAreaStatus(Me.areaStatus)
            copy.SetScaleStatus(Me.scaleStatus)

            '食費居住費はここでコピーを改めて生成してセットする。
            Dim costCopy As New OfficeServiceFoodResidentBaseCost
            costCopy.SetFoodCost(Me.foodResidentCost.GetFoodCost())
            costCopy.SetUnitPrivateRoomCost(Me.foodResidentCost.GetUnitPrivateRoomCost())
            costCopy.SetUnitSemiPrivateRoomCost(Me.foodResidentCost.GetUnitSemiPrivateRoomCost())
            costCopy.SetPrivateRoomCost(Me.foodResidentCost.GetPrivateRoomCost())
            costCopy.SetLargeRoomCost(Me.foodResidentCost.GetLargeRoomCost())
            costCopy.SetHiyou_shin1(Me.foodResidentCost.GetHiyou_shin1)
            costCopy.SetHiyou_shin2(Me.foodResidentCost.GetHiyou_shin2)
            costCopy.SetHiyou_shin3(Me.foodResidentCost.GetHiyou_shin3)
            copy.SetFoodResidentCost(costCopy)
            copy.SetHasFoodResidentCost(Me.hasFoodResidentCost)
            Return copy
        End Function

        ''' <summary>
        ''' 処遇改善Ⅰ,Ⅱ,Ⅲかどうかを返す
        ''' </summary>
        ''' <returns>処遇改善Ⅰ,Ⅱ,Ⅲであればtrue</returns>
        ''' <remarks></remarks>
        Public Function IsSyogukaizen() As Boolean
            ' Codes "2" through "5" count as set. Any other code returns False, including the
            ' empty string returned when nothing is set.
            Select Case Me.GetSyogukaizen
                Case "2"
                    Return True
                Case "3"
                    Return True
                Case "4"
                    Return True
                Case "5"
                    Return True
            End Select
            Return False
        End Function

        ''' <summary>
        ''' 食費・居住費を持っているかどうかを返す
        ''' </summary>
        ''' <returns>true:持っている false:持っていない</returns>
        ''' <remarks>
        ''' 使用用途としては、食費居住費マスタの有無を判断するのに利用する。</remarks>
        Public Function GetHasFoodResidentCost() As Boolean
            Return Me.hasFoodResidentCost
        End Function

        ''' <summary>
        ''' 食費・居住費を持っているかどうかを設定する。
        ''' </summary>
        ''' <param name="hasFoodResidentCost">true:持っている false:持っていない</param>
        ''' <remarks></remarks>
        Public Sub SetHasFoodResidentCost(ByVal hasFoodResidentCost As Boolean)
            ' The cost object always exists with zero defaults, so its presence cannot show
            ' whether a cost record exists. This flag carries that separately.
            Me.hasFoodResidentCost = hasFoodResidentCost
        End Sub

        ''' <summary>
        ''' 複製
        ''' </summary>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Function Clone() As Object Implements System.ICloneable.Clone
            ' A shallow copy. The clone shares the same food and housing cost object, service kind
            ' and code-name entries as the original. A change made through
            ' clone.GetFoodResidentCost() therefore shows in the original too. Use DeepCopy when
            ' the costs must be independent.
            Return Me.MemberwiseClone
        End Function

        ''' <summary>
        ''' This is declared Overloads, so string conversion through an Object reference still uses
        ''' Object.ToString.
        ''' </summary>
        Public Overloads Function ToString() As String

            Dim strBuf As New StringBuilder
            strBuf.Append("サービス種類：" & Me.serviceKind.GetServiceKindCode & vbCrLf)
            strBuf.Append("適用開始年月：" & Me.startMonth & vbCrLf)
            strBuf.Append("適用終了年月：" & Me.endMonth & vbCrLf)
            strBuf.Append("割引率　　　：" & Me.discountRate & vbCrLf)
            ' Area type and the staff-pay addition show as empty when they are not set. Only the
            ' area type's stored name is shown here, not the overridden name from GetAreaTypeName.
            strBuf.Append("地域区分　　：" & If(Me.areaType IsNot Nothing, Me.areaType.GetName, String.Empty) & vbCrLf)
            strBuf.Append("社福法人軽減：" & Me.socialWelfareReduction & vbCrLf)
            strBuf.Append("特別地域加算：" & Me.specialAdder & vbCrLf)
            strBuf.Append("処遇改善加算：" & Me.GetSyogukaizen() & vbCrLf)
            strBuf.Append("--- 食費・居住費 ---" & vbCrLf)
            ' The food and housing cost object must not be Nothing. SetFoodResidentCost accepts
            ' whatever it is given.
            strBuf.Append(Me.foodResidentCost.ToString & vbCrLf)
            strBuf.Append("--------------------" & vbCrLf)

            Return strBuf.ToString
        End Function

    End Class

    ''' <summary>
    ''' Eight meal and housing amounts, each a Short defaulting to 0. Values above 32767 cannot be
    ''' held.
    ''' </summary>
    Public Class OfficeServiceFoodResidentBaseCost
        Implements ICloneable

        ''' <summary>
        ''' 食費
        ''' </summary>
        ''' <remarks></remarks>
        Dim foodCost As Short = 0

        ''' <summary>
        ''' ユニットにかかる個室
        ''' </summary>
        ''' <remarks></remarks>
        Dim unitPrivateRoomCost As Short = 0

        ''' <summary>
        ''' ユニットにかかる多床室
        ''' </summary>
        ''' <remarks></remarks>
        Dim unitSemiPrivateRoomCost As Short = 0

        ''' <summary>
        ''' 個室にかかる個室
        ''' </summary>
        ''' <remarks></remarks>
        Dim privateRoomCost As Short = 0

        ''' <summary>
        ''' 多床室にかかる個室
        ''' </summary>
        ''' <remarks></remarks>
        Dim largeRoomCost As Short = 0

        ''' <summary>
        ''' ユニットにかかる費用
        ''' </summary>
        ''' <remarks></remarks>
        Dim hiyou_shin1 As Short = 0

        ''' <summary>
        ''' 個室にかかる費用
        ''' </summary>
        ''' <remarks></remarks>
        Dim hiyou_shin2 As Short = 0

        ''' <summary>
        ''' 多床室にかかる費用
        ''' </summary>
        ''' <remarks></remarks>
        Dim hiyou_shin3 As Short = 0

        ''' <summary>
        ''' 食費を返す
        ''' </summary>
        ''' <returns>食費</returns>
        ''' <remarks></remarks>
        Public Function GetFoodCost() As Short
            Return Me.foodCost
        End Function

        ''' <summary>
        ''' ユニットにかかる個室費用を返す
        ''' </summary>
        ''' <returns>ユニットにかかる個室費用</returns>
        ''' <remarks></remarks>
        Public Function GetUnitPrivateRoomCost() As Short
            Return Me.unitPrivateRoomCost
        End Function

        ''' <summary>
        ''' ユニットにかかる多床室費用を返す
        ''' </summary>
        ''' <returns>ユニットにかかる多床室費用</returns>
        ''' <remarks></remarks>
        Public Function GetUnitSemiPrivateRoomCost() As Short
            Return Me.unitSemiPrivateRoomCost
        End Function

        ''' <summary>
        ''' 個室にかかる個室費用を返す
        ''' </summary>
        ''' <returns>個室にかかる個室費用</returns>
        ''' <remarks></remarks>
        Public Function GetPrivateRoomCost() As Short
            Return Me.privateRoomCost
        End Function

        ''' <summary>
        ''' 多床室にかかる多床室費用を返す
        ''' </summary>
        ''' <returns>多床室にかかる多床室費用</returns>
        ''' <remarks></remarks>
        Public Function GetLargeRoomCost() As Short
            Return Me.largeRoomCost
        End Function

        ''' <summary>
        ''' ユニットにかかる費用を返す
        ''' </summary>
        ''' <returns>ユニットにかかる費用</returns>
        ''' <remarks></remarks>
        Public Function GetHiyou_shin1() As Short
            Return Me.hiyou_shin1
        End Function

        ''' <summary>
        ''' 個室にかかる費用を返す
        ''' </summary>
        ''' <returns>個室にかかる費用</returns>
        ''' <remarks></remarks>
        Public Function GetHiyou_shin2() As Short
            Return Me.hiyou_shin2
        End Function

        ''' <summary>
        ''' 多床室にかかる費用を返す
        ''' </summary>
        ''' <returns>多床室にかかる費用</returns>
        ''' <remarks></remarks>
        Public Function GetHiyou_shin3() As Short
            Return Me.hiyou_shin3
        End Function

        ''' <summary>
        ''' 食費を設定する
        ''' </summary>
        ''' <param name="foodCost">食費</param>
        ''' <remarks></remarks>
        Public Sub SetFoodCost(ByVal foodCost As Short)
            Me.foodCost = foodCost
        End Sub

        ''' <summary>
        ''' 居住費（ユニットにかかる個室）を設定する
        ''' </summary>
        ''' <param name="unitPrivateRoomCost">居住費（ユニットにかかる個室）</param>
        ''' <remarks></remarks>
        Public Sub SetUnitPrivateRoomCost(ByVal unitPrivateRoomCost As Short)
            Me.unitPrivateRoomCost = unitPrivateRoomCost
        End Sub

        ''' <summary>
        ''' 居住費（ユニットにかかる多床室）を設定する
        ''' </summary>
        ''' <param name="unitSemiPrivateRoomCost">居住費（ユニットにかかる多床室）</param>
        ''' <remarks></remarks>
        Public Sub SetUnitSemiPrivateRoomCost(ByVal unitSemiPrivateRoomCost As Short)
            Me.unitSemiPrivateRoomCost = unitSemiPrivateRoomCost
        End Sub

        ''' <summary>
        ''' 居住費（個室にかかる個室）を設定する
        ''' </summary>
        ''' <param name="privateRoomCost">居住費（個室にかかる個室）</param>
        ''' <remarks></remarks>
        Public Sub SetPrivateRoomCost(ByVal privateRoomCost As Short)
            Me.privateRoomCost = privateRoomCost
        End Sub

        ''' <summary>
        ''' 居住費（多床室にかかる多床室）を設定する
        ''' </summary>
        ''' <param name="largeRoomCost">居住費（多床室にかかる多床室）</param>
        ''' <remarks></remarks>
        Public Sub SetLargeRoomCost(ByVal largeRoomCost As Short)
            Me.largeRoomCost = largeRoomCost
        End Sub

        ''' <summary>
        ''' ユニットにかかる費用を設定する
        ''' </summary>
        ''' <param name="hiyou_shin1">ユニットにかかる費用</param>
        ''' <remarks></remarks>
        Public Sub SetHiyou_shin1(ByVal hiyou_shin1 As Short)
            Me.hiyou_shin1 = hiyou_shin1
        End Sub

        ''' <summary>
        ''' 個室にかかる費用を設定する
        ''' </summary>
        ''' <param name="hiyou_shin2">個室にかかる費用</param>
        ''' <remarks></remarks>
        Public Sub SetHiyou_shin2(ByVal hiyou_shin2 As Short)
            Me.hiyou_shin2 = hiyou_shin2
        End Sub

        ''' <summary>
        ''' 多床室にかかる費用を設定する
        ''' </summary>
        ''' <param name="hiyou_shin3">多床室にかかる費用</param>
        ''' <remarks></remarks>
        Public Sub SetHiyou_shin3(ByVal hiyou_shin3 As Short)
            Me.hiyou_shin3 = hiyou_shin3
        End Sub

        ''' <summary>
        ''' 複製
        ''' </summary>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Function Clone() As Object Implements System.ICloneable.Clone
            ' Every field is a Short, so this shallow copy is already fully independent of the
            ' original.
            Return Me.MemberwiseClone
        End Function

    End Class
End Namespace
