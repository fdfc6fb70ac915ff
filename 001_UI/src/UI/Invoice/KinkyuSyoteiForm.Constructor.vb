' Declares part of a Windows Forms dialog: its constructor, a group box and labels exposed as
' public event-aware fields, and private state for stepping through items. That state is a current
' index starting at zero, a cancel flag, an error flag, and a list kept from the first search. All
' four start with initializers, so each new form begins in the same state.
Option Strict On
Option Explicit On

Imports Microsoft.Office.Interop
Imports DORVILIA.TaskCommon
Imports DORVILIA.Common.MSOffice
Imports DORVILIA.UI.Invoice.Data
Imports DORVILIA.UI.Invoice.TransactionObjects
Imports DORVILIA.UI.Invoice.ControlObjects
Imports DORVILIA.UI.Invoice.StyleExDataObjects
Imports DORVILIA.UI.Invoice.BusinessObjects
Imports DORVILIA.UI.Invoice.MasterObjects
Imports DORVILIA.UI.Invoice.Common
Imports DORVILIA.UI.Invoice.Utility
Imports DORVILIA.UI.Resource
Imports DORVILIA.Utility.Logger


Namespace UI.Invoice
Partial Public Class KinkyuSyoteiForm
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Visual Basic runs field initializers after the base Form constructor and before this body,
    ''' so InitializeComponent sees the reset index, flags and empty list.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' WithEvents lets any method with a Handles clause on these fields receive their events;
    ''' assigning a new control to a field moves those handlers to it.
    ''' </summary>
    Public WithEvents grp_Tokutei As GroupBox
    Public WithEvents lbl_Kouhi3 As Label
    Public WithEvents lbl_Kouhi2 As Label
    Public WithEvents lbl_Kouhi1 As Label
    Public WithEvents lbl_THaeder6 As Label
    Public WithEvents lbl_THaeder5 As Label
    Public WithEvents lbl_THaeder3 As Label
    Public WithEvents lbl_THaeder4 As Label
    Public WithEvents lbl_THaeder1 As Label

    '''' <summary>現在処理中のindex</summary>
    Private currentIndex As Integer = 0
    '''' <summary>キャンセルフラグ</summary>
    Private cancelFlag As Boolean = False
    '''' <summary>特定資格取得の最終枝葉項目エラー確認フラグ</summary>
    Private lastTekeiyo1ErrorFlag As Boolean = False

    'ADD 2014/06/25 保存校正対象をLoad時に検索し一覧とする START ------------------------------------------------
    '''' <summary>
    ''''  初回検索結果を保持するリスト
    '''' </summary>
    Private saveLoadDetailList As ArrayList = New ArrayList()
    'ADD 2014/06/25 保存校正対象をLoad時に検索し一覧とする END --------------------------------------------------

End Class
End Namespace
