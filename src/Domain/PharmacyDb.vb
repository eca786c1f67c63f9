Imports System.Configuration
Imports System.Data
Imports Mono.Data.Sqlite

Namespace Cylaza.Mediware.CAS.Domain
    ''' <summary>
    ''' The pharmacy's SQLite database (connection string "PharmacyDB"); values travel as parameters @p0, @p1, ...
    ''' </summary>
    Friend NotInheritable Class PharmacyDb
        ''' <summary>
        ''' Only shared members are used, so no instance is made.
        ''' </summary>
        Private Sub New()
        End Sub

        Friend Shared Function Open() As SqliteConnection
            ' Each call opens a new connection from the "PharmacyDB" connection string. The caller
            ' must dispose it.
            Dim connection As New SqliteConnection(ConfigurationManager.ConnectionStrings("PharmacyDB").ConnectionString)
            connection.Open()
            Return connection
        End Function

        Friend Shared Function Command(ByVal connection As SqliteConnection, ByVal sql As String, ByVal values As Object()) As SqliteCommand
            Dim cmd As SqliteCommand = connection.CreateCommand()
            cmd.CommandText = sql
            For i As Integer = 0 To values.Length - 1
                cmd.Parameters.AddWithValue("@p" & i, If(values(i), DBNull.Value))
            Next
            Return cmd
        End Function

        Friend Shared Function Query(ByVal sql As String, ByVal ParamArray values As Object()) As DataTable
            Dim table As New DataTable
            ' The connection lives only as long as the fill. The returned table is disconnected.
            Using connection = Open(), adapter As New SqliteDataAdapter(Command(connection, sql, values))
                adapter.Fill(table)
            End Using
            Return table
        End Function

        Friend Shared Function Scalar(ByVal sql As String, ByVal ParamArray values As Object()) As Object
            ' First column of the first row, or Nothing when the query returns no rows.
            Using connection = Open(), cmd = Command(connection, sql, values)
                Return cmd.ExecuteScalar()
            End Using
        End Function
    End Class
End Namespace
