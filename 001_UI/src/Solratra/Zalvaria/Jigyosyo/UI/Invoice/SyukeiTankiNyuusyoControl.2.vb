Namespace Solratra.Zalvaria.Jigyosyo.UI.Invoice
Partial Public Class SyukeiTankiNyuusyoControl
    Inherits System.Windows.Forms.UserControl
    Implements IInvoiceDataOperation

    ''' <summary>
    ''' Public fields like this label can be read and even replaced from outside the assembly.
    ''' Narrowing one to Friend, or changing its type, can break callers that reach it that way.
    ''' </summary>
    Public WithEvents lbl_GRituHkn As System.Windows.Forms.Label
    Public WithEvents lbl_GRituKh1 As System.Windows.Forms.Label
    Public WithEvents lbl_GRituKh2 As System.Windows.Forms.Label
    Public WithEvents lbl_GRituKh3 As System.Windows.Forms.Label
    Public WithEvents Label34 As System.Windows.Forms.Label
    Public WithEvents Label35 As System.Windows.Forms.Label
    Public WithEvents lbl_totalUnitage As System.Windows.Forms.Label
    Public WithEvents Label37 As System.Windows.Forms.Label
    Public WithEvents lbl_publicExpenseUnitPrice1 As System.Windows.Forms.Label
    Public WithEvents lbl_UnitPrice As System.Windows.Forms.Label
    Public WithEvents lbl_TotalLawNo3 As System.Windows.Forms.Label
    Public WithEvents lbl_TotalLawNo2 As System.Windows.Forms.Label
    Public WithEvents lbl_TotalLawNo1 As System.Windows.Forms.Label
    Public WithEvents lbl_publicExpenseUnitPrice2 As System.Windows.Forms.Label
    Public WithEvents Label43 As System.Windows.Forms.Label
    Public WithEvents Label44 As System.Windows.Forms.Label
    Public WithEvents Label45 As System.Windows.Forms.Label
    Public WithEvents lbl_publicExpenseUnitPrice3 As System.Windows.Forms.Label
    Public WithEvents Label47 As System.Windows.Forms.Label
    Public WithEvents lbl_OwnBurdenAmount1 As System.Windows.Forms.Label
    Public WithEvents lbl_OwnBurdenAmount2 As System.Windows.Forms.Label
    Public WithEvents lbl_OwnBurdenAmount3 As System.Windows.Forms.Label
    Public WithEvents lbl_BenefitRate1 As System.Windows.Forms.Label
    Public WithEvents lbl_BenefitRate2 As System.Windows.Forms.Label
    Public WithEvents lbl_BenefitRate3 As System.Windows.Forms.Label
    Public WithEvents lbl_LawNo1 As System.Windows.Forms.Label
    Public WithEvents lbl_LawNo2 As System.Windows.Forms.Label
    Public WithEvents lbl_LawNo3 As System.Windows.Forms.Label
    Public WithEvents lbl_Kyuhuritsu As System.Windows.Forms.Label
    Public WithEvents lbl_Honninfutan As System.Windows.Forms.Label
    Public WithEvents lbl_Houbetsu As System.Windows.Forms.Label
    Public WithEvents Label3 As System.Windows.Forms.Label
    Public WithEvents lbl_ILmtIn As System.Windows.Forms.Label
    Public WithEvents lbl_ILmtOut As System.Windows.Forms.Label
    Public WithEvents lbl_IHeader4 As System.Windows.Forms.Label

End Class

End Namespace
