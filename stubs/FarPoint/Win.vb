' Stand-in for FarPoint Spread for Windows Forms (FarPoint.Win), written from the program's calls.

Namespace FarPoint.Win

    ''' <summary>Button control that the header renderers derive from.</summary>
    Public Class FpButton
        Inherits Control

        ''' <summary>Angle of the text in degrees (stored only).</summary>
        Public Property TextRotationAngle() As Double
    End Class

    ''' <summary>
    ''' The check box a check box cell is edited with (FpSpread.EditingControl). CheckChanged follows the
    ''' Checked change after the grid has stored the new value in the cell.
    ''' </summary>
    Public Class FpCheckBox
        Inherits CheckBox

        Public Event CheckChanged As EventHandler

        Protected Overrides Sub OnCheckedChanged(ByVal e As EventArgs)
            MyBase.OnCheckedChanged(e)
            RaiseEvent CheckChanged(Me, e)
        End Sub
    End Class

End Namespace
