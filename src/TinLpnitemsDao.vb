' Reads and updates lpn item records through an InventoryContext that the caller supplies. The two
' report methods call stored procedures and return what comes back in the p_query_result and
' p_count_query output parameters, packed into a Hashtable under the keys "1" and "2". The update
' methods call procedures that report their outcome in the p_msg output. Any message other than
' "EXIT_SUCCESS" is raised as an exception carrying that text. The lookup methods filter context
' views by one key. GetQueryResultSet and GetInventoryLabels work on the context's database
' connection directly and close it when they finish.
Imports System.Data.Entity.Core.Objects
Imports PRIVEREL.InventoryContext
Imports PRIVEREL.InventorySecurityContext
Imports Oracle.DataAccess.Client

Public Class TinLpnitemsDao
    ''' <summary>
    ''' Shared by every method; the class never creates or disposes the context.
    ''' </summary>
    Private Context As InventoryContext

    Public Sub New(ByVal Context As InventoryContext)
        Me.Context = Context
    End Sub


    ''' <summary>
    ''' Paging goes to the procedure as Skip and Take. LatestMovement is always passed as Nothing,
    ''' so that argument never carries a value from the caller.
    ''' </summary>
    Public Function GetLpnitemsQueryString(ByVal OwnerId As Long, ByVal DepotId As Long, ByVal SortIndex As Integer, ByVal SortExpression As String, ByVal Skip As Long, ByVal Take As Long, ByVal Lpn_Code As String, ByVal Sku As String, ByVal Sku2 As String, ByVal Lot As String, ByVal Serial As String, ByVal Description As String, ByVal Qa_State_Id As Decimal?, ByVal Lpn_Location As String) As Hashtable
        Try
            Dim Ref_Cursor As New ObjectParameter("p_query_result", "")
            Dim P_Count_Query As New ObjectParameter("p_count_query", "")
            Dim LatestMovement As Nullable(Of Decimal) = Nothing
            Me.Context.PK_INVT_MAIN_SP_RPT_LPNITEMS(OwnerId, DepotId, Ref_Cursor, P_Count_Query, SortExpression, Skip, Take, Lpn_Code, Sku, Sku2, Description, Qa_State_Id, Lot, Serial, LatestMovement, Lpn_Location)
            Dim Result As New Hashtable
            ' Callers read the query output under "1" and the count output under "2"; the keys are
            ' strings, not integers.
            Result.Add("1", Ref_Cursor.Value)
            Result.Add("2", P_Count_Query.Value)
            Return Result

        Catch ex As Exception
            Throw ex
        End Try
    End Function

    Public Function GetLpnitemsQueryStringHistory(ByVal OwnerId As Decimal, ByVal DepotId As Decimal, ByVal DateString As String, ByVal SortIndex As Decimal, ByVal SortOrder As String, ByVal Skip As Long, ByVal Take As Long, ByVal Lpn_Code As String, ByVal Sku As String, ByVal Sku2 As String, ByVal Lot As String, ByVal Serial As String, ByVal Description As String, ByVal Qa_State_Id As String) As Hashtable
        Try
            Dim Ref_Cursor As New ObjectParameter("p_query_result", "")
            Dim P_Count_Query As New ObjectParameter("p_count_query", "")
            ' Unlike the non-history report, this passes the last row index rather than a count.
            ' For example, Skip 20 and Take 10 send 20 and 29.
            Context.PK_INVT_MAIN_SP_RPT_LPNITEMS_HISTORY(OwnerId, DepotId, DateString, Ref_Cursor, P_Count_Query, SortIndex, SortOrder, Skip, Skip + Take - 1, Lpn_Code, Sku, Sku2, Description, Qa_State_Id, Lot, Serial)
            Dim Result As New Hashtable
            Result.Add("1", Ref_Cursor.Value)
            Result.Add("2", P_Count_Query.Value)
            Return Result

        Catch ex As Exception
            Throw ex
        End Try
    End Function

    Public Function GetQualityStates(ByVal OwnerId As Long) As List(Of VMT_QUALITY_STATES_VO1)
        Try
            Return Context.VMT_QUALITY_STATES_VO1.Where(Function(o) o.QST_OWNER_ID = OwnerId).Select(Function(o) o).ToList
        Catch ex As Exception
            Throw
        End Try
    End Function

    ''' <summary>
    ''' Fills a DataTable from the given query text, run exactly as passed.
    ''' </summary>
    Public Function GetQueryResultSet(Query As String) As DataTable
        Try
            ' Opens the connection only if it is closed. The Finally block below closes it in
            ' every case, including when it was already open on entry.
            If Context.Database.Connection.State = ConnectionState.Closed Then
                Context.Database.Connection.Open()
            End If

            Dim Dt As New DataTable
            Dim Da As New OracleDataAdapter(Query, Context.Database.Connection)
            Da.Fill(Dt)
            Return Dt
        Catch ex As Exception
            Throw ex
        Finally
            Context.Database.Connection.Close()
        End Try
    End Function

    Public Sub Update(ByVal Lpi_Id As Decimal, ByVal UName As String, ByVal Lot As String, ByVal Expiry_Date As Nullable(Of Date), ByVal Create_Date As Nullable(Of Date), ByVal Weight As Nullable(Of Decimal), ByVal Serial As String, ByVal Qa_State_Id As Nullable(Of Decimal))
        Try
            Dim Msg As New ObjectParameter("p_msg", "")
            ' The p_msg output holds the procedure's status text after the call.
            Context.PK_INVT_MAIN_SP_TIN_LPNITEMS_UPDATE(Lpi_Id, UName, Msg, Lot, IIf(Expiry_Date.Equals(Nothing), Nothing, Expiry_Date), IIf(Create_Date.Equals(Nothing), Nothing, Create_Date), Weight, Serial, Qa_State_Id)
            ' "EXIT_SUCCESS" is the only accepted status. Any other text, including an empty one,
            ' becomes the exception message.
            If Msg.Value <> "EXIT_SUCCESS" Then
                Throw New Exception(Msg.Value)
            End If
        Catch ex As Exception
            Throw
        End Try
    End Sub

    ''' <summary>
    ''' Each value is paired with a *_Change string that goes to the procedure unchanged alongside
    ''' it. Lpi_Id is taken as a String here, while Update takes it as a Decimal.
    ''' </summary>
    Public Sub UpdateAll(ByVal Lpi_Id As String, ByVal UName As String, ByVal Lot_Change As String, ByVal Lot As String, ByVal Expiry_Date_Change As String, ByVal Expiry_Date As Nullable(Of Date), ByVal Create_Date_Change As String, ByVal Create_Date As Nullable(Of Date), ByVal Weight_Change As String, ByVal Weight As Nullable(Of Decimal), ByVal Serial_Change As String, ByVal Serial As String)
        Try
            Dim Msg As New ObjectParameter("p_msg", "")
            Context.PK_INVT_MAIN_SP_TIN_LPNITEMS_UPDATE_ALL(Lpi_Id, UName, Msg, Lot_Change, Lot, Expiry_Date_Change, Expiry_Date, Create_Date_Change, Create_Date, Weight_Change, Weight, Serial_Change, Serial)
            If Msg.Value <> "EXIT_SUCCESS" Then
                Throw New Exception(Msg.Value)
            End If
        Catch ex As Exception
            Throw
        End Try
    End Sub

    Public Sub UpdateQuality(ByVal idQua As String, ByVal QualityStatesKeys As String, ByVal Qty As Nullable(Of Decimal), ByVal UName As String)
        Try
            Dim Msg As New ObjectParameter("p_msg", "")
            Dim IdDstLpnitem As New ObjectParameter("p_dst_lpnitem_id", "")

            ' CInt throws if either key string is not numeric or is outside the Int32 range, and
            ' this happens before the procedure runs.
            Context.PK_INVT_MAIN_SP_EDIT_QUALITY_STATE2(CInt(idQua), CInt(QualityStatesKeys), Qty, UName, Msg, IdDstLpnitem)
            If Msg.Value <> "EXIT_SUCCESS" Then
                Throw New Exception(Msg.Value)
            End If
        Catch ex As Exception
            Throw
        End Try
    End Sub

    'INVENTORY ADDITIONAL FIELDS
    Public Function GetLpniItemsFields(ByVal ItemId As Long) As List(Of VIN_LPNITEMS_FIELDS_VO1)
        Try
            ' Returns every field row for the item; an unknown id gives an empty list.
            Return Context.VIN_LPNITEMS_FIELDS_VO1.Where(Function(o) o.LIF_LPNITEM_ID = ItemId).Select(Function(o) o).ToList
        Catch ex As Exception
            Throw
        End Try
    End Function

    Public Sub UpdateAdditionalField(ByVal LifId As Decimal, ByVal LifValue As Decimal, ByVal UName As String)
        Try
            Dim Msg As New ObjectParameter("p_msg", "")
            Context.PK_INVT_MAIN_SP_TIN_LPN_ITEMS_FIELDS_UPDATE(LifId, LifValue, UName, Msg)
            If Msg.Value <> "EXIT_SUCCESS" Then
                Throw New Exception(Msg.Value)
            End If
        Catch ex As Exception
            Throw
        End Try
    End Sub

    Public Function GetItemListValues(ByVal ILV_LIST_ID As Long) As List(Of VMT_ITEMLIST_VALUES_VO1)
        Try
            Return Context.VMT_ITEMLIST_VALUES_VO1.Where(Function(o) o.ILV_LIST_ID = ILV_LIST_ID).Select(Function(o) o).ToList
        Catch ex As Exception
            Throw
        End Try
    End Function

    ''' <summary>
    ''' Returns label text from a table function, one string per row, for the owner and the key
    ''' string in LpnsId.
    ''' </summary>
    Public Function GetInventoryLabels(ByVal OwnerId As Long, ByVal DepotId As Long, ByVal LpnsId As String) As List(Of String)
        Try
            Dim fn As String
            fn = "SELECT COLUMN_VALUE FROM TABLE(PK_PRINT_DPL.FN_GET_LPNITEM_LABELS (:P_OWNER_ID, :P_KEYS))"
            ' Holds the same connection object as the context so that the Finally block can close
            ' it.
            Dim DbConnection As OracleConnection = Context.Database.Connection
            ' The context's own connection is closed once the labels are read.
            Try
                Context.Database.Connection.Open()
                Dim Cmd As New OracleCommand(fn, Context.Database.Connection)
                Cmd.CommandType = CommandType.Text
                ' With BindByName set, the parameters match the :P_OWNER_ID and :P_KEYS
                ' placeholders by name rather than by the order they are added.
                Cmd.BindByName = True
                Cmd.Parameters.Add("P_OWNER_ID", OwnerId)
                ' LpnsId is bound as a single string value, so any list of keys travels inside
                ' that one argument.
                Cmd.Parameters.Add("P_KEYS", LpnsId)
                Dim Result As New List(Of String)
                Dim Dr As OracleDataReader
                Dr = Cmd.ExecuteReader()
                While (Dr.Read())
                    ' Each COLUMN_VALUE is converted to a string. If the function returns no rows,
                    ' the list is empty.
                    Result.Add(Dr("COLUMN_VALUE").ToString())
                End While
                Return Result
            Finally
                DbConnection.Close()
            End Try
        Catch ex As Exception
            Throw
        End Try
    End Function
End Class
