' Rebuilds the unit and limit figures of the settlement summary control for one record index i.
' SetReDataToControl1 reads the current detail lists (plain, Tkt and BaseUp, each with slots 1 to
' 3) and fills the plan units, the contract limit and the unit price. ResetDataControl reads the
' matching default lists and copies their non-zero unitages into the add-on fields; it does this
' only for certain offices and only when the plan fits within the limit. Both methods recompute
' lbl_ILmtOut in the same way, and ResetDataControl parses the lbl_ILmtIn text, so that label must
' already hold a number. ResetClearDisplayData blanks those labels between records.
#Region "Option Statements"

Option Strict On
Option Explicit On

#End Region

#Region "Imports"

Imports Business.Common.Resource
Imports Business.Invoice
Imports Business.Invoice.Common.Constants
Imports Business.Office.Common.Constants
Imports Business.User.Common.Constants
Imports Business.Common.SDS
#End Region

Namespace UI.Invoice

#Region "SyukeiTankiNyuusyoControl"

    ''' <summary>
    ''' 精算集計制御UC
    ''' </summary>
    Partial Public Class SyukeiTankiNyuusyoControl
        Inherits System.Windows.Forms.UserControl
        Implements IInvoiceDataOperation

#Region "Json"
        ''' <summary>
        ''' Holds a short process value paired with a boolean terminate flag; no member shown here
        ''' reads or writes it.
        ''' </summary>
        Public Structure ProcessTotal
            Public process As Short
            Public flgTerminate As Boolean
        End Structure
#End Region

#Region "画面部品の使用可否設定(内容再建)"

        ''' <summary>
        ''' 画面部品の使用可否設定(内容再建)
        ''' </summary>
        Private Sub ResetDataControl(ByVal i As Integer)

            '請求先または作成元によって項目制御する
            If IsOfficeSyoguksn() = True OrElse IsOfficeTktSyoguksn() = True OrElse IsOfficeBaseUpksn() = True Then

                ' The limit comes back from the label text rather than from totalInfoList.
                ' SetReDataToControl1 fills that label, and ResetClearDisplayData leaves it empty,
                ' so CLng needs a numeric text here and the label must be populated before this
                ' method runs.
                Dim limitAmount As Long = 0
                limitAmount = CLng(lbl_ILmtIn.Text)

                ' Everything below runs only when the planned units do not exceed the limit. For
                ' example, a plan of 900 against a limit of 1000 proceeds; 1100 leaves every field
                ' and lbl_ILmtOut as they were.
                If inm_IKeikakuTani.Value <= limitAmount Then
                    ' Slots 1, 2 and 3 of each default list supply the rows m1, m2 and m3 on
                    ' screen. Any slot whose list is empty stays Nothing, and every use below
                    ' skips it.
                    Dim liDetailInfoHoken As Business.Invoice.TO.DetailInfo = Nothing
                    Dim liDetailInfoKouhi1 As Business.Invoice.TO.DetailInfo = Nothing
                    Dim liDetailInfoKouhi2 As Business.Invoice.TO.DetailInfo = Nothing

                    ' Only an empty list is skipped. A list that has entries but fewer than i + 1
                    ' of them still raises on the indexer, so all non-empty default lists must be
                    ' aligned with totalInfoList by index.
                    If defaultDetailInfoList(1).Count.Equals(0) = False Then
                        liDetailInfoHoken = CType(defaultDetailInfoList(1)(i), Business.Invoice.TO.DetailInfo)
                    End If
                    If defaultDetailInfoList(2).Count.Equals(0) = False Then
                        liDetailInfoKouhi1 = CType(defaultDetailInfoList(2)(i), Business.Invoice.TO.DetailInfo)
                    End If
                    If defaultDetailInfoList(3).Count.Equals(0) = False Then
                        liDetailInfoKouhi2 = CType(defaultDetailInfoList(3)(i), Business.Invoice.TO.DetailInfo)
                    End If

                    ' Same extraction for the Tkt default lists. Their values later depend on the
                    ' icmb_TktKasan_m1..m3 selections.
                    Dim liDetailInfoTktHoken As Business.Invoice.TO.DetailInfo = Nothing
                    Dim liDetailInfoTktKouhi1 As Business.Invoice.TO.DetailInfo = Nothing
                    Dim liDetailInfoTktKouhi2 As Business.Invoice.TO.DetailInfo = Nothing

                    If defaultTktDetailInfoList(1).Count.Equals(0) = False Then
                        liDetailInfoTktHoken = CType(defaultTktDetailInfoList(1)(i), Business.Invoice.TO.DetailInfo)
                    End If
                    If defaultTktDetailInfoList(2).Count.Equals(0) = False Then
                        liDetailInfoTktKouhi1 = CType(defaultTktDetailInfoList(2)(i), Business.Invoice.TO.DetailInfo)
                    End If
                    If defaultTktDetailInfoList(3).Count.Equals(0) = False Then
                        liDetailInfoTktKouhi2 = CType(defaultTktDetailInfoList(3)(i), Business.Invoice.TO.DetailInfo)
                    End If

                    ' Same extraction for the BaseUp default lists. Their values later depend on
                    ' the icmb_BaseKasan_m1..m3 selections.
                    Dim liDetailInfoBaseUpHoken As Business.Invoice.TO.DetailInfo = Nothing
                    Dim liDetailInfoBaseUpKouhi1 As Business.Invoice.TO.DetailInfo = Nothing
                    Dim liDetailInfoBaseUpKouhi2 As Business.Invoice.TO.DetailInfo = Nothing

                    If defaultBaseUpDetailInfoList(1).Count.Equals(0) = False Then
                        liDetailInfoBaseUpHoken = CType(defaultBaseUpDetailInfoList(1)(i), Business.Invoice.TO.DetailInfo)
                    End If
                    If defaultBaseUpDetailInfoList(2).Count.Equals(0) = False Then
                        liDetailInfoBaseUpKouhi1 = CType(defaultBaseUpDetailInfoList(2)(i), Business.Invoice.TO.DetailInfo)
                    End If
                    If defaultBaseUpDetailInfoList(3).Count.Equals(0) = False Then
                        liDetailInfoBaseUpKouhi2 = CType(defaultBaseUpDetailInfoList(3)(i), Business.Invoice.TO.DetailInfo)
                    End If

                    ' In each field name, the column is picked by the unitage: Hoken uses
                    ' GetServiceUnitage, and Kouhi1/2/3 use GetPublicExpenseServiceUnitage(1/2/3).
                    ' The row suffix m1/m2/m3 is picked by the list slot 1/2/3. A zero value is
                    ' never written, so the field keeps whatever text it already had instead of
                    ' being set to 0.
                    If IsNothing(liDetailInfoHoken) = False Then
                        If liDetailInfoHoken.GetServiceUnitage.ToString.Equals("0") = False Then
                            inm_Hoken_KasanTani_m1.Text = liDetailInfoHoken.GetServiceUnitage.ToString
                        End If
                    End If
                    If IsNothing(liDetailInfoKouhi1) = False Then
                        If liDetailInfoKouhi1.GetServiceUnitage.ToString.Equals("0") = False Then
                            inm_Hoken_KasanTani_m2.Text = liDetailInfoKouhi1.GetServiceUnitage.ToString
                        End If
                    End If
                    If IsNothing(liDetailInfoKouhi2) = False Then
                        If liDetailInfoKouhi2.GetServiceUnitage.ToString.Equals("0") = False Then
                            inm_Hoken_KasanTani_m3.Text = liDetailInfoKouhi2.GetServiceUnitage.ToString
                        End If
                    End If
                    ' The Kouhi1 column uses public expense index 1 for each of the three rows.
                    ' The same zero test applies, so a zero leaves the existing text in place.
                    If IsNothing(liDetailInfoHoken) = False Then
                        If liDetailInfoHoken.GetPublicExpenseServiceUnitage(1S).ToString.Equals("0") = False Then
                            inm_Kouhi1_KasanTani_m1.Text = liDetailInfoHoken.GetPublicExpenseServiceUnitage(1S).ToString
                        End If
                    End If
                    If IsNothing(liDetailInfoKouhi1) = False Then
                        If liDetailInfoKouhi1.GetPublicExpenseServiceUnitage(1S).ToString.Equals("0") = False Then
                            inm_Kouhi1_KasanTani_m2.Text = liDetailInfoKouhi1.GetPublicExpenseServiceUnitage(1S).ToString
                        End If
                    End If
                    If IsNothing(liDetailInfoKouhi2) = False Then
                        If liDetailInfoKouhi2.GetPublicExpenseServiceUnitage(1S).ToString.Equals("0") = False Then
                            inm_Kouhi1_KasanTani_m3.Text = liDetailInfoKouhi2.GetPublicExpenseServiceUnitage(1S).ToString
                        End If
                    End If
                    ' Kouhi2 column, public expense index 2, again with one assignment per row and
                    ' non-zero values only.
                    If IsNothing(liDetailInfoHoken) = False Then
                        If liDetailInfoHoken.GetPublicExpenseServiceUnitage(2S).ToString.Equals("0") = False Then
                            inm_Kouhi2_KasanTani_m1.Text = liDetailInfoHoken.GetPublicExpenseServiceUnitage(2S).ToString
                        End If
                    End If
                    If IsNothing(liDetailInfoKouhi1) = False Then
                        If liDetailInfoKouhi1.GetPublicExpenseServiceUnitage(2S).ToString.Equals("0") = False Then
                            inm_Kouhi2_KasanTani_m2.Text = liDetailInfoKouhi1.GetPublicExpenseServiceUnitage(2S).ToString
                        End If
                    End If
                    If IsNothing(liDetailInfoKouhi2) = False Then
                        If liDetailInfoKouhi2.GetPublicExpenseServiceUnitage(2S).ToString.Equals("0") = False Then
                            inm_Kouhi2_KasanTani_m3.Text = liDetailInfoKouhi2.GetPublicExpenseServiceUnitage(2S).ToString
                        End If
                    End If
                    ' Kouhi3 column, public expense index 3, completing the four columns for the
                    ' plain default lists.
                    If IsNothing(liDetailInfoHoken) = False Then
                        If liDetailInfoHoken.GetPublicExpenseServiceUnitage(3S).ToString.Equals("0") = False Then
                            inm_Kouhi3_KasanTani_m1.Text = liDetailInfoHoken.GetPublicExpenseServiceUnitage(3S).ToString
                        End If
                    End If
                    If IsNothing(liDetailInfoKouhi1) = False Then
                        If liDetailInfoKouhi1.GetPublicExpenseServiceUnitage(3S).ToString.Equals("0") = False Then
                            inm_Kouhi3_KasanTani_m2.Text = liDetailInfoKouhi1.GetPublicExpenseServiceUnitage(3S).ToString
                        End If
                    End If
                    If IsNothing(liDetailInfoKouhi2) = False Then
                        If liDetailInfoKouhi2.GetPublicExpenseServiceUnitage(3S).ToString.Equals("0") = False Then
                            inm_Kouhi3_KasanTani_m3.Text = liDetailInfoKouhi2.GetPublicExpenseServiceUnitage(3S).ToString
                        End If
                    End If

                    ' Tkt rows add a second condition: the combo box of the same row must not read
                    ' 加算なし. For example, if icmb_TktKasan_m2 reads 加算なし, nothing is written to any
                    ' m2 Tkt field, even when the unitage is non-zero.
                    If IsNothing(liDetailInfoTktHoken) = False Then
                        If liDetailInfoTktHoken.GetServiceUnitage.ToString.Equals("0") = False AndAlso
                           Not icmb_TktKasan_m1.Text.Equals("加算なし") Then
                            inm_Hoken_TktKasanTani_m1.Text = liDetailInfoTktHoken.GetServiceUnitage.ToString
                        End If
                    End If
                    If IsNothing(liDetailInfoTktKouhi1) = False Then
                        If liDetailInfoTktKouhi1.GetServiceUnitage.ToString.Equals("0") = False AndAlso
                           Not icmb_TktKasan_m2.Text.Equals("加算なし") Then
                            inm_Hoken_TktKasanTani_m2.Text = liDetailInfoTktKouhi1.GetServiceUnitage.ToString
                        End If
                    End If
                    If IsNothing(liDetailInfoTktKouhi2) = False Then
                        If liDetailInfoTktKouhi2.GetServiceUnitage.ToString.Equals("0") = False AndAlso
                           Not icmb_TktKasan_m3.Text.Equals("加算なし") Then
                            inm_Hoken_TktKasanTani_m3.Text = liDetailInfoTktKouhi2.GetServiceUnitage.ToString
                        End If
                    End If
                    ' The public expense columns of the Tkt block follow the same pairing: row m1
                    ' uses combo m1 and slot 1, m2 uses combo m2 and slot 2, and m3 uses combo m3
                    ' and slot 3.
                    If IsNothing(liDetailInfoTktHoken) = False Then
                        If liDetailInfoTktHoken.GetPublicExpenseServiceUnitage(1S).ToString.Equals("0") = False AndAlso
                           Not icmb_TktKasan_m1.Text.Equals("加算なし") Then
                            inm_Kouhi1_TktKasanTani_m1.Text = liDetailInfoTktHoken.GetPublicExpenseServiceUnitage(1S).ToString
                        End If
                    End If
                    If IsNothing(liDetailInfoTktKouhi1) = False Then
                        If liDetailInfoTktKouhi1.GetPublicExpenseServiceUnitage(1S).ToString.Equals("0") = False AndAlso
                           Not icmb_TktKasan_m2.Text.Equals("加算なし") Then
                            inm_Kouhi1_TktKasanTani_m2.Text = liDetailInfoTktKouhi1.GetPublicExpenseServiceUnitage(1S).ToString
                        End If
                    End If
                    If IsNothing(liDetailInfoTktKouhi2) = False Then
                        If liDetailInfoTktKouhi2.GetPublicExpenseServiceUnitage(1S).ToString.Equals("0") = False AndAlso
                           Not icmb_TktKasan_m3.Text.Equals("加算なし") Then
                            inm_Kouhi1_TktKasanTani_m3.Text = liDetailInfoTktKouhi2.GetPublicExpenseServiceUnitage(1S).ToString
                        End If
                    End If
                    If IsNothing(liDetailInfoTktHoken) = False Then
                        If liDetailInfoTktHoken.GetPublicExpenseServiceUnitage(2S).ToString.Equals("0") = False AndAlso
                           Not icmb_TktKasan_m1.Text.Equals("加算なし") Then
                            inm_Kouhi2_TktKasanTani_m1.Text = liDetailInfoTktHoken.GetPublicExpenseServiceUnitage(2S).ToString
                        End If
                    End If
                    If IsNothing(liDetailInfoTktKouhi1) = False Then
                        If liDetailInfoTktKouhi1.GetPublicExpenseServiceUnitage(2S).ToString.Equals("0") = False AndAlso
                           Not icmb_TktKasan_m2.Text.Equals("加算なし") Then
                            inm_Kouhi2_TktKasanTani_m2.Text = liDetailInfoTktKouhi1.GetPublicExpenseServiceUnitage(2S).ToString
                        End If
                    End If
                    If IsNothing(liDetailInfoTktKouhi2) = False Then
                        If liDetailInfoTktKouhi2.GetPublicExpenseServiceUnitage(2S).ToString.Equals("0") = False AndAlso
                           Not icmb_TktKasan_m3.Text.Equals("加算なし") Then
                            inm_Kouhi2_TktKasanTani_m3.Text = liDetailInfoTktKouhi2.GetPublicExpenseServiceUnitage(2S).ToString
                        End If
                    End If
                    If IsNothing(liDetailInfoTktHoken) = False Then
                        If liDetailInfoTktHoken.GetPublicExpenseServiceUnitage(3S).ToString.Equals("0") = False AndAlso
                           Not icmb_TktKasan_m1.Text.Equals("加算なし") Then
                            inm_Kouhi3_TktKasanTani_m1.Text = liDetailInfoTktHoken.GetPublicExpenseServiceUnitage(3S).ToString
                        End If
                    End If
                    If IsNothing(liDetailInfoTktKouhi1) = False Then
                        If liDetailInfoTktKouhi1.GetPublicExpenseServiceUnitage(3S).ToString.Equals("0") = False AndAlso
                           Not icmb_TktKasan_m2.Text.Equals("加算なし") Then
                            inm_Kouhi3_TktKasanTani_m2.Text = liDetailInfoTktKouhi1.GetPublicExpenseServiceUnitage(3S).ToString
                        End If
                    End If
                    If IsNothing(liDetailInfoTktKouhi2) = False Then
                        If liDetailInfoTktKouhi2.GetPublicExpenseServiceUnitage(3S).ToString.Equals("0") = False AndAlso
                           Not icmb_TktKasan_m3.Text.Equals("加算なし") Then
                            inm_Kouhi3_TktKasanTani_m3.Text = liDetailInfoTktKouhi2.GetPublicExpenseServiceUnitage(3S).ToString
                        End If
                    End If


                    ' The BaseUp block mirrors the Tkt block, using the icmb_BaseKasan combos and
                    ' the BaseKasanTani fields. The zero test and the 加算なし test both apply.
                    If IsNothing(liDetailInfoBaseUpHoken) = False Then
                        If liDetailInfoBaseUpHoken.GetServiceUnitage.ToString.Equals("0") = False AndAlso
                           Not icmb_BaseKasan_m1.Text.Equals("加算なし") Then
                            inm_Hoken_BaseKasanTani_m1.Text = liDetailInfoBaseUpHoken.GetServiceUnitage.ToString
                        End If
                    End If
                    If IsNothing(liDetailInfoBaseUpKouhi1) = False Then
                        If liDetailInfoBaseUpKouhi1.GetServiceUnitage.ToString.Equals("0") = False AndAlso
                           Not icmb_BaseKasan_m2.Text.Equals("加算なし") Then
                            inm_Hoken_BaseKasanTani_m2.Text = liDetailInfoBaseUpKouhi1.GetServiceUnitage.ToString
                        End If
                    End If
                    If IsNothing(liDetailInfoBaseUpKouhi2) = False Then
                        If liDetailInfoBaseUpKouhi2.GetServiceUnitage.ToString.Equals("0") = False AndAlso
                           Not icmb_BaseKasan_m3.Text.Equals("加算なし") Then
                            inm_Hoken_BaseKasanTani_m3.Text = liDetailInfoBaseUpKouhi2.GetServiceUnitage.ToString
                        End If
                    End If
                    If IsNothing(liDetailInfoBaseUpHoken) = False Then
                        If liDetailInfoBaseUpHoken.GetPublicExpenseServiceUnitage(1S).ToString.Equals("0") = False AndAlso
                           Not icmb_BaseKasan_m1.Text.Equals("加算なし") Then
                            inm_Kouhi1_BaseKasanTani_m1.Text = liDetailInfoBaseUpHoken.GetPublicExpenseServiceUnitage(1S).ToString
                        End If
                    End If
                    If IsNothing(liDetailInfoBaseUpKouhi1) = False Then
                        If liDetailInfoBaseUpKouhi1.GetPublicExpenseServiceUnitage(1S).ToString.Equals("0") = False AndAlso
                           Not icmb_BaseKasan_m2.Text.Equals("加算なし") Then
                            inm_Kouhi1_BaseKasanTani_m2.Text = liDetailInfoBaseUpKouhi1.GetPublicExpenseServiceUnitage(1S).ToString
                        End If
                    End If
                    If IsNothing(liDetailInfoBaseUpKouhi2) = False Then
                        If liDetailInfoBaseUpKouhi2.GetPublicExpenseServiceUnitage(1S).ToString.Equals("0") = False AndAlso
                           Not icmb_BaseKasan_m3.Text.Equals("加算なし") Then
                            inm_Kouhi1_BaseKasanTani_m3.Text = liDetailInfoBaseUpKouhi2.GetPublicExpenseServiceUnitage(1S).ToString
                        End If
                    End If
                    If IsNothing(liDetailInfoBaseUpHoken) = False Then
                        If liDetailInfoBaseUpHoken.GetPublicExpenseServiceUnitage(2S).ToString.Equals("0") = False AndAlso
                           Not icmb_BaseKasan_m1.Text.Equals("加算なし") Then
                            inm_Kouhi2_BaseKasanTani_m1.Text = liDetailInfoBaseUpHoken.GetPublicExpenseServiceUnitage(2S).ToString
                        End If
                    End If
                    If IsNothing(liDetailInfoBaseUpKouhi1) = False Then
                        If liDetailInfoBaseUpKouhi1.GetPublicExpenseServiceUnitage(2S).ToString.Equals("0") = False AndAlso
                           Not icmb_BaseKasan_m2.Text.Equals("加算なし") Then
                            inm_Kouhi2_BaseKasanTani_m2.Text = liDetailInfoBaseUpKouhi1.GetPublicExpenseServiceUnitage(2S).ToString
                        End If
                    End If
                    If IsNothing(liDetailInfoBaseUpKouhi2) = False Then
                        If liDetailInfoBaseUpKouhi2.GetPublicExpenseServiceUnitage(2S).ToString.Equals("0") = False AndAlso
                           Not icmb_BaseKasan_m3.Text.Equals("加算なし") Then
                            inm_Kouhi2_BaseKasanTani_m3.Text = liDetailInfoBaseUpKouhi2.GetPublicExpenseServiceUnitage(2S).ToString
                        End If
                    End If
                    If IsNothing(liDetailInfoBaseUpHoken) = False Then
                        If liDetailInfoBaseUpHoken.GetPublicExpenseServiceUnitage(3S).ToString.Equals("0") = False AndAlso
                           Not icmb_BaseKasan_m1.Text.Equals("加算なし") Then
                            inm_Kouhi3_BaseKasanTani_m1.Text = liDetailInfoBaseUpHoken.GetPublicExpenseServiceUnitage(3S).ToString
                        End If
                    End If
                    If IsNothing(liDetailInfoBaseUpKouhi1) = False Then
                        If liDetailInfoBaseUpKouhi1.GetPublicExpenseServiceUnitage(3S).ToString.Equals("0") = False AndAlso
                           Not icmb_BaseKasan_m2.Text.Equals("加算なし") Then
                            inm_Kouhi3_BaseKasanTani_m2.Text = liDetailInfoBaseUpKouhi1.GetPublicExpenseServiceUnitage(3S).ToString
                        End If
                    End If
                    If IsNothing(liDetailInfoBaseUpKouhi2) = False Then
                        If liDetailInfoBaseUpKouhi2.GetPublicExpenseServiceUnitage(3S).ToString.Equals("0") = False AndAlso
                           Not icmb_BaseKasan_m3.Text.Equals("加算なし") Then
                            inm_Kouhi3_BaseKasanTani_m3.Text = liDetailInfoBaseUpKouhi2.GetPublicExpenseServiceUnitage(3S).ToString
                        End If
                    End If

                    ' Adds up the plain service unitage of the three default slots. Missing slots
                    ' contribute nothing, and zero values add nothing.
                    Dim Hoken_Total As Long = 0
                    If IsNothing(liDetailInfoHoken) = False Then
                        Hoken_Total = Hoken_Total + liDetailInfoHoken.GetServiceUnitage
                    End If
                    If IsNothing(liDetailInfoKouhi1) = False Then
                        Hoken_Total = Hoken_Total + liDetailInfoKouhi1.GetServiceUnitage
                    End If
                    If IsNothing(liDetailInfoKouhi2) = False Then
                        Hoken_Total = Hoken_Total + liDetailInfoKouhi2.GetServiceUnitage
                    End If

                    ' A Tkt unitage counts only when the plain default slot of the same row also
                    ' exists and its combo is not 加算なし. The field filling above does not need the
                    ' plain slot, so a displayed Tkt value can be absent from this total.
                    If IsNothing(liDetailInfoHoken) = False AndAlso IsNothing(liDetailInfoTktHoken) = False AndAlso
                       Not icmb_TktKasan_m1.Text.Equals("加算なし") Then
                        Hoken_Total = Hoken_Total + liDetailInfoTktHoken.GetServiceUnitage
                    End If
                    If IsNothing(liDetailInfoKouhi1) = False AndAlso IsNothing(liDetailInfoTktKouhi1) = False AndAlso
                       Not icmb_TktKasan_m2.Text.Equals("加算なし") Then
                        Hoken_Total = Hoken_Total + liDetailInfoTktKouhi1.GetServiceUnitage
                    End If
                    If IsNothing(liDetailInfoKouhi2) = False AndAlso IsNothing(liDetailInfoTktKouhi2) = False AndAlso
                       Not icmb_TktKasan_m3.Text.Equals("加算なし") Then
                        Hoken_Total = Hoken_Total + liDetailInfoTktKouhi2.GetServiceUnitage
                    End If

                    ' BaseUp unitages join the total under the same rules. Example: plain slot 1 =
                    ' 100, Tkt slot 1 = 20 with combo m1 set to something other than 加算なし, BaseUp
                    ' slot 1 = 5 with icmb_BaseKasan_m1 reading 加算なし; slots 2 and 3 are empty. The
                    ' total is 120.
                    If IsNothing(liDetailInfoHoken) = False AndAlso IsNothing(liDetailInfoBaseUpHoken) = False AndAlso
                       Not icmb_BaseKasan_m1.Text.Equals("加算なし") Then
                        Hoken_Total = Hoken_Total + liDetailInfoBaseUpHoken.GetServiceUnitage
                    End If
                    If IsNothing(liDetailInfoKouhi1) = False AndAlso IsNothing(liDetailInfoBaseUpKouhi1) = False AndAlso
                       Not icmb_BaseKasan_m2.Text.Equals("加算なし") Then
                        Hoken_Total = Hoken_Total + liDetailInfoBaseUpKouhi1.GetServiceUnitage
                    End If
                    If IsNothing(liDetailInfoKouhi2) = False AndAlso IsNothing(liDetailInfoBaseUpKouhi2) = False AndAlso
                       Not icmb_BaseKasan_m3.Text.Equals("加算なし") Then
                        Hoken_Total = Hoken_Total + liDetailInfoBaseUpKouhi2.GetServiceUnitage
                    End If

                    ' The total is added only when at least one of the nine slots exists and the
                    ' page is not in Reference mode. Otherwise the plain management-off amount is
                    ' shown.
                    If (IsNothing(liDetailInfoHoken) = False OrElse IsNothing(liDetailInfoKouhi1) = False OrElse
                       IsNothing(liDetailInfoKouhi2) = False OrElse
                       IsNothing(liDetailInfoTktHoken) = False OrElse IsNothing(liDetailInfoTktKouhi1) = False OrElse
                       IsNothing(liDetailInfoTktKouhi2) = False OrElse
                       IsNothing(liDetailInfoBaseUpHoken) = False OrElse IsNothing(liDetailInfoBaseUpKouhi1) = False OrElse
                       IsNothing(liDetailInfoBaseUpKouhi2) = False) AndAlso
                       currentMode <> PageMode.Reference Then
                        ' Worked case: a management-off amount of 3000 plus a total of 120
                        ' displays as "3,120". The "#,0" format adds thousands separators and
                        ' drops decimals.
                        lbl_ILmtOut.Text = CStr(Format(CType(totalInfoList(i), Business.Invoice.TO.TotalInfo).GetUnitsLimitAmountManagementOff + Hoken_Total, "#,0"))
                    Else
                        ' With no slot present, or in Reference mode, the example above shows
                        ' "3,000".
                        lbl_ILmtOut.Text = CStr(Format(CType(totalInfoList(i), Business.Invoice.TO.TotalInfo).GetUnitsLimitAmountManagementOff, "#,0"))
                    End If

                End If
            End If

        End Sub

#End Region

#Region "画面部品値初期化"

        ''' <summary>
        ''' 画面部品値初期化
        ''' </summary>
        Private Sub ResetClearDisplayData()

            '請求区分
            icmb_Code.Enabled = True
            '一覧
            spr_List.Enabled = True
            '法別番号1
            lbl_LawNo1.Text = String.Empty
            '法別番号2
            lbl_LawNo2.Text = String.Empty
            '法別番号3
            lbl_LawNo3.Text = String.Empty
            '給付率1(本人/家族)
            lbl_BenefitRate1.Text = String.Empty
            '給付率2(本人/家族)
            lbl_BenefitRate2.Text = String.Empty
            '給付率3(本人/家族)
            lbl_BenefitRate3.Text = String.Empty
            '一部負担金(円)1
            lbl_OwnBurdenAmount1.Text = String.Empty
            '一部負担金(円)2
            lbl_OwnBurdenAmount2.Text = String.Empty
            '一部負担金(円)3
            lbl_OwnBurdenAmount3.Text = String.Empty
            '計画単位数
            inm_IKeikakuTani.Text = String.Empty
            ' Puts the background back to white so that any colour set for the previous record
            ' does not carry over.
            inm_IKeikakuTani.BackColor = Color.White
            '契約支給量(総計)
            lbl_ILmtIn.Text = String.Empty
            ' The figures rebuilt by SetReDataToControl1 and ResetDataControl are blanked here.
            ' The inm_*KasanTani* fields are not touched, and ResetDataControl only overwrites
            ' them with non-zero values.
            lbl_ILmtOut.Text = String.Empty
            ' Clears the per-law totals and the public expense unit prices, which are filled
            ' elsewhere.
            lbl_TotalLawNo1.Text = String.Empty
            lbl_TotalLawNo2.Text = String.Empty
            lbl_TotalLawNo3.Text = String.Empty
            lbl_totalUnitage.Text = String.Empty
            lbl_publicExpenseUnitPrice1.Text = String.Empty
            lbl_publicExpenseUnitPrice2.Text = String.Empty
            lbl_publicExpenseUnitPrice3.Text = String.Empty
            '単位単価
            lbl_UnitPrice.Text = String.Empty
            ' Clears the four rate labels for insurance and the three public expense entries.
            lbl_GRituHkn.Text = String.Empty
            lbl_GRituKh1.Text = String.Empty
            lbl_GRituKh2.Text = String.Empty
            lbl_GRituKh3.Text = String.Empty
            '保険請求金額
            inm_InsuranceAmountClaimed.Text = String.Empty
            ' Each editable claim and weighted amount field gets both its text cleared and its
            ' background reset.
            inm_InsuranceAmountClaimed.BackColor = Color.White
            '公費請求額1
            inm_PublicExpenseAmountClaimed1.Text = String.Empty
            inm_PublicExpenseAmountClaimed1.BackColor = Color.White
            '公費請求額2
            inm_PublicExpenseAmountClaimed2.Text = String.Empty
            inm_PublicExpenseAmountClaimed2.BackColor = Color.White
            '公費請求額3
            inm_PublicExpenseAmountClaimed3.Text = String.Empty
            inm_PublicExpenseAmountClaimed3.BackColor = Color.White
            '保険利用者加重分金額
            inm_InsuranceUserWeightedAmount.Text = String.Empty
            inm_InsuranceUserWeightedAmount.BackColor = Color.White
            '公費利用者加重分金額1
            inm_PublicExpenseUserWeightedAmount1.Text = String.Empty
            inm_PublicExpenseUserWeightedAmount1.BackColor = Color.White
            '公費利用者加重分金額2
            inm_PublicExpenseUserWeightedAmount2.Text = String.Empty
            inm_PublicExpenseUserWeightedAmount2.BackColor = Color.White
            '公費利用者加重分金額3
            inm_PublicExpenseUserWeightedAmount3.Text = String.Empty
            inm_PublicExpenseUserWeightedAmount3.BackColor = Color.White
            '公費負担者番号1金額兼請求額表示
            lbl_Kouhi1_Kasan.Text = String.Empty
            '公費負担者番号2金額兼請求額表示
            lbl_Kouhi2_Kasan.Text = String.Empty
            '公費負担者番号3金額兼請求額表示
            lbl_Kouhi3_Kasan.Text = String.Empty

            ' Hides the group again, so another path must show it once a record qualifies.
            grp_TradingVolume.Visible = False
        End Sub


#End Region

#Region "画面部品に値設定(内容再建1)"

        ''' <summary>
        ''' 画面部品に値設定(内容再建1)
        ''' </summary>
        Private Sub SetReDataToControl1(ByVal i As Integer)

            ' These lists are indexed without count checks, unlike the default lists in
            ' ResetDataControl. Each of slots 1 to 3 in all three lists must hold at least i + 1
            ' entries, although an entry may itself be Nothing.
            Dim lobjHokenTotalInfo As Business.Invoice.TO.DetailInfo = CType(detailInfoList.Item(1).Item(i), Business.Invoice.TO.DetailInfo)
            Dim lobjKohi1TotalInfo As Business.Invoice.TO.DetailInfo = CType(detailInfoList.Item(2).Item(i), Business.Invoice.TO.DetailInfo)
            Dim lobjKohi2TotalInfo As Business.Invoice.TO.DetailInfo = CType(detailInfoList.Item(3).Item(i), Business.Invoice.TO.DetailInfo)

            ' Tkt slots at the same index i, used only for the total below.
            Dim lobjHokenTktTotalInfo As Business.Invoice.TO.DetailInfo = CType(tktDetailInfoList.Item(1).Item(i), Business.Invoice.TO.DetailInfo)
            Dim lobjKohi1TktTotalInfo As Business.Invoice.TO.DetailInfo = CType(tktDetailInfoList.Item(2).Item(i), Business.Invoice.TO.DetailInfo)
            Dim lobjKohi2TktTotalInfo As Business.Invoice.TO.DetailInfo = CType(tktDetailInfoList.Item(3).Item(i), Business.Invoice.TO.DetailInfo)

            ' BaseUp slots at the same index i, also used only for the total.
            Dim lobjHokenBaseUpTotalInfo As Business.Invoice.TO.DetailInfo = CType(baseUpDetailInfoList.Item(1).Item(i), Business.Invoice.TO.DetailInfo)
            Dim lobjKohi1BaseUpTotalInfo As Business.Invoice.TO.DetailInfo = CType(baseUpDetailInfoList.Item(2).Item(i), Business.Invoice.TO.DetailInfo)
            Dim lobjKohi2BaseUpTotalInfo As Business.Invoice.TO.DetailInfo = CType(baseUpDetailInfoList.Item(3).Item(i), Business.Invoice.TO.DetailInfo)

            ' Declared as Integer, while ResetDataControl uses Long. Each addition is converted
            ' back to Integer.
            Dim Hoken_Total1 As Integer = 0

            '計画単位数
            inm_IKeikakuTani.Text = CType(totalInfoList.Item(i), Business.Invoice.TO.TotalInfo).GetPlanUnits.ToString
            '契約支給量(総計)
            lbl_ILmtIn.Text = CStr(Format(CType(totalInfoList.Item(i), Business.Invoice.TO.TotalInfo).GetUnitsLimitAmountManagement, "#,0"))

            ' Adds the plain service unitage of each present slot, as ResetDataControl does.
            Hoken_Total1 = 0
            If IsNothing(lobjHokenTotalInfo) = False Then
                Hoken_Total1 = CType(Hoken_Total1 + lobjHokenTotalInfo.GetServiceUnitage, Integer)
            End If
            If IsNothing(lobjKohi1TotalInfo) = False Then
                Hoken_Total1 = CType(Hoken_Total1 + lobjKohi1TotalInfo.GetServiceUnitage, Integer)
            End If
            If IsNothing(lobjKohi2TotalInfo) = False Then
                Hoken_Total1 = CType(Hoken_Total1 + lobjKohi2TotalInfo.GetServiceUnitage, Integer)
            End If

            ' Tkt unitage counts when the plain slot of the same row exists. Unlike
            ' ResetDataControl, no combo box is consulted. Example: plain slot 2 = 50 and Tkt slot
            ' 2 = 10 give 60 here, even if icmb_TktKasan_m2 reads 加算なし.
            If IsNothing(lobjHokenTotalInfo) = False AndAlso IsNothing(lobjHokenTktTotalInfo) = False Then
                Hoken_Total1 = CType(Hoken_Total1 + lobjHokenTktTotalInfo.GetServiceUnitage, Integer)
            End If
            If IsNothing(lobjKohi1TotalInfo) = False AndAlso IsNothing(lobjKohi1TktTotalInfo) = False Then
                Hoken_Total1 = CType(Hoken_Total1 + lobjKohi1TktTotalInfo.GetServiceUnitage, Integer)
            End If
            If IsNothing(lobjKohi2TotalInfo) = False AndAlso IsNothing(lobjKohi2TktTotalInfo) = False Then
                Hoken_Total1 = CType(Hoken_Total1 + lobjKohi2TktTotalInfo.GetServiceUnitage, Integer)
            End If

            ' BaseUp unitages are added under the same row pairing, again regardless of the
            ' BaseKasan combos.
            If IsNothing(lobjHokenTotalInfo) = False AndAlso IsNothing(lobjHokenBaseUpTotalInfo) = False Then
                Hoken_Total1 = CType(Hoken_Total1 + lobjHokenBaseUpTotalInfo.GetServiceUnitage, Integer)
            End If
            If IsNothing(lobjKohi1TotalInfo) = False AndAlso IsNothing(lobjKohi1BaseUpTotalInfo) = False Then
                Hoken_Total1 = CType(Hoken_Total1 + lobjKohi1BaseUpTotalInfo.GetServiceUnitage, Integer)
            End If
            If IsNothing(lobjKohi2TotalInfo) = False AndAlso IsNothing(lobjKohi2BaseUpTotalInfo) = False Then
                Hoken_Total1 = CType(Hoken_Total1 + lobjKohi2BaseUpTotalInfo.GetServiceUnitage, Integer)
            End If

            ' Uses the same presence and Reference-mode rule as ResetDataControl, so both methods
            ' compute lbl_ILmtOut the same way. They differ only in which lists feed the total and
            ' in the combo checks.
            If (IsNothing(lobjHokenTotalInfo) = False OrElse IsNothing(lobjKohi1TotalInfo) = False OrElse
               IsNothing(lobjKohi2TotalInfo) = False OrElse
               IsNothing(lobjHokenTktTotalInfo) = False OrElse IsNothing(lobjKohi1TktTotalInfo) = False OrElse
               IsNothing(lobjKohi2TktTotalInfo) = False OrElse
               IsNothing(lobjHokenBaseUpTotalInfo) = False OrElse IsNothing(lobjKohi1BaseUpTotalInfo) = False OrElse
               IsNothing(lobjKohi2BaseUpTotalInfo) = False) AndAlso
               currentMode <> PageMode.Reference Then
                ' Example: a management-off amount of 2500 and a total of 60 display as "2,560".
                lbl_ILmtOut.Text = CStr(Format(CType(totalInfoList.Item(i), Business.Invoice.TO.TotalInfo).GetUnitsLimitAmountManagementOff + Hoken_Total1, "#,0"))
            Else
                ' The unit price written after this divides GetUnitPrice by 100 using floating
                ' division and formats it with two decimals, so 1072 shows as "10.72".
                lbl_ILmtOut.Text = CStr(Format(CType(totalInfoList.Item(i), Business.Invoice.TO.TotalInfo).GetUnitsLimitAmountManagementOff, "#,0"))
            End If

            '単位単価
            lbl_UnitPrice.Text = CStr(Format(CType(totalInfoList.Item(i), Business.Invoice.TO.TotalInfo).GetUnitPrice / 100, "#0.00"))

        End Sub


#End Region

    End Class
#End Region

End Namespace
