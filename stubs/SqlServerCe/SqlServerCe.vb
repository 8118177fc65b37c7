' Stand-in for Microsoft SQL Server Compact (System.Data.SqlServerCe): hands every call on to SQLite through Mono.Data.Sqlite; the .sdf file is a SQLite file (written for Webstract from its callers; not the vendor's code)
Namespace System.Data.SqlServerCe

    Public Class SqlCeConnection
        Friend Inner As SqliteConnection

        ' "Data Source=<file>" goes to SQLite as given; a missing file is an error, as with a .sdf.
        Public Sub New(connectionString As String)
            ' A missing file or a bad connection string fails at Open with SQLite's own exception,
            ' not with the SqlCeException that SQL Server Compact throws, so code that catches
            ' only SqlCeException will not see it.
            Inner = New SqliteConnection(connectionString & ";FailIfMissing=True")
        End Sub

        Public Sub Open()
            Inner.Open()
        End Sub

        Public Sub Close()
            Inner.Close()
        End Sub
    End Class

    Public Class SqlCeCommand
        Friend Inner As SqliteCommand
        Private _parameters As SqlCeParameterCollection

        Public Sub New(commandText As String, connection As SqlCeConnection)
            Inner = New SqliteCommand(commandText, connection.Inner)
            _parameters = New SqlCeParameterCollection(Inner)
        End Sub

        Public ReadOnly Property Parameters As SqlCeParameterCollection
            Get
                Return _parameters
            End Get
        End Property

        Public Function ExecuteNonQuery() As Integer
            Return Inner.ExecuteNonQuery()
        End Function

        Public Function ExecuteReader() As SqlCeDataReader
            Return New SqlCeDataReader(Inner.ExecuteReader())
        End Function
    End Class

    Public Class SqlCeParameterCollection
        Private _command As SqliteCommand

        Friend Sub New(command As SqliteCommand)
            _command = command
        End Sub

        ''' <summary>
        ''' Gives back the SQLite parameter typed as DbParameter, whereas SQL Server Compact's
        ''' AddWithValue returns a SqlCeParameter.
        ''' </summary>
        Public Function AddWithValue(parameterName As String, value As Object) As Common.DbParameter
            Return _command.Parameters.AddWithValue(parameterName, value)
        End Function
    End Class

    Public Class SqlCeDataReader
        Private _inner As SqliteDataReader

        Friend Sub New(inner As SqliteDataReader)
            _inner = inner
        End Sub

        Public Function Read() As Boolean
            Return _inner.Read()
        End Function

        Default Public ReadOnly Property Item(name As String) As Object
            Get
                Return _inner(name)
            End Get
        End Property

        Public Function GetString(ordinal As Integer) As String
            Return _inner.GetString(ordinal)
        End Function
    End Class

    Public Class SqlCeDataAdapter
        Private _inner As SqliteDataAdapter

        Public Sub New(selectCommand As SqlCeCommand)
            _inner = New SqliteDataAdapter(selectCommand.Inner)
        End Sub

        Public Function Fill(dataSet As DataSet, srcTable As String) As Integer
            Return _inner.Fill(dataSet, srcTable)
        End Function
    End Class

End Namespace
