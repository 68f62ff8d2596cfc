Imports System.Configuration
Imports Npgsql

Namespace DataAccessLayer.DatabaseLayer

    ''' <summary>
    ''' Runs SQL against the hospital database named by the connection string "EMR" in web.config.
    ''' Values always go in as parameters, given in pairs of name and value.
    ''' </summary>
    Public Class DataHelper

        ''' <summary>
        ''' The caller owns the open connection and must dispose it.
        ''' </summary>
        Public Shared Function OpenConnection() As NpgsqlConnection
            Dim connection As New NpgsqlConnection(ConfigurationManager.ConnectionStrings("EMR").ConnectionString)
            connection.Open()
            Return connection
        End Function

        ''' <summary>
        ''' Parameters alternate name and value, and the loop stops at Length-2, so an odd trailing
        ''' item is ignored: {"pt", "7", "x"} adds only pt. Nothing values become DBNull.Value, so
        ''' they are sent as SQL NULL.
        ''' </summary>
        Private Shared Function CreateCommand(ByVal connection As NpgsqlConnection, ByVal sql As String, ByVal parameters() As Object) As NpgsqlCommand
            Dim command As New NpgsqlCommand(sql, connection)
            For i As Integer = 0 To parameters.Length - 2 Step 2
                command.Parameters.AddWithValue(CStr(parameters(i)), If(parameters(i + 1), DBNull.Value))
            Next
            Return command
        End Function

        ''' <summary>
        ''' Opens and disposes its own connection. Statements that must share a connection or
        ''' transaction use the overload that takes one.
        ''' </summary>
        Public Shared Function GetDataTable(ByVal sql As String, ByVal ParamArray parameters() As Object) As DataTable
            Using connection As NpgsqlConnection = OpenConnection()
                Return GetDataTable(connection, sql, parameters)
            End Using
        End Function

        ''' <summary>
        ''' Leaves the caller's connection open. The table has the columns the query names, and no
        ''' rows when nothing matches.
        ''' </summary>
        Public Shared Function GetDataTable(ByVal connection As NpgsqlConnection, ByVal sql As String, ByVal ParamArray parameters() As Object) As DataTable
            Dim table As New DataTable()
            Using adapter As New NpgsqlDataAdapter(CreateCommand(connection, sql, parameters))
                adapter.Fill(table)
            End Using
            Return table
        End Function

        ''' <summary>
        ''' Returns the first column of the first row, or Nothing when the query returns no rows.
        ''' </summary>
        Public Shared Function ExecuteScalar(ByVal connection As NpgsqlConnection, ByVal sql As String, ByVal ParamArray parameters() As Object) As Object
            Using command As NpgsqlCommand = CreateCommand(connection, sql, parameters)
                Return command.ExecuteScalar()
            End Using
        End Function

        ''' <summary>
        ''' Returns the count of affected rows; callers test it for 0 to detect that no row matched.
        ''' </summary>
        Public Shared Function ExecuteNonQuery(ByVal connection As NpgsqlConnection, ByVal sql As String, ByVal ParamArray parameters() As Object) As Integer
            Using command As NpgsqlCommand = CreateCommand(connection, sql, parameters)
                Return command.ExecuteNonQuery()
            End Using
        End Function

    End Class

End Namespace
