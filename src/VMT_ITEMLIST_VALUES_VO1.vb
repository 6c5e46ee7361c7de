' A data holder for one item-list value: its IDs, code, description and list name, with an
' optional owner ID.
Partial Public Class VMT_ITEMLIST_VALUES_VO1
    Public Property ILV_ID As Int64
    Public Property ILV_OWNER_ID As Nullable(Of Int64)
    Public Property ILV_CODE As String
    Public Property ILV_DESCRIPTION As String
    Public Property ILV_LIST_ID As Int64
    Public Property ILS_NAME As String
End Class
