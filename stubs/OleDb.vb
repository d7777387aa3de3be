' Stand-in for System.Data.OleDb, which Mono does not implement. It holds only the members that
' LaoPad calls and hands the SQL to SQLite (Mono.Data.Sqlite); the database file is the connection
' string's Data Source. It is compiled into the program when it is built off Windows.
Imports Mono.Data.Sqlite

Namespace Global.System.Data.OleDb

    Public Class OleDbConnection
        Friend ReadOnly Sqlite As SqliteConnection

        Public Sub New(ByVal connectionString As String)
            Dim part As String
            For Each part In connectionString.Split(";"c)
                If part.Trim().StartsWith("Data Source=", StringComparison.OrdinalIgnoreCase) Then
                    ' Only Data Source is read, unlike OleDbConnection, which picks its provider
                    ' from Provider; with no Data Source, Sqlite stays Nothing and Open throws.
                    Sqlite = New SqliteConnection("Data Source=" & part.Substring(part.IndexOf("="c) + 1).Trim().Replace("\", "/") & ";FailIfMissing=True")
                End If
            Next
        End Sub

        Public Sub Open()
            Sqlite.Open()
        End Sub

        Public Sub Close()
            Sqlite.Close()
        End Sub
    End Class

    Public Class OleDbCommand
        Friend ReadOnly Sqlite As New SqliteCommand
        Private conn As OleDbConnection

        Public Sub New()
        End Sub

        Public Sub New(ByVal text As String, ByVal connection As OleDbConnection)
            CommandText = text
            Me.Connection = connection
        End Sub

        Public Property Connection As OleDbConnection
            Get
                Return conn
            End Get
            Set(ByVal value As OleDbConnection)
                conn = value
                Sqlite.Connection = value.Sqlite
            End Set
        End Property

        Public Property CommandText As String
            Get
                Return Sqlite.CommandText
            End Get
            Set(ByVal value As String)
                Sqlite.CommandText = value
            End Set
        End Property

        Public Property CommandType As CommandType
            Get
                Return Sqlite.CommandType
            End Get
            Set(ByVal value As CommandType)
                Sqlite.CommandType = value
            End Set
        End Property

        ''' <summary>
        ''' Values for the command's ? placeholders, in order.
        ''' </summary>
        Public ReadOnly Property Parameters As SqliteParameterCollection
            Get
                Return Sqlite.Parameters
            End Get
        End Property

        Public Function ExecuteNonQuery() As Integer
            Try
                Return Sqlite.ExecuteNonQuery()
            Catch e As SqliteException
                Throw New OleDbException(e.Message, e)
            End Try
        End Function
    End Class

    Public Class OleDbDataAdapter
        Private ReadOnly adapter As SqliteDataAdapter

        Public Sub New(ByVal command As OleDbCommand)
            adapter = New SqliteDataAdapter(command.Sqlite)
        End Sub

        Public Function Fill(ByVal dataSet As DataSet, ByVal srcTable As String) As Integer
            Try
                Return adapter.Fill(dataSet, srcTable)
            Catch e As SqliteException
                Throw New OleDbException(e.Message, e)
            End Try
        End Function
    End Class

    ''' <summary>
    ''' Inherits Exception directly, unlike the real OleDbException, which derives from DbException,
    ''' so a Catch of DbException misses it.
    ''' </summary>
    Public Class OleDbException
        Inherits Exception

        Public Sub New(ByVal message As String, ByVal inner As Exception)
            MyBase.New(message, inner)
        End Sub
    End Class

End Namespace
