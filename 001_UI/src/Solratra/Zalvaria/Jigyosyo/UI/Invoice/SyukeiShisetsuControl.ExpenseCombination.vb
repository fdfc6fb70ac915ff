' Combines the three detail rows kept at one index in detailInfoList(1) to detailInfoList(3), or
' in the lists from StyleInvoice.GetDetailInfoListForSyoguksn, into a summed DetailInfo.
' CalcTotalInfo adds up the service units and the per-public-expense units of the three rows and
' hands the sum to StyleInvoice for the row's total, then reloads totalInfoList.
' CheckPublicExpenseCombination does the same summing for the row selected in icmb_Code. It has
' StyleInvoice validate the combination and colours the nine inm_Kouhi*_KasanTani_m* fields white
' on success or pink for the failing public expense. TurningExpenseCombination runs the same check
' on one row and subtracts the reported excess, while SetSyoguksnMaster rebuilds masterInfoList(1)
' to masterInfoList(3) as one-element copies of the rows at an index.
Imports Solratra.Zalvaria.Jigyosyo.Business
Imports Solratra.Zalvaria.Jigyosyo.Business.Master.TO
Imports Solratra.Zalvaria.Jigyosyo.Business.Master
Imports Solratra.Zalvaria.Jigyosyo.Business.Invoice
Imports Solratra.Zalvaria.Jigyosyo.Business.Invoice.TO
Imports Solratra.Zalvaria.Jigyosyo.Business.Master.Interface
Imports Solratra.Zalvaria.Jigyosyo.Business.Invoice.Interface
Imports Solratra.Zalvaria.Jigyosyo.Business.CareService.Interface

Namespace Solratra.Zalvaria.Jigyosyo.UI.Invoice
Partial Public Class SyukeiShisetsuControl
    Inherits System.Windows.Forms.UserControl
    Implements IInvoiceDataOperation

#Region " 宣言部 "
#Region "インスタンス"

#End Region

#Region "データ"

    Public Structure ProcessTotal
        Public process As Short
        Public flgTerminate As Boolean
    End Structure

#End Region

#Region "コントロール"
#End Region

#End Region

#Region " ファンクション "

    ''' <summary>
    ''' 合計計算処理（サービスコード毎に自己負担額を計算する）
    ''' </summary>
    ''' <param name="i"></param>
    ''' <remarks></remarks>
    Private Sub CalcTotalInfo(ByVal i As Integer)
        Dim total As TotalInfo
        Dim detail1 As DetailInfo
        Dim syoguksn1 As DetailInfo
        Dim syoguksn2 As DetailInfo
        Dim syoguksn3 As DetailInfo

        ' The existing total for index i is what StyleInvoice.CalcTotalInfo recalculates, together
        ' with the summed detail built below.
        total = CType(totalInfoList.Item(i), TotalInfo)
        Dim count As Long = 0
        detail1 = New DetailInfo
        ' Any of the three slots at index i may be Nothing, and each null check below then skips
        ' that row's contribution rather than failing.
        syoguksn1 = CType(detailInfoList(1)(i), DetailInfo)
        syoguksn2 = CType(detailInfoList(2)(i), DetailInfo)
        syoguksn3 = CType(detailInfoList(3)(i), DetailInfo)

        count = 0

        ' Service units are summed across the present rows, for example 100, 50 and an empty third
        ' slot give 150.
        If Not IsNothing(syoguksn1) Then
            count += syoguksn1.GetServiceUnitage
        End If
        If Not IsNothing(syoguksn2) Then
            count += syoguksn2.GetServiceUnitage
        End If
        If Not IsNothing(syoguksn3) Then
            count += syoguksn3.GetServiceUnitage
        End If
        ' The sum is kept in a Long while adding, but CInt converts it back to Integer and throws
        ' OverflowException if the sum exceeds the Integer range.
        detail1.SetServiceUnitage(CInt(count))

        ' Each public expense index from 1 to DetailInfo.PublicExpenseMaxCount gets its own sum,
        ' so count is reset at the start of every pass.
        For idx As Short = 1 To DetailInfo.PublicExpenseMaxCount
            count = 0
            If Not IsNothing(syoguksn1) Then
                count += syoguksn1.GetPublicExpenseServiceUnitage(idx)
            End If
            If Not IsNothing(syoguksn2) Then
                count += syoguksn2.GetPublicExpenseServiceUnitage(idx)
            End If
            If Not IsNothing(syoguksn3) Then
                count += syoguksn3.GetPublicExpenseServiceUnitage(idx)
            End If
            detail1.SetPublicExpenseServiceUnitage(CInt(count), idx)
        Next

        ' The summed detail only carries unit counts, and StyleInvoice derives the total from them
        ' and the existing total.
        total = StyleInvoice.CalcTotalInfo(total, detail1)

        ' The control's list is replaced with the one StyleInvoice now holds, so later reads of
        ' totalInfoList see the recalculated entry.
        totalInfoList = StyleInvoice.GetTotalInfoList

    End Sub

    ''' <summary>
    ''' 起動時の併用チェック処理を行う
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub CheckPublicExpenseCombination()
        Dim idx As Integer
        Dim syoguksn1 As DetailInfo
        Dim syoguksn2 As DetailInfo
        Dim syoguksn3 As DetailInfo
        Dim sumsyoguksn As DetailInfo
        Dim sumCnt As Long = 0

        ' Works on the row currently selected in icmb_Code rather than on an index passed by the
        ' caller.
        idx = icmb_Code.SelectedIndex
        syoguksn1 = CType(detailInfoList(1)(idx), DetailInfo)
        syoguksn2 = CType(detailInfoList(2)(idx), DetailInfo)
        syoguksn3 = CType(detailInfoList(3)(idx), DetailInfo)
        sumsyoguksn = New DetailInfo

        Try
            ' With all three rows empty the check is skipped and the field colours are left as
            ' they were.
            If IsNothing(syoguksn1) And IsNothing(syoguksn2) And IsNothing(syoguksn3) Then
                Return
            End If
            sumCnt = 0
            If Not IsNothing(syoguksn1) Then
                sumCnt += syoguksn1.GetServiceUnitage
            End If
            If Not IsNothing(syoguksn2) Then
                sumCnt += syoguksn2.GetServiceUnitage
            End If
            If Not IsNothing(syoguksn3) Then
                sumCnt += syoguksn3.GetServiceUnitage
            End If
            sumsyoguksn.SetServiceUnitage(CInt(sumCnt))

            ' Unlike CalcTotalInfo, only public expense indices 1, 2 and 3 are summed here, one
            ' block each.
            sumCnt = 0
            If Not IsNothing(syoguksn1) Then
                sumCnt += syoguksn1.GetPublicExpenseServiceUnitage(1)
            End If
            If Not IsNothing(syoguksn2) Then
                sumCnt += syoguksn2.GetPublicExpenseServiceUnitage(1)
            End If
            If Not IsNothing(syoguksn3) Then
                sumCnt += syoguksn3.GetPublicExpenseServiceUnitage(1)
            End If
            sumsyoguksn.SetPublicExpenseServiceUnitage(CInt(sumCnt), 1)

            sumCnt = 0
            If Not IsNothing(syoguksn1) Then
                sumCnt += syoguksn1.GetPublicExpenseServiceUnitage(2)
            End If
            If Not IsNothing(syoguksn2) Then
                sumCnt += syoguksn2.GetPublicExpenseServiceUnitage(2)
            End If
            If Not IsNothing(syoguksn3) Then
                sumCnt += syoguksn3.GetPublicExpenseServiceUnitage(2)
            End If
            sumsyoguksn.SetPublicExpenseServiceUnitage(CInt(sumCnt), 2)

            sumCnt = 0
            If Not IsNothing(syoguksn1) Then
                sumCnt += syoguksn1.GetPublicExpenseServiceUnitage(3)
            End If
            If Not IsNothing(syoguksn2) Then
                sumCnt += syoguksn2.GetPublicExpenseServiceUnitage(3)
            End If
            If Not IsNothing(syoguksn3) Then
                sumCnt += syoguksn3.GetPublicExpenseServiceUnitage(3)
            End If
            sumsyoguksn.SetPublicExpenseServiceUnitage(CInt(sumCnt), 3)

            Dim TargetMonthInfo As BasicInfo = StyleInvoice.GetBasicInfo()
            ' A failed check is reported by an exception, so the white reset below only runs when
            ' the combination passes.
            StyleInvoice.CheckPublicExpenseCombination(TargetMonthInfo, _
                               sumsyoguksn.GetServiceUnitage, _
                               sumsyoguksn.GetPublicExpenseServiceUnitage(1), _
                               sumsyoguksn.GetPublicExpenseServiceUnitage(2), _
                               sumsyoguksn.GetPublicExpenseServiceUnitage(3), _
                               4)

            ' On success only the fields whose row exists are reset to white, and fields for empty
            ' rows keep their colour.
            If Not IsNothing(syoguksn1) Then
                inm_Kouhi1_KasanTani_m1.BackColor = Color.White
            End If
            If Not IsNothing(syoguksn2) Then
                inm_Kouhi1_KasanTani_m2.BackColor = Color.White
            End If
            If Not IsNothing(syoguksn3) Then
                inm_Kouhi1_KasanTani_m3.BackColor = Color.White
            End If

            If Not IsNothing(syoguksn1) Then
                inm_Kouhi2_KasanTani_m1.BackColor = Color.White
            End If
            If Not IsNothing(syoguksn2) Then
                inm_Kouhi2_KasanTani_m2.BackColor = Color.White
            End If
            If Not IsNothing(syoguksn3) Then
                inm_Kouhi2_KasanTani_m3.BackColor = Color.White
            End If

            If Not IsNothing(syoguksn1) Then
                inm_Kouhi3_KasanTani_m1.BackColor = Color.White
            End If
            If Not IsNothing(syoguksn2) Then
                inm_Kouhi3_KasanTani_m2.BackColor = Color.White
            End If
            If Not IsNothing(syoguksn3) Then
                inm_Kouhi3_KasanTani_m3.BackColor = Color.White
            End If

        Catch expnl As Exception

            ' Data(1) of the caught exception is expected to be an ArrayList whose first item is
            ' the failing public expense index. For example 2 turns inm_Kouhi2_KasanTani_m1 to m3
            ' pink for the rows that exist. Any other value matches no Case, and fields of the
            ' other indices keep their previous colour.
            Select Case CInt(DirectCast(expnl.Data(1), ArrayList).Item(0))
                Case 1
                    If Not IsNothing(syoguksn1) Then
                        inm_Kouhi1_KasanTani_m1.BackColor = Color.Pink
                    End If
                    If Not IsNothing(syoguksn2) Then
                        inm_Kouhi1_KasanTani_m2.BackColor = Color.Pink
                    End If
                    If Not IsNothing(syoguksn3) Then
                        inm_Kouhi1_KasanTani_m3.BackColor = Color.Pink
                    End If
                Case 2
                    If Not IsNothing(syoguksn1) Then
                        inm_Kouhi2_KasanTani_m1.BackColor = Color.Pink
                    End If
                    If Not IsNothing(syoguksn2) Then
                        inm_Kouhi2_KasanTani_m2.BackColor = Color.Pink
                    End If
                    If Not IsNothing(syoguksn3) Then
                        inm_Kouhi2_KasanTani_m3.BackColor = Color.Pink
                    End If
                Case 3
                    If Not IsNothing(syoguksn1) Then
                        inm_Kouhi3_KasanTani_m1.BackColor = Color.Pink
                    End If
                    If Not IsNothing(syoguksn2) Then
                        inm_Kouhi3_KasanTani_m2.BackColor = Color.Pink
                    End If
                    If Not IsNothing(syoguksn3) Then
                        inm_Kouhi3_KasanTani_m3.BackColor = Color.Pink
                    End If
            End Select
            ' The exception is raised again after marking the fields, so the caller still sees the
            ' failed check.
            Throw expnl
        End Try

    End Sub

    ''' <summary>
    ''' 公費合わせ処理を行う
    ''' </summary>
    ''' <param name="syoguksn"></param>
    ''' <remarks></remarks>
    Private Sub TurningExpenseCombination(ByRef syoguksn As DetailInfo)
        Try
            ' An empty row is neither checked nor adjusted.
            If IsNothing(syoguksn) Then
                Return
            End If

            Dim TargetMonthInfo As BasicInfo = StyleInvoice.GetBasicInfo()
            ' Same check as CheckPublicExpenseCombination, but on a single row instead of the sum
            ' of three.
            StyleInvoice.CheckPublicExpenseCombination(TargetMonthInfo, _
                               syoguksn.GetServiceUnitage, _
                               syoguksn.GetPublicExpenseServiceUnitage(1), _
                               syoguksn.GetPublicExpenseServiceUnitage(2), _
                               syoguksn.GetPublicExpenseServiceUnitage(3), _
                               4)

        Catch expnl As Exception
            ' Here Data(1) is read as an IList whose item 0 is the public expense index and item 1
            ' is the excess to remove.
            Dim idx As Short = CShort(DirectCast(expnl.Data(1), IList).Item(0))
            Dim err As Long = CLng(DirectCast(expnl.Data(1), IList).Item(1))
            ' For example public expense 2 holding 120 units with a reported excess of 20 leaves
            ' 100.
            Dim tanicnt As Long = syoguksn.GetPublicExpenseServiceUnitage(idx) - err
            syoguksn.SetPublicExpenseServiceUnitage(CInt(tanicnt), idx)
            ' The reduced row is written back through StyleInvoice and the exception is not raised
            ' again. Only one adjustment is made per call, without re-running the check.
            StyleInvoice.UpdateDetailInfo(syoguksn)
        Finally

        End Try

    End Sub

    ''' <summary>
    '''　マスター情報をセットする
    ''' </summary>
    ''' <param name="i"></param>
    ''' <remarks></remarks>
    Private Sub SetSyoguksnMaster(ByVal i As Integer)

        Dim syoguInfo As DetailInfo = Nothing

        ' Rows are read fresh from StyleInvoice here, not from detailInfoList.
        Dim syogu1 As IList = StyleInvoice.GetDetailInfoListForSyoguksn(1)
        Dim syogu2 As IList = StyleInvoice.GetDetailInfoListForSyoguksn(2)
        Dim syogu3 As IList = StyleInvoice.GetDetailInfoListForSyoguksn(3)

        syoguInfo = Nothing
        ' The existing list is cleared, or created when Nothing, so after this method each master
        ' list holds exactly one element.
        If Not IsNothing(masterInfoList(1)) Then masterInfoList(1).Clear() Else masterInfoList(1) = New ArrayList()
        ' A copy is made only when the row exists and has a care service, and AndAlso keeps the
        ' DirectCast from running on a Nothing row.
        If Not IsNothing(syogu1(i)) AndAlso Not IsNothing(DirectCast(syogu1(i), DetailInfo).GetCareService) Then
            ' The copy is a new DetailInfo carrying the care service, service units and public
            ' expense units 1 to 3. Other fields keep their defaults, and edits to its unit counts
            ' do not reach the StyleInvoice row.
            syoguInfo = New DetailInfo
            syoguInfo.SetCareService(DirectCast(syogu1(i), DetailInfo).GetCareService)
            syoguInfo.SetServiceUnitage(DirectCast(syogu1(i), DetailInfo).GetServiceUnitage)
            syoguInfo.SetPublicExpenseServiceUnitage(CInt(DirectCast(syogu1(i), DetailInfo).GetPublicExpenseServiceUnitage(1)), 1)
            syoguInfo.SetPublicExpenseServiceUnitage(CInt(DirectCast(syogu1(i), DetailInfo).GetPublicExpenseServiceUnitage(2)), 2)
            syoguInfo.SetPublicExpenseServiceUnitage(CInt(DirectCast(syogu1(i), DetailInfo).GetPublicExpenseServiceUnitage(3)), 3)
        End If
        ' Nothing is added when no copy was made, so position 0 always exists and callers must
        ' handle a Nothing entry.
        masterInfoList(1).Add(syoguInfo)

        syoguInfo = Nothing
        ' Same rebuild as for list 1, using the second list's row at index i.
        If Not IsNothing(masterInfoList(2)) Then masterInfoList(2).Clear() Else masterInfoList(2) = New ArrayList()
        If Not IsNothing(syogu2(i)) AndAlso Not IsNothing(DirectCast(syogu2(i), DetailInfo).GetCareService) Then
            syoguInfo = New DetailInfo
            syoguInfo.SetCareService(DirectCast(syogu2(i), DetailInfo).GetCareService)
            syoguInfo.SetServiceUnitage(DirectCast(syogu2(i), DetailInfo).GetServiceUnitage)
            syoguInfo.SetPublicExpenseServiceUnitage(CInt(DirectCast(syogu2(i), DetailInfo).GetPublicExpenseServiceUnitage(1)), 1)
            syoguInfo.SetPublicExpenseServiceUnitage(CInt(DirectCast(syogu2(i), DetailInfo).GetPublicExpenseServiceUnitage(2)), 2)
            syoguInfo.SetPublicExpenseServiceUnitage(CInt(DirectCast(syogu2(i), DetailInfo).GetPublicExpenseServiceUnitage(3)), 3)
        End If
        masterInfoList(2).Add(syoguInfo)

        syoguInfo = Nothing
        ' Same rebuild for the third list, so all three master lists line up at position 0.
        If Not IsNothing(masterInfoList(3)) Then masterInfoList(3).Clear() Else masterInfoList(3) = New ArrayList()
        If Not IsNothing(syogu3(i)) AndAlso Not IsNothing(DirectCast(syogu3(i), DetailInfo).GetCareService) Then
            syoguInfo = New DetailInfo
            syoguInfo.SetCareService(DirectCast(syogu3(i), DetailInfo).GetCareService)
            syoguInfo.SetServiceUnitage(DirectCast(syogu3(i), DetailInfo).GetServiceUnitage)
            syoguInfo.SetPublicExpenseServiceUnitage(CInt(DirectCast(syogu3(i), DetailInfo).GetPublicExpenseServiceUnitage(1)), 1)
            syoguInfo.SetPublicExpenseServiceUnitage(CInt(DirectCast(syogu3(i), DetailInfo).GetPublicExpenseServiceUnitage(2)), 2)
            syoguInfo.SetPublicExpenseServiceUnitage(CInt(DirectCast(syogu3(i), DetailInfo).GetPublicExpenseServiceUnitage(3)), 3)
        End If
        masterInfoList(3).Add(syoguInfo)

    End Sub

#End Region

End Class
End Namespace
