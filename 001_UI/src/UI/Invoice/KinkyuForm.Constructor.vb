' Declares part of a Windows Forms form: its starting state values, a constructor that runs
' designer setup, and public, event-capable fields for a group box and its labels.
Imports UI.Common
Imports UI.Invoice.Common
Imports B.Common

Namespace UI.Invoice
    Partial Public Class KinkyuForm
        Inherits System.Windows.Forms.Form

        Private currentIndex As Integer = 0
        Private cancelFlag As Boolean = False
        ''' <summary>
        ''' These two fixed Japanese texts read as emergency facility care information and emergency
        ''' facility treatment information.
        ''' </summary>
        Private style4GamenName As String = "緊急時施設療養情報"
        Private style43GamenName As String = "緊急時施設診療情報"

        Public Sub New()

            ' この呼び出しは、Windows フォーム デザイナで必要です。
            InitializeComponent()

        End Sub

        ''' <summary>
        ''' WithEvents lets Handles clauses anywhere in this partial class bind to these controls'
        ''' events.
        ''' </summary>
        Public WithEvents grp_Tokutei As System.Windows.Forms.GroupBox
        Public WithEvents lbl_Kouhi3 As System.Windows.Forms.Label
        Public WithEvents lbl_Kouhi2 As System.Windows.Forms.Label
        Public WithEvents lbl_Kouhi1 As System.Windows.Forms.Label
        Public WithEvents lbl_THaeder6 As System.Windows.Forms.Label
        Public WithEvents lbl_THaeder5 As System.Windows.Forms.Label
        Public WithEvents lbl_THaeder3 As System.Windows.Forms.Label
        Public WithEvents lbl_THaeder4 As System.Windows.Forms.Label
        Public WithEvents lbl_THaeder1 As System.Windows.Forms.Label
        Public WithEvents lbl_THaeder2 As System.Windows.Forms.Label
    End Class
End Namespace
