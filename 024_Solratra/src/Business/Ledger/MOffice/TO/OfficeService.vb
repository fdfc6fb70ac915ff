' Holds one office service's settings for a single period, identified by service kind and start
' month, and turns its stored codes into display names and yes/no checks for billing. The
' constructor resolves the service kind from the service kind master. The setters for area type,
' specific-office addition, treatment-improvement additions and base-up support each look the code
' up in the code-name master and keep the matching master entry. The name and type getters search
' the master's lists by code again, and some of them also filter by a service month. DeepCopy
' rebuilds the object through the same constructor and setters, while Clone makes a shallow copy.
Imports System.Text
Imports Business.Common
Imports Business.Ledger.TO
Imports Business.Master
Imports Business.Master.TO
Imports Business.ControlMaster
Imports Business.ControlMaster.TO

Namespace Business.Ledger.MOffice.TO

    ''' <summary>
    ''' 請求書作成事業所サービス(適用期間単位)を表します。
    ''' </summary>
    Public Class OfficeService
        Implements ICloneable

#Region "変数定義"

        ''' <summary>
        ''' Resolved once in the constructor. The kind-code, name and identification-number getters,
        ''' Equals, GetHashCode, DeepCopy and ToString all dereference it without a null check, so
        ''' the master lookup must return an object.
        ''' </summary>
        Private serviceKind As ServiceKind
        ''' <summary>
        ''' Starts as an empty cost object, so GetFoodResidentCost returns a usable instance until
        ''' SetFoodResidentCost replaces it. Whether these costs apply is tracked separately in
        ''' hasFoodResidentCost.
        ''' </summary>
        Private foodResidentCost As New OfficeServiceFoodResidentBaseCost
        Private startMonth As String = String.Empty
        ''' <summary>
        ''' Default end month until SetEndMonth is called. As a string it compares at or after any
        ''' six-digit year-month value.
        ''' </summary>
        Private endMonth As String = "999999"
        Private discountRate As Short = 0
        ''' <summary>
        ''' These fields hold master CodeName entries found by the matching setters, not raw codes.
        ''' Each stays Nothing until a setter finds a match, and the code getters then return an
        ''' empty string.
        ''' </summary>
        Private areaType As CodeName
        Private tokuteiJigyousyo As CodeName
        Private socialWelfareReduction As Boolean = False
        ''' <summary>
        ''' specialAdder, areaStatus and scaleStatus are stored exactly as given. GetAreaTypeName
        ''' compares them with "1" and "2" to decide which area code to name.
        ''' </summary>
        Private specialAdder As String = String.Empty
        Private areaStatus As String = String.Empty
        Private scaleStatus As String = String.Empty
        Private syogukaizen As CodeName
        Private tokuteiSyogukaizen As CodeName
        Private baseupSien As CodeName

        ''' <summary>
        ''' Set independently of foodResidentCost, and DeepCopy copies both.
        ''' </summary>
        Private hasFoodResidentCost As Boolean = False

        ''' <summary>
        ''' Appended to a one-character treatment-improvement code in GetSyogukaizenNameByPeriod.
        ''' When left empty it changes nothing.
        ''' </summary>
        Private riyouTeiinKbn As String = String.Empty

#End Region

#Region "コンストラクタ"

        ''' <summary>
        ''' コンストラクタ
        ''' </summary>
        ''' <param name="serviceType">サービス種類マスタのサービス種類区分</param>
        ''' <param name="serviceKindCode">サービス種類マスタのサービス種類コード</param>
        ''' <param name="startMonth">適用開始年月</param>
        Sub New(ByVal serviceType As ServiceType, _
                ByVal serviceKindCode As String, _
                ByVal startMonth As String)
            ' Resolving before startMonth is stored means the parameter is used here, because the
            ' field is still empty at this point.
            Me.serviceKind = ServiceKindMaster.GetInstance().GetServiceKind(serviceType, serviceKindCode, startMonth)
            Me.startMonth = startMonth
        End Sub

#End Region

#Region "メソッド"

#Region "Getter"

        ''' <summary>
        ''' サービス種類オブジェクトを返します。
        ''' </summary>
        ''' <returns>サービス種類オブジェクト</returns>
        Public Function GetServiceKind() As ServiceKind
            Return Me.serviceKind
        End Function

        ''' <summary>
        ''' サービス種類マスタのサービス種類コードを返します。
        ''' </summary>
        ''' <returns>サービス種類マスタのサービス種類コード</returns>
        Public Function GetServiceKindCode() As String
            Return Me.serviceKind.GetServiceKindCode()
        End Function

        ''' <summary>
        ''' サービス種類名を返します。
        ''' </summary>
        ''' <returns>サービス種類名</returns>
        Public Function GetServiceKindName() As String
            Return Me.serviceKind.GetServiceKindName()
        End Function
        ''' <summary>
        ''' 識別番号を返します。
        ''' </summary>
        ''' <returns>識別番号</returns>
        Public Function GetIdentificationNo() As IdentificationNo
            Return Me.serviceKind.GetIdentificationNo
        End Function


        ''' <summary>
        ''' 適用開始年月を返します。
        ''' </summary>
        ''' <returns>適用開始年月</returns>
        Public Function GetStartMonth() As String
            Return Me.startMonth
        End Function

        ''' <summary>
        ''' 適用終了年月を返します。
        ''' </summary>
        ''' <returns>適用終了年月</returns>
        Public Function GetEndMonth() As String
            Return Me.endMonth
        End Function

        ''' <summary>
        ''' 割引率（整数。％は含まない）を返します。
        ''' </summary>
        ''' <returns>割引率（整数。％は含まない）</returns>
        Public Function GetDiscountRate() As Short
            Return Me.discountRate
        End Function

        ''' <summary>
        ''' 特定事業所加算コードを返します。
        ''' </summary>
        ''' <returns>特定事業所加算コード</returns>
        Public Function GetTokuteiJigyousyo() As String
            If Not Me.tokuteiJigyousyo Is Nothing Then
                Return Me.tokuteiJigyousyo.GetCode()
            End If
            Return String.Empty
        End Function

        ''' <summary>
        ''' 利用定員区分を返します。
        ''' </summary>
        ''' <returns>利用定員区分</returns>
        Public Function GetRiyouTeiinKbn() As String

            Return Me.riyouTeiinKbn

        End Function

        ''' <summary>
        ''' Returns the name for the stored specific-office code from the same R0304 list that
        ''' SetTokuteiJigyousyo searches, taking the first matching entry. Returns an empty string
        ''' when no code is set or when nothing matches.
        ''' </summary>
        Public Function GetTokuteiJigyousyoName() As String

            If Not Me.tokuteiJigyousyo Is Nothing Then

                Dim code As String = String.Empty
                Dim codeNames As IList = CodeNameMaster.GetInstance().GetTokuteiCode_R0304()

                code = tokuteiJigyousyo.GetCode()

                For Each cn As CodeName In codeNames
                    If cn.GetCode().Equals(code) Then
                        Return cn.GetName()
                    End If
                Next

            Else
                Return String.Empty
            End If

            Return String.Empty

        End Function

        ''' <summary>
        ''' 処遇改善加算を返します。（上がりを整数で表す）
        ''' </summary>
        ''' <returns>処遇改善加算（上がりを整数で表す）</returns>
        Public Function GetSyogukaizen() As String
            If Not Me.syogukaizen Is Nothing Then
                Return Me.syogukaizen.GetCode()
            End If
            Return String.Empty
        End Function

        ''' <summary>
        ''' 特定処遇改善加算を返します。（上がりを整数で表す）
        ''' </summary>
        ''' <returns>特定処遇改善加算（上がりを整数で表す）</returns>
        Public Function GetTokuteiSyogukaizen() As String
            If Not Me.tokuteiSyogukaizen Is Nothing Then
                Return Me.tokuteiSyogukaizen.GetCode()
            End If
            Return String.Empty
        End Function

        ''' <summary>
        ''' ベースアップ等支援加算を返します。
        ''' </summary>
        ''' <returns>ベースアップ等支援加算</returns>
        Public Function GetBaseupSien() As String
            If Not Me.baseupSien Is Nothing Then
                Return Me.baseupSien.GetCode()
            End If
            Return String.Empty
        End Function

        ''' <summary>
        ''' 処遇改善加算の名前を返します。
        ''' </summary>
        ''' <returns>処遇改善加算の名前</returns>
        Public Function GetSyogukaizenName() As String
            ' Looks the code up again in the master's full list instead of using the stored
            ' entry's own name, and returns the first match's name. Returns an empty string when
            ' the addition is unset or not found.
            If Not Me.syogukaizen Is Nothing Then

                Dim code As String = String.Empty
                Dim codeNames As IList = CodeNameMaster.GetInstance().GetSyogukaizenCode()

                code = Me.syogukaizen.GetCode()

                For Each cn As CodeName In codeNames
                    If cn.GetCode().Equals(code) Then
                        Return cn.GetName()
                    End If
                Next

            Else
                Return String.Empty
            End If

            Return String.Empty

        End Function

        ''' <summary>
        ''' Months are compared as yyyyMM strings, which order the same as dates when both have six
        ''' digits. For kind "13" with "202605" the dash is returned, while "202606" falls through
        ''' to the period-filtered lookup below.
        ''' </summary>
        Public Function GetSyogukaizenNameByPeriod(serviceStartMonth As String) As String
            ' サービス種類が13,14,43,46,63,64,AFでサービス開始年月が202606より前の場合、"－"を返す
            If {"13", "14", "43", "46", "63", "64", "AF"}.Contains(serviceKind.GetServiceKindCode) And
                serviceStartMonth < "202606" Then
                Return "－"
            End If
            If Not Me.syogukaizen Is Nothing Then

                Dim code As String = String.Empty
                Dim codeNames As IList = CodeNameMaster.GetInstance().GetSyogukaizenCode()

                code = Me.syogukaizen.GetCode()
                ' Only a one-character code is extended. With code "2" and riyouTeiinKbn "1", the
                ' search key becomes "21"; a two-character code or an empty riyouTeiinKbn is
                ' searched unchanged.
                If Not String.IsNullOrEmpty(riyouTeiinKbn) Then
                    If Me.syogukaizen.GetCode().Length = 1 Then
                        code += riyouTeiinKbn
                    End If
                End If
                For Each cn As CodeName In codeNames
                    ' Besides the code, the entry's start and end dates must bracket the service
                    ' month, inclusive at both ends, which tells apart entries that share a code
                    ' but cover different periods. If no entry covers the month, an empty string
                    ' is returned.
                    If cn.GetCode().Equals(code) AndAlso cn.GetStartDate <= serviceStartMonth AndAlso cn.GetEndDate >= serviceStartMonth Then
                        Return cn.GetName()
                    End If
                Next

            Else
                Return String.Empty
            End If

            Return String.Empty

        End Function


        ''' <summary>
        ''' 特定処遇改善加算の名前を返します。
        ''' </summary>
        ''' <returns>特定処遇改善加算の名前</returns>
        Public Function GetTokuteiSyogukaizenName() As String
            ' Searches the unfiltered list by code only. The overload below asks the master for
            ' the list belonging to a given month instead.
            If Not Me.tokuteiSyogukaizen Is Nothing Then

                Dim code As String = String.Empty
                Dim codeNames As IList = CodeNameMaster.GetInstance().GetTokuteiSyogukaizenCode()

                code = Me.tokuteiSyogukaizen.GetCode()

                For Each cn As CodeName In codeNames
                    If cn.GetCode().Equals(code) Then
                        Return cn.GetName()
                    End If
                Next

            Else
                Return String.Empty
            End If

            Return String.Empty

        End Function

        ''' <summary>
        ''' 特定処遇改善加算の名前を返します。
        ''' </summary>
        ''' <returns>特定処遇改善加算の名前</returns>
        Public Function GetTokuteiSyogukaizenName(serviceYM As String) As String
            If Not Me.tokuteiSyogukaizen Is Nothing Then

                Dim code As String = String.Empty
                ' Here the master returns the list for serviceYM, but matching is still by code
                ' only, with the first match winning.
                Dim codeNames As IList = CodeNameMaster.GetInstance().GetTokuteiSyogukaizenCode(serviceYM)

                code = Me.tokuteiSyogukaizen.GetCode()

                For Each cn As CodeName In codeNames
                    If cn.GetCode().Equals(code) Then
                        Return cn.GetName()
                    End If
                Next

            Else
                Return String.Empty
            End If

            Return String.Empty

        End Function

        ''' <summary>
        ''' ベースアップ等支援加算の名前を返します。
        ''' </summary>
        ''' <returns>ベースアップ等支援加算の名前</returns>
        Public Function GetBaseupSienName() As String
            If Not Me.baseupSien Is Nothing Then

                Dim code As String = String.Empty
                Dim codeNames As IList = CodeNameMaster.GetInstance().GetBaseupSienCode()

                code = Me.baseupSien.GetCode()

                For Each cn As CodeName In codeNames
                    If cn.GetCode().Equals(code) Then
                        Return cn.GetName()
                    End If
                Next

            Else
                Return String.Empty
            End If

            Return String.Empty

        End Function

        ''' <summary>
        ''' 処遇改善加算の区分を返します。
        ''' </summary>
        ''' <returns>処遇改善加算の名前</returns>
        Public Function GetSyogukaizenType(serviceYM As String) As String
            If Not Me.syogukaizen Is Nothing Then

                Dim code As String = String.Empty
                ' The label comes from the master's type list for serviceYM, searched with the
                ' stored treatment-improvement code.
                Dim codeNames As IList = CodeNameMaster.GetInstance().GetSyogukaizenType(serviceYM)

                code = Me.syogukaizen.GetCode()

                For Each cn As CodeName In codeNames
                    If cn.GetCode().Equals(code) Then
                        Return cn.GetName()
                    End If
                Next

            Else
                Return String.Empty
            End If

            Return String.Empty

        End Function

        ''' <summary>
        ''' 特定処遇改善加算の区分を返します。
        ''' </summary>
        ''' <returns>特定処遇改善加算の名前</returns>
        Public Function GetTokuteiSyogukaizenType(serviceYM As String) As String
            ' A type is returned only for months strictly after "201909" and before "202406", when
            ' both additions are set and the treatment-improvement code is not "1". For example,
            ' "201910" with code "2" proceeds to the lookup, while "201909" or "202406" returns an
            ' empty string.
            If serviceYM > "201909" AndAlso serviceYM < "202406" _
                AndAlso Not Me.tokuteiSyogukaizen Is Nothing AndAlso
                Not Me.syogukaizen Is Nothing AndAlso
                Not Me.syogukaizen.GetCode.Equals("1") Then

                Dim code As String = String.Empty
                Dim codeNames As IList = CodeNameMaster.GetInstance().GetTokuteiSyogukaizenType(serviceYM)

                code = Me.tokuteiSyogukaizen.GetCode()

                For Each cn As CodeName In codeNames
                    If cn.GetCode().Equals(code) Then
                        Return cn.GetName()
                    End If
                Next

            Else
                Return String.Empty
            End If

            Return String.Empty

        End Function

        ''' <summary>
        ''' ベースアップ等支援加算の区分を返します。
        ''' </summary>
        ''' <returns>ベースアップ等支援加算名前</returns>
        Public Function GetBaseupSienkaizenType(serviceYM As String) As String
            ' Here the lower bound is inclusive: "202210" qualifies, while "202209" and "202406"
            ' do not. The same conditions on syogukaizen apply as for the specific
            ' treatment-improvement type.
            If serviceYM >= "202210" AndAlso serviceYM < "202406" _
                AndAlso Not Me.baseupSien Is Nothing AndAlso
                Not Me.syogukaizen Is Nothing AndAlso
                Not Me.syogukaizen.GetCode.Equals("1") Then

                Dim code As String = String.Empty
                ' Uses the month-specific overload of the base-up list, unlike SetBaseupSien and
                ' GetBaseupSienName, which use the unfiltered list.
                Dim codeNames As IList = CodeNameMaster.GetInstance().GetBaseupSienCode(serviceYM)

                code = Me.baseupSien.GetCode()

                For Each cn As CodeName In codeNames
                    If cn.GetCode().Equals(code) Then
                        Return cn.GetName()
                    End If
                Next

            Else
                Return String.Empty
            End If

            Return String.Empty

        End Function
        ''' <summary>
        ''' 地域区分を返します。
        ''' </summary>
        ''' <returns>地域区分</returns>
        Public Function GetAreaType() As String
            If Not Me.areaType Is Nothing Then
                Return Me.areaType.GetCode()
            End If
            Return String.Empty
        End Function

        ''' <summary>
        ''' 地域区分名称を返します。
        ''' </summary>
        ''' <returns>地域区分名称</returns>
        Public Function GetAreaTypeName() As String
            ' This branch runs only when areaType is set, so an office with no area type gets an
            ' empty name even if specialAdder is "1".
            If Not Me.areaType Is Nothing Then

                Dim code As String = String.Empty
                Dim codeNames As IList = CodeNameMaster.GetInstance().GetAreaTypes()

                ' The code to name is chosen in priority order: specialAdder "1" forces "6",
                ' otherwise areaStatus and scaleStatus both "2" give "7", otherwise the stored
                ' area code is used. For example, areaType "3" with specialAdder empty and both
                ' statuses "2" yields the name for "7".
                If Me.specialAdder.Equals("1") Then
                    code = "6"
                Else
                    If Me.areaStatus.Equals("2") AndAlso Me.scaleStatus.Equals("2") Then
                        code = "7"
                    Else
                        code = Me.areaType.GetCode()
                    End If
                End If

                For Each cn As CodeName In codeNames
                    If cn.GetCode().Equals(code) Then
                        Return cn.GetName()
                    End If
                Next

            Else
                Return String.Empty
            End If

            Return String.Empty
        End Function

        ''' <summary>
        ''' 特別地域加算を返します。
        ''' </summary>
        ''' <returns>特別地域加算</returns>
        Public Function GetSpecialAdder() As String
            Return Me.specialAdder
        End Function

        ''' <summary>
        ''' 食費・居住費の個別設定クラスを返します。
        ''' </summary>
        ''' <returns>食費・居住費の個別設定クラス</returns>
        Public Function GetFoodResidentCost() As OfficeServiceFoodResidentBaseCost
            Return Me.foodResidentCost
        End Function

        ''' <summary>
        ''' 社会福祉法人等による軽減適用有無を返します。
        ''' </summary>
        ''' <returns>社会福祉法人等による軽減適用有無</returns>
        Public Function IsSocialWelfareReduction() As Boolean
            Return Me.socialWelfareReduction
        End Function

        ''' <summary>
        ''' 市町村特別地域加算割合コードを返します。
        ''' </summary>
        ''' <returns>市町村特別地域加算割合コード</returns>
        Public Function GetAreaStatus() As String
            Return Me.areaStatus
        End Function

        ''' <summary>
        ''' 中山間地域等規模区分コードを返します。
        ''' </summary>
        ''' <returns>中山間地域等規模区分コード</returns>
        Public Function GetScaleStatus() As String
            Return Me.scaleStatus
        End Function

#End Region

#Region "Setter"

        ''' <summary>
        ''' 適用開始年月を指定された値に設定します。
        ''' </summary>
        ''' <param name="startMonth">適用開始年月</param>
        Public Sub SetStartMonth(ByVal startMonth As String)
            Me.startMonth = startMonth
        End Sub

        ''' <summary>
        ''' 適用終了年月を指定された値に設定します。
        ''' </summary>
        ''' <param name="endMonth">適用終了年月</param>
        Public Sub SetEndMonth(ByVal endMonth As String)
            Me.endMonth = endMonth
        End Sub

        ''' <summary>
        ''' 割引率を指定された値に設定します。
        ''' </summary>
        ''' <param name="discountRate">割引率</param>
        Public Sub SetDiscountRate(ByVal discountRate As Short)
            Me.discountRate = discountRate
        End Sub

        ''' <summary>
        ''' Stores the value used by GetSyogukaizenNameByPeriod and copied by DeepCopy.
        ''' </summary>
        Public Sub SetRiyouTeiinKbn(ByVal riyouTeiinKbn As String)
            Me.riyouTeiinKbn = riyouTeiinKbn
        End Sub

        ''' <summary>
        ''' 地域区分　を指定された値に設定します。
        ''' </summary>
        ''' <param name="areaTypeCode">地域区分</param>
        Public Sub SetAreaType(ByVal areaTypeCode As String)
            ' Scans the whole list, so if several entries share the code, the last one wins. An
            ' unknown code leaves the field unchanged rather than clearing it.
            Dim codenameList As IList = CodeNameMaster.GetInstance.GetAreaTypes()
            For Each cn As CodeName In codenameList
                If cn.GetCode().Equals(areaTypeCode) Then
                    Me.areaType = cn
                End If
            Next
        End Sub

        ''' <summary>
        ''' 特定事業所加算コードを指定された値に設定します。
        ''' </summary>
        ''' <param name="tokuteiJigyousyoCode">特定事業所加算コード</param>
        Public Sub SetTokuteiJigyousyo(ByVal tokuteiJigyousyoCode As String)
            ' Same last-match rule as SetAreaType, searching the R0304 list; an unknown code keeps
            ' the previous entry.
            Dim codenameList As IList = CodeNameMaster.GetInstance.GetTokuteiCode_R0304()
            For Each cn As CodeName In codenameList
                If cn.GetCode().Equals(tokuteiJigyousyoCode) Then
                    Me.tokuteiJigyousyo = cn
                End If
            Next
        End Sub

        ''' <summary>
        ''' 処遇改善加算を指定された値に設定します。
        ''' </summary>
        ''' <param name="syogukaizenCode">処遇改善加算（上がりを整数で表す）</param>
        Public Sub SetSyogukaizen(ByVal syogukaizenCode As String)
            ' Same rule as SetAreaType: the last match in the unfiltered list is kept, and an
            ' unknown code leaves the previous value in place, including Nothing.
            Dim codenameList As IList = CodeNameMaster.GetInstance.GetSyogukaizenCode()
            For Each cn As CodeName In codenameList
                If cn.GetCode().Equals(syogukaizenCode) Then
                    Me.syogukaizen = cn
                End If
            Next
        End Sub

        ''' <summary>
        ''' 特定処遇改善加算を指定された値に設定します。
        ''' </summary>
        ''' <param name="syogukaizenCode">特定処遇改善加算（上がりを整数で表す）</param>
        Public Sub SetTokuteiSyogukaizen(ByVal syogukaizenCode As String)
            Dim codenameList As IList = CodeNameMaster.GetInstance.GetTokuteiSyogukaizenCode()
            For Each cn As CodeName In codenameList
                If cn.GetCode().Equals(syogukaizenCode) Then
                    Me.tokuteiSyogukaizen = cn
                End If
            Next
        End Sub

        ''' <summary>
        ''' ベースアップ等支援加算を指定された値に設定します。
        ''' </summary>
        ''' <param name="sienCode">ベースアップ等支援加算（上がりを整数で表す）</param>
        Public Sub SetBaseupSien(ByVal sienCode As String)
            Dim codenameList As IList = CodeNameMaster.GetInstance.GetBaseupSienCode()
            For Each cn As CodeName In codenameList
                If cn.GetCode().Equals(sienCode) Then
                    Me.baseupSien = cn
                End If
            Next
        End Sub

        ''' <summary>
        ''' 特別地域加算（上がりを整数で表す）を指定された値に設定します。
        ''' </summary>
        ''' <param name="specialAdder">特別地域加算（上がりを整数で表す）</param>
        Public Sub SetSpecialAdder(ByVal specialAdder As String)
            Me.specialAdder = specialAdder
        End Sub

        ''' <summary>
        ''' 社会福祉法人等による軽減適用有無を指定された値に設定します。
        ''' </summary>
        ''' <param name="socialWelfareReduction">社会福祉法人等による軽減適用有無を表すフラグ</param>
        Public Sub SetSocialWelfareReduction(ByVal socialWelfareReduction As Boolean)
            Me.socialWelfareReduction = socialWelfareReduction
        End Sub

        ''' <summary>
        ''' 中山間地域等に居住する者へのサービス提供加算を指定された値に設定します。
        ''' </summary>
        ''' <param name="areaStatus">中山間地域等に居住する者へのサービス提供加算（上がりを整数で表す）</param>
        Public Sub SetAreaStatus(ByVal areaStatus As String)
            Me.areaStatus = areaStatus
        End Sub

        ''' <summary>
        ''' 中山間地域等に居住する者へのサービス提供加算を指定された値に設定します。
        ''' </summary>
        ''' <param name="scaleStatus">中山間地域等に居住する者へのサービス提供加算（上がりを整数で表す）</param>
        Public Sub SetScaleStatus(ByVal scaleStatus As String)
            Me.scaleStatus = scaleStatus
        End Sub

        ''' <summary>
        ''' 食費・居住費の個別設定クラスを指定された値に設定します。
        ''' </summary>
        ''' <param name="cost">食費・居住費</param>
        Public Overloads Sub SetFoodResidentCost(ByVal cost As OfficeServiceFoodResidentBaseCost)
            Me.foodResidentCost = cost
        End Sub

        ''' <summary>
        ''' 指定された値と自身を比較します。
        ''' </summary>
        ''' <param name="obj">比較対象のオブジェクト</param>
        ''' <returns>一致している場合はTrue、一致していない場合はFalseを返します</returns>
        Public Overloads Function Equals(ByVal obj As Object) As Boolean
            ' Two services are equal when their service kind codes and start months match. End
            ' month, rates and additions are ignored, so differently configured services starting
            ' in the same month compare equal.
            If Not (TypeOf (obj) Is OfficeService) Then
                Return False
            End If

            Dim sv As OfficeService = CType(obj, OfficeService)

            If Me.serviceKind.GetServiceKindCode().Equals(sv.serviceKind.GetServiceKindCode()) AndAlso
                Me.startMonth.Equals(sv.startMonth) Then
                Return True
            End If

            Return False
        End Function

        Public Overloads Function GetHashCode() As Integer

            ' Combines the same two values that Equals compares, so equal objects produce equal
            ' hashes.
            Dim kindHash As Integer = Me.serviceKind.GetServiceKindCode().GetHashCode()
            Dim monthHash As Integer = Me.startMonth.GetHashCode()
            Return kindHash Xor monthHash

        End Function

        ''' <summary>
        ''' ディープコピーを行います。
        ''' </summary>
        Public Function DeepCopy() As OfficeService

            ' Built through the constructor, so the service kind is looked up in the master again
            ' rather than shared with this object.
            Dim service As New OfficeService(serviceKind.GetServiceType(), _
                                             serviceKind.GetServiceKindCode(), _
                                             startMonth)
            service.SetEndMonth(endMonth)
            service.SetDiscountRate(discountRate)
            service.SetSpecialAdder(specialAdder)

            ' Additions are copied by code and re-resolved by the setters, so the copy holds
            ' entries from a fresh master lookup. Unset additions stay Nothing in the copy.
            If Not Me.areaType Is Nothing Then
                service.SetAreaType(Me.areaType.GetCode())
            End If

            service.SetSocialWelfareReduction(Me.socialWelfareReduction)

            If Not Me.tokuteiJigyousyo Is Nothing Then
                service.SetTokuteiJigyousyo(Me.tokuteiJigyousyo.GetCode())
            End If

            If Not Me.syogukaizen Is Nothing Then
                service.SetSyogukaizen(Me.syogukaizen.GetCode())
            End If
            If Not Me.tokuteiSyogukaizen Is Nothing Then
                service.SetTokuteiSyogukaizen(Me.tokuteiSyogukaizen.GetCode())
            End If
            If Not Me.baseupSien Is Nothing Then
                service.SetBaseupSien(Me.baseupSien.GetCode())
            End If

            service.SetAreaStatus(Me.areaStatus)
            service.SetScaleStatus(Me.scaleStatus)

            ' A fresh cost object is filled field by field, so later edits to either object's
            ' costs do not affect the other.
            Dim cost As New OfficeServiceFoodResidentBaseCost()
            cost.SetFoodCost(Me.foodResidentCost.GetFoodCost())
            cost.SetUnitPrivateRoomCost(Me.foodResidentCost.GetUnitPrivateRoomCost())
            cost.SetUnitSemiPrivateRoomCost(Me.foodResidentCost.GetUnitSemiPrivateRoomCost())
            cost.SetPrivateRoomCost(Me.foodResidentCost.GetPrivateRoomCost())
            cost.SetLargeRoomCost(Me.foodResidentCost.GetLargeRoomCost())
            cost.SetLargeRoomDeductCost(Me.foodResidentCost.GetLargeRoomDeductCost())
            service.SetFoodResidentCost(cost)
            service.SetHasFoodResidentCost(Me.hasFoodResidentCost)

            ' Only a non-empty value is copied; otherwise the copy keeps its default empty string.
            If Not IsNothing(Me.riyouTeiinKbn) AndAlso
               Not String.IsNullOrEmpty(GetRiyouTeiinKbn) Then
                service.SetRiyouTeiinKbn(GetRiyouTeiinKbn())
            End If


            Return service

        End Function

        ''' <summary>
        ''' 処遇改善加算にチェックが入っているかを返します。（上がりを整数で表す）
        ''' </summary>
        ''' <returns>処遇改善加算にチェックが入っているか</returns>
        Public Function IsSyogukaizen() As Boolean
            ' Any code outside the listed set counts as not checked, including "1" and the empty
            ' string returned for an unset addition.
            Select Case GetSyogukaizen()
                Case "2", "3", "4", "5", "6", "7", "8", "9", "A", "B", "C", "D", "E", "F", "G", _
                     "H", "J", "K", "L", "M", "N", "P", "R", "S", "T"
                    Return True
                Case Else
                    Return False
            End Select
        End Function

        ''' <summary>
        ''' 特定処遇改善加算にチェックが入っているかを返します。（上がりを整数で表す）
        ''' </summary>
        ''' <returns>特定処遇改善加算にチェックが入っているか</returns>
        Public Function IsTokuteiSyogukaizen() As Boolean
            ' Only "2" and "3" count as checked; an unset addition gives an empty string and so
            ' False.
            Select Case GetTokuteiSyogukaizen()
                Case "2", "3"
                    Return True
                Case Else
                    Return False
            End Select
        End Function

        ''' <summary>
        ''' ベースアップ等支援加算にチェックが入っているかを返します。
        ''' </summary>
        ''' <returns>ベースアップ等支援加算にチェックが入っているか</returns>
        Public Function IsBaseupSienkaizen() As Boolean
            Select Case GetBaseupSien()
                Case "2"
                    Return True
                Case Else
                    Return False
            End Select
        End Function

        ''' <summary>
        ''' 食費・居住費の個別設定有無を返します。
        ''' </summary>
        ''' <returns>食費・居住費の個別設定有無</returns>
        Public Function GetHasFoodResidentCost() As Boolean
            Return Me.hasFoodResidentCost
        End Function

        ''' <summary>
        ''' 食費・居住費の個別設定有無を指定された値に設定します。
        ''' </summary>
        ''' <param name="hasFoodResidentCost">食費・居住費の個別設定有無</param>
        Public Sub SetHasFoodResidentCost(ByVal hasFoodResidentCost As Boolean)
            Me.hasFoodResidentCost = hasFoodResidentCost
        End Sub

        Public Function Clone() As Object Implements System.ICloneable.Clone
            ' MemberwiseClone copies field values only, so the clone shares serviceKind, the
            ' CodeName entries and the foodResidentCost object with this instance. DeepCopy gives
            ' independent cost data instead.
            Return MemberwiseClone()
        End Function

        Public Overloads Function ToString() As String
            Dim m As New StringBuilder()
            m.Append("サービス種類：").Append(serviceKind.GetServiceKindCode()).Append(vbCrLf)
            m.Append("適用開始年月：").Append(startMonth).Append(vbCrLf)
            m.Append("適用終了年月：").Append(endMonth).Append(vbCrLf)
            m.Append("割引率　　　：").Append(discountRate).Append(vbCrLf)
            ' Shows the stored entry's own name, unlike GetAreaTypeName, which may substitute
            ' another code. The additions below are shown as codes, not names.
            m.Append("地域区分　　：").Append(If(areaType Is Nothing, String.Empty, areaType.GetName())).Append(vbCrLf)
            m.Append("社福法人軽減：").Append(socialWelfareReduction).Append(vbCrLf)
            m.Append("特別地域加算：").Append(specialAdder).Append(vbCrLf)
            m.Append("処遇改善加算：").Append(GetSyogukaizen()).Append(vbCrLf)
            m.Append("特定処遇改善加算：").Append(GetTokuteiSyogukaizen()).Append(vbCrLf)
            m.Append("ベースアップ等支援加算：").Append(GetBaseupSien()).Append(vbCrLf)
            m.Append("--- 食費・居住費 ---").Append(vbCrLf)
            m.Append(foodResidentCost.ToString()).Append(vbCrLf)
            m.Append("--------------------").Append(vbCrLf)
            Return m.ToString()
        End Function

#End Region

#End Region

    End Class

End Namespace
