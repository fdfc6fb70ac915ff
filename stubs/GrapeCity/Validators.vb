' Stand-in for GrapeCity InputMan (GrapeCity.Win.Editors validators), written from the program's calls:
' GcNumberValidator checks on leaving a GcNumber that its value lies within the MinValue..MaxValue of
' its InvalidRange items; when it does not, the ValueProcess actions restore the value the box had on
' entry, clear it or set it to zero. GcDateTimeValidator keeps its items and actions the same way; its
' InvalidRange is given no bounds by the program, so every date passes.

Imports System.ComponentModel

Namespace GrapeCity.Win.Editors

    Public Enum ValueProcessOption
        Clear = 1
        Restore = 2
        SetZero = 3
        ClearStringOrConvertNull = 4
        TrimPadSpace = 5
        ValidateOnly = 6
        Validation = 7
        OnLostFocus = 8
        Full = 9
        [Date] = 10
        All = 11
    End Enum

    ''' <summary>Something done to a control whose value failed validation.</summary>
    Public MustInherit Class ValidateAction
    End Class

    ''' <summary>Changes the value that failed: Restore, Clear (ClearStringOrConvertNull) or SetZero; others keep it.</summary>
    Public Class ValueProcess
        Inherits ValidateAction

        Public Property ValueProcessOption() As ValueProcessOption
    End Class

    Public Class ValidateActionCollection
        Inherits ObjectModel.Collection(Of ValidateAction)

        Public Sub AddRange(ByVal actions As ValidateAction())
            For Each a As ValidateAction In actions
                Add(a)
            Next
        End Sub
    End Class

    Public Class ValidateItemCollection
        Inherits ObjectModel.Collection(Of Object)

        Public Sub AddRange(ByVal items As Object())
            For Each i As Object In items
                Add(i)
            Next
        End Sub
    End Class

    ''' <summary>Common part of the validators: items and actions per control, checked on Validating.</summary>
    Public MustInherit Class EditorValidator
        Inherits Component

        Private ReadOnly _items As New Dictionary(Of Control, ValidateItemCollection)
        Private ReadOnly _actions As New Dictionary(Of Control, ValidateActionCollection)
        Private ReadOnly _entryValues As New Dictionary(Of Control, Object)

        Public Function GetValidateActions(ByVal control As Control) As ValidateActionCollection
            Watch(control)
            Return _actions(control)
        End Function

        Public Function GetValidateItems(ByVal control As Control) As ValidateItemCollection
            Watch(control)
            Return _items(control)
        End Function

        Private Sub Watch(ByVal control As Control)
            If _items.ContainsKey(control) Then Return
            _items(control) = New ValidateItemCollection()
            _actions(control) = New ValidateActionCollection()
            AddHandler control.Enter, AddressOf Control_Enter
            AddHandler control.Validating, AddressOf Control_Validating
        End Sub

        Private Sub Control_Enter(ByVal sender As Object, ByVal e As EventArgs)
            _entryValues(DirectCast(sender, Control)) = GetValue(DirectCast(sender, Control))
        End Sub

        Private Sub Control_Validating(ByVal sender As Object, ByVal e As CancelEventArgs)
            Dim control As Control = DirectCast(sender, Control)
            Dim valid As Boolean = True
            For Each item As Object In _items(control)
                If Not IsValid(item, control) Then valid = False
            Next
            If valid Then Return
            For Each action As ValidateAction In _actions(control)
                Dim process As ValueProcess = TryCast(action, ValueProcess)
                If process Is Nothing Then Continue For
                Select Case process.ValueProcessOption
                    Case ValueProcessOption.Restore
                        Dim entry As Object = Nothing
                        _entryValues.TryGetValue(control, entry)
                        SetValue(control, entry)
                    Case ValueProcessOption.Clear, ValueProcessOption.ClearStringOrConvertNull
                        SetValue(control, Nothing)
                    Case ValueProcessOption.SetZero
                        SetValue(control, 0D)
                End Select
            Next
        End Sub

        Friend MustOverride Function IsValid(ByVal item As Object, ByVal control As Control) As Boolean
        Friend MustOverride Function GetValue(ByVal control As Control) As Object
        Friend MustOverride Sub SetValue(ByVal control As Control, ByVal value As Object)
    End Class

    Public Class GcNumberValidator
        Inherits EditorValidator

        ''' <summary>Valid values lie from MinValue to MaxValue; an empty box passes.</summary>
        Public Class InvalidRange
            Public Property MinValue() As Decimal = Decimal.MinValue
            Public Property MaxValue() As Decimal = Decimal.MaxValue
        End Class

        Friend Overrides Function IsValid(ByVal item As Object, ByVal control As Control) As Boolean
            Dim range As InvalidRange = TryCast(item, InvalidRange)
            Dim box As GcNumber = TryCast(control, GcNumber)
            If range Is Nothing OrElse box Is Nothing OrElse Not box.Value.HasValue Then Return True
            Return box.Value.Value >= range.MinValue AndAlso box.Value.Value <= range.MaxValue
        End Function

        Friend Overrides Function GetValue(ByVal control As Control) As Object
            Dim box As GcNumber = TryCast(control, GcNumber)
            Return If(box Is Nothing, Nothing, CObj(box.Value))
        End Function

        Friend Overrides Sub SetValue(ByVal control As Control, ByVal value As Object)
            Dim box As GcNumber = TryCast(control, GcNumber)
            If box IsNot Nothing Then box.Value = If(value Is Nothing, CType(Nothing, Decimal?), CDec(value))
        End Sub
    End Class

    Public Class GcDateTimeValidator
        Inherits EditorValidator

        ''' <summary>A date range item; the program sets no bounds on it, so every date passes.</summary>
        Public Class InvalidRange
        End Class

        Friend Overrides Function IsValid(ByVal item As Object, ByVal control As Control) As Boolean
            Return True
        End Function

        Friend Overrides Function GetValue(ByVal control As Control) As Object
            Dim box As GcDateTime = TryCast(control, GcDateTime)
            Return If(box Is Nothing, Nothing, CObj(box.Value))
        End Function

        Friend Overrides Sub SetValue(ByVal control As Control, ByVal value As Object)
            Dim box As GcDateTime = TryCast(control, GcDateTime)
            If box IsNot Nothing Then box.Value = If(value Is Nothing OrElse Not TypeOf value Is Date, CType(Nothing, Date?), CDate(value))
        End Sub
    End Class

End Namespace
