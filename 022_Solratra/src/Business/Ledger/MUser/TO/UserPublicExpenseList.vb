' Keeps a user's public-expense entries in a SortedList whose keys pair a master priority with a
' start month, ordered by UserPublicExpensComparer: lower priority first, and within one priority
' the later start month first. Add builds the key from the entry. Modify and remove find the entry
' by reference first and fall back to the rebuilt key, because the month query calls
' SetPublicExpense on matching entries and so may change the priority their key was built from.
' Lookups go by law number and start month, by month range, or by overlap test.
Namespace Business.Ledger.MUser.TO

    ''' <summary>
    ''' 利用者パブリック支払者情報一覧を持ち運ぶクラス。
    ''' </summary>
    Public Class UserPublicExpenseList
        Implements IUserPublicExpenseList        '利用者パブリック支払者情報一覧インターフェース

        ''' <summary>
        ''' Keys compare only through UserPublicExpensComparer, so two entries with equal priority
        ''' and start month count as one key even when their law numbers differ.
        ''' </summary>
        Private userPublicExpenses As SortedList        '利用者パブリック支払者情報 SortKey

        ''' <summary>
        ''' コンストラクタ
        ''' </summary>
        Public Sub New()
            userPublicExpenses = New SortedList(New UserPublicExpensComparer)
        End Sub

        ''' <summary>
        ''' 利用者パブリック支払者情報を追加します。
        ''' </summary>
        ''' <param name="userPublicExpense">利用者パブリック支払者情報</param>
        Public Sub AddUserPublicExpense(ByVal userPublicExpense As UserPublicExpense) Implements IUserPublicExpenseList.AddUserPublicExpense
            ' GetPublicExpense must return a record here, since its priority forms half of the
            ' key.
            Dim priority As Short = userPublicExpense.GetPublicExpense().GetPriority()
            Dim startMonth = userPublicExpense.GetStartMonth()
            Dim sortKey As PublicExpensSortKey = New PublicExpensSortKey(priority, startMonth) ' キーを作成
            ' Throws ArgumentException if another entry already has the same priority and start
            ' month.
            userPublicExpenses.Add(sortKey, userPublicExpense)
        End Sub

        ''' <summary>
        ''' 利用者パブリック支払者情報を更新します。
        ''' </summary>
        ''' <param name="userPublicExpense">更新対象の利用者パブリック支払者情報</param>
        Public Sub ModifyUserPublicExpense(ByVal userPublicExpense As UserPublicExpense) Implements IUserPublicExpenseList.ModifyUserPublicExpense
            Dim priority As Short = userPublicExpense.GetPublicExpense().GetPriority()
            Dim startMonth = userPublicExpense.GetStartMonth()
            Dim sortKey As PublicExpensSortKey = New PublicExpensSortKey(priority, startMonth) ' キーを作成
            ' A stored entry is found as itself; another object by the key rebuilt from its
            ' current priority.
            Dim index As Integer = userPublicExpenses.IndexOfValue(userPublicExpense)
            ' IndexOfValue matches by Equals, which for this class compares references, so only
            ' the very same object is found this way.
            If index >= 0 Then
                userPublicExpenses.RemoveAt(index)
            Else
                userPublicExpenses.Remove(sortKey)
            End If
            ' Re-added under a key built from the current priority, so the entry may move to a new
            ' position.
            userPublicExpenses.Add(sortKey, userPublicExpense)
        End Sub

        ''' <summary>
        ''' 利用者パブリック支払者情報を削除します。
        ''' </summary>
        ''' <param name="userPublicExpense">削除対象の利用者パブリック支払者情報</param>
        Public Sub RemoveUserPublicExpense(ByVal userPublicExpense As UserPublicExpense) Implements IUserPublicExpenseList.RemoveUserPublicExpense
            Dim priority As Short = userPublicExpense.GetPublicExpense().GetPriority()
            Dim startMonth = userPublicExpense.GetStartMonth()
            Dim sortKey As PublicExpensSortKey = New PublicExpensSortKey(priority, startMonth) ' キーを作成
            ' Same two-step search as ModifyUserPublicExpense; if both miss, nothing is removed.
            Dim index As Integer = userPublicExpenses.IndexOfValue(userPublicExpense)
            If index >= 0 Then
                userPublicExpenses.RemoveAt(index)
            Else
                userPublicExpenses.Remove(sortKey)
            End If
        End Sub

        ''' <summary>
        ''' 利用者パブリック支払者情報一覧を返します。
        ''' </summary>
        ''' <returns>IList 利用者パブリック支払者情報一覧</returns>
        Public Function GetAllUserPublicExpenses() As IList Implements IUserPublicExpenseList.GetAllUserPublicExpenses
            ' A read-only live view in comparer order.
            Return userPublicExpenses.GetValueList()
        End Function

        ''' <summary>
        ''' 利用者パブリック支払者情報を返します。
        ''' </summary>
        ''' <param name="lawNo">公費法番号</param>
        ''' <param name="startMonth">開始月</param>
        ''' <returns>利用者パブリック支払者情報</returns>
        Public Function GetUserPublicExpense(ByVal lawNo As String, ByVal startMonth As String) As UserPublicExpense Implements IUserPublicExpenseList.GetUserPublicExpense
            ' Asks the master for the priority this law number has in the given month, so the
            ' result depends on the master's data for that month.
            Dim priority As Short = Master.PublicExpenseMaster.GetInstance().GetPublicExpense(lawNo, startMonth).GetPriority()
            Dim sortKey As PublicExpensSortKey = New PublicExpensSortKey(priority, startMonth)
            ' The SortedList indexer returns Nothing for a missing key, so an unknown pair yields
            ' Nothing rather than an exception.
            Return userPublicExpenses.Item(sortKey)
        End Function

        ''' <summary>
        ''' 法番号と期間で重複チェック
        ''' </summary>
        ''' <param name="inLawNo">公費法番号</param>
        ''' <param name="inStartMonth">開始月</param>
        ''' <param name="inEndMonth">終了月</param>
        ''' <returns>true 重複該当あり</returns>
        Public Function CheckUserPublicExpenses(ByVal inLawNo As String, ByVal inStartMonth As String, ByVal inEndMonth As String) As Boolean Implements IUserPublicExpenseList.CheckUserPublicExpenses
            Dim checkedUserPublicExpenses As IList = New ArrayList
            Dim detected As Boolean = False
            ' Scans every entry without stopping early; only entries with the same law number can
            ' set the flag.
            For Each expense As UserPublicExpense In userPublicExpenses.GetValueList
                Dim startMonth As String = expense.GetStartMonth()
                Dim endMonth As String = expense.GetEndMonth()
                Dim lawNo As String = expense.GetPublicExpense().GetLawNo
                If inLawNo.Equals(lawNo) Then
                    ' Two inclusive ranges overlap when each starts no later than the other ends:
                    ' an entry from "201504" to "201603" against "201601"–"201612" gives True,
                    ' against "201604"–"201612" gives False.
                    If inStartMonth.CompareTo(endMonth) <= 0 AndAlso inEndMonth.CompareTo(startMonth) >= 0 Then
                        detected = True
                    End If
                End If
            Next
            Return detected
        End Function

        ''' <summary>
        ''' 利用者パブリック支払者情報を返します。
        ''' </summary>
        ''' <param name="yyyymm">年月</param>
        ''' <returns>IList 利用者パブリック支払者情報一覧</returns>
        Public Function GetUserPublicExpenses(ByVal yyyymm As String) As IList Implements IUserPublicExpenseList.GetUserPublicExpenses
            Dim checkedUserPublicExpenses As IList = New ArrayList
            For Each expense As UserPublicExpense In userPublicExpenses.GetValueList
                Dim startMonth As String = expense.GetStartMonth()
                Dim endMonth As String = expense.GetEndMonth()
                If yyyymm.CompareTo(startMonth) >= 0 AndAlso yyyymm.CompareTo(endMonth) <= 0 Then
                    ' Swaps in the master record for this month on the stored object itself, which
                    ' can change its priority while its key in the SortedList keeps the old one.
                    expense.SetPublicExpense(expense.GetPublicExpense().GetLawNo(), yyyymm)
                    checkedUserPublicExpenses.Add(expense)
                End If
            Next
            ' A new ArrayList holding the stored objects themselves; empty when none match.
            Return checkedUserPublicExpenses
        End Function

        ''' <summary>
        ''' SortKey用内部クラス
        ''' </summary>
        Friend Class PublicExpensSortKey

            ''' <summary>
            ''' Set only by the constructor, so a key never changes after it is placed in the list.
            ''' </summary>
            Private priority As Short = 0
            Private startMonth As String = String.Empty

            ''' <summary>
            ''' コンストラクタ
            ''' </summary>
            ''' <param name="priority">優先度</param>
            ''' <param name="startMonth">開始月</param>
            Public Sub New(ByVal priority As Short, ByVal startMonth As String)
                Me.priority = priority
                Me.startMonth = startMonth
            End Sub

            ''' <summary>優先度を返します</summary>
            ''' <returns>優先度</returns>
            Public Function GetPriority() As Short
                Return priority
            End Function

            ''' <summary>開始月を返します</summary>
            ''' <returns>開始月</returns>
            Public Function GetStartMonth() As String
                Return startMonth
            End Function

        End Class

    End Class

    ''' <summary>
    ''' 利用者パブリック支払者情報一覧のコンパレータ（優先度昇順、開始月降順）
    ''' </summary>
    Friend Class UserPublicExpensComparer
        Implements IComparer

        Public Function Compare(ByVal x As Object, ByVal y As Object) As Integer _
        Implements IComparer.Compare
            ' Both arguments must be PublicExpensSortKey; any other key type fails this
            ' conversion.
            Dim key1 As UserPublicExpenseList.PublicExpensSortKey = x
            Dim key2 As UserPublicExpenseList.PublicExpensSortKey = y

            Dim priority1 As Short = key1.GetPriority
            Dim priority2 As Short = key2.GetPriority
            Dim startMonth1 As String = key1.GetStartMonth
            Dim startMonth2 As String = key2.GetStartMonth

            ' Lower priority sorts first: priority 1 against 2 returns -1.
            If priority1.CompareTo(priority2) > 0 Then
                Return 1
            ElseIf priority1.CompareTo(priority2) < 0 Then
                Return -1
            ElseIf startMonth1.CompareTo(startMonth2) > 0 Then
                Return -1
            ElseIf startMonth1.CompareTo(startMonth2) < 0 Then
                Return 1
            End If
            ' Zero only when priority and start month both match, which SortedList treats as a
            ' duplicate key.
            Return 0
        End Function

    End Class

End Namespace
