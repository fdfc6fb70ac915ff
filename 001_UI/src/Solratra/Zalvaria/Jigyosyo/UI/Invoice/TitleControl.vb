Namespace Solratra.Zalvaria.Jigyosyo.UI.Invoice
Public Class TitleControl

    Public Sub New()

        ' この呼び出しは、Windows フォーム デザイナで必要です。
        InitializeComponent()

        ' InitializeComponent() 呼び出しの後で初期化を追加します。

    End Sub

    ''' <summary>
    ''' 提供月を設定します。
    ''' </summary>
    ''' <param name="yyyymm">西暦yyyyMM形式の文字列</param>
    ''' <remarks></remarks>
    Friend Sub SetProvisionMonth(ByVal yyyymm As String)
        ' This expects yyyyMM and shows the converted month followed by 分.
        Me.lbl_TeikyoYym.Text = Util.DateUtil.ToJapaneseMonth(yyyymm) + "分"
    End Sub

    '帳票名を設定する
    Friend Sub SetStyleName(ByVal styleName As String)
        Me.lbl_StyleName.Text = styleName
    End Sub

    ''' <summary>
    ''' 氏名を設定します。
    ''' </summary>
    ''' <param name="userName"></param>
    ''' <remarks></remarks>
    Friend Sub SetUserName(ByVal userName As String)
        ' The label text always starts with 氏名：, even when the name is empty.
        Me.lbl_Hihokensya.Text = "氏名：" & userName
    End Sub
End Class
End Namespace
