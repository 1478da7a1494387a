' Stand-in for the Jet OLE DB provider (System.Data.OleDb), which Mono does not implement.
' Compiled into eNotice only off Windows; it hands every statement on to SQLite through
' Mono.Data.Sqlite, with only the members that eNotice and its table adapter call.
Imports System.Text.RegularExpressions
Imports Mono.Data.Sqlite

Namespace Global.System.Data.OleDb

    Public Enum OleDbType
        [Integer] = 3
        [Date] = 7
    End Enum

    Public Class OleDbConnection
        Friend ReadOnly Inner As SqliteConnection

        Public Sub New(ByVal connectionString As String)
            Dim builder As New Common.DbConnectionStringBuilder()
            builder.ConnectionString = connectionString
            ' Jet opens an existing file only, and its Data Source uses Windows separators.
            Dim path As String = CStr(builder("Data Source")).Replace("\", "/")
            ' Only the Data Source key is used here; Provider and every other key of the
            ' connection string are ignored.
            Inner = New SqliteConnection("Data Source=" & path & ";FailIfMissing=True")
        End Sub

        Public ReadOnly Property State() As ConnectionState
            Get
                Return Inner.State
            End Get
        End Property

        Public Sub Open()
            Inner.Open()
        End Sub

        Public Sub Close()
            Inner.Close()
        End Sub
    End Class

    Public Class OleDbCommand
        Friend ReadOnly Inner As New SqliteCommand()
        Private ReadOnly _parameters As New OleDbParameterCollection(Inner)
        Private _connection As OleDbConnection

        Public Sub New(ByVal cmdText As String, ByVal connection As OleDbConnection)
            Me.CommandText = cmdText
            Me.Connection = connection
        End Sub

        ' Jet's "Select Top n ..." becomes SQLite's "Select ... Limit n"; "?" binds by position in both.
        Public Property CommandText() As String
            Get
                Return Inner.CommandText
            End Get
            Set(ByVal value As String)
                Dim top As Match = Regex.Match(value, "^\s*Select\s+Top\s+(\d+)\s+(.*)$", RegexOptions.IgnoreCase Or RegexOptions.Singleline)
                If top.Success Then value = "Select " & top.Groups(2).Value & " Limit " & top.Groups(1).Value
                Inner.CommandText = value
            End Set
        End Property

        Public Property Connection() As OleDbConnection
            Get
                Return _connection
            End Get
            Set(ByVal value As OleDbConnection)
                _connection = value
                ' Setting Connection to Nothing throws here, whereas OleDbCommand accepts a null
                ' connection.
                Inner.Connection = value.Inner
            End Set
        End Property

        Public ReadOnly Property Parameters() As OleDbParameterCollection
            Get
                Return _parameters
            End Get
        End Property

        Public Function ExecuteNonQuery() As Integer
            Return Inner.ExecuteNonQuery()
        End Function

        Public Function ExecuteReader() As OleDbDataReader
            Return New OleDbDataReader(Inner.ExecuteReader())
        End Function
    End Class

    ' OLE DB ignores parameter names and binds "?" in the order the parameters were added,
    ' which is how SQLite binds unnamed parameters.
    Public Class OleDbParameterCollection
        Private ReadOnly command As SqliteCommand

        Friend Sub New(ByVal command As SqliteCommand)
            Me.command = command
        End Sub

        Public Function Add(ByVal parameterName As String, ByVal oleDbType As OleDbType) As SqliteParameter
            ' Every type other than Date becomes Int32, and the object returned is a
            ' SqliteParameter, not an OleDbParameter.
            Dim parameter As New SqliteParameter(If(oleDbType = OleDbType.Date, DbType.DateTime, DbType.Int32))
            command.Parameters.Add(parameter)
            Return parameter
        End Function

        Public Function AddWithValue(ByVal parameterName As String, ByVal value As Object) As SqliteParameter
            Dim parameter As New SqliteParameter()
            parameter.Value = value
            command.Parameters.Add(parameter)
            Return parameter
        End Function
    End Class

    Public Class OleDbDataReader
        Private ReadOnly reader As SqliteDataReader

        Friend Sub New(ByVal reader As SqliteDataReader)
            Me.reader = reader
        End Sub

        Public Function Read() As Boolean
            Return reader.Read()
        End Function

        Default Public ReadOnly Property Item(ByVal name As String) As Object
            Get
                Return reader(name)
            End Get
        End Property

        Public Sub Close()
            reader.Close()
        End Sub
    End Class

    Public Class OleDbDataAdapter
        Public SelectCommand As OleDbCommand
        Public DeleteCommand As OleDbCommand

        Public Function Fill(ByVal dataTable As DataTable) As Integer
            Return New SqliteDataAdapter(SelectCommand.Inner).Fill(dataTable)
        End Function

        Public Function Update(ByVal dataTable As DataTable) As Integer
            Dim adapter As New SqliteDataAdapter()
            ' Only deleted rows can be written back: this adapter has no insert or update command,
            ' so a table with added or changed rows makes Update throw.
            adapter.DeleteCommand = DeleteCommand.Inner
            Return adapter.Update(dataTable)
        End Function
    End Class

End Namespace
