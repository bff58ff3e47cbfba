Imports System.Data.SqlClient

''' <summary>Reads and writes the test database directly, to set up and check what the forms did.</summary>
Friend Module Db

    ''' <summary>The stand-in that tests/run starts for the tests.</summary>
    Friend Const ConnectionString As String = "Data Source=127.0.0.1,14330;Initial Catalog=TelviTix;User ID=sa;Password=telvitix"

    Friend Function Query(ByVal sql As String, ParamArray values() As Object) As DataTable
        Using conn As New SqlConnection(ConnectionString)
            conn.Open()
            Using cmd As New SqlCommand(sql, conn)
                For i = 0 To values.Length - 1
                    cmd.Parameters.AddWithValue("@p" & i, If(values(i), DBNull.Value))
                Next
                Dim table As New DataTable
                table.Load(cmd.ExecuteReader())
                Return table
            End Using
        End Using
    End Function

    Friend Function Scalar(ByVal sql As String, ParamArray values() As Object) As Object
        Dim table As DataTable = Query(sql, values)
        Return If(table.Rows.Count > 0, table.Rows(0)(0), Nothing)
    End Function

End Module
