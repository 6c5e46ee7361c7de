' Lists and counts rows from the context's VIN_LPNITEMS_VO7 set for one owner and depot, narrowed
' by optional SKU, description, LPN code and serial filters. Both methods use the same filter, so
' the count gives the total behind a paged list when called with the same criteria.
Imports System.Linq.Expressions
Imports SWSecure
Imports Util = SWSecure.Util

Public Class VinLpnItemsDao
    Private Context As InventoryContext
    Public Sub New(Context As InventoryContext)
        Me.Context = Context
    End Sub

    Public Function QualityStatesGetList(LPN_OWNER_ID As Long, LPN_DEPOT_ID As Long, MAI_SKU As String, MAI_DESCRIPTION As String,
                                        LPN_CODE As String, LPI_SERIAL As String,
                                        Skip As Long, Take As Long, SortExpression As String) As List(Of VIN_LPNITEMS_VO7)
        Try
            ' A filter argument that is Nothing makes its clause true, so it is skipped. The
            ' description matches as a substring, and the other filters must match exactly.
            Dim query = From o In Context.VIN_LPNITEMS_VO7
                        Where o.LPN_OWNER_ID = LPN_OWNER_ID AndAlso
                                o.LPN_DEPOT_ID = LPN_DEPOT_ID AndAlso
                                (o.MAI_SKU = MAI_SKU OrElse MAI_SKU Is Nothing) AndAlso
                                (o.MAI_DESCRIPTION.Contains(MAI_DESCRIPTION) OrElse MAI_DESCRIPTION Is Nothing) AndAlso
                                (o.LPN_CODE = LPN_CODE OrElse LPN_CODE Is Nothing) AndAlso
                                (o.LPI_SERIAL = LPI_SERIAL OrElse LPI_SERIAL Is Nothing)
            ' Sorting is applied only when an expression is given.
            If SortExpression IsNot Nothing Then
                query = Util.OrderBy(query, SortExpression)
            End If
            ' Skip=0 and Take=0 return every match. Skip=20 and Take=10 return matches 21 to 30.
            ' Take=0 with a nonzero Skip returns an empty list, and CInt throws on values beyond
            ' Int32.
            Return If(Take = 0 AndAlso Skip = 0, query.ToList, query.Skip(CInt(Skip)).Take(CInt(Take)).ToList)
        Catch ex As System.Exception
            Throw
        End Try
    End Function

    Public Function QualityStatesGetListCount(LPN_OWNER_ID As Long, LPN_DEPOT_ID As Long, MAI_SKU As String, MAI_DESCRIPTION As String, LPN_CODE As String, LPI_SERIAL As String) As Integer
        Try
            Dim query = From o In Context.VIN_LPNITEMS_VO7
                        Where o.LPN_OWNER_ID = LPN_OWNER_ID AndAlso
                                o.LPN_DEPOT_ID = LPN_DEPOT_ID AndAlso
                                (o.MAI_SKU = MAI_SKU OrElse MAI_SKU Is Nothing) AndAlso
                                (o.MAI_DESCRIPTION.Contains(MAI_DESCRIPTION) OrElse MAI_DESCRIPTION Is Nothing) AndAlso
                                (o.LPN_CODE = LPN_CODE OrElse LPN_CODE Is Nothing) AndAlso
                                (o.LPI_SERIAL = LPI_SERIAL OrElse LPI_SERIAL Is Nothing)
            ' The count ignores sorting and paging.
            Return query.Count
        Catch ex As System.Exception
            Throw
        End Try
    End Function

End Class
