' Holds one owner record as plain auto-properties: identity, contact and address fields, audit
' stamps, a version counter, a deleted marker, codes and a logo kept as raw bytes. Besides its
' city key it carries a city object reference and five collections of related rows, each starting
' as an empty HashSet, so callers can add items to a new instance without creating the set first.
Imports System.Collections.Generic

Public Class TMT_OWNERS
    Public Property OWN_ID As Long
    Public Property OWN_UID As String
    Public Property OWN_NAME As String
    Public Property OWN_STATE As String
    Public Property OWN_PCL As String
    Public Property OWN_EMAIL As String
    Public Property OWN_PHONE1 As String
    Public Property OWN_PHONE2 As String
    Public Property OWN_ADDRESS As String
    Public Property OWN_CONTACT As String
    ''' <summary>
    ''' Kept apart from TMT_CITIES; nothing in this class keeps the key and the object reference in
    ''' step.
    ''' </summary>
    Public Property OWN_CITY_ID As Long
    Public Property OWN_CREATED_BY As String
    Public Property OWN_CREATED_ON As Date
    Public Property OWN_MODIFIED_BY As String
    Public Property OWN_MODIFIED_ON As Date
    Public Property OWN_VERSION As Long
    Public Property OWN_DELETED As String
    Public Property OWN_CODE As String
    Public Property OWN_EAN13 As String
    Public Property OWN_LOGO As Byte()

    Public Overridable Property TMT_CITIES As TMT_CITIES

    Public Overridable Property TMT_TASKS As ICollection(Of TMT_TASKS) = New HashSet(Of TMT_TASKS)

    Public Overridable Property TMT_OWNER_DEPOTS As ICollection(Of TMT_OWNER_DEPOTS) = New HashSet(Of TMT_OWNER_DEPOTS)

    Public Overridable Property TIN_UOMS As ICollection(Of TIN_UOMS) = New HashSet(Of TIN_UOMS)

    Public Overridable Property TMT_ITEM_TYPES As ICollection(Of TMT_ITEM_TYPES) = New HashSet(Of TMT_ITEM_TYPES)

    Public Overridable Property TMT_ITEM_CATEGORIES As ICollection(Of TMT_ITEM_CATEGORIES) = New HashSet(Of TMT_ITEM_CATEGORIES)

End Class
