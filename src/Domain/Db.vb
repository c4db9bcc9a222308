Imports System.Configuration
Imports Mono.Data.Sqlite

Namespace Cylaza.Mediware.CAS.Domain

    ''' <summary>
    ''' Runs SQL on the SQLite database that the connection string "Radiology" names. The values
    ''' are bound in order to the parameters @p0, @p1, ...; Nothing binds as NULL.
    ''' </summary>
    Friend Module Db

        ''' <summary>
        ''' Each call opens a new connection from the "Radiology" connection string, and the
        ''' caller's Using disposes it, so no connection outlives one Query or Execute.
        ''' </summary>
        Private Function Open() As SqliteConnection
            Dim connection As New SqliteConnection(ConfigurationManager.ConnectionStrings("Radiology").ConnectionString)
            connection.Open()
            Return connection
        End Function

        Private Function NewCommand(ByVal connection As SqliteConnection, ByVal sql As String, ByVal values() As Object) As SqliteCommand
            Dim command As SqliteCommand = connection.CreateCommand()
            command.CommandText = sql
            For i As Integer = 0 To values.Length - 1
                command.Parameters.AddWithValue("@p" & i, If(values(i), DBNull.Value))
            Next
            Return command
        End Function

        Public Function Query(ByVal sql As String, ByVal ParamArray values() As Object) As DataTable
            Using connection As SqliteConnection = Open()
                Dim table As New DataTable
                ' The adapter runs on the connection that is already open, and Fill leaves it
                ' open, so the outer Using closes it only after the table is filled.
                Using adapter As New SqliteDataAdapter(NewCommand(connection, sql, values))
                    adapter.Fill(table)
                End Using
                Return table
            End Using
        End Function

        Public Function Execute(ByVal sql As String, ByVal ParamArray values() As Object) As Integer
            Using connection As SqliteConnection = Open()
                ' Returns the number of affected rows. RadiologyBLL counts exactly 1 as success,
                ' so an UPDATE whose WHERE matches nothing returns 0 and gives False.
                Return NewCommand(connection, sql, values).ExecuteNonQuery()
            End Using
        End Function

    End Module

End Namespace
