''' <summary>
''' サービス種類毎の情報を保持します。
''' </summary>
Public Class ServiceKindInfo

    ''' <summary>総合事業のサービスコード一覧を取得する.</summary>
    Private Shared sogoServiceList As List(Of String) = New List(Of String)

    ''' <summary>総合事業の定率サービスコード一覧を取得する.</summary>
    Private Shared sogoTeiritsuList As List(Of String) = New List(Of String)

    ''' <summary>総合事業の定額サービスコード一覧を取得する.</summary>
    Private Shared sogoTeigakuList As List(Of String) = New List(Of String)

    ''' <summary>総合事業のみなしサービスコード一覧を取得する.</summary>
    Private Shared sogoMinashiList As List(Of String) = New List(Of String)

    ''' <summary>総合事業の健康マネジメント加算サービスコード一覧を取得する.</summary>
    Private Shared sogoManagementOff As List(Of String) = New List(Of String)

    ''' <summary>総合事業のサービスコード一覧を設定する.</summary>
    Shared Sub New()
        ' The shared constructor runs once, before any shared member is used, so the lists are
        ' filled before the first check runs.
        sogoTeiritsuList.Add("A1")
        sogoTeiritsuList.Add("A2")
        sogoTeiritsuList.Add("A3")
        sogoTeiritsuList.Add("A5")
        sogoTeiritsuList.Add("A6")
        sogoTeiritsuList.Add("A7")
        sogoTeiritsuList.Add("A9")
        sogoTeiritsuList.Add("AB")
        sogoTeiritsuList.Add("AD")

        sogoTeigakuList.Add("A4")
        sogoTeigakuList.Add("A8")
        sogoTeigakuList.Add("AA")
        sogoTeigakuList.Add("AC")
        sogoTeigakuList.Add("AE")

        ' AddRange copies the current contents, so both source lists must be complete first; codes
        ' added to them later would not reach sogoServiceList.
        sogoServiceList.AddRange(sogoTeiritsuList)
        sogoServiceList.AddRange(sogoTeigakuList)

        ' AF is in neither source list, which gives 9 + 5 + 1 = 15 codes in all.
        sogoServiceList.Add("AF")

        sogoMinashiList.Add("A1")
        sogoMinashiList.Add("A5")

        sogoManagementOff.Add("A9")
        sogoManagementOff.Add("AA")
        sogoManagementOff.Add("AB")
        sogoManagementOff.Add("AC")
        sogoManagementOff.Add("AD")
        sogoManagementOff.Add("AE")

    End Sub

    ''' <summary>
    ''' 総合事業のサービスか否かを返します.
    ''' </summary>
    ''' <param name="serviceKindCode">サービス種類コード</param>
    ''' <returns>総合事業のサービスなら true, そうでなければ false</returns>
    Public Shared Function IsSogoService(ByVal serviceKindCode As String) As Boolean
        ' Contains uses ordinal equality, so "A1" returns true while "a1", " A1" or Nothing return
        ' false.
        Return sogoServiceList.Contains(serviceKindCode)
    End Function

    ''' <summary>
    ''' 総合事業の定額サービスか否かを返します.
    ''' </summary>
    ''' <param name="serviceKindCode">サービス種類コード</param>
    ''' <returns>総合事業の定額サービスなら true, そうでなければ false</returns>
    Public Shared Function IsSogoManagementOff(ByVal serviceKindCode As String) As Boolean
        ' Checks the six codes A9 through AE, which include fixed-rate codes such as AB as well as
        ' fixed-amount codes such as AC.
        Return sogoManagementOff.Contains(serviceKindCode)
    End Function

    ''' <summary>
    ''' 総合事業の定額サービスか否かを返します.
    ''' </summary>
    ''' <param name="serviceKindCode">サービス種類コード</param>
    ''' <returns>総合事業の定額サービスなら true, そうでなければ false</returns>
    Public Shared Function IsSogoTeigaku(ByVal serviceKindCode As String) As Boolean
        ' Only A4, A8, AA, AC and AE match; AF returns false here even though IsSogoService
        ' accepts it.
        Return sogoTeigakuList.Contains(serviceKindCode)
    End Function

End Class
