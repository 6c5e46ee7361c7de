''' <summary>
''' Holds one owner-to-depot pairing as plain data: the two record ids, creation and modification
''' audit fields, a version number, a deleted marker, and settings for that pairing such as strategy
''' ids, locations and text flags. It has no logic, so every value is set and read by other code,
''' and each property starts at its type's default.
''' </summary>
Public Class TMT_OWNER_DEPOTS
    Public Property ODP_ID As Long
    ''' <summary>
    ''' Nothing in this class keeps these two ids in step with the TMT_OWNERS and TMT_DEPOTS objects
    ''' below.
    ''' </summary>
    Public Property ODP_OWNER_ID As Long
    Public Property ODP_DEPOT_ID As Long
    Public Property ODP_CREATED_BY As String
    ''' <summary>
    ''' DateTime cannot be Nothing, so an unset value is DateTime.MinValue rather than empty.
    ''' </summary>
    Public Property ODP_CREATED_ON As DateTime
    Public Property ODP_MODIFIED_BY As String
    Public Property ODP_MODIFIED_ON As DateTime
    ''' <summary>
    ''' The class never changes the version number itself; it stays 0 until other code sets it.
    ''' </summary>
    Public Property ODP_VERSION As Long
    ''' <summary>
    ''' The deleted marker and the other flags are free Strings, so an unset one is Nothing and any
    ''' value is accepted.
    ''' </summary>
    Public Property ODP_DELETED As String
    Public Property ODP_PUTAWAY_PREGENERATE As String
    ''' <summary>
    ''' Nullable(Of Long) keeps "not set" (Nothing) apart from a real 0.
    ''' </summary>
    Public Property ODP_PUTAWAY_REG_INTERVAL As System.Nullable(Of Long)
    Public Property ODP_PUTAWAY_STRATEGY_ID As System.Nullable(Of Long)
    Public Property ODP_PICKING_STRATEGY_ID As System.Nullable(Of Long)
    Public Property ODP_ENABLE_CARTONIZACION As String
    Public Property ODP_CARTONIZE_SALES_ORDERS As String
    Public Property ODP_CARTONIZE_MANUFACTURING As String
    Public Property ODP_SKIPTASK_WAIT_MINUTES As System.Nullable(Of Long)
    Public Property ODP_PCL As String
    Public Property ODP_EXPN_MARGIN As System.Nullable(Of Long)
    Public Property ODP_INBOUND_PRINT_LPN As String
    Public Property ODP_UNDLV_LOCATION_TYPE As String
    Public Property ODP_UNDLV_LOCATION_ID As System.Nullable(Of Long)
    Public Property ODP_REPLENISH_TASKS As String
    Public Property ODP_PALLET_STRATEGY_ID As System.Nullable(Of Long)
    Public Property ODP_UNDLV_LOCATION As String
    Public Property ODP_DELIVERY_STRATEGY_ID As System.Nullable(Of Long)
    Public Property ODP_CRSDOCK_LOCATION_TYPE As String
    Public Property ODP_CRSDOCK_LOCATION_ID As System.Nullable(Of Long)
    Public Property ODP_CRSDOCK_LOCATION As String
    Public Property ODP_CXS As String
    Public Property ODP_OTT_ID As System.Nullable(Of Long)
    Public Property ODP_ENABLE_PICK_CFT As String
    Public Property ODP_ENABLE_PALLET_CFT As String
    Public Property ODP_PROCESSORDER_TYPE_ID As System.Nullable(Of Long)
    Public Property ODP_PROCESSTAGE_TYPE As String
    Public Property ODP_PROCESSSTAGE_TYPE_ID As System.Nullable(Of Long)
    Public Property ODP_PROCESSTAGE As String
    Public Property ODP_SUMINSURANCE_WEIGHT As String
    Public Property ODP_UNDLV_QUALITYSTATE_ID As System.Nullable(Of Long)

    ''' <summary>
    ''' Overridable lets a derived class override these object references; unset, they are Nothing
    ''' even when the ids above hold values.
    ''' </summary>
    Public Overridable Property TMT_DEPOTS As TMT_DEPOTS
    Public Overridable Property TMT_OWNERS As TMT_OWNERS
End Class
