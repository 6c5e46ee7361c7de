''' <summary>The tests' one way to the test database, for the rows a test sets up or reads back.</summary>
Public Module TestDb

    ''' <summary>Runs one SQL statement and gives its first value. The values bind as :p0, :p1 ... in
    ''' order when the SQL names :p0; otherwise they come as name, value pairs (:name). Nothing is NULL.</summary>
    Public Function Db(sql As String, ParamArray values() As Object) As Object
        Dim text As String = System.Configuration.ConfigurationManager.ConnectionStrings("PRIVEREL.My.MySettings.Report").ConnectionString
        Dim pairs As Boolean = sql.IndexOf(":p0", StringComparison.OrdinalIgnoreCase) < 0
        Using cn As New Oracle.DataAccess.Client.OracleConnection() With {.ConnectionString = text}
            cn.Open()
            Using cmd As New Oracle.DataAccess.Client.OracleCommand(sql, cn)
                cmd.BindByName = True
                If pairs Then
                    For i As Integer = 0 To values.Length - 1 Step 2
                        cmd.Parameters.Add(CStr(values(i)), If(values(i + 1), DBNull.Value))
                    Next
                Else
                    For i As Integer = 0 To values.Length - 1
                        cmd.Parameters.Add("p" & i, If(values(i), DBNull.Value))
                    Next
                End If
                Return cmd.ExecuteScalar()
            End Using
        End Using
    End Function

End Module
