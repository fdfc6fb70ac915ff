' Runs the invoice entry wizard, holding a RiyousyaControl at index 0 of screens and the
' style-specific Kihon, Meisai, Syukei and SyafukuKeigen screens at indices 1 to 4. SetMode loads
' or creates StyleInvoice and builds the screens for the chosen style. SetPage then moves between
' them and hands the shared StyleInvoice and page count to each screen it shows. Cancel and Done
' dispose the style screens and show index 0 again. The return event and a confirmed form close
' both pass deletedKihon to InvoiceController.DeleteUnnecessaryClaimYears.
Imports Solratra.HasamiSyaCommon
Imports Solratra.Zalvaria.Jigyosyo.Business.Invoice
Imports Solratra.Zalvaria.Jigyosyo.UI
Imports Solratra.Zalvaria.Jigyosyo.UI.Invoice.ScreenSwitchControl
Imports GrapeCity.Win.Editors.Design
Imports Solratra.Zalvaria.Jigyosyo.Controller.Invoice
Imports Solratra.Zalvaria.Jigyosyo.Business.Invoice.Control
Imports Solratra.Zalvaria.Jigyosyo.Business.Invoice.TO
Imports Solratra.Zalvaria.Jigyosyo.Business
Imports Solratra.Zalvaria.Jigyosyo.Business.Ledger.MOffice.TO
Namespace Solratra.Zalvaria.Jigyosyo.UI.Invoice
    Public Class ScreenControl
        Implements IInvoiceObserver, IMenuClosingHandler

        ''' <summary>
        ''' Holds the observers added by the constructor; NotifyMenu on it tells them the user went
        ''' back to the menu.
        ''' </summary>
        Private observable As New UIObservable
        WithEvents ctrl_Riyousya As RiyousyaControl
        ''' <summary>
        ''' Five slots. Index 0 gets the RiyousyaControl built on Load. Indices 1 to 4 get the
        ''' screens SetMode builds for the current style, and styles 20 and 21 assign only 1 to 3.
        ''' </summary>
        Private screens(4) As System.Windows.Forms.UserControl
        ''' <summary>
        ''' Index of the visible screen; SetPage moves it, and Cancel and Done reset it to 0.
        ''' </summary>
        Private currentIndex As Integer = 0
        Private currentMode As PageMode
        Private currentStyle As String
        ''' <summary>
        ''' Invoice data shared by all style screens; each SetPage passes it to the screen being
        ''' shown.
        ''' </summary>
        Private StyleInvoice As IStyleInvoice
#Region "請求データ書き換えフラグ"
        ''' <summary>
        ''' Passed to DeleteUnnecessaryClaimYears on both the return event and a confirmed form
        ''' close; nothing in this class adds to it.
        ''' </summary>
        Public deletedKihon As New ArrayList
#End Region

#Region "構築子"
        Public Sub New()
            MyBase.New()
            InitializeComponent()
        End Sub

        Public Sub New(ByVal observer As IUIObserver)
            Me.New()
            observable.AddObserver(observer)
        End Sub
#End Region
        Public Sub DoHandle(ByVal e As System.Windows.Forms.FormClosingEventArgs) Implements IMenuClosingHandler.DoHandle

            ' A close caused by Application.Exit skips both the confirmation and the claim-year
            ' cleanup.
            If Not e.CloseReason = CloseReason.ApplicationExitCall Then

                ' Answering No to the C004 confirmation cancels the close; any other answer goes
                ' on to the cleanup.
                If MessageBoxViewer.ShowDialog("C004") = Windows.Forms.DialogResult.No Then
                    e.Cancel = True
                Else
                    Dim dc As New InvoiceController
                    dc.DeleteUnnecessaryClaimYears(deletedKihon)
                End If
            End If


        End Sub
#Region "UserControlイベント"

        Private Sub ScreenControl_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

            Call DisplayRiyousyaControl()

        End Sub

#End Region

#Region "利用者選択コントロールイベント"

        ''' <summary>
        ''' 利用者選択表示
        ''' </summary>
        ''' <remarks></remarks>
        Private Sub DisplayRiyousyaControl()
            Me.Cursor = Cursors.WaitCursor
            ctrl_Riyousya = New RiyousyaControl(Me)
            ' Kept at index 0 so that Cancel and Done can show it again after the style screens
            ' are disposed.
            screens(0) = ctrl_Riyousya
            Me.Controls.Add(screens(0))
            Me.Cursor = Cursors.Default
        End Sub

        ''' <summary>
        ''' 利用者選択表示-表示
        ''' </summary>
        ''' <remarks></remarks>
        Private Sub RiyousyaControl_ClickReturn() Handles ctrl_Riyousya.ClickReturn

            ' Cleans up claim years and notifies the menu observers, then disposes this control,
            ' so this instance must not be used afterwards.
            Dim dc As New InvoiceController
            dc.DeleteUnnecessaryClaimYears(deletedKihon)
            observable.NotifyMenu()
            Me.Dispose()
        End Sub

#End Region

#Region "IInvoiceObserverインターフェース"

        ''' <summary>
        ''' Returns 4 only when three things hold: the user has a social welfare reduction for the
        ''' service month, the style is 03, 14, 04, 15, 08 or 27, and an office service for that
        ''' month and style is flagged for the reduction. Otherwise it returns 3; for example, style
        ''' 05 gives 3 even with a reduction.
        ''' </summary>
        Private Function GetMaxPage() As Short
            Dim dc As New DataController

            Dim OfficeServices As IList = dc.GetOfficeServices(StyleInvoice.GetServiceYmm, StyleInvoice.GetBasicInfo.GetStyleNo)
            If Not StyleInvoice.GetBasicInfo.GetUser.GetUserSocialWelfareReduction(StyleInvoice.GetServiceYmm) Is Nothing Then
                For Each os As Business.Ledger.MOffice.TO.OfficeService In OfficeServices
                    If (os.IsSocialWelfareReduction() And (StyleInvoice.GetBasicInfo.GetStyleNo = "03" Or StyleInvoice.GetBasicInfo.GetStyleNo = "14" Or StyleInvoice.GetBasicInfo.GetStyleNo = "04" Or StyleInvoice.GetBasicInfo.GetStyleNo = "15" Or StyleInvoice.GetBasicInfo.GetStyleNo = "08" Or StyleInvoice.GetBasicInfo.GetStyleNo = "27")) Then
                        Return 4
                    End If
                Next
            End If
            Return 3
        End Function

        ''' <summary>
        ''' In Creation mode a default style comes from CreateStyle; any other mode loads the stored
        ''' style with GetStyle. The screens are then rebuilt for that style.
        ''' </summary>
        Public Sub SetMode(ByVal mode As PageMode, ByVal creationInfo As CreationInfo, ByVal user As Business.Ledger.MUser.TO.User) Implements IInvoiceObserver.SetMode

            Me.Cursor = Cursors.WaitCursor

            Try
                'StyleControlの作成
                '現在のページモード
                currentMode = mode
                '現在選択しているスタイル
                currentStyle = creationInfo.GetStyleNo

                Dim ic As New InvoiceController
                '新規作成時はデフォルトスタイルを、参照・修正時はデータを取得
                If currentMode = PageMode.Creation Then
                    StyleInvoice = ic.CreateStyle(creationInfo.GetServiceYmm, currentStyle, user)
                Else
                    StyleInvoice = ic.GetStyle(creationInfo, user)
                End If

                'スタイルに応じたコントロールを作成
                Select Case currentStyle
                    ' Styles are grouped by the Kihon and Syukei controls they need. MeisaiControl
                    ' is common to all groups, and SyafukuKeigenControl to all but 20 and 21; an
                    ' unlisted style builds no screens.
                    Case "03", "14", "27"
                        screens(1) = New KihonHoumonTsuusyoControl(Me, currentMode)
                        screens(2) = New MeisaiControl(Me, currentMode)
                        screens(3) = New SyukeiHoumonTsuusyoControl(Me, currentMode)
                        screens(4) = New SyafukuKeigenControl(Me, currentMode)

                    Case "04", "15", "05", "16", "06", "17", "22", "23", "25"
                        screens(1) = New KihonTankiNyuusyoControl(Me, currentMode)
                        screens(2) = New MeisaiControl(Me, currentMode)
                        screens(3) = New SyukeiTankiNyuusyoControl(Me, currentMode)
                        screens(4) = New SyafukuKeigenControl(Me, currentMode)

                    Case "07", "18", "19", "08", "09", "10"
                        screens(1) = New KihonShisetsuControl(Me, currentMode)
                        screens(2) = New MeisaiControl(Me, currentMode)
                        screens(3) = New SyukeiShisetsuControl(Me, currentMode)
                        screens(4) = New SyafukuKeigenControl(Me, currentMode)

                    Case "20", "21"
                        screens(1) = New KihonShisetsuControl(Me, currentMode)
                        screens(2) = New MeisaiControl(Me, currentMode)
                        screens(3) = New SyukeiGaibuRiyouGataControl(Me, currentMode)

                End Select

                ' Moves from the user-selection screen to the next screen, which also receives
                ' StyleInvoice.
                Call SetPage(PageTransition.NextPage)
            Catch be As BusinessException
                ' A BusinessException goes on to the caller, and Finally still restores the
                ' cursor.
                Throw be
            Finally
                Me.Cursor = Cursors.Default
            End Try
        End Sub

        ''' <summary>
        ''' Adds the transition value to currentIndex, so each transition must keep the index within
        ''' 0 to 4.
        ''' </summary>
        Public Sub SetPage(ByVal transition As PageTransition) Implements IInvoiceObserver.SetPage
            Me.Cursor = Cursors.WaitCursor
            Try
                screens(currentIndex).Hide()
                'ページ遷移
                currentIndex = currentIndex + transition
                Me.Controls.Add(screens(currentIndex))
                screens(currentIndex).Show()

                ' GetMaxPage queries DataController on every page change, so the page count
                ' follows the current StyleInvoice.
                DirectCast(screens(currentIndex), IInvoiceDataOperation).SetData(StyleInvoice, GetMaxPage())

                If transition = PageTransition.PrePage Then
                    Try
                        ' On going back, focus goes to the Next button of the screen's child named
                        ' ctrl_ScreenSwitchControl. Any exception, such as from a screen without
                        ' that child, is ignored so the page change still completes.
                        DirectCast(screens(currentIndex).Controls("ctrl_ScreenSwitchControl"), ScreenSwitchControl).btn_Next.Focus()
                    Catch ex As Exception

                    End Try
                End If

            Catch be As BusinessException
                Throw be
            Finally
                Me.Cursor = Cursors.Default
            End Try
        End Sub

        ''' <summary>
        ''' Resets the page state, removes and disposes every style screen from index 1 up, and
        ''' shows index 0 again.
        ''' </summary>
        Public Sub Cancel() Implements IInvoiceObserver.Cancel

            '初期化
            currentIndex = 0
            currentMode = PageMode.Creation
            currentStyle = Nothing
            '請求スタイルコントロールの削除
            For i As Integer = 1 To screens.Length - 1
                Me.Controls.Remove(screens(i))
                If screens(i) IsNot Nothing Then
                    screens(i).Dispose()
                End If
            Next

            screens(currentIndex).Show()
        End Sub

        Public Sub Done() Implements IInvoiceObserver.Done
            '初期化
            currentIndex = 0
            currentMode = PageMode.Creation
            currentStyle = Nothing
            '請求スタイルコントロールの削除
            For i As Integer = 1 To screens.Length - 1
                Me.Controls.Remove(screens(i))
                If screens(i) IsNot Nothing Then
                    screens(i).Dispose()
                End If
            Next
            ' Done repeats Cancel's reset but casts index 0 to RiyousyaControl before showing it,
            ' which throws if that slot holds another control type.
            DirectCast(screens(currentIndex), RiyousyaControl).Show()

        End Sub


#End Region

    End Class
End Namespace
