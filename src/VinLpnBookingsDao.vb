''' <summary>
''' Finds license-plate bookings of one owner and depot under optional filters. GetList returns them
''' sorted and optionally paged, and GetListCount returns how many match in all. Both build their
''' query through Filter, so the page and the count always use the same conditions. Each query runs
''' against the shared context only when ToList or Count is called.
''' </summary>
Public Class VinLpnBookingsDao
    Private Context As InventoryContext

    Public Sub New(Context As InventoryContext)
        Me.Context = Context
    End Sub

    ''' <summary>
    ''' The filter shared by GetList and GetListCount. An empty text, a Qty of 0 or an unset date
    ''' drops that condition. ExpiryDate is a date as text; DateStart and DateEnd bound the booking
    ''' date, DateEnd including its whole day.
    ''' </summary>
    Private Function Filter(OwnerId As Long, DepotId As Long, MaiSku As String, MaiDescription As String, LpnCode As String, [Order] As String, Order2 As String, PurchaseOrder As String, Invoice As String, TrackingNumber As String, Qty As Long, UomDescription As String, Lot As String, ExpiryDate As String, RulName As String, State As String, DateStart As Date, DateEnd As Date) As IQueryable(Of VIN_LPN_BOOKINGS_VO5)
        ' Expiry stays Nothing when no expiry text is given, which drops the expiry condition;
        ' text that CDate cannot read raises an exception before any query is built.
        Dim Expiry As Date? = Nothing
        If Not String.IsNullOrEmpty(ExpiryDate) Then
            ' Any time part in the text is dropped, so the filter compares the expiry with
            ' midnight of that day.
            Expiry = CDate(ExpiryDate).Date
        End If
        ' The upper bound is the start of the next day and is exclusive. For example, a DateEnd of
        ' day D at 15:30 gives EndNext of D+1 at 00:00, so a booking made at 23:59 on D still
        ' matches.
        Dim EndNext As Date = DateEnd.Date.AddDays(1)
        ' In each optional condition the Or arm keeps the row when the filter value is empty. The
        ' owner and depot conditions always apply.
        Return From o In Context.VIN_LPN_BOOKINGS_VO5
               Where o.LBK_OWNER_ID = OwnerId And o.LBK_DEPOT_ID = DepotId _
               And (o.MAI_SKU = MaiSku Or String.IsNullOrEmpty(MaiSku)) _
               And (o.MAI_DESCRIPTION.Contains(MaiDescription) Or String.IsNullOrEmpty(MaiDescription)) _
               And (o.LPN_CODE = LpnCode Or String.IsNullOrEmpty(LpnCode)) _
               And (o.OBO_ORDER = [Order] Or String.IsNullOrEmpty([Order])) _
               And (o.OBO_ORDER2 = Order2 Or String.IsNullOrEmpty(Order2)) _
               And (o.OBO_PURCHASE_ORDER = PurchaseOrder Or String.IsNullOrEmpty(PurchaseOrder)) _
               And (o.OBO_INVOICE = Invoice Or String.IsNullOrEmpty(Invoice)) _
               And (o.OBO_TRACKING_NUMBER = TrackingNumber Or String.IsNullOrEmpty(TrackingNumber)) _
               And (o.LBK_QTY = Qty Or Qty = 0) _
               And (o.UOM_DESCRIPTION = UomDescription Or String.IsNullOrEmpty(UomDescription)) _
               And (o.LPI_LOT = Lot Or String.IsNullOrEmpty(Lot)) _
               And (o.LPI_EXPIRY_DATE = Expiry Or Expiry Is Nothing) _
               And (o.RUL_NAME = RulName Or String.IsNullOrEmpty(RulName)) _
               And (o.LBK_STATE = State Or String.IsNullOrEmpty(State)) _
               And (o.LBK_CREATED_ON >= DateStart Or DateStart = Nothing) _
               And (o.LBK_CREATED_ON < EndNext Or DateEnd = Nothing)
               Select o
    End Function

    Public Function GetList(OwnerId As Long, DepotId As Long, MaiSku As String, MaiDescription As String, LpnCode As String, [Order] As String, Order2 As String, PurchaseOrder As String, Invoice As String, TrackingNumber As String, Qty As Long, UomDescription As String, Lot As String, ExpiryDate As String, RulName As String, State As String, DateStart As Date, DateEnd As Date, Skip As Long, Take As Long, SortExpression As String) As List(Of VIN_LPN_BOOKINGS_VO5)
        Try
            Dim list = Filter(OwnerId, DepotId, MaiSku, MaiDescription, LpnCode, [Order], Order2, PurchaseOrder, Invoice, TrackingNumber, Qty, UomDescription, Lot, ExpiryDate, RulName, State, DateStart, DateEnd)
            ' Paging needs an ordered query, so the newest bookings come first when no sort is
            ' given.
            list = Util.OrderBy(list, If(String.IsNullOrEmpty(SortExpression), "LBK_CREATED_ON desc", SortExpression))
            ' When Skip and Take are both 0, every matching row is returned. Otherwise, for
            ' example, Skip 20 with Take 10 returns rows 21 to 30 of the sorted list.
            If Take = 0 And Skip = 0 Then
                Return list.ToList
            Else
                Return list.Skip(Skip).Take(Take).ToList
            End If
        Catch ex As Exception
            Throw
        End Try
    End Function

    Public Function GetListCount(OwnerId As Long, DepotId As Long, MaiSku As String, MaiDescription As String, LpnCode As String, [Order] As String, Order2 As String, PurchaseOrder As String, Invoice As String, TrackingNumber As String, Qty As Long, UomDescription As String, Lot As String, ExpiryDate As String, RulName As String, State As String, DateStart As Date, DateEnd As Date) As Integer
        Try
            ' The count comes from the same Filter with no sort or paging, so it is the total
            ' across all pages that GetList can return.
            Return Filter(OwnerId, DepotId, MaiSku, MaiDescription, LpnCode, [Order], Order2, PurchaseOrder, Invoice, TrackingNumber, Qty, UomDescription, Lot, ExpiryDate, RulName, State, DateStart, DateEnd).Count
        Catch ex As Exception
            Throw
        End Try
    End Function

End Class
