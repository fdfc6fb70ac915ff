' Computes and checks care-service unit counts for the row shown in this user control, and
' repaints input cells to flag rule violations. For a row index, the entries held in the three
' slots (1 to 3) of detailInfoList, tktDetailInfoList and baseUpDetailInfoList are summed into one
' aggregate DetailInfo per category, covering normal, short-term and base-up. The three aggregates
' are handed to StyleInvoice, and totalInfoList is then reloaded from it. The combination checks
' call StyleInvoice.CheckPublicExpenseCombination and react to the exception it throws, either by
' painting the offending cells pink or by reducing the reported public-expense amount. The
' Set…Master methods copy one row per slot from StyleInvoice into the master lists.
Option Explicit On

Imports Business.Invoice.TO

Namespace UI.Invoice
Partial Public Class SyukeiShisetsuControl
    Inherits System.Windows.Forms.UserControl

#Region "Filed"

    'Observable
    '処理Class
    'Pageモード


    '総括Info
    '介護サービス実施記録Info
    '介護サービスマスター


    '短期
    '短期Info
    '短期マスター


    '割増
    '割増Info
    '割増マスター

#End Region

#Region "Structure"
    ''' <summary>
    ''' Holds a Short step value and a termination flag as a single value-type pair.
    ''' </summary>
    Structure ProcessTotal
        Public process As Short
        Public flgTerminate As Boolean
    End Structure
#End Region


#Region "PublicVoid_CalcTotalInfo(AllServiceKind対応)"
#Region "CalcTotalInfo"
    ''' <summary>
    ''' 総括情報を計算する
    ''' </summary>
    Private Sub CalcTotalInfo(ByVal i As Integer)
        '総括Info
        Dim totalInfo As TotalInfo

        '総括Info(計算用)
        Dim syoguksn As DetailInfo
        'サービス単位数(計算用)
        Dim syoguksnUnitage As Long = 0
        '短期
        '総括Info(計算用)
        Dim tktSyoguksn As DetailInfo

        '割増
        '総括Info(計算用)
        Dim baseUpSyoguksn As DetailInfo
        'サービス単位数(計算用)
        Dim baseUpksnUnitage As Long = 0

        '総括Info取得
        totalInfo = CType(totalInfoList(i), TotalInfo)
        ' CalcTotalInfo(i) builds three aggregates for row i, one each for the normal, short-term
        ' and base-up categories, and passes them to StyleInvoice.CalcTotalInfo. Each aggregate is
        ' a new DetailInfo, so nothing from an earlier call is carried over. Its total service
        ' unitage and each public-expense unitage are the sum of the non-Nothing entries at index
        ' i in slots 1 to 3 of the matching list. Row i must be a valid index in all nine lists
        ' read below, or the indexing fails before any sum is taken.
        syoguksn = New DetailInfo

        'サービス単位数
        syoguksnUnitage = 0

        'タイトル部
        'サービス内容
        '当月
        Dim syoguksnInfo As DetailInfo = CType(Me.detailInfoList(1)(i), DetailInfo)
        ' Slots 2 and 3 are read with the same row index as slot 1, so the lists are expected to
        ' be aligned row by row.
        Dim syoguksnInfoYearOld As DetailInfo = CType(Me.detailInfoList(2)(i), DetailInfo)
        Dim syoguksnInfoYearNew As DetailInfo = CType(Me.detailInfoList(3)(i), DetailInfo)
        '短期項目を追加

        tktSyoguksn = New DetailInfo

        'タイトル部
        'サービス内容
        '当月
        Dim tktSyoguksnInfo As DetailInfo = CType(Me.tktDetailInfoList(1)(i), DetailInfo)
        ' These short-term entries are only counted when the normal entry of the same slot exists,
        ' as the gated sums further down show.
        Dim tktSyoguksnInfoYearOld As DetailInfo = CType(Me.tktDetailInfoList(2)(i), DetailInfo)
        Dim tktSyoguksnInfoYearNew As DetailInfo = CType(Me.tktDetailInfoList(3)(i), DetailInfo)

        '割増項目を追加
        baseUpSyoguksn = New DetailInfo

        ' baseUpksnUnitage is kept separate from syoguksnUnitage but follows the same
        ' reset-then-accumulate pattern.
        baseUpksnUnitage = 0
        'タイトル部
        'サービス内容
        '当月
        Dim baseUpSyoguksnInfo As DetailInfo = CType(Me.baseUpDetailInfoList(1)(i), DetailInfo)
        Dim baseUpSyoguksnInfoYearOld As DetailInfo = CType(Me.baseUpDetailInfoList(2)(i), DetailInfo)
        Dim baseUpSyoguksnInfoYearNew As DetailInfo = CType(Me.baseUpDetailInfoList(3)(i), DetailInfo)

        '当月
        syoguksnUnitage = 0
        ' Sums are built in a Long and narrowed with CInt on store, which raises OverflowException
        ' if a total exceeds the Integer range. Example: slot entries of 100, 50 and Nothing give
        ' 150, because the Nothing slot is skipped and adds nothing.
        If Not IsNothing(syoguksnInfo) Then
            syoguksnUnitage += syoguksnInfo.GetServiceUnitage
        End If
        If Not IsNothing(syoguksnInfoYearOld) Then
            syoguksnUnitage += syoguksnInfoYearOld.GetServiceUnitage
        End If
        If Not IsNothing(syoguksnInfoYearNew) Then
            syoguksnUnitage += syoguksnInfoYearNew.GetServiceUnitage
        End If
        '総括Info(計算用)に用役単位数をセット
        syoguksn.SetServiceUnitage(CInt(syoguksnUnitage))

        ' Public-expense indices run from 1 up to and including DetailInfo.PublicExpenseMaxCount.
        ' The accumulator is reset for each index, so each index gets its own three-slot sum.
        For person As Short = 1 To DetailInfo.PublicExpenseMaxCount
            syoguksnUnitage = 0
            If Not IsNothing(syoguksnInfo) Then
                syoguksnUnitage += syoguksnInfo.GetPublicExpenseServiceUnitage(person)
            End If
            If Not IsNothing(syoguksnInfoYearOld) Then
                syoguksnUnitage += syoguksnInfoYearOld.GetPublicExpenseServiceUnitage(person)
            End If
            If Not IsNothing(syoguksnInfoYearNew) Then
                syoguksnUnitage += syoguksnInfoYearNew.GetPublicExpenseServiceUnitage(person)
            End If
            '総括Info(計算用)に用役単位数をセット
            syoguksn.SetPublicExpenseServiceUnitage(CInt(syoguksnUnitage), person)
        Next person

        '短期項目を追加
        '短期の計算
        syoguksnUnitage = 0
        ' A short-term value counts for a slot only if that slot's normal entry is also present.
        ' Example: normal entries (100, Nothing, 50) and short-term entries (10, 20, Nothing) give
        ' 10, because slot 2 is dropped for lacking a normal entry and slot 3 has no short-term
        ' entry.
        If Not IsNothing(syoguksnInfo) AndAlso Not IsNothing(tktSyoguksnInfo) Then
            syoguksnUnitage += tktSyoguksnInfo.GetServiceUnitage
        End If
        '前年
        If Not IsNothing(syoguksnInfoYearOld) AndAlso Not IsNothing(tktSyoguksnInfoYearOld) Then
            syoguksnUnitage += tktSyoguksnInfoYearOld.GetServiceUnitage
        End If
        '翌年
        If Not IsNothing(syoguksnInfoYearNew) AndAlso Not IsNothing(tktSyoguksnInfoYearNew) Then
            syoguksnUnitage += tktSyoguksnInfoYearNew.GetServiceUnitage
        End If
        '総括Info(計算用)に短期単位数をセット
        tktSyoguksn.SetServiceUnitage(CInt(syoguksnUnitage))

        ' The same gating applies per public-expense index, so the short-term public-expense
        ' totals stay consistent with the short-term service total above.
        For person As Short = 1 To DetailInfo.PublicExpenseMaxCount
            syoguksnUnitage = 0
            '当月
            If Not IsNothing(syoguksnInfo) AndAlso Not IsNothing(tktSyoguksnInfo) Then
                syoguksnUnitage += tktSyoguksnInfo.GetPublicExpenseServiceUnitage(person)
            End If
            '前年
            If Not IsNothing(syoguksnInfoYearOld) AndAlso Not IsNothing(tktSyoguksnInfoYearOld) Then
                syoguksnUnitage += tktSyoguksnInfoYearOld.GetPublicExpenseServiceUnitage(person)
            End If
            '翌年
            If Not IsNothing(syoguksnInfoYearNew) AndAlso Not IsNothing(tktSyoguksnInfoYearNew) Then
                syoguksnUnitage += tktSyoguksnInfoYearNew.GetPublicExpenseServiceUnitage(person)
            End If

            '総括Info(計算用)に短期単位数をセット
            tktSyoguksn.SetPublicExpenseServiceUnitage(CInt(syoguksnUnitage), person)
        Next person

        '割増
        '当月
        baseUpksnUnitage = 0
        ' Base-up sums use the same rule as short-term: a slot's base-up value is ignored unless
        ' that slot's normal entry exists.
        If Not IsNothing(syoguksnInfo) AndAlso Not IsNothing(baseUpSyoguksnInfo) Then
            baseUpksnUnitage += baseUpSyoguksnInfo.GetServiceUnitage
        End If
        If Not IsNothing(syoguksnInfoYearOld) AndAlso Not IsNothing(baseUpSyoguksnInfoYearOld) Then
            baseUpksnUnitage += baseUpSyoguksnInfoYearOld.GetServiceUnitage
        End If
        If Not IsNothing(syoguksnInfoYearNew) AndAlso Not IsNothing(baseUpSyoguksnInfoYearNew) Then
            baseUpksnUnitage += baseUpSyoguksnInfoYearNew.GetServiceUnitage
        End If
        '総括Info(計算用)に用役単位数をセット
        baseUpSyoguksn.SetServiceUnitage(CInt(baseUpksnUnitage))

        ' The base-up accumulator is reset before each public-expense index, so the per-index sums
        ' do not leak into one another.
        For person As Short = 1 To DetailInfo.PublicExpenseMaxCount
            baseUpksnUnitage = 0
            '当月
            If Not IsNothing(syoguksnInfo) AndAlso Not IsNothing(baseUpSyoguksnInfo) Then
                baseUpksnUnitage += baseUpSyoguksnInfo.GetPublicExpenseServiceUnitage(person)
            End If
            '前年
            If Not IsNothing(syoguksnInfoYearOld) AndAlso Not IsNothing(baseUpSyoguksnInfoYearOld) Then
                baseUpksnUnitage += baseUpSyoguksnInfoYearOld.GetPublicExpenseServiceUnitage(person)
            End If
            '翌年
            If Not IsNothing(syoguksnInfoYearNew) AndAlso Not IsNothing(baseUpSyoguksnInfoYearNew) Then
                baseUpksnUnitage += baseUpSyoguksnInfoYearNew.GetPublicExpenseServiceUnitage(person)
            End If
            '総括Info(計算用)に用役単位数をセット
            baseUpSyoguksn.SetPublicExpenseServiceUnitage(CInt(baseUpksnUnitage), person)
        Next person

        ' The argument order is the base total, then the three aggregates (normal, short-term,
        ' base-up). After this call the control's totalInfoList is replaced with the list
        ' StyleInvoice returns, so callers read totals from that refreshed list, not from the
        ' local totalInfo.
        totalInfo = StyleInvoice.CalcTotalInfo(totalInfo, syoguksn, tktSyoguksn, baseUpSyoguksn)

        '総括Infoを再セット
        totalInfoList = StyleInvoice.GetTotalInfoList()

    End Sub

#End Region

#End Region


    ''' <summary>
    ''' 共同生活介護費同一人情報項目の組み合わせチェック
    ''' </summary>
    Private Sub CheckPublicExpenseCombination()

        'コンボボックスで選択されているセル行
        Dim selectIndex As Integer = CType(icmb_Code, ComboBox).SelectedIndex

        ' CheckPublicExpenseCombination validates the row selected in icmb_Code. Slots 1 to 3 are
        ' summed for the service unitage and for public-expense indices 1 to 3, and
        ' StyleInvoice.CheckPublicExpenseCombination judges the result by either returning or
        ' throwing. On success the cells of present slots turn white. On failure the cells for the
        ' reported public-expense index turn pink and the exception is rethrown to the caller.
        Dim detailInfo1 As DetailInfo = CType(Me.detailInfoList(1)(selectIndex), DetailInfo)
        Dim detailInfo2 As DetailInfo = CType(Me.detailInfoList(2)(selectIndex), DetailInfo)
        Dim detailInfo3 As DetailInfo = CType(Me.detailInfoList(3)(selectIndex), DetailInfo)
        Dim syoguksn As New DetailInfo
        Dim syoguksnUnitage As Long = 0

        ' Everything inside Try, including the StyleInvoice call, routes its exceptions to the
        ' colouring handler below.
        Try

            ' When all three slots are empty there is nothing to validate, so the method returns
            ' before any cell colour changes.
            If IsNothing(detailInfo1) And IsNothing(detailInfo2) And IsNothing(detailInfo3) Then
                Exit Sub
            End If

            '用役単位数
            syoguksnUnitage = 0
            '厚労省加算項目の組合せチェックの為、該当利用者の『用役単位数』を積上げて確認する。
            If Not IsNothing(detailInfo1) Then
                ' Only the indices 1 to 3 are summed here, matching the three public-expense
                ' arguments passed to the check.
                syoguksnUnitage += detailInfo1.GetServiceUnitage
            End If
            If Not IsNothing(detailInfo2) Then
                syoguksnUnitage += detailInfo2.GetServiceUnitage
            End If
            If Not IsNothing(detailInfo3) Then
                syoguksnUnitage += detailInfo3.GetServiceUnitage
            End If
            syoguksn.SetServiceUnitage(CInt(syoguksnUnitage))

            syoguksnUnitage = 0
            '厚労省加算項目の組合せチェックの為、該当利用者の『厚労省加算項目』を積上げて確認する。[厚労省加算Ⅰ]
            If Not IsNothing(detailInfo1) Then
                ' Each of the three blocks resets the accumulator first, so index 1, 2 and 3 each
                ' receive only their own three-slot total.
                syoguksnUnitage += detailInfo1.GetPublicExpenseServiceUnitage(CShort(1))
            End If
            If Not IsNothing(detailInfo2) Then
                syoguksnUnitage += detailInfo2.GetPublicExpenseServiceUnitage(CShort(1))
            End If
            If Not IsNothing(detailInfo3) Then
                syoguksnUnitage += detailInfo3.GetPublicExpenseServiceUnitage(CShort(1))
            End If
            syoguksn.SetPublicExpenseServiceUnitage(CInt(syoguksnUnitage), CShort(1))

            syoguksnUnitage = 0
            '厚労省加算項目の組合せチェックの為、該当利用者の『厚労省加算項目』を積上げて確認する。[厚労省加算Ⅱ]
            If Not IsNothing(detailInfo1) Then
                syoguksnUnitage += detailInfo1.GetPublicExpenseServiceUnitage(CShort(2))
            End If
            If Not IsNothing(detailInfo2) Then
                syoguksnUnitage += detailInfo2.GetPublicExpenseServiceUnitage(CShort(2))
            End If
            If Not IsNothing(detailInfo3) Then
                syoguksnUnitage += detailInfo3.GetPublicExpenseServiceUnitage(CShort(2))
            End If
            syoguksn.SetPublicExpenseServiceUnitage(CInt(syoguksnUnitage), CShort(2))

            syoguksnUnitage = 0
            '厚労省加算項目の組合せチェックの為、該当利用者の『厚労省加算項目』を積上げて確認する。[厚労省加算Ⅲ]
            If Not IsNothing(detailInfo1) Then
                syoguksnUnitage += detailInfo1.GetPublicExpenseServiceUnitage(CShort(3))
            End If
            If Not IsNothing(detailInfo2) Then
                syoguksnUnitage += detailInfo2.GetPublicExpenseServiceUnitage(CShort(3))
            End If
            If Not IsNothing(detailInfo3) Then
                syoguksnUnitage += detailInfo3.GetPublicExpenseServiceUnitage(CShort(3))
            End If
            syoguksn.SetPublicExpenseServiceUnitage(CInt(syoguksnUnitage), CShort(3))

            Dim basicInfo As BasicInfo = StyleInvoice.GetBasicInfo
            ' The check signals a bad combination by throwing, not through a return value. The
            ' trailing CShort(4) is passed through unchanged.
            StyleInvoice.CheckPublicExpenseCombination(basicInfo, CType(syoguksn.GetServiceUnitage, Long) _
                                                       , syoguksn.GetPublicExpenseServiceUnitage(CShort(1)) _
                                                       , syoguksn.GetPublicExpenseServiceUnitage(CShort(2)) _
                                                       , syoguksn.GetPublicExpenseServiceUnitage(CShort(3)) _
                                                       , CShort(4))
            '******************************
            'OK… 整合性がとれた。
            '******************************
            '背景色を白に切り替える。
            If Not IsNothing(detailInfo1) Then
                ' Only cells whose slot has an entry are reset to white, so cells of empty slots
                ' keep whatever colour they had.
                inm_Kouhi1_KasanTani_m1.BackColor = Color.White
            End If
            If Not IsNothing(detailInfo2) Then
                inm_Kouhi1_KasanTani_m2.BackColor = Color.White
            End If
            If Not IsNothing(detailInfo3) Then
                inm_Kouhi1_KasanTani_m3.BackColor = Color.White
            End If
            If Not IsNothing(detailInfo1) Then
                inm_Kouhi2_KasanTani_m1.BackColor = Color.White
            End If
            If Not IsNothing(detailInfo2) Then
                inm_Kouhi2_KasanTani_m2.BackColor = Color.White
            End If
            If Not IsNothing(detailInfo3) Then
                inm_Kouhi2_KasanTani_m3.BackColor = Color.White
            End If
            If Not IsNothing(detailInfo1) Then
                inm_Kouhi3_KasanTani_m1.BackColor = Color.White
            End If
            If Not IsNothing(detailInfo2) Then
                inm_Kouhi3_KasanTani_m2.BackColor = Color.White
            End If
            If Not IsNothing(detailInfo3) Then
                inm_Kouhi3_KasanTani_m3.BackColor = Color.White
            End If

        Catch ex As Exception
            ' The handler expects the exception's Data entry under key 1 to be an ArrayList whose
            ' first element is the public-expense index that failed. Example: a value of 2 paints
            ' inm_Kouhi2_KasanTani_m1 to m3 pink, but only for slots that have an entry.
            Select Case CInt(CType(ex.Data(1), ArrayList)(0))
                ' Any other index matches no Case, so no cell is painted, but the exception is
                ' still rethrown below.
                Case 1    '不整合
                    If Not IsNothing(detailInfo1) Then
                        inm_Kouhi1_KasanTani_m1.BackColor = Color.Pink
                    End If
                    If Not IsNothing(detailInfo2) Then
                        inm_Kouhi1_KasanTani_m2.BackColor = Color.Pink
                    End If
                    If Not IsNothing(detailInfo3) Then
                        inm_Kouhi1_KasanTani_m3.BackColor = Color.Pink
                    End If
                Case 2
                    If Not IsNothing(detailInfo1) Then
                        inm_Kouhi2_KasanTani_m1.BackColor = Color.Pink
                    End If
                    If Not IsNothing(detailInfo2) Then
                        inm_Kouhi2_KasanTani_m2.BackColor = Color.Pink
                    End If
                    If Not IsNothing(detailInfo3) Then
                        inm_Kouhi2_KasanTani_m3.BackColor = Color.Pink
                    End If
                Case 3
                    If Not IsNothing(detailInfo1) Then
                        inm_Kouhi3_KasanTani_m1.BackColor = Color.Pink
                    End If
                    If Not IsNothing(detailInfo2) Then
                        inm_Kouhi3_KasanTani_m2.BackColor = Color.Pink
                    End If
                    If Not IsNothing(detailInfo3) Then
                        inm_Kouhi3_KasanTani_m3.BackColor = Color.Pink
                    End If
            End Select

            '例外を再送出
            Throw ex
        End Try
    End Sub

    ''' <summary>
    ''' 厚労省加算項目の組合せチェック
    ''' </summary>
    ''' <param name="syoguksn">[IN/OUT]詳細Info</param>
    Private Sub TurningExpenseCombination(ByRef syoguksn As DetailInfo)

        ' TurningExpenseCombination runs the same combination check on one DetailInfo and corrects
        ' it instead of reporting. When the check throws, the amount the exception carries is
        ' subtracted from the named public-expense index, the change is saved through
        ' StyleInvoice.UpdateDetailInfo, and the exception is swallowed. The corrected values are
        ' not checked again within this call.
        Try
            '******************************
            '厚労省加算項目の組合せチェック
            '******************************
            '詳細Infoがセットされていない場合は、チェック不要
            If IsNothing(syoguksn) Then
                ' A Nothing argument is accepted and leaves everything unchanged.
                Exit Sub
            End If

            Dim basicInfo As BasicInfo = StyleInvoice.GetBasicInfo
            ' These are the same arguments as in CheckPublicExpenseCombination, but taken from a
            ' single DetailInfo, not a sum over three slots.
            StyleInvoice.CheckPublicExpenseCombination(basicInfo, CType(syoguksn.GetServiceUnitage, Long) _
                                                       , syoguksn.GetPublicExpenseServiceUnitage(CShort(1)) _
                                                       , syoguksn.GetPublicExpenseServiceUnitage(CShort(2)) _
                                                       , syoguksn.GetPublicExpenseServiceUnitage(CShort(3)) _
                                                       , CShort(4))

        Catch ex As Exception
            ' The Data entry under key 1 is read as a list: element 0 is the public-expense index
            ' and element 1 is the amount to remove.
            Dim code As Short = CType(CType(ex.Data(1), IList)(0), Short)
            Dim add As Long = CType(CType(ex.Data(1), IList)(1), Long)
            ' Example: index 2 holds 500 and the exception carries (2, 120), so index 2 is set to
            ' 380. The subtraction is done in Long, and CInt overflows only if the result leaves
            ' the Integer range.
            Dim unitage As Long = syoguksn.GetPublicExpenseServiceUnitage(code) - add
            syoguksn.SetPublicExpenseServiceUnitage(CInt(unitage), code)
            ' The reduced object is pushed back to StyleInvoice, so later reads from it see the
            ' corrected amount. syoguksn is ByRef, so the caller's variable still refers to this
            ' same instance.
            StyleInvoice.UpdateDetailInfo(syoguksn)
        End Try

    End Sub

    ''' <summary>
    ''' 厚労省加算項目の組合せチェック
    ''' </summary>
    ''' <param name="syoguksnUnitage">通常単位数</param>
    ''' <param name="tktSyoguksnUnitage">短期単位数</param>
    ''' <param name="customNumber">変更したセル</param>
    Private Sub TurningTktExpenseCombination(ByVal syoguksnUnitage As Integer, ByVal tktSyoguksnUnitage As Integer, ByVal customNumber As CustomControl.CustomNumber)

        ' TurningTktExpenseCombination rejects a short-term value on a row whose normal unitage is
        ' 0, but only for service months after the literal threshold. serviceYmm is compared to
        ' the threshold as a string, which matches month order for equal-length year-month digit
        ' strings.
        Try
            '短期項目を追加
            'サービス提供年月
            Dim serviceYmm As String = StyleInvoice.GetBasicInfo.GetServiceYmm()
            ' Example for a qualifying month: normal 0 and short-term 15 fail; normal 0 and
            ' short-term 0 pass; normal 10 and short-term 15 pass.
            If serviceYmm > "201909" AndAlso syoguksnUnitage = 0 AndAlso tktSyoguksnUnitage <> 0 Then
                '制約項目
                '制約項目20 ２０１９年１０月分以降においては、通常単位数が０単位であるレコードに短期退所の単位設定はできない。
                customNumber.BackColor = Color.Pink
                ' The cell is painted pink before the throw, so it stays pink after the caller
                ' handles the exception.
                Throw New InvalidDataException("WK0058")
            End If

        Catch ex As InvalidDataException
            ' The catch only rethrows InvalidDataException. This method therefore never handles
            ' its own rejection, and the caller must catch it.
            Throw ex
        End Try

    End Sub

    ''' <summary>
    ''' 厚労省加算項目の組合せチェック
    ''' </summary>
    ''' <param name="syoguksnUnitage">通常単位数</param>
    ''' <param name="baseUpksnUnitage">割増単位数</param>
    ''' <param name="customNumber">変更したセル</param>
    Private Sub TurningBaseUpExpenseCombination(ByVal syoguksnUnitage As Integer, ByVal baseUpksnUnitage As Integer, ByVal customNumber As CustomControl.CustomNumber)

        ' TurningBaseUpExpenseCombination applies the same rule as the short-term check, but to
        ' base-up values. It uses its own month threshold and its own message code, and it also
        ' paints the changed cell pink and throws.
        Try
            '割増項目を追加
            Dim serviceYmm As String = StyleInvoice.GetBasicInfo.GetServiceYmm()
            ' The condition works like the short-term check: it fails only for a later month, with
            ' zero normal units and non-zero base-up units.
            If serviceYmm > "202209" AndAlso syoguksnUnitage = 0 AndAlso baseUpksnUnitage <> 0 Then
                '制約項目
                '２０２２年１０月分以降においては、通常単位数が０単位であるレコードに割増の単位設定はできない。
                customNumber.BackColor = Color.Pink
                ' The message code passed here identifies this rule to whoever catches the
                ' exception.
                Throw New InvalidDataException("WK0084")
            End If

        Catch ex As InvalidDataException
            ' As in the short-term check, the exception is rethrown unchanged, so the cell colour
            ' and the error both reach the caller.
            Throw ex
        End Try

    End Sub

#Region "PrivateVoid_SetMaster(AllServiceKind対応)"
    ''' <summary>
    ''' マスター情報設定(AllServiceKind対応)
    ''' </summary>
    ''' <param name="i">処理行</param>
    ''' <remarks>介護サービス実施記録情報からマスター情報へ値をコピーする</remarks>
    Private Sub SetSyoguksnMaster(ByVal i As Integer)

        'サービス提供年月
        Dim yoDetailInfoList1 As IList = StyleInvoice.GetDetailInfoListForSyoguksn(1)
        ' SetSyoguksnMaster(i) rebuilds masterInfoList(1) to (3) so that each holds exactly one
        ' element for row i. The element is a DetailInfo carrying the care service, the service
        ' unitage and public-expense indices 1 to 3 copied from StyleInvoice's normal list for
        ' that slot, or Nothing. The source lists must all contain index i.
        Dim yoDetailInfoList2 As IList = StyleInvoice.GetDetailInfoListForSyoguksn(2)
        Dim yoDetailInfoList3 As IList = StyleInvoice.GetDetailInfoListForSyoguksn(3)

        'サービス内容
        '当月
        Dim yoDetailInfo As DetailInfo = Nothing

        yoDetailInfo = Nothing
        ' On first use the slot list may be Nothing and is created; otherwise it is emptied and
        ' reused, so repeated calls do not build up old rows.
        If Not IsNothing(Me.masterInfoList(1)) Then
            masterInfoList(1).Clear()
        Else
            masterInfoList(1) = New ArrayList
        End If
        ' AndAlso ensures the cast and GetCareService run only on a non-Nothing entry. An entry
        ' without a care service is treated as absent, and Nothing is stored for it.
        If Not IsNothing(yoDetailInfoList1(i)) AndAlso Not IsNothing(CType(yoDetailInfoList1(i), DetailInfo).GetCareService) Then
            yoDetailInfo = New DetailInfo()
            yoDetailInfo.SetCareService(CType(yoDetailInfoList1(i), DetailInfo).GetCareService)
            yoDetailInfo.SetServiceUnitage(CType(yoDetailInfoList1(i), DetailInfo).GetServiceUnitage)
            yoDetailInfo.SetPublicExpenseServiceUnitage(CType(yoDetailInfoList1(i), DetailInfo).GetPublicExpenseServiceUnitage(CShort(1)), CShort(1))
            yoDetailInfo.SetPublicExpenseServiceUnitage(CType(yoDetailInfoList1(i), DetailInfo).GetPublicExpenseServiceUnitage(CShort(2)), CShort(2))
            yoDetailInfo.SetPublicExpenseServiceUnitage(CType(yoDetailInfoList1(i), DetailInfo).GetPublicExpenseServiceUnitage(CShort(3)), CShort(3))
        End If
        ' Add runs whether or not a copy was built, so index 0 of the slot list always exists
        ' after this call. It holds either the copy or Nothing.
        masterInfoList(1).Add(yoDetailInfo)

        '前年
        yoDetailInfo = Nothing
        ' yoDetailInfo was reset to Nothing just above, so an absent slot-2 source adds Nothing
        ' and not slot 1's object.
        If Not IsNothing(Me.masterInfoList(2)) Then
            masterInfoList(2).Clear()
        Else
            masterInfoList(2) = New ArrayList
        End If
        ' Only public-expense indices 1 to 3 are copied, whatever DetailInfo.PublicExpenseMaxCount
        ' is.
        If Not IsNothing(yoDetailInfoList2(i)) AndAlso Not IsNothing(CType(yoDetailInfoList2(i), DetailInfo).GetCareService) Then
            yoDetailInfo = New DetailInfo()
            yoDetailInfo.SetCareService(CType(yoDetailInfoList2(i), DetailInfo).GetCareService)
            yoDetailInfo.SetServiceUnitage(CType(yoDetailInfoList2(i), DetailInfo).GetServiceUnitage)
            yoDetailInfo.SetPublicExpenseServiceUnitage(CType(yoDetailInfoList2(i), DetailInfo).GetPublicExpenseServiceUnitage(CShort(1)), CShort(1))
            yoDetailInfo.SetPublicExpenseServiceUnitage(CType(yoDetailInfoList2(i), DetailInfo).GetPublicExpenseServiceUnitage(CShort(2)), CShort(2))
            yoDetailInfo.SetPublicExpenseServiceUnitage(CType(yoDetailInfoList2(i), DetailInfo).GetPublicExpenseServiceUnitage(CShort(3)), CShort(3))
        End If
        masterInfoList(2).Add(yoDetailInfo)


        '翌年
        yoDetailInfo = Nothing
        If Not IsNothing(Me.masterInfoList(3)) Then
            masterInfoList(3).Clear()
        Else
            masterInfoList(3) = New ArrayList
        End If
        If Not IsNothing(yoDetailInfoList3(i)) AndAlso Not IsNothing(CType(yoDetailInfoList3(i), DetailInfo).GetCareService) Then
            yoDetailInfo = New DetailInfo()
            yoDetailInfo.SetCareService(CType(yoDetailInfoList3(i), DetailInfo).GetCareService)
            yoDetailInfo.SetServiceUnitage(CType(yoDetailInfoList3(i), DetailInfo).GetServiceUnitage)
            yoDetailInfo.SetPublicExpenseServiceUnitage(CType(yoDetailInfoList3(i), DetailInfo).GetPublicExpenseServiceUnitage(CShort(1)), CShort(1))
            yoDetailInfo.SetPublicExpenseServiceUnitage(CType(yoDetailInfoList3(i), DetailInfo).GetPublicExpenseServiceUnitage(CShort(2)), CShort(2))
            yoDetailInfo.SetPublicExpenseServiceUnitage(CType(yoDetailInfoList3(i), DetailInfo).GetPublicExpenseServiceUnitage(CShort(3)), CShort(3))
        End If
        masterInfoList(3).Add(yoDetailInfo)

    End Sub

#Region "SetTktSyoguksnMaster"
    ''' <summary>
    ''' マスター情報設定(短期)
    ''' </summary>
    Private Sub SetTktSyoguksnMaster(ByVal i As Integer)


        'サービス提供年月
        Dim yoDetailInfoList1 As IList = StyleInvoice.GetDetailInfoListForTktSyoguksn(1)
        ' SetTktSyoguksnMaster(i) follows the same clear-or-create, copy-if-present and always-add
        ' steps as SetSyoguksnMaster. It reads StyleInvoice's short-term lists and fills
        ' tktMasterInfoList(1) to (3), leaving one element in each.
        Dim yoDetailInfoList2 As IList = StyleInvoice.GetDetailInfoListForTktSyoguksn(2)
        Dim yoDetailInfoList3 As IList = StyleInvoice.GetDetailInfoListForTktSyoguksn(3)

        'サービス内容
        '当月
        Dim yoDetailInfo As DetailInfo = Nothing

        yoDetailInfo = Nothing
        ' The short-term master lists are reset per call just like the normal ones, so each slot
        ' ends with one element for row i.
        If Not IsNothing(Me.tktMasterInfoList(1)) Then
            tktMasterInfoList(1).Clear()
        Else
            tktMasterInfoList(1) = New ArrayList
        End If

        ' As with the normal master, an entry without a care service is stored as Nothing.
        If Not IsNothing(yoDetailInfoList1(i)) AndAlso Not IsNothing(CType(yoDetailInfoList1(i), DetailInfo).GetCareService) Then
            yoDetailInfo = New DetailInfo()
            yoDetailInfo.SetCareService(CType(yoDetailInfoList1(i), DetailInfo).GetCareService)
            yoDetailInfo.SetServiceUnitage(CType(yoDetailInfoList1(i), DetailInfo).GetServiceUnitage)
            yoDetailInfo.SetPublicExpenseServiceUnitage(CType(yoDetailInfoList1(i), DetailInfo).GetPublicExpenseServiceUnitage(CShort(1)), CShort(1))
            yoDetailInfo.SetPublicExpenseServiceUnitage(CType(yoDetailInfoList1(i), DetailInfo).GetPublicExpenseServiceUnitage(CShort(2)), CShort(2))
            yoDetailInfo.SetPublicExpenseServiceUnitage(CType(yoDetailInfoList1(i), DetailInfo).GetPublicExpenseServiceUnitage(CShort(3)), CShort(3))
        End If
        ' The element is added unconditionally, so tktMasterInfoList(1)(0) is valid after the call
        ' even when the source slot was empty.
        tktMasterInfoList(1).Add(yoDetailInfo)

        '前年
        yoDetailInfo = Nothing
        If Not IsNothing(Me.tktMasterInfoList(2)) Then
            tktMasterInfoList(2).Clear()
        Else
            tktMasterInfoList(2) = New ArrayList
        End If
        If Not IsNothing(yoDetailInfoList2(i)) AndAlso Not IsNothing(CType(yoDetailInfoList2(i), DetailInfo).GetCareService) Then
            yoDetailInfo = New DetailInfo()
            yoDetailInfo.SetCareService(CType(yoDetailInfoList2(i), DetailInfo).GetCareService)
            yoDetailInfo.SetServiceUnitage(CType(yoDetailInfoList2(i), DetailInfo).GetServiceUnitage)
            yoDetailInfo.SetPublicExpenseServiceUnitage(CType(yoDetailInfoList2(i), DetailInfo).GetPublicExpenseServiceUnitage(CShort(1)), CShort(1))
            yoDetailInfo.SetPublicExpenseServiceUnitage(CType(yoDetailInfoList2(i), DetailInfo).GetPublicExpenseServiceUnitage(CShort(2)), CShort(2))
            yoDetailInfo.SetPublicExpenseServiceUnitage(CType(yoDetailInfoList2(i), DetailInfo).GetPublicExpenseServiceUnitage(CShort(3)), CShort(3))
        End If
        tktMasterInfoList(2).Add(yoDetailInfo)

        '翌年
        yoDetailInfo = Nothing
        If Not IsNothing(Me.tktMasterInfoList(3)) Then
            tktMasterInfoList(3).Clear()
        Else
            tktMasterInfoList(3) = New ArrayList
        End If
        If Not IsNothing(yoDetailInfoList3(i)) AndAlso Not IsNothing(CType(yoDetailInfoList3(i), DetailInfo).GetCareService) Then
            yoDetailInfo = New DetailInfo()
            yoDetailInfo.SetCareService(CType(yoDetailInfoList3(i), DetailInfo).GetCareService)
            yoDetailInfo.SetServiceUnitage(CType(yoDetailInfoList3(i), DetailInfo).GetServiceUnitage)
            yoDetailInfo.SetPublicExpenseServiceUnitage(CType(yoDetailInfoList3(i), DetailInfo).GetPublicExpenseServiceUnitage(CShort(1)), CShort(1))
            yoDetailInfo.SetPublicExpenseServiceUnitage(CType(yoDetailInfoList3(i), DetailInfo).GetPublicExpenseServiceUnitage(CShort(2)), CShort(2))
            yoDetailInfo.SetPublicExpenseServiceUnitage(CType(yoDetailInfoList3(i), DetailInfo).GetPublicExpenseServiceUnitage(CShort(3)), CShort(3))
        End If
        tktMasterInfoList(3).Add(yoDetailInfo)

    End Sub

#End Region

#Region "割増セット"
    ''' <summary>
    ''' SetBaseUpksnMaster(i) repeats the master-copy steps for base-up values. It reads
    ''' StyleInvoice's base-up lists for slots 1 to 3 and leaves exactly one copy or Nothing in each
    ''' baseUpMasterInfoList slot for row i.
    ''' </summary>
    Private Sub SetBaseUpksnMaster(ByVal i As Integer)


        'サービス提供年月
        Dim yoDetailInfoList1 As IList = StyleInvoice.GetDetailInfoListForSisetuBaseUpksn(1)
        Dim yoDetailInfoList2 As IList = StyleInvoice.GetDetailInfoListForSisetuBaseUpksn(2)
        Dim yoDetailInfoList3 As IList = StyleInvoice.GetDetailInfoListForSisetuBaseUpksn(3)

        'サービス内容
        '当月
        Dim yoDetailInfo As DetailInfo = Nothing

        yoDetailInfo = Nothing
        ' An existing list is cleared in place, which keeps the same ArrayList object in the slot.
        If Not IsNothing(Me.baseUpMasterInfoList(1)) Then
            baseUpMasterInfoList(1).Clear()
        Else
            baseUpMasterInfoList(1) = New ArrayList
        End If
        ' The copy is built field by field into a separate DetailInfo. The care service is passed
        ' on as GetCareService returns it.
        If Not IsNothing(yoDetailInfoList1(i)) AndAlso Not IsNothing(CType(yoDetailInfoList1(i), DetailInfo).GetCareService) Then
            yoDetailInfo = New DetailInfo()
            yoDetailInfo.SetCareService(CType(yoDetailInfoList1(i), DetailInfo).GetCareService)
            yoDetailInfo.SetServiceUnitage(CType(yoDetailInfoList1(i), DetailInfo).GetServiceUnitage)
            yoDetailInfo.SetPublicExpenseServiceUnitage(CType(yoDetailInfoList1(i), DetailInfo).GetPublicExpenseServiceUnitage(CShort(1)), CShort(1))
            yoDetailInfo.SetPublicExpenseServiceUnitage(CType(yoDetailInfoList1(i), DetailInfo).GetPublicExpenseServiceUnitage(CShort(2)), CShort(2))
            yoDetailInfo.SetPublicExpenseServiceUnitage(CType(yoDetailInfoList1(i), DetailInfo).GetPublicExpenseServiceUnitage(CShort(3)), CShort(3))
        End If
        ' Always adding keeps the three base-up master lists the same length as the normal and
        ' short-term master lists after their own calls.
        baseUpMasterInfoList(1).Add(yoDetailInfo)

        '前年
        yoDetailInfo = Nothing
        If Not IsNothing(Me.baseUpMasterInfoList(2)) Then
            baseUpMasterInfoList(2).Clear()
        Else
            baseUpMasterInfoList(2) = New ArrayList
        End If
        If Not IsNothing(yoDetailInfoList2(i)) AndAlso Not IsNothing(CType(yoDetailInfoList2(i), DetailInfo).GetCareService) Then
            yoDetailInfo = New DetailInfo()
            yoDetailInfo.SetCareService(CType(yoDetailInfoList2(i), DetailInfo).GetCareService)
            yoDetailInfo.SetServiceUnitage(CType(yoDetailInfoList2(i), DetailInfo).GetServiceUnitage)
            yoDetailInfo.SetPublicExpenseServiceUnitage(CType(yoDetailInfoList2(i), DetailInfo).GetPublicExpenseServiceUnitage(CShort(1)), CShort(1))
            yoDetailInfo.SetPublicExpenseServiceUnitage(CType(yoDetailInfoList2(i), DetailInfo).GetPublicExpenseServiceUnitage(CShort(2)), CShort(2))
            yoDetailInfo.SetPublicExpenseServiceUnitage(CType(yoDetailInfoList2(i), DetailInfo).GetPublicExpenseServiceUnitage(CShort(3)), CShort(3))
        End If
        baseUpMasterInfoList(2).Add(yoDetailInfo)

        '翌年
        yoDetailInfo = Nothing
        If Not IsNothing(Me.baseUpMasterInfoList(3)) Then
            baseUpMasterInfoList(3).Clear()
        Else
            baseUpMasterInfoList(3) = New ArrayList
        End If
        If Not IsNothing(yoDetailInfoList3(i)) AndAlso Not IsNothing(CType(yoDetailInfoList3(i), DetailInfo).GetCareService) Then
            yoDetailInfo = New DetailInfo()
            yoDetailInfo.SetCareService(CType(yoDetailInfoList3(i), DetailInfo).GetCareService)
            yoDetailInfo.SetServiceUnitage(CType(yoDetailInfoList3(i), DetailInfo).GetServiceUnitage)
            yoDetailInfo.SetPublicExpenseServiceUnitage(CType(yoDetailInfoList3(i), DetailInfo).GetPublicExpenseServiceUnitage(CShort(1)), CShort(1))
            yoDetailInfo.SetPublicExpenseServiceUnitage(CType(yoDetailInfoList3(i), DetailInfo).GetPublicExpenseServiceUnitage(CShort(2)), CShort(2))
            yoDetailInfo.SetPublicExpenseServiceUnitage(CType(yoDetailInfoList3(i), DetailInfo).GetPublicExpenseServiceUnitage(CShort(3)), CShort(3))
        End If
        baseUpMasterInfoList(3).Add(yoDetailInfo)


    End Sub
#End Region
#End Region
#Region "PrivateVoid_SetInfo"
    ''' <summary>
    ''' 作成情報、顧客情報を設定
    ''' </summary>
    Private Sub SetInfo()

        'BasicInfoを取得
        Dim basicInfo As BasicInfo = StyleInvoice.GetBasicInfo()
        'CreationInfoを作成
        Dim creationInfo As New CreationInfo
        'サービス提供年月をセット
        creationInfo.SetServiceYmd(basicInfo.GetServiceYmm)
        'Observableに作成情報、顧客情報をセット
        observable.SetInfo(creationInfo, basicInfo.GetUser)

    End Sub
#End Region

#Region "PrivateVoid_ChangeColor(AllServiceKind対応)"

    ''' <summary>
    ''' 特別な場合の色変更
    ''' </summary>
    Private Sub SetLabelColor()

        'ReadOnlyならChangeColorしない
        If currentMode = PageMode.Reference Then
            ' In reference mode the label keeps its current colour and font.
            Return
        End If

        ' The label's look follows the combo box. Enabled gives a lime background with a bold
        ' font; disabled gives a light cyan (R192, G255, B255) background with a regular font of
        ' the same family and size.
        If CType(icmb_Code, ComboBox).Enabled Then
            '利用者情報
            lbl_ServiceKindCode.BackColor = Color.Lime
            lbl_ServiceKindCode.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, FontStyle.Bold)
        Else
            '利用者情報
            lbl_ServiceKindCode.BackColor = Color.FromArgb(CType(192, Byte), CType(255, Byte), CType(255, Byte))
            ' A new Font object is assigned on each call, in both branches.
            lbl_ServiceKindCode.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
        End If

    End Sub

#End Region

End Class
End Namespace
