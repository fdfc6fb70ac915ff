' Validates and prepares the unit counts of the selected office's detail rows on this invoice
' control, with up to three rows per category. The combination checks add up each row's service
' units and public-expense units 1 to 3 and pass the totals to
' StyleInvoice.CheckPublicExpenseCombination. A failure either shades the affected input fields
' pink and is rethrown, or is absorbed by reducing the reported public-expense units. Two
' date-gated checks reject a nonzero second amount when the first amount is zero. The master
' setters rebuild one-element snapshot lists per row for a given detail index, and the IsReCalc
' functions compare the planned unit input against a limit to decide whether recalculation should
' run.
Imports System.IO
Imports BusinessIF = Business.Invoice
Imports BusinessTO = Business.Invoice.TO

Namespace UI.Invoice
Partial Public Class SyukeiTankiNyuusyoControl
    Inherits UserControl

#Region "変数定義"
    '共通処理IF
    'Add 2017/01/18 総合事業限度管理対応 start
    'Add 2017/01/18 総合事業限度管理対応 end
    ' Add 2020/01/14 2020年改正対応 START
    ' Add 2020/01/14 2020年改正対応 STOP

#End Region

#Region "単位数・公費関連"
    ''' <summary>
    ''' 総合事業費（単位数）の公費組合せチェック
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub CheckPublicExpenseCombination()

        '実績情報（総事業）
        Dim index As Integer = icmb_Code.SelectedIndex
        ' Rows 1 to 3 of the selected office are read from slots 1 to 3 of detailInfoList.
        ' SelectedIndex is used directly as the list index, so an item must be selected. A Nothing
        ' entry is treated as an empty row and is skipped in every sum and colour change below.
        Dim detailInfoFirstLineForSyoguksn As BusinessTO.DetailInfo = detailInfoList(1)(index)
        Dim detailInfoSecondLineForSyoguksn As BusinessTO.DetailInfo = detailInfoList(2)(index)
        Dim detailInfoThirdLineForSyoguksn As BusinessTO.DetailInfo = detailInfoList(3)(index)
        '合算済詳細情報（総事業）
        Dim detailInfoCombForSyoguksn As New BusinessTO.DetailInfo
        '単位数合算
        Dim su As Long = 0

        ' Everything that can fail in the combination check runs under this Try. The Catch can
        ' then colour the fields of the public expense reported in the exception before passing
        ' the exception on.
        Try

            '入力行を全て消去して再計算した場合、エラーをスルーする。
            If IsNothing(detailInfoFirstLineForSyoguksn) And _
               IsNothing(detailInfoSecondLineForSyoguksn) And _
               IsNothing(detailInfoThirdLineForSyoguksn) Then
                ' With all three rows empty there is nothing to sum or check. The method returns
                ' without changing any field colour and without throwing.
                Return
            End If

            '合計単位数のチェック
            su = 0
            '①合算済詳細情報へ情報をセット
            If Not IsNothing(detailInfoFirstLineForSyoguksn) Then su += detailInfoFirstLineForSyoguksn.GetServiceUnitage()
            ' Only rows that exist contribute to the total. For example, 300 units on row 1, no
            ' row 2 and 150 units on row 3 give a combined service unitage of 450.
            If Not IsNothing(detailInfoSecondLineForSyoguksn) Then su += detailInfoSecondLineForSyoguksn.GetServiceUnitage()
            If Not IsNothing(detailInfoThirdLineForSyoguksn) Then su += detailInfoThirdLineForSyoguksn.GetServiceUnitage()
            '②単位数チェック
            detailInfoCombForSyoguksn.SetServiceUnitage(su)

            '公費１単位数のチェック情報をセット
            su = 0
            ' Each public-expense slot is summed separately, and su is set back to zero before
            ' each slot. Without that reset, the previous slot's total would carry into this one.
            If Not IsNothing(detailInfoFirstLineForSyoguksn) Then su += detailInfoFirstLineForSyoguksn.GetPublicExpenseServiceUnitage(1)
            If Not IsNothing(detailInfoSecondLineForSyoguksn) Then su += detailInfoSecondLineForSyoguksn.GetPublicExpenseServiceUnitage(1)
            If Not IsNothing(detailInfoThirdLineForSyoguksn) Then su += detailInfoThirdLineForSyoguksn.GetPublicExpenseServiceUnitage(1)
            ' The combined DetailInfo is never stored anywhere. It only carries the four totals
            ' into the check below.
            detailInfoCombForSyoguksn.SetPublicExpenseServiceUnitage(su, 1)

            '公費２単位数のチェック情報をセット
            su = 0
            ' Public expense 2 follows the same summing as slot 1, still over present rows only.
            If Not IsNothing(detailInfoFirstLineForSyoguksn) Then su += detailInfoFirstLineForSyoguksn.GetPublicExpenseServiceUnitage(2)
            If Not IsNothing(detailInfoSecondLineForSyoguksn) Then su += detailInfoSecondLineForSyoguksn.GetPublicExpenseServiceUnitage(2)
            If Not IsNothing(detailInfoThirdLineForSyoguksn) Then su += detailInfoThirdLineForSyoguksn.GetPublicExpenseServiceUnitage(2)
            detailInfoCombForSyoguksn.SetPublicExpenseServiceUnitage(su, 2)

            '公費３単位数のチェック情報をセット
            su = 0
            ' Public expense 3 completes the set of four totals that are passed to the check.
            If Not IsNothing(detailInfoFirstLineForSyoguksn) Then su += detailInfoFirstLineForSyoguksn.GetPublicExpenseServiceUnitage(3)
            If Not IsNothing(detailInfoSecondLineForSyoguksn) Then su += detailInfoSecondLineForSyoguksn.GetPublicExpenseServiceUnitage(3)
            If Not IsNothing(detailInfoThirdLineForSyoguksn) Then su += detailInfoThirdLineForSyoguksn.GetPublicExpenseServiceUnitage(3)
            detailInfoCombForSyoguksn.SetPublicExpenseServiceUnitage(su, 3)

            ''基本情報
            Dim basicInfo As BusinessTO.BasicInfo = StyleInvoice.GetBasicInfo()
            ' The constant 4 is passed unchanged as the last argument. When this call returns
            ' without throwing, execution continues to the colour reset.
            StyleInvoice.CheckPublicExpenseCombination(basicInfo, _
                                           detailInfoCombForSyoguksn.GetServiceUnitage(), _
                                           detailInfoCombForSyoguksn.GetPublicExpenseServiceUnitage(1), _
                                           detailInfoCombForSyoguksn.GetPublicExpenseServiceUnitage(2), _
                                           detailInfoCombForSyoguksn.GetPublicExpenseServiceUnitage(3), _
                                           4)

            '背景色更新
            If Not IsNothing(detailInfoFirstLineForSyoguksn) Then inm_Kouhi1_KasanTani_m1.BackColor = Color.White
            ' Reaching this block means the check passed. The fields of every present row are
            ' reset to white for public expenses 1 to 3, which clears pink left by an earlier
            ' failed check. Fields of empty rows keep whatever colour they had.
            If Not IsNothing(detailInfoSecondLineForSyoguksn) Then inm_Kouhi1_KasanTani_m2.BackColor = Color.White
            If Not IsNothing(detailInfoThirdLineForSyoguksn) Then inm_Kouhi1_KasanTani_m3.BackColor = Color.White

            ' The white reset for public expense 2 is guarded by row presence, the same as for
            ' expense 1.
            If Not IsNothing(detailInfoFirstLineForSyoguksn) Then inm_Kouhi2_KasanTani_m1.BackColor = Color.White
            If Not IsNothing(detailInfoSecondLineForSyoguksn) Then inm_Kouhi2_KasanTani_m2.BackColor = Color.White
            If Not IsNothing(detailInfoThirdLineForSyoguksn) Then inm_Kouhi2_KasanTani_m3.BackColor = Color.White

            ' Public expense 3 fields are cleared last. The order of these resets does not matter,
            ' because each one touches a different control.
            If Not IsNothing(detailInfoFirstLineForSyoguksn) Then inm_Kouhi3_KasanTani_m1.BackColor = Color.White
            If Not IsNothing(detailInfoSecondLineForSyoguksn) Then inm_Kouhi3_KasanTani_m2.BackColor = Color.White
            If Not IsNothing(detailInfoThirdLineForSyoguksn) Then inm_Kouhi3_KasanTani_m3.BackColor = Color.White

        Catch ex As Exception

            '公費組み合わせエラー時の処理
            Select Case CType(CType(ex.Data(1), ArrayList)(0), Integer)
                ' The first element of the ArrayList stored under key 1 in ex.Data selects the
                ' failed public expense. A value of 1, 2 or 3 shades that expense's fields pink on
                ' each present row, and any other value shades nothing. The exception is rethrown
                ' in every case, so the caller still sees the failure.
                Case 1 '1:1かつ2
                    If Not IsNothing(detailInfoFirstLineForSyoguksn) Then inm_Kouhi1_KasanTani_m1.BackColor = Color.Pink
                    If Not IsNothing(detailInfoSecondLineForSyoguksn) Then inm_Kouhi1_KasanTani_m2.BackColor = Color.Pink
                    If Not IsNothing(detailInfoThirdLineForSyoguksn) Then inm_Kouhi1_KasanTani_m3.BackColor = Color.Pink
                ' Only the fields of public expense 2 turn pink. The fields of the other expenses
                ' keep their current colour.
                Case 2 '2:1かつ2
                    If Not IsNothing(detailInfoFirstLineForSyoguksn) Then inm_Kouhi2_KasanTani_m1.BackColor = Color.Pink
                    If Not IsNothing(detailInfoSecondLineForSyoguksn) Then inm_Kouhi2_KasanTani_m2.BackColor = Color.Pink
                    If Not IsNothing(detailInfoThirdLineForSyoguksn) Then inm_Kouhi2_KasanTani_m3.BackColor = Color.Pink
                ' Public expense 3 is handled the same way, limited to the rows that exist.
                Case 3 '3:1かつ2
                    If Not IsNothing(detailInfoFirstLineForSyoguksn) Then inm_Kouhi3_KasanTani_m1.BackColor = Color.Pink
                    If Not IsNothing(detailInfoSecondLineForSyoguksn) Then inm_Kouhi3_KasanTani_m2.BackColor = Color.Pink
                    If Not IsNothing(detailInfoThirdLineForSyoguksn) Then inm_Kouhi3_KasanTani_m3.BackColor = Color.Pink
            End Select

            '例外再送出
            Throw ex

        End Try

    End Sub


    ''' <summary>
    ''' サービスコード手入力時の詳細情報（総合事業費）の公費組合せチェック
    ''' </summary>
    ''' <param name="syoguksn"></param>
    ''' <remarks></remarks>
    Private Sub TurningExpenseCombination(ByRef syoguksn As BusinessTO.DetailInfo)

        ' This method checks a single DetailInfo, unlike CheckPublicExpenseCombination, and it
        ' never rethrows. A failed combination is absorbed by trimming the reported public-expense
        ' units and storing the object again.
        Try

            '入力行を全て消去して再計算した場合、エラーをスルーする。
            If IsNothing(syoguksn) Then
                ' A Nothing row means the input was cleared, so no check or adjustment is made.
                Return
            End If

            ''基本情報  
            Dim basicInfo As BusinessTO.BasicInfo = StyleInvoice.GetBasicInfo()

            '詳細情報  
            StyleInvoice.CheckPublicExpenseCombination(basicInfo, _
                                           syoguksn.GetServiceUnitage(), _
                                           syoguksn.GetPublicExpenseServiceUnitage(1), _
                                           syoguksn.GetPublicExpenseServiceUnitage(2), _
                                           syoguksn.GetPublicExpenseServiceUnitage(3), _
                                           4)

        Catch ex As Exception

            ' The exception carries a list under key 1 in ex.Data. Element 0 is the number of the
            ' failed public expense, used below as the slot index 1 to 3, and element 1 is the
            ' amount to subtract from that slot.
            Dim errorId As Short = CType(CType(ex.Data(1), IList)(0), Short)
            Dim addedError As Long = CType(CType(ex.Data(1), IList)(1), Long)
            ' For example, if public expense 2 holds 500 units and the exception reports 120, the
            ' slot is set to 380.
            Dim retSu As Long = syoguksn.GetPublicExpenseServiceUnitage(errorId) - addedError
            ' The trimmed value is written into the same slot that was read, so the other
            ' public-expense slots and the service unitage stay as they were.
            syoguksn.SetPublicExpenseServiceUnitage(retSu, errorId)
            ' The adjusted object is handed to StyleInvoice so that its stored detail reflects the
            ' corrected units. Because the parameter is ByRef, the caller's variable also sees the
            ' change.
            StyleInvoice.UpdateDetailInfo(syoguksn)

        End Try

    End Sub

#End Region

#Region "旧単位数・公費関連処理"

    ''' <summary>
    ''' 旧総合事業・実績情報と新総合事業・実績情報の組合せをチェック
    ''' </summary>
    ''' <param name="syoguksnUnitage"></param>
    ''' <param name="tktSyoguksnUnitage"></param>
    ''' <remarks></remarks>
    Private Sub TurningTktExpenseCombination(ByVal syoguksnUnitage As Integer, _
                                          ByVal tktSyoguksnUnitage As Integer, _
                                          ByVal customNumber As CustomControl.CustomNumber)

        ' Rejects a nonzero second amount when the first amount is zero, but only for service
        ' months later than 201909. GetServiceYmm is compared as a string, which orders six-digit
        ' year-month values correctly: 201910 passes the gate, while 201909 and earlier months
        ' skip the check.
        Try

            '201909からの請求情報（KO100系）の組合せチェック
            If StyleInvoice.GetBasicInfo().GetServiceYmm() > "201909" Then
                ' The check only applies when the first amount is zero. Any nonzero first amount
                ' passes, whatever the second amount is.
                If syoguksnUnitage = 0 Then
                    If tktSyoguksnUnitage <> 0 Then
                        ' The field is shaded before the throw, so the user sees which input was
                        ' rejected. This method never sets the colour back on success.
                        customNumber.BackColor = Color.Pink
                        ' The message text is a code for the caller to handle. For example, month
                        ' 201912 with a first amount of 0 and a second amount of 40 reaches this
                        ' throw.
                        Throw New InvalidDataException("WK0058")
                    End If
                End If
            End If

        Catch ex As InvalidDataException
            ' Only InvalidDataException is caught here, and it is rethrown as is. Any other
            ' exception propagates without passing through this Catch.
            Throw ex
        End Try

    End Sub
#End Region

#Region "料率福祉単位数・公費関連処理"

    ''' <summary>
    ''' 旧総合事業・実績情報と新総合事業・実績情報の組合せをチェック
    ''' </summary>
    ''' <param name="syoguksnUnitage"></param>
    ''' <param name="baseUpksnUnitage"></param>
    ''' <remarks></remarks>
    Private Sub TurningBaseUpExpenseCombination(ByVal syoguksnUnitage As Integer, _
                                          ByVal baseUpksnUnitage As Integer, _
                                          ByVal customNumber As CustomControl.CustomNumber)

        ' Applies the same rule as TurningTktExpenseCombination to the base-up amount, for service
        ' months from 202210 onward. A zero first amount together with a nonzero base-up amount
        ' shades the field pink and throws.
        Try

            '202209からの請求情報（基本報酬・特定加算）の組合せチェック
            If StyleInvoice.GetBasicInfo().GetServiceYmm() > "202209" Then
                ' Month 202209 itself is not later than "202209" as a string, so that month skips
                ' the check entirely.
                If syoguksnUnitage = 0 Then
                    If baseUpksnUnitage <> 0 Then
                        customNumber.BackColor = Color.Pink
                        ' Worked case: month 202301 with a first amount of 0 and a base-up amount
                        ' of 50 raises this exception. A first amount of 0 with a base-up amount
                        ' of 0, or any nonzero first amount, passes silently.
                        Throw New InvalidDataException("WK0084")
                    End If
                End If
            End If

        Catch ex As InvalidDataException
            ' The rethrow keeps the exception type, so the caller can still catch
            ' InvalidDataException specifically.
            Throw ex
        End Try

    End Sub

#End Region

#Region "単位数マスタ取得処理"
    ''' <summary>
    ''' 総合事業費（単位数）マスタの設定
    ''' </summary>
    ''' <param name="i">明細インデックス</param>
    ''' <remarks></remarks>
    Private Sub SetSyoguksnMaster(ByVal i As Integer)

        ' Rebuilds masterInfoList slots 1 to 3 so that each holds exactly one entry for detail
        ' index i. That entry is either a new DetailInfo carrying the row's care service and its
        ' service and public-expense units, or Nothing when the row is missing or has no care
        ' service. i must be within the range of all three lists returned by StyleInvoice.
        Dim detailTo As BusinessTO.DetailInfo = Nothing
        Dim detailInfoListForSyoguksn1 As IList = StyleInvoice.GetDetailInfoListForSyoguksn(1)
        Dim detailInfoListForSyoguksn2 As IList = StyleInvoice.GetDetailInfoListForSyoguksn(2)
        ' All three source lists are fetched from StyleInvoice on each call, so the snapshot
        ' reflects StyleInvoice's current details.
        Dim detailInfoListForSyoguksn3 As IList = StyleInvoice.GetDetailInfoListForSyoguksn(3)

        'サービス名１
        detailTo = Nothing
        ' The existing list is reused when present and a new one is created otherwise. Clearing
        ' first is what keeps the slot at exactly one element across repeated calls.
        If Not IsNothing(masterInfoList(1)) Then
            masterInfoList(1).Clear()
        Else
            masterInfoList(1) = New ArrayList
        End If

        ' AndAlso matters here: the cast and GetCareService run only when the entry exists, so an
        ' empty row does not fail.
        If Not IsNothing(detailInfoListForSyoguksn1(i)) AndAlso _
           Not IsNothing(CType(detailInfoListForSyoguksn1(i), BusinessTO.DetailInfo).GetCareService()) Then
            ' A new DetailInfo is built, so the master list holds its own instance rather than the
            ' source row object.
            detailTo = New BusinessTO.DetailInfo()
            detailTo.SetCareService(CType(detailInfoListForSyoguksn1(i), BusinessTO.DetailInfo).GetCareService())
            '2014/09/22 単位数追加
            detailTo.SetServiceUnitage(CType(detailInfoListForSyoguksn1(i), BusinessTO.DetailInfo).GetServiceUnitage())
            ' Public-expense units 1 to 3 are copied slot for slot, keeping the same index on both
            ' sides.
            detailTo.SetPublicExpenseServiceUnitage(CType(detailInfoListForSyoguksn1(i), BusinessTO.DetailInfo).GetPublicExpenseServiceUnitage(1), 1)
            detailTo.SetPublicExpenseServiceUnitage(CType(detailInfoListForSyoguksn1(i), BusinessTO.DetailInfo).GetPublicExpenseServiceUnitage(2), 2)
            detailTo.SetPublicExpenseServiceUnitage(CType(detailInfoListForSyoguksn1(i), BusinessTO.DetailInfo).GetPublicExpenseServiceUnitage(3), 3)
        End If
        ' Nothing is also added, so a missing row still occupies the single position and can be
        ' told apart from a populated one.
        masterInfoList(1).Add(detailTo)

        'サービス名２
        detailTo = Nothing
        If Not IsNothing(masterInfoList(2)) Then
            masterInfoList(2).Clear()
        Else
            masterInfoList(2) = New ArrayList
        End If

        ' Row 2 goes through the same reset, guard and copy against the second list and
        ' masterInfoList slot 2.
        If Not IsNothing(detailInfoListForSyoguksn2(i)) AndAlso _
           Not IsNothing(CType(detailInfoListForSyoguksn2(i), BusinessTO.DetailInfo).GetCareService()) Then
            detailTo = New BusinessTO.DetailInfo()
            detailTo.SetCareService(CType(detailInfoListForSyoguksn2(i), BusinessTO.DetailInfo).GetCareService())
            '2014/09/22 単位数追加
            detailTo.SetServiceUnitage(CType(detailInfoListForSyoguksn2(i), BusinessTO.DetailInfo).GetServiceUnitage())
            detailTo.SetPublicExpenseServiceUnitage(CType(detailInfoListForSyoguksn2(i), BusinessTO.DetailInfo).GetPublicExpenseServiceUnitage(1), 1)
            detailTo.SetPublicExpenseServiceUnitage(CType(detailInfoListForSyoguksn2(i), BusinessTO.DetailInfo).GetPublicExpenseServiceUnitage(2), 2)
            detailTo.SetPublicExpenseServiceUnitage(CType(detailInfoListForSyoguksn2(i), BusinessTO.DetailInfo).GetPublicExpenseServiceUnitage(3), 3)
        End If
        masterInfoList(2).Add(detailTo)

        'サービス名３
        detailTo = Nothing
        If Not IsNothing(masterInfoList(3)) Then
            masterInfoList(3).Clear()
        Else
            masterInfoList(3) = New ArrayList
        End If

        ' Row 3 completes the set. Each of the three slots is handled independently, so an empty
        ' row 1 does not affect rows 2 or 3.
        If Not IsNothing(detailInfoListForSyoguksn3(i)) AndAlso _
           Not IsNothing(CType(detailInfoListForSyoguksn3(i), BusinessTO.DetailInfo).GetCareService()) Then
            detailTo = New BusinessTO.DetailInfo()
            detailTo.SetCareService(CType(detailInfoListForSyoguksn3(i), BusinessTO.DetailInfo).GetCareService())
            '2014/09/22 単位数追加
            detailTo.SetServiceUnitage(CType(detailInfoListForSyoguksn3(i), BusinessTO.DetailInfo).GetServiceUnitage())
            detailTo.SetPublicExpenseServiceUnitage(CType(detailInfoListForSyoguksn3(i), BusinessTO.DetailInfo).GetPublicExpenseServiceUnitage(1), 1)
            detailTo.SetPublicExpenseServiceUnitage(CType(detailInfoListForSyoguksn3(i), BusinessTO.DetailInfo).GetPublicExpenseServiceUnitage(2), 2)
            detailTo.SetPublicExpenseServiceUnitage(CType(detailInfoListForSyoguksn3(i), BusinessTO.DetailInfo).GetPublicExpenseServiceUnitage(3), 3)
        End If
        masterInfoList(3).Add(detailTo)

    End Sub

    ''' <summary>
    ''' 旧総合事業費（単位数）マスタの設定
    ''' </summary>
    ''' <param name="i">明細インデックス</param>
    ''' <remarks></remarks>
    Private Sub SetTktSyoguksnMaster(ByVal i As Integer)

        ' Performs the same rebuild as SetSyoguksnMaster, but reads from
        ' GetDetailInfoListForTktSyoguksn and fills tktMasterInfoList slots 1 to 3. Each slot ends
        ' with one DetailInfo or Nothing for index i.
        Dim detailTo As BusinessTO.DetailInfo = Nothing
        Dim detailInfoListForTktSyoguksn1 As IList = StyleInvoice.GetDetailInfoListForTktSyoguksn(1)
        Dim detailInfoListForTktSyoguksn2 As IList = StyleInvoice.GetDetailInfoListForTktSyoguksn(2)
        Dim detailInfoListForTktSyoguksn3 As IList = StyleInvoice.GetDetailInfoListForTktSyoguksn(3)

        'サービス名１
        detailTo = Nothing
        If Not IsNothing(tktMasterInfoList(1)) Then
            tktMasterInfoList(1).Clear()
        Else
            tktMasterInfoList(1) = New ArrayList
        End If

        ' An entry without a care service is treated like a missing one and puts Nothing in the
        ' slot.
        If Not IsNothing(detailInfoListForTktSyoguksn1(i)) AndAlso _
           Not IsNothing(CType(detailInfoListForTktSyoguksn1(i), BusinessTO.DetailInfo).GetCareService()) Then
            detailTo = New BusinessTO.DetailInfo()
            detailTo.SetCareService(CType(detailInfoListForTktSyoguksn1(i), BusinessTO.DetailInfo).GetCareService())
            '2014/09/22 単位数追加
            detailTo.SetServiceUnitage(CType(detailInfoListForTktSyoguksn1(i), BusinessTO.DetailInfo).GetServiceUnitage())
            detailTo.SetPublicExpenseServiceUnitage(CType(detailInfoListForTktSyoguksn1(i), BusinessTO.DetailInfo).GetPublicExpenseServiceUnitage(1), 1)
            detailTo.SetPublicExpenseServiceUnitage(CType(detailInfoListForTktSyoguksn1(i), BusinessTO.DetailInfo).GetPublicExpenseServiceUnitage(2), 2)
            detailTo.SetPublicExpenseServiceUnitage(CType(detailInfoListForTktSyoguksn1(i), BusinessTO.DetailInfo).GetPublicExpenseServiceUnitage(3), 3)
        End If
        ' After this Add, tktMasterInfoList slot 1 has exactly one element, whatever it held
        ' before the call.
        tktMasterInfoList(1).Add(detailTo)

        'サービス名２
        detailTo = Nothing
        If Not IsNothing(tktMasterInfoList(2)) Then
            tktMasterInfoList(2).Clear()
        Else
            tktMasterInfoList(2) = New ArrayList
        End If

        If Not IsNothing(detailInfoListForTktSyoguksn2(i)) AndAlso _
           Not IsNothing(CType(detailInfoListForTktSyoguksn2(i), BusinessTO.DetailInfo).GetCareService()) Then
            detailTo = New BusinessTO.DetailInfo()
            detailTo.SetCareService(CType(detailInfoListForTktSyoguksn2(i), BusinessTO.DetailInfo).GetCareService())
            '2014/09/22 単位数追加
            detailTo.SetServiceUnitage(CType(detailInfoListForTktSyoguksn2(i), BusinessTO.DetailInfo).GetServiceUnitage())
            detailTo.SetPublicExpenseServiceUnitage(CType(detailInfoListForTktSyoguksn2(i), BusinessTO.DetailInfo).GetPublicExpenseServiceUnitage(1), 1)
            detailTo.SetPublicExpenseServiceUnitage(CType(detailInfoListForTktSyoguksn2(i), BusinessTO.DetailInfo).GetPublicExpenseServiceUnitage(2), 2)
            detailTo.SetPublicExpenseServiceUnitage(CType(detailInfoListForTktSyoguksn2(i), BusinessTO.DetailInfo).GetPublicExpenseServiceUnitage(3), 3)
        End If
        tktMasterInfoList(2).Add(detailTo)

        'サービス名３
        detailTo = Nothing
        If Not IsNothing(tktMasterInfoList(3)) Then
            tktMasterInfoList(3).Clear()
        Else
            tktMasterInfoList(3) = New ArrayList
        End If

        If Not IsNothing(detailInfoListForTktSyoguksn3(i)) AndAlso _
           Not IsNothing(CType(detailInfoListForTktSyoguksn3(i), BusinessTO.DetailInfo).GetCareService()) Then
            detailTo = New BusinessTO.DetailInfo()
            detailTo.SetCareService(CType(detailInfoListForTktSyoguksn3(i), BusinessTO.DetailInfo).GetCareService())
            '2014/09/22 単位数追加
            detailTo.SetServiceUnitage(CType(detailInfoListForTktSyoguksn3(i), BusinessTO.DetailInfo).GetServiceUnitage())
            detailTo.SetPublicExpenseServiceUnitage(CType(detailInfoListForTktSyoguksn3(i), BusinessTO.DetailInfo).GetPublicExpenseServiceUnitage(1), 1)
            detailTo.SetPublicExpenseServiceUnitage(CType(detailInfoListForTktSyoguksn3(i), BusinessTO.DetailInfo).GetPublicExpenseServiceUnitage(2), 2)
            detailTo.SetPublicExpenseServiceUnitage(CType(detailInfoListForTktSyoguksn3(i), BusinessTO.DetailInfo).GetPublicExpenseServiceUnitage(3), 3)
        End If
        tktMasterInfoList(3).Add(detailTo)

    End Sub

    ''' <summary>
    ''' 料率福祉費（単位数）マスタの設定
    ''' </summary>
    ''' <param name="i">明細インデックス</param>
    ''' <remarks></remarks>
    Private Sub SetBaseUpksnMaster(ByVal i As Integer)

        ' Performs the same rebuild for the base-up lists from
        ' GetDetailInfoListForSisetuBaseUpksn, filling baseUpMasterInfoList slots 1 to 3.
        Dim detailTo As BusinessTO.DetailInfo = Nothing
        Dim detailInfoListForBaseUpksn1 As IList = StyleInvoice.GetDetailInfoListForSisetuBaseUpksn(1)
        Dim detailInfoListForBaseUpksn2 As IList = StyleInvoice.GetDetailInfoListForSisetuBaseUpksn(2)
        Dim detailInfoListForBaseUpksn3 As IList = StyleInvoice.GetDetailInfoListForSisetuBaseUpksn(3)

        'サービス名１
        detailTo = Nothing
        If Not IsNothing(baseUpMasterInfoList(1)) Then
            baseUpMasterInfoList(1).Clear()
        Else
            baseUpMasterInfoList(1) = New ArrayList
        End If

        If Not IsNothing(detailInfoListForBaseUpksn1(i)) AndAlso _
           Not IsNothing(CType(detailInfoListForBaseUpksn1(i), BusinessTO.DetailInfo).GetCareService()) Then
            ' Only the care service and the four unit values are copied. Any other data on the
            ' source row is not carried into the master entry.
            detailTo = New BusinessTO.DetailInfo()
            detailTo.SetCareService(CType(detailInfoListForBaseUpksn1(i), BusinessTO.DetailInfo).GetCareService())
            '2014/09/22 単位数追加
            detailTo.SetServiceUnitage(CType(detailInfoListForBaseUpksn1(i), BusinessTO.DetailInfo).GetServiceUnitage())
            detailTo.SetPublicExpenseServiceUnitage(CType(detailInfoListForBaseUpksn1(i), BusinessTO.DetailInfo).GetPublicExpenseServiceUnitage(1), 1)
            detailTo.SetPublicExpenseServiceUnitage(CType(detailInfoListForBaseUpksn1(i), BusinessTO.DetailInfo).GetPublicExpenseServiceUnitage(2), 2)
            detailTo.SetPublicExpenseServiceUnitage(CType(detailInfoListForBaseUpksn1(i), BusinessTO.DetailInfo).GetPublicExpenseServiceUnitage(3), 3)
        End If
        baseUpMasterInfoList(1).Add(detailTo)

        'サービス名２
        detailTo = Nothing
        If Not IsNothing(baseUpMasterInfoList(2)) Then
            baseUpMasterInfoList(2).Clear()
        Else
            baseUpMasterInfoList(2) = New ArrayList
        End If

        If Not IsNothing(detailInfoListForBaseUpksn2(i)) AndAlso _
           Not IsNothing(CType(detailInfoListForBaseUpksn2(i), BusinessTO.DetailInfo).GetCareService()) Then
            detailTo = New BusinessTO.DetailInfo()
            detailTo.SetCareService(CType(detailInfoListForBaseUpksn2(i), BusinessTO.DetailInfo).GetCareService())
            '2014/09/22 単位数追加
            detailTo.SetServiceUnitage(CType(detailInfoListForBaseUpksn2(i), BusinessTO.DetailInfo).GetServiceUnitage())
            detailTo.SetPublicExpenseServiceUnitage(CType(detailInfoListForBaseUpksn2(i), BusinessTO.DetailInfo).GetPublicExpenseServiceUnitage(1), 1)
            detailTo.SetPublicExpenseServiceUnitage(CType(detailInfoListForBaseUpksn2(i), BusinessTO.DetailInfo).GetPublicExpenseServiceUnitage(2), 2)
            detailTo.SetPublicExpenseServiceUnitage(CType(detailInfoListForBaseUpksn2(i), BusinessTO.DetailInfo).GetPublicExpenseServiceUnitage(3), 3)
        End If
        baseUpMasterInfoList(2).Add(detailTo)

        'サービス名３
        detailTo = Nothing
        If Not IsNothing(baseUpMasterInfoList(3)) Then
            baseUpMasterInfoList(3).Clear()
        Else
            baseUpMasterInfoList(3) = New ArrayList
        End If

        If Not IsNothing(detailInfoListForBaseUpksn3(i)) AndAlso _
           Not IsNothing(CType(detailInfoListForBaseUpksn3(i), BusinessTO.DetailInfo).GetCareService()) Then
            detailTo = New BusinessTO.DetailInfo()
            detailTo.SetCareService(CType(detailInfoListForBaseUpksn3(i), BusinessTO.DetailInfo).GetCareService())
            '2014/09/22 単位数追加
            detailTo.SetServiceUnitage(CType(detailInfoListForBaseUpksn3(i), BusinessTO.DetailInfo).GetServiceUnitage())
            detailTo.SetPublicExpenseServiceUnitage(CType(detailInfoListForBaseUpksn3(i), BusinessTO.DetailInfo).GetPublicExpenseServiceUnitage(1), 1)
            detailTo.SetPublicExpenseServiceUnitage(CType(detailInfoListForBaseUpksn3(i), BusinessTO.DetailInfo).GetPublicExpenseServiceUnitage(2), 2)
            detailTo.SetPublicExpenseServiceUnitage(CType(detailInfoListForBaseUpksn3(i), BusinessTO.DetailInfo).GetPublicExpenseServiceUnitage(3), 3)
        End If
        ' Every slot is reset and refilled on each call, so calling this with a new index replaces
        ' the previous index's snapshot.
        baseUpMasterInfoList(3).Add(detailTo)

    End Sub
#End Region

    ''' <summary>
    ''' 再計算が必要な順回収行かチェックする
    ''' </summary>
    ''' <returns>判定結果</returns>
    ''' <remarks></remarks>
    Private Function IsReCalcSyoguksn() As Boolean

        ' reCalcFlg is left at its Boolean default of False. The function returns True only from
        ' an early exit below, so falling through means no recalculation.
        Dim reCalcFlg As Boolean

        '計算を行うか否かを判断する

        '事業所行数
        Dim index As Integer = icmb_Code.SelectedIndex
        '施設サービス種類
        Dim clumunFacility As String = ""
        '限度管理区分の措置空き枠単位数
        Dim facilityAmount As Long = 0

        '個人別単位数合計数
        Dim totalInfo As BusinessTO.TotalInfo = totalInfoList(index)

        '実績情報（総合事業）
        Dim detailInfoFirstLineForSyoguksn As BusinessTO.DetailInfo = detailInfoList(1)(index)
        ' Rows 2 and 3 come from slots 2 and 3 of detailInfoList for the same office index.
        ' totalInfoList is indexed the same way, so both lists need an entry at SelectedIndex.
        Dim detailInfoSecondLineForSyoguksn As BusinessTO.DetailInfo = detailInfoList(2)(index)
        Dim detailInfoThirdLineForSyoguksn As BusinessTO.DetailInfo = detailInfoList(3)(index)

        ' When StyleInvoice reports a facility-type detail, each present row is checked against
        ' the limit for its own facility type, taken from totalInfo. Otherwise only row 1 is
        ' checked, against the number shown in lbl_ILmtIn.
        If Me.StyleInvoice.ExistsFacilityTypeSyoguksnDetail Then

            '実績情報（総合事業）
            '1行目を確認
            If Not IsNothing(detailInfoFirstLineForSyoguksn) Then
                'ケアマネサービスチェック
                clumunFacility = detailInfoFirstLineForSyoguksn.GetCareService().GetSearchConfiguration().GetFacilityType()
                '措置空き枠単位数を取得
                facilityAmount = totalInfo.GetUnitsLimitAmountManagementFacilityType(clumunFacility)

                '作成月管理単位数と措置空き枠単位数を比較して再計算を行うかどうか判断
                If Convert.ToInt64(Me.inm_IKeikakuTani.Value) < facilityAmount Then
                    ' The comparison is strictly less than. With 1000 planned units and a facility
                    ' limit of 1200, the function returns True at once; with 1200 against 1200, it
                    ' moves on to the next row.
                    Return True
                End If
            End If
            '2行目を確認
            If Not IsNothing(detailInfoSecondLineForSyoguksn) Then
                'ケアマネサービスチェック
                clumunFacility = detailInfoSecondLineForSyoguksn.GetCareService().GetSearchConfiguration().GetFacilityType()
                '措置空き枠単位数を取得
                facilityAmount = totalInfo.GetUnitsLimitAmountManagementFacilityType(clumunFacility)

                '作成月管理単位数と措置空き枠単位数を比較して再計算を行うかどうか判断
                If Convert.ToInt64(Me.inm_IKeikakuTani.Value) < facilityAmount Then
                    ' Rows are checked in the order 1, 2, 3, and the first row whose limit exceeds
                    ' the planned units ends the search. Later rows are not examined.
                    Return True
                End If
            End If
            '3行目を確認
            If Not IsNothing(detailInfoThirdLineForSyoguksn) Then
                'ケアマネサービスチェック
                clumunFacility = detailInfoThirdLineForSyoguksn.GetCareService().GetSearchConfiguration().GetFacilityType()
                '措置空き枠単位数を取得
                facilityAmount = totalInfo.GetUnitsLimitAmountManagementFacilityType(clumunFacility)

                '作成月管理単位数と措置空き枠単位数を比較して再計算を行うかどうか判断
                If Convert.ToInt64(Me.inm_IKeikakuTani.Value) < facilityAmount Then
                    ' The same planned value from inm_IKeikakuTani is used for every row. Only the
                    ' limit changes with each row's facility type.
                    Return True
                End If
            End If

        Else
            '実績情報（総合事業）の1行目を確認
            If Not IsNothing(detailInfoFirstLineForSyoguksn) Then
                '措置空き枠単位数を取得
                facilityAmount = CLng(Me.lbl_ILmtIn.Text)

                '作成月管理単位数と措置空き枠単位数を比較して再計算を行うかどうか判断
                If Convert.ToInt64(Me.inm_IKeikakuTani.Value) < facilityAmount Then
                    ' In this branch rows 2 and 3 are ignored. A planned value of 800 against a
                    ' label value of 900 returns True, while 900 against 900 falls through to
                    ' False.
                    Return True
                End If
            End If

        End If

        ' This return is reached when no comparison fired, including when every row is Nothing.
        Return reCalcFlg

    End Function

    ''' <summary>
    ''' 再計算が必要な順回収行かチェックする
    ''' </summary>
    ''' <returns>判定結果</returns>
    ''' <remarks></remarks>
    Private Function IsReCalcTktSyoguksn() As Boolean

        ' Makes the same decision as IsReCalcSyoguksn, but the rows come from tktDetailInfoList
        ' and the branch is chosen by ExistsFacilityTypeTktSyoguksnDetail.
        Dim reCalcFlg As Boolean

        '計算を行うか否かを判断する

        '事業所行数
        Dim index As Integer = icmb_Code.SelectedIndex
        '施設サービス種類
        Dim clumunFacility As String = ""
        '限度管理区分の措置空き枠単位数
        Dim facilityAmount As Long = 0

        '個人別単位数合計数
        Dim totalInfo As BusinessTO.TotalInfo = totalInfoList(index)

        '実績情報（総合事業）
        Dim detailInfoFirstLineForTktSyoguksn As BusinessTO.DetailInfo = tktDetailInfoList(1)(index)
        Dim detailInfoSecondLineForTktSyoguksn As BusinessTO.DetailInfo = tktDetailInfoList(2)(index)
        ' totalInfo still comes from totalInfoList at the same office index, so these rows are
        ' measured against the same per-facility limits as the rows in IsReCalcSyoguksn.
        Dim detailInfoThirdLineForTktSyoguksn As BusinessTO.DetailInfo = tktDetailInfoList(3)(index)

        ' In the facility branch, each present row must have a care service with a search
        ' configuration, because the facility type is read through both without a Nothing check.
        If Me.StyleInvoice.ExistsFacilityTypeTktSyoguksnDetail Then

            '実績情報（総合事業）
            '1行目を確認
            If Not IsNothing(detailInfoFirstLineForTktSyoguksn) Then
                'ケアマネサービスチェック
                clumunFacility = detailInfoFirstLineForTktSyoguksn.GetCareService().GetSearchConfiguration().GetFacilityType()
                '措置空き枠単位数を取得
                facilityAmount = totalInfo.GetUnitsLimitAmountManagementFacilityType(clumunFacility)

                '作成月管理単位数と措置空き枠単位数を比較して再計算を行うかどうか判断
                If Convert.ToInt64(Me.inm_IKeikakuTani.Value) < facilityAmount Then
                    ' The first qualifying row returns immediately, so rows 2 and 3 are read only
                    ' when row 1 is absent or within its limit.
                    Return True
                End If
            End If
            '2行目を確認
            If Not IsNothing(detailInfoSecondLineForTktSyoguksn) Then
                'ケアマネサービスチェック
                clumunFacility = detailInfoSecondLineForTktSyoguksn.GetCareService().GetSearchConfiguration().GetFacilityType()
                '措置空き枠単位数を取得
                facilityAmount = totalInfo.GetUnitsLimitAmountManagementFacilityType(clumunFacility)

                '作成月管理単位数と措置空き枠単位数を比較して再計算を行うかどうか判断
                If Convert.ToInt64(Me.inm_IKeikakuTani.Value) < facilityAmount Then
                    Return True
                End If
            End If
            '3行目を確認
            If Not IsNothing(detailInfoThirdLineForTktSyoguksn) Then
                'ケアマネサービスチェック
                clumunFacility = detailInfoThirdLineForTktSyoguksn.GetCareService().GetSearchConfiguration().GetFacilityType()
                '措置空き枠単位数を取得
                facilityAmount = totalInfo.GetUnitsLimitAmountManagementFacilityType(clumunFacility)

                '作成月管理単位数と措置空き枠単位数を比較して再計算を行うかどうか判断
                If Convert.ToInt64(Me.inm_IKeikakuTani.Value) < facilityAmount Then
                    Return True
                End If
            End If

        Else
            '実績情報（総合事業）の1行目を確認
            If Not IsNothing(detailInfoFirstLineForTktSyoguksn) Then
                '措置空き枠単位数を取得
                facilityAmount = CLng(Me.lbl_ILmtIn.Text)

                '作成月管理単位数と措置空き枠単位数を比較して再計算を行うかどうか判断
                If Convert.ToInt64(Me.inm_IKeikakuTani.Value) < facilityAmount Then
                    ' Without a facility-type detail, only the first row is compared with
                    ' lbl_ILmtIn, the same label value used by the other two IsReCalc functions.
                    Return True
                End If
            End If

        End If

        ' Returns False when no row triggered a recalculation.
        Return reCalcFlg

    End Function

    ''' <summary>
    ''' 再計算が必要な順回収行かチェックする
    ''' </summary>
    ''' <returns>判定結果</returns>
    ''' <remarks></remarks>
    Private Function IsReCalcBaseUpksn() As Boolean

        ' Runs the same check a third time, reading rows from baseUpDetailInfoList and choosing
        ' the branch by ExistsFacilityTypeBaseUpksnDetail.
        Dim reCalcFlg As Boolean

        '計算を行うか否かを判断する

        '事業所行数
        Dim index As Integer = icmb_Code.SelectedIndex
        '施設サービス種類
        Dim clumunFacility As String = ""
        '限度管理区分の措置空き枠単位数
        Dim facilityAmount As Long = 0

        '個人別単位数合計数
        Dim totalInfo As BusinessTO.TotalInfo = totalInfoList(index)

        '実績情報（総合事業）
        Dim detailInfoFirstLineForBaseUpksn As BusinessTO.DetailInfo = baseUpDetailInfoList(1)(index)
        Dim detailInfoSecondLineForBaseUpksn As BusinessTO.DetailInfo = baseUpDetailInfoList(2)(index)
        Dim detailInfoThirdLineForBaseUpksn As BusinessTO.DetailInfo = baseUpDetailInfoList(3)(index)

        ' Each present row's facility type is read through
        ' GetCareService().GetSearchConfiguration(), so a row that exists needs a care service
        ' here. SetBaseUpksnMaster, by contrast, accepts a row without one and stores Nothing.
        If Me.StyleInvoice.ExistsFacilityTypeBaseUpksnDetail Then

            '実績情報（総合事業）
            '1行目を確認
            If Not IsNothing(detailInfoFirstLineForBaseUpksn) Then
                'ケアマネサービスチェック
                clumunFacility = detailInfoFirstLineForBaseUpksn.GetCareService().GetSearchConfiguration().GetFacilityType()
                '措置空き枠単位数を取得
                facilityAmount = totalInfo.GetUnitsLimitAmountManagementFacilityType(clumunFacility)

                '作成月管理単位数と措置空き枠単位数を比較して再計算を行うかどうか判断
                If Convert.ToInt64(Me.inm_IKeikakuTani.Value) < facilityAmount Then
                    ' For example, 500 planned units against a facility limit of 600 for row 1
                    ' return True, and rows 2 and 3 are skipped.
                    Return True
                End If
            End If
            '2行目を確認
            If Not IsNothing(detailInfoSecondLineForBaseUpksn) Then
                'ケアマネサービスチェック
                clumunFacility = detailInfoSecondLineForBaseUpksn.GetCareService().GetSearchConfiguration().GetFacilityType()
                '措置空き枠単位数を取得
                facilityAmount = totalInfo.GetUnitsLimitAmountManagementFacilityType(clumunFacility)

                '作成月管理単位数と措置空き枠単位数を比較して再計算を行うかどうか判断
                If Convert.ToInt64(Me.inm_IKeikakuTani.Value) < facilityAmount Then
                    Return True
                End If
            End If
            '3行目を確認
            If Not IsNothing(detailInfoThirdLineForBaseUpksn) Then
                'ケアマネサービスチェック
                clumunFacility = detailInfoThirdLineForBaseUpksn.GetCareService().GetSearchConfiguration().GetFacilityType()
                '措置空き枠単位数を取得
                facilityAmount = totalInfo.GetUnitsLimitAmountManagementFacilityType(clumunFacility)

                '作成月管理単位数と措置空き枠単位数を比較して再計算を行うかどうか判断
                If Convert.ToInt64(Me.inm_IKeikakuTani.Value) < facilityAmount Then
                    Return True
                End If
            End If

        Else
            '実績情報（総合事業）の1行目を確認
            If Not IsNothing(detailInfoFirstLineForBaseUpksn) Then
                '措置空き枠単位数を取得
                facilityAmount = CLng(Me.lbl_ILmtIn.Text)

                '作成月管理単位数と措置空き枠単位数を比較して再計算を行うかどうか判断
                If Convert.ToInt64(Me.inm_IKeikakuTani.Value) < facilityAmount Then
                    ' The label is parsed with CLng, so lbl_ILmtIn must hold text that converts to
                    ' a whole number whenever row 1 exists.
                    Return True
                End If
            End If

        End If

        ' Reached only when every present row is within its limit, or when there are no rows.
        Return reCalcFlg

    End Function

End Class
End Namespace
