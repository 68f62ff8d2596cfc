Imports Npgsql

''' <summary>The tests' own rows in the site's database (the cluster scripts/start.sh runs).</summary>
Public Module Db
    Public Const ConnectionString As String = "Host=127.0.0.1;Port=55432;Database=emr;Username=postgres"

    Public Function Exec(ByVal sql As String, ParamArray ByVal parameters() As Object) As Object
        Using connection As New NpgsqlConnection(ConnectionString)
            connection.Open()
            Using command As New NpgsqlCommand(sql, connection)
                For i As Integer = 0 To parameters.Length - 2 Step 2
                    command.Parameters.AddWithValue(CStr(parameters(i)), parameters(i + 1))
                Next
                Return command.ExecuteScalar()
            End Using
        End Using
    End Function

    Public Function Count(ByVal sql As String, ParamArray ByVal parameters() As Object) As Long
        Return CLng(Exec(sql, parameters))
    End Function

    ''' <summary>A fresh code for this test's rows, so tests never see each other's data.</summary>
    Public Function NewCode(ByVal prefix As String) As String
        Return prefix & Guid.NewGuid().ToString("N").Substring(0, 10)
    End Function

    ''' <summary>
    ''' A doctor of a new department with the form's lookups for it: returns the doctor's and
    ''' the department's codes.
    ''' </summary>
    Public Function NewDoctor(Optional ByVal format As String = "") As String()
        Dim doCode As String = NewCode("D"), dpCode As String = NewCode("DP")
        Exec("INSERT INTO doctors VALUES (@d, @n, @p)", "d", doCode, "n", "Dr. " & doCode, "p", dpCode)
        Exec("INSERT INTO doctor_settings VALUES (@d, @f)", "d", doCode, "f", format)
        Return {doCode, dpCode}
    End Function
End Module
