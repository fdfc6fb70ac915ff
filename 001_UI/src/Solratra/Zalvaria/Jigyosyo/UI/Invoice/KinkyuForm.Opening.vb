' Opens a modal dialog over an invoice's emergency recuperation data. ShowDialog takes the
' invoice, keeps its current summary and detail list in saveRecuperation and saveDetailList, and
' sets up defaults when no details exist. It then fills the header, the first detail page and the
' SetSyukeiData section, and enables or locks every control by page mode before showing the form.
' Load then calls SetGuide.
Imports Solratra.Zalvaria.Jigyosyo.Business.Invoice.TO

Namespace Solratra.Zalvaria.Jigyosyo.UI.Invoice
Partial Public Class KinkyuForm
    Inherits System.Windows.Forms.Form

    Public WithEvents lbl_Header7 As System.Windows.Forms.Label
    Public WithEvents lbl_Header6 As System.Windows.Forms.Label
    Public WithEvents lbl_Header8 As System.Windows.Forms.Label
    Public WithEvents lbl_Header5 As System.Windows.Forms.Label
    Public WithEvents lbl_Header4 As System.Windows.Forms.Label
    Public WithEvents lbl_Header3 As System.Windows.Forms.Label
    Public WithEvents lbl_Header2 As System.Windows.Forms.Label
    Public WithEvents lbl_Header1 As System.Windows.Forms.Label

#Region "コンストラクタ"
    Public Sub New()
        ' この呼び出しは、Windows フォーム デザイナで必要です。
        InitializeComponent()
    End Sub
#End Region

#Region "変数定義"
#End Region

#Region "システム変数定義"
    '保存用(ロールバック用)
#End Region

#Region "システム変数定義"
    Dim currentIndex As Integer = 0
    Dim cancelFlag As Boolean = False
#End Region

    Public Overloads Function ShowDialog(ByVal owner As System.Windows.Forms.IWin32Window, ByVal styleInvoice As Business.Invoice.IStyleInvoice, ByVal currentMode As PageMode) As System.Windows.Forms.DialogResult
        Try
            tab_List.SelectedIndex = 1
            ' The cast raises InvalidCastException for any other IStyleInvoice; the general
            ' handler below shows it and None is returned.
            Me.styleInvoice = CType(styleInvoice, Business.Invoice.OptionStyleInvoice)
            saveRecuperation = Me.styleInvoice.GetRecuperationEmergency()
            saveDetailList = Me.styleInvoice.GetRecuperationEmergencyDetailList()
            If Me.styleInvoice.GetRecuperationEmergencyDetailList().Count = 0 Then
                defaultRecuperation = Me.styleInvoice.CreateRecuperationEmergency()
                SetDefaltTreatmentInfo()
            End If
            SetDisplayHeader()
            Me.currentMode = currentMode
            ' Re-read after the default setup; when still empty, one blank detail is appended so a
            ' first page exists to edit.
            If Me.styleInvoice.GetRecuperationEmergencyDetailList().Count > 0 Then
                ' Details are numbered from 1 as a Short, matching currentIndex set to 1 below.
                SetMeisaiData(Me.styleInvoice.GetRecuperationEmergencyDetail(1S))
            Else
                Dim detail As New RecuperationEmergencyDetail()
                Me.styleInvoice.AddRecuperationEmergencyDetail(detail)
            End If
            SetSyukeiData(Me.styleInvoice.GetRecuperationEmergency())
            currentIndex = 1
            SetDisplayPageNo()
            ' Reference mode shows the data read-only; every other mode allows editing.
            If Me.currentMode = PageMode.Reference Then
                SetAllControlMode(False)
            Else
                SetAllControlMode(True)
            End If
            SetPageBottonMode()
            Return MyBase.ShowDialog(owner)
        Catch ex As InvalidDataException
            ' Shows the message for the error code and moves focus to the control the error names,
            ' if any.
            MessageBoxViewer.ShowDialog(ex.GetCode())
            If ex.GetControl() IsNot Nothing Then
                ex.GetControl().Focus()
            End If
        Catch ex As Exception
            MessageBoxViewer.ShowErrorDialog(ex)
        End Try
        ' Reached only after a caught exception, so the caller can tell the dialog did not
        ' complete.
        Return System.Windows.Forms.DialogResult.None
    End Function

    Private Sub KinkyuForm_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        SetGuide()
    End Sub

End Class
End Namespace
