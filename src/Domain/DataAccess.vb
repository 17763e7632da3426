Imports System.Configuration
Imports Npgsql

Namespace Cylaza.Mediware.CAS.Domain
    ''' <summary>Connections to the PostgreSQL database that the config file's "LabBilling" connection string names.</summary>
    Friend Module DataAccess

        ''' <summary>
        ''' Each call opens a new connection. Every caller shown disposes it with Using, so no
        ''' connection outlives the call that opened it.
        ''' </summary>
        Function OpenConnection() As NpgsqlConnection
            Dim connection As New NpgsqlConnection(ConfigurationManager.ConnectionStrings("LabBilling").ConnectionString)
            connection.Open()
            Return connection
        End Function

        ''' <summary>A command with its parameters given as name, value pairs (Nothing goes in as NULL).</summary>
        Function NewCommand(ByVal connection As NpgsqlConnection, ByVal sql As String, ByVal nameValues As Object()) As NpgsqlCommand
            Dim command As New NpgsqlCommand(sql, connection)
            ' The array is read as pairs: an even index holds the parameter name and the next
            ' index holds its value. An array of odd length makes nameValues(i + 1) run out of
            ' range.
            For i As Integer = 0 To nameValues.Length - 1 Step 2
                ' If(x, DBNull.Value) replaces only Nothing. A boxed 0 or a default Date is still
                ' sent as that value, not as NULL.
                command.Parameters.AddWithValue(CStr(nameValues(i)), If(nameValues(i + 1), DBNull.Value))
            Next
            Return command
        End Function

        Function GetTable(ByVal sql As String, ByVal ParamArray nameValues As Object()) As DataTable
            Dim table As New DataTable
            ' The adapter and the connection are both disposed when Fill returns or throws. The
            ' filled table outlives them both.
            Using connection As NpgsqlConnection = OpenConnection(), adapter As New NpgsqlDataAdapter(NewCommand(connection, sql, nameValues))
                adapter.Fill(table)
            End Using
            Return table
        End Function

        Function GetValue(ByVal sql As String, ByVal ParamArray nameValues As Object()) As Object
            Using connection As NpgsqlConnection = OpenConnection()
                ' ExecuteScalar returns the first column of the first row, or Nothing when no row
                ' comes back. The connection is closed before the caller uses the value.
                Return NewCommand(connection, sql, nameValues).ExecuteScalar()
            End Using
        End Function
    End Module
End Namespace
