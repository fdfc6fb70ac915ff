' Lets the user pick one style from the invoices passed in and prints that style's invoices in a
' chosen order. ShowDialog wraps the list in ObjectInvoices, fills the combo box with one row per
' distinct style, then shows the form. The print button reads the selected row's hidden style
' number, asks ObjectInvoices for that style's invoices sorted by a built key, and hands the list
' to the report printer. Validation failures are shown as messages, and focus moves to the control
' named in the exception.
Imports Solratra.Zalvaria.Jigyosyo.Business.Sender
Imports Solratra.Zalvaria.Jigyosyo.Business.Invoice
Imports Solratra.Zalvaria.Jigyosyo.Business.Invoice.TO
Imports Solratra.Zalvaria.Jigyosyo.Business.Sender.TO
Imports Solratra.Zalvaria.Jigyosyo.Business.ControlMaster.TO

Namespace Solratra.Zalvaria.Jigyosyo.UI.Sender
Public Class InvoiceListPrintForm

    ''' <summary>
    ''' Holds the invoice list given to the dialog and answers the two queries the form needs; it
    ''' keeps no other state.
    ''' </summary>
    Private Class ObjectInvoices

        Private invoiceInfoList As IList = Nothing

        Friend Sub New(ByVal invoiceList As IList)
            invoiceInfoList = invoiceList
        End Sub

        ''' <summary>
        ''' A SortedList keyed by style number skips later duplicates, so the first IdentificationNo
        ''' seen for each style is returned, ordered by style number.
        ''' </summary>
        Friend Function GetStyleNos() As IList
            'スタイル番号のみのリストを返す
            Dim rtn_infoList As New SortedList

            For Each invoiceInfo As ISenderInvoiceInfo In invoiceInfoList
                For Each _IdentificationNo As IdentificationNo In invoiceInfo.GetIdentificationNos()

                    If rtn_infoList.Contains(_IdentificationNo.GetStyleNo) = False Then
                        'スタイル番号の重複はさける
                        rtn_infoList.Add(_IdentificationNo.GetStyleNo, _IdentificationNo)
                    End If

                Next
            Next

            Return rtn_infoList.GetValueList()
        End Function


        ''' <summary>
        ''' Each invoice of the given style gets a string key, and the SortedList orders the result
        ''' by that key, so the key's parts decide the print order.
        ''' </summary>
        Friend Function GetStyles(ByVal styleNo As String, _
                                  ByVal hihokenNoSortFlg As Boolean) As IList
            '指定スタイルの請求情報を並べ替えたリストを返す
            Dim rtn_infoList As New SortedList

            For Each invoiceInfo As ISenderInvoiceInfo In invoiceInfoList
                For Each _StyleInvoice As IStyleInvoice In invoiceInfo.GetInvoiceStyles(styleNo)

                    Dim bi As BasicInfo = _StyleInvoice.GetBasicInfo
                    Dim _key As New System.Text.StringBuilder

                    'キー生成
                    _key.Append(bi.GetServiceYmm)

                    ' With the kana option the reading goes right after the service month, so rows
                    ' are grouped by month and then by reading; without it, rows go by month and
                    ' then by the two numbers.
                    If hihokenNoSortFlg = True Then
                        'フリガナソートなら（フリガナ、保険者証番号、請求年月、連番）
                        _key.Append(bi.GetUser.GetHurigana)
                    End If

                    _key.Append(bi.GetInsuredNo)
                    _key.Append(bi.GetInsuranceNo)

                    ' Zero padding keeps the sequence number in numeric order under string
                    ' comparison: 42 becomes 0000000042 and sorts before 0000000100.
                    ' SortedList.Add throws ArgumentException when a key is already present, so
                    ' every key must be unique.
                    _key.Append(bi.GetInvoiceYmmSeqNo.ToString("0000000000"))


                    'キーのかぶりをさける
                    rtn_infoList.Add(_key.ToString, _StyleInvoice)

                Next
            Next

            Return rtn_infoList.GetValueList()
        End Function

    End Class


    ''' <summary>
    ''' Set only by the ShowDialog overload; the print button uses it, so the form must be opened
    ''' through that overload.
    ''' </summary>
    Private oInvoice As ObjectInvoices = Nothing

    Public Sub New()
        InitializeComponent()
    End Sub

    Public Overloads Function ShowDialog(ByVal owner As IWin32Window, _
                               ByVal invoiceList As IList) As DialogResult

        oInvoice = New ObjectInvoices(invoiceList)


        icmb_Style.BackColor = Color.White
        icmb_Style.Items.Clear()

        ' Each combo row shows the style name and carries the style number as sub-item 1, which
        ' the print handler reads back.
        Dim _IdentificationNos As IList = oInvoice.GetStyleNos()

        For Each _IdentificationNo As IdentificationNo In _IdentificationNos
            ' 新しい行を追加します。 
            Dim idx As Integer = Me.icmb_Style.Items.Add(_IdentificationNo.GetStyleName())
            ' 新しい行に従属項目を追加します。 
            Me.icmb_Style.Items(idx).SubItems.Add(_IdentificationNo.GetStyleNo())
        Next
        rdo_Kana.Checked = True

        If _IdentificationNos.Count > 0 Then
            icmb_Style.SelectedIndex = 0
        End If
        Return MyBase.ShowDialog(owner)
    End Function

    Private Sub btn_select_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_select.Click

        Dim hihokenNoSortFlg As Boolean = False

        Try
            icmb_Style.BackColor = Color.White

            UIDataValidator.CheckRequire(icmb_Style)

            If rdo_Kana.Checked = True Then
                hihokenNoSortFlg = True
            End If

            '印刷
            Dim _Printer As New Print.InvoiceListReportPrint
            ' The style number comes from the hidden sub-item set in ShowDialog, not from the
            ' displayed name.
            _Printer.Print(oInvoice.GetStyles( _
                CStr(icmb_Style.SelectedItem.SubItems(1).Value), hihokenNoSortFlg))

        Catch ex As InvalidDataException
            ' Only InvalidDataException is handled here; the message code and parameters come from
            ' the exception.
            MessageBoxViewer.ShowDialog(ex.GetCode(), ex.GetParams())

            If ex.GetControl() IsNot Nothing Then
                ex.GetControl().Focus()
            End If
        End Try
    End Sub

    Private Sub btn_Cancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Cancel.Click
        Me.Close()
    End Sub

End Class
End Namespace
