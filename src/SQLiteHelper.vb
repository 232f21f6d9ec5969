Imports System.Data.SQLite

''' <summary>
''' Small helpers over System.Data.SQLite for the engine's COOKIES command. Values always go in as
''' parameters, named @p0, @p1, ... in the order given.
''' </summary>
Module SQLiteHelper

    ''' <summary>
    ''' SQLite gets the path as it is, without Mono's path mapping, so "\" becomes "/" here.
    ''' </summary>
    Private Function openDatabase(ByVal database As String) As SQLiteConnection
        Dim connection As New SQLiteConnection("Data Source=" & database.Replace("\", "/") & ";Pooling=False")
        connection.Open()
        Return connection
    End Function

    Private Function newCommand(ByVal connection As SQLiteConnection, ByVal sql As String, ByVal values() As Object) As SQLiteCommand
        Dim command As New SQLiteCommand(sql, connection)
        For i As Integer = 0 To values.Length - 1
            command.Parameters.AddWithValue("@p" & i, values(i))
        Next
        Return command
    End Function

    Public Function sqliteTableExists(ByVal database As String, ByVal table As String) As Boolean
        Return sqliteRows(database, "SELECT name FROM sqlite_master WHERE type = 'table' AND name = @p0", table).Rows.Count > 0
    End Function

    Public Function sqliteRows(ByVal database As String, ByVal sql As String, ByVal ParamArray values() As Object) As DataTable
        Dim rows As New DataTable()
        Using connection As SQLiteConnection = openDatabase(database)
            Using command As SQLiteCommand = newCommand(connection, sql, values)
                Using reader As SQLiteDataReader = command.ExecuteReader()
                    rows.Load(reader)
                End Using
            End Using
        End Using
        Return rows
    End Function

    Public Function sqliteExecute(ByVal database As String, ByVal sql As String, ByVal ParamArray values() As Object) As Integer
        Using connection As SQLiteConnection = openDatabase(database)
            Using command As SQLiteCommand = newCommand(connection, sql, values)
                Return command.ExecuteNonQuery()
            End Using
        End Using
    End Function

End Module
