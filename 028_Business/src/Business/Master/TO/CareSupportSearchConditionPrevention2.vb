Namespace Business.Master.TO
''' <summary>
''' Preventive care support search conditions. Every field is a String that starts empty, and
''' setters store the value unchanged, Nothing included.
''' </summary>
Public Class CareSupportSearchConditionPrevention2

    ''' <summary>
    ''' Several field names match CareSupportSearchConditionNursing2: calcPriod, specialArea,
    ''' littleOfficeType, nakayama, eldabuNotadmini and workNotPlan. The two classes share no base
    ''' class or interface here, so values are copied between them field by field.
    ''' </summary>
    Private calcPriod As String = String.Empty

    ''' <summary>
    ''' Here this is a single String, but CareSupportSearchConditionNursing2 holds an IList under
    ''' the same name. Copying between the two needs a conversion.
    ''' </summary>
    Private serviceOfferContent As String = String.Empty

    ''' <summary>
    ''' entrustCooperate and nursingPreventionSupportExpense have no counterpart in
    ''' CareSupportSearchConditionNursing2.
    ''' </summary>
    Private entrustCooperate As String = String.Empty

    Private nursingPreventionSupportExpense As String = String.Empty

    ''' <summary>
    ''' eldabuNotadmini, like nakayama and workNotPlan below, is read and written only through its
    ''' own setter and getter further down.
    ''' </summary>
    Private eldabuNotadmini As String = String.Empty

    Private specialArea As String = String.Empty

    Private littleOfficeType As String = String.Empty

    Private nakayama As String = String.Empty

    Private workNotPlan As String = String.Empty

    Public Overloads Function GetCalcPriod() As String
        Return calcPriod
    End Function
    Public Overloads Function GetServiceOfferContent() As String
        Return serviceOfferContent
    End Function
    Public Overloads Function GetEntrustCooperate() As String
        Return entrustCooperate
    End Function

    Public Sub SetCalcPriod(ByVal calcPriod As String)
        Me.calcPriod = calcPriod
    End Sub
    Public Sub SetEntrustCooperate(ByVal entrustCooperate As String)
        Me.entrustCooperate = entrustCooperate
    End Sub
    ''' <summary>
    ''' Takes one String, so a caller holding the IList from
    ''' CareSupportSearchConditionNursing2.GetServiceOfferContent must pick or join its items before
    ''' calling this.
    ''' </summary>
    Public Sub SetServiceOfferContent(ByVal serviceOfferContent As String)
        Me.serviceOfferContent = serviceOfferContent
    End Sub
    ''' <summary>
    ''' The expense is kept as text with no numeric check, so any arithmetic on it must first parse
    ''' the result of GetNursingPreventionSupportExpense.
    ''' </summary>
    Public Sub SetNursingPreventionSupportExpense(ByVal nursingPreventionSupportExpense As String)
        Me.nursingPreventionSupportExpense = nursingPreventionSupportExpense
    End Sub
    Public Overloads Function GetNursingPreventionSupportExpense() As String
        Return nursingPreventionSupportExpense
    End Function
    Public Sub SetEldabuNotadmini(ByVal eldabuNotadmini As String)
        Me.eldabuNotadmini = eldabuNotadmini
    End Sub
    Public Overloads Function GetEldabuNotadmini() As String
        Return eldabuNotadmini
    End Function

    ''' <summary>
    ''' specialArea and littleOfficeType match the same-named members of
    ''' CareSupportSearchConditionNursing2 in both name and String type, so a value can be copied
    ''' across with a direct get and set.
    ''' </summary>
    Public Sub SetSpecialArea(ByVal specialArea As String)
        Me.specialArea = specialArea
    End Sub
    Public Overloads Function GetSpecialArea() As String
        Return specialArea
    End Function

    Public Sub SetLittleOfficeType(ByVal littleOfficeType As String)
        Me.littleOfficeType = littleOfficeType
    End Sub
    Public Overloads Function GetLittleOfficeType() As String
        Return littleOfficeType
    End Function

    Public Sub SetNakayama(ByVal nakayama As String)
        Me.nakayama = nakayama
    End Sub
    Public Overloads Function GetNakayama() As String
        Return nakayama
    End Function

    Public Sub SetWorkNotPlan(ByVal workNotPlan As String)
        Me.workNotPlan = workNotPlan

    End Sub
    Public Overloads Function GetWorkNotPlan() As String
        Return workNotPlan
    End Function

End Class

End Namespace
