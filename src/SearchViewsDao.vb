Imports PRIVEREL.EntityModel
Imports PRIVEREL.SWCommonClasses
Imports PRIVEREL.ViewModel

Public Class SearchViewsDao

    Private Context As InventoryContext

    ' Constructor
    Public Sub New(Context As InventoryContext)
        Me.Context = Context

    End Sub

    ''' <summary>
    ''' Returns one item row for the owner, or Nothing when none matches; when MaiSku is Nothing the
    ''' SKU condition is always true, so the first item of that owner is returned instead.
    ''' </summary>
    Public Function VmtItemsGetList(MaiOwnerId As Long, MaiSku As String) As VMT_ITEMS_VO1

        Try
            Dim ListQuery = (From o In Context.VMT_ITEMS_VO1
                             Where
                                o.MAI_OWNER_ID = MaiOwnerId AndAlso
                                (o.MAI_SKU = MaiSku Or
                                (MaiSku = Nothing))).Select(Function(o) o)

            ' FirstOrDefault yields Nothing on no match, and with no ordering in the query the row
            ' picked among several matches is not fixed.
            Dim ListItems = ListQuery.FirstOrDefault

            Return ListItems

        Catch ex As Exception
            ' Rethrows the same exception with its stack trace kept, so callers see the original
            ' failure.
            Throw
        End Try

    End Function

    ''' <summary>
    ''' Finds one LPN row for the owner and depot; passing Nothing as code drops the code condition
    ''' and returns the first LPN of that owner and depot.
    ''' </summary>
    Public Function TinLpnIemsGetList(OwnerId As Long, DepotId As Long, code As String) As VIN_LPNS_VO7

        Try
            Dim ListQuery = (From o In Context.VIN_LPNS_VO7
                             Where
                                o.LPN_OWNER_ID = OwnerId And
                                o.LPN_DEPOT_ID = DepotId AndAlso
                                (o.LPN_CODE = code Or (code = Nothing))).Select(Function(o) o)

            Dim ListItems = ListQuery.FirstOrDefault

            Return ListItems

        Catch ex As Exception
            Throw
        End Try

    End Function

    Public Function VmtQualityStateCmbList(OwnerId As Long, DepotId As Long) As List(Of VMT_QUALITY_STATES_VO1)

        Try
            Dim ListQuery = (From o In Context.VMT_QUALITY_STATES_VO1
                             Where
                                o.QST_OWNER_ID = OwnerId).Select(Function(o) o)

            ' Placeholder entry with name "-" and id 0 is put first so the returned list always
            ' has at least one element, even when the owner has no quality states.
            Dim Defecto As New VMT_QUALITY_STATES_VO1
            Defecto.QST_NAME = "-"
            Defecto.QST_ID = 0

            Dim ListItems As New List(Of VMT_QUALITY_STATES_VO1)
            ListItems.Add(Defecto)
            ' Owner rows follow the placeholder in the order the query returns them.
            ListItems.AddRange(ListQuery.ToList)

            Return ListItems

        Catch ex As Exception
            Throw
        End Try

    End Function

    ''' <summary>
    ''' Matches the platform code case-insensitively by upper-casing both sides, and reaches the
    ''' depot through the join to the platform's area, keeping only platforms whose deleted flag is
    ''' "N".
    ''' </summary>
    Public Function GetByCodeTlyPlataforms(DepotId As Long, Code As String) As TLY_PLATFORMS

        Try
            Dim QueryResult = (From plt In Context.TLY_PLATFORMS
                               Join pta In Context.TLY_PLATFORMS_AREAS On plt.PTF_PTFAREA_ID Equals pta.PTA_ID
                               Where
                                  plt.PTF_CODE.ToUpper = Code.ToUpper AndAlso
                                  plt.PTF_DELETED = "N" AndAlso
                                  pta.PTA_DEPOT_ID = DepotId
                               Select plt).FirstOrDefault

            Return QueryResult

        Catch ex As Exception
            Throw
        End Try

    End Function

    ''' <summary>
    ''' Same lookup pattern as platforms, but the depot is reached through the traffic area's
    ''' section.
    ''' </summary>
    Public Function GetByCodeTrafficAreas(DepotId As Long, Code As String) As TLY_TRAFFIC_AREAS

        Try
            Dim QueryResult = (From o In Context.TLY_TRAFFIC_AREAS
                               Join sec In Context.TLY_SECTIONS On o.TRA_SECTION_ID Equals sec.SEC_ID
                               Where o.TRA_CODE.ToUpper = Code.ToUpper AndAlso
                                 o.TRA_DELETED = "N" AndAlso
                                 sec.SEC_DEPOT_ID = DepotId
                               Select o).FirstOrDefault

            Return QueryResult

        Catch ex As Exception
            Throw
        End Try

    End Function

    ''' <summary>
    ''' The rack position view already carries the section's depot id, so no join is needed here.
    ''' </summary>
    Public Function GetByCodeTlyRackPositions(DepotId As Long, Code As String) As VLY_RACK_POSITIONS_VO1

        Try
            Dim ListQuery = (From o In Context.VLY_RACK_POSITIONS_VO1
                             Where
                                o.RCP_CODE.ToUpper = Code.ToUpper AndAlso
                                o.RCP_DELETED = "N" AndAlso
                                o.SEC_DEPOT_ID = DepotId).Select(Function(o) o)

            Dim ListItems = ListQuery.FirstOrDefault

            Return ListItems

        Catch ex As Exception
            Throw
        End Try

    End Function

    Public Function TlyLocationTypeCmbList() As List(Of TLY_LOCATION_TYPES)

        Try
            Dim ListQuery = (From o In Context.TLY_LOCATION_TYPES
                             Select o)


            ' Placeholder with description "-" and a Nothing code heads the list, ahead of every
            ' location type.
            Dim Defecto As New TLY_LOCATION_TYPES
            Defecto.LCT_DESCRIPTION = "-"
            Defecto.LCT_CODE = Nothing

            Dim ListItems As New List(Of TLY_LOCATION_TYPES)
            ListItems.Add(Defecto)
            ListItems.AddRange(ListQuery.ToList)

            Return ListItems

        Catch ex As Exception
            Throw
        End Try

    End Function

End Class
