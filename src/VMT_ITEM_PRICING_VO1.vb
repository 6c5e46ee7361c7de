' A data holder for one pricing record, with its owner, depot, description, date, state text and
' notes, plus an optional Decimal line figure.
Imports System.Data.Common
Imports System.Data.Entity.Core
Imports System.Data.Entity.Infrastructure

Partial Public Class VMT_ITEM_PRICING_VO1

    Public Property ITPR_ID As Int64
    Public Property ITPR_OWNER_ID As Int64
    Public Property ITPR_DEPOT_ID As Int64
    Public Property ITPR_DESCRIPTION As String
    Public Property ITPR_DATE As Date
    Public Property ITPR_STATE As String
    Public Property ITPR_NOTES As String
    ''' <summary>
    ''' Unlike every other numeric property here, this is Nullable, so it may hold Nothing rather
    ''' than zero.
    ''' </summary>
    Public Property ITPR_LINES As Nullable(Of Decimal)

End Class
