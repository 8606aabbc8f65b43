Imports System.Configuration
Imports Mono.Data.Sqlite

Namespace Cylaza.Sysatro.CAS.Core
    ''' <summary>
    ''' Runs the BLLs' SQL on the SQLite database named by web.config's "CAS" connection string.
    ''' Values go in as parameters, given as name and value pairs.
    ''' </summary>
    Friend Module DataAccess
        Function Connect() As SqliteConnection
            Dim con As New SqliteConnection(ConfigurationManager.ConnectionStrings("CAS").ConnectionString)
            con.Open()
            Return con
        End Function

        Function NewCommand(con As SqliteConnection, sql As String, nameValues() As Object) As SqliteCommand
            Dim cmd As New SqliteCommand(sql, con)
            For i As Integer = 0 To nameValues.Length - 1 Step 2
                cmd.Parameters.AddWithValue(CStr(nameValues(i)), nameValues(i + 1))
            Next
            Return cmd
        End Function

        Function GetTable(sql As String, ParamArray nameValues() As Object) As DataTable
            Dim dt As New DataTable
            Using con = Connect(), adapter As New SqliteDataAdapter(NewCommand(con, sql, nameValues))
                adapter.Fill(dt)
            End Using
            Return dt
        End Function

        Function GetValue(sql As String, ParamArray nameValues() As Object) As Object
            Using con = Connect()
                Return Execute(con, sql, nameValues)
            End Using
        End Function

        ''' <summary>Runs one statement on an open connection and returns its first value.</summary>
        Function Execute(con As SqliteConnection, sql As String, ParamArray nameValues() As Object) As Object
            Using cmd = NewCommand(con, sql, nameValues)
                Return cmd.ExecuteScalar()
            End Using
        End Function
    End Module
End Namespace
