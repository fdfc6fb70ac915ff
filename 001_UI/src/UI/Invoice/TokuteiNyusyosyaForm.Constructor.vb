' Holds the state fields and constructor of this Windows Forms form; the constructor builds its
' controls through InitializeComponent.
Option Explicit On
Option Strict On
Imports DBJgsModule
Imports DBCommonModule
Imports DBHokenModule
Imports DBRiyosyaModule
Imports DBInvoiceModule
Imports Common
Imports Constant.SysConst
Imports Boundary.Invoice.InvoiceBoundary
Imports Boundary.Invoice.GokeiBoundary
Imports Common.CM.Logic
Imports Boundary
Imports Boundary.Common
Imports Boundary.Ledger.InsuranceLedgerBoundary
Imports Boundary.Ledger.UserLedgerBoundary
Imports Boundary.Ledger.OfficeLedgerBoundary
Imports Boundary.Master.SenderAreaMasterBoundary
Imports Boundary.MasterBoundary
Imports Constant

Namespace UI.Invoice
Partial Public Class TokuteiNyusyosyaForm
    Inherits System.Windows.Forms.Form

    Dim observable As New InvoiceObservable

    Private seqNo As Integer = 0
    ''' <summary>
    ''' VB sizes arrays by upper bound, so this holds three Long values, indices 0 through 2, all
    ''' starting at zero.
    ''' </summary>
    Private selfFtn(2) As Long
    Private RiyosyaFtnNo As Integer = 6

    Private Maximum As Long = 999999

    Dim Tasyousitu1 As String() = {"21", "24", "51", "54"}

    Private Tasyousitu2 As String() = {"22", "25", "27", "28", "52", "55"}

    ''' <summary>
    ''' Contains every code in Tasyousitu2 plus 23 and 26.
    ''' </summary>
    Private Tasyousitu3 As String() = {"22", "23", "25", "26", "27", "28", "52", "55"}

    ''' <summary>
    ''' Field initializers above run before InitializeComponent, so they are already set when the
    ''' controls are built.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

End Class
End Namespace
