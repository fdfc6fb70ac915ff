' Shows the form as a modal dialog for a style invoice in a given mode, and lets the user append a
' blank emergency detail page. ShowDialog stores the invoice and mode in fields before the dialog
' opens. The add-page handler then checks the current page and asks the user to confirm. It writes
' the page back to the invoice, appends a new detail, moves currentIndex to it and refreshes the
' controls. Validation errors come as InvalidDataException, whose code is shown and whose control
' gets focus.
Imports System.Drawing
Imports Business.Invoice.TO
Namespace UI.Invoice
Partial Public Class KinkyuForm
    Inherits System.Windows.Forms.Form

    Public WithEvents lbl_Header20 As Label
    Public WithEvents lbl_Header19 As Label
    Public WithEvents lbl_Header18 As Label
    Public WithEvents lbl_Header17 As Label
    Public WithEvents lbl_Header16 As Label
    Public WithEvents lbl_Header15 As Label
    Public WithEvents lbl_Header14 As Label
    Public WithEvents lbl_Header13 As Label
    Public WithEvents lbl_Header12 As Label
    Public WithEvents lbl_Header11 As Label
    Public WithEvents lbl_Header10 As Label
    Public WithEvents lbl_Header9 As Label
    Public WithEvents lbl_Header8 As Label
    Public WithEvents lbl_Header7 As Label
    Public WithEvents lbl_Header6 As Label
    Public WithEvents lbl_Header5 As Label
    Public WithEvents lbl_Header4 As Label
    Public WithEvents lbl_Header3 As Label
    Public WithEvents lbl_Header2 As Label
    Public WithEvents lbl_Header1 As Label

#Region "Field DataMembers"

    '現在のモード

#End Region

#Region "Function"
    ''' <summary>
    ''' フォームの表示
    ''' </summary>
    ''' <param name="owner">オーナー</param>
    ''' <param name="styleInvoice">選択したスタイル請求書情報</param>
    ''' <param name="currentMode">モード</param>
    ''' <returns>ダイアログステータス</returns>
    Public Overloads Function ShowDialog(ByVal owner As IWin32Window, ByVal styleInvoice As Business.Invoice.IStyleInvoice, ByVal currentMode As PageMode) As DialogResult
        Try
            ' CType throws InvalidCastException if the object is not an OptionStyleInvoice; the
            ' general Catch shows it and the method returns None.
            Me.styleInvoice = CType(styleInvoice, Business.Invoice.OptionStyleInvoice)
            Me.currentMode = currentMode
            ' Both fields are set before the modal loop starts, so handlers running while the
            ' dialog is open see this invoice and mode.
            Return MyBase.ShowDialog(owner)
        Catch ex As InvalidDataException
            MessageBoxViewer.ShowDialog(ex.GetCode)
            If Not ex.GetControl Is Nothing Then
                ex.GetControl.Focus()
            End If
        Catch ex As Exception
            MessageBoxViewer.ShowErrorDialog(ex)
        End Try
        ' Reached only after a caught exception.
        Return DialogResult.None
    End Function
#End Region

#Region "Methods"
    Private Sub btn_AddPage_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btn_AddPage.Click
        Try
            'チェックルーチン
            If currentIndex <> 0 Then
                If IsMeisaiNothing() Then
                    ' The exception carries ied_Syoubyou1, so the Catch below focuses that field.
                    SetAllControlBackColor(Color.White)
                    Throw New InvalidDataException("WKW023", ied_Syoubyou1)
                End If
            End If
            ' This check runs whatever currentIndex is.
            CheckMeisaiData()

            '追加確認メッセージ
            If MessageBoxViewer.ShowDialog("QKC013") = DialogResult.Yes Then
                SetAllControlMode(True)

                '追加処理

                '今見ているページの明細をDB型に変換し、更新する
                If styleInvoice.GetRecuperationEmergencyDetailList().Count <> 0 Then
                    Dim styleDetail As RecuperationEmergencyDetail = AssembleMeisaiData()
                    styleInvoice.UpdateRecuperationEmergencyDetail(styleDetail)
                End If

                'DB用の明細のレコードを作成する
                Dim newDetail As New RecuperationEmergencyDetail
                'メモリに追加
                styleInvoice.AddRecuperationEmergencyDetail(newDetail)

                ' Becomes the new last page's 1-based position; with 2 details, the add makes the
                ' count 3, so currentIndex is 3.
                currentIndex = CType(styleInvoice.GetRecuperationEmergencyDetailList().Count, Short)
                '各コントロール設定
                SetDisplayPageNo()
                ClearMeisaiData()
                SetPageBottonMode()

                ied_Tekiyo1.Focus()
            Else
                ' Runs only when the user declines the add.
                ied_Syoubyou1.Focus()
            End If
        Catch ex As InvalidDataException
            ' Same error handling as ShowDialog.
            MessageBoxViewer.ShowDialog(ex.GetCode)
            If Not ex.GetControl Is Nothing Then
                ex.GetControl.Focus()
            End If
        Catch ex As Exception
            MessageBoxViewer.ShowErrorDialog(ex)
        End Try
    End Sub
#End Region

End Class
End Namespace
