Imports Solratra.Zalvaria.Jigyosyo.Business.Ledger.MInsurance.TO

Namespace Global.Solratra.Zalvaria.Jigyosyo.Business.Benefit.TO

    ''' <summary>
    ''' 給付管理票明細情報リストクラス
    ''' </summary>
    ''' <remarks>
    ''' 給付管理票１件分の明細行（BenefitDetailInfo）と合計行（BenefitTerminalInfo）を持つ。
    ''' 明細行は明細行番号で識別する。
    ''' </remarks>
    Public Class BenefitDetailInfoList

#Region "フィールド"
        ''' <summary>明細行のリスト（明細行番号順）</summary>
        Private detailList As New ArrayList()
        ''' <summary>合計行</summary>
        Private terminal As New BenefitTerminalInfo()
#End Region

#Region "明細操作"
        ''' <summary>
        ''' 明細行を追加する
        ''' </summary>
        ''' <param name="detail">明細情報</param>
        ''' <remarks>明細行番号が未設定(0)の明細には、最大の明細行番号＋１を付ける。</remarks>
        Public Sub AddDetail(ByVal detail As BenefitDetailInfo)
            ' A number of 0 means unnumbered: the loop finds the highest number present and
            ' assigns one more, so rows 1, 2 and 5 give the new row 6 and an empty list gives 1; a
            ' non-zero number is kept without checking for duplicates.
            If detail.GetDetailSeq() = 0 Then
                Dim maxSeq As Integer = 0
                For Each info As BenefitDetailInfo In detailList
                    maxSeq = Math.Max(maxSeq, info.GetDetailSeq())
                Next
                ' The number is written into the caller's object itself, so the caller sees the
                ' assigned value after the call.
                detail.SetDetailSeq(maxSeq + 1)
            End If
            ' Rows are appended in call order; the list is not re-sorted by number.
            detailList.Add(detail)
        End Sub

        ''' <summary>
        ''' 明細行番号が同じ明細行を置き換える
        ''' </summary>
        ''' <param name="detail">明細情報</param>
        Public Sub UpdateDetail(ByVal detail As BenefitDetailInfo)
            ' Only the first row with the same number is replaced, in place, by the given object;
            ' when no row matches, the call does nothing and raises no error.
            For i As Integer = 0 To detailList.Count - 1
                If CType(detailList(i), BenefitDetailInfo).GetDetailSeq() = detail.GetDetailSeq() Then
                    detailList(i) = detail
                    Return
                End If
            Next
        End Sub

        ''' <summary>
        ''' 明細行番号が同じ明細行を削除する
        ''' </summary>
        ''' <param name="detail">明細情報</param>
        Public Sub RemoveDetail(ByVal detail As BenefitDetailInfo)
            For i As Integer = 0 To detailList.Count - 1
                If CType(detailList(i), BenefitDetailInfo).GetDetailSeq() = detail.GetDetailSeq() Then
                    ' The remaining rows keep their numbers, so gaps stay, and the next unnumbered
                    ' AddDetail still uses the highest number plus one.
                    detailList.RemoveAt(i)
                    Return
                End If
            Next
        End Sub

        ''' <summary>
        ''' 明細行を全て削除する
        ''' </summary>
        Public Sub RemoveAllDetail()
            detailList.Clear()
        End Sub

        ''' <summary>
        ''' 明細行のリストを返す
        ''' </summary>
        Public Function GetDetailList() As IList
            ' Returns the held list itself, so adding or removing through it changes this object.
            Return detailList
        End Function

        ''' <summary>
        ''' 明細行の件数を返す
        ''' </summary>
        Public Function Count() As Integer
            Return detailList.Count
        End Function
#End Region

#Region "合計行"
        ''' <summary>
        ''' 合計行を返す
        ''' </summary>
        Public Function GetTerminal() As BenefitTerminalInfo
            Return terminal
        End Function

        ''' <summary>
        ''' 合計行を設定する
        ''' </summary>
        Public Sub SetTerminal(ByVal terminal As BenefitTerminalInfo)
            Me.terminal = terminal
        End Sub

        ''' <summary>
        ''' 明細行から合計行を計算し、このリストの合計行として持ち、返す
        ''' </summary>
        ''' <param name="basic">基本情報</param>
        ''' <returns>合計行</returns>
        ''' <remarks>
        ''' 給付計画合計単位数は全明細の、指定サービス分小計は事業所区分「1」、基準該当サービス分小計は
        ''' 事業所区分「2」の明細の給付計画単位数の合計。居宅サービス計画における支給限度額は、
        ''' 利用者のサービス提供月の保険者の、基本情報の要介護状態区分に対する区分支給限度額。
        ''' </remarks>
        Public Function CalcDetail(ByVal basic As BenefitBasicInfo) As BenefitTerminalInfo
            Dim result As New BenefitTerminalInfo()
            ' Totals are Long so that summing many Integer unit counts cannot overflow Integer.
            Dim total As Long = 0
            Dim specified As Long = 0
            Dim standardPertinent As Long = 0
            For Each detail As BenefitDetailInfo In detailList
                total += detail.GetSupplyPlanUnitage()
                ' Rows with office types "1", "2" and "3" holding 300, 200 and 100 units give a
                ' total of 600, specified 300 and standard-pertinent 200.
                Select Case detail.GetBusinessOfficeType()
                    Case "1"
                        specified += detail.GetSupplyPlanUnitage()
                    Case "2"
                        standardPertinent += detail.GetSupplyPlanUnitage()
                End Select
            Next
            result.SetSupplyPlanTotalUnits(total)
            result.SetSpecifiedServiceSubTotales(specified)
            result.SetStandardPertinentServiceSubTotales(standardPertinent)

            ' When the user has no insurance for the service month, the limit is not set and stays
            ' at BenefitTerminalInfo's default.
            Dim insurance As Insurance = basic.GetUser().GetInsurance(basic.GetServiceMonth())
            If insurance IsNot Nothing Then
                result.SetAmountSuppliedLimit(insurance.GetInsuranceDivisionPayLimit(basic.GetCareStateCode()))
            End If

            ' The new result replaces the held terminal, so anything set earlier through
            ' SetTerminal is dropped.
            Me.terminal = result
            Return result
        End Function
#End Region

    End Class

End Namespace
