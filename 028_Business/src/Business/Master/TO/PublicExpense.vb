' Describes one public-expense law entry: its number, names, validity months, benefit rate, flags,
' and the service kinds it may pay for. The service kinds are kept in its own
' PublicExpenseServiceList, created in the constructor. Add, modify and remove calls pass straight
' through to that list, and IsUsableServiceKind scans it by kind code. Equality and hashing both
' use lawNo and startMonth. Clone returns a copy that has its own clone of each service.
Namespace Business.Master.TO
Public Class PublicExpense

    Implements ICloneable

    ''' <summary>
    ''' lawNo together with startMonth is the identity used by Equals and GetHashCode. Changing
    ''' either after the object is in a hashed collection leaves it filed under its old hash.
    ''' </summary>
    Private lawNo As String = String.Empty
    Private name As String = String.Empty
    Private fullName As String = String.Empty
    Private startMonth As String = String.Empty
    Private endMonth As String = String.Empty
    Private benefitsRate As Short = 0
    Private burden As Boolean = False
    Private deletable As Boolean = False
    '優先度　5 + 10*applicationPriorityOrder
    Private priority As Short = 0
    '公費のみで受給権者となる法律（1～13）
    Private onlyLifeInsuranceWithPublicExpense As Boolean = True
    '補足説明
    '公費のみの受給権者になる法律の場合には、公費のみで被保険者が持っている生活保護や中国残留孤児などの資格を利用できる。

    '利用し得るサービスを保持するための変数
    Private publicExpenseServiceList As PublicExpenseServiceList

    ''' <summary>
    ''' Creating the list here lets the service methods work on a new object without any setup call.
    ''' </summary>
    Public Sub New()
        publicExpenseServiceList = New PublicExpenseServiceList()
    End Sub

    '取得処理
    Public Function GetLawNo() As String
        Return lawNo
    End Function

    Public Function GetName() As String
        Return name
    End Function

    Public Function GetFullName() As String
        Return fullName
    End Function

    Public Function GetStartMonth() As String
        Return startMonth
    End Function

    Public Function GetEndMonth() As String
        Return endMonth
    End Function

    Public Function GetBenefitsRate() As Short
        Return benefitsRate
    End Function

    Public Function IsBurden() As Boolean
        Return burden
    End Function

    Public Function IsDeletable() As Boolean
        Return deletable
    End Function

    Public Function GetPriority() As Short
        Return priority
    End Function

    Public Function IsOnlyLifeInsuranceWithPublicExpense() As Boolean
        Return onlyLifeInsuranceWithPublicExpense
    End Function

    ''' <summary>
    ''' SortedList.GetValueList returns a read-only view in service kind code order, so callers
    ''' cannot add or remove services through it.
    ''' </summary>
    Public Function GetPublicExpenseServices() As IList
        Return publicExpenseServiceList.GetAllPublicExpenseServices
    End Function

    '設定系メソッド
    Public Sub SetLawNo(ByVal lawNo As String)
        Me.lawNo = lawNo
    End Sub

    Public Sub SetStartMonth(ByVal startMonth As String)
        Me.startMonth = startMonth
    End Sub

    Public Sub SetEndMonth(ByVal endMonth As String)
        Me.endMonth = endMonth
    End Sub

    Public Sub SetName(ByVal name As String)
        Me.name = name
    End Sub

    Public Sub SetFullName(ByVal fullName As String)
        Me.fullName = fullName
    End Sub

    Public Sub SetBenefitsRate(ByVal benefitsRate As Short)
        Me.benefitsRate = benefitsRate
    End Sub

    Public Sub SetBurden(ByVal burden As Boolean)
        Me.burden = burden
    End Sub

    Public Sub SetDeletable(ByVal deletable As Boolean)
        Me.deletable = deletable
    End Sub

    Public Sub SetPriority(ByVal priority As Short)
        Me.priority = priority
    End Sub

    Public Sub SetOnlyLifeInsuranceWithPublicExpense(ByVal onlyLifeInsuranceWithPublicExpense As Boolean)
        Me.onlyLifeInsuranceWithPublicExpense = onlyLifeInsuranceWithPublicExpense
    End Sub

    '公費として利用できるサービスを追加
    Public Sub AddPublicExpenseService(ByVal publicExpenseService As PublicExpenseService)

        ' A service whose kind code is already present makes SortedList.Add throw
        ' ArgumentException.
        publicExpenseServiceList.AddPublicExpenseService(publicExpenseService)

    End Sub

    '公費として利用できるサービスを修正
    Public Sub ModifyPublicExpenseService(ByVal publicExpenseService As PublicExpenseService)

        ' Replaces the entry by kind code, so the stored service becomes the given object. A code
        ' not yet present is simply added.
        publicExpenseServiceList.ModifyPublicExpenseService(publicExpenseService)

    End Sub

    '公費として利用できるサービスを削除
    Public Sub RemovePublicExpenseService(ByVal publicExpenseService As PublicExpenseService)

        publicExpenseServiceList.RemovePublicExpenseService(publicExpenseService)

    End Sub

    '利用し得るサービス種類をもっているかを返す
    Public Function IsUsableServiceKind(ByVal serviceKindCode As String) As Boolean

        ' Linear scan using ordinal string equality. With services coded 11 and 13, an argument of
        ' 13 returns True on the second item, while 15 falls through to False.
        For Each service In publicExpenseServiceList.GetAllPublicExpenseServices
            Dim publicExpenseService As PublicExpenseService = CType(service, PublicExpenseService)
            If publicExpenseService.GetServiceKindCode.Equals(serviceKindCode) Then
                Return True
            End If
        Next
        Return False

    End Function

    Public Overrides Function Equals(ByVal obj As Object) As Boolean

        If Not TypeOf obj Is PublicExpense Then
            Return False
        End If

        Dim publicExpense As PublicExpense = CType(obj, PublicExpense)
        ' Names, rate, flags and services are not compared, so two entries that differ only in
        ' those fields are equal.
        If lawNo.Equals(publicExpense.lawNo) AndAlso startMonth.Equals(publicExpense.startMonth) Then
            Return True
        Else
            Return False
        End If

    End Function

    Public Overrides Function GetHashCode() As Integer
        ' XOR of the two field hashes keeps equal objects at equal hashes, as Equals requires.
        Return lawNo.GetHashCode() Xor startMonth.GetHashCode()
    End Function

    Public Function Clone() As Object Implements ICloneable.Clone

        Dim cloned As PublicExpense = New PublicExpense
        cloned.lawNo = lawNo
        cloned.name = name
        cloned.fullName = fullName
        cloned.startMonth = startMonth
        cloned.endMonth = endMonth
        cloned.benefitsRate = benefitsRate
        cloned.burden = burden
        cloned.deletable = deletable
        cloned.priority = priority
        cloned.onlyLifeInsuranceWithPublicExpense = onlyLifeInsuranceWithPublicExpense

        ' Each service is cloned before it is added, so editing a service in the copy leaves the
        ' original's services untouched. The source keys are unique, so no duplicate reaches
        ' AddPublicExpenseService.
        For Each service In GetPublicExpenseServices()
            Dim publicExpenseService As PublicExpenseService = CType(service, PublicExpenseService)
            cloned.AddPublicExpenseService(CType(publicExpenseService.Clone(), PublicExpenseService))
        Next

        Return cloned

    End Function

End Class
End Namespace
