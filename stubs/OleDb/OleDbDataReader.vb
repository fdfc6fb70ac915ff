' Stand-in for System.Data.OleDb.OleDbDataReader with the Jet provider: reads the rows of an
' SQLite statement. Columns are found by name without regard to case, and, as Jet names them,
' the columns that SELECT * over several tables gives twice are named "alias.column".
Imports System.Collections
Imports System.Data.Common
Imports Mono.Data.Sqlite

Namespace Global.System.Data.OleDb

    ''' <summary>SELECT文の結果を前から読む</summary>
    Public NotInheritable Class OleDbDataReader
        Inherits DbDataReader

        Private ReadOnly conn As OleDbConnection
        Private ReadOnly command As SqliteCommand
        Private ReadOnly reader As SqliteDataReader
        Private ReadOnly behavior As CommandBehavior
        Private ReadOnly sql As String
        Private ReadOnly names() As String
        Private closed As Boolean

        Friend Sub New(ByVal connection As OleDbConnection, ByVal command As SqliteCommand, ByVal reader As SqliteDataReader, ByVal sql As String, ByVal behavior As CommandBehavior)
            Me.conn = connection
            Me.command = command
            Me.reader = reader
            Me.sql = sql
            Me.behavior = behavior
            Me.names = ColumnNames()
            connection.Track(Me)
        End Sub

        ''' <summary>列名。重複する列はJetと同じく「別名.列名」にする</summary>
        Private Function ColumnNames() As String()
            Dim n As Integer = reader.FieldCount
            Dim result(n - 1) As String
            Dim seen As New HashSet(Of String)(StringComparer.OrdinalIgnoreCase)
            Dim duplicated As New HashSet(Of String)(StringComparer.OrdinalIgnoreCase)
            For i As Integer = 0 To n - 1
                result(i) = reader.GetName(i)
                If Not seen.Add(result(i)) Then duplicated.Add(result(i))
            Next
            If duplicated.Count = 0 Then Return result
            Dim owners As List(Of String) = JetSql.ColumnOwners(sql, AddressOf conn.ColumnCount)
            If owners Is Nothing OrElse owners.Count <> n Then Return result
            For i As Integer = 0 To n - 1
                If duplicated.Contains(result(i)) AndAlso owners(i) IsNot Nothing Then result(i) = owners(i) & "." & result(i)
            Next
            Return result
        End Function

        Private Sub CheckOpen(ByVal method As String)
            If closed Then Throw New InvalidOperationException("Invalid attempt to call " & method & " when reader is closed.")
        End Sub

#Region " 行と列 "

        Public Overrides Function Read() As Boolean
            CheckOpen("Read")
            Try
                Return reader.Read()
            Catch ex As SqliteException
                Throw OleDbException.FromSqlite(ex, sql)
            End Try
        End Function

        Public Overrides Function NextResult() As Boolean
            CheckOpen("NextResult")
            Try
                Return reader.NextResult()
            Catch ex As SqliteException
                Throw OleDbException.FromSqlite(ex, sql)
            End Try
        End Function

        Public Overrides ReadOnly Property FieldCount As Integer
            Get
                CheckOpen("FieldCount")
                Return names.Length
            End Get
        End Property

        Public Overrides ReadOnly Property HasRows As Boolean
            Get
                CheckOpen("HasRows")
                Return reader.HasRows
            End Get
        End Property

        ''' <summary>
        ''' Gives 0 even after Close, unlike the real reader, which throws InvalidOperationException
        ''' once closed.
        ''' </summary>
        Public Overrides ReadOnly Property Depth As Integer
            Get
                Return 0
            End Get
        End Property

        Public Overrides ReadOnly Property IsClosed As Boolean
            Get
                Return closed
            End Get
        End Property

        Public Overrides ReadOnly Property RecordsAffected As Integer
            Get
                Return reader.RecordsAffected
            End Get
        End Property

        Public Overrides Function GetName(ByVal index As Integer) As String
            Return names(index)
        End Function

        ''' <summary>
        ''' Returns the first name equal without regard to case; the real reader looks for an
        ''' exact-case match first, so with two columns differing only in case the two can return
        ''' different ordinals.
        ''' </summary>
        Public Overrides Function GetOrdinal(ByVal name As String) As Integer
            For i As Integer = 0 To names.Length - 1
                If String.Equals(names(i), name, StringComparison.OrdinalIgnoreCase) Then Return i
            Next
            Throw New IndexOutOfRangeException(name)
        End Function

        Default Public Overrides ReadOnly Property Item(ByVal ordinal As Integer) As Object
            Get
                Return GetValue(ordinal)
            End Get
        End Property

        Default Public Overrides ReadOnly Property Item(ByVal name As String) As Object
            Get
                Return GetValue(GetOrdinal(name))
            End Get
        End Property

        ''' <summary>値(Nullは DBNull.Value)</summary>
        Public Overrides Function GetValue(ByVal ordinal As Integer) As Object
            CheckOpen("GetValue")
            Try
                Return reader.GetValue(ordinal)
            Catch ex As SqliteException
                Throw OleDbException.FromSqlite(ex, sql)
            End Try
        End Function

        Public Overrides Function GetValues(ByVal values() As Object) As Integer
            Dim n As Integer = Math.Min(values.Length, names.Length)
            For i As Integer = 0 To n - 1
                values(i) = GetValue(i)
            Next
            Return n
        End Function

        Public Overrides Function IsDBNull(ByVal ordinal As Integer) As Boolean
            Return TypeOf GetValue(ordinal) Is DBNull
        End Function

        ''' <summary>
        ''' The typed getters below convert whatever value SQLite returned through Convert, so
        ''' GetInt32 reads a Long and GetString turns a number into text; the real reader throws
        ''' InvalidCastException when the column's type is not the one asked for.
        ''' </summary>
        Private Function NotNull(ByVal ordinal As Integer) As Object
            Dim value As Object = GetValue(ordinal)
            If TypeOf value Is DBNull Then Throw New InvalidCastException("Data is Null. This method or property cannot be called on Null values.")
            Return value
        End Function

        Public Overrides Function GetBoolean(ByVal ordinal As Integer) As Boolean
            Return Convert.ToBoolean(NotNull(ordinal))
        End Function

        Public Overrides Function GetByte(ByVal ordinal As Integer) As Byte
            Return Convert.ToByte(NotNull(ordinal))
        End Function

        Public Overrides Function GetChar(ByVal ordinal As Integer) As Char
            Return Convert.ToChar(NotNull(ordinal))
        End Function

        Public Overrides Function GetDateTime(ByVal ordinal As Integer) As DateTime
            Return Convert.ToDateTime(NotNull(ordinal))
        End Function

        Public Overrides Function GetDecimal(ByVal ordinal As Integer) As Decimal
            Return Convert.ToDecimal(NotNull(ordinal))
        End Function

        Public Overrides Function GetDouble(ByVal ordinal As Integer) As Double
            Return Convert.ToDouble(NotNull(ordinal))
        End Function

        Public Overrides Function GetFloat(ByVal ordinal As Integer) As Single
            Return Convert.ToSingle(NotNull(ordinal))
        End Function

        Public Overrides Function GetGuid(ByVal ordinal As Integer) As Guid
            Dim value As Object = NotNull(ordinal)
            If TypeOf value Is Guid Then Return DirectCast(value, Guid)
            Return New Guid(Convert.ToString(value))
        End Function

        Public Overrides Function GetInt16(ByVal ordinal As Integer) As Short
            Return Convert.ToInt16(NotNull(ordinal))
        End Function

        ''' <summary>Jetの COUNT(*) は Integer、SQLiteは Long を返す: どちらも読める</summary>
        Public Overrides Function GetInt32(ByVal ordinal As Integer) As Integer
            Return Convert.ToInt32(NotNull(ordinal))
        End Function

        Public Overrides Function GetInt64(ByVal ordinal As Integer) As Long
            Return Convert.ToInt64(NotNull(ordinal))
        End Function

        Public Overrides Function GetString(ByVal ordinal As Integer) As String
            Return Convert.ToString(NotNull(ordinal))
        End Function

        Public Overrides Function GetBytes(ByVal ordinal As Integer, ByVal dataOffset As Long, ByVal buffer() As Byte, ByVal bufferOffset As Integer, ByVal length As Integer) As Long
            Dim data() As Byte = DirectCast(NotNull(ordinal), Byte())
            If buffer Is Nothing Then Return data.Length
            Dim n As Integer = CInt(Math.Max(0, Math.Min(length, data.Length - dataOffset)))
            Array.Copy(data, dataOffset, buffer, bufferOffset, n)
            Return n
        End Function

        Public Overrides Function GetChars(ByVal ordinal As Integer, ByVal dataOffset As Long, ByVal buffer() As Char, ByVal bufferOffset As Integer, ByVal length As Integer) As Long
            Dim data As String = GetString(ordinal)
            If buffer Is Nothing Then Return data.Length
            Dim n As Integer = CInt(Math.Max(0, Math.Min(length, data.Length - dataOffset)))
            data.CopyTo(CInt(dataOffset), buffer, bufferOffset, n)
            Return n
        End Function

        Public Overrides Function GetDataTypeName(ByVal ordinal As Integer) As String
            Return reader.GetDataTypeName(ordinal)
        End Function

        Public Overrides Function GetFieldType(ByVal ordinal As Integer) As Type
            Return reader.GetFieldType(ordinal)
        End Function

        Public Overrides Function GetSchemaTable() As DataTable
            CheckOpen("GetSchemaTable")
            Dim table As DataTable = reader.GetSchemaTable()
            For i As Integer = 0 To Math.Min(table.Rows.Count, names.Length) - 1
                table.Rows(i)("ColumnName") = names(i)
            Next
            Return table
        End Function

        Public Overrides Function GetEnumerator() As IEnumerator
            Return New DbEnumerator(Me, (behavior And CommandBehavior.CloseConnection) = CommandBehavior.CloseConnection)
        End Function

#End Region

#Region " 閉じる "

        Public Overrides Sub Close()
            If closed Then Return
            closed = True
            Try
                reader.Close()
            Finally
                command.Dispose()
                conn.Untrack(Me)
            End Try
            If (behavior And CommandBehavior.CloseConnection) = CommandBehavior.CloseConnection Then conn.Close()
        End Sub

        Protected Overrides Sub Dispose(ByVal disposing As Boolean)
            If disposing Then Close()
            MyBase.Dispose(disposing)
        End Sub

#End Region

    End Class

End Namespace
