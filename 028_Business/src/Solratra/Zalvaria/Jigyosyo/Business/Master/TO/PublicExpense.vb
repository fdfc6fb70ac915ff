' Describes one public expense entry: law number, short and full names, start and end months,
' benefits rate, priority, several flags, and the service kinds it covers. The service kinds are
' held in a PublicExpenseServiceList, and add, modify, remove and query calls are passed to it.
' Identity is the law number plus start month, used consistently by Equals and GetHashCode. Clone
' builds a new object field by field and clones each service into the copy's own list.
Namespace Solratra.Zalvaria.Jigyosyo.Business.Master.TO

    ''' <summary>
    ''' 公費マスタ情報を表すTOクラス.
    ''' 
    ''' <remarks>
    ''' <para>変更履歴</para>
    ''' <para>------------------------------------------------------------------------</para>
    ''' <para>$Log$</para>
    ''' 
    ''' </remarks>
    ''' </summary>
    Public Class PublicExpense
        Implements ICloneable

        Private lawNo As String
        Private name As String
        Private fullName As String
        Private startMonth As String
        Private endMonth As String
        Private benefitsRate As Short
        Private burden As Boolean
        Private deletable As Boolean
        Private priority As Short
        ''' <summary>
        ''' Defaults to True in the constructor, unlike burden and deletable, which start False.
        ''' </summary>
        Private onlyLifeInsuranceWithPublicExpense As Boolean
        ''' <summary>
        ''' Created in the constructor and not reassigned by any member afterwards, so the
        ''' delegating methods use it without a Nothing check.
        ''' </summary>
        Private serviceList As PublicExpenseServiceList


        ''' <summary>
        ''' デフォルトコンストラクタ
        ''' </summary>
        ''' <remarks></remarks>
        Public Sub New()

            lawNo = String.Empty
            Me.name = String.Empty
            Me.fullName = String.Empty
            Me.startMonth = String.Empty
            Me.endMonth = String.Empty
            Me.benefitsRate = 0
            Me.burden = False
            Me.deletable = False
            Me.priority = 0
            Me.onlyLifeInsuranceWithPublicExpense = True
            serviceList = New PublicExpenseServiceList

        End Sub

        Public Function GetLawNo() As String
            Return lawNo
        End Function

        Public Function GetName() As String
            Return Me.name
        End Function

        Public Function GetFullName() As String
            Return Me.fullName
        End Function

        Public Function GetStartMonth() As String
            Return Me.startMonth
        End Function

        Public Function GetEndMonth() As String
            Return Me.endMonth
        End Function

        Public Function GetBenefitsRate() As Short
            Return Me.benefitsRate
        End Function

        Public Function IsBurden() As Boolean
            Return Me.burden
        End Function

        Public Function IsDeletable() As Boolean
            Return Me.deletable
        End Function

        Public Function GetPriority() As Short
            Return Me.priority
        End Function

        Public Function IsOnlyLifeInsuranceWithPublicExpense() As Boolean
            Return onlyLifeInsuranceWithPublicExpense
        End Function

        Public Function GetPublicExpenseServices() As IList
            ' Returns whatever collection the service list object yields, and whether it is a copy
            ' is decided there, so entries are best changed through the Add, Modify and Remove
            ' methods.
            Return serviceList.GetAllPublicExpenseServices
        End Function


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

        Public Sub AddPublicExpenseService(ByVal service As PublicExpenseService)
            serviceList.AddPublicExpenseService(service)
        End Sub

        Public Sub ModifyPublicExpenseService(ByVal service As PublicExpenseService)
            ' How a service is matched for modify or remove is decided by
            ' PublicExpenseServiceList, not here.
            serviceList.ModifyPublicExpenseService(service)
        End Sub

        Public Sub RemovePublicExpenseService(ByVal service As PublicExpenseService)
            serviceList.RemovePublicExpenseService(service)
        End Sub

        ''' <summary>
        ''' 指定されたサービス種類が利用可能な場合は True を返す
        ''' <remarks>
        ''' <para>変更履歴</para>
        ''' <para>------------------------------------------------------------------------</para>
        ''' <para>$Log$</para>
        ''' </remarks>
        ''' </summary>
        ''' <param name="serviceKindCode">サービス種類コード</param>
        ''' <returns></returns>
        ''' <remarks>
        ''' 指定されたサービス種類コードが含まれているか否か走査し、
        ''' 含まれていれば True を返す
        ''' </remarks>
        Public Function IsUsableServiceKind(ByVal serviceKindCode As String) As Boolean

            ' A linear scan that stops at the first service whose kind code equals the argument;
            ' an empty list returns False. Example: with services of kinds "11" and "13", asking
            ' for "13" returns True on the second entry.
            For Each service As PublicExpenseService In serviceList.GetAllPublicExpenseServices
                If service.GetServiceKindCode.Equals(serviceKindCode) Then
                    Return True
                End If
            Next

            Return False

        End Function


        Public Overrides Function Equals(ByVal obj As Object) As Boolean

            ' Nothing and objects of other types fail this test and return False, while instances
            ' of subclasses pass it.
            If Not TypeOf obj Is PublicExpense Then
                Return False
            End If

            Dim other As PublicExpense = CType(obj, PublicExpense)
            ' Only law number and start month are compared, so two entries with the same pair but
            ' a different end month, rate or service list are equal. Both fields must be
            ' non-Nothing, since Equals is called on them.
            If lawNo.Equals(other.lawNo) AndAlso _
            startMonth.Equals(other.startMonth) Then
                Return True
            Else
                Return False
            End If

        End Function

        Public Overrides Function GetHashCode() As Integer

            ' XOR of the two field hashes keeps GetHashCode consistent with Equals: equal law
            ' number and start month always give equal hashes.
            Return lawNo.GetHashCode Xor startMonth.GetHashCode

        End Function

        ''' <summary>
        ''' クローンを作成する
        ''' <remarks>
        ''' <para>変更履歴</para>
        ''' <para>------------------------------------------------------------------------</para>
        ''' <para>$Log$</para>
        ''' </remarks>
        ''' </summary>
        ''' <returns></returns>
        ''' <remarks>
        ''' 値型のプロパティはそのままコピー、
        ''' 参照型のプロパティはClone()を呼ぶことでコピー
        ''' </remarks>
        Public Function Clone() As Object Implements ICloneable.Clone

            ' New runs the constructor, so the copy already has its own empty service list before
            ' services are added below.
            Dim copy As New PublicExpense

            copy.lawNo = lawNo
            copy.name = name
            copy.fullName = fullName
            copy.startMonth = startMonth
            copy.endMonth = endMonth
            copy.benefitsRate = benefitsRate
            copy.burden = burden
            copy.deletable = deletable
            copy.priority = priority
            copy.onlyLifeInsuranceWithPublicExpense = onlyLifeInsuranceWithPublicExpense

            For Each service As PublicExpenseService In serviceList.GetAllPublicExpenseServices
                ' Each service is cloned before adding, so editing a service through the copy does
                ' not change the one held by the source.
                copy.AddPublicExpenseService(CType(service.Clone, PublicExpenseService))
            Next

            Return copy

        End Function

    End Class
End Namespace
