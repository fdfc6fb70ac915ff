' Keeps PublicExpenseService items in a SortedList keyed by each item's service kind code, so the
' list holds at most one item per code and returns them in key order. Adding, modifying and
' removing all take the item itself and read the key from its current code. Clone builds a new
' list from copies of every stored item.
Namespace Solratra.Zalvaria.Jigyosyo.Business.Master.TO
''' <summary>
''' 公費に対応した法別に提供可能なサービスコードを保持する
''' PublicExpenseServiceオブジェクトのリストを保持する TOクラスです.<br/>
''' </summary>
Public Class PublicExpenseServiceList
    Implements IPublicExpenseServiceList, ICloneable

    ''' <summary> 法別に提供可能なサービスコードのプロパティリスト </summary>
    Dim publicExpenseServices As SortedList

    ''' <summary>
    ''' デフォルトコンストラクタです.<br/>
    ''' </summary>
    Public Sub New()
        ' A SortedList created without a comparer orders its string keys with the default
        ' comparer, and that order is what GetAllPublicExpenseServices returns.
        Me.publicExpenseServices = New SortedList()
    End Sub

    ''' <summary>
    ''' 法別に提供可能なサービスコードのプロパティを追加する.
    ''' </summary>
    ''' <param name="publicExpenseService">公費に対応した法別に提供可能なサービスコードを保持するTOオブジェクト</param>
    Public Sub AddPublicExpenseService(ByVal publicExpenseService As PublicExpenseService) _
        Implements IPublicExpenseServiceList.AddPublicExpenseService

        Dim key As String = publicExpenseService.GetServiceKindCode()
        ' SortedList.Add throws ArgumentException when the code is already present, so a second
        ' item with the same code fails here instead of replacing the first; use
        ' ModifyPublicExpenseService to replace.
        Me.publicExpenseServices.Add(key, publicExpenseService)
    End Sub

    ''' <summary>
    ''' サービスコードのプロパティリストを更新する.<br/>
    ''' </summary>
    ''' <param name="publicExpenseService">公費に対応した法別に提供可能なサービスコードを保持するTOオブジェクト</param>
    Public Sub ModifyPublicExpenseService(ByVal publicExpenseService As PublicExpenseService) _
        Implements IPublicExpenseServiceList.ModifyPublicExpenseService

        Dim key As String = publicExpenseService.GetServiceKindCode()
        ' Removing a key that is absent does nothing, so this Remove-then-Add pair adds or
        ' replaces: a code not yet stored is simply added.
        Me.publicExpenseServices.Remove(key)
        Me.publicExpenseServices.Add(key, publicExpenseService)
    End Sub

    ''' <summary>
    ''' サービスコードのプロパティを削除する.<br/>
    ''' </summary>
    ''' <param name="publicExpenseService">公費に対応した法別に提供可能なサービスコードを保持するTOオブジェクト</param>
    Public Sub RemovePublicExpenseService(ByVal publicExpenseService As PublicExpenseService) _
        Implements IPublicExpenseServiceList.RemovePublicExpenseService

        Dim key As String = publicExpenseService.GetServiceKindCode()
        ' Matching is by code only, so whatever item is stored under this code is removed even if
        ' it is a different object; an unknown code is ignored.
        Me.publicExpenseServices.Remove(key)
    End Sub

    ''' <summary>
    ''' 提供可能なすべてのサービスコードのプロパティリスト (PublicExpenseService[]) を返す.
    ''' </summary>
    ''' <returns>提供可能なすべてのサービスコードのプロパティリスト (PublicExpenseService[])</returns>
    Public Function GetAllPublicExpenseServices() As IList _
        Implements IPublicExpenseServiceList.GetAllPublicExpenseServices

        ' GetValueList gives a read-only IList of the stored items in key order; callers cannot
        ' add or remove items through it.
        Return Me.publicExpenseServices.GetValueList()
    End Function

    ''' <summary>
    ''' このインスタンスの複製を作成します.<br/>
    ''' </summary>
    ''' <returns>複製</returns>
    Public Function Clone() As Object Implements ICloneable.Clone
        Dim clonePublicExpenseServiceList As PublicExpenseServiceList = _
            New PublicExpenseServiceList()

        Dim service As PublicExpenseService

        ' Each item is copied with its own MemberwiseClone; its fields are strings and booleans,
        ' so editing a copy does not change the original.
        Dim de As IDictionaryEnumerator = Me.publicExpenseServices.GetEnumerator()
        While de.MoveNext()
            service = DirectCast(de.Value, PublicExpenseService)
            ' The copy is re-keyed from its current service kind code through
            ' AddPublicExpenseService, so the clone follows the same one-item-per-code rule.
            clonePublicExpenseServiceList.AddPublicExpenseService(DirectCast(service.Clone(), PublicExpenseService))
        End While

        Return clonePublicExpenseServiceList
    End Function
End Class
End Namespace
