' Declares one contract that callers use for warehouse data work, grouped by the section comments:
' LPN items, replenishment, tasks, inventories and cycle counts, LPN settings, item pricing,
' bookings, LPN transactions, file imports, connected users and item lookups. Most list reads come
' in pairs: a GetList that takes filters plus Skip, Take and a sort expression, and a GetListCount
' that takes the same filters without them, so a caller can fetch one page and its total with
' matching arguments. Several task actions come as a Boolean Vld function for one id beside a Sub
' with the same stem, and some also have an All variant that takes many ids in one String. A few
' reads return a DataTable and hand the row count back through a ByRef argument instead of through
' a paired count call.
Imports PRIVEREL.DB
Imports PRIVEREL.Servicios.Common.Bases

Public Interface IServiceMain
    ''' <summary>
    ''' This Function has no As clause, so under Visual Basic rules it returns Object, and callers
    ''' get an untyped result that they must cast themselves.
    ''' </summary>
    Function CopyObject(ByVal src As Object, ByVal dst As Object)
    ''' <summary>
    ''' Like CopyObject, this has no As clause and no parameters, so its result is an untyped
    ''' Object.
    ''' </summary>
    Function QueryPagination()
    Function QueryHashTables() As Hashtable


    ''' <summary>
    ''' Takes paging, sort and filter values but returns a Hashtable rather than rows. Qa_State_Id
    ''' is Nullable, so passing Nothing is distinct from passing quality state 0.
    ''' </summary>
    Function TmtInventoryGetLpnitemsQueryString(OwnerId As Long, DepotId As Long, SortIndex As Integer, SortExpression As String, Skip As Long, Take As Long, Lpn_Code As String, Sku As String, Sku2 As String, Lot As String, Serial As String, Description As String, Qa_State_Id As Nullable(Of Decimal), Lpn_Location As String) As Hashtable

    ''' <summary>
    ''' Accepts complete query text as a String and returns the rows as a DataTable, so whatever
    ''' text the caller builds is what the implementation receives.
    ''' </summary>
    Function TmtInventoryGetQueryResultSet(Query As String) As DataTable

    ''' <summary>
    ''' Updates one LPN item chosen by the Decimal Lpi_Id. The dates, the weight and the quality
    ''' state are Nullable, so Nothing can be sent for any of them, apart from zero or a default
    ''' date.
    ''' </summary>
    Sub TmtInventoryLpniItemsUpdate(Lpi_Id As Decimal, UName As String, Lot As String, Expiry_Date As Nullable(Of DateTime), Create_Date As Nullable(Of DateTime), Weight As Nullable(Of Decimal), Serial As String, Qa_State_Id As Nullable(Of Decimal))
    ''' <summary>
    ''' Unlike the single update, Lpi_Id is a String here, and each value travels with its own
    ''' *_Change String beside it. There is no quality state argument, so quality changes go through
    ''' the single update or TinLpnitemsUpdateQuality.
    ''' </summary>
    Sub TmtInventoryLpniItemsUpdateAll(Lpi_Id As String, UName As String, Lot_Change As String, Lot As String, Expiry_Date_Change As String, Expiry_Date As Nullable(Of DateTime), Create_Date_Change As String, Create_Date As Nullable(Of DateTime), Weight_Change As String, Weight As Nullable(Of Decimal), Serial_Change As String, Serial As String)
    Function TmtInventoryGetQualityStates(OwnerId As Long) As List(Of VMT_QUALITY_STATES_VO1)
    ''' <summary>
    ''' Both idQua and QualityStatesKeys are Strings, so one call can carry several keys. Qty is
    ''' Nullable and may be Nothing.
    ''' </summary>
    Sub TinLpnitemsUpdateQuality(idQua As String, QualityStatesKeys As String, Qty As Nullable(Of Decimal), UName As String)
    Function TinGetLpniItemsFields(ItemId As Long) As List(Of VIN_LPNITEMS_FIELDS_VO1)
    ''' <summary>
    ''' Identifies the additional field by LifId and passes the new value as a Decimal together with
    ''' the acting user name.
    ''' </summary>
    Sub UpdateAdditionalField(LifId As Decimal, LifValue As Decimal, UName As String)
    Function TmtGetItemListValues(ILV_LIST_ID As Long) As List(Of VMT_ITEMLIST_VALUES_VO1)
    ''' <summary>
    ''' Differs from TmtInventoryGetLpnitemsQueryString in three ways: it adds DateString, uses
    ''' SortOrder as a String instead of SortExpression, and takes Qa_State_Id as a String instead
    ''' of a Nullable Decimal. Callers that reuse filters between the two must convert the quality
    ''' state.
    ''' </summary>
    Function TmtGetLpnitemsQueryStringHistory(OwnerId As Long, DepotId As Long, DateString As String, SortIndex As Integer, SortOrder As String, Skip As Long, Take As Long, Lpn_Code As String, Sku As String, Sku2 As String, Lot As String, Serial As String, Description As String, Qa_State_Id As String) As Hashtable

    'Replenish Tasks
    Function TmtReplenishTaskGetList(ByVal TrpOwnerId As Long, ByVal TrpDepotId As Long, ByVal TrpTaskId As Long, ByVal TstName As String, ByVal MaiSku As String, ByVal UsrName As String, ByVal LpnSrcCode As String, ByVal LpnDstCode As String, ByVal TrpLpnLocationSrcDesc As String, ByVal TrpLpnLocationDstDesc As String, ByVal AllState As Boolean, ByVal PendingState As Boolean, ByVal ActiveState As Boolean, ByVal PausedState As Boolean, ByVal WPState As Boolean, ByVal CompleteState As Boolean, ByVal CanceledState As Boolean, ByVal Skip As Long, ByVal Take As Long, ByVal SortExpression As String) As List(Of VIN_REPLENISH_TASKS_VO1)
    ''' <summary>
    ''' Takes the same seventeen filters as TmtReplenishTaskGetList, ten identifying values and
    ''' seven Boolean state flags, without Skip, Take and SortExpression. Pass identical filter
    ''' values so that the total matches the paged list.
    ''' </summary>
    Function TmtReplenishTaskGetListCount(ByVal TrpOwnerId As Long, ByVal TrpDepotId As Long, ByVal TrpTaskId As Long, ByVal TstName As String, ByVal MaiSku As String, ByVal UsrName As String, ByVal LpnSrcCode As String, ByVal LpnDstCode As String, ByVal TrpLpnLocationSrcDesc As String, ByVal TrpLpnLocationDstDesc As String, ByVal AllState As Boolean, ByVal PendingState As Boolean, ByVal ActiveState As Boolean, ByVal PausedState As Boolean, ByVal WPState As Boolean, ByVal CompleteState As Boolean, ByVal CanceledState As Boolean) As Integer
    ''' <summary>
    ''' Works on an owner and depot as a whole rather than on task ids, and records UName as the
    ''' acting user.
    ''' </summary>
    Sub CreateReplenishTasks(OwnerId As Long, DepotId As Long, UName As String)
    ''' <summary>
    ''' TpsIds is a single String, so several task ids are sent in one argument rather than as a
    ''' list.
    ''' </summary>
    Sub ConfirmReplenishTasks(ByVal TpsIds As String, ByVal UName As String)

    'Tasks
    Function VscUsersTaskVo1GetList(ByVal OwnerId As Long, ByVal DepotId As Long, ByVal TaskTypeCode As String) As List(Of VSC_USERS_TASKS_VO1)
    ''' <summary>
    ''' TaskId is ByRef, so the implementation can write a value back into the caller's variable.
    ''' UserId is Nullable, so Nothing is a legal value separate from user 0.
    ''' </summary>
    Sub TmtTasksUpdateUser(ByRef TaskId As Long, ByVal UserId As Nullable(Of Long), ByVal UName As String)

    ''' <summary>
    ''' Each Vld function takes only the task id, with no user, and returns a Boolean. This lets a
    ''' caller test a task before calling the Sub with the same stem, which also records the user.
    ''' </summary>
    Function SpTasksEnableVld(ByVal TaskId As Long) As Boolean
    Sub SpTasksEnable(ByVal TaskId As Long, ByVal User As String)
    ''' <summary>
    ''' The batch form takes ids as one String, and no batch Vld exists in this contract, so any
    ''' per-id check is left to the implementation or the caller.
    ''' </summary>
    Sub SpTasksEnableAll(ByVal TaskIds As String, ByVal User As String)

    Function SpTasksCompleteVld(ByVal TaskId As Long) As Boolean
    ''' <summary>
    ''' Completion has a Vld and a single-task Sub but no All variant, unlike enable and cancel.
    ''' </summary>
    Sub SpTasksComplete(ByVal TaskId As Long, ByVal User As String)

    Function SpTasksCancelVld(ByVal TaskId As Long) As Boolean
    Sub SpTasksCancel(ByVal TaskId As Long, ByVal User As String)
    ''' <summary>
    ''' Mirrors SpTasksEnableAll: many ids in one String, with no matching batch validation.
    ''' </summary>
    Sub SpTasksCancelAll(ByVal TaskIds As String, ByVal User As String)

    'Inventories 
    Function TmtInventoriesGetList(ByVal InvtName As String, ByVal InvtOwnerId As Long, ByVal InvtDepotId As Long, ByVal InvtCounts As Long, ByVal InvtDateStart As Date, ByVal InvtDateEnd As Date, ByVal InvtNotes As String, ByVal InvtState As String, ByVal Skip As Long, ByVal Take As Long, ByVal SortExpression As String) As List(Of VIN_INVENTORIES_VO1)
    ''' <summary>
    ''' Count partner of TmtInventoriesGetList. It uses the same eight filters, and the Date filters
    ''' are not Nullable, so a value must always be passed.
    ''' </summary>
    Function TmtInventoriesGetListCount(ByVal InvtName As String, ByVal InvtOwnerId As Long, ByVal InvtDepotId As Long, ByVal InvtCounts As Long, ByVal InvtDateStart As Date, ByVal InvtDateEnd As Date, ByVal InvtNotes As String, ByVal InvtState As String) As Integer
    ''' <summary>
    ''' Insert and Update take the whole VIN_INVENTORIES_VO1 object plus the acting user name.
    ''' </summary>
    Sub TmtInventoriesInsert(ByVal o As VIN_INVENTORIES_VO1, ByVal UName As String)
    ''' <summary>
    ''' Delete takes an Integer id with owner and depot, and no user name, unlike Insert and Update.
    ''' </summary>
    Sub TmtInventoriesDelete(ByVal EMITID As Integer, ByVal OwnerId As Long, ByVal DepotId As Long)
    Sub TmtInventoriesUpdate(ByVal o As VIN_INVENTORIES_VO1, ByVal UName As String)
    'Inventories 
    Function CreateTasks(ByVal INVENTORY_ID As Decimal, ByVal TASK_ID As Decimal, ByVal UserId As Decimal, ByVal COUNT As Decimal, ByVal TYPE As String, ByVal CREATED_BY As String) As Integer


    'Generado para estructura
    Function TmtGetListInventoty_Count_VO3(ByVal InvtId As Long, ByVal Skip As Long, ByVal Take As Long, ByVal SortExpression As String, ByRef EstimatedRowCount As Long) As DataTable 'migrado a ADO.net
    ''' <summary>
    ''' Returns typed rows for one inventory with location, LPN and SKU filters. It has no count
    ''' output, unlike the VO3 variant above.
    ''' </summary>
    Function TmtGetListInventoty_Count_VO1(ByVal INVC_INVENTORY_ID As Long, ByVal INVC_LOCATION As String, ByVal INVC_LPN_CODE As String, ByVal INVC_ITEM_SKU As String, ByVal Skip As Long, ByVal Take As Long, ByVal SortExpression As String) As List(Of VIN_INVENTORY_COUNTS_VO1) 'migrado a ADO.net
    Function TmtInventoryGetType() As List(Of VMT_INVENTORY_TYPES_VO1)
    ''' <summary>
    ''' p_skus is one String, so several SKUs for the inventory arrive in a single argument.
    ''' </summary>
    Sub sp_invtcount_items_create(p_inventory_id As Long,
                                  p_skus As String,
                                  p_username As String) 'migrado de codigo anterior Inventario

    'Lpn_Setting
    Function TinLpnSettingsGetList(ByVal LstOwnerId As Long, ByVal LstDepotId As Long, ByVal LstDocument As String, ByVal LstNotes As String, ByVal LstState As String, ByVal LstDate As Date, ByVal Skip As Long, ByVal Take As Long, ByVal SortExpression As String) As List(Of VIN_LPN_SETTINGS_VO1)
    ''' <summary>
    ''' Count partner of TinLpnSettingsGetList. LstDate is a non-nullable Date, so callers always
    ''' send a date.
    ''' </summary>
    Function TinLpnSettingsGetListCount(ByVal LstOwnerId As Long, ByVal LstDepotId As Long, ByVal LstDocument As String, ByVal LstNotes As String, ByVal LstState As String, ByVal LstDate As Date) As Integer
    ''' <summary>
    ''' Takes no input and returns a Long.
    ''' </summary>
    Function TinLpnSettingsSequence() As Long
    Sub TinLpnSettingsInsert(ByVal o As VIN_LPN_SETTINGS_VO1, ByVal UName As String)
    ''' <summary>
    ''' Delete takes an Integer id, while Insert and Update take the whole settings object.
    ''' </summary>
    Sub TinLpnSettingsDelete(ByVal LstId As Integer, ByVal UName As String)
    Sub TinLpnSettingsUpdate(ByVal o As VIN_LPN_SETTINGS_VO1, ByVal UName As String)
    ''' <summary>
    ''' Processes one setting, identified by LstId together with owner and depot, and records UName.
    ''' </summary>
    Sub TinLpnSettingsSettingProcess(ByVal LstId As Long, ByVal OwnerId As Long, ByVal DepotId As Long, ByVal UName As String)

    'Lpn_SettingsLines
    Function TinLpnSettingsLinesReportGetList(ByVal OwnerId As Long, ByVal DepotId As Long, ByVal LslSettingsLinesId As Long) As List(Of VIN_LPN_SETTINGSLINES_VO1)
    Function TinLpnSettingsLinesGetList(ByVal LslLpnSettingId As Long, ByVal Skip As Long, ByVal Take As Long, ByVal SortExpression As String) As List(Of VIN_LPN_SETTINGSLINES_VO1)
    ''' <summary>
    ''' Count partner of TinLpnSettingsLinesGetList, filtered only by the parent setting id.
    ''' </summary>
    Function TinLpnSettingsLinesGetListCount(ByVal LslLpnSettingId As Long) As Integer
    Sub TinLpnSettingsLinesInsert(ByVal o As TIN_LPN_SETTINGSLINES, ByVal UName As String)
    Sub TinLpnSettingsLinesDelete(ByVal LslId As Integer, ByVal UName As String)
    ''' <summary>
    ''' The batch delete takes ids as one String, whereas the single delete takes an Integer.
    ''' </summary>
    Sub TinLpnSettingsLinesDeleteAll(ByVal LslId As String, ByVal UName As String)
    ''' <summary>
    ''' Takes the quantity plus before and after quantities as separate Long arguments.
    ''' </summary>
    Sub TinLpnSettingsLinesUpdate(ByVal LslId As Long, ByVal LslQty As Long, ByVal LslQtyBefore As Long, ByVal LslQtyAfter As Long, ByVal UName As String)
    ''' <summary>
    ''' Has no As clause and no parameters, so it returns an untyped Object.
    ''' </summary>
    Function TinLpnSettingsLinesCmbListState()
    ''' <summary>
    ''' Despite the GetList name, this returns one VMT_ITEMS_VO1 for an owner and a SKU, not a list.
    ''' </summary>
    Function VmtItemsGetList(ByVal MaiOwnerId As Long, ByVal MaiSku As String) As VMT_ITEMS_VO1
    'Agregado para Item_price_list
    Function TinLpnIemsGetList(OwnerId As Long, DepotId As Long, ByVal code As String) As VIN_LPNS_VO7
    Function VmtQualityStateCmbList(ByVal OwnerId As Long, ByVal DepotId As Long) As List(Of VMT_QUALITY_STATES_VO1)

    'Agregado para non_movement
    Function TlyPlatformsGetByCode(ByVal DepotId As Long, ByVal Code As String) As TLY_PLATFORMS
    Function TlyTrafficAreasGetByCode(ByVal DepotId As Long, ByVal Code As String) As TLY_TRAFFIC_AREAS
    Function TlyRackPositionsGetByCode(ByVal DepotId As Long, ByVal Code As String) As VLY_RACK_POSITIONS_VO1
    Function TlyLocationTypeCmbList() As List(Of TLY_LOCATION_TYPES)

    'Items_pricing
    Function TmtItemPricingGetList(ByVal ItrpOwnerId As Long, ByVal ItrpDepotId As Long, ByVal ItprDescription As String, ByVal ItrpDate As Nullable(Of Date), ByVal ItrpState As String, ByVal ItrpNotes As String, ByVal ItrpLines As Long, ByVal Skip As Long, ByVal Take As Long, ByVal SortExpression As String) As List(Of VMT_ITEM_PRICING_VO1)
    Function TmtItemPricingGetListCount(ByVal ItrpOwnerId As Long, ByVal ItrpDepotId As Long, ByVal ItprDescription As String, ByVal ItrpDate As Nullable(Of Date), ByVal ItrpState As String, ByVal ItrpNotes As String, ByVal ItrpLines As Long) As Integer
    ''' <summary>
    ''' Takes no input and returns a Long, like TinLpnSettingsSequence.
    ''' </summary>
    Function TmtItemPricingSequence() As Long
    Sub TmtItemPricingInsert(o As VMT_ITEM_PRICING_VO1, UName As String)
    Sub TmtItemPricingDelete(ByVal ItrpId As Integer, ByVal UName As String)
    Sub TmtItemPricingUpdate(o As VMT_ITEM_PRICING_VO1, UName As String)
    ''' <summary>
    ''' Processes one pricing record by id with owner and depot, and records UName.
    ''' </summary>
    Sub TmtItemPricingPricingProcess(ByVal Id As Long, ByVal OwnerId As Long, ByVal DepotId As Long, ByVal UName As String)

    'Items_pricing_lines
    Function TmtItemPricingLinesGetList(ByVal ItplPricingId As Long, ByVal Skip As Long, ByVal Take As Long, ByVal SortExpression As String) As List(Of VMT_ITEM_PRICING_LINES_VO1)
    ''' <summary>
    ''' Count partner of TmtItemPricingLinesGetList, filtered only by the pricing id.
    ''' </summary>
    Function TmtItemPricingLinesGetListCount(ByVal ItplPricingId As Long) As Integer
    Sub TmtItemPricingLinesDelete(ByVal ItplId As Integer, ByVal UName As String)
    ''' <summary>
    ''' Changes one pricing line to NewValue, which is a Long.
    ''' </summary>
    Sub TmtItemPricingLinesUpdate(ByVal ItplId As Long, ByVal NewValue As Long, ByVal UName As String)

    'Inventario - Actualizado a nueva estructura
    'Encontrar Inventario : Para etiquetas.
    Function GetInventoryLabels(OwnerId As Long, DepotId As Long, LpnId As String) As List(Of String)

    'Impresoras
    Function TmtPrintersGetByUser(ByVal PlantId As Long, ByVal UName As String) As TMT_PRINTERS


    'Cycle counting
    Function TmtInventoriesCycleCountingGetList(ByVal InvtName As String, ByVal InvtOwnerId As Long, ByVal InvtDepotId As Long, ByVal InvtCounts As Long, ByVal InvtDateStart As Date, ByVal InvtDateEnd As Date, ByVal InvtNotes As String, ByVal InvtState As String, ByVal Skip As Long, ByVal Take As Long, ByVal SortExpression As String) As List(Of VIN_CYCLE_COUNTING_VO1)
    ''' <summary>
    ''' Same filter set as the inventories count, with results typed for cycle counting.
    ''' </summary>
    Function TmtInventoriesCycleCountingGetListCount(ByVal InvtName As String, ByVal InvtOwnerId As Long, ByVal InvtDepotId As Long, ByVal InvtCounts As Long, ByVal InvtDateStart As Date, ByVal InvtDateEnd As Date, ByVal InvtNotes As String, ByVal InvtState As String) As Integer
    Function GetListTaskStates() As List(Of TMT_TASK_STATES)
    Function GetListCountingTypes() As List(Of VIN_CYCLE_COUNTING_TYPES_VO1)
    'secuence
    Function SP_SEQUENCE_NEXTVAL(ByVal p_SEQUENCE_NAME As String, ByVal P_INCREMENT As Decimal) As Decimal
    ''' <summary>
    ''' Returns plain Strings for a user name.
    ''' </summary>
    Function TscResourcesByUserList(ByVal UName As String) As List(Of String)

    'booking
    Function VinLpnBookingsGetList(OwnerId As Long, DepotId As Long, MaiSku As String, MaiDescription As String, LpnCode As String, [Order] As String, Order2 As String, PurchaseOrder As String, Invoice As String, TrackingNumber As String,
                Qty As Long, UomDescription As String, Lot As String, ExpiryDate As String, RulName As String, State As String, DateStart As Date, DateEnd As Date, Skip As Long, Take As Long, SortExpression As String) As List(Of VIN_LPN_BOOKINGS_VO5)
    ''' <summary>
    ''' Count partner of VinLpnBookingsGetList. ExpiryDate is a String, while DateStart and DateEnd
    ''' are Date values that must always be supplied.
    ''' </summary>
    Function VinLpnBookingsGetListCount(OwnerId As Long, DepotId As Long, MaiSku As String, MaiDescription As String, LpnCode As String, [Order] As String, Order2 As String, PurchaseOrder As String, Invoice As String, TrackingNumber As String,
                Qty As Long, UomDescription As String, Lot As String, ExpiryDate As String, RulName As String, State As String, DateStart As Date, DateEnd As Date) As Integer


    'Transacicones de lpn
    Function VinLpnMaterialTransactionGetList(ByVal OwnerId As Long, ByVal DepotId As Long, ByVal LpnCode As String, ByVal Sku As String, ByVal Reason As String,
                                              ByVal StartDate As Nullable(Of Date), ByVal EndDate As Nullable(Of Date), ByVal Document As String,
                                              Optional ByVal Inbound As Boolean = False, Optional ByVal InitialBalance As Boolean = False, Optional ByVal InputSettings As Boolean = False,
                                              Optional ByVal MoveOrder As Boolean = False, Optional ByVal Outbound As Boolean = False, Optional ByVal OutputSettings As Boolean = False,
                                              Optional ByVal PricingInbound As Boolean = False, Optional ByVal PricingOutbound As Boolean = False, Optional ByVal Putway As Boolean = False,
                                              Optional ByVal Relocate As Boolean = False, Optional ByVal Replenish As Boolean = False, Optional ByVal TransferInput As Boolean = False,
                                              Optional ByVal TransferOutput As Boolean = False, Optional ByVal Transit As Boolean = False, Optional ByVal Unsuscribe As Boolean = False,
                                              Optional ByVal Skip As Long = Nothing, Optional ByVal Take As Long = Nothing, Optional ByVal SortExpression As String = Nothing) As List(Of VIN_LPN_MATERIAL_TRANSACT_VO2)


    ''' <summary>
    ''' Takes the same eight required filters and fifteen optional Boolean flags as
    ''' VinLpnMaterialTransactionGetList, without paging. In that list method, Skip and Take default
    ''' to Nothing, which becomes 0 for a Long, so leaving them out is the same as passing 0.
    ''' </summary>
    Function VinLpnMaterialTransactionGetListCount(ByVal OwnerId As Long, ByVal DepotId As Long, ByVal LpnCode As String, ByVal Sku As String, ByVal Reason As String,
                                              ByVal StartDate As Nullable(Of Date), ByVal EndDate As Nullable(Of Date), ByVal Document As String,
                                              Optional ByVal Inbound As Boolean = False, Optional ByVal InitialBalance As Boolean = False, Optional ByVal InputSettings As Boolean = False,
                                              Optional ByVal MoveOrder As Boolean = False, Optional ByVal Outbound As Boolean = False, Optional ByVal OutputSettings As Boolean = False,
                                              Optional ByVal PricingInbound As Boolean = False, Optional ByVal PricingOutbound As Boolean = False, Optional ByVal Putway As Boolean = False,
                                              Optional ByVal Relocate As Boolean = False, Optional ByVal Replenish As Boolean = False, Optional ByVal TransferInput As Boolean = False,
                                              Optional ByVal TransferOutput As Boolean = False, Optional ByVal Transit As Boolean = False, Optional ByVal Unsuscribe As Boolean = False) As Integer

    'Interface
    Sub InterfaceExecuteImportLpnTransfer(ByVal Uid As Decimal, ByVal UName As String, ByRef InsertedRows As Integer, ByRef ReadRows As Integer)


    'importlpntransfer
    Function InterfaceGetLogImportLpnTransfer(ByVal Uid As Decimal, ByVal UName As String) As List(Of VMT_LOADER_LOG_VO1)


    'maxvMTLoaderLogSequence
    Function TmtInterfaceItemsGetSecuence() As Long

    'importLpnRelocate
    Sub InterfaceExecuteImportLpnRelocate(ByVal Uid As Decimal, ByVal UName As String, ByRef InsertedRows As Integer, ByRef ReadRows As Integer)
    'Interface import item pricing
    Sub InterfaceExecuteImportItemPricing(ByVal Uid As Decimal, ByVal p_LpnSettingId As Decimal, ByVal UName As String, ByRef InsertedRows As Integer, ByRef ReadRows As Integer)
    ''' <summary>
    ''' Each import Sub returns two figures through ByRef InsertedRows and ReadRows. Callers must
    ''' pass variables, not constants, to receive them. The settings and item pricing imports also
    ''' take p_LpnSettingId.
    ''' </summary>
    Sub InterfaceExecuteImportLpnSettings(ByVal Uid As Decimal, ByVal p_LpnSettingId As Decimal, ByVal UName As String, ByRef InsertedRows As Integer, ByRef ReadRows As Integer)
    'Interface import replenish_labels
    Sub InterfaceExecuteImportReplenishLabels(ByVal Uid As Decimal, ByVal UName As String, ByRef InsertedRows As Integer, ByRef ReadRows As Integer)

    ''Tracking Lpn
    Function TinTrackingLpnGetQueryString(ByVal p_owner_id As Long, ByVal p_depot_id As Long, ByVal p_mai_sku As String, ByVal p_mai_description As String, ByVal p_lpn_code As String, ByVal p_trl_date_tracking_start As String, ByVal p_trl_date_tracking_end As String, ByVal p_lpi_lot As String, ByVal p_lpi_serial As String, ByVal p_trl_reason As String, ByVal p_trl_document As String, ByVal p_trl_notes As String, ByVal p_task_id As Long, ByVal p_provider As String, ByVal p_customer As String, ByVal p_store As String, ByRef p_count_rows As Long, ByVal p_sort_expression As String, ByVal p_skip As Long, ByVal p_take As Long) As DataTable

    'results inventories
    Function TinInventoryResults(ByVal InventoryId As Long, ByRef p_count_rows As Decimal, ByVal p_sort_expression As String, ByVal p_skip As Long, ByVal p_take As String) As DataTable 'migrado a ADO.NEt

    'Qualities
    Function TmtGetListCmbQualityState(ByVal OwnerId As Long, DepotId As Long) As List(Of VMT_QUALITY_STATES_VO1)
    'Generated replenishment
    Function sp_replenish_process_forecast(ByVal p_owner_id As Long, ByVal p_depot_id As Long, ByVal p_username As String, ByVal Skip As Long, ByVal Take As Long, ByVal SortExpression As String, ByRef p_count_rows As Decimal) As DataTable
    ''' <summary>
    ''' Takes many forecast ids in one String. sp_replenish_process_forecast above returns a paged
    ''' DataTable and passes its row count back through ByRef p_count_rows.
    ''' </summary>
    Sub sp_create_replenish_jobs2(ByVal p_rpf_ids As String)

    ''User_task
    Sub SpUserTaskChange(ByVal p_OwnerId As Long, ByVal p_DepotId As Long, ByVal p_TaskId As Long, ByVal p_TaskType As String, ByVal p_EnabledTasks As String, ByVal p_UserId As Long, ByVal p_UName As String)
    Function TmtOwnersGetById(ByVal OwnerId As Long) As TMT_OWNERS
    'Cambio task priority
    Function SpTasksPriorityChangeVld(ByVal TaskId As Long, ByVal Value As Long) As Boolean
    ''' <summary>
    ''' Follows the Vld and Sub pattern, with the new priority Value on both.
    ''' SpTasksPriorityChange_All takes many ids in one String plus the same Value.
    ''' </summary>
    Sub SpTasksPriorityChange(ByVal TaskId As Long, ByVal Value As Long, ByVal User As String)
    'Planta
    Function TmtDepotById(ByVal DepotId As Long) As TMT_DEPOTS

    'Tablet del operador
    Function VrpConnectedUsersVo2GetAllUsers(ByVal OwnerId As Long, ByVal DepotId As Long, ByVal SortExpression As String, Optional ByVal User As String = Nothing, Optional ByVal LogType As String = Nothing) As List(Of VRP_CONNECTED_USERS_VO2)
    ''' <summary>
    ''' The Optional arguments default to Nothing or False, so callers can omit the user, log type
    ''' and task type filters.
    ''' </summary>
    Function TobProcessOrdersGetTaskType(ByVal OwnerId As Long, ByVal DepotId As Long, ByVal SortExpression As String, Optional ByVal User As String = Nothing, Optional ByVal LogType As String = Nothing, Optional ByVal AllTypes As Boolean = False, Optional ByVal TaskTypes As String = Nothing) As List(Of VRP_TMCONNECTED_USERS_VO2)
    'Terminal
    Function VrpTmConnectedUsersVo3GetOnlyTerminal(ByVal OwnerId As Long, ByVal DepotId As Long, ByVal SortExpression As String, Optional ByVal User As String = Nothing, Optional ByVal LogType As String = Nothing) As List(Of VRP_TMCONNECTED_USERS_VO3)


    'inventario
    Sub sp_invt_tasks_create2(ByVal p_inventory_id As Long, ByVal p_locations As String, ByVal p_count As Long, ByVal p_user As String)
    ''' <summary>
    ''' Both lines take the same task id and return different row shapes, VO4 and VO5.
    ''' </summary>
    Function VinInventoriesTaskLinesGetList(ByVal InvcTaskId As Long) As List(Of VIN_INVENTORY_TASKLINES_VO4)
    Function VinInventoriesTaskLinesGetList_vo5(ByVal InvcTaskId As Long) As List(Of VIN_INVENTORY_TASKLINES_VO5)

    'Change_priority_all
    Sub SpTasksPriorityChange_All(ByVal TaskIds As String, ByVal Value As Long, ByVal User As String)

    'Inventory - Quality States
    Function QualityStatesGetList(ByVal LPN_OWNER_ID As Long, ByVal LPN_DEPOT_ID As Long, ByVal MAI_SKU As String, ByVal MAI_DESCRIPTION As String, ByVal LPN_CODE As String, ByVal LPI_SERIAL As String, ByVal Skip As Long, ByVal Take As Long, ByVal SortExpression As String) As List(Of VIN_LPNITEMS_VO7)
    ''' <summary>
    ''' Count partner of QualityStatesGetList, with the same six filters.
    ''' </summary>
    Function QualityStatesGetListCount(ByVal LPN_OWNER_ID As Long, ByVal LPN_DEPOT_ID As Long, ByVal MAI_SKU As String, ByVal MAI_DESCRIPTION As String, ByVal LPN_CODE As String, ByVal LPI_SERIAL As String) As Integer
    'lista de items por filtro
    Function TmtItemsGetFilter(ByVal OwnerId As Long, ByVal Skip As Long, ByVal Take As Long, Optional Sku As String = Nothing, Optional Description As String = Nothing, Optional ItemTypeId As Long = Nothing, Optional ItemCategories As Long = Nothing, Optional Ean13 As String = Nothing, Optional Price As Decimal = Nothing, Optional Sku2 As String = Nothing) As List(Of VMT_ITEMS_VO1)
    ''' <summary>
    ''' Adds a Deleted filter that the list method lacks. Optional Long and Decimal arguments
    ''' default to Nothing, which is 0, so an omitted ItemTypeId or Price cannot be told apart from
    ''' 0.
    ''' </summary>
    Function TmtItemsGetCountByFilter(ByVal OwnerId As Long, Optional Sku As String = Nothing, Optional Description As String = Nothing, Optional ItemTypeId As Long = Nothing, Optional ItemCategories As Long = Nothing, Optional Ean13 As String = Nothing, Optional Price As Decimal = Nothing, Optional Deleted As String = Nothing, Optional Sku2 As String = Nothing) As Long
    Function TmtItemTypesGetCList(ByVal OwnerId As Long) As List(Of TMT_ITEM_TYPES)
    ''' <summary>
    ''' DepotId is Nullable here, while TmtGetListItemCategories below requires a depot.
    ''' </summary>
    Function TmtItemCategoriesGetCList(ByVal OwnerId As Long, ByVal DepotId As Long?) As List(Of TMT_ITEM_CATEGORIES)
    Function TmtGetListItemCategories(OwnerId As Long, DepotId As Long) As List(Of VMT_ITEM_CATEGORIES_VO1)
    ''' <summary>
    ''' Takes no filter, so the result does not depend on owner or depot.
    ''' </summary>
    Function TinUomsGetCList() As List(Of TIN_UOMS)
End Interface
