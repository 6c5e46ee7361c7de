' Stands in for ODP.NET (Oracle Data Provider for .NET) over PostgreSQL: the value of a ref cursor
' output parameter. PostgreSQL hands back the cursor's name; the rows are fetched from it inside the
' same transaction as the call and kept here for reading.
Namespace Oracle.DataAccess.Types

    Public NotInheritable Class OracleRefCursor

        Private ReadOnly _rows As DataTable

        Friend Sub New(rows As DataTable)
            _rows = rows
        End Sub

        Public Function GetDataReader() As Client.OracleDataReader
            Return New Client.OracleDataReader(_rows.CreateDataReader())
        End Function

    End Class

End Namespace
