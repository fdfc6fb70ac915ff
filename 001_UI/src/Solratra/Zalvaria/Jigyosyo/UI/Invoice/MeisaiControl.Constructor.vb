' Adds a constructor to the invoice detail control that runs the parameterless setup, then links
' the given observer and page mode.
Imports Solratra.chklib
Imports Solratra.CareBookManagementService
Imports Solratra.constant
Imports Solratra.ImpCommon
Imports Solratra.Invoice
Imports Solratra.Meisai
Imports Solratra.status
Imports Solratra.EnumTypes

Namespace Solratra.Zalvaria.Jigyosyo.UI.Invoice
Partial Public Class MeisaiControl
    Inherits System.Windows.Forms.UserControl
    Implements IInvoiceDataOperation

#Region "メンバー変数"
#End Region

#Region "コンストラクタ"
    ''' <summary>
    ''' コンストラクタ
    ''' </summary>
    Public Sub New(ByVal observer As IInvoiceObserver, mode As PageMode)
        ' VB requires this chained call first, so the parameterless constructor's setup precedes
        ' the assignments below.
        Me.New()

        ' Registers the caller's observer with the control's observable.
        observable.SetObserver(observer)
        currentMode = mode
    End Sub
#End Region

End Class
End Namespace
