' Stand-in for System.Data.OleDb.OleDbParameter and OleDbParameterCollection. As with Jet, the
' values are bound to the ? markers by position; the names are only labels.
Imports System.Collections
Imports System.Data.Common

Namespace Global.System.Data.OleDb

    ''' <summary>コマンドのパラメータ</summary>
    Public NotInheritable Class OleDbParameter
        Inherits DbParameter

        Private name As String = String.Empty
        Private paramValue As Object
        Private paramDbType As DbType = DbType.String
        Private dbTypeSet As Boolean
        Private paramDirection As ParameterDirection = ParameterDirection.Input
        Private paramNullable As Boolean
        Private paramSize As Integer
        Private paramSourceColumn As String = String.Empty
        Private paramNullMapping As Boolean
        Private paramSourceVersion As DataRowVersion = DataRowVersion.Current

        Public Sub New()
        End Sub

        Public Sub New(ByVal name As String, ByVal value As Object)
            Me.name = name
            Me.paramValue = value
        End Sub

        Public Overrides Property DbType As DbType
            Get
                If dbTypeSet OrElse paramValue Is Nothing OrElse TypeOf paramValue Is DBNull Then Return paramDbType
                ' Types outside this list, such as Byte() and Guid, report DbType.String here,
                ' while the real parameter infers DbType.Binary and DbType.Guid from such values.
                Select Case Type.GetTypeCode(paramValue.GetType())
                    Case TypeCode.Int16 : Return DbType.Int16
                    Case TypeCode.Int32 : Return DbType.Int32
                    Case TypeCode.Int64 : Return DbType.Int64
                    Case TypeCode.Boolean : Return DbType.Boolean
                    Case TypeCode.DateTime : Return DbType.DateTime
                    Case TypeCode.Decimal : Return DbType.Decimal
                    Case TypeCode.Double : Return DbType.Double
                    Case TypeCode.Single : Return DbType.Single
                    Case TypeCode.Byte : Return DbType.Byte
                    Case Else : Return DbType.String
                End Select
            End Get
            Set(ByVal value As DbType)
                paramDbType = value
                dbTypeSet = True
            End Set
        End Property

        Public Overrides Sub ResetDbType()
            paramDbType = DbType.String
            dbTypeSet = False
        End Sub

        Public Overrides Property Direction As ParameterDirection
            Get
                Return paramDirection
            End Get
            Set(ByVal value As ParameterDirection)
                paramDirection = value
            End Set
        End Property

        Public Overrides Property IsNullable As Boolean
            Get
                Return paramNullable
            End Get
            Set(ByVal value As Boolean)
                paramNullable = value
            End Set
        End Property

        Public Overrides Property ParameterName As String
            Get
                Return name
            End Get
            Set(ByVal value As String)
                name = value
            End Set
        End Property

        ''' <summary>
        ''' Gives 0 until set; the real parameter reports a size taken from the value, such as a
        ''' string's length, when none was set.
        ''' </summary>
        Public Overrides Property Size As Integer
            Get
                Return paramSize
            End Get
            Set(ByVal value As Integer)
                paramSize = value
            End Set
        End Property

        Public Overrides Property SourceColumn As String
            Get
                Return paramSourceColumn
            End Get
            Set(ByVal value As String)
                paramSourceColumn = value
            End Set
        End Property

        Public Overrides Property SourceColumnNullMapping As Boolean
            Get
                Return paramNullMapping
            End Get
            Set(ByVal value As Boolean)
                paramNullMapping = value
            End Set
        End Property

        Public Overrides Property SourceVersion As DataRowVersion
            Get
                Return paramSourceVersion
            End Get
            Set(ByVal value As DataRowVersion)
                paramSourceVersion = value
            End Set
        End Property

        Public Overrides Property Value As Object
            Get
                Return paramValue
            End Get
            Set(ByVal value As Object)
                paramValue = value
            End Set
        End Property

        Public Overrides Function ToString() As String
            Return name
        End Function

    End Class

    ''' <summary>コマンドのパラメータの集まり(追加した順が ? の順)</summary>
    Public NotInheritable Class OleDbParameterCollection
        Inherits DbParameterCollection

        Private ReadOnly items As New List(Of OleDbParameter)

        Friend Sub New()
        End Sub

        Private Shared Function Checked(ByVal value As Object) As OleDbParameter
            If value Is Nothing Then Throw New ArgumentNullException("value")
            Dim p As OleDbParameter = TryCast(value, OleDbParameter)
            If p Is Nothing Then
                Throw New InvalidCastException("The OleDbParameterCollection only accepts non-null OleDbParameter type objects, not " & value.GetType().Name & " objects.")
            End If
            Return p
        End Function

        Public Overrides Function Add(ByVal value As Object) As Integer
            ' Accepts the same parameter twice and leaves an empty name empty; the real collection
            ' throws ArgumentException for a parameter already held and names unnamed parameters
            ' Parameter1, Parameter2 and so on.
            items.Add(Checked(value))
            Return items.Count - 1
        End Function

        Public Overloads Function Add(ByVal value As OleDbParameter) As OleDbParameter
            items.Add(Checked(value))
            Return value
        End Function

        Public Function AddWithValue(ByVal parameterName As String, ByVal value As Object) As OleDbParameter
            Return Add(New OleDbParameter(parameterName, value))
        End Function

        Public Overrides Sub AddRange(ByVal values As Array)
            For Each v As Object In values
                Add(v)
            Next
        End Sub

        Public Overrides Sub Clear()
            items.Clear()
        End Sub

        Public Overrides Function Contains(ByVal value As Object) As Boolean
            Return IndexOf(value) >= 0
        End Function

        Public Overrides Function Contains(ByVal value As String) As Boolean
            Return IndexOf(value) >= 0
        End Function

        Public Overrides Sub CopyTo(ByVal array As Array, ByVal index As Integer)
            DirectCast(items, ICollection).CopyTo(array, index)
        End Sub

        Public Overrides ReadOnly Property Count As Integer
            Get
                Return items.Count
            End Get
        End Property

        Public Overrides Function GetEnumerator() As IEnumerator
            Return items.GetEnumerator()
        End Function

        Protected Overrides Function GetParameter(ByVal index As Integer) As DbParameter
            Return items(index)
        End Function

        Protected Overrides Function GetParameter(ByVal parameterName As String) As DbParameter
            Dim i As Integer = IndexOf(parameterName)
            If i < 0 Then Throw New IndexOutOfRangeException("An OleDbParameter with ParameterName '" & parameterName & "' is not contained by this OleDbParameterCollection.")
            Return items(i)
        End Function

        Public Overrides Function IndexOf(ByVal value As Object) As Integer
            Return items.IndexOf(TryCast(value, OleDbParameter))
        End Function

        Public Overrides Function IndexOf(ByVal parameterName As String) As Integer
            Return items.FindIndex(Function(p) String.Equals(p.ParameterName, parameterName, StringComparison.OrdinalIgnoreCase))
        End Function

        Public Overrides Sub Insert(ByVal index As Integer, ByVal value As Object)
            items.Insert(index, Checked(value))
        End Sub

        Public Overrides ReadOnly Property IsFixedSize As Boolean
            Get
                Return False
            End Get
        End Property

        Public Overrides ReadOnly Property IsReadOnly As Boolean
            Get
                Return False
            End Get
        End Property

        Public Overrides ReadOnly Property IsSynchronized As Boolean
            Get
                Return False
            End Get
        End Property

        Public Overrides Sub Remove(ByVal value As Object)
            ' A parameter that is not in the list is ignored here; the real collection throws
            ' ArgumentException.
            items.Remove(Checked(value))
        End Sub

        Public Overrides Sub RemoveAt(ByVal index As Integer)
            items.RemoveAt(index)
        End Sub

        Public Overrides Sub RemoveAt(ByVal parameterName As String)
            ' An unknown name gives -1, so List.RemoveAt throws ArgumentOutOfRangeException here
            ' (SetParameter by name does the same), where the real collection throws
            ' IndexOutOfRangeException.
            items.RemoveAt(IndexOf(parameterName))
        End Sub

        Protected Overrides Sub SetParameter(ByVal index As Integer, ByVal value As DbParameter)
            items(index) = Checked(value)
        End Sub

        Protected Overrides Sub SetParameter(ByVal parameterName As String, ByVal value As DbParameter)
            items(IndexOf(parameterName)) = Checked(value)
        End Sub

        Public Overrides ReadOnly Property SyncRoot As Object
            Get
                Return Me
            End Get
        End Property

        Default Public Shadows Property Item(ByVal index As Integer) As OleDbParameter
            Get
                Return items(index)
            End Get
            Set(ByVal value As OleDbParameter)
                items(index) = Checked(value)
            End Set
        End Property

        Default Public Shadows Property Item(ByVal parameterName As String) As OleDbParameter
            Get
                Return DirectCast(GetParameter(parameterName), OleDbParameter)
            End Get
            Set(ByVal value As OleDbParameter)
                SetParameter(parameterName, value)
            End Set
        End Property

    End Class

End Namespace
