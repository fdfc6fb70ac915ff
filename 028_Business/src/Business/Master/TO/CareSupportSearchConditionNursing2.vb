Namespace Business.Master.TO
''' <summary>
''' Search conditions for care support billing. Every value except serviceOfferContent is a String
''' that starts empty.
''' </summary>
Public Class CareSupportSearchConditionNursing2
    ''' <summary>
    ''' Each String field has one GetX and one SetX, except careStateKindCode. Setters store their
    ''' argument unchanged, so a field set to Nothing reads back as Nothing, not as the empty string
    ''' it started with.
    ''' </summary>
    Private acceptUserCount As String = String.Empty
    Private specialArea As String = String.Empty
    Private specialOfficeSupport As String = String.Empty
    Private specialOfficeType As String = String.Empty
    Private littleOfficeType As String = String.Empty
    Private managementStandard As String = String.Empty
    Private calcPriod As String = String.Empty
    ''' <summary>
    ''' This field has a setter but no plain getter. Its value is read only through
    ''' GetCareStateKindCode(index), which turns it into one of six flag positions, so a caller
    ''' cannot get the raw code back.
    ''' </summary>
    Private careStateKindCode As String = String.Empty
    Private medicineType As String = String.Empty
    Private serviceUseCondition As String = String.Empty
    ''' <summary>
    ''' Starts as Nothing, unlike the other fields. The setter keeps the caller's list itself, so
    ''' later changes to that list show up here.
    ''' </summary>
    Private serviceOfferContent As IList = Nothing
    Private nakayama As String = String.Empty
    Private zaitaku As String = String.Empty
    Private fukugo As String = String.Empty
    Private ttjgskytType As String = String.Empty
    Private tercare As String = String.Empty
    Private tuuinRen As String = String.Empty
    Private eldabuNotadmini As String = String.Empty
    Private smbuild As String = String.Empty
    Private workNotPlan As String = String.Empty


    Public Function GetAcceptUserCount() As String
        Return acceptUserCount
    End Function
    Public Function GetSpecialArea() As String
        Return specialArea
    End Function
    Public Function GetSpecialOfficeSupport() As String
        Return specialOfficeSupport
    End Function
    Public Function GetSpecialOfficeType() As String
        Return specialOfficeType
    End Function
    Public Function GetLittleOfficeType() As String
        Return littleOfficeType
    End Function
    Public Function GetManagementStandard() As String
        Return managementStandard
    End Function
    Public Function GetCalcPriod() As String
        Return calcPriod
    End Function
    ''' <summary>
    ''' Maps careStateKindCode to one of six "0"/"1" flags. Code "1" sets positions 1 and 2, and
    ''' code "2" sets positions 3 to 5. For example, code "2" with index 4 gives "1", and code "1"
    ''' with index 3 gives "0". Any other code leaves all six entries as Nothing. An index outside 0
    ''' to 5 throws IndexOutOfRangeException.
    ''' </summary>
    Public Function GetCareStateKindCode(ByVal index As Short) As String
        ' An upper bound of 5 gives six slots, indexes 0 to 5. Both Case branches replace this
        ' whole array with a new one rather than filling its slots.
        Dim buffer(5) As String
        ' Matching is exact string equality, so "01", " 1" or "1 " match neither branch. A Nothing
        ' code compares like an empty string, so it also falls through.
        Select Case careStateKindCode
            Case "1"
                ' A new array is built on each call, so callers never share it. For example, code
                ' "1" with index 0 gives "0", and with index 2 gives "1".
                buffer = New String() {"0", "1", "1", "0", "0", "0"}
            Case "2"
                buffer = New String() {"0", "0", "0", "1", "1", "1"}
        End Select
        ' The Short index widens to Integer for the array lookup, and no range check comes before
        ' it.
        Return buffer(index)
    End Function
    Public Function GetMedicineType() As String
        Return medicineType
    End Function
    Public Function GetServiceUseCondition() As String
        Return serviceUseCondition
    End Function
    ''' <summary>
    ''' Returns the stored list reference itself, so adding or removing items through the result
    ''' changes this condition. It is Nothing until SetServiceOfferContent is called with a list.
    ''' </summary>
    Public Function GetServiceOfferContent() As IList
        Return serviceOfferContent
    End Function
    Public Function GetNakayama() As String
        Return nakayama
    End Function
    Public Function GetTtjgskytType() As String
        Return ttjgskytType
    End Function
    Public Function GetTercare() As String
        Return tercare
    End Function
    ''' <summary>
    ''' Setters do no trimming, checking or conversion, so the next getter call returns exactly the
    ''' argument.
    ''' </summary>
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
    ''' Only "1" and "2" produce flags in GetCareStateKindCode. Any other value stored here,
    ''' String.Empty included, makes every index return Nothing.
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
    Public Sub SetServiceOfferContent(ByVal serviceOfferContent As IList)
        ' Passing Nothing clears the list, and GetServiceOfferContent then returns Nothing again.
        Me.serviceOfferContent = serviceOfferContent
    End Sub
    Public Sub SetNakayama(ByVal nakayama As String)
        Me.nakayama = nakayama
    End Sub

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
    ''' ttjgskytType and tercare are set here, but their getters sit in the first getter block
    ''' above, so keep both names of each pair in step when renaming.
    ''' </summary>
    Public Sub SetTtjgskytType(ByVal ttjgskytType As String)
        Me.ttjgskytType = ttjgskytType
    End Sub
    Public Sub SetTercare(ByVal tercare As String)
        Me.tercare = tercare
    End Sub
    Public Sub SetTuuinRen(ByVal tuuinRen As String)
        Me.tuuinRen = tuuinRen
    End Sub
    Public Function GetTuuinRen() As String
        Return tuuinRen
    End Function

    Public Sub SetEldabuNotadmini(ByVal eldabuNotadmini As String)
        Me.eldabuNotadmini = eldabuNotadmini
    End Sub
    Public Function GetEldabuNotadmini() As String
        Return eldabuNotadmini
    End Function

    Public Sub SetSmbuild(ByVal smbuild As String)
        Me.smbuild = smbuild
    End Sub
    Public Function GetSmbuild() As String
        Return smbuild
    End Function

    Public Sub SetWorkNotPlan(ByVal workNotPlan As String)
        Me.workNotPlan = workNotPlan
    End Sub
    Public Function GetWorkNotPlan() As String
        Return workNotPlan
    End Function

End Class

End Namespace
