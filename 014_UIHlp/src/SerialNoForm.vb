' Dialog for viewing and changing the stored serial number. On load it reads the current value
' through SupportDao into the text box. On register it checks the value (exactly six characters,
' starting with "8") and writes it back before closing. Cancel closes without saving. Callers use
' ShowDialog(flg), which sets editMode before the form loads, so Load can hide the second message
' label in edit mode.
Imports KDS_DL_SUPPORT
Imports KDS_DL_RESULTINFO

Public Class SerialNoForm
    ''' <summary>
    ''' Read by SerialNoForm_Load, so it must be set before the form is shown; the default False
    ''' keeps lbl_Messege2 visible.
    ''' </summary>
    Private editMode As Boolean = False
    Private serialNoEntity As SerialNoEntity
    Private supportDao As New SupportDao
    '-----------------------------------------------------------------------------------
    '   機能　　:"登録"ボタン押下時処理
    '-----------------------------------------------------------------------------------
    Private Sub btn_Set_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Set.Click
        If SerialNoCheck() Then
            Dim dataSourceResultEntity As New KDS_DL_RESULTINFO.DataSourceResultInfoEntity
            ' Reached only after SerialNoCheck passed, so the stored serial is always six
            ' characters starting with "8".
            supportDao.SerialNoSet(Me.ipm_SerialNo.Text)  '編集されたテキストボックスの値で置き換える
            Me.Close()    '閉じる
        End If

    End Sub

    '-----------------------------------------------------------------------------------
    '   機能　　:"キャンセル"ボタン押下時処理
    '-----------------------------------------------------------------------------------
    Private Sub btn_Cancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Cancel.Click
        Me.Close()
    End Sub

    '-----------------------------------------------------------------------------------
    '   機能　　:ナンバーチェック処理
    '-----------------------------------------------------------------------------------
    Private Function SerialNoCheck() As Boolean
        '1：桁数＝6
        '2：必ず先頭は「8」
        If Not Me.ipm_SerialNo.Text.Length = 6 Then
            Call MessageBoxViewer.ShowDialog("WKW099")
            Return False
        End If
        ' The length check runs first, so the text here is exactly six characters and Substring(0,
        ' 1) has a character to take; "812345" passes, while "712345" shows WKW099 and returns
        ' False.
        If Not Me.ipm_SerialNo.Text.Substring(0, 1).Equals("8") Then
            Call MessageBoxViewer.ShowDialog("WKW099")
            Return False
        End If
        Return True
    End Function

    '-----------------------------------------------------------------------------------
    '   機能　　:フォームロード処理
    '-----------------------------------------------------------------------------------
    Private Sub SerialNoForm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        '*****************シリアルナンバー登録******************
        If editMode Then
            Me.lbl_Messege2.Visible = False
        Else
            Me.lbl_Messege2.Visible = True
        End If
        Me.serialNoEntity = New SerialNoEntity
        ' Replaces the instance created on the line above; the text box then shows the serial read
        ' from the database.
        Me.serialNoEntity = Me.supportDao.SerialNoGet()     'データベースからシリアル№を取得
        Me.ipm_SerialNo.Text = Me.serialNoEntity.SerialNo   'このフォームのテキストボックスにシリアル№を表示
    End Sub

    '-----------------------------------------------------------------------------------
    '   機能　　:シリアルナンバー編集モード用ShowDialog
    '-----------------------------------------------------------------------------------
    Public Sub ShowDialog(ByVal flg As Boolean)
        ' Stored before MyBase.ShowDialog because the Load handler runs while the dialog opens and
        ' reads this flag.
        Me.editMode = flg
        Call MyBase.ShowDialog()
    End Sub


End Class
