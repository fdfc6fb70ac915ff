' Stand-in for System.Data.OleDb.OleDbException, OleDbErrorCollection and OleDbError (Jet through
' OLE DB): the errors of SQLite are given the HRESULT and the Jet error number (SQLState) that Jet
' gives for the same fault.
Imports System.Collections
Imports System.Data.Common
Imports Mono.Data.Sqlite

Namespace Global.System.Data.OleDb

    ''' <summary>OLE DB プロバイダの返したエラー(Jetの例外)</summary>
    <Serializable()>
    Public NotInheritable Class OleDbException
        Inherits DbException

        ''' <summary>E_FAIL: Jetの多くのエラー(重複キー、既存の表など)</summary>
        Friend Const E_FAIL As Integer = -2147467259
        ''' <summary>DB_E_NOTABLE: 表が見つからない</summary>
        Friend Const DB_E_NOTABLE As Integer = -2147217865
        ''' <summary>DB_E_ERRORSINCOMMAND: SQLの構文の誤り</summary>
        Friend Const DB_E_ERRORSINCOMMAND As Integer = -2147217900
        ''' <summary>DB_E_PARAMNOTOPTIONAL: パラメータの値がない</summary>
        Friend Const DB_E_PARAMNOTOPTIONAL As Integer = -2147217904

        Private Const JetSource As String = "Microsoft JET Database Engine"

        Private ReadOnly errorList As OleDbErrorCollection

        Private Sub New(ByVal message As String, ByVal hresult As Integer, ByVal sqlState As String, ByVal nativeError As Integer, ByVal inner As Exception)
            MyBase.New(message, inner)
            Me.HResult = hresult
            Me.Source = JetSource
            errorList = New OleDbErrorCollection(New OleDbError(message, nativeError, JetSource, sqlState))
        End Sub

        ''' <summary>エラーのHRESULT</summary>
        Public Overrides ReadOnly Property ErrorCode As Integer
            Get
                Return Me.HResult
            End Get
        End Property

        ''' <summary>プロバイダのエラー</summary>
        Public ReadOnly Property Errors As OleDbErrorCollection
            Get
                Return errorList
            End Get
        End Property

        Friend Shared Function Create(ByVal message As String, ByVal hresult As Integer, ByVal sqlState As String) As OleDbException
            Return New OleDbException(message, hresult, sqlState, 0, Nothing)
        End Function

        ''' <summary>SQLiteのエラーをJetのエラーにする</summary>
        Friend Shared Function FromSqlite(ByVal ex As SqliteException, ByVal sql As String) As OleDbException
            Dim text As String = ex.Message
            Dim hresult As Integer = E_FAIL
            Dim state As String = "3000"
            Dim message As String
            If ex.ErrorCode = SQLiteErrorCode.Constraint AndAlso (text.Contains("UNIQUE") OrElse text.Contains("PRIMARY KEY") OrElse text.Contains("not unique")) Then
                state = "3022"
                message = "The changes you requested to the table were not successful because they would create duplicate values in the index, primary key, or relationship."
            ElseIf ex.ErrorCode = SQLiteErrorCode.Constraint AndAlso text.Contains("NOT NULL") Then
                state = "3314"
                message = "The field cannot contain a Null value."
            ElseIf text.Contains("no such table") Then
                hresult = DB_E_NOTABLE
                state = "3078"
                message = "The Microsoft Jet database engine cannot find the input table or query."
            ElseIf text.Contains("already exists") Then
                state = "3010"
                message = "Table already exists."
            ElseIf text.Contains("duplicate column name") Then
                state = "3380"
                message = "Field already exists in the table."
            ElseIf text.Contains("no such column") OrElse text.Contains("Insufficient parameters") Then
                hresult = DB_E_PARAMNOTOPTIONAL
                state = "3061"
                message = "No value given for one or more required parameters."
            ElseIf text.Contains("syntax error") OrElse text.Contains("unrecognized token") OrElse text.Contains("incomplete input") OrElse text.Contains("no such function") Then
                hresult = DB_E_ERRORSINCOMMAND
                state = "3075"
                message = "Syntax error in query expression."
            ElseIf ex.ErrorCode = SQLiteErrorCode.Busy OrElse ex.ErrorCode = SQLiteErrorCode.Locked Then
                state = "3218"
                message = "Could not update; currently locked."
            Else
                message = "Unexpected error from the database engine."
            End If
            ' The SQLite text and, when given, the SQL are appended to the Jet text, so Message
            ' and the single OleDbError's Message hold more than the real Jet message does.
            message &= " (" & text.Replace(ControlChars.CrLf, " ").Replace(ControlChars.Lf, " ") & ")"
            If sql IsNot Nothing Then message &= " SQL: " & sql
            Return New OleDbException(message, hresult, state, CInt(ex.ErrorCode), ex)
        End Function

    End Class

    ''' <summary>OleDbExceptionのエラーの集まり</summary>
    Public NotInheritable Class OleDbErrorCollection
        Implements ICollection

        Private ReadOnly items As New List(Of OleDbError)

        Friend Sub New(ByVal ParamArray errors() As OleDbError)
            items.AddRange(errors)
        End Sub

        Public ReadOnly Property Count As Integer Implements ICollection.Count
            Get
                Return items.Count
            End Get
        End Property

        Default Public ReadOnly Property Item(ByVal index As Integer) As OleDbError
            Get
                Return items(index)
            End Get
        End Property

        Private ReadOnly Property IsSynchronized As Boolean Implements ICollection.IsSynchronized
            Get
                Return False
            End Get
        End Property

        Private ReadOnly Property SyncRoot As Object Implements ICollection.SyncRoot
            Get
                Return Me
            End Get
        End Property

        Public Sub CopyTo(ByVal array As Array, ByVal index As Integer) Implements ICollection.CopyTo
            DirectCast(items, ICollection).CopyTo(array, index)
        End Sub

        Public Sub CopyTo(ByVal array() As OleDbError, ByVal index As Integer)
            items.CopyTo(array, index)
        End Sub

        Public Function GetEnumerator() As IEnumerator Implements IEnumerable.GetEnumerator
            Return items.GetEnumerator()
        End Function

    End Class

    ''' <summary>プロバイダの返した1つのエラー</summary>
    <Serializable()>
    Public NotInheritable Class OleDbError

        Private ReadOnly errorMessage As String
        Private ReadOnly errorNative As Integer
        Private ReadOnly errorSource As String
        Private ReadOnly errorState As String

        Friend Sub New(ByVal message As String, ByVal nativeError As Integer, ByVal source As String, ByVal sqlState As String)
            errorMessage = message
            errorNative = nativeError
            errorSource = source
            errorState = sqlState
        End Sub

        Public ReadOnly Property Message As String
            Get
                Return errorMessage
            End Get
        End Property

        Public ReadOnly Property NativeError As Integer
            Get
                Return errorNative
            End Get
        End Property

        Public ReadOnly Property Source As String
            Get
                Return errorSource
            End Get
        End Property

        Public ReadOnly Property SQLState As String
            Get
                Return errorState
            End Get
        End Property

        Public Overrides Function ToString() As String
            Return errorMessage
        End Function

    End Class

End Namespace
