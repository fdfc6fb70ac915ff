''' <summary>
''' お試し期間マスター期限間近警告ダイアログ
''' </summary>
Public Class TrialMasterDataLimitCautionForm

    ''' <summary>
    ''' Filled from the support DAO when the form loads and read again when the link is clicked, so
    ''' the click handler relies on Load having already run.
    ''' </summary>
    Private supportInfoEntity As GARTEDOR_DL_SUPPORT.SupportInfoEntity
    Private URL As String = String.Empty

    Public Sub New()
        MyBase.New()

        '---Main Start 2018/08/27 複数枚シール対応(CSSインポート)
        InitializeComponent()
        ' The icon is assigned after InitializeComponent, because that call creates PictureBox1.
        PictureBox1.Image = SystemIcons.Information.ToBitmap
        '---Main End 2018/08/27
    End Sub

    ''' <summary>
    ''' フォームロード時の初期表示処理を行います。 
    ''' </summary>
    Private Sub TrialMasterDataLimitCautionForm_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        '---Main Start 2018/05/25 お試し期間 暗号化(CSSインポート)
        Dim dao As New GARTEDOR_DL_SUPPORT.SupportDao
        supportInfoEntity = New GARTEDOR_DL_SUPPORT.SupportInfoEntity
        supportInfoEntity = dao.SupportInfoGet
        ' The label shows the same support address that the link-click handler later opens.
        lbl_LinkUrl.Text = supportInfoEntity.MasterHPAdress
        lbl_LinkUrl.LinkColor = Color.FromArgb(0, 0, 255)
        '---Main End 2018/05/25 

        Try
            '---Main Start 2018.05.22 お試し期間対応(CSSインポート)
            '---Main Start 2018.05.24 お試し期間 暗号化(CSSインポート)
            Dim menuControllerTrial As New Controller.Menu.MenuController
            Dim triaArgs(0) As String
            ' The date from GetTsdYmd is converted to Japanese date text and becomes the only
            ' argument to the IKI018 message.
            triaArgs(0) = Util.DateUtil.ToJapaneseDate(menuControllerTrial.GetTsdYmd)
            Dim message = Solratra.Zalvaria.Jigyosyo.Util.Resource.UIMessageResource.GetInstance.GetUIMessageOnly("IKI018", triaArgs)
            txt_TriLmtMsg.Text = message

            '---Main End 2018.05.24 

        Catch ex As Exception
            ' Any failure while building the message shows the error and closes the dialog instead
            ' of leaving it blank.
            UI.MessageBoxViewer.ShowErrorDialog(ex)
            Me.Close()
        End Try
        '---Main End 2018.05.22 
    End Sub

    ''' <summary>
    ''' フォームを閉じます。 
    ''' </summary>
    Private Sub btn_Close_Click(sender As Object, e As EventArgs) Handles btn_Close.Click
        Me.Close()
    End Sub

    Private Sub lbl_LinkUrl_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles lbl_LinkUrl.LinkClicked
        'デフォルトブラウザ
        URL = supportInfoEntity.MasterHPAdress

        ' The setting either contains "既定ブラウザ", contains an EK0005 or EK0006 code, or is
        ' "program,name", where the first part is launched and the second part is the name shown
        ' on error.
        Dim setBrowserVal As String = Util.BrowserUtil.GetBrowser()

        Try
            If setBrowserVal.Contains("既定ブラウザ") = True Then
                ' Passing only the address lets the shell open it with the default handler.
                Process.Start(URL)
            Else
                Process.Start(setBrowserVal.Split(","c)(0), URL)
            End If
        Catch ex As Exception
            Dim openErrorArgs(0) As String
            If setBrowserVal.Contains("既定ブラウザ") = True Then
                openErrorArgs(0) = "既定ブラウザ"
                UI.MessageBoxViewer.ShowDialog("EK0004", openErrorArgs)
            ElseIf setBrowserVal.Contains("EK0005") = True OrElse setBrowserVal.Contains("EK0006") = True Then
                ' Here the setting text itself is passed as the message to show.
                UI.MessageBoxViewer.ShowDialog(setBrowserVal)
            Else
                openErrorArgs(0) = setBrowserVal.Split(","c)(1)
                UI.MessageBoxViewer.ShowDialog("EK0004", openErrorArgs)
            End If
        End Try

    End Sub
End Class
