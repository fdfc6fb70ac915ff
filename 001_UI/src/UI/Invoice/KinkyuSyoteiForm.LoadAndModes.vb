' Sets up the emergency-treatment detail form when it loads, and holds the helpers that clear,
' recolor and enable its fields. On load, the form keeps references to the invoice's emergency
' record and detail list, and AssembleLoadMeisaiData copies each detail field by field into
' saveLoadDetailList. When there are no details, the form fills in defaults and adds one blank
' detail, so page 1 always exists. It then shows the header, page 1 and the page count, and
' enables or disables the fields according to currentMode. CheckEndPageTeiyo is a check on the
' last page that jumps to that page and throws when a required entry is blank.
Imports Business.Invoice.TO
Imports Business.Invoice.DAO
Imports Business.Invoice
Imports Common.Log
Imports Common.IO
Imports Common.Info
Imports UI.Common
Imports Common.Resource

Namespace UI.Invoice
Partial Public Class KinkyuSyoteiForm
    Inherits System.Windows.Forms.Form

    '--------------------
    ' メンバー変数 保存用リカバリー明細TOリストTO

    '増減項目クリア
    Private Sub ClearMeisaiData()
        ' Clears the initial and current wound-name sets, three entries each, along with their
        ' start dates.
        ied_ShoteSyoubyou1.Text = String.Empty
        ied_ShoteSyoubyou2.Text = String.Empty
        ied_ShoteSyoubyou3.Text = String.Empty
        idt_ShoteCDate1.DominicalDate = String.Empty
        idt_ShoteCDate2.DominicalDate = String.Empty
        idt_ShoteCDate3.DominicalDate = String.Empty
        ' Each date is cleared first and its era combo is then set back to index 1, the same index
        ' the form uses after load.
        idt_ShoteCDate1.Gengou.SelectedIndex = 1
        idt_ShoteCDate2.Gengou.SelectedIndex = 1
        idt_ShoteCDate3.Gengou.SelectedIndex = 1

        ied_Syoubyou1.Text = String.Empty
        ied_Syoubyou2.Text = String.Empty
        ied_Syoubyou3.Text = String.Empty
        idt_CDate1.DominicalDate = String.Empty
        idt_CDate2.DominicalDate = String.Empty
        idt_CDate3.DominicalDate = String.Empty
        idt_CDate1.Gengou.SelectedIndex = 1
        idt_CDate2.Gengou.SelectedIndex = 1
        idt_CDate3.Gengou.SelectedIndex = 1

        '適用
        ' 一部のコードのみ、下記理由により、バックカラーをクリアしない
        ' 諸記録・経過の帳票印字時に文字数によってフォントの太さを変えている（「★」等の文字に関して）
        ied_Tekiyo1.Text = String.Empty
        ' Only the Text is reset here, so the pink marker that CheckEndPageTeiyo puts on
        ' ied_Tekiyo1 is not undone by this method.
        ied_Tekiyo2.Text = String.Empty
        ied_Tekiyo3.Text = String.Empty
        ied_Tekiyo4.Text = String.Empty
        ied_Tekiyo5.Text = String.Empty
        ied_Tekiyo6.Text = String.Empty
        ied_Tekiyo7.Text = String.Empty
        ied_Tekiyo8.Text = String.Empty
        ied_Tekiyo9.Text = String.Empty
        ied_Tekiyo10.Text = String.Empty
        ied_Tekiyo11.Text = String.Empty
        ied_Tekiyo12.Text = String.Empty
        ied_Tekiyo13.Text = String.Empty
        ied_Tekiyo14.Text = String.Empty
        ied_Tekiyo15.Text = String.Empty
        ied_Tekiyo16.Text = String.Empty
        ied_Tekiyo17.Text = String.Empty
        ied_Tekiyo18.Text = String.Empty
        ied_Tekiyo19.Text = String.Empty
        ied_Tekiyo20.Text = String.Empty

        '転医
        ied_OMedical.Text = String.Empty
        ' Each institution name is cleared together with its paired day count: ied_OMedical with
        ' inm_ODate, and ied_TMedical with inm_TDate.
        inm_ODate.Text = Nothing
        '施術日数
        ied_TMedical.Text = String.Empty
        inm_TDate.Text = Nothing

    End Sub

    '項目クリア
    Private Sub ClearSyukeiData()

        '特殊
        inm_Tokutei1.Text = Nothing
        ' Resets only the five Tokutei and three TokuteiKouhi numeric fields; wound, date and
        ' Tekiyo fields belong to ClearMeisaiData, so a full reset needs both methods.
        inm_Tokutei2.Text = Nothing
        inm_Tokutei3.Text = Nothing
        inm_Tokutei4.Text = Nothing
        inm_Tokutei5.Text = Nothing

        '特殊公費
        inm_TokuteiKouhi1.Text = Nothing
        inm_TokuteiKouhi2.Text = Nothing
        inm_TokuteiKouhi3.Text = Nothing

    End Sub

    ''' <summary>
    ''' Date controls are colored through ComboColor rather than BackColor, and the wound-name and
    ''' Tekiyo text boxes are not recolored at all.
    ''' </summary>
    Private Sub SetAllControlBackColor(ByVal color As Color)

        '項目-傷病名・初診年月日・転帰またはコメント
        idt_ShoteCDate1.ComboColor = color
        idt_ShoteCDate2.ComboColor = color
        idt_ShoteCDate3.ComboColor = color

        idt_CDate1.ComboColor = color
        idt_CDate2.ComboColor = color
        idt_CDate3.ComboColor = color

        '転医
        ied_OMedical.BackColor = color
        inm_ODate.BackColor = color
        '施術日数
        ied_TMedical.BackColor = color
        inm_TDate.BackColor = color

        '特殊
        inm_Tokutei1.BackColor = color
        inm_Tokutei2.BackColor = color
        inm_Tokutei3.BackColor = color
        inm_Tokutei4.BackColor = color
        inm_Tokutei5.BackColor = color

        '特殊公費
        inm_TokuteiKouhi1.BackColor = color
        inm_TokuteiKouhi2.BackColor = color
        inm_TokuteiKouhi3.BackColor = color

    End Sub


    Private Sub SetAllControlMode(ByVal mode As Boolean)
        ' The branch depends on currentMode, not only on the argument. In Reference mode each
        ' field is toggled on its own and the group boxes keep their state. In any other mode the
        ' six group boxes are toggled as a whole.
        If currentMode = PageMode.Reference Then

            '項目-傷病名・初診年月日・転帰またはコメント
            ied_ShoteSyoubyou1.Enabled = mode
            ied_ShoteSyoubyou2.Enabled = mode
            ied_ShoteSyoubyou3.Enabled = mode
            idt_ShoteCDate1.Enabled = mode
            idt_ShoteCDate2.Enabled = mode
            idt_ShoteCDate3.Enabled = mode

            ied_Syoubyou1.Enabled = mode
            ied_Syoubyou2.Enabled = mode
            ied_Syoubyou3.Enabled = mode
            idt_CDate1.Enabled = mode
            idt_CDate2.Enabled = mode
            idt_CDate3.Enabled = mode

            '転医
            ied_OMedical.Enabled = mode
            ied_TMedical.Enabled = mode
            inm_ODate.Enabled = mode
            inm_TDate.Enabled = mode

            '適用
            ied_Tekiyo1.Enabled = mode
            ied_Tekiyo2.Enabled = mode
            ied_Tekiyo3.Enabled = mode
            ied_Tekiyo4.Enabled = mode
            ied_Tekiyo5.Enabled = mode
            ied_Tekiyo6.Enabled = mode
            ied_Tekiyo7.Enabled = mode
            ied_Tekiyo8.Enabled = mode
            ied_Tekiyo9.Enabled = mode

            ied_Tekiyo10.Enabled = mode
            ied_Tekiyo11.Enabled = mode
            ied_Tekiyo12.Enabled = mode
            ied_Tekiyo13.Enabled = mode
            ied_Tekiyo14.Enabled = mode
            ied_Tekiyo15.Enabled = mode
            ied_Tekiyo16.Enabled = mode
            ied_Tekiyo17.Enabled = mode
            ied_Tekiyo18.Enabled = mode
            ied_Tekiyo19.Enabled = mode
            ied_Tekiyo20.Enabled = mode

            '特殊
            inm_Tokutei1.Enabled = mode
            inm_Tokutei2.Enabled = mode
            inm_Tokutei3.Enabled = mode
            inm_Tokutei4.Enabled = mode
            inm_Tokutei5.Enabled = mode

            '特殊公費
            inm_TokuteiKouhi1.Enabled = mode
            inm_TokuteiKouhi2.Enabled = mode
            inm_TokuteiKouhi3.Enabled = mode

        Else
            '初期・更新時
            grp_Info.Enabled = mode
            grp_Other.Enabled = mode
            grp_Kinkyu.Enabled = mode
            grp_Tokutei.Enabled = mode
            grp_Code.Enabled = mode
            grp_SyoteiInfo.Enabled = mode

        End If

    End Sub


    '''--------------------
    ''' <summary>
    ''' キャンセルした時に操作する関数
    ''' </summary>
    '''--------------------
    Public Function IsCancel() As Boolean

        ' Only reads cancelFlag; this method never changes it.
        Return cancelFlag

    End Function

    '10.11.3 UPD START
    Private Sub ied_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles _
ied_ShoteSyoubyou1.Leave, ied_ShoteSyoubyou2.Leave, ied_ShoteSyoubyou3.Leave, _
ied_Syoubyou1.Leave, ied_Syoubyou2.Leave, ied_Syoubyou3.Leave, _
ied_TMedical.Leave, _
ied_OMedical.Leave, _
ied_Tekiyo1.Leave, ied_Tekiyo2.Leave, ied_Tekiyo3.Leave, ied_Tekiyo4.Leave, ied_Tekiyo5.Leave, ied_Tekiyo6.Leave, ied_Tekiyo7.Leave, ied_Tekiyo8.Leave, ied_Tekiyo9.Leave, ied_Tekiyo10.Leave, ied_Tekiyo11.Leave, ied_Tekiyo12.Leave, ied_Tekiyo13.Leave, ied_Tekiyo14.Leave, ied_Tekiyo15.Leave, ied_Tekiyo16.Leave, ied_Tekiyo17.Leave, ied_Tekiyo18.Leave, ied_Tekiyo19.Leave, ied_Tekiyo20.Leave

        ' One handler serves every free-text box (wound names, institution names and the 20 Tekiyo
        ' boxes); the numeric inm_ and date idt_ controls are not hooked.
        UIDataValidator.CheckUnicodeCharacterInclude2(sender)
    End Sub
    '10.11.3 ADD END

    '''--------------------
    ''' <summary>
    ''' イベント設定　フォームロード　関数
    ''' </summary>
    '''--------------------
    Private Sub KinkyuSyoteiForm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        'バックアップ
        saveRecuperation = styleInvoice.GetRecuperationEmergencySyotei()
        ' Both values are taken before the add branch below can append a blank detail.
        saveDetailList = styleInvoice.GetRecuperationEmergencySyoteiDetailList()

        ' Copies are built only when at least one detail exists; the copies are new objects,
        ' distinct from the details the form edits.
        If saveDetailList.Count <> 0 Then
            AssembleLoadMeisaiData()
        End If

        '追加の時
        If 0 = styleInvoice.GetRecuperationEmergencySyoteiDetailList().Count Then

            '新しいインスタンスを生成する
            defaultRecuperation = styleInvoice.CreateRecuperationEmergencySyotei

            'デフォルト値セット
            SetDefaltTreatmentInfo()

        End If

        'ヘッダー情報設定
        SetDisplayHeader()

        ' Detail indices start at 1. When the list is empty, a blank detail is appended so page 1
        ' exists, and the screen is not filled from it.
        If styleInvoice.GetRecuperationEmergencySyoteiDetailList().Count > 0 Then

            SetMeisaiData(styleInvoice.GetRecuperationEmergencySyoteiDetail(1))
        Else
            Dim detailTo As New RecuperationEmergencySyoteiDetail

            styleInvoice.AddRecuperationEmergencySyoteiDetail(detailTo)

        End If
        'ヘッダー設定
        SetSyukeiData(styleInvoice.GetRecuperationEmergencySyotei())

        'インデックス初期化
        currentIndex = 1

        ' The page index is reset to 1 to match the detail shown above, before the page number and
        ' page buttons are refreshed.
        SetDisplayPageNo()

        ' Reference mode disables the individual fields; other modes enable the group boxes.
        If currentMode = PageMode.Reference Then
            'コントロール使用不可能
            SetAllControlMode(False)

        Else
            'コントロール使用可能
            SetAllControlMode(True)

        End If

        ' Runs after SetMeisaiData, so any era selection made while filling page 1 is replaced
        ' with index 1.
        idt_ShoteCDate1.Gengou.SelectedIndex = 1
        idt_ShoteCDate2.Gengou.SelectedIndex = 1
        idt_ShoteCDate3.Gengou.SelectedIndex = 1

        idt_CDate1.Gengou.SelectedIndex = 1
        idt_CDate2.Gengou.SelectedIndex = 1
        idt_CDate3.Gengou.SelectedIndex = 1

        '画面下ページボタン
        SetPageBottonMode()


        ' ヘルプの設定
        UI.Hlp.SetFormHelp.SetFormHelp(Me, ToolStripMenuItem)

    End Sub

    '------------------
    ' ヘルプメニュー（サブメニュー）の設定
    Private Sub ToolStripMenuItem_DropDownOpening(ByVal sender As Object, ByVal e As System.EventArgs) _
    Handles ToolStripMenuItem.DropDownOpening
        ' The manual submenu is rebuilt each time the Help dropdown opens, not once at load.
        UI.Hlp.SetFormHelp.SetSubItem(Me.mnu_Manual)
    End Sub


    ''' <summary>
    ''' Takes the last page number from the lbl_TotalPage text, so that label must hold a whole
    ''' number that fits Int16 or the conversion throws.
    ''' </summary>
    Private Sub CheckEndPageTeiyo()
        Dim lastPageNo As Int16 = CType(lbl_TotalPage.Text, Int16)
        Dim lastPageTo As RecuperationEmergencySyoteiDetail = styleInvoice.GetRecuperationEmergencySyoteiDetail(lastPageNo)

        Dim detailList As IList = styleInvoice.GetDetailInfoList

        ' Applies only to style "09" within an inclusive range of six-digit year-month strings,
        ' compared as text. For example, "201912" passes because it is >= "201804" and <=
        ' "202103", while "202104" fails.
        If styleInvoice.GetBasicInfo().GetStyleNo().Equals("09") AndAlso styleInvoice.GetServiceYmm() >= "201804" AndAlso styleInvoice.GetServiceYmm() <= "202103" Then
            ' The check runs only when the first recapitulation line of the last page is blank
            ' after Trim.
            If String.IsNullOrEmpty(lastPageTo.GetRecapitulation(1).Trim) Then
                For rowIndex As Integer = 0 To detailList.Count - 1 Step 1

                    '明細に「上肢筋4」が存在する場合
                    If CType(detailList.Item(rowIndex), DetailInfo).GetServiceCode.Equals("526100") Then
                        ' Switches to the last page first, so the pink marker and focus land on
                        ' the field the user sees.
                        LastPageDisplay(lastPageNo)
                        ied_Tekiyo1.BackColor = Color.Pink
                        '選択
                        lastTekeiyo1ErrorFlag = True

                        ied_Tekiyo1.Focus()

                        ' Throwing stops the caller with message key WK0048 tied to ied_Tekiyo1.
                        Dim exp As InvalidDataException = New InvalidDataException("WK0048", ied_Tekiyo1)
                        Throw exp
                    Else
                        ' Every non-matching row resets the color to White. If no row matches,
                        ' Tekiyo1 ends White; if the list is empty or the outer conditions fail,
                        ' its color is left unchanged.
                        ied_Tekiyo1.BackColor = Color.White
                    End If
                Next
            End If
        End If
    End Sub

    Private Sub LastPageDisplay(ByVal lastPageNo As Int16)
        ' Both labels get lastPageNo. Since the value came from the total label, the total stays
        ' the same and the current page becomes the last one.
        lbl_CurrentPage.Text = lastPageNo.ToString
        lbl_TotalPage.Text = lastPageNo.ToString

        'インデックス初期化
        currentIndex = lastPageNo
        ' currentIndex is updated before SetMeisaiData and SetPageBottonMode, keeping the index,
        ' the labels and the shown detail in step.
        SetMeisaiData(styleInvoice.GetRecuperationEmergencySyoteiDetail(lastPageNo))

        Call SetPageBottonMode()
    End Sub

    Private Sub AssembleLoadMeisaiData()
        ' Appends to saveLoadDetailList without clearing it first, so calling this method twice
        ' would duplicate every entry; Load calls it once.
        For Each data As RecuperationEmergencySyoteiDetail In saveDetailList
            Dim detail As New RecuperationEmergencySyoteiDetail


            detail.SetSyoteiWoundName(data.GetSyoteiWoundName(1), 1)
            detail.SetSyoteiWoundName(data.GetSyoteiWoundName(2), 2)
            detail.SetSyoteiWoundName(data.GetSyoteiWoundName(3), 3)

            ' A null or empty start date is stored as String.Empty, so none of the six copied
            ' dates holds Nothing. Wound names and recapitulations are copied exactly as read.
            If Not String.IsNullOrEmpty(data.GetSyoteiStartDate(1)) Then
                detail.SetSyoteiStartDate(data.GetSyoteiStartDate(1), 1)
            Else
                detail.SetSyoteiStartDate(String.Empty, 1)
            End If

            If Not String.IsNullOrEmpty(data.GetSyoteiStartDate(2)) Then
                detail.SetSyoteiStartDate(data.GetSyoteiStartDate(2), 2)
            Else
                detail.SetSyoteiStartDate(String.Empty, 2)
            End If

            If Not String.IsNullOrEmpty(data.GetSyoteiStartDate(3)) Then
                detail.SetSyoteiStartDate(data.GetSyoteiStartDate(3), 3)
            Else
                detail.SetSyoteiStartDate(String.Empty, 3)
            End If

            detail.SetWoundName(data.GetWoundName(1), 1)
            detail.SetWoundName(data.GetWoundName(2), 2)
            detail.SetWoundName(data.GetWoundName(3), 3)

            If Not String.IsNullOrEmpty(data.GetStartDate(1)) Then
                detail.SetStartDate(data.GetStartDate(1), 1)
            Else
                detail.SetStartDate(String.Empty, 1)
            End If

            If Not String.IsNullOrEmpty(data.GetStartDate(2)) Then
                detail.SetStartDate(data.GetStartDate(2), 2)
            Else
                detail.SetStartDate(String.Empty, 2)
            End If

            If Not String.IsNullOrEmpty(data.GetStartDate(3)) Then
                detail.SetStartDate(data.GetStartDate(3), 3)
            Else
                detail.SetStartDate(String.Empty, 3)
            End If

            ' All 20 recapitulation slots are copied, indices 1 through 20, matching the 20 Tekiyo
            ' boxes on the form.
            detail.SetRecapitulation(data.GetRecapitulation(1), 1)
            detail.SetRecapitulation(data.GetRecapitulation(2), 2)
            detail.SetRecapitulation(data.GetRecapitulation(3), 3)
            detail.SetRecapitulation(data.GetRecapitulation(4), 4)
            detail.SetRecapitulation(data.GetRecapitulation(5), 5)
            detail.SetRecapitulation(data.GetRecapitulation(6), 6)
            detail.SetRecapitulation(data.GetRecapitulation(7), 7)
            detail.SetRecapitulation(data.GetRecapitulation(8), 8)
            detail.SetRecapitulation(data.GetRecapitulation(9), 9)
            detail.SetRecapitulation(data.GetRecapitulation(10), 10)

            detail.SetRecapitulation(data.GetRecapitulation(11), 11)
            detail.SetRecapitulation(data.GetRecapitulation(12), 12)
            detail.SetRecapitulation(data.GetRecapitulation(13), 13)
            detail.SetRecapitulation(data.GetRecapitulation(14), 14)
            detail.SetRecapitulation(data.GetRecapitulation(15), 15)
            detail.SetRecapitulation(data.GetRecapitulation(16), 16)
            detail.SetRecapitulation(data.GetRecapitulation(17), 17)
            detail.SetRecapitulation(data.GetRecapitulation(18), 18)
            detail.SetRecapitulation(data.GetRecapitulation(19), 19)
            detail.SetRecapitulation(data.GetRecapitulation(20), 20)

            ' The house-call and hospital names and day counts are copied without the empty check
            ' used for the dates.
            detail.SetHouseCallMedicalInstitutionName(data.GetHouseCallMedicalInstitutionName)
            detail.SetHouseCallDays(data.GetHouseCallDays)
            detail.SetMedicalInstitutionHospitalName(data.GetMedicalInstitutionHospitalName)
            detail.SetHospitalDays(data.GetHospitalDays)

            ' Copies keep the order of saveDetailList, so the nth copy matches the nth saved
            ' detail.
            saveLoadDetailList.Add(detail)
        Next
    End Sub
End Class
End Namespace
