' Reads inventory material transactions for one owner and depot from a view set on the
' InventoryContext supplied to the constructor. GetList and GetListCount build the same filter:
' optional case-insensitive substring matches on LPN code, SKU, reason and document, a group of
' reason flags of which one must match the exact reason name, and an optional whole-day date
' range. GetList orders newest first, can re-sort through Util.OrderBy, and can page the rows.
' GetListCount returns how many rows the same filter matches, so a caller can pair a page with its
' total.
Imports System.Data.Entity.Core.EntityClient
Imports System.Linq
Imports System.Linq.Expressions
Imports System.Data
Imports System.Data.Entity
Imports System.Data.Common
Imports Oracle.DataAccess.Client
Imports Oracle.DataAccess.Types
Imports System.Math

Public Class VinLpnMaterialTransactionDao

#Region "Attributes"
    ''' <summary>
    ''' Set once in the constructor and used for every query this object builds.
    ''' </summary>
    Private Context As InventoryContext
#End Region

#Region "Constructor"
    Public Sub New(Context As InventoryContext)
        Me.Context = Context
    End Sub
#End Region

#Region "Custom Methods"
    Public Function GetList(ByVal OwnerId As Long, ByVal DepotId As Long, ByVal LpnCode As String, ByVal Sku As String, ByVal Reason As String, ByVal StartDate As Nullable(Of DateTime), ByVal EndDate As Nullable(Of DateTime), ByVal Document As String, Optional ByVal Inbound As Boolean = False, Optional ByVal InitialBalance As Boolean = False, Optional ByVal InputSettings As Boolean = False, Optional ByVal MoveOrder As Boolean = False, Optional ByVal Outbound As Boolean = False, Optional ByVal OutputSettings As Boolean = False, Optional ByVal PricingInbound As Boolean = False, Optional ByVal PricingOutbound As Boolean = False, Optional ByVal Putway As Boolean = False, Optional ByVal Relocate As Boolean = False, Optional ByVal Replenish As Boolean = False, Optional ByVal TransferInput As Boolean = False, Optional ByVal TransferOutput As Boolean = False, Optional ByVal Transit As Boolean = False, Optional ByVal Unsuscribe As Boolean = False, Optional ByVal Skip As Long = 0, Optional ByVal Take As Long = 0, Optional ByVal SortExpression As String = Nothing) As List(Of VIN_LPN_MATERIAL_TRANSACT_VO2)
        Try
            Dim StartDay, EndNextDay As Date?
            ' When StartDate has a value, EndDate must too, or EndDate.Value throws. Both are cut
            ' to midnight and the end moves one day on, so a start at 10:15 on day D and an end at
            ' 08:00 on day E cover D 00:00 up to, but not including, (E+1) 00:00.
            If StartDate IsNot Nothing Then StartDay = StartDate.Value.Date : EndNextDay = EndDate.Value.Date.AddDays(1)
            ' A text parameter left as Nothing drops that filter. The reason flags combine with
            ' Or, so if every flag is False no row passes. Each true flag needs an exact name
            ' match, and Putway matches "Putaway". The Reason text filter applies on top of the
            ' flags. The nullable date comparisons make the condition a Boolean?, and the
            ' two-argument If turns a null result into False.
            Dim lVinLpnMaterialTransact = Context.VIN_LPN_MATERIAL_TRANSACT_VO2.Where(Function(l) If(l.TRL_OWNER_ID = OwnerId AndAlso l.TRL_DEPOT_ID = DepotId AndAlso (l.LPN_CODE.ToLower.Contains(LpnCode.ToLower) Or LpnCode Is Nothing) AndAlso (l.MAI_SKU.ToLower.Contains(Sku.ToLower) Or Sku Is Nothing) AndAlso ((Inbound AndAlso l.RSN_NAME = "Inbound") Or (InitialBalance AndAlso l.RSN_NAME = "Initial Balance") Or (InputSettings AndAlso l.RSN_NAME = "Input Setting") Or (MoveOrder AndAlso l.RSN_NAME = "Move Order") Or (Outbound AndAlso l.RSN_NAME = "Outbound") Or (OutputSettings AndAlso l.RSN_NAME = "Output Setting") Or (PricingInbound AndAlso l.RSN_NAME = "Pricing Inbound") Or (PricingOutbound AndAlso l.RSN_NAME = "Pricing Outbound") Or (Putway AndAlso l.RSN_NAME = "Putaway") Or (Relocate AndAlso l.RSN_NAME = "Relocate") Or (Replenish AndAlso l.RSN_NAME = "Replenish") Or (TransferInput AndAlso l.RSN_NAME = "Transfer Input") Or (TransferOutput AndAlso l.RSN_NAME = "Transfer Output") Or (Transit AndAlso l.RSN_NAME = "Transit") Or (Unsuscribe AndAlso l.RSN_NAME = "Unsuscribe")) AndAlso (l.RSN_NAME.ToLower.Contains(Reason.ToLower) Or Reason Is Nothing) AndAlso (l.TRL_DOCUMENT.ToLower.Contains(Document.ToLower) Or Document Is Nothing) AndAlso ((l.TRL_DATE_TRACKING >= StartDay AndAlso l.TRL_DATE_TRACKING < EndNextDay) Or StartDate = Nothing), False)).OrderByDescending(Function(l) l.TRL_DATE_TRACKING).Select(Function(l) l)

            ' When a sort expression is given, the query is handed to Util.OrderBy and its result
            ' is used in place of the newest-first order.
            If Not SortExpression Is Nothing Then
                lVinLpnMaterialTransact = Util.OrderBy(lVinLpnMaterialTransact, SortExpression)
            End If

            ' Take = 0 means no paging: every matching row is returned and Skip is ignored.
            If Take = 0 Then
                Return lVinLpnMaterialTransact.ToList()
            Else
                ' Skip and Take go through CInt, so values outside the Int32 range throw
                ' OverflowException. For example, Skip 20 with Take 10 returns the 21st to 30th
                ' rows in the current order.
                Return lVinLpnMaterialTransact.Skip(CInt(Skip)).Take(CInt(Take)).ToList()
            End If
        Catch ex As Exception
            Throw ex
        End Try
    End Function

    ''' <summary>
    ''' Takes the same filter arguments as GetList but no paging or sort. The predicate below must
    ''' stay identical to GetList's, or the totals will not match the pages.
    ''' </summary>
    Public Function GetListCount(ByVal OwnerId As Long, ByVal DepotId As Long, ByVal LpnCode As String, ByVal Sku As String, ByVal Reason As String, ByVal StartDate As Nullable(Of DateTime), ByVal EndDate As Nullable(Of DateTime), ByVal Document As String, Optional ByVal Inbound As Boolean = False, Optional ByVal InitialBalance As Boolean = False, Optional ByVal InputSettings As Boolean = False, Optional ByVal MoveOrder As Boolean = False, Optional ByVal Outbound As Boolean = False, Optional ByVal OutputSettings As Boolean = False, Optional ByVal PricingInbound As Boolean = False, Optional ByVal PricingOutbound As Boolean = False, Optional ByVal Putway As Boolean = False, Optional ByVal Relocate As Boolean = False, Optional ByVal Replenish As Boolean = False, Optional ByVal TransferInput As Boolean = False, Optional ByVal TransferOutput As Boolean = False, Optional ByVal Transit As Boolean = False, Optional ByVal Unsuscribe As Boolean = False) As Long
        Try
            Dim StartDay, EndNextDay As Date?
            If StartDate IsNot Nothing Then StartDay = StartDate.Value.Date : EndNextDay = EndDate.Value.Date.AddDays(1)
            Dim lVinLpnMaterialTransact = Context.VIN_LPN_MATERIAL_TRANSACT_VO2.Where(Function(l) If(l.TRL_OWNER_ID = OwnerId AndAlso l.TRL_DEPOT_ID = DepotId AndAlso (l.LPN_CODE.ToLower.Contains(LpnCode.ToLower) Or LpnCode Is Nothing) AndAlso (l.MAI_SKU.ToLower.Contains(Sku.ToLower) Or Sku Is Nothing) AndAlso ((Inbound AndAlso l.RSN_NAME = "Inbound") Or (InitialBalance AndAlso l.RSN_NAME = "Initial Balance") Or (InputSettings AndAlso l.RSN_NAME = "Input Setting") Or (MoveOrder AndAlso l.RSN_NAME = "Move Order") Or (Outbound AndAlso l.RSN_NAME = "Outbound") Or (OutputSettings AndAlso l.RSN_NAME = "Output Setting") Or (PricingInbound AndAlso l.RSN_NAME = "Pricing Inbound") Or (PricingOutbound AndAlso l.RSN_NAME = "Pricing Outbound") Or (Putway AndAlso l.RSN_NAME = "Putaway") Or (Relocate AndAlso l.RSN_NAME = "Relocate") Or (Replenish AndAlso l.RSN_NAME = "Replenish") Or (TransferInput AndAlso l.RSN_NAME = "Transfer Input") Or (TransferOutput AndAlso l.RSN_NAME = "Transfer Output") Or (Transit AndAlso l.RSN_NAME = "Transit") Or (Unsuscribe AndAlso l.RSN_NAME = "Unsuscribe")) AndAlso (l.RSN_NAME.ToLower.Contains(Reason.ToLower) Or Reason Is Nothing) AndAlso (l.TRL_DOCUMENT.ToLower.Contains(Document.ToLower) Or Document Is Nothing) AndAlso ((l.TRL_DATE_TRACKING >= StartDay AndAlso l.TRL_DATE_TRACKING < EndNextDay) Or StartDate = Nothing), False)).OrderByDescending(Function(l) l.TRL_DATE_TRACKING).Select(Function(l) l)

            ' Only the number of matching rows is returned, so the ordering has no effect on the
            ' result. The Integer count widens to Long.
            Return lVinLpnMaterialTransact.Count()
        Catch ex As Exception
            Throw ex
        End Try
    End Function


#End Region

End Class
