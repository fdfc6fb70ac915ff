' Manages leaving the invoice-template preparation screen and supplies the claim-month and
' claim-year lists it offers. DoReturn and DoHandle both read the shared editting flag. Returning
' asks for confirmation while editing, then notifies the menu, removes the work office directory
' and disposes the control; closing the menu only shows a warning. The nested
' TransmissionClaimYears helper fetches transmissions from SenderController on each call.
' GetClaimMonths yields the distinct months, GetClaimYears yields one ClaimYear per distinct
' composite key within a month, and UpdateClaimYear refuses a chosen claim year whose data is
' already present on the screen.
Imports Solratra.Zalvaria.Jigyosyo.UI.Common
Imports Solratra.Zalvaria.Jigyosyo.UI.Master.Provider
Imports Solratra.Zalvaria.Jigyosyo.UI.Sender.Decorator

Imports Solratra.Zalvaria.Jigyosyo.Business.Sender
Imports Solratra.Zalvaria.Jigyosyo.Business.Common

Imports Solratra.Zalvaria.Jigyosyo.Controller.Master
Imports Solratra.Zalvaria.Jigyosyo.Controller.Sender
Imports Solratra.Zalvaria.Jigyosyo.Controller.Print

Imports Solratra.Zalvaria.Jigyosyo.Business.Sender.IO
Imports Solratra.Zalvaria.Jigyosyo.Business.Sender.TO
Imports Solratra.Zalvaria.Jigyosyo.Business.ControlMaster.TO

Imports Solratra.Zalvaria.Jigyosyo.Business.Common.IO

Imports Solratra.Zalvaria.Jigyosyo.Util
Imports Solratra.Zalvaria.Jigyosyo.Business.Ledger.TO
Imports Solratra.Zalvaria.Jigyosyo.Business.ControlMaster

Namespace Solratra.Zalvaria.Jigyosyo.UI.Sender

    ''' <summary>
    ''' 請求書雛形準備制御画面用コントロールクラス
    ''' </summary>
    ''' <remarks></remarks>
    Partial Public Class SenderPrepareControl
        Inherits System.Windows.Forms.UserControl
        Implements IMenuClosingHandler

        ''' <summary>
        ''' 戻る処理
        ''' </summary>
        ''' <remarks></remarks>
        Private Sub DoReturn()
            ' While editing, the teardown runs only after the user answers Yes to "C002"; any
            ' other answer leaves the screen open with its work directory intact.
            If editting Then
                If MessageBoxViewer.ShowDialog("C002") = DialogResult.Yes Then
                    ' The menu is notified before Dispose, so it is told while this control still
                    ' exists; the work office directory is removed only when it is present.
                    observable.NotifyMenu()
                    If SenderApplicationInfo.IsExistWorkOfficeDirectory() Then
                        SenderApplicationInfo.DeleteWorkOfficeDirectory()
                    End If
                    Dispose()
                End If
            Else
                ' Without edits in progress the same teardown runs with no prompt.
                observable.NotifyMenu()
                If SenderApplicationInfo.IsExistWorkOfficeDirectory() Then
                    SenderApplicationInfo.DeleteWorkOfficeDirectory()
                End If
                Dispose()
            End If
        End Sub

        ''' <summary>
        ''' メニュー終了時の処理
        ''' </summary>
        ''' <param name="e"></param>
        ''' <remarks></remarks>
        Public Sub DoHandle(ByVal e As System.Windows.Forms.FormClosingEventArgs) Implements IMenuClosingHandler.DoHandle
            ' Only a warning is shown and e.Cancel is never set, so the close proceeds either way;
            ' closing through an application exit call skips even the warning.
            If editting AndAlso e.CloseReason <> CloseReason.ApplicationExitCall Then
                MessageBoxViewer.ShowDialog("W064")
            End If
        End Sub

        ''' <summary>
        ''' 保存先フォルダ選択
        ''' </summary>
        ''' <param name="sender"></param>
        ''' <param name="e"></param>
        ''' <remarks></remarks>
        Private Sub btn_SelectDrectory_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_SelectDrectory.Click
            ' The dialog starts at the folder already typed in the path box.
            Dim folderDialog As New FolderBrowserDialog
            folderDialog.SelectedPath = ied_FilePath.Text
            folderDialog.ShowNewFolderButton = True
            folderDialog.Description = "保存先のフォルダを選択して下さい。"
            If folderDialog.ShowDialog() = DialogResult.OK Then
                ' The stored path always ends with a backslash: C:\Out becomes C:\Out\, while a
                ' drive root such as C:\ already ends with one and is kept as is.
                If Not folderDialog.SelectedPath.EndsWith("\") Then
                    ied_FilePath.Text = folderDialog.SelectedPath & "\"
                Else
                    ied_FilePath.Text = folderDialog.SelectedPath
                End If
            End If
            folderDialog = Nothing
        End Sub

        ''' <summary>
        ''' 請求年選択用クラス
        ''' </summary>
        ''' <remarks></remarks>
        Private Class TransmissionClaimYears
            ''' <summary>
            ''' 請求年月を取得する
            ''' </summary>
            ''' <returns></returns>
            ''' <remarks></remarks>
            Friend Shared Function GetClaimMonths() As System.Collections.IList
                ' Each call asks SenderController for the transmissions afresh.
                Dim controller As New SenderController

                Dim claimYears As IList = controller.GetTransmissions()
                ' Keys are ordered by DescendingComparer, and each month is both key and value, so
                ' the returned value list holds the distinct months in that order.
                Dim months As New SortedList(New DescendingComparer)

                For Each claimYear As ClaimYear In claimYears
                    ' SortedList.Add throws on a duplicate key, so this check both removes
                    ' repeated months and keeps the loop from failing.
                    If Not months.Contains(claimYear.GetClaimMonth()) Then
                        months.Add(claimYear.GetClaimMonth(), claimYear.GetClaimMonth())
                    End If
                Next

                Return months.GetValueList()
            End Function

            ''' <summary>
            ''' 指定された請求年月の請求日を取得する
            ''' </summary>
            ''' <param name="claimMonth">請求年月</param>
            ''' <returns></returns>
            ''' <remarks></remarks>
            Friend Shared Function GetClaimYears(ByVal claimMonth As String) As System.Collections.IList
                ' Keys are composite strings ordered by DescendingComparer; each value is the
                ' first ClaimYear seen for its key.
                Dim years As New SortedList(New DescendingComparer)

                Dim controller As New SenderController
                Dim claimYears As IList = controller.GetTransmissions()

                For Each claimYear As ClaimYear In claimYears
                    ' Only transmissions whose claim month equals the argument exactly take part.
                    If claimYear.GetClaimMonth().Equals(claimMonth) Then

                        Dim fmtSeq As String = "0000000000"
                        Dim claimDate As String = claimYear.GetClaimDate()
                        Dim dataNo As String = ""
                        Dim serviceMonth As String = "YYYYMM"
                        Dim invoiceYmmSeqNo As String = fmtSeq


                        ' Codes 7111, 8121 and 71B1 put "3", "2" or "1" after the claim date; any
                        ' other code, 7113 included, adds nothing there.
                        Select Case claimYear.GetExchangeInfoIdentificationNo()
                            Case "7111"
                                dataNo = "3"
                            Case "8121"
                                dataNo = "2"
                            Case "71B1"
                                dataNo = "1"
                        End Select

                        '月次請求データ、総合事業請求データの場合は 請求年月・請求書Seq は設定する
                        If claimYear.GetExchangeInfoIdentificationNo().Equals("7111") OrElse claimYear.GetExchangeInfoIdentificationNo().Equals("7113") Then
                            serviceMonth = claimYear.GetServiceMonth()
                            invoiceYmmSeqNo = claimYear.GetInvoiceYmmSeqNo().ToString(fmtSeq)
                        End If

                        ' The key is the claim date, then the data number, the service month and
                        ' the sequence; with the claim date first it leads the ordering, and the
                        ' later parts separate entries of the same date.
                        Dim sb As New System.Text.StringBuilder
                        sb.Append(claimDate)
                        sb.Append(dataNo)
                        sb.Append(serviceMonth)
                        sb.Append(invoiceYmmSeqNo)

                        ' A later ClaimYear with an already-seen key is dropped, which also keeps
                        ' SortedList.Add from throwing.
                        If Not years.Contains(sb.ToString()) Then
                            years.Add(sb.ToString, claimYear)
                        End If

                    End If
                Next

                Return years.GetValueList()
            End Function

            ''' <summary>
            ''' 指定された請求年データの更新可否をチェックする
            ''' </summary>
            ''' <param name="claimYear"></param>
            ''' <param name="senderInvoiceSheet"></param>
            ''' <param name="senderBenefit"></param>
            ''' <param name="senderReexamination"></param>
            ''' <returns></returns>
            ''' <remarks></remarks>
            Friend Shared Function UpdateClaimYear(ByVal claimYear As ClaimYear, _
                                                   ByVal senderInvoiceSheet As FarPoint.Win.Spread.SheetView, _
                                                   ByVal senderBenefit As SenderBenefitInfo, _
                                                   ByVal senderReexamination As SenderReexaminationInfo) As Boolean

                Dim ret As Boolean = True

                ' These are the two parameters for W029: the name of the data kind and a month
                ' that stays "－" unless a matching invoice row supplies one.
                Dim paraString(1) As String
                paraString(0) = ClaimDataDefinition.GetExchangeInfoIdentificationName(claimYear.GetExchangeInfoIdentificationNo())
                paraString(1) = "－"

                ' 月次請求の場合は請求書雛型情報（明細情報）のチェックを行う
                ' 総合事業請求の場合は請求書雛型情報（明細情報）のチェックを行う
                ' 給付管理票の場合は給付管理票情報のチェックを行う
                ' 再審査依頼書の場合は再審査依頼情報のチェックを行う

                Dim key As String = claimYear.GetExchangeInfoIdentificationNo()
                ' For 7111 and 7113 the invoice sheet is scanned row by row, 8121 and 71B1 are
                ' blocked by any existing count, and any other code passes unchecked.
                Select Case key
                    Case "7111" ' 月次データ

                        Dim senderInvoice As ISenderInvoiceInfo = Nothing
                        For i As Integer = 0 To senderInvoiceSheet.RowCount - 1
                            ' Column 0 holds the row's type text and column 9 the invoice object;
                            ' a type equal to the first character of "総合" marks a
                            ' SenderSOInvoiceInfo row, and anything else a SenderInvoiceInfo row.
                            Dim gyoukataOld = CType(senderInvoiceSheet.Cells(i, 0).Value, String)
                            If gyoukataOld <> "総合"(0) Then
                                senderInvoice = CType(senderInvoiceSheet.Cells(i, 9).Value, SenderInvoiceInfo)
                            Else
                                senderInvoice = CType(senderInvoiceSheet.Cells(i, 9).Value, SenderSOInvoiceInfo)
                            End If
                            Dim claimYearNow As ClaimYear = senderInvoice.GetClaimYear()
                            ' A row conflicts when both its service month and its code match the
                            ' chosen claim year; the first conflict supplies the month shown in
                            ' the message and ends the scan.
                            If claimYearNow.GetServiceMonth().Equals(claimYear.GetServiceMonth()) _
                            AndAlso claimYearNow.GetExchangeInfoIdentificationNo().Equals(claimYear.GetExchangeInfoIdentificationNo()) Then
                                paraString(1) = DateUtil.ToJapaneseMonth(claimYear.GetServiceMonth())

                                ret = False

                                Exit For
                            End If
                        Next i

                    Case "8121" ' 給付管理票

                        ' Any nonzero benefit count rejects the claim year, with the month
                        ' parameter left as "－".
                        If senderBenefit.GetBenefitCount() <> 0 Then
                            ret = False
                        End If

                    Case "71B1" ' 再審査依頼書

                        ' The same rule as for benefits applies, using the reexamination count.
                        If senderReexamination.GetReexaminationCount() <> 0 Then
                            ret = False
                        End If

                    Case "7113" ' 総合事業データ

                        Dim senderInvoice As ISenderInvoiceInfo = Nothing
                        ' The same scan as for 7111 runs here, matching against the 7113 rows.
                        For i As Integer = 0 To senderInvoiceSheet.RowCount - 1
                            Dim gyoukataOld = CType(senderInvoiceSheet.Cells(i, 0).Value, String)
                            If gyoukataOld <> "総合"(0) Then
                                senderInvoice = CType(senderInvoiceSheet.Cells(i, 9).Value, SenderInvoiceInfo)
                            Else
                                senderInvoice = CType(senderInvoiceSheet.Cells(i, 9).Value, SenderSOInvoiceInfo)
                            End If
                            Dim claimYearNow As ClaimYear = senderInvoice.GetClaimYear()
                            If claimYearNow.GetServiceMonth().Equals(claimYear.GetServiceMonth()) _
                            AndAlso claimYearNow.GetExchangeInfoIdentificationNo().Equals(claimYear.GetExchangeInfoIdentificationNo()) Then
                                paraString(1) = DateUtil.ToJapaneseMonth(claimYear.GetServiceMonth())

                                ret = False

                                Exit For
                            End If
                        Next i


                End Select


                ' The warning is shown here, so a caller only needs the Boolean; True means no
                ' conflict was found.
                If Not ret Then

                    'エラーメッセージ表示
                    MessageBoxViewer.ShowDialog("W029", paraString)

                    Return False

                End If


                Return True
            End Function

        End Class

    End Class

End Namespace
