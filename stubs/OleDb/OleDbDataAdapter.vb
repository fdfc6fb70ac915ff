' Stand-in for System.Data.OleDb.OleDbDataAdapter and OleDbCommandBuilder with the Jet provider:
' DbDataAdapter fills the DataSet from the stand-in's OleDbCommand.
Imports System.Data.Common

Namespace Global.System.Data.OleDb

    ''' <summary>SELECT文の結果でDataSetを埋める</summary>
    Public NotInheritable Class OleDbDataAdapter
        Inherits DbDataAdapter
        Implements ICloneable

        ''' <summary>更新時に行の更新文を作るビルダー</summary>
        Friend Builder As OleDbCommandBuilder

        Public Sub New()
        End Sub

        Public Sub New(ByVal selectCommand As OleDbCommand)
            Me.SelectCommand = selectCommand
        End Sub

        Public Sub New(ByVal selectCommandText As String, ByVal selectConnection As OleDbConnection)
            Me.SelectCommand = New OleDbCommand(selectCommandText, selectConnection)
        End Sub

        Public Sub New(ByVal selectCommandText As String, ByVal selectConnectionString As String)
            Me.SelectCommand = New OleDbCommand(selectCommandText, New OleDbConnection(selectConnectionString))
        End Sub

        Public Shadows Property SelectCommand As OleDbCommand
            Get
                Return DirectCast(MyBase.SelectCommand, OleDbCommand)
            End Get
            Set(ByVal value As OleDbCommand)
                MyBase.SelectCommand = value
            End Set
        End Property

        Public Shadows Property InsertCommand As OleDbCommand
            Get
                Return DirectCast(MyBase.InsertCommand, OleDbCommand)
            End Get
            Set(ByVal value As OleDbCommand)
                MyBase.InsertCommand = value
            End Set
        End Property

        Public Shadows Property UpdateCommand As OleDbCommand
            Get
                Return DirectCast(MyBase.UpdateCommand, OleDbCommand)
            End Get
            Set(ByVal value As OleDbCommand)
                MyBase.UpdateCommand = value
            End Set
        End Property

        Public Shadows Property DeleteCommand As OleDbCommand
            Get
                Return DirectCast(MyBase.DeleteCommand, OleDbCommand)
            End Get
            Set(ByVal value As OleDbCommand)
                MyBase.DeleteCommand = value
            End Set
        End Property

        Protected Overrides Sub OnRowUpdating(ByVal value As RowUpdatingEventArgs)
            If Builder IsNot Nothing Then Builder.HandleRowUpdating(value)
            MyBase.OnRowUpdating(value)
        End Sub

        Private Function Clone() As Object Implements ICloneable.Clone
            Dim copy As New OleDbDataAdapter()
            If SelectCommand IsNot Nothing Then copy.SelectCommand = SelectCommand.Clone()
            If InsertCommand IsNot Nothing Then copy.InsertCommand = InsertCommand.Clone()
            If UpdateCommand IsNot Nothing Then copy.UpdateCommand = UpdateCommand.Clone()
            If DeleteCommand IsNot Nothing Then copy.DeleteCommand = DeleteCommand.Clone()
            Return copy
        End Function

    End Class

    ''' <summary>アダプタの SELECT 文から行の INSERT/UPDATE/DELETE 文を作る</summary>
    Public NotInheritable Class OleDbCommandBuilder
        Inherits DbCommandBuilder

        Public Sub New()
            QuotePrefix = "["
            QuoteSuffix = "]"
        End Sub

        Public Sub New(ByVal adapter As OleDbDataAdapter)
            Me.New()
            DataAdapter = adapter
        End Sub

        Public Shadows Property DataAdapter As OleDbDataAdapter
            Get
                Return DirectCast(MyBase.DataAdapter, OleDbDataAdapter)
            End Get
            Set(ByVal value As OleDbDataAdapter)
                MyBase.DataAdapter = value
            End Set
        End Property

        Friend Sub HandleRowUpdating(ByVal e As RowUpdatingEventArgs)
            RowUpdatingHandler(e)
        End Sub

        Protected Overrides Sub SetRowUpdatingHandler(ByVal adapter As DbDataAdapter)
            Dim a As OleDbDataAdapter = DirectCast(adapter, OleDbDataAdapter)
            a.Builder = If(a.Builder Is Me, Nothing, Me)
        End Sub

        ''' <summary>
        ''' Leaves the parameter's type and size as they are, unlike the real OleDbCommandBuilder,
        ''' which sets them from the column's schema row.
        ''' </summary>
        Protected Overrides Sub ApplyParameterInfo(ByVal parameter As DbParameter, ByVal datarow As DataRow, ByVal statementType As StatementType, ByVal whereClause As Boolean)
            ' SQLite takes the type from the value: nothing to set.
        End Sub

        Protected Overrides Function GetParameterName(ByVal parameterOrdinal As Integer) As String
            Return "p" & parameterOrdinal
        End Function

        Protected Overrides Function GetParameterName(ByVal parameterName As String) As String
            Return parameterName
        End Function

        Protected Overrides Function GetParameterPlaceholder(ByVal parameterOrdinal As Integer) As String
            Return "?"
        End Function

        Public Shadows Function GetInsertCommand() As OleDbCommand
            Return DirectCast(MyBase.GetInsertCommand(), OleDbCommand)
        End Function

        Public Shadows Function GetUpdateCommand() As OleDbCommand
            Return DirectCast(MyBase.GetUpdateCommand(), OleDbCommand)
        End Function

        Public Shadows Function GetDeleteCommand() As OleDbCommand
            Return DirectCast(MyBase.GetDeleteCommand(), OleDbCommand)
        End Function

    End Class

End Namespace
