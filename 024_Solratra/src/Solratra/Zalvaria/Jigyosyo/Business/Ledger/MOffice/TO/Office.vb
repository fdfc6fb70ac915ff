' Models one office: its number, name, address, office type, provided services and care managers.
' Most queries are forwarded to an IOfficeServiceList and an ICareManagerList that the office
' creates itself. Adding a service first fetches the service kind's history entries from
' ServiceKindMaster; the private AddOfficeService then trims the service's months to those
' entries, splitting or recursing until a fitting part is stored. The office type is resolved by
' code from CodeNameMaster. Equality and hashing use only the office number, and Clone rebuilds a
' new office through the same setters and add methods.
Imports Solratra.Zalvaria.Jigyosyo.Business.ControlMaster
Imports Solratra.Zalvaria.Jigyosyo.Business.Master
Imports System.Text
Imports Solratra.Zalvaria.Jigyosyo.Util

Namespace Solratra.Zalvaria.Jigyosyo.Business.Ledger.MOffice.TO

    ''' <summary>
    ''' 事業所情報
    ''' </summary>
    Public Class Office
        Implements ICloneable

        ''' <summary>事業所番号</summary>
        Private officeNo As String = String.Empty
        ''' <summary>事業所名称</summary>
        Private officeName As String = String.Empty
        ''' <summary>所在地</summary>
        Private address As OfficeAddress = New OfficeAddress
        ''' <summary>事業所区分</summary>
        Private businessOfficeType As Solratra.Zalvaria.Jigyosyo.Business.ControlMaster.TO.CodeName
        ''' <summary>事業所サービス</summary>
        Private officeServices As IOfficeServiceList = New OfficeServiceList
        ''' <summary>ケアマネージャ</summary>
        Private careManagers As ICareManagerList = New CareManagerList
        ''' <summary>自社事業所判定</summary>
        Private ownOffice As Boolean = False

        ''' <summary>
        ''' Only Update changes behaviour in the private AddOfficeService, where it stops a service
        ''' from being split across history entries. Add and updateModule are aliases with the same
        ''' values as Create and Update.
        ''' </summary>
        Public Enum buttonModule
            Create = 0      '新規
            Update = 1      'しゅうせい
            Delete = 2      'さくじょ
            Down = 3        '一覧から選択
            Other = 4       '新規で入力済みのデータ
            ' 呼び出し側で使われている名前
            Add = Create
            updateModule = Update
        End Enum

        ''' <summary>事業所番号を返す</summary>
        ''' <returns>事業所番号</returns>
        Public Function GetOfficeNo() As String
            Return officeNo
        End Function

        ''' <summary>事業所名称を返す</summary>
        ''' <returns>事業所名称</returns>
        Public Function GetOfficeName() As String
            Return officeName
        End Function

        ''' <summary>所在地を返す</summary>
        ''' <returns>所在地情報</returns>
        Public Function GetOfficeAddress() As OfficeAddress
            Return address
        End Function

        ''' <summary>事業所区分を返す</summary>
        ''' <returns>事業所区分</returns>
        Public Function GetBusinessOfficeType() As String
            ' Returns the code of the resolved CodeName, or an empty string while no type has been
            ' matched. Clone passes this code back into SetBusinessOfficeType.
            If Not businessOfficeType Is Nothing Then
                Return businessOfficeType.GetCode
            Else
                Return String.Empty
            End If
        End Function

        'ADD start 20111202 障害者総合支援法対応
        ''' <summary>事業所区分名を返す</summary>
        ''' <returns>事業所区分名</returns>
        Public Function GetBusinessOfficeTypeName() As String
            If Not businessOfficeType Is Nothing Then
                Return businessOfficeType.GetName
            Else
                Return String.Empty
            End If
        End Function
        'ADD end 20111202 障害者総合支援法対応

        ''' <summary>事業所サービスを返す</summary>
        ''' <returns>事業所サービス</returns>
        Public Function GetOfficeServices() As IList
            ' The GetOfficeServices and GetOfficeService overloads only forward to the service
            ' list; any filtering by month, style or kind happens there.
            Return officeServices.GetOfficeServices
        End Function

        ''' <summary>事業所サービスを対象年月で返す</summary>
        ''' <param name="yyyymm">対象年月（yyyymm）</param>
        ''' <returns>事業所サービス</returns>
        Public Function GetOfficeServices(ByVal yyyymm As String) As IList
            Return officeServices.GetOfficeServices(yyyymm)
        End Function

        ''' <summary>事業所サービスを対象年月から返す</summary>
        ''' <returns>事業所サービス</returns>
        Public Function GetOfficeServices(ByVal yyyymm As String, ByVal style As String) As IList
            Return officeServices.GetOfficeServices(yyyymm, style)
        End Function

        ''' <summary>事業所サービスを返す（対象サービス、対象年月から返す）</summary>
        ''' <returns>事業所サービス、無ければnothingを返す</returns>
        Public Function GetOfficeService(ByVal serviceKindCode As String, ByVal yyyymm As String) As OfficeService
            Return officeServices.GetOfficeService(serviceKindCode, yyyymm)
        End Function

        ''' <summary>事業所サービスを返す（対象サービス種類、対象年月から返す）</summary>
        Public Function GetOfficeService(ByVal serviceType As Master.TO.ServiceType, ByVal serviceKindCode As String, ByVal yyyymm As String) As OfficeService
            Return officeServices.GetOfficeService(serviceType, serviceKindCode, yyyymm)
        End Function

        ''' <summary>事業所サービスを返す（対象サービス、対象年月から返す）</summary>
        ''' <returns>事業所サービス、無ければnothingを返す</returns>
        Public Function GetOfficeService(ByVal serviceKindCode As String, ByVal yyyymm As String, ByVal styleNo As String) As OfficeService
            Return officeServices.GetOfficeService(serviceKindCode, yyyymm, styleNo)
        End Function
        ''' <summary>事業所サービスの存在チェック</summary>
        ''' <returns>指定したサービスの有無を返す、有:True、無:False</returns>
        Public Function HasOfficeService(ByVal serviceKindCode As String) As Boolean
            Return officeServices.HasOfficeService(serviceKindCode)
        End Function

        ''' <summary>ケアマネージャー情報を全て返す</summary>
        ''' <returns>ケアマネージャー情報を全て返す</returns>
        Public Function GetCareManagers() As IList
            ' Returns the care manager list's values in its number-plus-office key order.
            Return careManagers.GetAllCareManagers
        End Function

        ''' <summary>登録されているケアマネージャー情報を全てクリアする</summary>
        Public Sub ClearAllCareManagers()
            careManagers.ClearAllCareManagers()
        End Sub

        ''' <summary>自事業所かどうかを返す</summary>
        ''' <returns>自事業所かどうか</returns>
        Public Function IsOwnOffice() As Boolean
            Return Me.ownOffice
        End Function

        ''' <summary>有効な請求書の様式情報を返す</summary>
        ''' <param name="yyyymm">対象年月（yyyymm）</param>
        ''' <returns>請求書の様式情報（List）</returns>
        Public Function GetAvailableInvoiceStyleInfo(ByVal yyyymm As String) As IList
            Return officeServices.GetAvailableInvoiceStyleInfo(yyyymm)
        End Function

        ''' <summary>有効な給付費の様式情報を返す</summary>
        ''' <param name="yyyymm">対象年月（yyyymm）</param>
        ''' <returns>給付費明細書の様式情報（List）</returns>
        Public Function GetAvailableBenefitStyleInfo(ByVal yyyymm As String) As IList
            Return officeServices.GetAvailableBenefitStyleInfo(yyyymm)
        End Function

        ''' <summary>事業所で提供している社会福祉軽減対象のサービスを返す</summary>
        ''' <param name="yyyymm">対象年月（yyyymm）</param>
        ''' <returns>事業所サービス（List）</returns>
        Public Function GetSocialWelfareReductionServices(ByVal yyyymm As String, ByVal style As String) As IList
            Return officeServices.GetSocialWelfareReductionServices(yyyymm, style)
        End Function

        ''' <summary>事業所で提供している社会福祉軽減対象のサービスの有無を返す</summary>
        ''' <returns>事業所で提供している社会福祉軽減対象のサービスの有無</returns>
        Public Function IsSocialWelfareReduction() As Boolean
            ' Calls the service list overload that takes no month or style, and returns True when
            ' that call yields at least one service.
            Dim reductionServices As IList = Me.officeServices.GetSocialWelfareReductionServices
            Return 0 < reductionServices.Count
        End Function

        ''' <summary>事業所番号を設定する</summary>
        ''' <param name="officeNo">事業所番号</param>
        Public Sub SetOfficeNo(ByVal officeNo As String)
            Me.officeNo = officeNo
        End Sub

        ''' <summary>事業所名称を設定する</summary>
        ''' <param name="officeName">事業所名称</param>
        Public Sub SetOfficeName(ByVal officeName As String)
            Me.officeName = officeName
        End Sub

        ''' <summary>所在地を設定する</summary>
        ''' <param name="address">所在地</param>
        Public Sub SetOfficeAddress(ByVal address As OfficeAddress)
            Me.address = address
        End Sub

        ''' <summary>事業所区分を設定する</summary>
        ''' <param name="businessOfficeTypeCode">事業所区分コード</param>
        Public Sub SetBusinessOfficeType(ByVal businessOfficeTypeCode As String)
            ' Scans the office type list in order and keeps the first entry whose code equals the
            ' argument. When nothing matches, the previous value stays in place rather than being
            ' cleared.
            Dim officeTypes As IList = CodeNameMaster.GetInstance.GetOfficeTypes
            For Each entry As Solratra.Zalvaria.Jigyosyo.Business.ControlMaster.TO.CodeName In officeTypes
                If entry.GetCode.Equals(businessOfficeTypeCode) Then
                    businessOfficeType = entry
                    Return
                End If
            Next
        End Sub

        ''' <summary>自事業所かどうかを設定する</summary>
        ''' <param name="ownOffice">自事業所か</param>
        Public Sub SetOwnOffice(ByVal ownOffice As Boolean)
            Me.ownOffice = ownOffice
        End Sub

        ''' <summary>事業所サービスを追加する</summary>
        ''' <param name="officeService">事業所サービス</param>
        Public Sub AddOfficeService(ByVal officeService As OfficeService, ByVal buttonModule As buttonModule)
            ' Looks up the history entries for the service kind by kind code and service type,
            ' then passes them to the private overload. That overload may change the start and end
            ' months of the object passed in, so the caller's instance is altered.
            Dim serviceKinds As IList = GetServiceKinds(officeService.GetServiceKindCode, officeService.GetServiceKind.GetServiceType)
            AddOfficeService(serviceKinds, officeService, buttonModule)

        End Sub

        ''' <summary>事業所サービスを削除する</summary>
        ''' <param name="officeService">事業所サービス</param>
        Public Sub RemoveOfficeService(ByVal officeService As OfficeService)
            ' Removes the service first, then asks the list for a service of the same type and
            ' kind at the removed service's start month. When the list returns one, its end month
            ' is extended below.
            officeServices.RemoveOfficeService(officeService)

            Dim office_Service As OfficeService
            Dim serviceKinds As IList
            office_Service = GetOfficeService(officeService.GetServiceKind.GetServiceType, officeService.GetServiceKindCode, officeService.GetStartMonth)

            If office_Service Is Nothing Then
                Exit Sub
            End If

            serviceKinds = GetServiceKinds(officeService.GetServiceKindCode, officeService.GetServiceKind.GetServiceType)
            ' Only kinds with more than one history entry are re-extended; with a single entry,
            ' the found service's range is left as it is.
            If serviceKinds.Count > 1 Then
                Dim officeServiceStartYearMonth As String = office_Service.GetStartMonth
                For Each serviceKind As Master.TO.ServiceKind In serviceKinds
                    ' Months are yyyymm strings, so CompareTo orders them correctly as long as
                    ' every value has six digits. Example: with an entry from 200904 to 201203 and
                    ' a found service starting 201004, the service's end month becomes 201203, the
                    ' end of the entry that contains its start.
                    If (serviceKind.GetStartMonth.CompareTo(officeServiceStartYearMonth) <= 0 AndAlso _
                        serviceKind.GetEndMonth.CompareTo(officeServiceStartYearMonth) >= 0) Then
                        office_Service.SetEndMonth(serviceKind.GetEndMonth)
                        Exit For
                    End If
                Next
            End If
        End Sub
        ''' <summary>ケアマネージャー情報を追加する</summary>
        ''' <param name="careManager">ケアマネージャー情報</param>
        Public Sub AddCareManager(ByVal careManager As CareManager)
            careManagers.AddCareManager(careManager)
        End Sub

        ''' <summary>ケアマネージャー情報を削除する</summary>
        ''' <param name="careManager">ケアマネージャー情報</param>
        Public Sub RemoveCareManager(ByVal careManager As CareManager)
            careManagers.RemoveCareManager(careManager)
        End Sub

        ''' <summary>給付費請求が可能なサービスをレコードに持っているか？</summary>
        ''' <returns>True:可能、False:不能</returns>
        Public Function CanBenefitService() As Boolean
            ' Returns True as soon as one registered service has a kind code in the fixed set
            ' below, and returns False for an empty service list.
            Dim tmp As IList = GetOfficeServices()
            If Me.officeServices Is Nothing Then
                Return False
            End If

            For Each service As OfficeService In tmp
                If service.GetServiceKindCode.Equals("43") OrElse _
                    service.GetServiceKindCode.Equals("46") OrElse _
                    service.GetServiceKindCode.Equals("73") OrElse _
                    service.GetServiceKindCode.Equals("75") OrElse _
                    service.GetServiceKindCode.Equals("77") OrElse _
                    service.GetServiceKindCode.Equals("AF") Then
                Else
                    ' A code outside the set skips to the next service; a match falls through to
                    ' Return True.
                    Continue For
                End If
                Return True
            Next service

            Return False
        End Function

        ''' <summary>等値比較を行う</summary>
        ''' <param name="obj">比較するオブジェクト</param>
        ''' <returns>True:一致、False:一致しない</returns>
        Public Overloads Overrides Function Equals(ByVal obj As Object) As Boolean
            If Not TypeOf obj Is Office Then
                Return False
            End If

            Dim src As Office = CType(obj, Office)

            ' Identity is the office number only, which matches GetHashCode; names, services and
            ' care managers are not compared.
            If Me.officeNo.Equals(src.officeNo) Then
                Return True
            Else
                Return False
            End If
        End Function

        ''' <summary>ハッシュ値を返す</summary>
        ''' <returns>ハッシュ値</returns>
        Public Overloads Overrides Function GetHashCode() As Integer
            Return Me.officeNo.GetHashCode
        End Function

        ''' <summary>クローンを作成する</summary>
        Public Function Clone() As Object Implements System.ICloneable.Clone
            ' Builds the copy through the public setters rather than MemberwiseClone, so the
            ' address, every service and every care manager are cloned instead of shared with the
            ' original.
            Dim clonedOffice As Office = New Office
            clonedOffice.SetOfficeNo(officeNo)
            clonedOffice.SetOfficeName(officeName)
            clonedOffice.SetOfficeAddress(CType(Me.address.Clone, OfficeAddress))
            ' The type is resolved again from CodeNameMaster by code. An original with no type
            ' passes String.Empty, which only matches an office type entry whose code is also
            ' empty.
            clonedOffice.SetBusinessOfficeType(Me.GetBusinessOfficeType)
            clonedOffice.SetOwnOffice(ownOffice)

            For Each officeService As OfficeService In officeServices.GetOfficeServices
                ' Services are re-added with Update so that the private add does not split them
                ' again across history entries. They still pass through the month checks there, so
                ' a service ending before 200510 would not be copied.
                clonedOffice.AddOfficeService(CType(officeService.Clone, OfficeService), buttonModule.Update)
            Next

            For Each careManager As CareManager In careManagers.GetAllCareManagers
                clonedOffice.AddCareManager(CType(careManager.Clone, CareManager))
            Next

            Return clonedOffice
        End Function


        ''' <summary>
        ''' Prints the type name rather than its code. The address and each care manager print
        ''' through their own Overloads ToString because the references here are typed OfficeAddress
        ''' and CareManager.
        ''' </summary>
        Public Overloads Overrides Function ToString() As String
            Dim sb As StringBuilder = New StringBuilder
            sb.Append("事業所番号：" & officeNo & vbCrLf)
            sb.Append("事業所名称：" & officeName & vbCrLf)
            sb.Append("事業所区分：" & GetBusinessOfficeTypeName() & vbCrLf)
            sb.Append("自事業所か：" & ownOffice & vbCrLf)
            sb.Append("--- 所在地 ---" & vbCrLf)
            sb.Append(address.ToString & vbCrLf)
            sb.Append("--------------" & vbCrLf)

            sb.Append("--- 事業所サービス ---" & vbCrLf)
            For Each service As OfficeService In officeServices.GetOfficeServices
                sb.Append(service.ToString & vbCrLf)
            Next
            sb.Append("--------------" & vbCrLf)

            sb.Append("--- ケアマネージャ ---" & vbCrLf)
            For Each service As CareManager In careManagers.GetAllCareManagers
                sb.Append(service.ToString & vbCrLf)
            Next
            sb.Append("--------------" & vbCrLf)

            Return sb.ToString
        End Function

        ''' <summary>
        ''' Returns the history entries that the service kind master holds for the kind code and
        ''' service type. The private AddOfficeService treats a count of zero as an error and throws
        ''' BusinessException naming the kind code.
        ''' </summary>
        Private Function GetServiceKinds(ByVal serviceKindCode As String, ByVal _ServiceKindTypeCode As Solratra.Zalvaria.Jigyosyo.Business.Master.TO.ServiceType) As IList
            Dim serviceKindMaster As ServiceKindMaster = ServiceKindMaster.GetInstance
            Return serviceKindMaster.GetServiceKinds(serviceKindCode, _ServiceKindTypeCode)
        End Function

        ''' <summary>
        ''' Stores a service after fitting its months to the kind's history entries. Months are
        ''' six-digit yyyymm strings compared as text.
        ''' </summary>
        Private Sub AddOfficeService(ByVal serviceKinds As IList, ByVal officeService As OfficeService, ByVal buttonModule As buttonModule)
            ' The original months are captured once, and later comparisons in this call use these
            ' values even after SetStartMonth changes the object.
            Dim tmpOfficeServiceStartYearMonth As String = officeService.GetStartMonth
            Dim tmpOfficeServiceEndYearMonth As String = officeService.GetEndMonth

            ' A service ending before 200510 is dropped without being stored or reported. Example:
            ' an end month of 200509 returns here.
            If (tmpOfficeServiceEndYearMonth.CompareTo("200510") < 0) Then
                Exit Sub
            End If

            ' A start month before 200510 is raised to 200510 on the object, but the captured
            ' start keeps its old value for the checks below.
            If tmpOfficeServiceStartYearMonth.CompareTo("200510") < 0 Then
                officeService.SetStartMonth("200510")
            End If

            ' With one history entry, the range is clipped to that entry. Example: a service from
            ' 200401 to 209912 with an entry from 200604 to 201803 becomes 200604 to 201803. If
            ' the entry started at 200001 instead, the start stays at the 200510 set above.
            If serviceKinds.Count = 1 Then
                Dim oneServiceKind As Master.TO.ServiceKind = CType(serviceKinds(0), Master.TO.ServiceKind)
                If oneServiceKind.GetStartMonth.CompareTo(tmpOfficeServiceStartYearMonth) > 0 Then
                    officeService.SetStartMonth(oneServiceKind.GetStartMonth)
                End If
                If oneServiceKind.GetEndMonth.CompareTo(tmpOfficeServiceEndYearMonth) < 0 Then
                    officeService.SetEndMonth(oneServiceKind.GetEndMonth)
                End If
                officeServices.AddOfficeService(officeService, serviceKinds)
            ElseIf serviceKinds.Count > 1 Then
                '10-13履歴以外に複数履歴においても１項目分のデータしか入力できないように
                'そのため複数履歴を持つサービスのデータを登録するときは、既に登録されたデータの中から１項目を選んで整合性をチェック
                'するようにする
                Dim i As Integer
                ' Entries are tried from the last index to the first, and the first entry that
                ' matches a branch decides the outcome. If no entry matches, the service is not
                ' stored and no error is raised.
                For i = serviceKinds.Count - 1 To 0 Step -1
                    Dim serviceKind As Master.TO.ServiceKind = CType(serviceKinds(i), Master.TO.ServiceKind)
                    ' The entry covers both the start and the end month, so the service is stored
                    ' with its months as they now stand.
                    If serviceKind.GetStartMonth.CompareTo(tmpOfficeServiceStartYearMonth) <= 0 AndAlso _
                            serviceKind.GetEndMonth.CompareTo(tmpOfficeServiceStartYearMonth) >= 0 AndAlso _
                            serviceKind.GetStartMonth.CompareTo(tmpOfficeServiceEndYearMonth) <= 0 AndAlso _
                            serviceKind.GetEndMonth.CompareTo(tmpOfficeServiceEndYearMonth) >= 0 Then '最初と終わりがぴったりの時
                        'ぴったりの時のAddは以下の処理でOK
                        officeServices.AddOfficeService(officeService, serviceKinds)
                        Exit For

                    ElseIf serviceKind.GetStartMonth.CompareTo(tmpOfficeServiceStartYearMonth) <= 0 AndAlso _
                                serviceKind.GetEndMonth.CompareTo(tmpOfficeServiceStartYearMonth) >= 0 AndAlso _
                                serviceKind.GetEndMonth.CompareTo(tmpOfficeServiceEndYearMonth) < 0 AndAlso _
                                buttonModule <> buttonModule.Update Then 'buttonModule.Update の時はしも履歴をクローンしない

                        '過去履歴の間に新しいデータを個別に入れることがある。その時の新しい事業所サービスのコピーが必要！
                        'possible 始めと終わりが一致しなかった時コピー元（しも履歴）をクローンする
                        Dim lowerOfficeService As OfficeService = New OfficeService(serviceKind.GetServiceType, serviceKind.GetServiceKindCode, DateUtil.GetNextMonth(serviceKind.GetEndMonth))
                        ' These settings are copied from the original into the lower part. A
                        ' setting added to OfficeService must also be copied here, or the lower
                        ' part loses it.
                        With lowerOfficeService
                            .SetAreaType(officeService.GetAreaType)
                            .SetDiscountRate(officeService.GetDiscountRate)
                            .SetEndMonth(officeService.GetEndMonth)
                            .SetFoodResidentCost(officeService.GetFoodResidentCost)
                            .SetSocialWelfareReduction(officeService.IsSocialWelfareReduction)
                            .SetSpecialAdder(officeService.GetSpecialAdder)
                            .SetAreaStatus(officeService.GetAreaStatus)
                            .SetScaleStatus(officeService.GetScaleStatus)
                            .SetTokuteiJigyousyo(officeService.GetTokuteiJigyousyo)
                            .SetSyogukaizen(officeService.GetSyogukaizen)

                        End With

                        ' Example: an entry from 200904 to 201203 and a service from 201004 to
                        ' 201503 store 201004 to 201203 here. The copy ending at 201503 is then
                        ' added recursively, which fits it to later entries.
                        officeService.SetEndMonth(serviceKind.GetEndMonth)

                        '上の履歴の部分をAdd
                        officeServices.AddOfficeService(officeService, serviceKinds)
                        '下にコピーした部分もAdd
                        AddOfficeService(serviceKinds, lowerOfficeService, buttonModule)

                        Exit For

                    ElseIf serviceKind.GetEndMonth.CompareTo(tmpOfficeServiceStartYearMonth) >= 0 AndAlso _
                                    serviceKind.GetStartMonth.CompareTo(tmpOfficeServiceStartYearMonth) > 0 Then
                        'officeService.SetEndMonthは何もしない
                        ' serviceKindのfrom年月をofficeServiceのfrom年月に入れ
                        '再帰呼び出し
                        officeService.SetStartMonth(serviceKind.GetStartMonth)
                        ' This branch runs when the entry reaches the start month but begins after
                        ' it. The start is moved to the entry's start, and the whole fitting is
                        ' redone by recursion with freshly captured months.
                        AddOfficeService(serviceKinds, officeService, buttonModule)
                        Exit For
                    End If
                Next
            Else
                'serviceKinds.Count = 0
                Throw New BusinessException("該当するサービス種類は存在しません。" _
                    & "[サービス種類：" & officeService.GetServiceKindCode & "]")
            End If
        End Sub

        ''' <summary>事業所で提供している企業主導型保育事業の事業所サービスを返す</summary>
        ''' <param name="styleNo">様式番号</param>
        ''' <returns>事業所サービス（List）</returns>
        Public Function GetOfficeEnterpriseServices(ByVal styleNo As String) As IList
            Return officeServices.GetOfficeEnterpriseServices(styleNo)
        End Function

        Public Function GetOfficeStyleTwoServices(styleNo As String) As IList
            Return officeServices.GetOfficeStyleTwoServices(styleNo)
        End Function


    End Class
End Namespace
