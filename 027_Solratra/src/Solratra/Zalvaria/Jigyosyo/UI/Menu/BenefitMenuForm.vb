' Builds a benefit menu whose buttons each open a user list control on the owning window. On load
' it asks MenuController for the current login office and enables or disables the invoice buttons
' by the office's service codes. Each button handler shows a wait cursor, adds its new control to
' the owner's Controls, restores the cursor and closes the menu, so the form must have an Owner
' when shown.
Imports Solratra.Zalvaria.Jigyosyo.UI.Benefit

Namespace Solratra.Zalvaria.Jigyosyo.UI.Menu
Public Class BenefitMenuForm

    ''' <summary>
    ''' Win32 INI read: copies the key's value, or lpDefault if absent, into the StringBuilder up to
    ''' nSize characters and returns the count copied.
    ''' </summary>
    Public Declare Auto Function GetPrivateProfileString Lib "KERNEL32.DLL" Alias _
    "GetPrivateProfileString" (ByVal lpAppName As String, ByVal lpKeyName As String, _
    ByVal lpDefault As String, ByVal lpReturnedString As System.Text.StringBuilder, _
    ByVal nSize As Integer, ByVal lpFileName As String) As Integer

    ''' <summary>
    ''' Win32 INI write: stores lpString under the section and key in lpFileName, returning nonzero
    ''' on success.
    ''' </summary>
    Public Declare Function WritePrivateProfileString Lib "KERNEL32.DLL" Alias _
    "WritePrivateProfileString" (ByVal lpAppName As String, ByVal lpKeyName As String, _
    ByVal lpString As String, ByVal lpFileName As String) As Integer

#Region "コンストラクタ"

    ''' <summary>
    ''' コンストラクタ
    ''' </summary>
    Public Sub New()

        ' この呼び出しは、Windows フォーム デザイナで必要です。
        InitializeComponent()

    End Sub
#End Region

#Region "イベント"

    ''' <summary>
    ''' フォームロード時
    ''' </summary>
    Private Sub BenefitMenuForm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Dim mController As New Controller.Menu.MenuController
        ' The login office's service codes decide which invoice buttons are usable.
        Dim loginOffice As Business.Ledger.MOffice.TO.Office = mController.GetCurrentLoginOffice()

        ''事業所サービス種類「43」「46」の場合、様式第七・七の二をボタン活性
        If loginOffice.HasOfficeService("43") OrElse loginOffice.HasOfficeService("46") Then
            btn_InvoiceSevenTwo.Enabled = True
        Else
            btn_InvoiceSevenTwo.Enabled = False
        End If
        ''事業所サービス種類「AF」の場合、様式第七の三をボタン活性
        If loginOffice.HasOfficeService("AF") Then
            btn_InvoiceSevenThree.Enabled = True
        Else
            btn_InvoiceSevenThree.Enabled = False
        End If
    End Sub

    Private Sub btn_Back_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Back.Click
        Me.Close()
    End Sub
#End Region

    ''' <summary>
    ''' 給付管理票管理ボタン押下時
    ''' </summary>
    Private Sub btn_Benefit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Benefit.Click
        Me.Cursor = Cursors.WaitCursor
        ' Me.Owner is Nothing if the form was shown without an owner, and this line would then
        ' throw.
        Me.Owner.Controls.Add(New BenefitUserListControl(Me.Owner))
        Me.Cursor = Cursors.Default
        Me.Close()
    End Sub

    ''' <summary>
    ''' 様式第七・七の二ボタン押下時
    ''' </summary>
    Private Sub btn_InvoiceSevenTwo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_InvoiceSevenTwo.Click
        Me.Cursor = Cursors.WaitCursor
        Me.Owner.Controls.Add(New InvoiceSevenUserListControl(Me.Owner))
        Me.Cursor = Cursors.Default
        Me.Close()
    End Sub

    Public Function GetApplicationDirectory() As String
        ' The trailing backslash lets callers append a file name directly.
        Return Application.StartupPath & "\"
    End Function

    ''' <summary>
    ''' 様式第七の三ボタン押下時処理
    ''' </summary>
    Private Sub btn_InvoiceSevenThree_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_InvoiceSevenThree.Click
        Me.Cursor = Cursors.WaitCursor
        Me.Owner.Controls.Add(New InvoiceSevenSOUserListControl(Me.Owner))
        Me.Cursor = Cursors.Default
        Me.Close()
    End Sub

End Class
End Namespace
