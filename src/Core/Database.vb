Imports System.Configuration
Imports System.Data
Imports Npgsql

Namespace Cylaza.Sysatro.CAS.Core
    ''' <summary>Runs a query on the database that Web.config's "Main" connection string names.</summary>
    Friend Module Database
        Function Query(ByVal sql As String) As DataTable
            ' A new connection for each call. Fill opens it and closes it again, and the Using
            ' disposes it even when the query throws, so the caller never holds a connection
            ' afterward.
            Using connection As New NpgsqlConnection(ConfigurationManager.ConnectionStrings("Main").ConnectionString)
                Dim table As New DataTable()
                Using adapter As New NpgsqlDataAdapter(sql, connection)
                    ' The whole result is read into memory before the table is returned.
                    adapter.Fill(table)
                End Using
                Return table
            End Using
        End Function
    End Module
End Namespace
