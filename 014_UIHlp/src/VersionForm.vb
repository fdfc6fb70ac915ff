Imports System.Reflection

Public Class VersionForm

    ''' <summary>
    ''' バージョン
    ''' </summary>
    ''' <remarks></remarks>
    Private Const ConstVersion As String = "バージョン "

    ''' <summary>
    ''' 画面ロード
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub VersionForm_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load

        '画面タイトルを設定
        lbl_Title.Text = FileVersionInfo.GetVersionInfo(Assembly.GetExecutingAssembly.Location).ProductName

        Dim supportDao As New GARTEDOR_DL_SUPPORT.SupportDao
        Dim supportInfoEntity As New GARTEDOR_DL_SUPPORT.SupportInfoEntity

        ' The version shown is this data-layer value with ConstVersion in front, not the
        ' assembly's file version, so the two can differ.
        supportInfoEntity = supportDao.SupportInfoGet()

        'バージョンを設定
        lbl_Version.Text = ConstVersion & supportInfoEntity.Kaigo_L_Version

        'Copyrightを設定
        lbl_Copyright.Text = FileVersionInfo.GetVersionInfo(Assembly.GetExecutingAssembly.Location).LegalCopyright

        'Companyを設定
        lbl_Company.Text = FileVersionInfo.GetVersionInfo(Assembly.GetExecutingAssembly.Location).CompanyName

        '免責事項を設定
        lbl_Disclaimer.Text = FileVersionInfo.GetVersionInfo(Assembly.GetExecutingAssembly.Location).Comments

    End Sub

    ''' <summary>
    ''' 戻るボタン
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub btn_Return_Click(sender As System.Object, e As System.EventArgs) Handles btn_Return.Click

        '本ページを閉じる
        Close()

    End Sub
End Class
