' Section record within a depot, holding an order value and two child collections, traffic areas
' and lanes; TLY_TRAFFIC_AREAS points back here through TRA_SECTION_ID and its TLY_SECTIONS
' property.
Imports System.Collections.Generic

Public Partial Class TLY_SECTIONS
    Public Sub New()
        ' Both collections start empty so a new section can take children at once, though the
        ' public setters can still replace them, even with Nothing.
        Me.TLY_TRAFFIC_AREAS = New HashSet(Of TLY_TRAFFIC_AREAS)()
        Me.TLY_LANES = New HashSet(Of TLY_LANES)()
    End Sub

    Public Property SEC_ID As Long
    Public Property SEC_CODE As String
    Public Property SEC_DESCRIPTION As String
    Public Property SEC_DEPOT_ID As Long
    Public Property SEC_TYPE As String
    Public Property SEC_ORDER As Short
    Public Property SEC_STATE As String
    Public Property SEC_CREATED_BY As String
    Public Property SEC_CREATED_ON As Date
    Public Property SEC_MODIFIED_BY As String
    Public Property SEC_MODIFIED_ON As Date
    Public Property SEC_VERSION As Long
    Public Property SEC_DELETED As String

    Public Overridable Property TMT_DEPOTS As TMT_DEPOTS
    Public Overridable Property TLY_TRAFFIC_AREAS As ICollection(Of TLY_TRAFFIC_AREAS)
    Public Overridable Property TLY_LANES As ICollection(Of TLY_LANES)

End Class
