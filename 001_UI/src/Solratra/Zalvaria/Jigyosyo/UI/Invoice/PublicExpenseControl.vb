' A user control that shows up to three public-expense entries from the invoice's basic info on
' three rows of labels. Each entry's name comes from a master lookup by law number and service
' year-month. Its number, payer, beneficiary, rate and own-burden amount come from the basic info.
' SetStyleInvoice must be called before UseKohi or the button is pressed, since both read the
' stored invoice. The button opens an editing dialog on the same invoice, then clears and refills
' the labels.
Imports Solratra.Zalvaria.Jigyosyo.Business.Invoice

Namespace Solratra.Zalvaria.Jigyosyo.UI.Invoice
Public Class PublicExpenseControl

    ''' --------------------------------------------------------------------------------
    ''' <summary>
    '''     使用公費情報をコントロールにセットする
    ''' </summary>
    ''' <remarks>
    ''' </remarks>
    ''' --------------------------------------------------------------------------------
    Public Sub UseKohi()

        ' Basic info is read once here, but the per-slot burden amount below is fetched again
        ' through StyleInvoice.GetBasicInfo.
        Dim _basicInfo As Business.Invoice.TO.BasicInfo = StyleInvoice.GetBasicInfo
        Dim _basicPblcExp As Business.Invoice.TO.BasicPublicExpense
        Dim _ControllerData As Controller.Invoice.DataController = New Controller.Invoice.DataController
        Dim _pblcExpense As Business.Master.TO.PublicExpense

        '公費１
        If _basicInfo.GetLawNo(1) = "" Then
            ' An empty law number in slot 1 ends the whole method, so slots 2 and 3 are never
            ' shown even if they hold data. Labels not reached keep their earlier text unless
            ' ClearKohi ran first.
            Exit Sub
        Else
            ' The master record is matched by law number together with the service year-month, so
            ' the same number can yield a different name for a different month.
            _pblcExpense = _ControllerData.GetPublicExpense(_basicInfo.GetLawNo(1), _basicInfo.GetServiceYmm)
            Me.lbl_UKRyakusyo10.Text = _pblcExpense.GetName

            _basicPblcExp = StyleInvoice.GetBasicInfo.GetBasicPublicExpense(1)

            Me.lbl_UKHoubetsu10.Text = "法:" & _basicInfo.GetLawNo(1)
            Me.lbl_UKFtnsNo10.Text = _basicInfo.GetDefrayerNo(1)
            Me.lbl_UKJksNo10.Text = _basicInfo.GetBeneficiaryNo(1)
            Me.lbl_UKKyufuRitsu10.Text = _basicInfo.GetBenefitRate(1)
            ' The format inserts thousands separators and keeps at least one digit, so 12345 shows
            ' as 12,345 and 0 shows as 0.
            Me.lbl_UKHonninFtnGaku10.Text = _basicPblcExp.GetOwnBurdenAmount.ToString("###,##0")

        End If

        '公費２
        If _basicInfo.GetLawNo(2) = "" Then
            ' Slot 2 is checked only when slot 1 was filled, and an empty slot 2 also hides slot
            ' 3.
            Exit Sub
        Else
            _pblcExpense = _ControllerData.GetPublicExpense(_basicInfo.GetLawNo(2), _basicInfo.GetServiceYmm)
            ' Slot 2 writes to the labels ending in 21, not 20.
            Me.lbl_UKRyakusyo21.Text = _pblcExpense.GetName

            _basicPblcExp = StyleInvoice.GetBasicInfo.GetBasicPublicExpense(2)

            Me.lbl_UKHoubetsu21.Text = "法:" & _basicInfo.GetLawNo(2)
            Me.lbl_UKFtnsNo21.Text = _basicInfo.GetDefrayerNo(2)
            Me.lbl_UKJksNo21.Text = _basicInfo.GetBeneficiaryNo(2)
            Me.lbl_UKKyufuRitsu21.Text = _basicInfo.GetBenefitRate(2)
            Me.lbl_UKHonninFtnGaku21.Text = _basicPblcExp.GetOwnBurdenAmount.ToString("###,##0")

        End If

        '公費３
        If _basicInfo.GetLawNo(3) = "" Then
            Exit Sub
        Else
            _pblcExpense = _ControllerData.GetPublicExpense(_basicInfo.GetLawNo(3), _basicInfo.GetServiceYmm)
            ' Slot 3 writes to the labels ending in 12.
            Me.lbl_UKRyakusyo12.Text = _pblcExpense.GetName

            _basicPblcExp = StyleInvoice.GetBasicInfo.GetBasicPublicExpense(3)

            Me.lbl_UKHoubetsu12.Text = "法:" & _basicInfo.GetLawNo(3)
            Me.lbl_UKFtnsNo12.Text = _basicInfo.GetDefrayerNo(3)
            Me.lbl_UKJksNo12.Text = _basicInfo.GetBeneficiaryNo(3)
            Me.lbl_UKKyufuRitsu12.Text = _basicInfo.GetBenefitRate(3)
            Me.lbl_UKHonninFtnGaku12.Text = _basicPblcExp.GetOwnBurdenAmount.ToString("###,##0")

        End If

    End Sub

    ''' --------------------------------------------------------------------------------
    ''' <summary>
    '''     公費情報をクリアする
    ''' </summary>
    ''' <remarks>
    ''' </remarks>
    ''' --------------------------------------------------------------------------------
    Public Sub ClearKohi()

        ' All eighteen labels, six per slot, are blanked so that a later UseKohi leaves no stale
        ' values in slots it does not reach.
        Me.lbl_UKRyakusyo10.Text = ""
        Me.lbl_UKHoubetsu10.Text = ""
        Me.lbl_UKFtnsNo10.Text = ""
        Me.lbl_UKJksNo10.Text = ""
        Me.lbl_UKKyufuRitsu10.Text = ""
        Me.lbl_UKHonninFtnGaku10.Text = ""

        Me.lbl_UKRyakusyo21.Text = ""
        Me.lbl_UKHoubetsu21.Text = ""
        Me.lbl_UKFtnsNo21.Text = ""
        Me.lbl_UKJksNo21.Text = ""
        Me.lbl_UKKyufuRitsu21.Text = ""
        Me.lbl_UKHonninFtnGaku21.Text = ""

        Me.lbl_UKRyakusyo12.Text = ""
        Me.lbl_UKHoubetsu12.Text = ""
        Me.lbl_UKFtnsNo12.Text = ""
        Me.lbl_UKJksNo12.Text = ""
        Me.lbl_UKKyufuRitsu12.Text = ""
        Me.lbl_UKHonninFtnGaku12.Text = ""

    End Sub

    ''' --------------------------------------------------------------------------------
    ''' <summary>
    '''     請求書クラスをセットする
    ''' </summary>
    ''' <param name="styleInvoice">請求書クラス</param>
    ''' <remarks>
    ''' </remarks>
    ''' --------------------------------------------------------------------------------
    Public Sub SetStyleInvoice(ByVal styleInvoice As IStyleInvoice)
        ' Only the reference is kept, and UseKohi and the button handler read it afterwards.
        Me.StyleInvoice = styleInvoice
    End Sub

#Region "フォームイベント"

    ''' --------------------------------------------------------------------------------
    ''' <summary>
    '''     公費情報ボタン 押下時処理
    ''' </summary>
    ''' <remarks>
    ''' </remarks>
    ''' --------------------------------------------------------------------------------
    Private Sub btn_UKToroku_Click( _
        ByVal sender As System.Object, _
        ByVal e As System.EventArgs) _
        Handles btn_UKToroku.Click

        Dim _kohi As KohiInformationForm = New KohiInformationForm

        ' The dialog receives the same invoice reference, so the refresh below reads from the
        ' object the dialog was given.
        _kohi.SetStyleInvoice(Me.StyleInvoice)

        _kohi.ShowDialog()

        ' Clearing must come before UseKohi, because UseKohi stops at the first empty slot and
        ' would otherwise leave a removed entry on screen.
        ClearKohi()
        UseKohi()

        ' A form shown with ShowDialog is not disposed when it closes, so it is released here
        ' after the refresh.
        _kohi.Dispose()

    End Sub


#End Region

#Region "フィールド"

    ''' <summary>
    ''' This field is Nothing until SetStyleInvoice is called.
    ''' </summary>
    Private StyleInvoice As IStyleInvoice

#End Region

End Class
End Namespace
