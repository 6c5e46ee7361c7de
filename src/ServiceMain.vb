Imports System.Reflection

''' <summary>
''' Implements IServiceMain as a thin service layer. Almost every member follows one pattern: open a
''' fresh InventoryContext in a Using block, build one DAO over it, forward the arguments unchanged
''' and return the DAO's result. No field holds state between calls, so two calls never share a
''' context or its tracked entities. Objects returned from one call are detached from any context
''' the next call opens.
''' </summary>
Public Class ServiceMain
    Implements IServiceMain

    ''' <summary>
    ''' Builds the page-size choices for a combo from fixed values. The result is typed Object, so
    ''' callers must cast it back to List(Of ComboItemDto) to read the entries. Nothing is read from
    ''' the database, and each call returns a new list.
    ''' </summary>
    Public Function QueryPagination() As Object Implements IServiceMain.QueryPagination
        Dim list As New List(Of ComboItemDto)
        list.Add(New ComboItemDto(50, "50"))
        list.Add(New ComboItemDto(100, "100"))
        ' Integer.MaxValue (2147483647) is the largest Integer. Used as a page size, it stands for
        ' the option labelled as all records, so no separate "unlimited" flag is needed in the
        ' page-size path.
        list.Add(New ComboItemDto(Integer.MaxValue, "Todos los registros"))
        Return list
    End Function

    ''' <summary>
    ''' Loads cities, plants, depots and owner-depot links through four DAOs that share one context.
    ''' Each is read with the same "A" argument. Plants are grouped by city id, depots by plant id,
    ''' and owners by depot id, each into its own Hashtable of lists. The city list and the three
    ''' maps are then packed into one outer Hashtable under string keys that callers must read back
    ''' exactly.
    ''' </summary>
    Public Function QueryHashTables() As Hashtable Implements IServiceMain.QueryHashTables
        Try
            ' The four DAOs take this same context, so all four reads run inside one Using block.
            ' The context is disposed when Return leaves the block, after the whole table has been
            ' built.
            Using ctx = New InventoryContext
                Dim tmtCitiesDao As New TmtCitiesDao(ctx)
                Dim tmtPlantsDao As New TmtPlantsDao(ctx)
                Dim tmtDepotsDao As New TmtDepotsDao(ctx)
                Dim tmtOwnerDepotsDao As New TmtOwnerDepotsDao(ctx)
                ' The city list is stored exactly as GetListOnPlants returns it, with no grouping.
                ' Only plants, depots and owners are indexed by a parent id below.
                Dim listCities = tmtCitiesDao.GetListOnPlants("A")
                Dim hashPlants As Hashtable = New Hashtable
                For Each plant In tmtPlantsDao.GetList("A")
                    ' Hashtable.Add throws ArgumentException for a key already present. The
                    ' ContainsKey check makes the first plant of a city create that city's list,
                    ' and every later plant of the same city reuse it. For example, plants with
                    ' city ids 7, 7 and 9 give two keys: 7 maps to a list of two plants and 9 to a
                    ' list of one.
                    If Not hashPlants.ContainsKey(plant.PLT_CITY_ID) Then
                        hashPlants.Add(plant.PLT_CITY_ID, New List(Of TMT_PLANTS))
                    End If
                    ' Hashtable values are typed Object, so this .add is resolved by late binding
                    ' at run time against the List(Of TMT_PLANTS) stored just above. It compiles
                    ' only with Option Strict Off, and a value of another type under the same key
                    ' would fail here at run time.
                    hashPlants(plant.PLT_CITY_ID).add(plant)
                Next
                Dim hashDepots As Hashtable = New Hashtable
                ' Same grouping as for plants, keyed by each depot's DPT_PLANT_ID, so hashDepots
                ' maps a plant id to the list of depots with that plant id. The loop variable is
                ' named Depot with a capital letter; it is local to the loop and shadows nothing.
                For Each Depot In tmtDepotsDao.GetList("A")
                    If Not hashDepots.ContainsKey(Depot.DPT_PLANT_ID) Then
                        hashDepots.Add(Depot.DPT_PLANT_ID, New List(Of TMT_DEPOTS))
                    End If
                    hashDepots(Depot.DPT_PLANT_ID).add(Depot)
                Next
                Dim hashOwners As Hashtable = New Hashtable
                ' Groups the owner-depot link rows by ODP_DEPOT_ID. Only the linked TMT_OWNERS
                ' entity is stored, not the link row. An owner linked to three depots therefore
                ' appears in three lists, and the same owner linked twice to one depot appears
                ' twice in that depot's list, because nothing removes duplicates.
                For Each OwnerDepot In tmtOwnerDepotsDao.GetList("A")
                    If Not hashOwners.ContainsKey(OwnerDepot.ODP_DEPOT_ID) Then
                        hashOwners.Add(OwnerDepot.ODP_DEPOT_ID, New List(Of TMT_OWNERS))
                    End If
                    ' The TMT_OWNERS navigation property is read here, while the context is still
                    ' open inside the Using block. Whatever loading the property needs happens
                    ' before disposal, and the owner object placed in the list is already
                    ' resolved.
                    hashOwners(OwnerDepot.ODP_DEPOT_ID).add(OwnerDepot.TMT_OWNERS)
                Next
                ' The outer keys map as follows: "lc" to the city list, "hi" to plants by city id,
                ' "ha" to depots by plant id, and "hp" to owners by depot id. A caller reading a
                ' key spelled differently gets Nothing from the Hashtable indexer, not an
                ' exception, so renaming a key here silently breaks readers.
                Dim hashTable As New Hashtable
                hashTable.Add("lc", listCities)
                hashTable.Add("hi", hashPlants)
                hashTable.Add("ha", hashDepots)
                hashTable.Add("hp", hashOwners)
                Return hashTable
            End Using
        Catch ex As Exception
            ' The catch adds no handling of its own; any failure while querying or grouping is
            ' rethrown to the caller of QueryHashTables.
            Throw ex
        End Try
    End Function

    ''' <summary>
    ''' Copies property values from src to dst by matching property names, using reflection. It is
    ''' Private but implements an IServiceMain member, so it can only be called through an
    ''' IServiceMain reference, never directly on ServiceMain. Neither object has to be of a known
    ''' type; properties are looked up on each object's run-time type.
    ''' </summary>
    Private Function CopyObject(src As Object, dst As Object) As Object Implements IServiceMain.CopyObject
        ' GetProperties() with no binding flags returns the public properties of the run-time
        ' type. Non-public properties of src are never considered, and non-public properties of
        ' dst are never written.
        Dim varSrcProperties() As PropertyInfo = src.GetType().GetProperties()
        Dim varDstProperties() As PropertyInfo = dst.GetType().GetProperties()
        For Each srcProperty As PropertyInfo In varSrcProperties
            ' Skips source properties that cannot be read and those whose type name contains
            ' "Collection". ICollection(Of T), whose type name is "ICollection`1", is skipped.
            ' List(Of T), named "List`1", passes and is copied as the same reference. VB's And
            ' evaluates both operands, so the type name is read even when CanRead is False.
            If (srcProperty.CanRead And Not srcProperty.PropertyType.Name.Contains("Collection")) Then
                ' For each source property the whole destination array is scanned. Ten source and
                ' ten destination properties cost one hundred name comparisons. Only the
                ' destination property with the same name and a setter is written.
                For Each dstProperty As PropertyInfo In varDstProperties
                    ' Names must be equal under VB string comparison. A destination property with
                    ' the same name but no setter (CanWrite False) is left untouched, not
                    ' reported.
                    If srcProperty.Name = dstProperty.Name And dstProperty.CanWrite Then
                        ' GetValue sits inside this Try as an argument of SetValue. An exception
                        ' from the getter, a type mismatch such as copying a String into an
                        ' Integer property, or an indexed property read with a Nothing index is
                        ' caught. That one property then keeps its old value in dst, and the loop
                        ' goes on with the next.
                        Try
                            dstProperty.SetValue(dst, srcProperty.GetValue(src, Nothing), Nothing)
                        Catch

                        End Try

                    End If
                Next
            End If
        Next
        ' Returns the same dst instance that was passed in, now changed in place. The caller's
        ' reference to dst already sees every copied value, and the return value is only a
        ' convenience.
        Return dst
    End Function

#Region "MODULE INVENTORY"

#Region "TMT_INVENTORY_LPNITEMS"
    ''' <summary>
    ''' Runs the paged, sorted LPN item search for one owner and depot. The text and state filters
    ''' go unchanged to TinLpnitemsDao.GetLpnitemsQueryString, whose Hashtable result is returned as
    ''' is. What keys that table holds is decided entirely by the DAO.
    ''' </summary>
    Public Function TmtInventoryGetLpnitemsQueryString(OwnerId As Long, DepotId As Long, SortIndex As Integer, SortOrder As String, Skip As Long, Take As Long, Lpn_Id As String, Sku As String, Sku2 As String, Lot As String, Serial As String, Description As String, Qa_State_Id As Decimal?, Lpn_Location As String) As Hashtable Implements IServiceMain.TmtInventoryGetLpnitemsQueryString
        Try
            ' The Return inside the Using block still disposes the context before control reaches
            ' the caller, so the Hashtable must not depend on an open context afterwards.
            Using ctx As New InventoryContext
                Dim TmtInventoryDao As New TinLpnitemsDao(ctx)
                Dim ListTmInventory = TmtInventoryDao.GetLpnitemsQueryString(OwnerId, DepotId, SortIndex, SortOrder, Skip, Take, Lpn_Id, Sku, Sku2, Lot, Serial, Description, Qa_State_Id, Lpn_Location)
                Return ListTmInventory
            End Using
        Catch ex As Exception
            Throw
        End Try
    End Function

    ''' <summary>
    ''' Passes the Query text unchanged to GetQueryResultSet and returns its DataTable. A DataTable
    ''' holds its rows in memory, so the result stays usable after the context is disposed at the
    ''' end of the Using block.
    ''' </summary>
    Public Function TmtInventoryGetQueryResultSet(Query As String) As DataTable Implements IServiceMain.TmtInventoryGetQueryResultSet
        Try
            Using ctx As New InventoryContext
                Dim TmtInventoryDao As New TinLpnitemsDao(ctx)
                Dim ListTmInventory = TmtInventoryDao.GetQueryResultSet(Query)
                Return ListTmInventory
            End Using
        Catch ex As Exception
            Throw
        End Try
    End Function

    ''' <summary>
    ''' Updates one LPN item identified by the Decimal Lpi_Id. The nullable date, weight and
    ''' quality-state arguments travel to TinLpnitemsDao.Update as they are, including Nothing.
    ''' Whether Nothing clears a column or leaves it unchanged is decided by the DAO. This wrapper
    ''' calls no SaveChanges, so any persistence happens in the DAO call.
    ''' </summary>
    Public Sub TmtInventoryLpniItemsUpdate(Lpi_Id As Decimal, UName As String, Lot As String, Expiry_Date As Date?, Create_Date As Date?, Weight As Decimal?, Serial As String, Qa_State_Id As Decimal?) Implements IServiceMain.TmtInventoryLpniItemsUpdate
        Try
            Using ctx As New InventoryContext
                Dim dao As New TinLpnitemsDao(ctx)
                dao.Update(Lpi_Id, UName, Lot, Expiry_Date, Create_Date, Weight, Serial, Qa_State_Id)
            End Using
        Catch ex As Exception
            Throw
        End Try
    End Sub


    ''' <summary>
    ''' Bulk update variant. Lpi_Id arrives as a String rather than a Decimal. Each value (lot,
    ''' expiry date, create date, weight, serial) is paired with a separate *_Change string, and
    ''' both halves of every pair go to UpdateAll in the same order. Adding a field means adding
    ''' both halves in this signature and in the DAO call.
    ''' </summary>
    Public Sub TmtInventoryLpniItemsUpdateAll(Lpi_Id As String, UName As String, Lot_Change As String, Lot As String, Expiry_Date_Change As String, Expiry_Date As Date?, Create_Date_Change As String, Create_Date As Date?, Weight_Change As String, Weight As Decimal?, Serial_Change As String, Serial As String) Implements IServiceMain.TmtInventoryLpniItemsUpdateAll
        Try
            Using ctx As New InventoryContext
                Dim dao As New TinLpnitemsDao(ctx)
                dao.UpdateAll(Lpi_Id, UName, Lot_Change, Lot, Expiry_Date_Change, Expiry_Date, Create_Date_Change, Create_Date, Weight_Change, Weight, Serial_Change, Serial)
            End Using
        Catch ex As Exception
            Throw
        End Try
    End Sub

    ''' <summary>
    ''' Returns the quality states for one owner as VMT_QUALITY_STATES_VO1 rows, read through
    ''' TinLpnitemsDao. VmtQualityStateCmbList and TmtGetListCmbQualityState return the same row
    ''' type, but they also take a depot and use other DAOs.
    ''' </summary>
    Public Function TmtInventoryGetQualityStates(OwnerId As Long) As List(Of VMT_QUALITY_STATES_VO1) Implements IServiceMain.TmtInventoryGetQualityStates
        Try
            Using ctx As New InventoryContext
                Dim dao As New TinLpnitemsDao(ctx)
                Dim list = dao.GetQualityStates(OwnerId)
                Return list
            End Using
        Catch ex As Exception
            Throw
        End Try
    End Function

    ''' <summary>
    ''' Changes the quality state of LPN items through TinLpnitemsDao.UpdateQuality. Ids and state
    ''' keys arrive as strings and go to the DAO unchanged with the optional quantity. UName is
    ''' passed along so the DAO can record the acting user.
    ''' </summary>
    Public Sub TinLpnitemsUpdateQuality(idQua As String, QualityStatesKeys As String, Qty As Decimal?, UName As String) Implements IServiceMain.TinLpnitemsUpdateQuality
        Try
            Using ctx As New InventoryContext
                Dim itemDao As New TinLpnitemsDao(ctx)
                itemDao.UpdateQuality(idQua, QualityStatesKeys, Qty, UName)
            End Using
        Catch ex As Exception
            Throw
        End Try
    End Sub

    ''' <summary>
    ''' Returns the additional-field rows of one LPN item as VIN_LPNITEMS_FIELDS_VO1, read through
    ''' TinLpnitemsDao. UpdateAdditionalField below writes a single value to one of these rows.
    ''' </summary>
    Public Function TinGetLpniItemsFields(ItemId As Long) As List(Of VIN_LPNITEMS_FIELDS_VO1) Implements IServiceMain.TinGetLpniItemsFields
        Try
            Using ctx As New InventoryContext
                Dim Dao As New TinLpnitemsDao(ctx)
                Dim List = Dao.GetLpniItemsFields(ItemId)
                Return List
            End Using
        Catch ex As Exception
            Throw
        End Try
    End Function

    ''' <summary>
    ''' Writes one additional-field value, identified by LifId, through the same DAO. The value is a
    ''' Decimal, so the DAO receives numeric content for the field.
    ''' </summary>
    Public Sub UpdateAdditionalField(LifId As Decimal, LifValue As Decimal, UName As String) Implements IServiceMain.UpdateAdditionalField
        Try
            Using ctx As New InventoryContext
                Dim itemDao As New TinLpnitemsDao(ctx)
                itemDao.UpdateAdditionalField(LifId, LifValue, UName)
            End Using
        Catch ex As Exception
            Throw
        End Try
    End Sub

    ''' <summary>
    ''' Returns the allowed values of one item list, identified by ILV_LIST_ID, as
    ''' VMT_ITEMLIST_VALUES_VO1 rows. The list comes from TinLpnitemsDao even though it is about
    ''' item lists rather than LPN items.
    ''' </summary>
    Public Function TmtGetItemListValues(ILV_LIST_ID As Long) As List(Of VMT_ITEMLIST_VALUES_VO1) Implements IServiceMain.TmtGetItemListValues
        Try
            Using ctx As New InventoryContext
                Dim dao As New TinLpnitemsDao(ctx)
                Dim list = dao.GetItemListValues(ILV_LIST_ID)
                Return list
            End Using
        Catch ex As Exception
            Throw
        End Try
    End Function

#End Region

#Region "TMT_INVENTORY_LPNITEMS_HISTORY"
    ''' <summary>
    ''' History counterpart of TmtInventoryGetLpnitemsQueryString. It adds a DateString filter and
    ''' takes Lpn_Code instead of Lpn_Id, and its quality state is a String rather than a nullable
    ''' Decimal. The result is again a Hashtable shaped by TinLpnitemsDao.
    ''' </summary>
    Public Function TmtGetLpnitemsQueryStringHistory(OwnerId As Long, DepotId As Long, DateString As String, SortIndex As Integer, SortOrder As String, Skip As Long, Take As Long, Lpn_Code As String, Sku As String, Sku2 As String, Lot As String, Serial As String, Description As String, Qa_State_Id As String) As Hashtable Implements IServiceMain.TmtGetLpnitemsQueryStringHistory
        Try
            Using ctx As New InventoryContext
                Dim Dao As New TinLpnitemsDao(ctx)
                Dim List = Dao.GetLpnitemsQueryStringHistory(OwnerId, DepotId, DateString, SortIndex, SortOrder, Skip, Take, Lpn_Code, Sku, Sku2, Lot, Serial, Description, Qa_State_Id)
                Return List
            End Using
        Catch ex As Exception
            Throw
        End Try
    End Function
#End Region


#End Region


#Region "TMT_REPLENISH_TASK"

    ''' <summary>
    ''' Returns one page of replenish tasks. The seven Boolean arguments are task-state flags
    ''' forwarded to the DAO in this fixed order, followed by Skip, Take and SortExpression.
    ''' Reordering any of them here without changing TmtReplenishTaskDao.GetList would silently swap
    ''' filters, because neighbouring arguments share a type.
    ''' </summary>
    Public Function TmtReplenishTaskGetList(TrpOwnerId As Long, TrpDepotId As Long, TrpTaskId As Long, TstName As String, MaiSku As String, UsrName As String, LpnSrcCode As String, LpnDstCode As String, TrpLpnLocationSrcDesc As String, TrpLpnLocationDstDesc As String, AllState As Boolean, PendingState As Boolean, ActiveState As Boolean, PausedState As Boolean, WPState As Boolean, CompleteState As Boolean, CanceledState As Boolean, Skip As Long, Take As Long, SortExpression As String) As List(Of VIN_REPLENISH_TASKS_VO1) Implements IServiceMain.TmtReplenishTaskGetList
        Try
            Using ctx As New InventoryContext
                Dim dao As New TmtReplenishTaskDao(ctx)
                Dim list = dao.GetList(TrpOwnerId, TrpDepotId, TrpTaskId, TstName, MaiSku, UsrName, LpnSrcCode, LpnDstCode, TrpLpnLocationSrcDesc, TrpLpnLocationDstDesc, AllState, PendingState, ActiveState, PausedState, WPState, CompleteState, CanceledState, Skip, Take, SortExpression)
                Return list
            End Using
        Catch ex As Exception
            Throw
        End Try
    End Function
    ''' <summary>
    ''' Count companion of TmtReplenishTaskGetList. It takes the same filters and state flags
    ''' without paging or sorting. A grid gets a total that matches its pages only when both calls
    ''' receive identical filter values.
    ''' </summary>
    Public Function TmtReplenishTaskGetListCount(TrpOwnerId As Long, TrpDepotId As Long, TrpTaskId As Long, TstName As String, MaiSku As String, UsrName As String, LpnSrcCode As String, LpnDstCode As String, TrpLpnLocationSrcDesc As String, TrpLpnLocationDstDesc As String, AllState As Boolean, PendingState As Boolean, ActiveState As Boolean, PausedState As Boolean, WPState As Boolean, CompleteState As Boolean, CanceledState As Boolean) As Integer Implements IServiceMain.TmtReplenishTaskGetListCount
        Try
            Using ctx As New InventoryContext
                Dim dao As New TmtReplenishTaskDao(ctx)
                Return dao.GetListCount(TrpOwnerId, TrpDepotId, TrpTaskId, TstName, MaiSku, UsrName, LpnSrcCode, LpnDstCode, TrpLpnLocationSrcDesc, TrpLpnLocationDstDesc, AllState, PendingState, ActiveState, PausedState, WPState, CompleteState, CanceledState)
            End Using
        Catch ex As Exception
            Throw
        End Try
    End Function

    ''' <summary>
    ''' Generates replenish tasks for one owner and depot through TmtReplenishTaskDao.CreateTasks,
    ''' with UName as the acting user. Nothing is returned; any failure surfaces as an exception.
    ''' </summary>
    Public Sub CreateReplenishTasks(OwnerId As Long, DepotId As Long, UName As String) Implements IServiceMain.CreateReplenishTasks
        Try
            Using ctx As New InventoryContext
                Dim dao As New TmtReplenishTaskDao(ctx)
                dao.CreateTasks(OwnerId, DepotId, UName)
            End Using
        Catch ex As Exception
            Throw
        End Try
    End Sub

    ''' <summary>
    ''' Confirms several replenish tasks in one call. TpsIds carries the ids as a single String,
    ''' which ConfirmTasks receives unchanged, so the format of the list is set by the DAO.
    ''' </summary>
    Public Sub ConfirmReplenishTasks(TpsIds As String, UName As String) Implements IServiceMain.ConfirmReplenishTasks
        Try
            Using ctx As New InventoryContext
                Dim dao As New TmtReplenishTaskDao(ctx)
                dao.ConfirmTasks(TpsIds, UName)
            End Using
        Catch ex As Exception
            Throw
        End Try
    End Sub
#End Region

#Region "VSC_USERS_TASKS_VO1"
    ''' <summary>
    ''' Lists the user-task rows for an owner, a depot and a task type code as VSC_USERS_TASKS_VO1.
    ''' The code goes unchanged to VscUsersTasksVo1Dao.GetList.
    ''' </summary>
    Public Function VscUsersTaskVo1GetList(OwnerId As Long, DepotId As Long, TaskTypeCode As String) As List(Of VSC_USERS_TASKS_VO1) Implements IServiceMain.VscUsersTaskVo1GetList
        Try
            Using ctx As New InventoryContext
                Dim dao = New VscUsersTasksVo1Dao(ctx)
                Dim list = dao.GetList(OwnerId, DepotId, TaskTypeCode)
                Return list
            End Using
        Catch ex As Exception
            Throw
        End Try
    End Function

#End Region

#Region "TMT_TASK"
    ''' <summary>
    ''' Assigns a user to a task. It is Private but implements an IServiceMain member, so only calls
    ''' through the interface reach it. TaskId is ByRef, so the caller's variable is handed on by
    ''' reference to UpdateUser. A nullable UserId lets Nothing be passed to the DAO.
    ''' </summary>
    Private Sub TmtTasksUpdateUser(ByRef TaskId As Long, UserId As Long?, UName As String) Implements IServiceMain.TmtTasksUpdateUser
        Try
            Using ctx As InventoryContext = New InventoryContext
                Dim dao As TmtTasksDao = New TmtTasksDao(ctx)
                dao.UpdateUser(TaskId, UserId, UName)
                ' Unlike most wrappers here, this one calls SaveChanges on the context after the
                ' DAO call. Whatever UpdateUser staged on the context is saved before the Using
                ' block disposes it. Moving this call after End Using would use a disposed
                ' context.
                ctx.SaveChanges()
            End Using
        Catch ex As Exception
            Throw ex
        End Try
    End Sub

#Region "ENABLE"
    ''' <summary>
    ''' Returns the Boolean answer of TmtTasksDao.SpTasksEnableVld for one task. The check and
    ''' SpTasksEnable below each open their own context and are never linked here. A caller that
    ''' wants the check honoured must call this first and act on its result itself.
    ''' </summary>
    Public Function SpTasksEnableVld(TaskId As Long) As Boolean Implements IServiceMain.SpTasksEnableVld
        Try
            Using ctx As InventoryContext = New InventoryContext
                Dim dao As TmtTasksDao = New TmtTasksDao(ctx)
                Return dao.SpTasksEnableVld(TaskId)
            End Using
        Catch ex As Exception
            Throw ex
        End Try
    End Function
    ''' <summary>
    ''' Enables one task through TmtTasksDao.SpTasksEnable, passing User as the acting name. No
    ''' validation is run here, so SpTasksEnableVld is not consulted on this path.
    ''' </summary>
    Public Sub SpTasksEnable(TaskId As Long, User As String) Implements IServiceMain.SpTasksEnable
        Try
            Using ctx As InventoryContext = New InventoryContext
                Dim dao As TmtTasksDao = New TmtTasksDao(ctx)
                dao.SpTasksEnable(TaskId, User)
            End Using
        Catch ex As Exception
            Throw ex
        End Try
    End Sub
    ''' <summary>
    ''' Batch form of SpTasksEnable. The task ids travel as one String to SpTasksEnableAll in a
    ''' single DAO call, and no per-id check is made here.
    ''' </summary>
    Public Sub SpTasksEnableAll(TaskIds As String, User As String) Implements IServiceMain.SpTasksEnableAll
        Try
            Using ctx As InventoryContext = New InventoryContext
                Dim dao As New TmtTasksDao(ctx)
                dao.SpTasksEnableAll(TaskIds, User)
            End Using
        Catch ex As Exception
            Throw ex
        End Try
    End Sub

#End Region

#Region "COMPLETE"
    ''' <summary>
    ''' Validation half of the complete pair. It returns the DAO's Boolean for one task and opens a
    ''' context separate from the one SpTasksComplete uses.
    ''' </summary>
    Public Function SpTasksCompleteVld(TaskId As Long) As Boolean Implements IServiceMain.SpTasksCompleteVld
        Try
            Using ctx As InventoryContext = New InventoryContext
                Dim dao As TmtTasksDao = New TmtTasksDao(ctx)
                Return dao.SpTasksCompleteVld(TaskId)
            End Using
        Catch ex As Exception
            Throw ex
        End Try
    End Function
    ''' <summary>
    ''' Completes one task through TmtTasksDao.SpTasksComplete with User as the acting name, without
    ''' calling SpTasksCompleteVld first.
    ''' </summary>
    Public Sub SpTasksComplete(TaskId As Long, User As String) Implements IServiceMain.SpTasksComplete
        Try
            Using ctx As InventoryContext = New InventoryContext
                Dim dao As TmtTasksDao = New TmtTasksDao(ctx)
                dao.SpTasksComplete(TaskId, User)
            End Using
        Catch ex As Exception
            Throw ex
        End Try
    End Sub
#End Region

#Region "CANCEL"
    ''' <summary>
    ''' Validation half of the cancel pair. It returns TmtTasksDao.SpTasksCancelVld for one task id
    ''' and has no effect on any later SpTasksCancel call.
    ''' </summary>
    Public Function SpTasksCancelVld(TaskId As Long) As Boolean Implements IServiceMain.SpTasksCancelVld
        Try
            Using ctx As InventoryContext = New InventoryContext
                Dim dao As TmtTasksDao = New TmtTasksDao(ctx)
                Return dao.SpTasksCancelVld(TaskId)
            End Using
        Catch ex As Exception
            Throw ex
        End Try
    End Function
    ''' <summary>
    ''' Cancels one task through TmtTasksDao.SpTasksCancel, passing User on. The validation method
    ''' above is not called from here.
    ''' </summary>
    Public Sub SpTasksCancel(TaskId As Long, User As String) Implements IServiceMain.SpTasksCancel
        Try
            Using ctx As InventoryContext = New InventoryContext
                Dim dao As TmtTasksDao = New TmtTasksDao(ctx)
                dao.SpTasksCancel(TaskId, User)
            End Using
        Catch ex As Exception
            Throw ex
        End Try
    End Sub
    ''' <summary>
    ''' Cancels several tasks whose ids are packed into one String, passed unchanged with User to
    ''' SpTasksCancelAll.
    ''' </summary>
    Public Sub SpTasksCancelAll(TaskIds As String, User As String) Implements IServiceMain.SpTasksCancelAll
        Try
            Using ctx As InventoryContext = New InventoryContext
                Dim dao As TmtTasksDao = New TmtTasksDao(ctx)
                dao.SpTasksCancelAll(TaskIds, User)
            End Using
        Catch ex As Exception
            Throw ex
        End Try
    End Sub
#End Region
#End Region


#Region "VIN_INVENTORIES_VO1"
    ''' <summary>
    ''' Returns one page of inventories, filtered by name, owner, depot, count, date range, notes
    ''' and state. InvtDateStart and InvtDateEnd are non-nullable Date values, so callers always
    ''' send some date, even when they mean no limit.
    ''' </summary>
    Public Function TmtInventoriesGetList(InvtName As String, InvtOwnerId As Long, InvtDepotId As Long, InvtCounts As Long, InvtDateStart As Date, InvtDateEnd As Date, InvtNotes As String, InvtState As String, Skip As Long, Take As Long, SortExpression As String) As List(Of VIN_INVENTORIES_VO1) Implements IServiceMain.TmtInventoriesGetList
        Try
            Using ctx As New InventoryContext
                Dim dao As New TmtInventoriesDao(ctx)
                Dim list = dao.GetList(InvtName, InvtOwnerId, InvtDepotId, InvtCounts, InvtDateStart, InvtDateEnd, InvtNotes, InvtState, Skip, Take, SortExpression)
                Return list
            End Using
        Catch ex As Exception
            Throw
        End Try
    End Function
    ''' <summary>
    ''' Count companion of TmtInventoriesGetList, taking the same filters without Skip, Take and
    ''' SortExpression. Pass identical filter values to both so page totals agree.
    ''' </summary>
    Public Function TmtInventoriesGetListCount(InvtName As String, InvtOwnerId As Long, InvtDepotId As Long, InvtCounts As Long, InvtDateStart As Date, InvtDateEnd As Date, InvtNotes As String, InvtState As String) As Integer Implements IServiceMain.TmtInventoriesGetListCount
        Try
            Using ctx As New InventoryContext
                Dim dao As New TmtInventoriesDao(ctx)
                Return dao.GetListCount(InvtName, InvtOwnerId, InvtDepotId, InvtCounts, InvtDateStart, InvtDateEnd, InvtNotes, InvtState)
            End Using
        Catch ex As Exception
            Throw
        End Try
    End Function

    ''' <summary>
    ''' Creates an inventory from a VIN_INVENTORIES_VO1 view object through
    ''' TmtInventoriesDao.Create, with UName as creator. The view object is passed ByVal, but as a
    ''' reference type the DAO still sees and can change the caller's instance.
    ''' </summary>
    Public Sub TmtInventoriesInsert(ByVal Item As VIN_INVENTORIES_VO1, UName As String) Implements IServiceMain.TmtInventoriesInsert
        Try
            Using ctx As New InventoryContext
                Dim dao As New TmtInventoriesDao(ctx)
                dao.Create(Item, UName)
            End Using
        Catch ex As Exception
            Throw
        End Try
    End Sub

    ''' <summary>
    ''' Deletes the inventory EMITID within the given owner and depot, through
    ''' TmtInventoriesDao.Delete. The id is an Integer here, while most other ids in this class are
    ''' Long.
    ''' </summary>
    Public Sub TmtInventoriesDelete(EMITID As Integer, OwnerId As Long, DepotId As Long) Implements IServiceMain.TmtInventoriesDelete
        Try
            Using ctx As New InventoryContext
                Dim dao As New TmtInventoriesDao(ctx)
                dao.Delete(EMITID, OwnerId, DepotId)
            End Using
        Catch ex As Exception
            Throw
        End Try

    End Sub

    ''' <summary>
    ''' Updates an inventory from its view object through TmtInventoriesDao.Update, with UName as
    ''' the acting user.
    ''' </summary>
    Public Sub TmtInventoriesUpdate(ByVal Item As VIN_INVENTORIES_VO1, ByVal UName As String) Implements IServiceMain.TmtInventoriesUpdate
        Try
            Using ctx As New InventoryContext
                Dim dao As New TmtInventoriesDao(ctx)
                dao.Update(Item, UName)
            End Using
        Catch ex As Exception
            Throw
        End Try
    End Sub
#End Region

#Region "VIN_INVENTORY_COUNTS"
    ''' <summary>
    ''' Returns one page of inventory count rows as a DataTable. EstimatedRowCount is ByRef and is
    ''' handed on by reference, so a row count the DAO writes into it reaches the caller's variable
    ''' after the call.
    ''' </summary>
    Public Function TmtGetListInventoty_Count_VO3(InvtId As Long, Skip As Long, Take As Long, SortExpression As String, ByRef EstimatedRowCount As Long) As DataTable Implements IServiceMain.TmtGetListInventoty_Count_VO3
        Try
            Using ctx As New InventoryContext
                Dim dao As New TmtInventoriesDao(ctx)
                Dim list = dao.GetListInventoty_Count_VO3(InvtId, Skip, Take, SortExpression, EstimatedRowCount)
                Return list
            End Using
        Catch ex As Exception
            Throw ex
        End Try
    End Function
#End Region

#Region "VIN_INVENTORY_TYPES"
    ''' <summary>
    ''' Returns the inventory types as VMT_INVENTORY_TYPES_VO1 rows from TmtInventoriesDao. It takes
    ''' no owner or depot filter.
    ''' </summary>
    Public Function TmtInventoryGetType() As List(Of VMT_INVENTORY_TYPES_VO1) Implements IServiceMain.TmtInventoryGetType
        Try
            Using ctx As New InventoryContext
                Dim dao As New TmtInventoriesDao(ctx)
                Dim list = dao.TmtInventoryGetType()
                Return list
            End Using
        Catch ex As Exception
            Throw
        End Try
    End Function
#End Region

    ''' <summary>
    ''' Creates inventory count items for one inventory from the SKUs packed in p_skus, through the
    ''' DAO method of the same name. The String goes unchanged, so its format is set by the DAO.
    ''' </summary>
    Public Sub sp_invtcount_items_create(ByVal p_inventory_id As Long, ByVal p_skus As String, p_username As String) Implements IServiceMain.sp_invtcount_items_create
        Try
            Using ctx As New InventoryContext
                Dim dao As New TmtInventoriesDao(ctx)
                dao.sp_invtcount_items_create(p_inventory_id, p_skus, p_username)
            End Using
        Catch ex As Exception
            Throw
        End Try
    End Sub


#Region "MODULE TRANSFER"

#Region "VIN_LPN_SETTINGS"
    ''' <summary>
    ''' Returns one page of LPN settings documents. LstDate is a non-nullable Date, so a caller
    ''' cannot leave it empty.
    ''' </summary>
    Public Function TinLpnSettingsGetList(LstOwnerId As Long, LstDepotId As Long, LstDocument As String, LstNotes As String, LstState As String, LstDate As Date, Skip As Long, Take As Long, SortExpression As String) As List(Of VIN_LPN_SETTINGS_VO1) Implements IServiceMain.TinLpnSettingsGetList
        Try
            Using ctx As New InventoryContext
                Dim dao As New TinLpnSettingsDao(ctx)
                Dim list = dao.GetList(LstOwnerId, LstDepotId, LstDocument, LstNotes, LstState, LstDate, Skip, Take, SortExpression)
                Return list
            End Using
        Catch ex As Exception
            Throw
        End Try
    End Function
    ''' <summary>
    ''' Count companion of TinLpnSettingsGetList with the same six filters and no paging.
    ''' </summary>
    Public Function TinLpnSettingsGetListCount(LstOwnerId As Long, LstDepotId As Long, LstDocument As String, LstNotes As String, LstState As String, LstDate As Date) As Integer Implements IServiceMain.TinLpnSettingsGetListCount
        Try
            Using ctx As New InventoryContext
                Dim dao As New TinLpnSettingsDao(ctx)
                Return dao.GetListCount(LstOwnerId, LstDepotId, LstDocument, LstNotes, LstState, LstDate)
            End Using
        Catch ex As Exception
            Throw
        End Try
    End Function

    ''' <summary>
    ''' Returns TinLpnSettingsDao.Sequence as a Long. The value is read in its own short-lived
    ''' context, so reading it and later inserting with TinLpnSettingsInsert are two separate calls
    ''' that this class never ties together.
    ''' </summary>
    Public Function TinLpnSettingsSequence() As Long Implements IServiceMain.TinLpnSettingsSequence
        Try
            Using ctx As New InventoryContext
                Dim dao As New TinLpnSettingsDao(ctx)
                Return dao.Sequence
            End Using
        Catch ex As Exception
            Throw
        End Try
    End Function

    ''' <summary>
    ''' Creates an LPN settings document from its view object through TinLpnSettingsDao.Create. No
    ''' SaveChanges is called here, unlike in TinLpnSettingsLinesInsert.
    ''' </summary>
    Public Sub TinLpnSettingsInsert(ByVal Item As VIN_LPN_SETTINGS_VO1, UName As String) Implements IServiceMain.TinLpnSettingsInsert
        Try
            Using ctx As New InventoryContext
                Dim dao As New TinLpnSettingsDao(ctx)
                dao.Create(Item, UName)
            End Using
        Catch ex As Exception
            Throw
        End Try
    End Sub

    ''' <summary>
    ''' Deletes the settings document RtskId through TinLpnSettingsDao.Delete. UName goes with it,
    ''' so the DAO also receives the acting user.
    ''' </summary>
    Public Sub TinLpnSettingsDelete(RtskId As Integer, UName As String) Implements IServiceMain.TinLpnSettingsDelete
        Try
            Using ctx As New InventoryContext
                Dim dao As New TinLpnSettingsDao(ctx)
                dao.Delete(RtskId, UName)
            End Using
        Catch ex As Exception
            Throw
        End Try

    End Sub

    ''' <summary>
    ''' Updates an LPN settings document from its view object, passing UName to
    ''' TinLpnSettingsDao.Update.
    ''' </summary>
    Public Sub TinLpnSettingsUpdate(ByVal Item As VIN_LPN_SETTINGS_VO1, ByVal UName As String) Implements IServiceMain.TinLpnSettingsUpdate
        Try
            Using ctx As New InventoryContext
                Dim dao As New TinLpnSettingsDao(ctx)
                dao.Update(Item, UName)
            End Using
        Catch ex As Exception
            Throw
        End Try
    End Sub

    ''' <summary>
    ''' Runs the DAO's SettingProcess for one settings document LstId within an owner and depot. The
    ''' name suggests it applies the document's lines, but only the DAO decides what it does.
    ''' </summary>
    Public Sub TinLpnSettingsSettingProcess(LstId As Long, OwnerId As Long, DepotId As Long, UName As String) Implements IServiceMain.TinLpnSettingsSettingProcess
        Try
            Using ctx As New InventoryContext
                Dim dao As New TinLpnSettingsDao(ctx)
                dao.SettingProcess(LstId, OwnerId, DepotId, UName)
            End Using
        Catch ex As Exception
            Throw
        End Try
    End Sub
#End Region

#Region "VIN_LPN_SETTINGS_LINES"
    ''' <summary>
    ''' Returns settings lines for a report, filtered by owner, depot and LslSettingsLinesId,
    ''' without paging.
    ''' </summary>
    Public Function TinLpnSettingsLinesReportGetList(OwnerId As Long, DepotId As Long, LslSettingsLinesId As Long) As List(Of VIN_LPN_SETTINGSLINES_VO1) Implements IServiceMain.TinLpnSettingsLinesReportGetList
        Try
            Using ctx As New InventoryContext
                Dim dao As New TinLpnSettingsLinesDao(ctx)
                Dim list = dao.ReportGetList(OwnerId, DepotId, LslSettingsLinesId)
                Return list
            End Using
        Catch ex As Exception
            Throw
        End Try
    End Function

    ''' <summary>
    ''' Returns one page of the lines of one settings document, identified by LslLpnSettingId.
    ''' </summary>
    Public Function TinLpnSettingsLinesGetList(LslLpnSettingId As Long, Skip As Long, Take As Long, SortExpression As String) As List(Of VIN_LPN_SETTINGSLINES_VO1) Implements IServiceMain.TinLpnSettingsLinesGetList
        Try
            Using ctx As New InventoryContext
                Dim dao As New TinLpnSettingsLinesDao(ctx)
                Dim list = dao.GetList(LslLpnSettingId, Skip, Take, SortExpression)
                Return list
            End Using
        Catch ex As Exception
            Throw
        End Try
    End Function
    ''' <summary>
    ''' Count companion of TinLpnSettingsLinesGetList. It takes only the document id, because lines
    ''' are not filtered further.
    ''' </summary>
    Public Function TinLpnSettingsLinesGetListCount(LslLpnSettingId As Long) As Integer Implements IServiceMain.TinLpnSettingsLinesGetListCount
        Try
            Using ctx As New InventoryContext
                Dim dao As New TinLpnSettingsLinesDao(ctx)
                Return dao.GetListCount(LslLpnSettingId)
            End Using
        Catch ex As Exception
            Throw
        End Try
    End Function
    ''' <summary>
    ''' Adds one TIN_LPN_SETTINGSLINES entity. SaveChanges runs on the same context right after
    ''' Create, so whatever Create put on the context is saved before the context is disposed. It
    ''' must stay inside the Using block and after Create.
    ''' </summary>
    Public Sub TinLpnSettingsLinesInsert(ByVal Item As TIN_LPN_SETTINGSLINES, UName As String) Implements IServiceMain.TinLpnSettingsLinesInsert
        Try
            Using ctx As New InventoryContext
                Dim dao As New TinLpnSettingsLinesDao(ctx)
                dao.Create(Item, UName)
                ctx.SaveChanges()
            End Using
        Catch ex As Exception
            Throw
        End Try
    End Sub
    ''' <summary>
    ''' Deletes one settings line by its Integer id through TinLpnSettingsLinesDao.Delete, passing
    ''' UName.
    ''' </summary>
    Public Sub TinLpnSettingsLinesDelete(LslId As Integer, UName As String) Implements IServiceMain.TinLpnSettingsLinesDelete
        Try
            Using ctx As New InventoryContext
                Dim dao As New TinLpnSettingsLinesDao(ctx)
                dao.Delete(LslId, UName)
            End Using
        Catch ex As Exception
            Throw
        End Try
    End Sub
    ''' <summary>
    ''' Deletes several settings lines whose ids come packed in the String LslId, which DeleteAll
    ''' receives unchanged.
    ''' </summary>
    Public Sub TinLpnSettingsLinesDeleteAll(LslId As String, UName As String) Implements IServiceMain.TinLpnSettingsLinesDeleteAll
        Try
            Using ctx As New InventoryContext
                Dim dao As New TinLpnSettingsLinesDao(ctx)
                dao.DeleteAll(LslId, UName)
            End Using
        Catch ex As Exception
            Throw
        End Try
    End Sub
    ''' <summary>
    ''' Updates one line's quantity together with its before and after quantities. All three are
    ''' Long values passed to the DAO in the order LslQty, LslQtyBefore, LslQtyAfter. Swapping two
    ''' of them here would compile and silently store the wrong numbers.
    ''' </summary>
    Public Sub TinLpnSettingsLinesUpdate(LslId As Long, LslQty As Long, LslQtyBefore As Long, LslQtyAfter As Long, UName As String) Implements IServiceMain.TinLpnSettingsLinesUpdate
        Try
            Using ctx As New InventoryContext
                Dim dao As New TinLpnSettingsLinesDao(ctx)
                dao.Update(LslId, LslQty, LslQtyBefore, LslQtyAfter, UName)
            End Using
        Catch ex As Exception
            Throw
        End Try
    End Sub

    ''' <summary>
    ''' Builds the state choices for the settings-lines combo from fixed values, typed Object like
    ''' QueryPagination. The first entry carries Nothing as its value under the label "-", ahead of
    ''' the codes "PE" and "CO".
    ''' </summary>
    Public Function TinLpnSettingsLinesCmbListState() As Object Implements IServiceMain.TinLpnSettingsLinesCmbListState
        Dim list As New List(Of ComboItemDto)
        list.Add(New ComboItemDto(Nothing, "-"))
        list.Add(New ComboItemDto("PE", "Pendiente"))
        list.Add(New ComboItemDto("CO", "Cerrado"))
        Return list
    End Function
#End Region

#End Region

#Region "SEARCH VIEW"

#Region "VMT_ITEMS_VO1"
    ''' <summary>
    ''' Looks up an item by owner and SKU through SearchViewsDao. Despite the GetList name, it
    ''' returns a single VMT_ITEMS_VO1, whatever the DAO returns for that owner and SKU, possibly
    ''' Nothing.
    ''' </summary>
    Public Function VmtItemsGetList(MaiOwnerId As Long, MaiSku As String) As VMT_ITEMS_VO1 Implements IServiceMain.VmtItemsGetList
        Try
            Using ctx As New InventoryContext
                Dim dao As New SearchViewsDao(ctx)
                Dim list = dao.VmtItemsGetList(MaiOwnerId, MaiSku)
                Return list
            End Using
        Catch ex As Exception
            Throw
        End Try
    End Function

#End Region

#Region "TIN_LPNS_VO7"
    ''' <summary>
    ''' Looks up one LPN view row, VIN_LPNS_VO7, by owner, depot and code through SearchViewsDao. A
    ''' single object is returned, not a list.
    ''' </summary>
    Public Function TinLpnIemsGetList(OwnerId As Long, DepotId As Long, code As String) As VIN_LPNS_VO7 Implements IServiceMain.TinLpnIemsGetList
        Try
            Using ctx As New InventoryContext
                Dim dao As New SearchViewsDao(ctx)
                Dim list = dao.TinLpnIemsGetList(OwnerId, DepotId, code)
                Return list
            End Using
        Catch ex As Exception
            Throw
        End Try
    End Function
#End Region

#Region "VMT_QUALITY_STATES_VO1"

    ''' <summary>
    ''' Returns the quality states of one owner and depot for a combo, through SearchViewsDao.
    ''' TmtGetListCmbQualityState returns the same row type with the same arguments but through
    ''' TmtQualityStateDao.
    ''' </summary>
    Public Function VmtQualityStateCmbList(OwnerId As Long, DepotId As Long) As List(Of VMT_QUALITY_STATES_VO1) Implements IServiceMain.VmtQualityStateCmbList
        Try
            Using ctx As New InventoryContext
                Dim dao As New SearchViewsDao(ctx)
                Dim list = dao.VmtQualityStateCmbList(OwnerId, DepotId)
                Return list
            End Using
        Catch ex As Exception
            Throw
        End Try
    End Function

#End Region

#Region "TLY_PLATFORMS"
    ''' <summary>
    ''' Private interface implementation that finds a platform by depot and code through
    ''' SearchViewsDao. It can only be reached through an IServiceMain reference.
    ''' </summary>
    Private Function TlyPlatformsGetByCode(DepotId As Long, Code As String) As TLY_PLATFORMS Implements IServiceMain.TlyPlatformsGetByCode
        Try
            Using ctx As New InventoryContext
                Dim dao As New SearchViewsDao(ctx)
                Return dao.GetByCodeTlyPlataforms(DepotId, Code)
            End Using
        Catch ex As Exception
            Throw
        End Try
    End Function
#End Region

    ''' <summary>
    ''' Private interface implementation that finds a traffic area by depot and code, using the same
    ''' DAO and the same lookup shape as TlyPlatformsGetByCode.
    ''' </summary>
    Private Function TlyTrafficAreasGetByCode(DepotId As Long, Code As String) As TLY_TRAFFIC_AREAS Implements IServiceMain.TlyTrafficAreasGetByCode
        Try
            Using ctx As New InventoryContext
                Dim dao As New SearchViewsDao(ctx)
                Return dao.GetByCodeTrafficAreas(DepotId, Code)
            End Using
        Catch ex As Exception
            Throw
        End Try
    End Function

    ''' <summary>
    ''' Private interface implementation that finds a rack position by depot and code. It returns
    ''' the VLY_RACK_POSITIONS_VO1 view row rather than a table entity.
    ''' </summary>
    Private Function TlyRackPositionsGetByCode(DepotId As Long, Code As String) As VLY_RACK_POSITIONS_VO1 Implements IServiceMain.TlyRackPositionsGetByCode
        Try
            Using ctx As New InventoryContext
                Dim dao As New SearchViewsDao(ctx)
                Return dao.GetByCodeTlyRackPositions(DepotId, Code)
            End Using
        Catch ex As Exception
            Throw
        End Try
    End Function

#Region "TLY_LOCATION_TYPE"
    ''' <summary>
    ''' Returns every location type for a combo through SearchViewsDao, with no owner or depot
    ''' filter.
    ''' </summary>
    Public Function TlyLocationTypeCmbList() As List(Of TLY_LOCATION_TYPES) Implements IServiceMain.TlyLocationTypeCmbList
        Try
            Using ctx As New InventoryContext
                Dim dao As New SearchViewsDao(ctx)
                Dim list = dao.TlyLocationTypeCmbList()
                Return list
            End Using
        Catch ex As Exception
            Throw
        End Try
    End Function
#End Region


#End Region

#Region "MODULE ITEM PRICING"

#Region "VMT_ITEM_PRICING"
    ''' <summary>
    ''' Returns one page of item pricing documents. Unlike the inventory list, the date filter
    ''' ItrpDate is nullable, so a caller can send Nothing for it.
    ''' </summary>
    Public Function TmtItemPricingGetList(ItrpOwnerId As Long, ItrpDepotId As Long, ItprDescription As String, ItrpDate As Date?, ItrpState As String, ItrpNotes As String, ItrpLines As Long, Skip As Long, Take As Long, SortExpression As String) As List(Of VMT_ITEM_PRICING_VO1) Implements IServiceMain.TmtItemPricingGetList
        Try
            Using ctx As New InventoryContext
                Dim dao As New TmtItemPricingDao(ctx)
                Dim list = dao.GetList(ItrpOwnerId, ItrpDepotId, ItprDescription, ItrpDate, ItrpState, ItrpNotes, ItrpLines, Skip, Take, SortExpression)
                Return list
            End Using
        Catch ex As Exception
            Throw
        End Try
    End Function
    ''' <summary>
    ''' Count companion of TmtItemPricingGetList. It takes the same seven filters in the same order,
    ''' without paging or sorting.
    ''' </summary>
    Public Function TmtItemPricingGetListCount(ItrpOwnerId As Long, ItrpDepotId As Long, ItprDescription As String, ItrpDate As Date?, ItrpState As String, ItrpNotes As String, ItrpLines As Long) As Integer Implements IServiceMain.TmtItemPricingGetListCount
        Try
            Using ctx As New InventoryContext
                Dim dao As New TmtItemPricingDao(ctx)
                Return dao.GetListCount(ItrpOwnerId, ItrpDepotId, ItprDescription, ItrpDate, ItrpState, ItrpNotes, ItrpLines)
            End Using
        Catch ex As Exception
            Throw
        End Try
    End Function

    ''' <summary>
    ''' Returns TmtItemPricingDao.Sequence as a Long, read in its own context. Any later insert
    ''' happens in another call with its own context.
    ''' </summary>
    Public Function TmtItemPricingSequence() As Long Implements IServiceMain.TmtItemPricingSequence
        Try
            Using ctx As New InventoryContext
                Dim dao As New TmtItemPricingDao(ctx)
                Return dao.Sequence
            End Using
        Catch ex As Exception
            Throw
        End Try
    End Function

    ''' <summary>
    ''' Creates a pricing document from its view object through TmtItemPricingDao.Create, with UName
    ''' as creator.
    ''' </summary>
    Public Sub TmtItemPricingInsert(ByVal Item As VMT_ITEM_PRICING_VO1, UName As String) Implements IServiceMain.TmtItemPricingInsert
        Try
            Using ctx As New InventoryContext
                Dim dao As New TmtItemPricingDao(ctx)
                dao.Create(Item, UName)
            End Using
        Catch ex As Exception
            Throw
        End Try
    End Sub

    ''' <summary>
    ''' Deletes the pricing document ItrpId through TmtItemPricingDao.Delete, passing UName.
    ''' </summary>
    Public Sub TmtItemPricingDelete(ItrpId As Integer, UName As String) Implements IServiceMain.TmtItemPricingDelete
        Try
            Using ctx As New InventoryContext
                Dim dao As New TmtItemPricingDao(ctx)
                dao.Delete(ItrpId, UName)
            End Using
        Catch ex As Exception
            Throw
        End Try
    End Sub

    ''' <summary>
    ''' Updates a pricing document from its view object through TmtItemPricingDao.Update.
    ''' </summary>
    Public Sub TmtItemPricingUpdate(ByVal Item As VMT_ITEM_PRICING_VO1, ByVal UName As String) Implements IServiceMain.TmtItemPricingUpdate
        Try
            Using ctx As New InventoryContext
                Dim dao As New TmtItemPricingDao(ctx)
                dao.Update(Item, UName)
            End Using
        Catch ex As Exception
            Throw
        End Try
    End Sub

    ''' <summary>
    ''' Runs TmtItemPricingDao.PricingProcess for one pricing document within an owner and depot,
    ''' passing UName. What the process changes is decided by the DAO.
    ''' </summary>
    Public Sub TmtItemPricingPricingProcess(Id As Long, OwnerId As Long, DepotId As Long, UName As String) Implements IServiceMain.TmtItemPricingPricingProcess
        Try
            Using ctx As New InventoryContext
                Dim dao As New TmtItemPricingDao(ctx)
                dao.PricingProcess(Id, OwnerId, DepotId, UName)
            End Using
        Catch ex As Exception
            Throw
        End Try
    End Sub
#End Region

#Region "VMT_ITEM_PRICING_LINES"
    ''' <summary>
    ''' Returns one page of the lines of one pricing document, identified by ItplPricingId.
    ''' </summary>
    Public Function TmtItemPricingLinesGetList(ItplPricingId As Long, Skip As Long, Take As Long, SortExpression As String) As List(Of VMT_ITEM_PRICING_LINES_VO1) Implements IServiceMain.TmtItemPricingLinesGetList
        Try
            Using ctx As New InventoryContext
                Dim dao As New TmtItemPricingLinesDao(ctx)
                Dim list = dao.GetList(ItplPricingId, Skip, Take, SortExpression)
                Return list
            End Using
        Catch ex As Exception
            Throw
        End Try
    End Function
    ''' <summary>
    ''' Count companion of TmtItemPricingLinesGetList, keyed only by the pricing document id.
    ''' </summary>
    Public Function TmtItemPricingLinesGetListCount(ItplPricingId As Long) As Integer Implements IServiceMain.TmtItemPricingLinesGetListCount
        Try
            Using ctx As New InventoryContext
                Dim dao As New TmtItemPricingLinesDao(ctx)
                Return dao.GetListCount(ItplPricingId)
            End Using
        Catch ex As Exception
            Throw
        End Try
    End Function

    ''' <summary>
    ''' Deletes one pricing line by its Integer id through TmtItemPricingLinesDao.Delete.
    ''' </summary>
    Public Sub TmtItemPricingLinesDelete(ItplId As Integer, UName As String) Implements IServiceMain.TmtItemPricingLinesDelete
        Try
            Using ctx As New InventoryContext
                Dim dao As New TmtItemPricingLinesDao(ctx)
                dao.Delete(ItplId, UName)
            End Using
        Catch ex As Exception
            Throw
        End Try
    End Sub

    ''' <summary>
    ''' Sets a new value on one pricing line. NewValue is a Long, so only whole numbers can be
    ''' passed through this method.
    ''' </summary>
    Public Sub TmtItemPricingLinesUpdate(ItplId As Long, NewValue As Long, UName As String) Implements IServiceMain.TmtItemPricingLinesUpdate
        Try
            Using ctx As New InventoryContext
                Dim dao As New TmtItemPricingLinesDao(ctx)
                dao.Update(ItplId, NewValue, UName)
            End Using
        Catch ex As Exception
            Throw
        End Try
    End Sub
#End Region

#End Region


    ''' <summary>
    ''' Creates inventory tasks through TmtInventoriesDao.CreateTasks and returns its Integer
    ''' result. It has no Try block, but because the other wrappers only rethrow, an exception
    ''' reaches the caller the same way.
    ''' </summary>
    Public Function CreateTasks(INVENTORY_ID As Decimal, TASK_ID As Decimal, UserId As Decimal, COUNT As Decimal, TYPE As String, CREATED_BY As String) As Integer Implements IServiceMain.CreateTasks
        Using ctx As New InventoryContext
            Dim dao As New TmtInventoriesDao(ctx)
            Return dao.CreateTasks(INVENTORY_ID, TASK_ID, UserId, COUNT, TYPE, CREATED_BY)
        End Using
    End Function

    ''' <summary>
    ''' Returns one page of VIN_INVENTORY_COUNTS_VO1 rows for one inventory, filtered by location,
    ''' LPN code and SKU. Unlike TmtGetListInventoty_Count_VO3, it returns typed rows and no ByRef
    ''' row count.
    ''' </summary>
    Public Function TmtGetListInventoty_Count_VO1(INVC_INVENTORY_ID As Long, INVC_LOCATION As String, INVC_LPN_CODE As String, INVC_ITEM_SKU As String, Skip As Long, Take As Long, SortExpression As String) As List(Of VIN_INVENTORY_COUNTS_VO1) Implements IServiceMain.TmtGetListInventoty_Count_VO1
        Try
            Using ctx As New InventoryContext
                Dim dao As New TmtInventoriesDao(ctx)
                Dim list = dao.GetListInventoty_Count_VO1(INVC_INVENTORY_ID, INVC_LOCATION, INVC_LPN_CODE, INVC_ITEM_SKU, Skip, Take, SortExpression)
                Return list
            End Using
        Catch ex As Exception
            Throw ex
        End Try
    End Function

#Region "TMT_PrinT"
    ''' <summary>
    ''' Returns the TMT_PRINTERS row that TmtPrintersDao.GetByUser finds for a plant and user name.
    ''' This wrapper does not check the result for Nothing.
    ''' </summary>
    Public Function TmtPrintersGetByUser(PlantId As Long, UName As String) As TMT_PRINTERS Implements IServiceMain.TmtPrintersGetByUser
        Try
            Using ctx As New InventoryContext
                Dim dao As New TmtPrintersDao(ctx)
                Return dao.GetByUser(PlantId, UName)
            End Using
        Catch ex As Exception
            Throw
        End Try
    End Function
#End Region

#Region "GET LABELS"
    ''' <summary>
    ''' Returns the label strings for the LPN identified by LpnId within an owner and depot. LpnId
    ''' is a String here, while other LPN item methods use numeric ids.
    ''' </summary>
    Public Function GetInventoryLabels(OwnerId As Long, DepotId As Long, LpnId As String) As List(Of String) Implements IServiceMain.GetInventoryLabels
        Try
            Using ctx As InventoryContext = New InventoryContext
                Dim dao As TinLpnitemsDao = New TinLpnitemsDao(ctx)
                Return dao.GetInventoryLabels(OwnerId, DepotId, LpnId)
            End Using
        Catch ex As Exception
            Throw ex
        End Try
    End Function
#End Region


#Region "VIN_INVENTORIES_VO6"
    ''' <summary>
    ''' Cycle-counting variant of TmtInventoriesGetList. It has the same filters and paging but
    ''' calls GetListCycleCounting and returns VIN_CYCLE_COUNTING_VO1 rows.
    ''' </summary>
    Public Function TmtInventoriesCycleCountingGetList(InvtName As String, InvtOwnerId As Long, InvtDepotId As Long, InvtCounts As Long, InvtDateStart As Date, InvtDateEnd As Date, InvtNotes As String, InvtState As String, Skip As Long, Take As Long, SortExpression As String) As List(Of VIN_CYCLE_COUNTING_VO1) Implements IServiceMain.TmtInventoriesCycleCountingGetList
        Try
            Using ctx As New InventoryContext
                Dim dao As New TmtInventoriesDao(ctx)
                Dim list = dao.GetListCycleCounting(InvtName, InvtOwnerId, InvtDepotId, InvtCounts, InvtDateStart, InvtDateEnd, InvtNotes, InvtState, Skip, Take, SortExpression)
                Return list
            End Using
        Catch ex As Exception
            Throw ex
        End Try
    End Function
    ''' <summary>
    ''' Count companion of TmtInventoriesCycleCountingGetList, with the same eight filters in the
    ''' same order. It returns the Integer from GetListCycleCountingCount, stored in a local named
    ''' list.
    ''' </summary>
    Public Function TmtInventoriesCycleCountingGetListCount(InvtName As String, InvtOwnerId As Long, InvtDepotId As Long, InvtCounts As Long, InvtDateStart As Date, InvtDateEnd As Date, InvtNotes As String, InvtState As String) As Integer Implements IServiceMain.TmtInventoriesCycleCountingGetListCount
        Try
            Using ctx As New InventoryContext
                Dim dao As New TmtInventoriesDao(ctx)
                Dim list = dao.GetListCycleCountingCount(InvtName, InvtOwnerId, InvtDepotId, InvtCounts, InvtDateStart, InvtDateEnd, InvtNotes, InvtState)
                Return list
            End Using
        Catch ex As Exception
            Throw ex
        End Try
    End Function

    ''' <summary>
    ''' Returns all task states as TMT_TASK_STATES entities, read through TmtInventoriesDao without
    ''' any filter.
    ''' </summary>
    Public Function GetListTaskStates() As List(Of TMT_TASK_STATES) Implements IServiceMain.GetListTaskStates
        Try
            Using ctx As New InventoryContext
                Dim dao As New TmtInventoriesDao(ctx)
                Dim list = dao.GetListTaskStates()
                Return list
            End Using
        Catch ex As Exception
            Throw ex
        End Try
    End Function

    ''' <summary>
    ''' Returns the cycle-counting types as VIN_CYCLE_COUNTING_TYPES_VO1 rows, also through
    ''' TmtInventoriesDao.
    ''' </summary>
    Public Function GetListCountingTypes() As List(Of VIN_CYCLE_COUNTING_TYPES_VO1) Implements IServiceMain.GetListCountingTypes
        Try
            Using ctx As New InventoryContext
                Dim dao As New TmtInventoriesDao(ctx)
                Dim list = dao.GetListCountingTypes()
                Return list
            End Using
        Catch ex As Exception
            Throw ex
        End Try
    End Function
#End Region

    ''' <summary>
    ''' Asks Util.SP_SEQUENCE_NEXTVAL for the next value of the named sequence, advanced by
    ''' P_INCREMENT. The context is passed as an argument, so Util works on this method's context
    ''' and must finish before the Using block disposes it.
    ''' </summary>
    Public Function SP_SEQUENCE_NEXTVAL(p_SEQUENCE_NAME As String, P_INCREMENT As Decimal) As Decimal Implements IServiceMain.SP_SEQUENCE_NEXTVAL
        Try
            Using ctx As New InventoryContext
                Return Util.SP_SEQUENCE_NEXTVAL(p_SEQUENCE_NAME, P_INCREMENT, ctx)
            End Using
        Catch ex As Exception
            Throw
        End Try
    End Function

    ''' <summary>
    ''' Private interface implementation that returns the resource names linked to a user name, as a
    ''' list of strings from TmtResourcesDao.GetListByUser.
    ''' </summary>
    Private Function TscResourcesByUserList(UName As String) As List(Of String) Implements IServiceMain.TscResourcesByUserList
        Try
            Using ctx As New InventoryContext
                Dim dao As New TmtResourcesDao(ctx)
                Return dao.GetListByUser(UName)
            End Using
        Catch ex As Exception
            Throw ex
        End Try
    End Function


#Region "VIN_LPN_BOOKINGS"

    ''' <summary>
    ''' Returns one page of LPN bookings with many text filters plus Qty and a DateStart to DateEnd
    ''' range. Order is a reserved word in VB, so it is written [Order] both in the signature and in
    ''' the DAO call.
    ''' </summary>
    Public Function VinLpnBookingsGetList(OwnerId As Long, DepotId As Long, MaiSku As String, MaiDescription As String, LpnCode As String, [Order] As String, Order2 As String, PurchaseOrder As String, Invoice As String, TrackingNumber As String, Qty As Long, UomDescription As String, Lot As String, ExpiryDate As String, RulName As String, State As String, DateStart As Date, DateEnd As Date, Skip As Long, Take As Long, SortExpression As String) As List(Of VIN_LPN_BOOKINGS_VO5) Implements IServiceMain.VinLpnBookingsGetList
        Try
            Using ctx As New InventoryContext
                Dim dao As New VinLpnBookingsDao(ctx)
                Dim list = dao.GetList(OwnerId, DepotId, MaiSku, MaiDescription, LpnCode, [Order], Order2, PurchaseOrder, Invoice, TrackingNumber, Qty, UomDescription, Lot, ExpiryDate, RulName, State, DateStart, DateEnd, Skip, Take, SortExpression)
                Return list
            End Using
        Catch ex As Exception
            Throw
        End Try
    End Function

    ''' <summary>
    ''' Count companion of VinLpnBookingsGetList. It takes the same eighteen filters in the same
    ''' order without paging; keep the two signatures in step when adding a filter.
    ''' </summary>
    Public Function VinLpnBookingsGetListCount(OwnerId As Long, DepotId As Long, MaiSku As String, MaiDescription As String, LpnCode As String, [Order] As String, Order2 As String, PurchaseOrder As String, Invoice As String, TrackingNumber As String, Qty As Long, UomDescription As String, Lot As String, ExpiryDate As String, RulName As String, State As String, DateStart As Date, DateEnd As Date) As Integer Implements IServiceMain.VinLpnBookingsGetListCount
        Try
            Using ctx As New InventoryContext
                Dim dao As New VinLpnBookingsDao(ctx)
                Return dao.GetListCount(OwnerId, DepotId, MaiSku, MaiDescription, LpnCode, [Order], Order2, PurchaseOrder, Invoice, TrackingNumber, Qty, UomDescription, Lot, ExpiryDate, RulName, State, DateStart, DateEnd)
            End Using
        Catch ex As Exception
            Throw
        End Try
    End Function

#End Region


#Region "VIN_LPN_MATERIAL_TRANSACTION"
    ''' <summary>
    ''' Returns one page of LPN material transactions. Fifteen Boolean movement-type flags are all
    ''' optional and default to False, so a caller that names none passes every flag as False. Skip
    ''' and Take default to 0 and SortExpression to Nothing. How the DAO reads all-False flags or
    ''' Take 0 is up to the DAO.
    ''' </summary>
    Public Function VinLpnMaterialTransactionGetList(OwnerId As Long, DepotId As Long, LpnCode As String, Sku As String, Reason As String, StartDate As Date?, EndDate As Date?, Document As String, Optional Inbound As Boolean = False, Optional InitialBalance As Boolean = False, Optional InputSettings As Boolean = False, Optional MoveOrder As Boolean = False, Optional Outbound As Boolean = False, Optional OutputSettings As Boolean = False, Optional PricingInbound As Boolean = False, Optional PricingOutbound As Boolean = False, Optional Putway As Boolean = False, Optional Relocate As Boolean = False, Optional Replenish As Boolean = False, Optional TransferInput As Boolean = False, Optional TransferOutput As Boolean = False, Optional Transit As Boolean = False, Optional Unsuscribe As Boolean = False, Optional Skip As Long = 0, Optional Take As Long = 0, Optional SortExpression As String = Nothing) As List(Of VIN_LPN_MATERIAL_TRANSACT_VO2) Implements IServiceMain.VinLpnMaterialTransactionGetList
        Try
            Using ctx As New InventoryContext
                Dim dao As New VinLpnMaterialTransactionDao(ctx)
                Dim list = dao.GetList(OwnerId, DepotId, LpnCode, Sku, Reason, StartDate, EndDate, Document, Inbound, InitialBalance, InputSettings, MoveOrder, Outbound, OutputSettings, PricingInbound, PricingOutbound, Putway, Relocate, Replenish, TransferInput, TransferOutput, Transit, Unsuscribe, Skip, Take, SortExpression)
                Return list
            End Using
        Catch ex As Exception
            Throw
        End Try
    End Function
    ''' <summary>
    ''' Count companion of VinLpnMaterialTransactionGetList with the same optional flags and
    ''' defaults. A caller has to set the same flags on both calls for the total to describe the
    ''' shown rows.
    ''' </summary>
    Public Function VinLpnMaterialTransactionGetListCount(OwnerId As Long, DepotId As Long, LpnCode As String, Sku As String, Reason As String, StartDate As Date?, EndDate As Date?, Document As String, Optional Inbound As Boolean = False, Optional InitialBalance As Boolean = False, Optional InputSettings As Boolean = False, Optional MoveOrder As Boolean = False, Optional Outbound As Boolean = False, Optional OutputSettings As Boolean = False, Optional PricingInbound As Boolean = False, Optional PricingOutbound As Boolean = False, Optional Putway As Boolean = False, Optional Relocate As Boolean = False, Optional Replenish As Boolean = False, Optional TransferInput As Boolean = False, Optional TransferOutput As Boolean = False, Optional Transit As Boolean = False, Optional Unsuscribe As Boolean = False) As Integer Implements IServiceMain.VinLpnMaterialTransactionGetListCount
        Try
            Using ctx As New InventoryContext
                Dim dao As New VinLpnMaterialTransactionDao(ctx)
                Return dao.GetListCount(OwnerId, DepotId, LpnCode, Sku, Reason, StartDate, EndDate, Document, Inbound, InitialBalance, InputSettings, MoveOrder, Outbound, OutputSettings, PricingInbound, PricingOutbound, Putway, Relocate, Replenish, TransferInput, TransferOutput, Transit, Unsuscribe)
            End Using
        Catch ex As Exception
            Throw
        End Try
    End Function
#End Region


#Region "EXECUTE_IMPORT INTERFACE"

    ''' <summary>
    ''' Runs the LPN transfer import for the load identified by Uid. InsertedRows and ReadRows are
    ''' ByRef and handed on by reference, so the counts the DAO sets come back to the caller's
    ''' variables.
    ''' </summary>
    Public Sub InterfaceExecuteImportLpnTransfer(Uid As Decimal, UName As String, ByRef InsertedRows As Integer, ByRef ReadRows As Integer) Implements IServiceMain.InterfaceExecuteImportLpnTransfer
        Try
            Using ctx As New InventoryContext
                Dim dao As New InterfaceLpnItemsDao(ctx)
                dao.ExecuteImportLpnTransfer(Uid, UName, InsertedRows, ReadRows)
            End Using
        Catch ex As Exception
            Throw
        End Try
    End Sub

    ''' <summary>
    ''' Returns the loader log rows for the import identified by Uid and user name, as
    ''' VMT_LOADER_LOG_VO1 rows.
    ''' </summary>
    Public Function InterfaceGetLogImportLpnTransfer(Uid As Decimal, UName As String) As List(Of VMT_LOADER_LOG_VO1) Implements IServiceMain.InterfaceGetLogImportLpnTransfer
        Try
            Using ctx As New InventoryContext
                Dim dao As New InterfaceLpnItemsDao(ctx)
                Return dao.GetLogImportLpnTransfer(Uid, UName)
            End Using
        Catch ex As Exception
            Throw
        End Try
    End Function
    ''' <summary>
    ''' Runs the LPN relocate import for Uid. Like the transfer import, it returns the inserted and
    ''' read row counts through its two ByRef arguments.
    ''' </summary>
    Public Sub InterfaceExecuteImportLpnRelocate(Uid As Decimal, UName As String, ByRef InsertedRows As Integer, ByRef ReadRows As Integer) Implements IServiceMain.InterfaceExecuteImportLpnRelocate
        Try
            Using ctx As New InventoryContext
                Dim dao As New InterfaceLpnItemsDao(ctx)
                dao.ExecuteImportLpnRelocate(Uid, UName, InsertedRows, ReadRows)
            End Using
        Catch ex As Exception
            Throw
        End Try
    End Sub

#End Region


#Region "INTERFACE_ITEMS"

    ''' <summary>
    ''' Returns the Long from InterfaceLpnItemsDao.GetUID, read in its own context. The import
    ''' methods take their Uid as a Decimal, to which a Long converts without loss.
    ''' </summary>
    Public Function TmtInterfaceItemsGetSecuence() As Long Implements IServiceMain.TmtInterfaceItemsGetSecuence
        Try
            Using ctx As New InventoryContext
                Dim dao As New InterfaceLpnItemsDao(ctx)
                Return dao.GetUID
            End Using

        Catch ex As Exception
            Throw
        End Try
    End Function

#End Region


#Region "TIN_TRACKING_LPN"
    ''' <summary>
    ''' Runs the LPN tracking search and returns its DataTable. The date range arrives as two
    ''' strings. p_count_rows is ByRef, so a total the DAO writes into it is visible to the caller
    ''' after the call. The paging arguments come last, after the sort expression.
    ''' </summary>
    Public Function TinTrackingLpnGetQueryString(p_owner_id As Long, p_depot_id As Long, p_mai_sku As String, p_mai_description As String, p_lpn_code As String, p_trl_date_tracking_start As String, p_trl_date_tracking_end As String, p_lpi_lot As String, p_lpi_serial As String, p_trl_reason As String, p_trl_document As String, p_trl_notes As String, p_task_id As Long, p_provider As String, p_customer As String, p_store As String, ByRef p_count_rows As Long, p_sort_expression As String, p_skip As Long, p_take As Long) As DataTable Implements IServiceMain.TinTrackingLpnGetQueryString
        Try
            Using ctx As New InventoryContext
                Dim dao As New TinTrackingLpnsDao(ctx)
                Return dao.GetQueryString(p_owner_id, p_depot_id, p_mai_sku, p_mai_description, p_lpn_code, p_trl_date_tracking_start, p_trl_date_tracking_end, p_lpi_lot, p_lpi_serial, p_trl_reason, p_trl_document, p_trl_notes, p_task_id, p_provider, p_customer, p_store, p_count_rows, p_sort_expression, p_skip, p_take)
            End Using
        Catch ex As Exception
            Throw
        End Try
    End Function
#End Region

    ''' <summary>
    ''' Runs the LPN settings import for Uid into the settings document p_LpnSettingId, returning
    ''' the inserted and read counts through the ByRef arguments.
    ''' </summary>
    Public Sub InterfaceExecuteImportLpnSettings(Uid As Decimal, p_LpnSettingId As Decimal, UName As String, ByRef InsertedRows As Integer, ByRef ReadRows As Integer) Implements IServiceMain.InterfaceExecuteImportLpnSettings
        Try
            Using ctx As New InventoryContext
                Dim dao As New InterfaceLpnItemsDao(ctx)
                dao.ExecuteImportLpnSettings(Uid, p_LpnSettingId, UName, InsertedRows, ReadRows)
            End Using
        Catch ex As Exception
            Throw
        End Try
    End Sub

    ''' <summary>
    ''' Runs the replenish labels import through InterfaceReplenishLabelsDao, the only import here
    ''' that uses that DAO. Counts come back through the two ByRef arguments.
    ''' </summary>
    Public Sub InterfaceExecuteImportReplenishLabels(Uid As Decimal, UName As String, ByRef InsertedRows As Integer, ByRef ReadRows As Integer) Implements IServiceMain.InterfaceExecuteImportReplenishLabels
        Try
            Using ctx As New InventoryContext
                Dim dao As New InterfaceReplenishLabelsDao(ctx)
                dao.ExecuteImportReplenishLabels(Uid, UName, InsertedRows, ReadRows)
            End Using
        Catch ex As Exception
            Throw
        End Try
    End Sub


#Region "SURTIDO"
    ''' <summary>
    ''' Returns the results of one inventory as a DataTable from TmtInventoriesDao.GetResults.
    ''' p_count_rows is a ByRef Decimal the DAO can fill. p_take arrives as a String and goes on
    ''' unchanged.
    ''' </summary>
    Public Function TinInventoryResults(InventoryId As Long, ByRef p_count_rows As Decimal, p_sort_expression As String, p_skip As Long, p_take As String) As DataTable Implements IServiceMain.TinInventoryResults
        Try
            Using ctx As New InventoryContext
                Dim dao As New TmtInventoriesDao(ctx)
                Return dao.GetResults(InventoryId, p_count_rows, p_sort_expression, p_skip, p_take)
            End Using
        Catch ex As Exception
            Throw ex
        End Try
    End Function
#End Region

#Region "TMT_QUALITY_STATES"
    ''' <summary>
    ''' Returns quality states of one owner and depot through TmtQualityStateDao.GetListCmb, as the
    ''' same row type VmtQualityStateCmbList returns.
    ''' </summary>
    Public Function TmtGetListCmbQualityState(OwnerId As Long, DepotId As Long) As List(Of VMT_QUALITY_STATES_VO1) Implements IServiceMain.TmtGetListCmbQualityState
        Try
            Using ctx As New InventoryContext
                Dim dao As New TmtQualityStateDao(ctx)
                Dim list = dao.GetListCmb(OwnerId, DepotId)
                Return list
            End Using
        Catch ex As Exception
            Throw
        End Try
    End Function

#End Region


#Region "SURTIDO AUTOMATICO"
    ''' <summary>
    ''' Runs the replenish forecast for an owner and depot as user p_username. It returns one page
    ''' of the forecast as a DataTable, with the total written into the ByRef p_count_rows.
    ''' </summary>
    Public Function sp_replenish_process_forecast(p_owner_id As Long, p_depot_id As Long, p_username As String, Skip As Long, Take As Long, SortExpression As String, ByRef p_count_rows As Decimal) As DataTable Implements IServiceMain.sp_replenish_process_forecast
        Try
            Using ctx As New InventoryContext
                Dim dao As New TmtInventoriesDao(ctx)
                Return dao.sp_replenish_process_forecast(p_owner_id, p_depot_id, p_username, Skip, Take, SortExpression, p_count_rows)
            End Using
        Catch ex As Exception
            Throw ex
        End Try
    End Function


    ''' <summary>
    ''' Creates replenish jobs from the forecast ids packed into the String p_rpf_ids. No user name
    ''' is passed to the DAO on this path.
    ''' </summary>
    Public Sub sp_create_replenish_jobs2(p_rpf_ids As String) Implements IServiceMain.sp_create_replenish_jobs2
        Try
            Using ctx As New InventoryContext
                Dim dao As New TmtInventoriesDao(ctx)
                dao.sp_create_replenish_jobs2(p_rpf_ids)
            End Using
        Catch ex As Exception
            Throw ex
        End Try
    End Sub

#End Region


    ''' <summary>
    ''' Changes task assignment for one user in one call to TmtTasksDao.SpUserTaskChange.
    ''' p_EnabledTasks is a String handed over unchanged, together with the task id and type, owner,
    ''' depot and acting user.
    ''' </summary>
    Public Sub SpUserTaskChange(p_OwnerId As Long, p_DepotId As Long, p_TaskId As Long, p_TaskType As String, p_EnabledTasks As String, p_UserId As Long, p_UName As String) Implements IServiceMain.SpUserTaskChange
        Try
            Using ctx As New InventoryContext
                Dim dao As New TmtTasksDao(ctx)
                dao.SpUserTaskChange(p_OwnerId, p_DepotId, p_TaskId, p_TaskType, p_EnabledTasks, p_UserId, p_UName)
            End Using
        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    ''' <summary>
    ''' Returns one TMT_OWNERS entity by id through TmtOwnersDao.GetById. The context is disposed on
    ''' return, so the entity is no longer attached to any context.
    ''' </summary>
    Public Function TmtOwnersGetById(OwnerId As Long) As TMT_OWNERS Implements IServiceMain.TmtOwnersGetById
        Try
            Using ctx As New InventoryContext
                Dim dao As New TmtOwnersDao(ctx)
                Return dao.GetById(OwnerId)
            End Using
        Catch ex As Exception
            Throw
        End Try
    End Function

#Region "PRIORITY"
    ''' <summary>
    ''' Checks whether a task's priority may be set to Value and returns the DAO's Boolean. Like the
    ''' other check methods, it is not called by SpTasksPriorityChange.
    ''' </summary>
    Public Function SpTasksPriorityChangeVld(TaskId As Long, Value As Long) As Boolean Implements IServiceMain.SpTasksPriorityChangeVld
        Try
            Using ctx As InventoryContext = New InventoryContext
                Dim dao As TmtTasksDao = New TmtTasksDao(ctx)
                Return dao.SpTasksPriorityChangeVld(TaskId, Value)
            End Using
        Catch ex As Exception
            Throw ex
        End Try
    End Function
    ''' <summary>
    ''' Sets one task's priority to Value through TmtTasksDao.SpTasksPriorityChange, with User as
    ''' the acting name.
    ''' </summary>
    Public Sub SpTasksPriorityChange(TaskId As Long, Value As Long, User As String) Implements IServiceMain.SpTasksPriorityChange
        Try
            Using ctx As InventoryContext = New InventoryContext
                Dim dao As TmtTasksDao = New TmtTasksDao(ctx)
                dao.SpTasksPriorityChange(TaskId, Value, User)
            End Using
        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    ''' <summary>
    ''' Sets the same priority Value on every task whose id is packed in the TaskIds String, in one
    ''' DAO call and without per-task checks here.
    ''' </summary>
    Public Sub SpTasksPriorityChange_All(TaskIds As String, Value As Long, User As String) Implements IServiceMain.SpTasksPriorityChange_All
        Try
            Using ctx As InventoryContext = New InventoryContext
                Dim dao As TmtTasksDao = New TmtTasksDao(ctx)
                dao.SpTasksPriorityChange_All(TaskIds, Value, User)
            End Using
        Catch ex As Exception
            Throw ex
        End Try
    End Sub
#End Region

    ''' <summary>
    ''' Private interface implementation that returns one TMT_DEPOTS entity by id. It uses the
    ''' TmtDepotsDao type that QueryHashTables also uses, but with its own context.
    ''' </summary>
    Private Function TmtDepotById(DepotId As Long) As TMT_DEPOTS Implements IServiceMain.TmtDepotById
        Try
            Using ctx As New InventoryContext
                Dim dao As New TmtDepotsDao(ctx)
                Return dao.GetById(DepotId)
            End Using
        Catch ex As Exception
            Throw
        End Try
    End Function


#Region "PRESENTATION"

    ''' <summary>
    ''' Returns task-type rows for the presentation screens, by owner and depot. The optional User,
    ''' LogType and TaskTypes default to Nothing and AllTypes to False, and all are handed to
    ''' TobProcessOrdersDao.GetTaskType unchanged.
    ''' </summary>
    Public Function TobProcessOrdersGetTaskType(OwnerId As Long, DepotId As Long, SortExpression As String, Optional User As String = Nothing, Optional LogType As String = Nothing, Optional AllTypes As Boolean = False, Optional TaskTypes As String = Nothing) As List(Of VRP_TMCONNECTED_USERS_VO2) Implements IServiceMain.TobProcessOrdersGetTaskType
        Try
            Using ctx As New InventoryContext
                Dim dao As New TobProcessOrdersDao(ctx)
                Dim list = dao.GetTaskType(OwnerId, DepotId, SortExpression, User, LogType, AllTypes, TaskTypes)
                Return list

            End Using
        Catch ex As Exception
            Throw
        End Try
    End Function

#Region "VRP_CONNECTED_USERS_VO2"
    ''' <summary>
    ''' Returns every connected user for an owner and depot as VRP_CONNECTED_USERS_VO2 rows. The
    ''' optional User and LogType default to Nothing when the caller leaves them out.
    ''' </summary>
    Public Function VrpConnectedUsersVo2GetAllUsers(OwnerId As Long, DepotId As Long, SortExpression As String, Optional User As String = Nothing, Optional LogType As String = Nothing) As List(Of VRP_CONNECTED_USERS_VO2) Implements IServiceMain.VrpConnectedUsersVo2GetAllUsers
        Try
            Using ctx As New InventoryContext
                Dim dao As New VrpConnectedUsersVo2Dao(ctx)
                Dim list = dao.GetAllUsers(OwnerId, DepotId, SortExpression, User, LogType)
                Return list
            End Using
        Catch ex As Exception
            Throw
        End Try
    End Function

#End Region


#Region "VRP_TMCONNECTED_USERS_VO3"

    ''' <summary>
    ''' Returns the terminal-only connected users as VRP_TMCONNECTED_USERS_VO3 rows, with the same
    ''' optional User and LogType as VrpConnectedUsersVo2GetAllUsers.
    ''' </summary>
    Public Function VrpTmConnectedUsersVo3GetOnlyTerminal(OwnerId As Long, DepotId As Long, SortExpression As String, Optional User As String = Nothing, Optional LogType As String = Nothing) As List(Of VRP_TMCONNECTED_USERS_VO3) Implements IServiceMain.VrpTmConnectedUsersVo3GetOnlyTerminal
        Try
            Using ctx As New InventoryContext
                Dim dao As New VrpTmConnectedUsersVo3Dao(ctx)
                Dim list = dao.GetOnlyTerminal(OwnerId, DepotId, SortExpression, User, LogType)
                Return list
            End Using
        Catch ex As Exception
            Throw
        End Try
    End Function

#End Region

#End Region

    ''' <summary>
    ''' Creates inventory tasks for one inventory from the location list packed in p_locations, with
    ''' p_count and p_user passed on. The call goes through TmtTasksDao, whereas CreateTasks uses
    ''' TmtInventoriesDao.
    ''' </summary>
    Public Sub sp_invt_tasks_create2(p_inventory_id As Long, p_locations As String, p_count As Long, p_user As String) Implements IServiceMain.sp_invt_tasks_create2
        Try
            Using ctx As New InventoryContext
                Dim dao As New TmtTasksDao(ctx)
                dao.sp_invt_tasks_create2(p_inventory_id, p_locations, p_count, p_user)
            End Using
        Catch ex As Exception
            Throw ex
        End Try
    End Sub


#Region "VIN_INVENTORY_TASKLINES_VO4"
    ''' <summary>
    ''' Returns the task lines of one inventory task as VIN_INVENTORY_TASKLINES_VO4 rows, without
    ''' paging.
    ''' </summary>
    Public Function VinInventoriesTaskLinesGetList(InvcTaskId As Long) As List(Of VIN_INVENTORY_TASKLINES_VO4) Implements IServiceMain.VinInventoriesTaskLinesGetList
        Try
            Using ctx As New InventoryContext
                Dim dao As New VinInventoriesTaskLinesDao(ctx)
                Dim list = dao.GetList(InvcTaskId)
                Return list
            End Using

        Catch ex As Exception
            Throw
        End Try
    End Function
#End Region
#Region "VIN_INVENTORY_TASKLINES_VO5"
    ''' <summary>
    ''' Same lookup as VinInventoriesTaskLinesGetList, but through GetList_vo5, returning
    ''' VIN_INVENTORY_TASKLINES_VO5 rows for the same task id.
    ''' </summary>
    Public Function VinInventoriesTaskLinesGetList_vo5(InvcTaskId As Long) As List(Of VIN_INVENTORY_TASKLINES_VO5) Implements IServiceMain.VinInventoriesTaskLinesGetList_vo5
        Try
            Using ctx As New InventoryContext
                Dim dao As New VinInventoriesTaskLinesDao(ctx)
                Dim list = dao.GetList_vo5(InvcTaskId)
                Return list
            End Using

        Catch ex As Exception
            Throw
        End Try
    End Function
#End Region


    ''' <summary>
    ''' Runs the item pricing import for Uid through InterfaceLpnItemsDao. The target document id
    ''' comes in an argument named p_LpnSettingId, and the counts return through the ByRef
    ''' arguments.
    ''' </summary>
    Public Sub InterfaceExecuteImportItemPricing(Uid As Decimal, p_LpnSettingId As Decimal, UName As String, ByRef InsertedRows As Integer, ByRef ReadRows As Integer) Implements IServiceMain.InterfaceExecuteImportItemPricing
        Try
            Using ctx As New InventoryContext
                Dim dao As New InterfaceLpnItemsDao(ctx)
                dao.ExecuteImportItemPricing(Uid, p_LpnSettingId, UName, InsertedRows, ReadRows)
            End Using
        Catch ex As Exception
            Throw
        End Try
    End Sub


#Region "QUALITY STATES"
    ''' <summary>
    ''' Returns one page of LPN items for the quality-state screen, filtered by owner, depot, SKU,
    ''' description, LPN code and serial.
    ''' </summary>
    Public Function QualityStatesGetList(LPN_OWNER_ID As Long, LPN_DEPOT_ID As Long, MAI_SKU As String, MAI_DESCRIPTION As String, LPN_CODE As String, LPI_SERIAL As String, Skip As Long, Take As Long, SortExpression As String) As List(Of VIN_LPNITEMS_VO7) Implements IServiceMain.QualityStatesGetList
        Try
            Using ctx As New InventoryContext
                Dim dao As New VinLpnItemsDao(ctx)
                Dim list = dao.QualityStatesGetList(LPN_OWNER_ID, LPN_DEPOT_ID, MAI_SKU, MAI_DESCRIPTION, LPN_CODE, LPI_SERIAL, Skip, Take, SortExpression)
                Return list
            End Using
        Catch ex As Exception
            Throw
        End Try
    End Function

    ''' <summary>
    ''' Count companion of QualityStatesGetList, with the same six filters in the same order and no
    ''' paging.
    ''' </summary>
    Public Function QualityStatesGetListCount(LPN_OWNER_ID As Long, LPN_DEPOT_ID As Long, MAI_SKU As String, MAI_DESCRIPTION As String, LPN_CODE As String, LPI_SERIAL As String) As Integer Implements IServiceMain.QualityStatesGetListCount
        Try
            Using ctx As New InventoryContext
                Dim dao As New VinLpnItemsDao(ctx)
                Return dao.QualityStatesGetListCount(LPN_OWNER_ID, LPN_DEPOT_ID, MAI_SKU, MAI_DESCRIPTION, LPN_CODE, LPI_SERIAL)
            End Using
        Catch ex As Exception
            Throw
        End Try
    End Function
#End Region

    ''' <summary>
    ''' Private interface implementation that returns one page of items by filter. Optional numeric
    ''' filters default to 0 and text filters to Nothing, and all go to TmtItemsDao.GetByFilter as
    ''' given.
    ''' </summary>
    Private Function TmtItemsGetFilter(OwnerId As Long, Skip As Long, Take As Long, Optional Sku As String = Nothing, Optional Description As String = Nothing, Optional ItemTypeId As Long = 0, Optional ItemCategories As Long = 0, Optional Ean13 As String = Nothing, Optional Price As Decimal = 0, Optional Sku2 As String = Nothing) As List(Of VMT_ITEMS_VO1) Implements IServiceMain.TmtItemsGetFilter
        Try
            Using ctx As New InventoryContext
                Dim dao As New TmtItemsDao(ctx)

                Dim list = dao.GetByFilter(OwnerId, Skip, Take, Sku, Description, ItemTypeId, ItemCategories, Ean13, Price, Sku2)
                Return list
            End Using
        Catch ex As Exception
            Throw
        End Try
    End Function

    ''' <summary>
    ''' Private count counterpart of TmtItemsGetFilter. It takes an extra Deleted argument,
    ''' forwarded with the other filters to GetCountByFilter. The result is a Long, where most other
    ''' counts in this class are Integer.
    ''' </summary>
    Private Function TmtItemsGetCountByFilter(OwnerId As Long, Optional Sku As String = Nothing, Optional Description As String = Nothing, Optional ItemTypeId As Long = 0, Optional ItemCategories As Long = 0, Optional Ean13 As String = Nothing, Optional Price As Decimal = 0, Optional Deleted As String = Nothing, Optional Sku2 As String = Nothing) As Long Implements IServiceMain.TmtItemsGetCountByFilter
        Try
            Using ctx As New InventoryContext
                Dim dao As New TmtItemsDao(ctx)
                Dim i = dao.GetCountByFilter(OwnerId, Sku, Description, ItemTypeId, ItemCategories, Ean13, Price, Deleted, Sku2)
                Return i
            End Using
        Catch ex As Exception
            Throw
        End Try
    End Function

    ''' <summary>
    ''' Private interface implementation that returns the item types of one owner through
    ''' TmtItemTypesDao.GetCList.
    ''' </summary>
    Private Function TmtItemTypesGetCList(OwnerId As Long) As List(Of TMT_ITEM_TYPES) Implements IServiceMain.TmtItemTypesGetCList
        Try
            Using ctx As New InventoryContext
                Dim dao As New TmtItemTypesDao(ctx)
                Return dao.GetCList(OwnerId)
            End Using
        Catch ex As Exception
            Throw ex
        End Try
    End Function

    ''' <summary>
    ''' Private interface implementation that returns the item categories of one owner. DepotId is
    ''' nullable, so Nothing can be passed to the DAO.
    ''' </summary>
    Private Function TmtItemCategoriesGetCList(OwnerId As Long, DepotId As Long?) As List(Of TMT_ITEM_CATEGORIES) Implements IServiceMain.TmtItemCategoriesGetCList
        Try
            Using ctx As New InventoryContext
                Dim dao As New TmtItemCategoriesDao(ctx)
                Return dao.GetCList(OwnerId, DepotId)
            End Using
        Catch ex As Exception
            Throw ex
        End Try
    End Function


#Region "VMT_ITEM_CATEGORIES_VO1"
    ''' <summary>
    ''' Returns item categories as VMT_ITEM_CATEGORIES_VO1 view rows for one owner and depot. Here
    ''' DepotId is a plain Long, so the depot cannot be left out.
    ''' </summary>
    Public Function TmtGetListItemCategories(OwnerId As Long, DepotId As Long) As List(Of VMT_ITEM_CATEGORIES_VO1) Implements IServiceMain.TmtGetListItemCategories
        Try
            Using ctx As New InventoryContext
                Dim dao As New TmtItemCategoriesDao(ctx)
                Dim list = dao.GetListItemCategories(OwnerId, DepotId)
                Return list
            End Using
        Catch ex As Exception
            Throw
        End Try
    End Function

#End Region

    ''' <summary>
    ''' Returns every unit of measure as TIN_UOMS entities through TinUomsDao.GetCList, with no
    ''' filter argument.
    ''' </summary>
    Public Function TinUomsGetCList() As List(Of TIN_UOMS) Implements IServiceMain.TinUomsGetCList
        Try
            Using ctx As New InventoryContext
                Dim dao As New TinUomsDao(ctx)
                Return dao.GetCList()

            End Using
        Catch ex As Exception
            Throw ex
        End Try
    End Function

End Class
