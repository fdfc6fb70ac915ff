' Navigation bar shared by the invoice screens. It shows which of three or four pages is current
' and enables Back, Next and End to suit that page. It turns button clicks into ClickNext,
' ClickBack, ClickReturn and ClickEnd events for the host screen. Setting MaxPage,
' SelectedScreenType or CurrentMode each reruns SetDisplay, so the bar reflects all three after
' whichever one is set last.
Imports Solratra.Zalvaria.Jigyosyo.Business.Invoice
Namespace Solratra.Zalvaria.Jigyosyo.UI.Invoice
Public Class ScreenSwitchControl

#Region "列挙体"

    ''' <summary>
    ''' スクリーン切替コントロールを表すSelectedScreenTypeを
    ''' 表す列挙型です。
    ''' </summary>
    ''' <remarks></remarks>
    Public Enum ScreenType
        Kihon
        Meisai
        Syukei
        Syafuku
    End Enum
#End Region

    ''' <summary>
    ''' Each event is raised only from its matching button's Click handler; the host screen decides
    ''' what the step does.
    ''' </summary>
    Public Event ClickNext()
    Public Event ClickBack()
    Public Event ClickReturn()
    Public Event ClickEnd()

    ''' <summary>
    ''' 最大表示ページ数
    ''' </summary>
    ''' <remarks></remarks>
    Dim saveMaxPage As Integer = 3
    ''' <summary>
    ''' ScreenControl supplies 3 or 4 from GetMaxPage, and SetDisplay treats any value other than 3
    ''' as the four-page layout.
    ''' </summary>
    Public Property MaxPage() As Integer
        Get
            Return saveMaxPage
        End Get
        Set(ByVal value As Integer)
            saveMaxPage = value
            SetDisplay()
        End Set
    End Property

    ''' <summary>
    ''' 現在のスクリーンタイプ
    ''' </summary>
    ''' <remarks></remarks>
    Dim saveScreenType As ScreenType
    Public Property SelectedScreenType() As ScreenType
        Get
            Return saveScreenType
        End Get
        Set(ByVal value As ScreenType)
            saveScreenType = value
            SetDisplay()
        End Set
    End Property

    ''' <summary>
    ''' ページモード
    ''' </summary>
    ''' <remarks></remarks>
    Dim saveCurrentMode As PageMode
    Public Property CurrentMode() As PageMode
        Get
            Return saveCurrentMode
        End Get
        Set(ByVal value As PageMode)
            saveCurrentMode = value
            SetDisplay()
        End Set
    End Property

    ''' <summary>
    ''' 【次へ】ボタンの表示を操作する
    ''' </summary>
    ''' <remarks></remarks>
    Public Property btn_NextEnabled() As Boolean
        Get
            Return btn_Next.Enabled
        End Get
        Set(ByVal value As Boolean)
            ' Overrides the choice made by SetDisplay until the next setter call reruns
            ' SetDisplay.
            btn_Next.Enabled = value
        End Set
    End Property
    ''' <summary>
    ''' 【完了】ボタンの表示を操作する
    ''' </summary>
    ''' <remarks></remarks>
    Public Property btn_EndEnabled() As Boolean
        Get
            Return btn_End.Enabled
        End Get
        Set(ByVal value As Boolean)
            btn_End.Enabled = value
        End Set
    End Property

    ''' <summary>
    ''' 表示を更新する
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub SetDisplay()
        ' Each case sets the page label, the tooltips and whether Back, Next and End are enabled
        ' for that page.
        Select Case SelectedScreenType

            Case ScreenType.Kihon
                ' The dots mark the page's place among 3 or 4 pages: with MaxPage 4 the first page
                ' reads 1... and the third reads ..3.
                If MaxPage = 3 Then
                    lbl_GamenSuu.Text = "1.. 基本情報"
                Else
                    lbl_GamenSuu.Text = "1... 基本情報"
                End If
                ttp_Buttons.SetToolTip(btn_Next, "明細情報へ")
                btn_Back.Enabled = False
                btn_End.Enabled = False
                btn_Next.Enabled = True

            Case ScreenType.Meisai
                If MaxPage = 3 Then
                    lbl_GamenSuu.Text = ".2. 明細情報"
                Else
                    lbl_GamenSuu.Text = ".2.. 明細情報"
                End If
                ttp_Buttons.SetToolTip(btn_Back, "基本情報に戻る")
                ttp_Buttons.SetToolTip(btn_Next, "集計情報へ")
                btn_Back.Enabled = True
                btn_End.Enabled = False
                btn_Next.Enabled = True

            Case ScreenType.Syukei
                If MaxPage = 3 Then
                    lbl_GamenSuu.Text = "..3 集計情報"
                Else
                    lbl_GamenSuu.Text = "..3. 集計情報"
                End If
                ttp_Buttons.SetToolTip(btn_Back, "明細情報に戻る")
                ttp_Buttons.SetToolTip(btn_Next, "社福軽減へ")
                ttp_Buttons.SetToolTip(btn_End, "保存")
                btn_Back.Enabled = True
                ' With 3 pages Syukei is the last page, so End saves and Next is off. With 4 pages
                ' Next leads on to Syafuku, and End is enabled there instead.
                If MaxPage = 3 Then
                    btn_End.Enabled = True
                    btn_Next.Enabled = False
                Else
                    btn_End.Enabled = False
                    btn_Next.Enabled = True
                End If

            Case ScreenType.Syafuku
                ' Syafuku appears only in the four-page layout, so its label has no three-page
                ' variant; it is also the only case that gives btn_Return a tooltip.
                lbl_GamenSuu.Text = "...4 社福軽減"
                ttp_Buttons.SetToolTip(btn_Return, "利用者選択へ")
                ttp_Buttons.SetToolTip(btn_Back, "集計情報へ")
                ttp_Buttons.SetToolTip(btn_End, "保存")
                btn_Back.Enabled = True
                btn_End.Enabled = True
                btn_Next.Enabled = False
        End Select

        ' End is hidden in Reference mode, and no branch here sets it visible again, so it stays
        ' hidden for the life of this control.
        If saveCurrentMode = PageMode.Reference Then
            btn_End.Visible = False
        End If

    End Sub

    ''' <summary>
    ''' 【次へ】ボタンクリック
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub btn_Next_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Next.Click
        RaiseEvent ClickNext()
    End Sub

    ''' <summary>
    ''' 【戻る】ボタンクリック
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub btn_Back_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Back.Click
        RaiseEvent ClickBack()
    End Sub

    ''' <summary>
    ''' 【利用者選択】ボタンクリック
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub btn_Return_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Return.Click
        RaiseEvent ClickReturn()
    End Sub

    ''' <summary>
    ''' 【完了】ボタンクリック
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub btn_End_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_End.Click
        RaiseEvent ClickEnd()
    End Sub

End Class
End Namespace
