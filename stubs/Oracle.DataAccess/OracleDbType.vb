' Stands in for ODP.NET (Oracle Data Provider for .NET) over PostgreSQL: the Oracle parameter types
' the program names, each carried to the matching PostgreSQL type through Npgsql.
Namespace Oracle.DataAccess.Client

    Public Enum OracleDbType
        Blob
        [Date]
        [Decimal]
        Int32
        Int64
        RefCursor
        Varchar2
    End Enum

End Namespace
