' Lists, counts and changes item pricing records for one owner and depot through the
' InventoryContext given to the constructor. GetList and GetListCount read the
' VMT_ITEM_PRICING_VO1 view with the same filter, so one call can fetch a page while the other
' gives the total for a pager. The write methods call stored procedures that report through a
' p_msg output parameter, and any value other than EXIT_SUCCESS is raised as an exception carrying
' that text. Sequence gets a new id from a procedure, and Create passes the object's ITPR_ID on to
' its own procedure.
Imports System.Data.Entity.Core.Objects

Public Class TmtItemPricingDao
    Private Context As InventoryContext

    Public Sub New(Context As InventoryContext)
        Me.Context = Context
    End Sub

    Public Function GetList(ItrpOwnerId As Long, ItrpDepotId As Long, _
                        ItprDescription As String, ItrpDate As Date?, _
                        ItrpState As String, ItrpNotes As String, _
                        ItrpLines As Long, _
                        Skip As Long, Take As Long, SortExpression As String) As List(Of VMT_ITEM_PRICING_VO1)
        Try
            ' An empty text, no state or no date drops that condition; a date matches the whole day.
            Dim Day As Date = ItrpDate.GetValueOrDefault.Date, NextDay As Date = Day.AddDays(1)
            Dim query = (From o In Context.VMT_ITEM_PRICING_VO1
                          Where (o.ITPR_OWNER_ID = ItrpOwnerId And o.ITPR_DEPOT_ID = ItrpDepotId) _
                          And (String.IsNullOrEmpty(ItprDescription) Or o.ITPR_DESCRIPTION.Contains(ItprDescription)) _
                          And (String.IsNullOrEmpty(ItrpNotes) Or o.ITPR_NOTES.Contains(ItrpNotes)) _
                          And (String.IsNullOrEmpty(ItrpState) Or o.ITPR_STATE = ItrpState) _
                          And (Day = Nothing Or (o.ITPR_DATE >= Day And o.ITPR_DATE < NextDay))
                         Select o)

            ' With no sort expression, rows come back in whatever order the database gives.
            If SortExpression IsNot Nothing Then
                query = Util.OrderBy(query, SortExpression)
            End If

            ' Skip and Take both zero means no paging. Skip 20 with Take 10 returns rows 21 to 30
            ' of the filtered set, and Take 0 with a nonzero Skip returns no rows.
            If Take = 0 And Skip = 0 Then
                Return query.ToList
            Else
                Return query.Skip(Skip).Take(Take).ToList
            End If

        Catch ex As Exception
            Throw
        End Try
    End Function

    Public Function GetListCount(ItrpOwnerId As Long, ItrpDepotId As Long, _
                        ItprDescription As String, ItrpDate As Date?, _
                        ItrpState As String, ItrpNotes As String, _
                        ItrpLines As Long) As Integer

        Try
            Dim Day As Date = ItrpDate.GetValueOrDefault.Date, NextDay As Date = Day.AddDays(1)
            ' The filter matches GetList's exactly, so the count equals the unpaged list length.
            ' Sorting and paging are left out because they do not change the total.
            Dim query = (From o In Context.VMT_ITEM_PRICING_VO1
                          Where (o.ITPR_OWNER_ID = ItrpOwnerId And o.ITPR_DEPOT_ID = ItrpDepotId) _
                          And (String.IsNullOrEmpty(ItprDescription) Or o.ITPR_DESCRIPTION.Contains(ItprDescription)) _
                          And (String.IsNullOrEmpty(ItrpNotes) Or o.ITPR_NOTES.Contains(ItrpNotes)) _
                          And (String.IsNullOrEmpty(ItrpState) Or o.ITPR_STATE = ItrpState) _
                          And (Day = Nothing Or (o.ITPR_DATE >= Day And o.ITPR_DATE < NextDay))
                         Select o)

            Return query.Count
        Catch ex As Exception
            Throw
        End Try
    End Function

    Public Function Sequence() As Long
        Try

            ' Both output parameters are filled by the procedure, and the id is only read after
            ' p_msg reports success.
            Dim pMsg As New ObjectParameter("p_msg", "")

            Dim pId As New ObjectParameter("P_ID", "")

            Context.PK_INVT_MAIN_SP_TMT_ITEM_PRICING_ID(pMsg, pId)

            If pMsg.Value <> "EXIT_SUCCESS" Then
                Throw New Exception(pMsg.Value)
            End If

            ' The output value is an Object that is converted to Long on return.
            Return pId.Value
        Catch ex As Exception
            Throw
        End Try
    End Function


    Public Sub Create(o As VMT_ITEM_PRICING_VO1, UName As String)
        Try
            Dim pmsg As New ObjectParameter("p_msg", "")

            ' The arguments keep the procedure's parameter order, with the user name passed just
            ' before the message parameter.
            Context.PK_INVT_MAIN_SP_TMT_ITEM_PRICING_CREATE(o.ITPR_ID,
                                                      o.ITPR_OWNER_ID,
                                                      o.ITPR_DEPOT_ID,
                                                      o.ITPR_DESCRIPTION,
                                                      o.ITPR_NOTES,
                                                      o.ITPR_DATE,
                                                      UName,
                                                       pmsg)

            If pmsg.Value <> "EXIT_SUCCESS" Then
                Throw New Exception(pmsg.Value)
            End If
        Catch ex As Exception
            Throw
        End Try
    End Sub

    Public Sub Delete(ItprId As Integer, UName As String)
        Try
            Dim pmsg As New ObjectParameter("p_msg", "")

            Context.PK_INVT_MAIN_SP_TMT_ITEM_PRICING_DELETED(ItprId, UName, pmsg)

            If pmsg.Value <> "EXIT_SUCCESS" Then
                Throw New Exception(pmsg.Value)
            End If
        Catch ex As Exception
            Throw
        End Try
    End Sub

    Public Sub Update(o As VMT_ITEM_PRICING_VO1, UName As String)
        Try
            Dim pmsg As New ObjectParameter("p_msg", "")

            ' Unlike Create, no date is passed here.
            Context.PK_INVT_MAIN_SP_TMT_ITEM_PRICING_UPDATE(o.ITPR_ID,
                                                      o.ITPR_OWNER_ID,
                                                      o.ITPR_DEPOT_ID,
                                                      o.ITPR_DESCRIPTION,
                                                      o.ITPR_NOTES,
                                                       UName,
                                                       pmsg)
            If pmsg.Value <> "EXIT_SUCCESS" Then
                Throw New Exception(pmsg.Value)
            End If
        Catch ex As Exception
            Throw
        End Try
    End Sub

    Public Sub PricingProcess(Id As Long, OwnerId As Long, DepotId As Long, ByVal UName As String)
        Try
            Dim pmsg As New ObjectParameter("p_msg", "")

            ' Runs the pricing procedure for record Id within the given owner and depot, and
            ' raises its message if it does not report success.
            Context.PK_INVT_MAIN_SP_PRICING_ITEMS(Id, OwnerId, DepotId, UName, pmsg)

            If pmsg.Value <> "EXIT_SUCCESS" Then
                Throw New Exception(pmsg.Value)
            End If
        Catch ex As Exception
            Throw
        End Try
    End Sub

End Class
