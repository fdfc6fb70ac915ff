' A navigation bar for a form that is split into up to four screens: basic info, detail, totals
' and the social welfare reduction screen. Setting any one of MaxPage, StyleNo, SelectedScreenType
' or CurrentMode stores the value and then calls SetDisplay. SetDisplay rebuilds the screen labels
' and the text, visibility and enabled state of the buttons from those four fields. Clicks on the
' buttons are passed on to the host as the events declared here, and the host decides which screen
' comes next. The enable and visible properties for single buttons only last until the next
' SetDisplay, so the host should set them after the four main properties.
Namespace UI.Invoice
''' -----------------------------------------------
''' <summary>
'''     画面遷移ボタンコントロール
''' </summary>
''' <remarks>
''' </remarks>
''' <history>
'''     <para>DATE:2011/01/10</para>
'''     <para>UPDATE:2011/01/19</para>
''' </history>
''' -----------------------------------------------
Public Class ScreenSwitchControl

#Region "列挙体"

    ''' -----------------------------------------------
    ''' <summary>
    '''     画面種別列挙型
    ''' </summary>
    ''' -----------------------------------------------
    Public Enum ScreenType As Integer
        ''' <summary>
        ''' Kihon is the first member, so its value is 0, and saveScreenType holds Kihon until
        ''' SelectedScreenType is set.
        ''' </summary>
        Kihon       ' 基本情報
        Meisai      ' 明細情報
        Syukei      ' 集計情報
        ''' <summary>
        ''' SetDisplay only shows a way to reach this screen, the Next button on Syukei, when
        ''' MaxPage is not 3.
        ''' </summary>
        Syafuku     ' 社福軽減情報
    End Enum

#End Region

#Region "デリゲート"

    ''' <summary>次へボタン押下デリゲート</summary>
    Public Delegate Sub ClickNextEventHandler()

    ''' <summary>戻るボタン押下デリゲート</summary>
    Public Delegate Sub ClickBackEventHandler()

    ''' <summary>利用者選択に戻るボタン押下デリゲート</summary>
    Public Delegate Sub ClickReturnEventHandler()

    ''' <summary>保存ボタン押下デリゲート</summary>
    Public Delegate Sub ClickEndEventHandler()

    ''' <summary>緊急時情報ボタン押下デリゲート</summary>
    Public Delegate Sub ClickKinkyuEventHandler(ByVal index As Integer)

    ''' <summary>特定入所者情報ボタン押下デリゲート</summary>
    Public Delegate Sub ClickTokuteiNyusyoEventHandler()

#End Region

#Region "イベント"

    ''' <summary>次へボタン押下イベント</summary>
    Public Event ClickNext As ClickNextEventHandler

    ''' <summary>戻るボタン押下イベント</summary>
    Public Event ClickBack As ClickBackEventHandler

    ''' <summary>利用者選択に戻るボタン押下イベント</summary>
    Public Event ClickReturn As ClickReturnEventHandler

    ''' <summary>保存ボタン押下イベント</summary>
    Public Event ClickEnd As ClickEndEventHandler

    ''' <summary>緊急時情報ボタン押下イベント</summary>
    Public Event ClickKinkyu As ClickKinkyuEventHandler

    ''' <summary>特定入所者情報ボタン押下イベント</summary>
    Public Event ClickTokuteiNyusyo As ClickTokuteiNyusyoEventHandler

#End Region

#Region "定数"

    ''' <summary>色情報(青)</summary>
    Private LightBlue As Color = Color.FromArgb(192, 192, 255)

    ''' <summary>色情報(赤)</summary>
    Private LightRed As Color = Color.FromArgb(255, 192, 192)

#End Region

#Region "メンバ変数"

    ''' <summary>総ページ数</summary>
    Private saveMaxPage As Integer = 3

    ''' <summary>様式番号</summary>
    Private GetStyleNo As String = String.Empty

    ''' <summary>選択画面種別</summary>
    Private saveScreenType As ScreenType

    ''' <summary>現在モード(登録画面から開かれたのかを保持)</summary>
    Private saveCurrentMode As PageMode

#End Region

#Region "コンストラクタ"

    ''' <summary>
    ''' コンストラクタ
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

#End Region

#Region "プロパティ"

    ''' <summary>
    ''' 総ページ数を設定、取得します
    ''' </summary>
    ''' <returns>総ページ数</returns>
    Public Property MaxPage As Integer
        Get
            Return Me.saveMaxPage
        End Get
        Set(ByVal value As Integer)
            ' Any value other than exactly 3 gives the four-page layout in SetDisplay, so 4, but
            ' also 0 or 5, shows the Syafuku label and its arrow.
            Me.saveMaxPage = value
            Me.SetDisplay()
        End Set
    End Property

    ''' <summary>
    ''' 様式番号を設定、取得します
    ''' </summary>
    ''' <returns>様式番号</returns>
    Public Property StyleNo() As String
        Get
            Return Me.GetStyleNo
        End Get
        Set(ByVal value As String)
            ' The style number is only read on the Syukei screen, where it must match a case
            ' exactly as a string, so "5" or " 05" matches no case.
            Me.GetStyleNo = value
            Me.SetDisplay()
        End Set
    End Property

    ''' <summary>
    ''' 選択画面種別を設定、取得します
    ''' </summary>
    ''' <returns>選択画面種別を返します</returns>
    Public Property SelectedScreenType As ScreenType
        Get
            Return Me.saveScreenType
        End Get
        Set(ByVal value As ScreenType)
            ' Every screen type redraws the whole bar, but Syafuku and a style with no matching
            ' case leave some buttons as the last redraw set them, so the result can depend on the
            ' screens shown before.
            Me.saveScreenType = value
            Me.SetDisplay()
        End Set
    End Property

    ''' <summary>
    ''' 現在のモード(新規登録、参照)を取得します
    ''' </summary>
    ''' <returns>モード</returns>
    Public Property CurrentMode() As PageMode
        Get
            Return Me.saveCurrentMode
        End Get
        Set(ByVal value As PageMode)
            ' The mode is applied only after the screen switch, so it can hide Save on any screen.
            Me.saveCurrentMode = value
            Me.SetDisplay()
        End Set
    End Property

#Region "ボタン制御"

    ''' <summary>
    ''' 次へボタンの活性状態を制御します
    ''' </summary>
    ''' <value>活性状態</value>
    Public Property btn_NextEnabled() As Boolean
        Get
            Return Me.btn_Next.Enabled
        End Get
        Set(ByVal value As Boolean)
            ' The value set here lasts only until the next SetDisplay, which sets btn_Next.Enabled
            ' again on every screen type except Syukei with three pages.
            Me.btn_Next.Enabled = value
        End Set
    End Property

    ''' <summary>
    ''' 保存ボタンの活性状態を制御します
    ''' </summary>
    ''' <value>活性状態</value>
    Public Property btn_EndEnabled() As Boolean
        Get
            Return Me.btn_End.Enabled
        End Get
        Set(ByVal value As Boolean)
            ' Syukei and Syafuku set btn_End.Enabled again in SetDisplay, so this must be set
            ' after the screen type and page count.
            Me.btn_End.Enabled = value
        End Set
    End Property

    ''' <summary>
    ''' 緊急時情報ボタンの活性状態を制御します
    ''' </summary>
    ''' <value>活性状態</value>
    Public Property btn_KinkyuEnabled() As Boolean
        Get
            Return Me.btn_Kinkyu.Enabled
        End Get
        Set(ByVal value As Boolean)
            ' SetDisplay sets only the visibility of btn_Kinkyu on Kihon and Meisai, so an enabled
            ' state set here survives those screens, but the Syukei styles that show it set it
            ' back to enabled.
            Me.btn_Kinkyu.Enabled = value
        End Set
    End Property

    ''' <summary>
    ''' 緊急時情報ボタンの表示状態を制御します
    ''' </summary>
    ''' <value>表示状態</value>
    Public Property btn_KinkyuVisible() As Boolean
        Get
            Return Me.btn_Kinkyu.Visible
        End Get
        Set(ByVal value As Boolean)
            ' Kihon and Meisai hide this button again, and the Syukei cases for 05/16, 29/30, 09,
            ' 31 and 10 show it again, on the next SetDisplay.
            Me.btn_Kinkyu.Visible = value
        End Set
    End Property

    ''' <summary>
    ''' 特別療養費ボタンの活性状態を制御します
    ''' </summary>
    ''' <value>活性状態</value>
    Public Property btn_TokuteiEnabled() As Boolean
        Get
            Return Me.btn_Tokutei.Enabled
        End Get
        Set(ByVal value As Boolean)
            Me.btn_Tokutei.Enabled = value
        End Set
    End Property

    ''' <summary>
    ''' 特別療養費ボタンの表示状態を制御します
    ''' </summary>
    ''' <value>表示状態</value>
    Public Property btn_TokuteiVisible() As Boolean
        Get
            Return Me.btn_Tokutei.Visible
        End Get
        Set(ByVal value As Boolean)
            ' Hidden again by SetDisplay on Kihon and Meisai, and shown again by every Syukei
            ' style case except 04/15.
            Me.btn_Tokutei.Visible = value
        End Set
    End Property

    ''' <summary>
    ''' 特定入所者情報ボタンの活性状態を制御します
    ''' </summary>
    ''' <value>活性状態</value>
    Public Property btn_TokuteiNyusyoEnabled() As Boolean
        Get
            Return Me.btn_TokuteiNyusyo.Enabled
        End Get
        Set(ByVal value As Boolean)
            Me.btn_TokuteiNyusyo.Enabled = value
        End Set
    End Property

    ''' <summary>
    ''' 特定入所者情報ボタンの表示状態を制御します
    ''' </summary>
    ''' <value>表示状態</value>
    Public Property btn_TokuteiNyusyoVisible() As Boolean
        Get
            Return Me.btn_TokuteiNyusyo.Visible
        End Get
        Set(ByVal value As Boolean)
            ' Hidden again on Kihon and Meisai, and shown again by every matched Syukei style
            ' case.
            Me.btn_TokuteiNyusyo.Visible = value
        End Set
    End Property

    ''' <summary>
    ''' 画面表示状態を制御します
    ''' </summary>
    ''' <value>表示状態</value>
    Public Property lab_gamenInfoVisible() As Boolean
        Get
            Return Me.lab_gamenInfo.Visible
        End Get
        Set(ByVal value As Boolean)
            ' SetDisplay hides the label on Kihon and Meisai and never shows it, so it only
            ' appears when set to True here after the screen type.
            Me.lab_gamenInfo.Visible = value
        End Set
    End Property

#End Region

#End Region

#Region "表示制御"

    ''' <summary>
    ''' 表示するコントロールを制御します
    ''' </summary>
    Private Sub SetDisplay()

        ' SetDisplay runs from each of the four setters, so while a host sets them one by one it
        ' is drawn several times with a partly set state, and only the last call counts.
        Select Case Me.SelectedScreenType

            Case ScreenType.Kihon       '基本情報
                ' Kihon and Meisai only switch the fourth-page label and its arrow; for example,
                ' MaxPage 4 shows both, with the Syafuku label in red.
                If MaxPage = 3 Then
                    Me.lbl_next3.Visible = False
                    Me.lbl_Syahuku.Visible = False
                Else
                    Me.lbl_next3.Visible = True
                    Me.lbl_Syahuku.Visible = True
                End If

                ' The label of the current screen is drawn light blue and the other three light
                ' red; each screen case sets all four labels so that no stale highlight remains.
                Me.lbl_Kihon.BackColor = Me.LightBlue
                Me.lbl_Meisai.BackColor = Me.LightRed
                Me.lbl_Syukei.BackColor = Me.LightRed
                Me.lbl_Syahuku.BackColor = Me.LightRed

                Me.btn_Return.Enabled = True
                ' On the first screen there is nothing to go back to and nothing to save yet, so
                ' Back and Save are hidden.
                Me.btn_Back.Visible = False
                Me.btn_End.Visible = False

                '次ページ活性にする
                Me.btn_Next.Visible = True
                Me.btn_Next.Enabled = True

                '次ページ名
                Me.btn_Next.Text = "   明細情報へ進む"

                'カスタムボタン（緊急時・特別療養ボタン）の表示はすべて非表示
                Me.btn_Kinkyu.Visible = False           '緊急時情報
                ' The custom buttons are hidden on purpose here and on Meisai so that buttons
                ' shown on Syukei go away when the user goes back.
                Me.btn_Tokutei.Visible = False          '特別療養費
                Me.btn_TokuteiNyusyo.Visible = False    '特定入所者情報

                Me.lab_gamenInfo.Visible = False        '画面変更線情報非表示


            Case ScreenType.Meisai      '明細情報

                ' Same page-count rule as Kihon: the arrow and label for the fourth screen depend
                ' only on whether MaxPage is exactly 3.
                If MaxPage = 3 Then
                    Me.lbl_next3.Visible = False
                    Me.lbl_Syahuku.Visible = False
                Else
                    Me.lbl_next3.Visible = True
                    Me.lbl_Syahuku.Visible = True
                End If

                Me.lbl_Kihon.BackColor = Me.LightRed
                Me.lbl_Meisai.BackColor = Me.LightBlue
                Me.lbl_Syukei.BackColor = Me.LightRed
                Me.lbl_Syahuku.BackColor = Me.LightRed

                '利用者選択に戻る
                Me.btn_Return.Enabled = True

                '戻る
                Me.btn_Back.Visible = True
                Me.btn_Back.Enabled = True
                ' The leading spaces in the button texts appear to leave room for a button image;
                ' the texts are kept as they are.
                Me.btn_Back.Text = " 基本情報に戻る"

                '保存
                Me.btn_End.Visible = False

                '次ページ
                Me.btn_Next.Visible = True
                Me.btn_Next.Enabled = True
                Me.btn_Next.Text = "   集計情報へ進む"

                'カスタムボタン（緊急時・特別療養ボタン）の表示はすべて非表示
                Me.btn_Kinkyu.Visible = False           '緊急時情報
                Me.btn_Tokutei.Visible = False          '特別療養費
                Me.btn_TokuteiNyusyo.Visible = False    '特定入所者情報

                Me.lab_gamenInfo.Visible = False        '画面変更線情報非表示

            ' The totals screen is the last one with three pages and the next to last with four,
            ' so it decides between Next and Save.
            Case ScreenType.Syukei      '集計情報

                '総ページ数3の場合
                If MaxPage = 3 Then
                    Me.lbl_next3.Visible = False     '社福軽減矢印非表示
                    Me.lbl_Syahuku.Visible = False   '社福軽減ラベル非表示
                    Me.btn_Next.Visible = False      '次ページボタン非表示
                    Me.btn_Next.Text = "社福軽減情報へ進む  "
                    Me.btn_End.Visible = True        '保存ボタン表示
                    ' With three pages Save takes the place of Next; for example, MaxPage 3 gives
                    ' Back, Return and Save, and no Next.
                    Me.btn_End.Enabled = True        '保存ボタン活性

                    '総ページ数４の場合
                Else
                    Me.lbl_next3.Visible = True      '社福軽減矢印表示
                    Me.lbl_Syahuku.Visible = True    '社福軽減ラベル表示
                    Me.btn_Next.Visible = True       '次ページへボタン表示
                    Me.btn_Next.Enabled = True       '次ページへボタン活性

                    '次ページ名
                    Me.btn_Next.Text = "社福軽減情報へ進む"

                    ' With four pages saving only happens on Syafuku, so Save is hidden and
                    ' disabled here.
                    Me.btn_End.Visible = False      '保存ボタン非表示
                    Me.btn_End.Enabled = False      '保存ボタン非活性
                End If

                Me.lbl_Kihon.BackColor = Me.LightRed
                Me.lbl_Meisai.BackColor = Me.LightRed
                Me.lbl_Syukei.BackColor = Me.LightBlue
                Me.lbl_Syahuku.BackColor = Me.LightRed

                ' 利用者選択に戻る
                Me.btn_Return.Enabled = True

                ' 戻る
                Me.btn_Back.Visible = True
                Me.btn_Back.Enabled = True
                Me.btn_Back.Text = " 明細情報に戻る"

                ' The custom buttons are only set to shown, never hidden, in these cases, and Case
                ' Else does nothing, so a style with no match, or an empty StyleNo, keeps whatever
                ' state they had; coming from Meisai they are hidden.
                Select Case Me.GetStyleNo

                    ' Example: StyleNo "05" on Syukei with MaxPage 4 shows Back, Next to Syafuku,
                    ' emergency info, special medical care info and specified resident info, with
                    ' Save hidden.
                    Case ("05"), ("16")
                        'カスタムボタン（緊急時・特別療養ボタン）の表示は基本は緊急時、特別療養の表示があり、個別で表示制御を行う
                        Me.btn_Kinkyu.Visible = True           '緊急時情報
                        Me.btn_Kinkyu.Enabled = True           '緊急時情報にEnable制御はない
                        Me.btn_Kinkyu.Text = "緊急時情報"
                        Me.btn_Tokutei.Visible = True          '特別療養費
                        Me.btn_Tokutei.Enabled = True          '特別療養費にEnable制御はない
                        Me.btn_Tokutei.Text = "特別療養情報"   '特別療養費に名称表示は特別療養情報にする
                        Me.btn_TokuteiNyusyo.Visible = True    '特定入所者情報
                        Me.btn_TokuteiNyusyo.Enabled = True    '特定入所者情報にEnable制御はない

                    ' These styles leave btn_Kinkyu untouched, so it keeps its state from the last
                    ' redraw, which is hidden when coming from Kihon or Meisai.
                    Case ("06"), ("17")
                        'カスタムボタン（緊急時・特別療養ボタン）の表示は基本は緊急時、特別療養の表示があり、個別で表示制御を行う
                        Me.btn_Tokutei.Visible = True          '特別療養費
                        Me.btn_Tokutei.Enabled = True          '特別療養費にEnable制御はない
                        Me.btn_Tokutei.Text = "特定診療情報"   '特別療養費に名称表示は特定診療情報にする
                        Me.btn_TokuteiNyusyo.Visible = True    '特定入所者情報
                        Me.btn_TokuteiNyusyo.Enabled = True    '特定入所者情報にEnable制御はない

                    Case ("29"), ("30")
                        'カスタムボタン（緊急時・特別療養ボタン）の表示は基本は緊急時、特別療養の表示があり、個別で表示制御を行う
                        Me.btn_Kinkyu.Visible = True           '緊急時情報
                        Me.btn_Kinkyu.Enabled = True           '緊急時情報にEnable制御はない
                        Me.btn_Kinkyu.Text = "緊急時情報"
                        Me.btn_Tokutei.Visible = True          '特別療養費
                        Me.btn_Tokutei.Enabled = True          '特別療養費にEnable制御はない
                        Me.btn_Tokutei.Text = "特別診療情報"   '特別療養費に名称表示は特別診療情報にする
                        Me.btn_TokuteiNyusyo.Visible = True    '特定入所者情報
                        Me.btn_TokuteiNyusyo.Enabled = True    '特定入所者情報にEnable制御はない

                    ' Only the specified resident button is shown; btn_Kinkyu and btn_Tokutei keep
                    ' their earlier state.
                    Case ("04"), ("15")
                        'カスタムボタン（緊急時・特別療養ボタン）の表示は基本は緊急時、特別療養の表示があり、個別で表示制御を行う
                        Me.btn_TokuteiNyusyo.Visible = True    '特定入所者情報
                        Me.btn_TokuteiNyusyo.Enabled = True     '特定入所者情報にEnable制御はない

                    Case ("09")
                        'カスタムボタン（緊急時・特別療養ボタン）の表示は基本は緊急時、特別療養の表示があり、個別で表示制御を行う
                        Me.btn_Kinkyu.Visible = True            '緊急時情報
                        Me.btn_Kinkyu.Enabled = True            '緊急時情報にEnable制御はない
                        ' btn_Kinkyu.Text is assigned in every case that shows the button, so it
                        ' never keeps text from an earlier form.
                        Me.btn_Kinkyu.Text = "所定疾患等情報"   '緊急時情報に名称表示は所定疾患等情報にする
                        Me.btn_Tokutei.Visible = True           '特別療養費
                        Me.btn_Tokutei.Enabled = True           '特別療養費にEnable制御はない
                        Me.btn_Tokutei.Text = "特別療養情報"    '特別療養費に名称表示は特別療養情報にする
                        Me.btn_TokuteiNyusyo.Visible = True     '特定入所者情報
                        Me.btn_TokuteiNyusyo.Enabled = True     '特定入所者情報にEnable制御はない

                    ' Shows the same three buttons as style 09, but with the emergency and special
                    ' care labels of 29/30.
                    Case ("31")
                        'カスタムボタン（緊急時・特別療養ボタン）の表示は基本は緊急時、特別療養の表示があり、個別で表示制御を行う
                        Me.btn_Kinkyu.Visible = True           '緊急時情報
                        Me.btn_Kinkyu.Enabled = True           '緊急時情報にEnable制御はない
                        Me.btn_Kinkyu.Text = "緊急時情報"      '所定疾患等と同じだが、こちらは緊急時と表示
                        Me.btn_Tokutei.Visible = True          '特別療養費
                        Me.btn_Tokutei.Enabled = True          '特別療養費にEnable制御はない
                        Me.btn_Tokutei.Text = "特別診療情報"    '特別療養費に名称表示は特別診療情報にする
                        Me.btn_TokuteiNyusyo.Visible = True    '特定入所者情報
                        Me.btn_TokuteiNyusyo.Enabled = True     '特定入所者情報にEnable制御はない

                    ' Style 10 pairs the labelling of btn_Kinkyu from 09 with the labelling of
                    ' btn_Tokutei from 06/17.
                    Case ("10")
                        'カスタムボタン（緊急時・特別療養ボタン）の表示は基本は緊急時、特別療養の表示があり、個別で表示制御を行う
                        Me.btn_Kinkyu.Visible = True           '緊急時情報
                        Me.btn_Kinkyu.Enabled = True           '緊急時情報にEnable制御はない
                        Me.btn_Kinkyu.Text = "所定疾患等情報"   '緊急時情報に名称表示は所定疾患等情報にする
                        Me.btn_Tokutei.Visible = True          '特別療養費
                        Me.btn_Tokutei.Enabled = True          '特別療養費にEnable制御はない
                        Me.btn_Tokutei.Text = "特定診療情報"   '特別療養費に名称表示は特定診療情報にする
                        Me.btn_TokuteiNyusyo.Visible = True    '特定入所者情報
                        Me.btn_TokuteiNyusyo.Enabled = True    '特定入所者情報にEnable制御はない


                    Case Else

                End Select

            ' Syafuku does not touch lbl_next3, the Syafuku label's visibility or the custom
            ' buttons, so they stay as the Syukei screen left them, and it is drawn the same way
            ' whatever MaxPage is.
            Case ScreenType.Syafuku     '社福軽減情報

                Me.lbl_Kihon.BackColor = Me.LightRed
                Me.lbl_Meisai.BackColor = Me.LightRed
                Me.lbl_Syukei.BackColor = Me.LightRed
                Me.lbl_Syahuku.BackColor = Me.LightBlue

                Me.btn_Return.Enabled = True

                ' 戻る
                Me.btn_Back.Visible = True
                Me.btn_Back.Enabled = True
                Me.btn_Back.Text = " 集計情報に戻る"

                Me.btn_End.Visible = True
                Me.btn_End.Enabled = True
                ' Syafuku is the last screen, so Next is removed and Save is offered in its place.
                Me.btn_Next.Visible = False
                Me.btn_Next.Enabled = False

            ' An enum value outside the four members changes nothing here; only the mode check
            ' below still runs.
            Case Else
        End Select

        '参照モードの場合
        If Me.saveCurrentMode = PageMode.Reference Then
            ' This runs after the switch, so it wins over any screen; for example, Syukei with
            ' MaxPage 3 in reference mode shows neither Next nor Save, while btn_End.Enabled keeps
            ' the value the switch gave it.
            Me.btn_End.Visible = False
        End If

    End Sub

#End Region

#Region "イベント制御"

    ''' <summary>
    ''' 次へボタン押下時の処理です
    ''' </summary>
    Private Sub btn_Next_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btn_Next.Click
        ' No screen is passed with the event; the host reads SelectedScreenType to choose the
        ' target and then sets it, which redraws this control.
        RaiseEvent ClickNext()
    End Sub

    ''' <summary>
    ''' 戻るボタン押下時の処理です
    ''' </summary>
    Private Sub btn_Back_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btn_Back.Click
        RaiseEvent ClickBack()
    End Sub

    ''' <summary>
    ''' 利用者選択に戻るボタン押下時の処理です
    ''' </summary>
    Private Sub btn_Return_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btn_Return.Click
        RaiseEvent ClickReturn()
    End Sub

    ''' <summary>
    ''' 保存ボタン押下時の処理です
    ''' </summary>
    Private Sub btn_End_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btn_End.Click
        RaiseEvent ClickEnd()
    End Sub

    ''' <summary>
    ''' 緊急時情報ボタン押下時の処理です
    ''' </summary>
    Private Sub btn_Kinkyu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Kinkyu.Click
        ' btn_Kinkyu and btn_Tokutei share the ClickKinkyu event, and the fixed index tells them
        ' apart: 1 for this button, 2 for btn_Tokutei.
        RaiseEvent ClickKinkyu(1)
    End Sub

    ''' <summary>
    ''' 特別療養費ボタン押下時の処理です
    ''' </summary>
    Private Sub btn_Tokutei_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Tokutei.Click
        ' Raises ClickKinkyu, not an event of its own, with index 2; the index stays the same
        ' whichever label the style number gave the button.
        RaiseEvent ClickKinkyu(2)
    End Sub

    ''' <summary>
    ''' 特定入所者情報ボタン押下時の処理です
    ''' </summary>
    Private Sub btn_TokuteiNyusyo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_TokuteiNyusyo.Click
        ' Unlike the two buttons above, this one has its own event with no arguments.
        RaiseEvent ClickTokuteiNyusyo()
    End Sub

#End Region



End Class
End Namespace
