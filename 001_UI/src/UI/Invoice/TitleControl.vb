Namespace UI.Invoice
''' <summary>
''' The name label sits inside lbl_DummyName's bordered box and is added to Controls first, so it
''' draws on top. Keep that order when changing the layout.
''' </summary>
Public Class TitleControl

    Public Sub New()

        InitializeComponent()

    End Sub

    ''' <summary>
    ''' 提供月を日本の年月(YYYY年MM月)に変換してヘッダに設定する
    ''' </summary>
    ''' <param name="yyyymm"></param>
    ''' <remarks></remarks>
    Friend Sub SetProvisionMonth(ByVal yyyymm As String)
        ' 提供月に月単位で設定
        Me.lbl_TeikyoYym.Text = Util.DateUtil.ToJapaneseMonth(yyyymm) & "分"
    End Sub

    ''' <summary>
    ''' 様式名をヘッダに設定する
    ''' </summary>
    ''' <param name="styleName"></param>
    ''' <remarks></remarks>
    Friend Sub SetStyleName(ByVal styleName As String)
        ' 様式名を設定
        Me.lbl_StyleName.Text = styleName

    End Sub

    ''' <summary>
    ''' 被保険者名をヘッダに設定する
    ''' </summary>
    ''' <param name="userName"></param>
    ''' <remarks></remarks>
    Friend Sub SetUserName(ByVal userName As String)
        ' 被保険者名を設定
        Me.lbl_Hihokensya.Text = userName

    End Sub

    ''' <summary>
    ''' ヘッダに様式の他表タグを設定する
    ''' </summary>
    ''' <param name="ykgjtikbn">給付予定区分タグ</param>
    ''' <remarks></remarks>
    Friend Sub SetYkgjtikbn(ByVal ykgjtikbn As String)
        ' The tag is shown exactly as passed, without conversion.
        Me.lbl_Ykgjtikbn.Text = ykgjtikbn
    End Sub

    ''' <summary>
    ''' ヘッダに日付の範囲を和暦のYYYY年MM月DD日～YYYY年MM月DD日の形式で設定する
    ''' </summary>
    ''' <param name="startYmd">開始日</param>
    ''' <param name="endYmd">終了日</param>
    ''' <remarks></remarks>
    Friend Sub SetYkgjtiYmd(ByVal startYmd As String, ByVal endYmd As String)
        ' Each date is converted separately and joined with "～". Nothing checks that the start
        ' date comes before the end date.
        Me.lbl_YkgjtiYmd.Text = Util.DateUtil.ToJapaneseDate(startYmd) & "～" & Util.DateUtil.ToJapaneseDate(endYmd)
    End Sub

End Class
End Namespace
