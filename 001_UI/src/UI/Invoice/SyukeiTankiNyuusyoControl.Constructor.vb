' Builds a Windows Forms user control that takes part in invoice data operations. Its constructor
' creates the observable, the arrays of lists and the flag lists, and sets starting values before
' InitializeComponent builds the child controls. Several labels are declared here as public
' WithEvents fields of the same partial class.
Option Strict On
Option Explicit On


Imports CustomControl
Imports UI.Common.Calculation
Imports UI.Ledger.User.DataTransferObject
Imports UI.Ledger.Insurance.DataTransferObject
Imports UI.Invoice.DataTransferObject
Imports UI.Ledger.DataTransferObject
Imports UI.Common.Calculation.ShinryoDateHosei
Imports UI.Common.DateInfo.JyukyusyaCalculation
Imports UI.Common.DateInfo.SinryoDateCalculation
Imports UI.Common
Imports UI.Common.CommonCalc

Namespace UI.Invoice
Partial Public Class SyukeiTankiNyuusyoControl
    Inherits System.Windows.Forms.UserControl
    Implements IInvoiceDataOperation

    Public Sub New()
        observable = New InvoiceObservable()
        ' New IList(3) {} makes a four-slot array (indexes 0 to 3) whose slots all start as
        ' Nothing, so each list must be assigned before it is used.
        detailInfoList = New IList(3) {}
        masterInfoList = New IList(3) {}
        tktDetailInfoList = New IList(3) {}
        tktMasterInfoList = New IList(3) {}
        baseUpDetailInfoList = New IList(3) {}
        baseUpMasterInfoList = New IList(3) {}
        flgSyoguksnNothing = New ArrayList()
        defaultDetailInfoList = New IList(3) {}
        defaultTktDetailInfoList = New IList(3) {}
        ' -1 is below any zero-based index, so these three start at a value that no list position
        ' can hold.
        tktChangeIdx1 = -1
        tktChangeIdx2 = -1
        tktChangeIdx3 = -1
        checkSyoguksnFlag = True
        defaultBaseUpDetailInfoList = New IList(3) {}
        flgTradingVolume = False
        lastSelectedIndex = 0
        tradingVolumeUnitPrice = 10
        flgNext = False
        flgKinkyuMessage = True
        flgScreenInitialize = New ArrayList()
        InitializeComponent()
    End Sub

    Public WithEvents lbl_BaseKasan_3 As System.Windows.Forms.Label
    Public WithEvents lbl_TktKasan_3 As System.Windows.Forms.Label
    Public WithEvents lbl_Kasan_3 As System.Windows.Forms.Label
    Public WithEvents lbl_KasanFrm_3 As System.Windows.Forms.Label
    Public WithEvents lbl_BaseKasan_2 As System.Windows.Forms.Label
    Public WithEvents lbl_BaseKasan_1 As System.Windows.Forms.Label
    Public WithEvents lbl_Kasan_1 As System.Windows.Forms.Label
    Public WithEvents lbl_TktKasan_1 As System.Windows.Forms.Label
    Public WithEvents lbl_KasanFrm_1 As System.Windows.Forms.Label

End Class
End Namespace
