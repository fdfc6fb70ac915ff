Namespace UI.Invoice
Partial Class KinkyuSyoteiForm
    Inherits System.Windows.Forms.Form

    Public WithEvents lbl_THaeder2 As Windows.Forms.Label
    Friend WithEvents grp_Other As System.Windows.Forms.GroupBox
    Friend WithEvents inm_TDate As CustomControl.CustomNumber
    Friend WithEvents inm_ODate As CustomControl.CustomNumber
    Friend WithEvents ied_TMedical As CustomControl.CustomTextBox
    Friend WithEvents ied_OMedical As CustomControl.CustomTextBox
    Friend WithEvents lbl_OHaeder4 As System.Windows.Forms.Label
    Friend WithEvents lbl_OHaeder2 As System.Windows.Forms.Label
    Friend WithEvents lbl_OHaeder3 As System.Windows.Forms.Label
    Friend WithEvents lbl_OHaeder1 As System.Windows.Forms.Label
    Friend WithEvents lbl_TotalPage As System.Windows.Forms.Label
    Friend WithEvents lbl_Head As System.Windows.Forms.Label
    Friend WithEvents lbl_CurrentPage As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents grp_Button1 As System.Windows.Forms.GroupBox
    Friend WithEvents btn_DeletePage As System.Windows.Forms.Button
    Friend WithEvents btn_AddPage As System.Windows.Forms.Button
    Friend WithEvents grp_Button2 As System.Windows.Forms.GroupBox
    Friend WithEvents btn_BeforePage As System.Windows.Forms.Button
    Friend WithEvents btn_NextPage As System.Windows.Forms.Button
    Friend WithEvents grp_button3 As System.Windows.Forms.GroupBox
    Friend WithEvents btn_Kakutei As System.Windows.Forms.Button
    Friend WithEvents btn_Back As System.Windows.Forms.Button
    Friend WithEvents grp_Code As System.Windows.Forms.GroupBox
    Friend WithEvents icn_TekiyouScroll As System.Windows.Forms.Panel
    Friend WithEvents ied_Tekiyo20 As CustomControl.CustomTextBox
    Friend WithEvents ied_Tekiyo19 As CustomControl.CustomTextBox
    Friend WithEvents ied_Tekiyo13 As CustomControl.CustomTextBox
    Friend WithEvents ied_Tekiyo18 As CustomControl.CustomTextBox
    Friend WithEvents ied_Tekiyo9 As CustomControl.CustomTextBox
    Friend WithEvents ied_Tekiyo17 As CustomControl.CustomTextBox
    Friend WithEvents ied_Tekiyo12 As CustomControl.CustomTextBox
    Friend WithEvents ied_Tekiyo16 As CustomControl.CustomTextBox
    Friend WithEvents ied_Tekiyo6 As CustomControl.CustomTextBox
    Friend WithEvents ied_Tekiyo15 As CustomControl.CustomTextBox
    Friend WithEvents ied_Tekiyo11 As CustomControl.CustomTextBox
    Friend WithEvents ied_Tekiyo14 As CustomControl.CustomTextBox
    Friend WithEvents ied_Tekiyo8 As CustomControl.CustomTextBox
    Friend WithEvents ied_Tekiyo10 As CustomControl.CustomTextBox
    Friend WithEvents ied_Tekiyo5 As CustomControl.CustomTextBox
    Friend WithEvents ied_Tekiyo7 As CustomControl.CustomTextBox
    Friend WithEvents ied_Tekiyo4 As CustomControl.CustomTextBox
    Friend WithEvents ied_Tekiyo3 As CustomControl.CustomTextBox
    Friend WithEvents ied_Tekiyo2 As CustomControl.CustomTextBox
    Friend WithEvents ied_Tekiyo1 As CustomControl.CustomTextBox
    Public WithEvents lbl_Header20 As Label
    Public WithEvents lbl_Header19 As Label
    Public WithEvents lbl_Header18 As Label
    Public WithEvents lbl_Header17 As Label
    Public WithEvents lbl_Header16 As Label
End Class
End Namespace
