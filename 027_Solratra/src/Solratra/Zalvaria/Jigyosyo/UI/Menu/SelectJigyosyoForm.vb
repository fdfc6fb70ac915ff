' Lets the user pick one of the offices they can log into. On load, the office list from
' MenuController fills a two-column grid, and the first row is selected. The confirm button is
' enabled only when the grid has rows. Confirming reads the office number from the active row,
' saves it as the last login number, and passes it to MenuController.SetLoginOffice. The form
' relies on having an Owner, whose cursor it resets after loading.
Option Explicit On 

Imports Solratra.Zalvaria.Jigyosyo.Business.Ledger.MOffice.TO

Namespace Solratra.Zalvaria.Jigyosyo.UI.Menu
''' <summary>
''' 事業所切替画面
''' </summary>
''' <remarks></remarks>
Public Class SelectJigyosyoForm


    Public Sub New()

        ' この呼び出しは、Windows フォーム デザイナで必要です。
        InitializeComponent()

    End Sub

#Region "   フォームに関する処理   "

    ''' <summary>
    ''' ロード時の処理を実行します。
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub SelectJigyosyoForm_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Try
            SetOwnOfficeList()
        Finally
            ' Runs even if filling the list throws, so the owner's cursor is always reset. Owner
            ' must be set, or this line throws.
            Me.Owner.Cursor = System.Windows.Forms.Cursors.Default
        End Try
    End Sub

    ''' <summary>
    ''' キャンセルボタンの処理を実行します。
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub btnCancel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btn_Cancel.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' 確定ボタンが押された時の処理を実行します。
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub btn_Kakutei_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Kakutei.Click

        Dim dataModel As FarPoint.Win.Spread.Model.ISheetDataModel = Me.spr_Jigyosyo_Sheet1.Models.Data
        Dim rowIndex As Integer = Me.spr_Jigyosyo_Sheet1.ActiveRowIndex
        ' The column index comes from DispColIndex. When there are no rows the button is disabled,
        ' so the active row is a filled one here.
        Dim officeNo As String = dataModel.GetValue(rowIndex, DispColIndex.OfficeNo).ToString()
        ' The number is saved as the last login before the controller switches the login office.
        Util.Info.ApplicationInfo.GetInstance().SetLastLoginNo(officeNo)

        Dim controller As New Controller.Menu.MenuController
        controller.SetLoginOffice(officeNo)

    End Sub

    ''' <summary>
    ''' セルがダブルクリックされた時の処理を実行します。
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub spr_Jigyosyo_CellDoubleClick(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.CellClickEventArgs) Handles spr_Jigyosyo.CellDoubleClick
        ' Cancelling stops the grid's default double-click handling. A double-click does not
        ' confirm the selection.
        e.Cancel = True
    End Sub
#End Region

#Region "   事業所一覧に関する処理   "

    ''' <summary>
    ''' 事業所一覧を作成します。
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub SetOwnOfficeList()

        Dim controller As New Controller.Menu.MenuController
        Dim to_List As IList = controller.GetCanLoginOffices()

        Dim dataModel As FarPoint.Win.Spread.Model.ISheetDataModel = Me.spr_Jigyosyo_Sheet1.Models.Data
        'データモデルのクリア
        dataModel.RowCount = 0
        
        dataModel.RowCount = to_List.Count

        Dim i As Integer
        Dim to_SaveData As Office

        '行データの出力
        For i = 0 To to_List.Count - 1
            ' Every item must be an Office, or CType throws.
            to_SaveData = CType(to_List.Item(i), Office)
            dataModel.SetValue(i, DispColIndex.OfficeNo, to_SaveData.GetOfficeNo)
            dataModel.SetValue(i, DispColIndex.OfficeName, to_SaveData.GetOfficeName)
        Next

        '1つめを選択状態にしておく
        If dataModel.RowCount > 0 Then
            SelectRow(0)
            btn_Kakutei.Enabled = True
        Else
            btn_Kakutei.Enabled = False
        End If

    End Sub

    ''' <summary>
    ''' 指定された行インデックスの行を選択状態にします。
    ''' </summary>
    ''' <param name="rowIndex">選択する行インデックス</param>
    ''' <remarks></remarks>
    Private Sub SelectRow(ByVal rowIndex As Integer)
        Me.spr_Jigyosyo_Sheet1.ClearSelection()
        Me.spr_Jigyosyo_Sheet1.ActiveRowIndex = rowIndex
        ' Marks row rowIndex, starting at column 0 and spanning three columns, as the visible
        ' selection, matching the active row.
        Me.spr_Jigyosyo_Sheet1.AddSelection(rowIndex, 0, 1, 3)
    End Sub

#End Region

#Region "列挙型"
    ''' <summary>
    ''' 事業所一覧（spr_Jigyosyo）の表示列
    ''' </summary>
    Private Enum DispColIndex
        ''' <summary>
        ''' Used as grid column indexes by both SetOwnOfficeList and btn_Kakutei_Click, so changing
        ''' a value moves data in both places.
        ''' </summary>
        OfficeNo = 0        '事業所番号
        OfficeName = 1      '事業所名称
    End Enum
#End Region

End Class
End Namespace
