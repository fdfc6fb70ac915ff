' Stand-in for GrapeCity InputMan (GrapeCity.Win.Editors), written from the program's calls:
' the enums, side buttons and option objects that the Designer files set on the editors.

Imports System.ComponentModel
Imports System.Collections.ObjectModel

Namespace GrapeCity.Win.Editors

#Region "Enums"
    Public Enum FlatStyleEx
        [Default] = 0
        Flat = 1
        Popup = 2
        Standard = 3
        [System] = 4
        Office2003 = 5
        Flat3D = 6
        Standard3D = 7
    End Enum

    ''' <summary>Which part of the text is selected when a GcDateTime / GcMask gets the focus.</summary>
    Public Enum HighlightText
        None = 0
        Field = 1
        All = 2
        Input = 3
        AllField = 4
        [Select] = 5
    End Enum

    ''' <summary>Signs a GcNumber accepts: Both, or only values of zero and above.</summary>
    Public Enum ValueSignControl
        Both = 0
        Positive = 1
        Plus = 2
    End Enum

    ''' <summary>Spaces a GcTextBox accepts.</summary>
    Public Enum AllowSpace
        Both = 0
        None = 1
        No = 2
        Narrow = 3
    End Enum

    Public Enum EditMode
        Insert = 0
        Overwrite = 1
    End Enum

    Public Enum ButtonVisibility
        ShowAlways = 0
        NotShown = 1
        Never = 2
        Hidden = 3
    End Enum

    Public Enum LineStyle
        None = 0
        Solid = 1
    End Enum
#End Region

#Region "Side buttons"
    ''' <summary>A button shown at the side of an editor.</summary>
    Public MustInherit Class SideButtonBase
        Inherits Component

        Public Property Name() As String
        Public Property Visible() As ButtonVisibility
        Public Property Enabled() As Boolean = True
    End Class

    ''' <summary>The drop-down button of an editor.</summary>
    Public Class DropDownButton
        Inherits SideButtonBase

        Public Property ButtonWidth() As Integer
    End Class

    ''' <summary>The side buttons of an editor.</summary>
    Public Class SideButtonCollection
        Inherits Collection(Of SideButtonBase)

        Public Sub AddRange(ByVal buttons As SideButtonBase())
            For Each b As SideButtonBase In buttons
                Add(b)
            Next
        End Sub
    End Class
#End Region

#Region "Option objects"
    ''' <summary>Drop-down settings of an editor (calendar, calculator, list).</summary>
    Public Class DropDownOptions
        Public Property AllowDrop() As Boolean = True
        Public Property AllowResize() As Boolean = True
        Public Property ShowShadow() As Boolean
    End Class

    ''' <summary>Spin settings: the step applied by the Up/Down keys when SpinOnKeys is set.</summary>
    Public Class SpinOptions
        Public Property Increment() As Integer = 1
        Public Property SpinOnKeys() As Boolean = True
    End Class

    ''' <summary>Settings of the drop-down calculator of a GcNumber.</summary>
    Public Class DropDownCalculatorOptions
        Public Property Font() As Font
    End Class

    ''' <summary>Settings of the drop-down calendar of a GcDateTime.</summary>
    Public Class DropDownCalendarOptions
        Public Property Font() As Font
        Public Property HeaderFormat() As String = String.Empty
        Public Property UseHeaderFormat() As Boolean
    End Class
#End Region

End Namespace
