' Opens ledger screens from a small menu: each ledger button builds a ledger control, adds it to
' the owning form's Controls with that owner passed in, and then closes this menu. Owner must be
' set before any button is clicked, because every handler uses it directly. On load, the user
' ledger button is enabled only when both office and insurance registrations exist. The office
' button also sets a usage flag through the menu controller.
Imports Solratra.Zalvaria.Jigyosyo.UI.Ledger

Namespace Solratra.Zalvaria.Jigyosyo.UI.Menu
Public Class DaichoMenuForm

    Public Sub New()
        MyBase.New()
        'この呼び出しは Windows フォーム デザイナで必要です。
        InitializeComponent()
        'InitializeComponent() 呼び出しの後で初期化を追加します。
    End Sub

    ''' <summary>
    ''' 戻るボタン押下処理を行います。
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub btn_Back_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Back.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' 事業所ボタン押下時に各台帳を立ち上げコントロールをメインフォームに追加し立てます。
    ''' </summary>
    ''' <param name="sender">イベントの発生源</param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub btn_Jigyousyo_Click(sender As System.Object, e As System.EventArgs) Handles btn_Jigyousyo.Click
        Me.Cursor = Cursors.WaitCursor

        ' The control goes on the owner rather than on this form, so it stays on screen after
        ' Close.
        Me.Owner.Controls.Add(New OfficeLedgerControl(Me.Owner))

        Me.Cursor = Cursors.Default

        Dim mc As New Controller.Menu.MenuController

        Dim params As String = mc.GetLimitOfficeLedgerUse()

        ' Only the value "0" is changed to "1"; any other value is left as it is.
        If params.Equals("0") Then
            mc.UpdatetOfficeLedgerUse("1")
        End If

        Me.Close()
    End Sub

    ''' <summary>
    ''' 保険者ボタン押下時に各台帳を立ち上げコントロールをメインフォームに追加し立てます。
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub btn_Hokensya_Click(sender As Object, e As EventArgs) Handles btn_Hokensya.Click
        Me.Cursor = Cursors.WaitCursor
        ' Same pattern as the office button, but with no usage flag update.
        Me.Owner.Controls.Add(New InsuranceLedgerControl(Me.Owner))
        Me.Cursor = Cursors.Default

        Me.Close()
    End Sub

    ''' <summary>
    ''' 利用者ボタン押下時に各台帳を立ち上げコントロールをメインフォームに追加し立てます。
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub btn_Riyousya_Click(sender As Object, e As EventArgs) Handles btn_Riyousya.Click
        Me.Cursor = Cursors.WaitCursor
        Me.Owner.Controls.Add(New UserLedgerControl(Me.Owner))
        Me.Cursor = Cursors.Default

        Me.Close()
    End Sub

    ''' <summary>
    ''' 利用者台帳以外の台帳の登録が行われている場合に利用者台帳の起動が可能となります。
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub DaichoMenuForm_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Try
            ' Both checks must be true: office registrations alone, or insurance registrations
            ' alone, leave the user ledger button disabled.
            Dim lmc As New Controller.Menu.LedgerMenuController
            ' 利用者台帳以外の台帳に一件でも登録があれば
            If lmc.IsRegistOffice AndAlso lmc.IsRegistInsurance Then
                btn_Riyousya.Enabled = True
            Else
                btn_Riyousya.Enabled = False
            End If
        Catch ex As Exception
            MessageBoxViewer.ShowErrorDialog(ex)
            ' If the checks fail, the menu closes after the error dialog rather than staying open
            ' with the button in an unknown state.
            Me.Close()
        End Try
    End Sub

End Class
End Namespace
