''' <summary>
''' 特定診療費情報（明細と合計）を管理するクラス
''' </summary>
''' <remarks>明細の明細レコード順番号は1からの連番とする。</remarks>
Public Class SpecificConsultationInvoice
    Implements ISpecificConsultationInvoice

    ''' <summary>特定診療費の明細一覧</summary>
    Private consultationList As ArrayList = New ArrayList

    ''' <summary>
    ''' レコード種別コード（特定診療費情報）を返す
    ''' </summary>
    Public Function GetRecordKindCode() As String Implements ISpecificConsultationInvoice.GetRecordKindCode
        ' Fixed code; it is not included in the rows that SpecificConsultation.GetCSVData builds.
        Return "04"
    End Function

    ''' <summary>
    ''' 明細を末尾に追加し、その明細レコード順番号を返す
    ''' </summary>
    Public Function AddConsultation(ByVal specific As SpecificConsultation) As Short Implements ISpecificConsultationInvoice.AddConsultation
        ' Count-based numbering: with 3 rows stored, the new one gets 4. Uniqueness relies on
        ' RemoveConsultation renumbering to 1..n, and CShort overflows past 32767 rows.
        consultationList.Add(specific)
        specific.SetSeqNo(CShort(consultationList.Count))
        Return specific.GetSeqNo()
    End Function

    ''' <summary>
    ''' 同じ明細レコード順番号の明細を置き換える
    ''' </summary>
    Public Sub UpdateConsultation(ByVal specific As SpecificConsultation) Implements ISpecificConsultationInvoice.UpdateConsultation
        ' Matches by the incoming row's sequence number and writes into the same slot; an
        ' unmatched number is ignored.
        Dim current As SpecificConsultation = GetSpecificConsultation(specific.GetSeqNo())
        If current IsNot Nothing Then
            consultationList(consultationList.IndexOf(current)) = specific
        End If
    End Sub

    ''' <summary>
    ''' 明細を削除し、後ろの明細の明細レコード順番号を詰める
    ''' </summary>
    Public Sub RemoveConsultation(ByVal specific As SpecificConsultation) Implements ISpecificConsultationInvoice.RemoveConsultation
        ' Matches by number, not by reference, so any object carrying the number removes the
        ' stored row.
        Dim current As SpecificConsultation = GetSpecificConsultation(specific.GetSeqNo())
        If current IsNot Nothing Then
            consultationList.Remove(current)
        End If
        ' Renumbers 1..n even when nothing was removed. Removing row 1 of 1,2,3 makes the others 1
        ' and 2.
        For index As Integer = 0 To consultationList.Count - 1
            DirectCast(consultationList(index), SpecificConsultation).SetSeqNo(CShort(index + 1))
        Next
    End Sub

    Public Sub RemoveAll() Implements ISpecificConsultationInvoice.RemoveAll
        ' Clear keeps the same list instance, so lists handed out earlier also empty.
        consultationList.Clear()
    End Sub

    ''' <summary>
    ''' Returns the first row with that number, or Nothing.
    ''' </summary>
    Public Function GetSpecificConsultation(ByVal seqNo As Short) As SpecificConsultation Implements ISpecificConsultationInvoice.GetSpecificConsultation
        For Each specific As SpecificConsultation In consultationList
            If specific.GetSeqNo() = seqNo Then
                Return specific
            End If
        Next
        Return Nothing
    End Function

    ''' <summary>
    ''' Returns the live list; direct edits bypass the numbering.
    ''' </summary>
    Public Function GetSpecificConsultationList() As IList Implements ISpecificConsultationInvoice.GetSpecificConsultationList
        Return consultationList
    End Function

    ''' <summary>
    ''' 明細の傷病名（空でないもの、重複なし）の一覧を返す
    ''' </summary>
    Public Function GetWoundNameList() As IList Implements ISpecificConsultationInvoice.GetWoundNameList
        ' Builds a new list on each call, in order of first appearance. Contains uses Equals, so
        ' matching is case-sensitive: rows named "A", "", "B", "A" give "A", "B".
        Dim names As New ArrayList
        For Each specific As SpecificConsultation In consultationList
            Dim name As String = specific.GetWoundName()
            If Not String.IsNullOrEmpty(name) AndAlso Not names.Contains(name) Then
                names.Add(name)
            End If
        Next
        Return names
    End Function

    ''' <summary>
    ''' Sums the stored service units of all rows; an empty list gives 0.
    ''' </summary>
    Public Function GetTotalServiceUnitage() As Long Implements ISpecificConsultationInvoice.GetTotalServiceUnitage
        Dim total As Long = 0
        For Each specific As SpecificConsultation In consultationList
            total += specific.GetServiceUnitage()
        Next
        Return total
    End Function

    ''' <summary>
    ''' Public units are whatever UpdatePublicExpenseConsultation or the setters last stored, so
    ''' call that after editing rows.
    ''' </summary>
    Public Function GetTotalPublicExpenseServiceUnitage(ByVal no As Short) As Long Implements ISpecificConsultationInvoice.GetTotalPublicExpenseServiceUnitage
        Dim total As Long = 0
        For Each specific As SpecificConsultation In consultationList
            total += specific.GetPublicExpenseServiceUnitage(no)
        Next
        Return total
    End Function

    ''' <summary>
    ''' 公費の設定されている欄は回数・単位数を明細の回数・サービス単位数とし、設定のない欄は0にする
    ''' </summary>
    Public Sub UpdatePublicExpenseConsultation(ByVal basic As BasicInfo) Implements ISpecificConsultationInvoice.UpdatePublicExpenseConsultation
        For Each specific As SpecificConsultation In consultationList
            For no As Short = 1 To DetailInfo.PublicExpenseMaxCount
                ' A slot counts as used when basic.GetLawNo(no) is non-empty; a Nothing law number
                ' throws NullReferenceException here. Example: with a law number only in slot 1, a
                ' row with count 2 and 60 units gets slot 1 set to 2 and 60, and slots 2 and 3 set
                ' to 0.
                If basic.GetLawNo(no).Equals(String.Empty) Then
                    specific.SetPublicExpenseCount(0, no)
                    specific.SetPublicExpenseServiceUnitage(0, no)
                Else
                    specific.SetPublicExpenseCount(specific.GetServiceCount(), no)
                    specific.SetPublicExpenseServiceUnitage(specific.GetServiceUnitage(), no)
                End If
            Next
        Next
    End Sub

    ''' <summary>
    ''' 単位数合計を集計情報の出来高欄（保険・公費1～3）に設定し、請求額・負担額は0にする
    ''' </summary>
    Public Sub SetConsultationToTotalInfo(ByVal total As TotalInfo) Implements ISpecificConsultationInvoice.SetConsultationToTotalInfo
        total.SetInsuranceTradingVolumeUnitPrice(GetTotalServiceUnitage())
        total.SetInsuranceTradingVolumeAmountClaimed(0)
        total.SetInsuranceTradingVolumeUserWeightedAmount(0)
        ' Reads GetTotalPublicExpenseServiceUnitage, so UpdatePublicExpenseConsultation must have
        ' run for the public columns to reflect the current rows.
        For no As Short = 1 To DetailInfo.PublicExpenseMaxCount
            total.SetPublicExpenseTradingVolumeUnitPrice(GetTotalPublicExpenseServiceUnitage(no), no)
            total.SetPublicExpenseTradingVolumeAmountClaimed(0, no)
            total.SetPublicExpenseTradingVolumeUserWeightedAmount(0, no)
        Next
    End Sub

End Class
