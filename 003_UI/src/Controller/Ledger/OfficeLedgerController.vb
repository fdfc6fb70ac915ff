' Forwards office ledger requests from the UI to business-layer objects and returns their results
' unchanged. Every method obtains the shared instance through GetInstance on OfficeLedger,
' UserLedger or ClaimYearInfo and makes one call on it. The controller holds no state of its own,
' so callers need no particular call order and can use any instance.
Imports Business.Ledger.MOffice
Imports Business.Ledger.MUser
Imports Business.Ledger.MOffice.TO
Imports Business.Sender
Imports Business.ControlMaster
Imports Business.Master
Imports Business.Master.TO

Namespace Controller.Ledger

Public Class OfficeLedgerController

    ''' <summary>
    ''' ログインユーザのすべての事業所を取得する
    ''' </summary>
    ''' <returns>事業所リスト</returns>
    Public Function GetOffices() As IList

        ' The list covers the offices of the logged-in user, as OfficeLedger resolves them; no
        ' filtering or sorting is added here.
        Return OfficeLedger.GetInstance().GetOffices()

    End Function

    ''' <summary>
    ''' 事業所を1件取得する
    ''' </summary>
    ''' <param name="officeNo">事業所番号</param>
    ''' <returns>事業所</returns>
    Public Function GetOffice(ByVal officeNo As String) As Office

        Return OfficeLedger.GetInstance().GetOffice(officeNo)

    End Function

    ''' <summary>
    ''' 1件の事業所を登録する
    ''' </summary>
    ''' <param name="office">事業所</param>
    Public Sub RegistOffice(ByVal office As Office)

        ' Register, modify and remove pass the same Office object straight through, so any
        ' validation or failure happens inside OfficeLedger.
        OfficeLedger.GetInstance().RegistOffice(office)

    End Sub

    ''' <summary>
    ''' 1件の事業所を更新する
    ''' </summary>
    ''' <param name="office">事業所</param>
    Public Sub ModifyOffice(ByVal office As Office)

        OfficeLedger.GetInstance().ModifyOffice(office)

    End Sub

    ''' <summary>
    ''' 1件の事業所を削除する
    ''' </summary>
    ''' <param name="office">事業所</param>
    Public Sub RemoveOffice(ByVal office As Office)

        OfficeLedger.GetInstance().RemoveOffice(office)

    End Sub

    ''' <summary>
    ''' ログインユーザに紐付く事業所情報を取得
    ''' </summary>
    ''' <returns>事業所情報オブジェ</returns>
    Public Function GetLoginOffice() As Office

        ' The office comes from OfficeLedger's login context rather than from a number the caller
        ' passes in.
        Return OfficeLedger.GetInstance().GetLoginOffice()
    End Function

    ''' <summary>
    ''' 事業所に利用者が紐付いているか
    ''' </summary>
    ''' <param name="office">事業所情報オブジェ</param>
    ''' <returns>true：紐付きあり、false：紐付きなし</returns>
    Public Function IsApartmentOffice(ByVal office As Office) As Boolean

        ' UserLedger counts the users linked to the office; a count of one or more gives True, and
        ' zero gives False.
        Return (UserLedger.GetInstance().GetUserCount(office) > 0)
    End Function

    ''' <summary>
    ''' 未送信のある年度情報を返す
    ''' </summary>
    ''' <param name="office">事業所情報オブジェ</param>
    ''' <returns>未送信の年度情報リスト</returns>
    Public Function HasUntransmissions(ByVal office As Office) As IList

        ' The result is the list of claim-year records that still have untransmitted data, not a
        ' Boolean, so an empty list means nothing is pending.
        Return ClaimYearInfo.GetInstance().HasUntransmissions(office)

    End Function

End Class
End Namespace
