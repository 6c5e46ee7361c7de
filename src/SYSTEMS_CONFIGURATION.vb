' Plain data classes for cities, depots and item categories, each carrying an id, a code or name,
' audit fields (created and modified by and on), a version number and a deleted flag. Overridable
' navigation properties link the classes to each other and to the related types they name, such as
' owners, plants, tasks and sections. Each class is Partial, so further members may be declared
' alongside it.
Partial Public Class TMT_CITIES
    Public Property CIT_ID As Long
    Public Property CIT_CODE As String
    Public Property CIT_NAME As String
    Public Property CIT_DEP_ID As Long
    Public Property CIT_STATE As String
    Public Property CIT_CREATED_BY As String
    Public Property CIT_CREATED_ON As Date
    Public Property CIT_MODIFIED_BY As String
    Public Property CIT_MODIFIED_ON As Date
    Public Property CIT_VERSION As Long
    Public Property CIT_DELETED As String
    Public Property CIT_ZIP_CODE As String

    ''' <summary>
    ''' Each collection starts as an empty HashSet, so a new city can add owners or plants at once
    ''' without a null check, and adding an item that equals one already held leaves the set
    ''' unchanged.
    ''' </summary>
    Public Overridable Property TMT_OWNERS As ICollection(Of TMT_OWNERS) = New HashSet(Of TMT_OWNERS)

    Public Overridable Property TMT_PLANTS As ICollection(Of TMT_PLANTS) = New HashSet(Of TMT_PLANTS)

End Class

Partial Public Class TMT_DEPOTS
    Public Property DPT_ID As Long
    Public Property DPT_CODE As String
    Public Property DPT_NAME As String
    Public Property DPT_PLANT_ID As Long
    Public Property DPT_STATE As String
    Public Property DPT_CREATED_BY As String
    Public Property DPT_CREATED_ON As Date
    Public Property DPT_MODIFIED_BY As String
    Public Property DPT_MODIFIED_ON As Date
    Public Property DPT_VERSION As Long
    Public Property DPT_DELETED As String

    ''' <summary>
    ''' Unlike the collections, this single reference has no initializer and stays Nothing until
    ''' set, while DPT_PLANT_ID keeps a plain Long that defaults to zero.
    ''' </summary>
    Public Overridable Property TMT_PLANTS As TMT_PLANTS

    Public Overridable Property TMT_TASKS As ICollection(Of TMT_TASKS) = New HashSet(Of TMT_TASKS)

    Public Overridable Property TLY_PLATFORMS_AREAS As ICollection(Of TLY_PLATFORMS_AREAS) = New HashSet(Of TLY_PLATFORMS_AREAS)

    Public Overridable Property TLY_SECTIONS As ICollection(Of TLY_SECTIONS) = New HashSet(Of TLY_SECTIONS)

    Public Overridable Property TMT_OWNER_DEPOTS As ICollection(Of TMT_OWNER_DEPOTS) = New HashSet(Of TMT_OWNER_DEPOTS)

    Public Overridable Property TMT_ITEM_CATEGORIES As ICollection(Of TMT_ITEM_CATEGORIES) = New HashSet(Of TMT_ITEM_CATEGORIES)

End Class

Partial Public Class TMT_ITEM_CATEGORIES
    Public Property ITC_ID As Long
    Public Property ITC_CODE As String
    Public Property ITC_NAME As String
    Public Property ITC_DESCRIPTION As String
    Public Property ITC_OWNER_ID As Long
    Public Property ITC_DEPOT_ID As Long
    Public Property ITC_CREATED_BY As String
    Public Property ITC_CREATED_ON As Date
    Public Property ITC_MODIFIED_BY As String
    Public Property ITC_MODIFIED_ON As Date
    Public Property ITC_VERSION As Long
    Public Property ITC_DELETED As String
    ''' <summary>
    ''' This is the only nullable key in these classes, so Nothing here is distinct from zero,
    ''' whereas the other Long ids read as zero when unset.
    ''' </summary>
    Public Property ITC_ROOT_ID As Nullable(Of Long)
    Public Property ITC_RSNI As String
    Public Property ITC_ITEM_LOT As String
    Public Property ITC_ITEM_SERIAL As String
    Public Property ITC_ITEM_CREATED_DATE As String
    Public Property ITC_ITEM_EXPIRY_DATE As String
    Public Property ITC_ITEM_WEIGHING As String
    Public Property ITC_ITEM_OUTBOUND_SERIAL As String

    Public Overridable Property TMT_DEPOTS As TMT_DEPOTS

    ''' <summary>
    ''' The class refers to its own type twice, once as this collection and once as the single
    ''' reference below.
    ''' </summary>
    Public Overridable Property TMT_ITEM_CATEGORIES1 As ICollection(Of TMT_ITEM_CATEGORIES) = New HashSet(Of TMT_ITEM_CATEGORIES)

    Public Overridable Property TMT_ITEM_CATEGORIES2 As TMT_ITEM_CATEGORIES

    Public Overridable Property TMT_OWNERS As TMT_OWNERS

End Class
