Namespace Solratra.Zalvaria.Jigyosyo.Business.Master.TO

    ''' <summary>
    ''' 要介護支援の看護Ｒ３（平成２７年（２０１５年）４月から）を取り扱う場合の検索条件となるTOを表すクラス.
    ''' 
    ''' <remarks>
    ''' <para>変更履歴</para>
    ''' <para>------------------------------------------------------------------------</para>
    ''' <para>$Log$</para>
    ''' </remarks>
    ''' </summary>
    Public Class CareSupportSearchConditionNursing2

        ''' <summary>
        ''' Search condition for the nursing variant, with more fields than
        ''' CareSupportSearchConditionNursing. All string fields start as String.Empty. Only
        ''' serviceOfferContent starts as Nothing.
        ''' </summary>
        Private acceptUserCount As String
        ''' <summary>
        ''' Like acceptUserCount above, these strings pass through their getters unchanged. The one
        ''' exception is careStateKindCode, which GetCareStateKindCode expands into six slot values
        ''' when it is read.
        ''' </summary>
        Private specialArea As String
        Private specialOfficeSupport As String
        Private specialOfficeType As String
        Private littleOfficeType As String
        Private managementStandard As String
        Private calcPriod As String
        Private careStateKindCode As String
        Private medicineType As String
        Private serviceUseCondition As String
        ''' <summary>
        ''' The setter keeps the caller's list object itself, so later changes to that list show
        ''' here.
        ''' </summary>
        Private serviceOfferContent As IList
        ''' <summary>
        ''' nakayama, zaitaku and fukugo get String.Empty in the constructor. The three fields below
        ''' get it from their declarations. Either way, all of them are empty on a new instance.
        ''' </summary>
        Private nakayama As String
        Private zaitaku As String
        Private fukugo As String
        ''' <summary>
        ''' Field initializers run before the constructor body, so these three already hold
        ''' String.Empty when New starts, and New does not touch them.
        ''' </summary>
        Private eldabuNotadmini As String = String.Empty
        Private smbuild As String = String.Empty
        Private workNotPlan As String = String.Empty

        ''' <summary>
        ''' デフォルトコンストラクタ
        ''' </summary>
        ''' <remarks></remarks>
        Public Sub New()
            Me.acceptUserCount = String.Empty
            Me.specialArea = String.Empty
            Me.specialOfficeSupport = String.Empty
            Me.specialOfficeType = String.Empty
            Me.littleOfficeType = String.Empty
            Me.managementStandard = String.Empty
            Me.calcPriod = String.Empty
            Me.careStateKindCode = String.Empty
            Me.medicineType = String.Empty
            Me.serviceUseCondition = String.Empty
            ' This is left as Nothing rather than an empty list. Code that iterates the result of
            ' GetServiceOfferContent with For Each, or reads its Count, must check for Nothing
            ' first or it throws NullReferenceException.
            Me.serviceOfferContent = Nothing
            Me.nakayama = String.Empty
            Me.zaitaku = String.Empty
            Me.fukugo = String.Empty
        End Sub

        ''' <summary>
        ''' The count is returned as text, not a number. A caller comparing counts must parse it and
        ''' handle the empty default itself.
        ''' </summary>
        Public Function GetAcceptUserCount() As String
            Return Me.acceptUserCount
        End Function

        Public Function GetSpecialArea() As String
            Return Me.specialArea
        End Function

        Public Function GetSpecialOfficeSupport() As String
            Return Me.specialOfficeSupport
        End Function

        Public Function GetSpecialOfficeType() As String
            Return Me.specialOfficeType
        End Function

        Public Function GetLittleOfficeType() As String
            Return Me.littleOfficeType
        End Function

        Public Function GetManagementStandard() As String
            Return Me.managementStandard
        End Function

        Public Function GetCalcPriod() As String
            Return Me.calcPriod
        End Function

        Public Function GetCareStateKindCode(ByVal index As Short) As String
            ' This uses the same six-slot expansion as CareSupportSearchConditionNursing, but
            ' shifted. Code 1 sets slots 1 and 2, code 2 sets slots 3 to 5, and no code sets slot
            ' 0. Example: code 1 with index 0 gives "0", and with index 1 gives "1". Code 3, empty
            ' or any other value returns Nothing for every index. The index must be 0 to 5.
            Dim kind As String() = New String(5) {}
            ' Select Case compares the whole string exactly, so values such as " 1" or "01" fall
            ' through like any unmatched code. Nothing also falls through, because it matches
            ' neither case.
            Select Case careStateKindCode
                Case "1"
                    ' A new array is built on each call and nothing is cached, so the result
                    ' always reflects the latest SetCareStateKindCode.
                    Dim array As String() = {"0", "1", "1", "0", "0", "0"}
                    kind = array

                Case "2"
                    Dim array As String() = {"0", "0", "0", "1", "1", "1"}
                    kind = array

            End Select
            ' Array access is bounds-checked, so an index below 0 or above 5 throws
            ' IndexOutOfRangeException instead of returning a value.
            Return kind(index)
        End Function

        Public Function GetMedicineType() As String
            Return Me.medicineType
        End Function

        Public Function GetServiceUseCondition() As String
            Return Me.serviceUseCondition
        End Function

        Public Function GetServiceOfferContent() As IList
            ' This returns Nothing when no list has been set.
            Return Me.serviceOfferContent
        End Function

        Public Function GetNakayama() As String
            Return Me.nakayama
        End Function

        Public Sub SetAcceptUserCount(ByVal acceptUserCount As String)
            Me.acceptUserCount = acceptUserCount
        End Sub

        Public Sub SetSpecialArea(ByVal specialArea As String)
            Me.specialArea = specialArea
        End Sub

        Public Sub SetSpecialOfficeSupport(ByVal specialOfficeSupport As String)
            Me.specialOfficeSupport = specialOfficeSupport
        End Sub

        Public Sub SetSpecialOfficeType(ByVal specialOfficeType As String)
            Me.specialOfficeType = specialOfficeType
        End Sub

        Public Sub SetLittleOfficeType(ByVal littleOfficeType As String)
            Me.littleOfficeType = littleOfficeType
        End Sub

        Public Sub SetManagementStandard(ByVal managementStandard As String)
            Me.managementStandard = managementStandard
        End Sub

        Public Sub SetCalcPriod(ByVal calcPriod As String)
            Me.calcPriod = calcPriod
        End Sub

        ''' <summary>
        ''' Only the raw code is stored here. The six-slot expansion happens on each call to
        ''' GetCareStateKindCode, so setting a new code changes all six slot results at once.
        ''' </summary>
        Public Sub SetCareStateKindCode(ByVal careStateKindCode As String)
            Me.careStateKindCode = careStateKindCode
        End Sub

        Public Sub SetMedicineType(ByVal medicineType As String)
            Me.medicineType = medicineType
        End Sub

        Public Sub SetServiceUseCondition(ByVal serviceUseCondition As String)
            Me.serviceUseCondition = serviceUseCondition
        End Sub

        ''' <summary>
        ''' Any non-generic IList is accepted, including Nothing, which returns the field to its
        ''' constructor state. Element types are not checked here.
        ''' </summary>
        Public Sub SetServiceOfferContent(ByVal serviceOfferContent As IList)
            Me.serviceOfferContent = serviceOfferContent
        End Sub

        Public Sub SetNakayama(ByVal nakayama As String)
            Me.nakayama = nakayama
        End Sub

        ''' <summary>
        ''' This overwrites the String.Empty set by the constructor, and Nothing is stored as given.
        ''' </summary>
        Public Sub SetZaitaku(ByVal zaitaku As String)
            Me.zaitaku = zaitaku
        End Sub

        Public Function GetZaitaku() As String
            Return zaitaku
        End Function

        Public Sub SetFukugo(ByVal fukugo As String)
            Me.fukugo = fukugo
        End Sub

        Public Function GetFukugo() As String
            Return fukugo
        End Function

        ''' <summary>
        ''' No member of this class assigns eldabuNotadmini after its declaration, so this returns
        ''' String.Empty on any instance. The same holds for GetSmbuild and GetWorkNotPlan below.
        ''' </summary>
        Public Function GetEldabuNotadmini() As String
            Return eldabuNotadmini
        End Function

        Public Function GetSmbuild() As String
            Return smbuild
        End Function

        Public Function GetWorkNotPlan() As String
            Return workNotPlan
        End Function
    End Class

End Namespace
