' Runs a stored procedure that searches tracked LPN movements and returns one page of rows as a
' DataTable, along with the row count the procedure reports. The command borrows the Entity
' Framework context's connection, opening it first and closing it in Finally, so it cannot be
' called while that connection is already open. Filters, sort text and paging values pass straight
' to the procedure, which sends the rows back through a ref cursor.
Imports Oracle.DataAccess.Client
Imports Oracle.DataAccess.Types

Public Class TinTrackingLpnsDao

    Private Context As InventoryContext

    Dim auxFechaI As DateTime?
    Dim auxFechaF As DateTime?

    'constructor
    Public Sub New(ByVal Context As InventoryContext)
        Me.Context = Context
    End Sub

    ''' <summary>
    ''' p_count_rows is ByRef and receives the count from the procedure's output parameter.
    ''' </summary>
    Public Function GetQueryString(ByVal p_owner_id As Long,
                                    ByVal p_depot_id As Long,
                                    ByVal p_mai_sku As String,
                                    ByVal p_mai_description As String,
                                    ByVal p_lpn_code As String,
                                    ByVal p_trl_date_tracking_start As String,
                                    ByVal p_trl_date_tracking_end As String,
                                    ByVal p_lpi_lot As String,
                                    ByVal p_lpi_serial As String,
                                    ByVal p_trl_reason As String,
                                    ByVal p_trl_document As String,
                                    ByVal p_trl_notes As String,
                                    ByVal p_task_id As Long,
                                    ByVal p_provider As String,
                                    ByVal p_customer As String,
                                    ByVal p_store As String,
                                    ByRef p_count_rows As Long,
                                    ByVal p_sort_expression As String,
                                    ByVal p_skip As Long,
                                    ByVal p_take As Long) As DataTable
        Dim Result As New DataTable()
        Dim Reader As OracleDataReader = Nothing

        ' Opening before Try means a failed open skips Finally, so no close runs on a connection
        ' that never opened.
        Context.Database.Connection.Open()

        Try
            Dim Sql As New OracleCommand

            Sql.Connection = Context.Database.Connection
            Sql.CommandText = "pk_invt_main.sp_tin_tracking_lpns_vo1"
            Sql.CommandType = CommandType.StoredProcedure

            'set params
            Util.SetParameter(Sql, "p_owner_id", ParameterDirection.Input, OracleDbType.Int64, p_owner_id, False)
            Util.SetParameter(Sql, "p_depot_id", ParameterDirection.Input, OracleDbType.Int64, p_depot_id, False)
            Util.SetParameter(Sql, "p_mai_sku", ParameterDirection.Input, OracleDbType.Varchar2, p_mai_sku, False)
            Util.SetParameter(Sql, "p_mai_description", ParameterDirection.Input, OracleDbType.Varchar2, p_mai_description, False)
            Util.SetParameter(Sql, "p_lpn_code", ParameterDirection.Input, OracleDbType.Varchar2, p_lpn_code, False)
            ' The tracking dates go as unparsed text, so the procedure's expected format applies.
            Util.SetParameter(Sql, "p_trl_date_tracking_start", ParameterDirection.Input, OracleDbType.Varchar2, p_trl_date_tracking_start, False)
            Util.SetParameter(Sql, "p_trl_date_tracking_end", ParameterDirection.Input, OracleDbType.Varchar2, p_trl_date_tracking_end, False)
            Util.SetParameter(Sql, "p_lpi_lot", ParameterDirection.Input, OracleDbType.Varchar2, p_lpi_lot, False)
            Util.SetParameter(Sql, "p_lpi_serial", ParameterDirection.Input, OracleDbType.Varchar2, p_lpi_serial, False)
            Util.SetParameter(Sql, "p_trl_reason", ParameterDirection.Input, OracleDbType.Varchar2, p_trl_reason, False)
            Util.SetParameter(Sql, "p_trl_document", ParameterDirection.Input, OracleDbType.Varchar2, p_trl_document, False)
            Util.SetParameter(Sql, "p_trl_notes", ParameterDirection.Input, OracleDbType.Varchar2, p_trl_notes, False)

            Util.SetParameter(Sql, "p_task_id", ParameterDirection.Input, OracleDbType.Decimal, p_task_id, False)
            Util.SetParameter(Sql, "p_provider", ParameterDirection.Input, OracleDbType.Varchar2, p_provider, False)
            Util.SetParameter(Sql, "p_customer", ParameterDirection.Input, OracleDbType.Varchar2, p_customer, False)
            Util.SetParameter(Sql, "p_store", ParameterDirection.Input, OracleDbType.Varchar2, p_store, False)

            Util.SetParameter(Sql, "p_count_rows", ParameterDirection.Output, OracleDbType.Int64, Nothing, False)
            Util.SetParameter(Sql, "p_sort_expression", ParameterDirection.Input, OracleDbType.Varchar2, p_sort_expression, False)
            Util.SetParameter(Sql, "p_skip ", ParameterDirection.Input, OracleDbType.Int64, p_skip, False)
            Util.SetParameter(Sql, "p_take ", ParameterDirection.Input, OracleDbType.Int64, p_take, False)

            Util.SetParameter(Sql, "p_refcursor", ParameterDirection.Output, OracleDbType.RefCursor, Nothing, False)

            'execute command 
            Dim RefCursor As OracleRefCursor = Nothing

            ' ExecuteNonQuery is enough because the rows come back through the ref cursor output.
            Sql.ExecuteNonQuery()

            RefCursor = Sql.Parameters("p_refcursor").Value
            ' The output is a provider type, not a .NET number, so it goes through text to Decimal
            ' and then Long. For example, an output of 57 sets p_count_rows to 57.
            p_count_rows = Convert.ToInt64(CDec(Sql.Parameters("p_count_rows").Value.ToString()))

            Reader = RefCursor.GetDataReader

            ' Load reads every cursor row, which must finish before Finally closes the connection.
            Result.Load(Reader)

            Return Result

        Catch ex As Exception
            Throw
        Finally
            ' The reader stays Nothing if execution failed earlier, and it is closed before the
            ' connection.
            If Reader IsNot Nothing Then
                Reader.Close()
            End If

            Context.Database.Connection.Close()
        End Try

    End Function

End Class
