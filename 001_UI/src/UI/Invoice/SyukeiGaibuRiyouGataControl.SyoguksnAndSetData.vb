' Validates, stores and totals unit counts entered for three add-on groups (the base Syoguksn
' group, the Tkt group and the BaseUp group) on an invoice screen. Each group has one insurance
' field and three public-expense fields. The validation methods check the insurance entry against
' a master unit cap and each public entry against the insurance entry; the first failure turns its
' field pink and throws InvalidDataException. When every check passes, the entries are copied into
' the group's working and default DetailInfo lists. SetData reloads every list from the style
' invoice and fills the controls, while the Update and TradingVolume methods keep totalInfoList
' consistent with the detail lists. Every list is indexed by the same row number, normally the
' icmb_Code selected index, so the lists must stay aligned row for row.
Option Explicit On
Option Strict On

Imports Syain = UI.Common.V03.Combination

Namespace UI.Invoice
Partial Public Class SyukeiGaibuRiyouGataControl
    Inherits System.Windows.Forms.UserControl
    Implements IInvoiceDataOperation

#Region "検証処理"
    ''' <summary>
    ''' 検証処理12. ※特定入力(特定加算)（訪問系訪問看護療養費、訪問系看護職員訪問）
    ''' </summary>
    ''' <param name="i">表示件数のIndex</param> 
    ''' <remarks></remarks>
    Private Sub ValidateTktData12(ByVal i As Integer)
        ' Holds the two arguments of the over-cap message: the label text of the insurance add-on
        ' field and the formatted cap.
        Dim values() As String = New String(1) {}
        Dim totalInfo As Business.Invoice.TO.TotalInfo = DirectCast(Me.totalInfoList(i), Business.Invoice.TO.TotalInfo)
        ' Only the first master entry is read, and its unit count is the cap for the insurance
        ' entry. If that entry is Nothing, the cap stays 0 and every check below is skipped, so
        ' nothing is stored or combined for this row either.
        Dim defaultMasterDetailInfo As Business.Invoice.TO.DetailInfo = DirectCast(Me.tktMasterInfoList(0), Business.Invoice.TO.DetailInfo)

        '外部給付限度額の入力チェックをする
        inm_Hoken_TktKasanTani.BackColor = Color.White
        ' All four fields are reset to white before checking, so a pink mark from an earlier
        ' failed pass is cleared. Only the field that fails this pass is coloured again.
        inm_Kouhi1_TktKasanTani.BackColor = Color.White
        inm_Kouhi2_TktKasanTani.BackColor = Color.White
        inm_Kouhi3_TktKasanTani.BackColor = Color.White

        'サービス単位数
        Dim syoguksnSU_Tani As Long = 0
        ' The cap is summed into a Long starting at 0, so a missing master entry leaves a cap of 0
        ' rather than Nothing.
        If IsNothing(defaultMasterDetailInfo) = False Then
            syoguksnSU_Tani = syoguksnSU_Tani + defaultMasterDetailInfo.GetServiceUnitage
        End If
        'サービス単位数(加算)
        Dim syoguksnSU_TktKasanTani As Long = 0
        ' Value is tested for Nothing here, while the error check below tests Text for emptiness.
        ' An empty field therefore adds nothing and is also exempt from the cap check.
        If IsNothing(inm_Hoken_TktKasanTani.Value) = False Then
            syoguksnSU_TktKasanTani = syoguksnSU_TktKasanTani + Convert.ToInt32(inm_Hoken_TktKasanTani.Value)
        End If
        'サービス単位数(加算) < サービス単位数の場合、エラーチェック
        If IsNothing(defaultMasterDetailInfo) = False Then
            If String.IsNullOrEmpty(Me.inm_Hoken_TktKasanTani.Text) = False Then
                ' Worked case: a master cap of 300 and an entry of 350 gives 300 < 350, so the
                ' field turns pink and the message receives the label text and "300". An entry
                ' equal to the cap, 300, passes.
                If syoguksnSU_Tani < syoguksnSU_TktKasanTani Then
                    Me.inm_Hoken_TktKasanTani.BackColor = Color.Pink
                    values(0) = Me.lbl_Hoken_Kasan.Text
                    ' The "#,##0" format groups thousands, so a cap of 1234 is shown as 1,234 with
                    ' the current culture's separator.
                    values(1) = syoguksnSU_Tani.ToString("#,##0")
                    ' Throwing here stops the method, so the public-expense checks, the storing
                    ' step and the combination checks never run for an input that fails. The
                    ' exception carries the message code, its arguments and the control, so the
                    ' caller can report the error and focus that control.
                    Throw New Business.Invoice.InvalidDataException("WK0057", values, Me.inm_Hoken_TktKasanTani)
                End If
            End If

            '公費１
            If String.IsNullOrEmpty(Me.inm_Kouhi1_TktKasanTani.Text) = False AndAlso _
                   String.IsNullOrEmpty(Me.inm_Hoken_TktKasanTani.Text) = False Then
                ' A public-expense entry may not exceed the insurance entry, and the check runs
                ' only when both fields have text. With insurance 200 and public 1 at 250, public
                ' 1 turns pink. The slots are checked in order 1, 2, 3, and only the first failure
                ' is reported.
                If Convert.ToInt32(inm_Hoken_TktKasanTani.Value) < Convert.ToInt32(inm_Kouhi1_TktKasanTani.Value) Then
                    Me.inm_Kouhi1_TktKasanTani.BackColor = Color.Pink
                    Throw New Business.Invoice.InvalidDataException("WKN052", Me.inm_Kouhi1_TktKasanTani)
                End If
            End If
            '公費２
            If String.IsNullOrEmpty(Me.inm_Kouhi2_TktKasanTani.Text) = False AndAlso _
                   String.IsNullOrEmpty(Me.inm_Hoken_TktKasanTani.Text) = False Then
                If Convert.ToInt32(inm_Hoken_TktKasanTani.Value) < Convert.ToInt32(inm_Kouhi2_TktKasanTani.Value) Then
                    Me.inm_Kouhi2_TktKasanTani.BackColor = Color.Pink
                    Throw New Business.Invoice.InvalidDataException("WKN052", Me.inm_Kouhi2_TktKasanTani)
                End If
            End If
            '公費３
            If String.IsNullOrEmpty(Me.inm_Kouhi3_TktKasanTani.Text) = False AndAlso _
                   String.IsNullOrEmpty(Me.inm_Hoken_TktKasanTani.Text) = False Then
                If Convert.ToInt32(inm_Hoken_TktKasanTani.Value) < Convert.ToInt32(inm_Kouhi3_TktKasanTani.Value) Then
                    Me.inm_Kouhi3_TktKasanTani.BackColor = Color.Pink
                    Throw New Business.Invoice.InvalidDataException("WKN052", Me.inm_Kouhi3_TktKasanTani)
                End If
            End If

            ' Runs only after every range check has passed, so invalid numbers never reach
            ' tktDetailInfoList or defaultTktDetailInfoList at row i.
            SetInputTktSyoguDataToTO1(i)

            ' The service year-month is compared as a string. For fixed-width six-digit year-month
            ' strings, lexical order matches calendar order. The combination checks apply only to
            ' months after the threshold, and only when IsOfficeTktSyoguksn reports true.
            If Me.styleInvoice.GetBasicInfo.GetServiceYmm > "201909" Then
                If IsOfficeTktSyoguksn() Then
                    '公費入力の組み合わせのチェック
                    CheckTktPublicExpenseCombination()
                    ' Passes the base group's insurance entry and this group's insurance entry.
                    ' Convert.ToInt32 returns 0 for a Nothing value, so an empty base field counts
                    ' as 0 and a nonzero entry here is then rejected.
                    TurningTktExpenseCombination(Convert.ToInt32(inm_Hoken_KasanTani.Value),
                        Convert.ToInt32(inm_Hoken_TktKasanTani.Value), Me.inm_Hoken_TktKasanTani)
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' 検証処理12.1 ※特定入力(特定加算)（訪問系訪問看護療養費、訪問系看護職員訪問）ベースアップサービス
    ''' </summary>
    ''' <param name="i">表示件数のIndex</param> 
    ''' <remarks></remarks>
    Private Sub ValidateBaseUpData12(ByVal i As Integer)
        ' Mirrors ValidateTktData12 for the BaseUp fields. It reads its cap from
        ' baseUpMasterInfoList, uses its own over-cap message code and month threshold, and stores
        ' into the BaseUp lists.
        Dim values() As String = New String(1) {}
        Dim totalInfo As Business.Invoice.TO.TotalInfo = DirectCast(Me.totalInfoList(i), Business.Invoice.TO.TotalInfo)
        Dim defaultMasterDetailInfo As Business.Invoice.TO.DetailInfo = DirectCast(Me.baseUpMasterInfoList(0), Business.Invoice.TO.DetailInfo)

        '外部給付限度額の入力チェックをする
        inm_Hoken_BaseKasanTani.BackColor = Color.White
        inm_Kouhi1_BaseKasanTani.BackColor = Color.White
        inm_Kouhi2_BaseKasanTani.BackColor = Color.White
        inm_Kouhi3_BaseKasanTani.BackColor = Color.White

        'サービス単位数
        Dim syoguksnSU_Tani As Long = 0
        ' The cap stays 0 if the first BaseUp master entry is Nothing, and in that case the checks
        ' below are skipped.
        If IsNothing(defaultMasterDetailInfo) = False Then
            syoguksnSU_Tani = syoguksnSU_Tani + defaultMasterDetailInfo.GetServiceUnitage
        End If

        'サービス単位数(加算)
        Dim syoguksnSU_TktKasanTani As Long = 0
        ' An empty insurance field adds nothing here and is exempt from the cap check below, which
        ' tests Text.
        If IsNothing(inm_Hoken_BaseKasanTani.Value) = False Then
            syoguksnSU_TktKasanTani = syoguksnSU_TktKasanTani + Convert.ToInt32(inm_Hoken_BaseKasanTani.Value)
        End If

        'サービス単位数(加算) < サービス単位数の場合、エラーチェック
        If IsNothing(defaultMasterDetailInfo) = False Then
            If String.IsNullOrEmpty(Me.inm_Hoken_BaseKasanTani.Text) = False Then
                ' Worked case: a cap of 80 and an entry of 100 fails with the cap shown as "80",
                ' while an entry of 80 passes.
                If syoguksnSU_Tani < syoguksnSU_TktKasanTani Then
                    Me.inm_Hoken_BaseKasanTani.BackColor = Color.Pink
                    values(0) = Me.lbl_Hoken_Kasan.Text
                    values(1) = syoguksnSU_Tani.ToString("#,##0")
                    Throw New Business.Invoice.InvalidDataException("WK0096", values, Me.inm_Hoken_BaseKasanTani)
                End If
            End If

            '公費１
            If String.IsNullOrEmpty(Me.inm_Kouhi1_BaseKasanTani.Text) = False AndAlso _
                   String.IsNullOrEmpty(Me.inm_Hoken_BaseKasanTani.Text) = False Then
                ' Each BaseUp public-expense entry must not exceed the BaseUp insurance entry, and
                ' the first slot that does is reported.
                If Convert.ToInt32(inm_Hoken_BaseKasanTani.Value) < Convert.ToInt32(inm_Kouhi1_BaseKasanTani.Value) Then
                    Me.inm_Kouhi1_BaseKasanTani.BackColor = Color.Pink
                    Throw New Business.Invoice.InvalidDataException("WKN052", Me.inm_Kouhi1_BaseKasanTani)
                End If
            End If
            '公費２
            If String.IsNullOrEmpty(Me.inm_Kouhi2_BaseKasanTani.Text) = False AndAlso _
                   String.IsNullOrEmpty(Me.inm_Hoken_BaseKasanTani.Text) = False Then
                If Convert.ToInt32(inm_Hoken_BaseKasanTani.Value) < Convert.ToInt32(inm_Kouhi2_BaseKasanTani.Value) Then
                    Me.inm_Kouhi2_BaseKasanTani.BackColor = Color.Pink
                    Throw New Business.Invoice.InvalidDataException("WKN052", Me.inm_Kouhi2_BaseKasanTani)
                End If
            End If
            '公費３
            If String.IsNullOrEmpty(Me.inm_Kouhi3_BaseKasanTani.Text) = False AndAlso _
                   String.IsNullOrEmpty(Me.inm_Hoken_BaseKasanTani.Text) = False Then
                If Convert.ToInt32(inm_Hoken_BaseKasanTani.Value) < Convert.ToInt32(inm_Kouhi3_BaseKasanTani.Value) Then
                    Me.inm_Kouhi3_BaseKasanTani.BackColor = Color.Pink
                    Throw New Business.Invoice.InvalidDataException("WKN052", Me.inm_Kouhi3_BaseKasanTani)
                End If
            End If

            ' Stores into the BaseUp lists only after all range checks have passed.
            SetInputBaseUpDataToTO1(i)

            ' Uses the same lexical year-month comparison as the Tkt path, with its own threshold
            ' and its own office check.
            If Me.styleInvoice.GetBasicInfo.GetServiceYmm > "202209" Then
                If IsOfficeBaseUpksn() Then
                    '公費入力の組み合わせのチェック
                    CheckBaseUpPublicExpenseCombination()
                    ' Rejects a nonzero BaseUp entry when the base group's insurance entry is 0 or
                    ' empty.
                    TurningBaseUpExpenseCombination(Convert.ToInt32(inm_Hoken_KasanTani.Value),
                        Convert.ToInt32(inm_Hoken_BaseKasanTani.Value), Me.inm_Hoken_BaseKasanTani)
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Throws when the base add-on units are 0 and this group's units are nonzero, and only for
    ''' service months after the threshold. The arguments (0, 15) turn the given field pink and
    ''' raise the error, while (0, 0) and (10, 15) pass. The catch rethrows only
    ''' InvalidDataException, and other exception types propagate without being caught.
    ''' </summary>
    Private Sub TurningTktExpenseCombination(ByVal syoguksnUnitage As Integer, ByVal tktSyoguksnUnitage As Integer, ByVal customNumber As CustomControl.CustomNumber)
        Try
            If Me.styleInvoice.GetBasicInfo.GetServiceYmm > "201909" Then
                If syoguksnUnitage = 0 AndAlso tktSyoguksnUnitage <> 0 Then
                    customNumber.BackColor = Color.Pink
                    Throw New Business.Invoice.InvalidDataException("WK0058")
                End If
            End If
        Catch ex As Business.Invoice.InvalidDataException
            Throw ex
        End Try
    End Sub

    ''' <summary>
    ''' Applies the same rule as TurningTktExpenseCombination to the BaseUp group, with its own
    ''' message code and month threshold. The arguments (0, 5) fail, and (0, 0) or (12, 5) pass.
    ''' </summary>
    Private Sub TurningBaseUpExpenseCombination(ByVal syoguksnUnitage As Integer, ByVal baseUpksnUnitage As Integer, ByVal customNumber As CustomControl.CustomNumber)
        Try
            If Me.styleInvoice.GetBasicInfo.GetServiceYmm > "202209" Then
                If syoguksnUnitage = 0 AndAlso baseUpksnUnitage <> 0 Then
                    customNumber.BackColor = Color.Pink
                    Throw New Business.Invoice.InvalidDataException("WK0084")
                End If
            End If
        Catch ex As Business.Invoice.InvalidDataException
            Throw ex
        End Try
    End Sub

#End Region

    ''' <summary>
    ''' Copies the base group's four fields into detailInfoList(i) and defaultDetailInfoList(i), so
    ''' both objects hold the same numbers afterwards. An empty field is stored as 0. Only
    ''' detailInfo is tested for Nothing, so defaultDetailInfo must exist whenever detailInfo does.
    ''' </summary>
    Private Sub SetInputSyoguDataToTO1(ByVal i As Integer)
        Dim totalInfo As Business.Invoice.TO.TotalInfo = DirectCast(Me.totalInfoList(i), Business.Invoice.TO.TotalInfo)
        Dim detailInfo As Business.Invoice.TO.DetailInfo = DirectCast(Me.detailInfoList(i), Business.Invoice.TO.DetailInfo)
        Dim defaultDetailInfo As Business.Invoice.TO.DetailInfo = DirectCast(Me.defaultDetailInfoList(i), Business.Invoice.TO.DetailInfo)

        If IsNothing(detailInfo) = False Then
            'サービス単位数
            If String.IsNullOrEmpty(Me.inm_Hoken_KasanTani.Text) = True Then
                detailInfo.SetServiceUnitage(0)
                defaultDetailInfo.SetServiceUnitage(0)
            Else
                detailInfo.SetServiceUnitage(Convert.ToInt32(Me.inm_Hoken_KasanTani.Value))
                defaultDetailInfo.SetServiceUnitage(Convert.ToInt32(Me.inm_Hoken_KasanTani.Value))
            End If

            '公費1
            If String.IsNullOrEmpty(Me.inm_Kouhi1_KasanTani.Text) = True Then
                ' The public-expense slot is chosen by casting the PublicExpenseNoValue member to
                ' Short. The same cast selects the slot for both the write and the later reads in
                ' the Update methods.
                detailInfo.SetPublicExpenseServiceUnitage(0, CType(Business.Invoice.PublicExpenseNoValue.PublicExpense1, Short))
                defaultDetailInfo.SetPublicExpenseServiceUnitage(0, CType(Business.Invoice.PublicExpenseNoValue.PublicExpense1, Short))
            Else
                detailInfo.SetPublicExpenseServiceUnitage(Convert.ToInt32(Me.inm_Kouhi1_KasanTani.Value), CType(Business.Invoice.PublicExpenseNoValue.PublicExpense1, Short))
                defaultDetailInfo.SetPublicExpenseServiceUnitage(Convert.ToInt32(Me.inm_Kouhi1_KasanTani.Value), CType(Business.Invoice.PublicExpenseNoValue.PublicExpense1, Short))
            End If

            '公費2
            If String.IsNullOrEmpty(Me.inm_Kouhi2_KasanTani.Text) = True Then
                detailInfo.SetPublicExpenseServiceUnitage(0, CType(Business.Invoice.PublicExpenseNoValue.PublicExpense2, Short))
                defaultDetailInfo.SetPublicExpenseServiceUnitage(0, CType(Business.Invoice.PublicExpenseNoValue.PublicExpense2, Short))
            Else
                detailInfo.SetPublicExpenseServiceUnitage(Convert.ToInt32(Me.inm_Kouhi2_KasanTani.Value), CType(Business.Invoice.PublicExpenseNoValue.PublicExpense2, Short))
                defaultDetailInfo.SetPublicExpenseServiceUnitage(Convert.ToInt32(Me.inm_Kouhi2_KasanTani.Value), CType(Business.Invoice.PublicExpenseNoValue.PublicExpense2, Short))
            End If

            '公費3
            If String.IsNullOrEmpty(Me.inm_Kouhi3_KasanTani.Text) = True Then
                detailInfo.SetPublicExpenseServiceUnitage(0, CType(Business.Invoice.PublicExpenseNoValue.PublicExpense3, Short))
                defaultDetailInfo.SetPublicExpenseServiceUnitage(0, CType(Business.Invoice.PublicExpenseNoValue.PublicExpense3, Short))
            Else
                detailInfo.SetPublicExpenseServiceUnitage(Convert.ToInt32(Me.inm_Kouhi3_KasanTani.Value), CType(Business.Invoice.PublicExpenseNoValue.PublicExpense3, Short))
                defaultDetailInfo.SetPublicExpenseServiceUnitage(Convert.ToInt32(Me.inm_Kouhi3_KasanTani.Value), CType(Business.Invoice.PublicExpenseNoValue.PublicExpense3, Short))
            End If
        End If

    End Sub

    ''' <summary>
    ''' Stores the Tkt group's fields into tktDetailInfoList(i) and defaultTktDetailInfoList(i),
    ''' using the same empty-as-0 rule. It is called from ValidateTktData12 only after all its
    ''' checks have passed.
    ''' </summary>
    Private Sub SetInputTktSyoguDataToTO1(ByVal i As Integer)
        Dim detailInfo As Business.Invoice.TO.DetailInfo = DirectCast(Me.tktDetailInfoList(i), Business.Invoice.TO.DetailInfo)
        Dim defaultDetailInfo As Business.Invoice.TO.DetailInfo = DirectCast(Me.defaultTktDetailInfoList(i), Business.Invoice.TO.DetailInfo)

        If IsNothing(detailInfo) = False Then
            'サービス単位数
            If String.IsNullOrEmpty(Me.inm_Hoken_TktKasanTani.Text) = True Then
                detailInfo.SetServiceUnitage(0)
                defaultDetailInfo.SetServiceUnitage(0)
            Else
                detailInfo.SetServiceUnitage(Convert.ToInt32(Me.inm_Hoken_TktKasanTani.Value))
                defaultDetailInfo.SetServiceUnitage(Convert.ToInt32(Me.inm_Hoken_TktKasanTani.Value))
            End If

            '公費1
            If String.IsNullOrEmpty(Me.inm_Kouhi1_TktKasanTani.Text) = True Then
                detailInfo.SetPublicExpenseServiceUnitage(0, CType(Business.Invoice.PublicExpenseNoValue.PublicExpense1, Short))
                defaultDetailInfo.SetPublicExpenseServiceUnitage(0, CType(Business.Invoice.PublicExpenseNoValue.PublicExpense1, Short))
            Else
                detailInfo.SetPublicExpenseServiceUnitage(Convert.ToInt32(Me.inm_Kouhi1_TktKasanTani.Value), CType(Business.Invoice.PublicExpenseNoValue.PublicExpense1, Short))
                defaultDetailInfo.SetPublicExpenseServiceUnitage(Convert.ToInt32(Me.inm_Kouhi1_TktKasanTani.Value), CType(Business.Invoice.PublicExpenseNoValue.PublicExpense1, Short))
            End If

            '公費2
            If String.IsNullOrEmpty(Me.inm_Kouhi2_TktKasanTani.Text) = True Then
                detailInfo.SetPublicExpenseServiceUnitage(0, CType(Business.Invoice.PublicExpenseNoValue.PublicExpense2, Short))
                defaultDetailInfo.SetPublicExpenseServiceUnitage(0, CType(Business.Invoice.PublicExpenseNoValue.PublicExpense2, Short))
            Else
                detailInfo.SetPublicExpenseServiceUnitage(Convert.ToInt32(Me.inm_Kouhi2_TktKasanTani.Value), CType(Business.Invoice.PublicExpenseNoValue.PublicExpense2, Short))
                defaultDetailInfo.SetPublicExpenseServiceUnitage(Convert.ToInt32(Me.inm_Kouhi2_TktKasanTani.Value), CType(Business.Invoice.PublicExpenseNoValue.PublicExpense2, Short))
            End If

            '公費3
            If String.IsNullOrEmpty(Me.inm_Kouhi3_TktKasanTani.Text) = True Then
                detailInfo.SetPublicExpenseServiceUnitage(0, CType(Business.Invoice.PublicExpenseNoValue.PublicExpense3, Short))
                defaultDetailInfo.SetPublicExpenseServiceUnitage(0, CType(Business.Invoice.PublicExpenseNoValue.PublicExpense3, Short))
            Else
                detailInfo.SetPublicExpenseServiceUnitage(Convert.ToInt32(Me.inm_Kouhi3_TktKasanTani.Value), CType(Business.Invoice.PublicExpenseNoValue.PublicExpense3, Short))
                defaultDetailInfo.SetPublicExpenseServiceUnitage(Convert.ToInt32(Me.inm_Kouhi3_TktKasanTani.Value), CType(Business.Invoice.PublicExpenseNoValue.PublicExpense3, Short))
            End If
        End If
    End Sub

    ''' <summary>
    ''' Stores the BaseUp group's fields into baseUpDetailInfoList(i) and
    ''' defaultbaseUpDetailInfoList(i), using the same empty-as-0 rule. It is called from
    ''' ValidateBaseUpData12 after all its checks have passed.
    ''' </summary>
    Private Sub SetInputBaseUpDataToTO1(ByVal i As Integer)
        Dim baseUpDetailInfo As Business.Invoice.TO.DetailInfo = DirectCast(Me.baseUpDetailInfoList(i), Business.Invoice.TO.DetailInfo)
        Dim defaultDetailInfo As Business.Invoice.TO.DetailInfo = DirectCast(Me.defaultbaseUpDetailInfoList(i), Business.Invoice.TO.DetailInfo)

        If IsNothing(baseUpDetailInfo) = False Then
            'サービス単位数
            If String.IsNullOrEmpty(Me.inm_Hoken_BaseKasanTani.Text) = True Then
                baseUpDetailInfo.SetServiceUnitage(0)
                defaultDetailInfo.SetServiceUnitage(0)
            Else
                baseUpDetailInfo.SetServiceUnitage(Convert.ToInt32(Me.inm_Hoken_BaseKasanTani.Value))
                defaultDetailInfo.SetServiceUnitage(Convert.ToInt32(Me.inm_Hoken_BaseKasanTani.Value))
            End If

            '公費1
            If String.IsNullOrEmpty(Me.inm_Kouhi1_BaseKasanTani.Text) = True Then
                baseUpDetailInfo.SetPublicExpenseServiceUnitage(0, CType(Business.Invoice.PublicExpenseNoValue.PublicExpense1, Short))
                defaultDetailInfo.SetPublicExpenseServiceUnitage(0, CType(Business.Invoice.PublicExpenseNoValue.PublicExpense1, Short))
            Else
                baseUpDetailInfo.SetPublicExpenseServiceUnitage(Convert.ToInt32(Me.inm_Kouhi1_BaseKasanTani.Value), CType(Business.Invoice.PublicExpenseNoValue.PublicExpense1, Short))
                defaultDetailInfo.SetPublicExpenseServiceUnitage(Convert.ToInt32(Me.inm_Kouhi1_BaseKasanTani.Value), CType(Business.Invoice.PublicExpenseNoValue.PublicExpense1, Short))
            End If

            '公費2
            If String.IsNullOrEmpty(Me.inm_Kouhi2_BaseKasanTani.Text) = True Then
                baseUpDetailInfo.SetPublicExpenseServiceUnitage(0, CType(Business.Invoice.PublicExpenseNoValue.PublicExpense2, Short))
                defaultDetailInfo.SetPublicExpenseServiceUnitage(0, CType(Business.Invoice.PublicExpenseNoValue.PublicExpense2, Short))
            Else
                baseUpDetailInfo.SetPublicExpenseServiceUnitage(Convert.ToInt32(Me.inm_Kouhi2_BaseKasanTani.Value), CType(Business.Invoice.PublicExpenseNoValue.PublicExpense2, Short))
                defaultDetailInfo.SetPublicExpenseServiceUnitage(Convert.ToInt32(Me.inm_Kouhi2_BaseKasanTani.Value), CType(Business.Invoice.PublicExpenseNoValue.PublicExpense2, Short))
            End If

            '公費3
            If String.IsNullOrEmpty(Me.inm_Kouhi3_BaseKasanTani.Text) = True Then
                baseUpDetailInfo.SetPublicExpenseServiceUnitage(0, CType(Business.Invoice.PublicExpenseNoValue.PublicExpense3, Short))
                defaultDetailInfo.SetPublicExpenseServiceUnitage(0, CType(Business.Invoice.PublicExpenseNoValue.PublicExpense3, Short))
            Else
                baseUpDetailInfo.SetPublicExpenseServiceUnitage(Convert.ToInt32(Me.inm_Kouhi3_BaseKasanTani.Value), CType(Business.Invoice.PublicExpenseNoValue.PublicExpense3, Short))
                defaultDetailInfo.SetPublicExpenseServiceUnitage(Convert.ToInt32(Me.inm_Kouhi3_BaseKasanTani.Value), CType(Business.Invoice.PublicExpenseNoValue.PublicExpense3, Short))
            End If
        End If
    End Sub

    ''' <summary>
    ''' 取引量計算1.（訪問系訪問看護療養費、訪問系看護職員訪問）
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub TradingVolumeForSyoguksn()
        ' The style invoice is cast to OptionStyleInvoice for the recalculation. Any exception,
        ' including a failed cast, is swallowed, and the list is still reloaded afterwards.
        Try
            DirectCast(styleInvoice, Business.Invoice.OptionStyleInvoice).CalcSyoguksn(totalInfoList)
        Catch ex As Exception
            'エラーメッセージは表示しない。
        End Try

        ' Replaces the field with the style invoice's current list, so every later read in this
        ' control sees the recalculated rows.
        detailInfoList = styleInvoice.GetDetailInfoListForSyoguksn()
        ' Needs a selected row. A SelectedIndex of -1 is not a valid list index.
        Dim indexSelected As Integer = Me.icmb_Code.SelectedIndex
        ' The selected row's fresh detail object is passed on for the combination step.
        Dim detailInfoNew As Business.Invoice.TO.DetailInfo = DirectCast(Me.detailInfoList(indexSelected), Business.Invoice.TO.DetailInfo)
        '合算処理
        TurningExpenseCombination(detailInfoNew)
    End Sub

    ''' <summary>
    ''' 取引量計算1.1（訪問系訪問看護療養費、訪問系看護職員訪問）特定加算
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub TradingVolumeForTktSyoguksn()
        ' Works like TradingVolumeForSyoguksn, but recalculates and reloads the Tkt list.
        Try
            DirectCast(styleInvoice, Business.Invoice.OptionStyleInvoice).CalcTktSyoguksn(totalInfoList)
        Catch ex As Exception
            'エラーメッセージは表示しない。
        End Try

        ' Reassigns tktDetailInfoList, so the Tkt validators and the Update method work on the
        ' recalculated rows.
        tktDetailInfoList = styleInvoice.GetDetailInfoListForTokuteiSyoguksn()
        Dim indexSelected As Integer = Me.icmb_Code.SelectedIndex
        Dim detailInfoNew As Business.Invoice.TO.DetailInfo = DirectCast(Me.tktDetailInfoList(indexSelected), Business.Invoice.TO.DetailInfo)
        '合算処理
        TurningExpenseCombination(detailInfoNew)
    End Sub

    ''' <summary>
    ''' Works like TradingVolumeForSyoguksn for the BaseUp group, with failures swallowed, then
    ''' reloads baseUpDetailInfoList and uses the selected row.
    ''' </summary>
    Private Sub TradingVolumeForBaseUpksn()
        Try
            DirectCast(styleInvoice, Business.Invoice.OptionStyleInvoice).CalcBaseUpksn(totalInfoList)
        Catch ex As Exception
            'エラーメッセージは表示しない。
        End Try

        baseUpDetailInfoList = styleInvoice.GetDetailInfoListForBaseUpksn()
        Dim indexSelected As Integer = Me.icmb_Code.SelectedIndex
        Dim detailInfoNew As Business.Invoice.TO.DetailInfo = DirectCast(Me.baseUpDetailInfoList(indexSelected), Business.Invoice.TO.DetailInfo)
        '合算処理
        TurningExpenseCombination(detailInfoNew)
    End Sub

    ''' <summary>
    ''' Returns the control to Open mode unless it is in Reference mode, then repaints. SetData runs
    ''' only when the selected row has a base detail, and the labels are recoloured in every case.
    ''' If flgNext is set, SetData takes its early-return path instead of reloading.
    ''' </summary>
    Private Sub ScreenRefresh()
        If Me.currentMode <> PageMode.Reference Then
            Me.currentMode = PageMode.Open
        End If
        ' Uses the base detail list only. A row that has only Tkt or BaseUp details is not
        ' reloaded here.
        If IsNothing(DirectCast(detailInfoList(Me.icmb_Code.SelectedIndex), Business.Invoice.TO.DetailInfo)) = False Then
            Me.SetData(Me.styleInvoice, CShort(maxPage))
        End If
        SetLabelColor()
    End Sub

#Region "サービス単位数更新・保持データ更新"

    ''' <summary>
    ''' 品目追加または削除の際にTotalInfo(Tagに当月限度額管理対象外額を保持)を更新
    ''' </summary>
    ''' <param name="addition">加算・減算フラグ</param>
    ''' <remarks></remarks> 
    Private Sub UpdateTotalInfoForSyoguksn(Optional ByVal addition As Boolean = True)
        ' Rows of the detail list and the total list are matched by index. The add branch adds the
        ' row's units to the total and to each public payer sum, and the other branch takes them
        ' off. With total 1,000 and detail 120, the total becomes 1,120 and a subtract returns it
        ' to 1,000. The amount outside limit management is raised and lowered the same way.
        Dim index As Integer = 0
        ' A row whose detail is Nothing is skipped and its total stays unchanged. totalInfoList
        ' must be at least as long as detailInfoList, because both are read at the same index.
        For index = 0 To detailInfoList.Count - 1
            Dim detailInfo As Business.Invoice.TO.DetailInfo = DirectCast(detailInfoList(index), Business.Invoice.TO.DetailInfo)
            If IsNothing(detailInfo) = False Then
                Dim totalInfo As Business.Invoice.TO.TotalInfo = DirectCast(totalInfoList(index), Business.Invoice.TO.TotalInfo)
                If addition Then
                    '当月限度額管理対象外額
                    If Me.styleInvoice.ExistsExternalServiceDetail() Then
                        totalInfo.SetUnitsLimitAmountManagementOff(totalInfo.GetUnitsLimitAmountManagementOff + detailInfo.GetServiceUnitage)
                    End If
                    totalInfo.SetTotalUnitage(totalInfo.GetTotalUnitage + detailInfo.GetServiceUnitage) 'サービス単位の集計（全ての枠）
                    totalInfo.SetPublicExpenseUnitPrice(totalInfo.GetPublicExpenseUnitPrice(CType(Business.Invoice.PublicExpenseNoValue.PublicExpense1, Short)) + detailInfo.GetPublicExpenseServiceUnitage(CType(Business.Invoice.PublicExpenseNoValue.PublicExpense1, Short)), CType(Business.Invoice.PublicExpenseNoValue.PublicExpense1, Short))
                    totalInfo.SetPublicExpenseUnitPrice(totalInfo.GetPublicExpenseUnitPrice(CType(Business.Invoice.PublicExpenseNoValue.PublicExpense2, Short)) + detailInfo.GetPublicExpenseServiceUnitage(CType(Business.Invoice.PublicExpenseNoValue.PublicExpense2, Short)), CType(Business.Invoice.PublicExpenseNoValue.PublicExpense2, Short))
                    totalInfo.SetPublicExpenseUnitPrice(totalInfo.GetPublicExpenseUnitPrice(CType(Business.Invoice.PublicExpenseNoValue.PublicExpense3, Short)) + detailInfo.GetPublicExpenseServiceUnitage(CType(Business.Invoice.PublicExpenseNoValue.PublicExpense3, Short)), CType(Business.Invoice.PublicExpenseNoValue.PublicExpense3, Short))
                Else
                    '当月限度額管理対象外額
                    If Me.styleInvoice.ExistsExternalServiceDetail() Then
                        totalInfo.SetUnitsLimitAmountManagementOff(totalInfo.GetUnitsLimitAmountManagementOff - detailInfo.GetServiceUnitage)
                    End If
                    totalInfo.SetTotalUnitage(totalInfo.GetTotalUnitage - detailInfo.GetServiceUnitage) 'サービス単位の集計（全ての枠）
                    totalInfo.SetPublicExpenseUnitPrice(totalInfo.GetPublicExpenseUnitPrice(CType(Business.Invoice.PublicExpenseNoValue.PublicExpense1, Short)) - detailInfo.GetPublicExpenseServiceUnitage(CType(Business.Invoice.PublicExpenseNoValue.PublicExpense1, Short)), CType(Business.Invoice.PublicExpenseNoValue.PublicExpense1, Short))
                    totalInfo.SetPublicExpenseUnitPrice(totalInfo.GetPublicExpenseUnitPrice(CType(Business.Invoice.PublicExpenseNoValue.PublicExpense2, Short)) - detailInfo.GetPublicExpenseServiceUnitage(CType(Business.Invoice.PublicExpenseNoValue.PublicExpense2, Short)), CType(Business.Invoice.PublicExpenseNoValue.PublicExpense2, Short))
                    totalInfo.SetPublicExpenseUnitPrice(totalInfo.GetPublicExpenseUnitPrice(CType(Business.Invoice.PublicExpenseNoValue.PublicExpense3, Short)) - detailInfo.GetPublicExpenseServiceUnitage(CType(Business.Invoice.PublicExpenseNoValue.PublicExpense3, Short)), CType(Business.Invoice.PublicExpenseNoValue.PublicExpense3, Short))

                End If
            End If
        Next
    End Sub

    ''' <summary>
    ''' Adds or subtracts the Tkt rows in the same way. A row is counted only when both the base
    ''' detail and the Tkt detail exist at that index, so a Tkt detail without a base detail adds
    ''' nothing. The loop is bounded by the Tkt list, and detailInfoList and totalInfoList are read
    ''' at the same indexes.
    ''' </summary>
    Private Sub UpdateTotalInfoForTktSyoguksn(Optional ByVal addition As Boolean = True)
        Dim index As Integer = 0
        For index = 0 To tktDetailInfoList.Count - 1
            Dim detailInfo As Business.Invoice.TO.DetailInfo = DirectCast(detailInfoList(index), Business.Invoice.TO.DetailInfo)
            Dim tktDetailInfo As Business.Invoice.TO.DetailInfo = DirectCast(tktDetailInfoList(index), Business.Invoice.TO.DetailInfo)
            If IsNothing(detailInfo) = False AndAlso IsNothing(tktDetailInfo) = False Then
                Dim totalInfo As Business.Invoice.TO.TotalInfo = DirectCast(totalInfoList(index), Business.Invoice.TO.TotalInfo)
                If addition Then
                    '当月限度額管理対象外額
                    If Me.styleInvoice.ExistsExternalServiceDetail() Then
                        ' Example: an off-limit amount of 500 with a Tkt detail of 40 becomes 540
                        ' on add and returns to 500 on subtract.
                        totalInfo.SetUnitsLimitAmountManagementOff(totalInfo.GetUnitsLimitAmountManagementOff + tktDetailInfo.GetServiceUnitage)
                    End If
                    totalInfo.SetTotalUnitage(totalInfo.GetTotalUnitage + tktDetailInfo.GetServiceUnitage) 'サービス単位の集計（全ての枠）
                    totalInfo.SetPublicExpenseUnitPrice(totalInfo.GetPublicExpenseUnitPrice(CType(Business.Invoice.PublicExpenseNoValue.PublicExpense1, Short)) + tktDetailInfo.GetPublicExpenseServiceUnitage(CType(Business.Invoice.PublicExpenseNoValue.PublicExpense1, Short)), CType(Business.Invoice.PublicExpenseNoValue.PublicExpense1, Short))
                    totalInfo.SetPublicExpenseUnitPrice(totalInfo.GetPublicExpenseUnitPrice(CType(Business.Invoice.PublicExpenseNoValue.PublicExpense2, Short)) + tktDetailInfo.GetPublicExpenseServiceUnitage(CType(Business.Invoice.PublicExpenseNoValue.PublicExpense2, Short)), CType(Business.Invoice.PublicExpenseNoValue.PublicExpense2, Short))
                    totalInfo.SetPublicExpenseUnitPrice(totalInfo.GetPublicExpenseUnitPrice(CType(Business.Invoice.PublicExpenseNoValue.PublicExpense3, Short)) + tktDetailInfo.GetPublicExpenseServiceUnitage(CType(Business.Invoice.PublicExpenseNoValue.PublicExpense3, Short)), CType(Business.Invoice.PublicExpenseNoValue.PublicExpense3, Short))
                Else
                    '当月限度額管理対象外額
                    If Me.styleInvoice.ExistsExternalServiceDetail() Then
                        totalInfo.SetUnitsLimitAmountManagementOff(totalInfo.GetUnitsLimitAmountManagementOff - tktDetailInfo.GetServiceUnitage)
                    End If
                    totalInfo.SetTotalUnitage(totalInfo.GetTotalUnitage - tktDetailInfo.GetServiceUnitage) 'サービス単位の集計（全ての枠）
                    totalInfo.SetPublicExpenseUnitPrice(totalInfo.GetPublicExpenseUnitPrice(CType(Business.Invoice.PublicExpenseNoValue.PublicExpense1, Short)) - tktDetailInfo.GetPublicExpenseServiceUnitage(CType(Business.Invoice.PublicExpenseNoValue.PublicExpense1, Short)), CType(Business.Invoice.PublicExpenseNoValue.PublicExpense1, Short))
                    totalInfo.SetPublicExpenseUnitPrice(totalInfo.GetPublicExpenseUnitPrice(CType(Business.Invoice.PublicExpenseNoValue.PublicExpense2, Short)) - tktDetailInfo.GetPublicExpenseServiceUnitage(CType(Business.Invoice.PublicExpenseNoValue.PublicExpense2, Short)), CType(Business.Invoice.PublicExpenseNoValue.PublicExpense2, Short))
                    totalInfo.SetPublicExpenseUnitPrice(totalInfo.GetPublicExpenseUnitPrice(CType(Business.Invoice.PublicExpenseNoValue.PublicExpense3, Short)) - tktDetailInfo.GetPublicExpenseServiceUnitage(CType(Business.Invoice.PublicExpenseNoValue.PublicExpense3, Short)), CType(Business.Invoice.PublicExpenseNoValue.PublicExpense3, Short))
                End If
            End If
        Next
    End Sub

    ''' <summary>
    ''' Adds or subtracts the BaseUp rows in the same way. A row is counted only when both the base
    ''' detail and the BaseUp detail exist, and the BaseUp list's count bounds the loop.
    ''' </summary>
    Private Sub UpdateTotalInfoForBaseUpksn(Optional ByVal addition As Boolean = True)
        Dim index As Integer = 0
        For index = 0 To baseUpDetailInfoList.Count - 1
            Dim detailInfo As Business.Invoice.TO.DetailInfo = DirectCast(detailInfoList(index), Business.Invoice.TO.DetailInfo)
            Dim baseUpDetailInfo As Business.Invoice.TO.DetailInfo = DirectCast(baseUpDetailInfoList(index), Business.Invoice.TO.DetailInfo)
            If IsNothing(detailInfo) = False AndAlso IsNothing(baseUpDetailInfo) = False Then
                Dim totalInfo As Business.Invoice.TO.TotalInfo = DirectCast(totalInfoList(index), Business.Invoice.TO.TotalInfo)
                If addition Then
                    '当月限度額管理対象外額
                    If Me.styleInvoice.ExistsExternalServiceDetail() Then
                        ' The off-limit amount moves by the BaseUp units only while an external
                        ' service detail exists.
                        totalInfo.SetUnitsLimitAmountManagementOff(totalInfo.GetUnitsLimitAmountManagementOff + baseUpDetailInfo.GetServiceUnitage)
                    End If
                    totalInfo.SetTotalUnitage(totalInfo.GetTotalUnitage + baseUpDetailInfo.GetServiceUnitage) 'サービス単位の集計（全ての枠）
                    totalInfo.SetPublicExpenseUnitPrice(totalInfo.GetPublicExpenseUnitPrice(CType(Business.Invoice.PublicExpenseNoValue.PublicExpense1, Short)) + baseUpDetailInfo.GetPublicExpenseServiceUnitage(CType(Business.Invoice.PublicExpenseNoValue.PublicExpense1, Short)), CType(Business.Invoice.PublicExpenseNoValue.PublicExpense1, Short))
                    totalInfo.SetPublicExpenseUnitPrice(totalInfo.GetPublicExpenseUnitPrice(CType(Business.Invoice.PublicExpenseNoValue.PublicExpense2, Short)) + baseUpDetailInfo.GetPublicExpenseServiceUnitage(CType(Business.Invoice.PublicExpenseNoValue.PublicExpense2, Short)), CType(Business.Invoice.PublicExpenseNoValue.PublicExpense2, Short))
                    totalInfo.SetPublicExpenseUnitPrice(totalInfo.GetPublicExpenseUnitPrice(CType(Business.Invoice.PublicExpenseNoValue.PublicExpense3, Short)) + baseUpDetailInfo.GetPublicExpenseServiceUnitage(CType(Business.Invoice.PublicExpenseNoValue.PublicExpense3, Short)), CType(Business.Invoice.PublicExpenseNoValue.PublicExpense3, Short))
                Else
                    '当月限度額管理対象外額
                    If Me.styleInvoice.ExistsExternalServiceDetail() Then
                        totalInfo.SetUnitsLimitAmountManagementOff(totalInfo.GetUnitsLimitAmountManagementOff - baseUpDetailInfo.GetServiceUnitage)
                    End If
                    totalInfo.SetTotalUnitage(totalInfo.GetTotalUnitage - baseUpDetailInfo.GetServiceUnitage) 'サービス単位の集計（全ての枠）
                    totalInfo.SetPublicExpenseUnitPrice(totalInfo.GetPublicExpenseUnitPrice(CType(Business.Invoice.PublicExpenseNoValue.PublicExpense1, Short)) - baseUpDetailInfo.GetPublicExpenseServiceUnitage(CType(Business.Invoice.PublicExpenseNoValue.PublicExpense1, Short)), CType(Business.Invoice.PublicExpenseNoValue.PublicExpense1, Short))
                    totalInfo.SetPublicExpenseUnitPrice(totalInfo.GetPublicExpenseUnitPrice(CType(Business.Invoice.PublicExpenseNoValue.PublicExpense2, Short)) - baseUpDetailInfo.GetPublicExpenseServiceUnitage(CType(Business.Invoice.PublicExpenseNoValue.PublicExpense2, Short)), CType(Business.Invoice.PublicExpenseNoValue.PublicExpense2, Short))
                    totalInfo.SetPublicExpenseUnitPrice(totalInfo.GetPublicExpenseUnitPrice(CType(Business.Invoice.PublicExpenseNoValue.PublicExpense3, Short)) - baseUpDetailInfo.GetPublicExpenseServiceUnitage(CType(Business.Invoice.PublicExpenseNoValue.PublicExpense3, Short)), CType(Business.Invoice.PublicExpenseNoValue.PublicExpense3, Short))

                End If
            End If
        Next
    End Sub

#End Region
#Region "IInvoiceDataOperation"
    ''' <summary>
    ''' 画面の表示、再表示時のデータセットメソッド
    ''' </summary>
    ''' <param name="StyleInvoice">画面表示する１スタイルの請求を集約したデータ</param>
    ''' <param name="maxPage">現在表示している最大の画面数</param>
    ''' <remarks></remarks>
    Public Sub SetData(ByRef StyleInvoice As Business.Invoice.IStyleInvoice, ByVal maxPage As Short) Implements IInvoiceDataOperation.SetData

        ' When flgNext is set, the screen is not reloaded. Outside Reference mode, the three
        ' groups' units are subtracted from the totals, flgKinkyuMessage is cleared and the method
        ' returns. Because this happens before the lists are reassigned, the subtraction uses the
        ' lists from the previous load.
        If Me.flgNext Then
            '次の画面項目を表示し、前の画面に戻る場合サービス単位数を集計
            If currentMode <> PageMode.Reference Then
                Me.UpdateTotalInfoForSyoguksn(False)
                Me.UpdateTotalInfoForTktSyoguksn(False)
                Me.UpdateTotalInfoForBaseUpksn(False)
            End If
            Me.flgKinkyuMessage = False
            Return
        End If

        ' Kept in fields so the validation, TradingVolume and check methods can read the same
        ' invoice and page count later.
        Me.styleInvoice = StyleInvoice
        Me.maxPage = maxPage
        Me.ctrl_ScreenSwitchControl.lab_gamenInfoVisible = False

        ' 前処理
        If flgScreenInitialize.Count = 0 Then
            ' An empty flgScreenInitialize means no row has been set up yet, so the remembered
            ' selection goes back to row 0.
            lastSelectedIndex = 0
        End If
        ' The external-limit text is cleared on every load and then rebuilt by the Kasanset calls
        ' below.
        gaibuKyufuLimit = String.Empty

        ' Reference mode reads the totals the style invoice already holds. Edit mode creates fresh
        ' totals only on the first load and reuses the held totals afterwards, so totals built up
        ' earlier are not replaced by new ones.
        If currentMode = PageMode.Reference Then
            totalInfoList = StyleInvoice.GetTotalInfoList()
            detailInfoList = StyleInvoice.GetDetailInfoListForSyoguksn
            tktDetailInfoList = StyleInvoice.GetDetailInfoListForTokuteiSyoguksn
            baseUpDetailInfoList = StyleInvoice.GetDetailInfoListForBaseUpksn

        Else
            If flgScreenInitialize.Count = 0 Then
                totalInfoList = StyleInvoice.CreateTotalInfo
            Else
                totalInfoList = StyleInvoice.GetTotalInfoList()
            End If
            detailInfoList = StyleInvoice.GetDetailInfoListForSyoguksn()
            tktDetailInfoList = StyleInvoice.GetDetailInfoListForTokuteiSyoguksn()
            baseUpDetailInfoList = StyleInvoice.GetDetailInfoListForBaseUpksn()
        End If

        ' 前処理
        If flgScreenInitialize.Count = 0 Then
            ' 初期化フラグの作成
            Dim index As Integer = 0
            ' Creates one flag per total row, all True. Each row's flag is cleared at the end of
            ' SetData once that row has been shown, so only rows never shown keep True.
            For index = 0 To totalInfoList.Count - 1
                flgScreenInitialize.Add(True)
            Next
        End If

        ' 取引処理済みのフラグを作成
        ReDim tableProcessTotal(totalInfoList.Count - 1)
        ' Every call resets each row's process to 0. flgTerminate is True for every row in
        ' Reference mode and False otherwise.
        Dim i As Integer = 0
        For i = 0 To totalInfoList.Count - 1
            tableProcessTotal(i).process = 0
            If currentMode = PageMode.Reference Then
                tableProcessTotal(i).flgTerminate = True
            Else
                tableProcessTotal(i).flgTerminate = False
            End If
        Next

        ' 外部給付の文言をセットする
        KouhiKasanset()
        ' The labels for the three groups are set before the screen is cleared and filled.
        KouhiTktKasanset()
        KouhiBaseUpKasanset()

        ' 画面をクリア
        ClearDisplayData()

        ' 初期値をセット
        SetInitialControl()

        ' 請求値をセット
        SetDataToControl3(Me.icmb_Code.SelectedIndex)
        ' Fill order per group: invoice values first, then master values, for the base, Tkt and
        ' BaseUp groups in turn. The actual values follow after all three groups.
        SetSyoguksnMaster(Me.icmb_Code.SelectedIndex)
        SetTktDataToControl3(Me.icmb_Code.SelectedIndex)
        SetTktSyoguksnMaster(Me.icmb_Code.SelectedIndex)
        SetBaseUpDataToControl3(Me.icmb_Code.SelectedIndex)
        SetBaseUpksnMaster(Me.icmb_Code.SelectedIndex)


        ' 実績値をセット
        SetDataToControl1(Me.icmb_Code.SelectedIndex)

        ' Enables or disables the input controls for the selected row after every value is in
        ' place.
        SetControlsEnableValue(0, Me.icmb_Code.SelectedIndex)

        ' 改ページ
        ctrl_ScreenSwitchControl.CurrentMode = currentMode
        ctrl_ScreenSwitchControl.MaxPage = maxPage
        ctrl_ScreenSwitchControl.StyleNo = StyleInvoice.GetBasicInfo.GetStyleNo
        ' The end button is enabled according to EndedAutoCalc.
        ctrl_ScreenSwitchControl.btn_EndEnabled = EndedAutoCalc()

        ' The second set of values is shown only in Reference mode.
        If currentMode = PageMode.Reference Then
            SetDataToControl2(Me.icmb_Code.SelectedIndex)
        End If

        ' 入力欄にフォーカスを設定する
        SetFocasInputArea()

        'サービス単位と単価設定時の変更があったら再計算
        CheckSyoguksnService()

        ' 初期化フラグの更新
        flgScreenInitialize(Me.icmb_Code.SelectedIndex) = False

        ' ラベルに色を着けます
        SetLabelColor()
    End Sub
#End Region
#Region "チェック用メソッド"
    ''' <summary>
    ''' Looks up the office's service record for the selected row's service kind code and the
    ''' invoice's service month, and returns its IsSyogukaizen flag. totalInfoList must already be
    ''' loaded and a row must be selected.
    ''' </summary>
    Private Function IsOfficeSyoguksn() As Boolean
        Dim km As Business.Invoice.TO.BasicInfo = Me.styleInvoice.GetBasicInfo
        Dim totalInfo As Business.Invoice.TO.TotalInfo = DirectCast(totalInfoList(Me.icmb_Code.SelectedIndex), Business.Invoice.TO.TotalInfo)
        Return km.GetOffice.GetOfficeService(totalInfo.GetServiceKindCode, km.GetServiceYmm).IsSyogukaizen
    End Function

#End Region
#Region "イベント"

    ''' <summary>
    ''' Keeps flgKinkyuMessage equal to the control's visibility. The early-return path in SetData
    ''' also sets it to False.
    ''' </summary>
    Private Sub ScreenControl_VisibleChanged(sender As Object, e As EventArgs) Handles Me.VisibleChanged
        ' 表示状態を保持する
        flgKinkyuMessage = Me.Visible
    End Sub

#End Region
End Class
End Namespace
