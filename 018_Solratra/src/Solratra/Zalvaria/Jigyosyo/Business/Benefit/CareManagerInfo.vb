' Answers care-manager and consignment-office lookups from the login office's care managers, as
' held by OfficeLedger. A care manager with an empty commitment office number counts as the
' office's own. A nonempty number names the office the manager is consigned to, which
' GetConsignmentOffices resolves against the full office list. Lists are collected in a SortedList
' keyed by care manager number or office number, so results come back in key order. In the methods
' keyed by care manager number, a duplicate number makes SortedList.Add throw an
' ArgumentException.
Imports Solratra.Zalvaria.Jigyosyo.Business.Ledger.MOffice
Imports Solratra.Zalvaria.Jigyosyo.Business.Ledger.MOffice.TO

Namespace Solratra.Zalvaria.Jigyosyo.Business.Benefit

    Public Class CareManagerInfo

        ''' <summary>
        ''' 通常担当介護支援専門員取得メソッド
        ''' </summary>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Shared Function GetCareManagers() As IList

            Dim list As IList = OfficeLedger.GetInstance.GetLoginOffice.GetCareManagers
            Dim result As New SortedList
            Dim careManager As CareManager
            For Each careManager In list
                If careManager.GetCommitmentOfficeNo.Equals(String.Empty) Then
                    result.Add(careManager.GetCareManagerNo, careManager)
                End If
            Next
            Return result.GetValueList

        End Function

        ''' <summary>
        ''' 委託事業所取得メソッドメソッド
        ''' </summary>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Shared Function GetConsignmentOffices() As IList

            Dim careManagerList As IList = OfficeLedger.GetInstance.GetLoginOffice.GetCareManagers
            Dim officeList As IList = OfficeLedger.GetInstance.GetOffices
            Dim result As New SortedList

            ' ログイン事業所に所属する介護支援専門員の委託先事業所を取得
            For Each careManager As CareManager In careManagerList
                If careManager.GetCommitmentOfficeNo.Equals(String.Empty) Then
                    Continue For
                End If

                ' Each commitment office number is added once its office is found. A number
                ' missing from the office list is never added, so it is searched again for every
                ' manager that carries it.
                If result.Contains(careManager.GetCommitmentOfficeNo) Then
                    Continue For
                End If

                '委託先事業所一覧から事業所マスタを抽出
                For Each office As Office In officeList
                    If office.GetOfficeNo.Equals(careManager.GetCommitmentOfficeNo) Then
                        result.Add(office.GetOfficeNo, office)
                        Exit For
                    End If
                Next
            Next

            Return result.GetValueList

        End Function

        ''' <summary>
        ''' 委託介護支援専門員取得メソッド
        ''' </summary>
        ''' <param name="officeNo"></param>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Shared Function GetConsignmentCereManagers(ByVal officeNo As String) As IList

            Dim list As IList = OfficeLedger.GetInstance.GetLoginOffice.GetCareManagers
            Dim result As New SortedList
            Dim careManager As CareManager
            For Each careManager In list
                ' Passing String.Empty returns the same managers as GetCareManagers.
                If careManager.GetCommitmentOfficeNo.Equals(officeNo) Then
                    result.Add(careManager.GetCareManagerNo, careManager)
                End If
            Next
            Return result.GetValueList

        End Function

        ''' <summary>
        ''' 介護支援専門員マスタ取得メソッド
        ''' </summary>
        ''' <param name="careManagerNo"></param>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Shared Function GetCereManager(ByVal careManagerNo As String) As CareManager
            Dim list As IList = OfficeLedger.GetInstance.GetLoginOffice.GetCareManagers
            Dim result As New SortedList
            ' A linear scan that returns the first manager with that number, or Nothing when none
            ' matches.
            For Each careManager As CareManager In list
                If careManager.GetCareManagerNo.Equals(careManagerNo) Then
                    Return careManager
                End If
            Next
            Return Nothing
        End Function

    End Class

End Namespace
