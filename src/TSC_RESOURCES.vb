' Holds one resource record as settable properties: identity, name, audit fields, a version
' counter, a text deletion flag, an optional type id and its group-resource links.
Imports System
Imports System.Collections
Imports System.Collections.Generic

Partial Public Class TSC_RESOURCES

    Public Property RSC_ID As Long

    Public Property RSC_NAME As String

    Public Property RSC_DESCRIPTION As String

    Public Property RSC_CREATED_BY As String

    Public Property RSC_CREATED_ON As Date

    Public Property RSC_MODIFIED_BY As String

    Public Property RSC_MODIFIED_ON As Date

    Public Property RSC_VERSION As Long

    Public Property RSC_DELETED As String

    Public Property RCS_TYPE_ID As Nullable(Of Long)

    ''' <summary>
    ''' Starts as an empty HashSet, so callers can add links without a null check.
    ''' </summary>
    Public Overridable Property TSC_GROUP_RESOURCES As ICollection(Of TSC_GROUP_RESOURCES) = New HashSet(Of TSC_GROUP_RESOURCES)
End Class
