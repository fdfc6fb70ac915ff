Imports Solratra.Zalvaria.Jigyosyo.Business

Namespace Solratra.Zalvaria.Jigyosyo.UI.Benefit
''' <summary>
''' 帳票の見出し（１行）と明細（複数行）を一覧で入力する画面。
''' 項目と入力できる列は呼び出し側が設定する。「計算」でCalculating、「登録」でCalculatingとSavingを
''' 通知し、呼び出し側が計算・保存する。そこで発生した入力エラーは画面に表示し、画面は閉じない。
''' </summary>
Public Class DetailEditForm

#Region "イベント"
    ''' <summary>入力内容を計算するとき（「計算」「登録」）</summary>
    Public Event Calculating As EventHandler

    ''' <summary>入力内容を保存するとき（「登録」、計算の後）</summary>
    Public Event Saving As EventHandler
#End Region

#Region "フィールド"
    ''' <summary>明細行ごとの呼び出し側のデータ</summary>
    Private detailTags As New ArrayList

    ''' <summary>参照のみの場合True</summary>
    Private referenceOnly As Boolean = False
#End Region

#Region "コンストラクタ"
    Public Sub New()
        ' この呼び出しは、Windows フォーム デザイナで必要です。
        InitializeComponent()
    End Sub
#End Region

#Region "設定"
    ''' <summary>
    ''' 画面上部の表示（利用者、年月、様式）を設定する
    ''' </summary>
    Public Sub SetTitle(ByVal title As String)
        lbl_Title.Text = title
    End Sub

    ''' <summary>
    ''' 見出しの列を設定する（列がない場合は見出しを表示しない）
    ''' </summary>
    Public Sub SetHeader(ByVal labels As String(), ByVal editable As Boolean())
        ' The header grid always has exactly one row. An empty label array hides the header; the
        ' invoice screen uses this.
        SetColumns(spr_Header_Sheet1, labels, editable)
        spr_Header_Sheet1.RowCount = 1
        spr_Header.Visible = labels.Length > 0
    End Sub

    ''' <summary>
    ''' 明細の列を設定する
    ''' </summary>
    ''' <param name="canAddRow">行の追加・削除ができる場合True</param>
    Public Sub SetDetail(ByVal labels As String(), ByVal editable As Boolean(), ByVal canAddRow As Boolean)
        ' Grid rows and detailTags are cleared together; the two are kept index by index in step.
        SetColumns(spr_Detail_Sheet1, labels, editable)
        spr_Detail_Sheet1.RowCount = 0
        detailTags.Clear()
        btn_AddRow.Visible = canAddRow
        btn_RemoveRow.Visible = canAddRow
    End Sub

    ''' <summary>
    ''' 参照のみとする（入力・計算・登録できない）
    ''' </summary>
    Public Sub SetReferenceOnly()
        ' This flag also lets Cancel close the form without asking for confirmation.
        referenceOnly = True
        spr_Header_Sheet1.OperationMode = FarPoint.Win.Spread.OperationMode.ReadOnly
        spr_Detail_Sheet1.OperationMode = FarPoint.Win.Spread.OperationMode.ReadOnly
        btn_AddRow.Enabled = False
        btn_RemoveRow.Enabled = False
        btn_Calc.Enabled = False
        btn_OK.Enabled = False
        btn_Cancel.Text = "閉じる"
    End Sub

    ''' <summary>
    ''' 合計の表示を設定する
    ''' </summary>
    Public Sub SetTotal(ByVal total As String)
        lbl_Total.Text = total
    End Sub

    ''' <summary>
    ''' editable must have at least as many entries as labels, or reading editable(i) throws.
    ''' </summary>
    Private Sub SetColumns(ByVal sheet As FarPoint.Win.Spread.SheetView, ByVal labels As String(), ByVal editable As Boolean())
        sheet.ColumnCount = labels.Length
        For i As Integer = 0 To labels.Length - 1
            sheet.ColumnHeader.Cells.Get(0, i).Value = labels(i)
            sheet.Columns.Get(i).Label = labels(i)
            sheet.Columns.Get(i).Width = 110.0!
            ' Protect is on, so only the unlocked columns can be typed into.
            sheet.Columns.Get(i).Locked = Not editable(i)
        Next
    End Sub
#End Region

#Region "値の参照・設定"
    Public Function GetHeaderValue(ByVal column As Integer) As String
        ' The text is read through ToText, so surrounding spaces are removed before the caller
        ' checks it.
        Return ToText(spr_Header_Sheet1.Cells(0, column).Value)
    End Function

    Public Sub SetHeaderValue(ByVal column As Integer, ByVal value As Object)
        spr_Header_Sheet1.Cells(0, column).Value = value
    End Sub

    Public Function GetDetailRowCount() As Integer
        Return spr_Detail_Sheet1.RowCount
    End Function

    ''' <summary>
    ''' 明細の末尾に行を追加し、その行番号を返す
    ''' </summary>
    ''' <param name="tag">行の呼び出し側のデータ（新しい行はNothing）</param>
    Public Function AddDetailRow(ByVal tag As Object) As Integer
        ' The new row's index is the old row count, so with 3 rows the new row is row 3. Its tag
        ' is appended to detailTags at the same index.
        Dim row As Integer = spr_Detail_Sheet1.RowCount
        spr_Detail_Sheet1.AddRows(row, 1)
        detailTags.Add(tag)
        Return row
    End Function

    Public Function GetDetailTag(ByVal row As Integer) As Object
        Return detailTags(row)
    End Function

    Public Function GetDetailValue(ByVal row As Integer, ByVal column As Integer) As String
        Return ToText(spr_Detail_Sheet1.Cells(row, column).Value)
    End Function

    Public Sub SetDetailValue(ByVal row As Integer, ByVal column As Integer, ByVal value As Object)
        spr_Detail_Sheet1.Cells(row, column).Value = value
    End Sub

    ''' <summary>
    ''' Nothing becomes an empty string. Any other value becomes its trimmed ToString, so a number
    ''' cell holding 500 returns "500".
    ''' </summary>
    Private Shared Function ToText(ByVal value As Object) As String
        If value Is Nothing Then
            Return String.Empty
        End If
        Return value.ToString().Trim()
    End Function
#End Region

#Region "ボタンイベント"
    Private Sub btn_AddRow_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_AddRow.Click
        ' A row added here has Nothing as its tag and becomes the active row, ready for input.
        Dim row As Integer = AddDetailRow(Nothing)
        spr_Detail_Sheet1.ActiveRowIndex = row
    End Sub

    Private Sub btn_RemoveRow_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_RemoveRow.Click
        ' ActiveRowIndex can be outside the rows, for example -1 when no row is active. In that
        ' case nothing is removed. Otherwise the tag at the same index is removed as well, keeping
        ' the tags in step.
        Dim row As Integer = spr_Detail_Sheet1.ActiveRowIndex
        If row < 0 OrElse row >= spr_Detail_Sheet1.RowCount Then
            Return
        End If
        spr_Detail_Sheet1.RemoveRows(row, 1)
        detailTags.RemoveAt(row)
    End Sub

    Private Sub btn_Calc_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Calc.Click
        DoCalculation(False)
    End Sub

    ''' <summary>
    ''' The dialog closes with OK only when both Calculating and Saving finish without a caught
    ''' error.
    ''' </summary>
    Private Sub btn_OK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_OK.Click
        If DoCalculation(True) Then
            Me.DialogResult = System.Windows.Forms.DialogResult.OK
            Me.Close()
        End If
    End Sub

    Private Sub btn_Cancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Cancel.Click
        ' An editable form asks for confirmation with C002, and answering No keeps it open. A
        ' reference-only form closes at once.
        If Not referenceOnly AndAlso MessageBoxViewer.ShowDialog("C002") = System.Windows.Forms.DialogResult.No Then
            Return
        End If
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    ''' <summary>
    ''' 計算（と保存）を呼び出し側に行わせる
    ''' </summary>
    ''' <param name="save">保存もする場合True</param>
    ''' <returns>エラーがなければTrue</returns>
    Private Function DoCalculation(ByVal save As Boolean) As Boolean
        ' Calculating always runs before Saving, so a throw from a calculation handler skips the
        ' save.
        Try
            RaiseEvent Calculating(Me, EventArgs.Empty)
            If save Then
                RaiseEvent Saving(Me, EventArgs.Empty)
            End If
            Return True
        Catch ex As InvalidDataException
            ' Parameters are passed when the code has them, for example W071 with the service
            ' code.
            If ex.GetParams() Is Nothing Then
                MessageBoxViewer.ShowDialog(ex.GetCode())
            Else
                MessageBoxViewer.ShowDialog(ex.GetCode(), ex.GetParams())
            End If
        Catch ex As BusinessException
            MessageBoxViewer.ShowErrorDialog(ex)
        End Try
        Return False
    End Function
#End Region

End Class
End Namespace
