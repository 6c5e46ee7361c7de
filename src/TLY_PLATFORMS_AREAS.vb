' Platform area record: links to one depot and collects its platforms, mirroring
' TLY_PLATFORMS.TLY_PLATFORMS_AREAS.
Imports System.Collections.Generic

Public Partial Class TLY_PLATFORMS_AREAS
    Public Sub New()
        ' Starting with an empty set lets callers add platforms without a null check; a HashSet
        ' ignores an item equal to one already present.
        Me.TLY_PLATFORMS = New HashSet(Of TLY_PLATFORMS)()
    End Sub

    Public Property PTA_ID As Long
    Public Property PTA_CODE As String
    Public Property PTA_DESCRIPTION As String
    Public Property PTA_DEPOT_ID As Long
    Public Property PTA_STATE As String
    Public Property PTA_CREATED_BY As String
    Public Property PTA_CREATED_ON As Date
    Public Property PTA_MODIFIED_BY As String
    Public Property PTA_MODIFIED_ON As Date
    Public Property PTA_VERSION As Long
    Public Property PTA_DELETED As String

    Public Overridable Property TLY_PLATFORMS As ICollection(Of TLY_PLATFORMS)
    Public Overridable Property TMT_DEPOTS As TMT_DEPOTS

End Class
