Namespace Solratra.Zalvaria.Jigyosyo.Business.Master.TO

    ''' <summary>
    ''' Calculation constraints for a care service, held as one string code per system.
    ''' CareService.GetCalcConstraint creates an instance on first use, so callers normally reach it
    ''' through that method. This class has no ToString of its own; Clone copies it for
    ''' CareService.Clone.
    ''' </summary>
    Public Class CalcConstraint

        ''' <summary>
        ''' No value is checked or converted here. Whatever string a setter receives is stored and
        ''' returned unchanged, Nothing included.
        ''' </summary>
        Private specialOfficeCare As String
        ''' <summary>
        ''' Each of these fields is read and written only through the Get and Set pair with the same
        ''' name. No member ties one field's value to another, so they can be set in any order.
        ''' </summary>
        Private terminalCareSystem As String
        Private nutritionSystem As String
        Private oralUpgradeSystem As String
        Private youngCareSystem As String
        Private emergencySystem As String
        Private nightCareSystem As String
        Private specialOfficeSupport As String
        ''' <summary>
        ''' unitCareSystem and semiUnitCareSystem are separate fields: setting one through its
        ''' setter leaves the other unchanged.
        ''' </summary>
        Private unitCareSystem As String
        Private seriousSystem As String
        Private safetySystem As String
        Private physicalConstraint As String
        Private homeShareSystem As String
        Private motorAbilitySystem As String
        Private officeGrade As String
        Private medicalLinkSystem As String
        Private smallHomeSystem As String
        ''' <summary>
        ''' semiUnitCareSystem is declared last, but its accessors sit beside those of
        ''' unitCareSystem.
        ''' </summary>
        Private semiUnitCareSystem As String

        ''' <summary>
        ''' Every field starts as String.Empty, so an untouched instance returns empty strings from
        ''' all eighteen getters rather than Nothing.
        ''' </summary>
        Public Sub New()
            ' A field added later needs its own line here. Without it, that field keeps the String
            ' default of Nothing, and its getter would return Nothing on a new instance instead of
            ' an empty string.
            specialOfficeCare = String.Empty
            terminalCareSystem = String.Empty
            nutritionSystem = String.Empty
            oralUpgradeSystem = String.Empty
            youngCareSystem = String.Empty
            emergencySystem = String.Empty
            nightCareSystem = String.Empty
            specialOfficeSupport = String.Empty
            unitCareSystem = String.Empty
            seriousSystem = String.Empty
            safetySystem = String.Empty
            physicalConstraint = String.Empty
            homeShareSystem = String.Empty
            motorAbilitySystem = String.Empty
            officeGrade = String.Empty
            medicalLinkSystem = String.Empty
            smallHomeSystem = String.Empty
            semiUnitCareSystem = String.Empty
        End Sub

        ''' <summary>
        ''' Each getter hands back the stored string reference as it is. Strings are immutable, so a
        ''' caller cannot change this instance through the returned value; only the matching setter
        ''' changes it.
        ''' </summary>
        Public Function GetSpecialOfficeCare() As String
            Return specialOfficeCare
        End Function

        Public Function GetTerminalCareSystem() As String
            Return terminalCareSystem
        End Function

        Public Function GetNutritionSystem() As String
            Return nutritionSystem
        End Function

        Public Function GetOralUpgradeSystem() As String
            Return oralUpgradeSystem
        End Function

        Public Function GetYoungCareSystem() As String
            Return youngCareSystem
        End Function

        Public Function GetEmergencySystem() As String
            Return emergencySystem
        End Function

        Public Function GetNightCareSystem() As String
            Return nightCareSystem
        End Function

        Public Function GetSpecialOfficeSupport() As String
            Return specialOfficeSupport
        End Function

        Public Function GetUnitCareSystem() As String
            Return unitCareSystem
        End Function
        Public Function GetSemiUnitCareSystem() As String
            Return semiUnitCareSystem
        End Function
        Public Function GetSeriousSystem() As String
            Return seriousSystem
        End Function

        Public Function GetSafetySystem() As String
            Return safetySystem
        End Function

        Public Function GetPhysicalConstraint() As String
            Return physicalConstraint
        End Function

        Public Function GetHomeShareSystem() As String
            Return homeShareSystem
        End Function

        Public Function GetMotorAbilitySystem() As String
            Return motorAbilitySystem
        End Function

        ''' <summary>
        ''' Like every other field here, this is returned as a string, so a caller that needs a
        ''' number has to convert it and handle the empty default itself.
        ''' </summary>
        Public Function GetOfficeGrade() As String
            Return officeGrade
        End Function

        Public Function GetMedicalLinkSystem() As String
            Return medicalLinkSystem
        End Function

        Public Function GetSmallHomeSystem() As String
            Return smallHomeSystem
        End Function

        ''' <summary>
        ''' Each setter overwrites its field. If Nothing is stored, VB's = operator still treats it
        ''' as equal to an empty string, but calling members such as Length or Trim on the getter's
        ''' result would throw NullReferenceException.
        ''' </summary>
        Public Sub SetSpecialOfficeCare(ByVal specialOfficeCare As String)
            Me.specialOfficeCare = specialOfficeCare
        End Sub

        Public Sub SetTerminalCareSystem(ByVal terminalCareSystem As String)
            Me.terminalCareSystem = terminalCareSystem
        End Sub

        Public Sub SetNutritionSystem(ByVal nutritionSystem As String)
            Me.nutritionSystem = nutritionSystem
        End Sub

        Public Sub SetOralUpgradeSystem(ByVal oralUpgradeSystem As String)
            Me.oralUpgradeSystem = oralUpgradeSystem
        End Sub

        Public Sub SetYoungCareSystem(ByVal youngCareSystem As String)
            Me.youngCareSystem = youngCareSystem
        End Sub

        Public Sub SetEmergencySystem(ByVal emergencySystem As String)
            Me.emergencySystem = emergencySystem
        End Sub
        Public Sub SetNightCareSystem(ByVal nightCareSystem As String)
            Me.nightCareSystem = nightCareSystem
        End Sub
        Public Sub SetSpecialOfficeSupport(ByVal specialOfficeSupport As String)
            Me.specialOfficeSupport = specialOfficeSupport
        End Sub
        Public Sub SetUnitCareSystem(ByVal unitCareSystem As String)
            Me.unitCareSystem = unitCareSystem
        End Sub
        Public Sub SetSemiUnitCareSystem(ByVal semiUnitCareSystem As String)
            Me.semiUnitCareSystem = semiUnitCareSystem
        End Sub

        Public Sub SetSeriousSystem(ByVal seriousSystem As String)
            Me.seriousSystem = seriousSystem
        End Sub

        Public Sub SetSafetySystem(ByVal safetySystem As String)
            Me.safetySystem = safetySystem
        End Sub

        Public Sub SetPhysicalConstraint(ByVal physicalConstraint As String)
            Me.physicalConstraint = physicalConstraint
        End Sub

        Public Sub SetHomeShareSystem(ByVal homeShareSystem As String)
            Me.homeShareSystem = homeShareSystem
        End Sub

        Public Sub SetMotorAbilitySystem(ByVal motorAbilitySystem As String)
            Me.motorAbilitySystem = motorAbilitySystem
        End Sub

        Public Sub SetOfficeGrade(ByVal officeGrade As String)
            Me.officeGrade = officeGrade
        End Sub

        Public Sub SetMedicalLinkSystem(ByVal medicalLinkSystem As String)
            Me.medicalLinkSystem = medicalLinkSystem
        End Sub

        Public Sub SetSmallHomeSystem(ByVal smallHomeSystem As String)
            Me.smallHomeSystem = smallHomeSystem
        End Sub

        ''' <summary>
        ''' MemberwiseClone makes a shallow copy of all eighteen fields. Every field is an immutable
        ''' String, so a later setter call on the copy leaves the original untouched, and the
        ''' reverse also holds. The result is typed Object, so callers cast it back, for example
        ''' DirectCast(c.Clone(), CalcConstraint).
        ''' </summary>
        Public Function Clone() As Object
            ' If a field of a mutable type is ever added, this shallow copy would share that
            ' object between the original and the clone.
            Return MemberwiseClone()
        End Function

    End Class

End Namespace
