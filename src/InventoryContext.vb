Imports System.Data.Entity
Imports System.Data.Entity.Infrastructure
Imports System.Data.Entity.Core.Objects

''' <summary>
''' Context over the inventory schema. Tables and views are exposed as DbSet properties, and stored
''' procedures as function imports run through ObjectContext.ExecuteFunction. The wrapper methods
''' check nothing except whether each argument is null. Every value reaches its procedure exactly as
''' the caller passed it.
''' </summary>
Public Class InventoryContext
    Inherits DbContext

    ''' <summary>
    ''' The "name=" form makes Entity Framework look only in the application config for a connection
    ''' string called InventoryContext. If that entry is missing, construction fails instead of
    ''' falling back to a database created by convention.
    ''' </summary>
    Public Sub New()
        ' The base constructor receives a lookup key, not a connection string. The config entry it
        ' names has to be an Entity Framework connection string that carries model metadata,
        ' because OnModelCreating refuses to build a model itself. A plain provider string would
        ' send model building into that method. No database connection is opened here. The
        ' connection is opened only when a DbSet query or one of the wrappers below first needs
        ' it.
        MyBase.New("name=InventoryContext")
    End Sub

    ''' <summary>
    ''' Throwing here stops Entity Framework from building a model by Code First conventions. The
    ''' mapping has to come from the model metadata named in the connection string. Adding Fluent
    ''' configuration in this method has no effect, because the method never completes.
    ''' </summary>
    Protected Overrides Sub OnModelCreating(ByVal modelBuilder As DbModelBuilder)
        ' When the named connection string carries model metadata, DbContext loads the mapping
        ' from that metadata and never calls this method. It runs only when the context would have
        ' to infer a model itself. The exception then surfaces on the first use of the context,
        ' such as the first DbSet enumeration or the first ObjectContext access inside a wrapper,
        ' not when the constructor returns.
        Throw New UnintentionalCodeFirstException()
    End Sub
    ''' <summary>
    ''' DbContext fills every public DbSet property with a setter when the context is constructed.
    ''' These properties therefore need both a getter and a setter, and each entity type has to
    ''' exist in the mapped model. Queries against any set run on the database, not in memory.
    ''' </summary>
    Public Property TMT_CITIES() As DbSet(Of TMT_CITIES)
    ''' <summary>
    ''' Reading a set property issues no query. SQL is sent only when the set or a query built on it
    ''' is enumerated, or when an operator such as ToList, First or Count runs. Entities added to or
    ''' removed from a set stay in the change tracker until SaveChanges is called on this same
    ''' context instance.
    ''' </summary>
    Public Property TMT_DEPOTS() As DbSet(Of TMT_DEPOTS)
    Public Property TMT_OWNERS() As DbSet(Of TMT_OWNERS)
    Public Property TMT_PLANTS() As DbSet(Of TMT_PLANTS)
    ''' <summary>
    ''' Sets whose names differ only by a numbered suffix, such as the VO1, VO2 and VO5 forms
    ''' further down, are separate entity types. An entity loaded through one of them is tracked
    ''' under its own type, and it is not returned by queries against the others.
    ''' </summary>
    Public Property VMT_ITEMLIST_VALUES_VO1() As DbSet(Of VMT_ITEMLIST_VALUES_VO1)
    Public Property VIN_LPNITEMS_FIELDS_VO1() As DbSet(Of VIN_LPNITEMS_FIELDS_VO1)
    Public Property TMT_TASKS() As DbSet(Of TMT_TASKS)
    Public Property VIN_REPLENISH_TASKS_VO1() As DbSet(Of VIN_REPLENISH_TASKS_VO1)
    Public Property TLY_PLATFORMS() As DbSet(Of TLY_PLATFORMS)
    Public Property TLY_TRAFFIC_AREAS() As DbSet(Of TLY_TRAFFIC_AREAS)
    Public Property TLY_PLATFORMS_AREAS() As DbSet(Of TLY_PLATFORMS_AREAS)
    Public Property TLY_SECTIONS() As DbSet(Of TLY_SECTIONS)
    Public Property TLY_LOCATION_TYPES() As DbSet(Of TLY_LOCATION_TYPES)
    Public Property TIN_INVENTORY_USERS() As DbSet(Of TIN_INVENTORY_USERS)
    Public Property VMT_CARRIER_TYPES_VO1() As DbSet(Of VMT_CARRIER_TYPES_VO1)
    Public Property VIN_INVENTORY_TASKS_VO1() As DbSet(Of VIN_INVENTORY_TASKS_VO1)
    Public Property VIN_INVENTORY_TASKUSERS_VO1() As DbSet(Of VIN_INVENTORY_TASKUSERS_VO1)
    Public Property VIN_INVENTORY_USERS_VO1() As DbSet(Of VIN_INVENTORY_USERS_VO1)
    ''' <summary>
    ''' VIN_INVENTORY_TASKLINES_VO2 through VO5 are four distinct element types. A LINQ query
    ''' written against one of these sets does not compile against another without changing the
    ''' element type it projects.
    ''' </summary>
    Public Property VIN_INVENTORY_TASKLINES_VO2() As DbSet(Of VIN_INVENTORY_TASKLINES_VO2)
    Public Property VIN_INVENTORY_TASKLINES_VO3() As DbSet(Of VIN_INVENTORY_TASKLINES_VO3)
    Public Property TMT_ITEM_PRICING_LINES() As DbSet(Of TMT_ITEM_PRICING_LINES)
    Public Property VMT_ITEM_PRICING_LINES_VO1() As DbSet(Of VMT_ITEM_PRICING_LINES_VO1)
    Public Property VMT_ITEM_PRICING_VO1() As DbSet(Of VMT_ITEM_PRICING_VO1)
    Public Property VIN_INVENTORY_COUNTS_VO1() As DbSet(Of VIN_INVENTORY_COUNTS_VO1)
    Public Property VIN_INVENTORY_TASKS_RC_VO1() As DbSet(Of VIN_INVENTORY_TASKS_RC_VO1)
    Public Property TIN_INVENTORY_SETTING_TYPES() As DbSet(Of TIN_INVENTORY_SETTING_TYPES)
    Public Property VIN_LPN_SETTINGS_VO1() As DbSet(Of VIN_LPN_SETTINGS_VO1)
    Public Property TMT_PRINTERS() As DbSet(Of TMT_PRINTERS)
    Public Property TMT_PRINTER_USERS() As DbSet(Of TMT_PRINTER_USERS)
    Public Property TSC_USERS() As DbSet(Of TSC_USERS)
    Public Property TIN_INVENTORY_KPIS() As DbSet(Of TIN_INVENTORY_KPIS)
    Public Property VIN_INVT_SETTINGLINES_SIM_VO1() As DbSet(Of VIN_INVT_SETTINGLINES_SIM_VO1)
    Public Property VIN_CYCLE_COUNTING_VO1() As DbSet(Of VIN_CYCLE_COUNTING_VO1)
    Public Property TMT_TASK_STATES() As DbSet(Of TMT_TASK_STATES)
    Public Property VIN_CYCLE_COUNTING_TYPES_VO1() As DbSet(Of VIN_CYCLE_COUNTING_TYPES_VO1)
    ''' <summary>
    ''' VIN_CYCLE_COUNTING_TASKS_VO2 and the VO1 set declared further down are two unrelated
    ''' properties. The declaration order of the sets has no effect on how the context maps or
    ''' queries them.
    ''' </summary>
    Public Property VIN_CYCLE_COUNTING_TASKS_VO2() As DbSet(Of VIN_CYCLE_COUNTING_TASKS_VO2)
    Public Property TSC_GROUP_MEMBERS() As DbSet(Of TSC_GROUP_MEMBERS)
    Public Property TSC_GROUP_RESOURCES() As DbSet(Of TSC_GROUP_RESOURCES)
    Public Property TSC_RESOURCES() As DbSet(Of TSC_RESOURCES)
    Public Property VIN_LPN_MATERIAL_TRANSACT_VO2() As DbSet(Of VIN_LPN_MATERIAL_TRANSACT_VO2)
    Public Property VIN_LPN_BOOKINGS_VO5() As DbSet(Of VIN_LPN_BOOKINGS_VO5)
    Public Property VMT_LOADER_LOG_VO1() As DbSet(Of VMT_LOADER_LOG_VO1)
    Public Property VIN_LPNITEMS_VO1() As DbSet(Of VIN_LPNITEMS_VO1)
    Public Property VLY_RACK_POSITIONS_VO1() As DbSet(Of VLY_RACK_POSITIONS_VO1)
    Public Property VIN_INVENTORY_TASKS_VO2() As DbSet(Of VIN_INVENTORY_TASKS_VO2)
    Public Property VRP_TMCONNECTED_USERS_VO1() As DbSet(Of VRP_TMCONNECTED_USERS_VO1)
    Public Property VRP_TMCONNECTED_USERS_VO2() As DbSet(Of VRP_TMCONNECTED_USERS_VO2)
    Public Property VRP_TMCONNECTED_USERS_VO3() As DbSet(Of VRP_TMCONNECTED_USERS_VO3)
    Public Property VRP_CONNECTED_USERS_VO2() As DbSet(Of VRP_CONNECTED_USERS_VO2)
    Public Property TLY_LANES() As DbSet(Of TLY_LANES)
    Public Property VSC_USERS_TASKS_VO1() As DbSet(Of VSC_USERS_TASKS_VO1)
    Public Property VIN_INVENTORY_TASKLINES_VO4() As DbSet(Of VIN_INVENTORY_TASKLINES_VO4)
    Public Property VIN_INVENTORY_TASKLINES_VO5() As DbSet(Of VIN_INVENTORY_TASKLINES_VO5)
    Public Property VIN_LPNS_VO7() As DbSet(Of VIN_LPNS_VO7)
    Public Property TMT_OWNER_DEPOTS() As DbSet(Of TMT_OWNER_DEPOTS)
    Public Property VIN_INVENTORY_LPNITEMS_VO1() As DbSet(Of VIN_INVENTORY_LPNITEMS_VO1)
    Public Property VIB_INBOUND_TASKS_VO1() As DbSet(Of VIB_INBOUND_TASKS_VO1)
    Public Property VIN_CYCLE_COUNTING_TASKS_VO1() As DbSet(Of VIN_CYCLE_COUNTING_TASKS_VO1)
    Public Property VIN_LPNITEMS_VO7() As DbSet(Of VIN_LPNITEMS_VO7)
    Public Property VMT_INVENTORY_TYPES_VO1() As DbSet(Of VMT_INVENTORY_TYPES_VO1)
    Public Property VIN_INVENTORIES_VO1() As DbSet(Of VIN_INVENTORIES_VO1)
    Public Property TIN_UOMS() As DbSet(Of TIN_UOMS)
    Public Property TMT_ITEM_TYPES() As DbSet(Of TMT_ITEM_TYPES)
    Public Property VIN_INVENTORY_RESULTKPI_VO1() As DbSet(Of VIN_INVENTORY_RESULTKPI_VO1)
    Public Property VMT_QUALITY_STATES_VO1() As DbSet(Of VMT_QUALITY_STATES_VO1)
    Public Property VMT_ITEMS_VO1() As DbSet(Of VMT_ITEMS_VO1)
    Public Property TIN_LPN_SETTINGSLINES() As DbSet(Of TIN_LPN_SETTINGSLINES)
    Public Property VIN_LPN_SETTINGSLINES_VO1() As DbSet(Of VIN_LPN_SETTINGSLINES_VO1)
    Public Property TMT_ITEM_CATEGORIES() As DbSet(Of TMT_ITEM_CATEGORIES)
    ''' <summary>
    ''' Whether SaveChanges can write through a given set is decided by the mapping in the model
    ''' metadata, not by this class. Every set here is declared the same way, with a public getter
    ''' and setter.
    ''' </summary>
    Public Property VMT_ITEM_CATEGORIES_VO1() As DbSet(Of VMT_ITEM_CATEGORIES_VO1)


    ''' <summary>
    ''' Edits one license-plate item by P_LPI_ID. Every field argument is always sent, so a Nothing
    ''' argument reaches the procedure as NULL rather than being left out. How the procedure treats
    ''' a NULL field is decided there. P_MSG is an output the caller creates and reads after the
    ''' call.
    ''' </summary>
    Public Overridable Function PK_INVT_MAIN_SP_TIN_LPNITEMS_UPDATE(P_LPI_ID As Nullable(Of Decimal), P_USERNAME As String, P_MSG As ObjectParameter, P_LPI_LOT As String, P_LPI_EXPIRY_DATE As Nullable(Of Date), P_LPI_CREATED_DATE As Nullable(Of Date), P_LPI_WEIGHT As Nullable(Of Decimal), P_LPI_SERIAL As String, P_LPI_QA_STATE_ID As Nullable(Of Decimal)) As Integer
        ' Each local holds the parameter for one input and is assigned on exactly one of the two
        ' branches below, so it is never Nothing when ExecuteFunction runs. All wrappers in this
        ' class are Overridable, so a derived class can replace any one of them while reusing the
        ' same DbContext setup.
        Dim P_LPI_IDParameter As ObjectParameter
        ' This null test repeats for every input of every wrapper below and is needed each time.
        ' The ObjectParameter constructor that takes a value rejects Nothing, so a missing
        ' argument cannot simply be passed through as a value.
        If P_LPI_ID.HasValue Then
            ' A Nullable(Of Decimal) that has a value is boxed as a plain Decimal, so this
            ' parameter's type is Decimal, the same type the Else branch declares. For P_LPI_ID =
            ' 42D, HasValue is True and the procedure receives 42. For Nothing it receives NULL.
            P_LPI_IDParameter = New ObjectParameter("P_LPI_ID", P_LPI_ID)
        Else
            ' The constructor that takes a type creates a parameter whose value is null, so the
            ' procedure receives a database NULL. Each such GetType must name the same type as the
            ' matching argument (Decimal, Integer, String or Date). Changing one without the other
            ' leaves the null and non-null cases sending different types.
            P_LPI_IDParameter = New ObjectParameter("P_LPI_ID", GetType(Decimal))
        End If

        ' Strings are tested with IsNot Nothing instead of HasValue because String is a reference
        ' type. An empty string passes this test and is sent as a zero-length value. Only Nothing
        ' turns into NULL.
        Dim P_USERNAMEParameter As ObjectParameter
        If P_USERNAME IsNot Nothing Then
            P_USERNAMEParameter = New ObjectParameter("P_USERNAME", P_USERNAME)
        Else
            P_USERNAMEParameter = New ObjectParameter("P_USERNAME", GetType(String))
        End If

        Dim P_LPI_LOTParameter As ObjectParameter
        If P_LPI_LOT IsNot Nothing Then
            P_LPI_LOTParameter = New ObjectParameter("P_LPI_LOT", P_LPI_LOT)
        Else
            P_LPI_LOTParameter = New ObjectParameter("P_LPI_LOT", GetType(String))
        End If

        Dim P_LPI_EXPIRY_DATEParameter As ObjectParameter
        If P_LPI_EXPIRY_DATE.HasValue Then
            ' A Date value is passed through with its time part, and nothing in this method
            ' truncates it to a day. Whatever the database column keeps is decided on the database
            ' side.
            P_LPI_EXPIRY_DATEParameter = New ObjectParameter("P_LPI_EXPIRY_DATE", P_LPI_EXPIRY_DATE)
        Else
            P_LPI_EXPIRY_DATEParameter = New ObjectParameter("P_LPI_EXPIRY_DATE", GetType(Date))
        End If

        Dim P_LPI_CREATED_DATEParameter As ObjectParameter
        If P_LPI_CREATED_DATE.HasValue Then
            ' The created date is an ordinary input here. A caller that passes a value sends that
            ' value, and a caller that passes Nothing sends NULL. This method never fills it from
            ' the clock.
            P_LPI_CREATED_DATEParameter = New ObjectParameter("P_LPI_CREATED_DATE", P_LPI_CREATED_DATE)
        Else
            P_LPI_CREATED_DATEParameter = New ObjectParameter("P_LPI_CREATED_DATE", GetType(Date))
        End If

        Dim P_LPI_WEIGHTParameter As ObjectParameter
        If P_LPI_WEIGHT.HasValue Then
            ' A weight of 0D is a value, not a missing one. HasValue is True, so 0 is sent. Only
            ' Nothing sends NULL, so a caller that wants to blank the weight must pass Nothing,
            ' not zero.
            P_LPI_WEIGHTParameter = New ObjectParameter("P_LPI_WEIGHT", P_LPI_WEIGHT)
        Else
            P_LPI_WEIGHTParameter = New ObjectParameter("P_LPI_WEIGHT", GetType(Decimal))
        End If

        Dim P_LPI_SERIALParameter As ObjectParameter
        If P_LPI_SERIAL IsNot Nothing Then
            P_LPI_SERIALParameter = New ObjectParameter("P_LPI_SERIAL", P_LPI_SERIAL)
        Else
            P_LPI_SERIALParameter = New ObjectParameter("P_LPI_SERIAL", GetType(String))
        End If

        Dim P_LPI_QA_STATE_IDParameter As ObjectParameter
        If P_LPI_QA_STATE_ID.HasValue Then
            ' The quality state travels as a Decimal id in this wrapper.
            ' PK_INVT_MAIN_SP_EDIT_QUALITY_STATE and its second form take the state separately, so
            ' this update and those wrappers are two independent paths to the same kind of change.
            P_LPI_QA_STATE_IDParameter = New ObjectParameter("P_LPI_QA_STATE_ID", P_LPI_QA_STATE_ID)
        Else
            P_LPI_QA_STATE_IDParameter = New ObjectParameter("P_LPI_QA_STATE_ID", GetType(Decimal))
        End If


        ' Parameters are matched to the function import by name, so each name string must equal
        ' the procedure's parameter name exactly. The Integer returned is the affected-row count
        ' the provider reports for the call, not a status set by the procedure. Anything the
        ' procedure reports is read from P_MSG after this returns.
        Return DirectCast(Me, IObjectContextAdapter).ObjectContext.ExecuteFunction("PK_INVT_MAIN_SP_TIN_LPNITEMS_UPDATE", P_LPI_IDParameter, P_USERNAMEParameter, P_MSG, P_LPI_LOTParameter, P_LPI_EXPIRY_DATEParameter, P_LPI_CREATED_DATEParameter, P_LPI_WEIGHTParameter, P_LPI_SERIALParameter, P_LPI_QA_STATE_IDParameter)
    End Function

    ''' <summary>
    ''' P_LPNITEM_ID is a String here, unlike PK_INVT_MAIN_SP_EDIT_QUALITY_STATE2, which takes an
    ''' Integer id. Callers cannot swap one wrapper for the other without converting the id.
    ''' </summary>
    Public Overridable Function PK_INVT_MAIN_SP_EDIT_QUALITY_STATE(P_LPNITEM_ID As String, P_NEW_QUALITY_STATE As Nullable(Of Decimal), P_USERNAME As String, P_MSG As ObjectParameter) As Integer
        ' The id is tested only for Nothing. A string such as "abc" or " 17 " passes the test and
        ' is sent exactly as written. A numeric id must be turned into text by the caller, for
        ' example 17D.ToString() giving "17".
        Dim P_LPNITEM_IDParameter As ObjectParameter
        If P_LPNITEM_ID IsNot Nothing Then
            P_LPNITEM_IDParameter = New ObjectParameter("P_LPNITEM_ID", P_LPNITEM_ID)
        Else
            P_LPNITEM_IDParameter = New ObjectParameter("P_LPNITEM_ID", GetType(String))
        End If

        Dim P_NEW_QUALITY_STATEParameter As ObjectParameter
        If P_NEW_QUALITY_STATE.HasValue Then
            ' The new quality state is boxed as a Decimal when present. Passing Nothing sends NULL
            ' for the state while the id and user name still go as given.
            P_NEW_QUALITY_STATEParameter = New ObjectParameter("P_NEW_QUALITY_STATE", P_NEW_QUALITY_STATE)
        Else
            P_NEW_QUALITY_STATEParameter = New ObjectParameter("P_NEW_QUALITY_STATE", GetType(Decimal))
        End If

        Dim P_USERNAMEParameter As ObjectParameter
        If P_USERNAME IsNot Nothing Then
            P_USERNAMEParameter = New ObjectParameter("P_USERNAME", P_USERNAME)
        Else
            P_USERNAMEParameter = New ObjectParameter("P_USERNAME", GetType(String))
        End If


        ' The function import name is unqualified, so ObjectContext resolves it in the model's
        ' default entity container. If no import of that name exists there, the call throws before
        ' any command is sent. P_MSG is passed as the caller's own instance, so its Value is
        ' filled in place once the call returns.
        Return DirectCast(Me, IObjectContextAdapter).ObjectContext.ExecuteFunction("PK_INVT_MAIN_SP_EDIT_QUALITY_STATE", P_LPNITEM_IDParameter, P_NEW_QUALITY_STATEParameter, P_USERNAMEParameter, P_MSG)
    End Function

    ''' <summary>
    ''' Sets a single field value by P_LIF_ID. The value is typed Decimal, so non-numeric field
    ''' content cannot be sent through this wrapper.
    ''' </summary>
    Public Overridable Function PK_INVT_MAIN_SP_TIN_LPN_ITEMS_FIELDS_UPDATE(P_LIF_ID As Nullable(Of Decimal), P_LIF_VALUE As Nullable(Of Decimal), P_USERNAME As String, P_MSG As ObjectParameter) As Integer
        ' Both numeric inputs are Nullable Decimals. An Integer variable passed as P_LIF_ID widens
        ' to Decimal with no explicit conversion, and 305 arrives as 305.
        Dim P_LIF_IDParameter As ObjectParameter
        If P_LIF_ID.HasValue Then
            P_LIF_IDParameter = New ObjectParameter("P_LIF_ID", P_LIF_ID)
        Else
            P_LIF_IDParameter = New ObjectParameter("P_LIF_ID", GetType(Decimal))
        End If

        Dim P_LIF_VALUEParameter As ObjectParameter
        If P_LIF_VALUE.HasValue Then
            ' A value of 12.5D is sent as the Decimal 12.5. Nothing sends NULL, and that is the
            ' only way this wrapper can send an absent value, because it has no String overload.
            P_LIF_VALUEParameter = New ObjectParameter("P_LIF_VALUE", P_LIF_VALUE)
        Else
            P_LIF_VALUEParameter = New ObjectParameter("P_LIF_VALUE", GetType(Decimal))
        End If

        Dim P_USERNAMEParameter As ObjectParameter
        If P_USERNAME IsNot Nothing Then
            P_USERNAMEParameter = New ObjectParameter("P_USERNAME", P_USERNAME)
        Else
            P_USERNAMEParameter = New ObjectParameter("P_USERNAME", GetType(String))
        End If


        ' The order of the four arguments matches the declaration order above, with P_MSG last.
        ' Each inner parameter is a new instance built for this call. P_MSG is the caller's
        ' instance, so one P_MSG object reused across two calls holds only the second call's
        ' output afterwards.
        Return DirectCast(Me, IObjectContextAdapter).ObjectContext.ExecuteFunction("PK_INVT_MAIN_SP_TIN_LPN_ITEMS_FIELDS_UPDATE", P_LIF_IDParameter, P_LIF_VALUEParameter, P_USERNAMEParameter, P_MSG)
    End Function

    ''' <summary>
    ''' Report query with paging and filters. P_QUERY_RESULT and P_COUNT_QUERY are outputs the
    ''' caller creates and reads afterwards. P_DATE is a String and is sent without conversion, so
    ''' its format is the caller's responsibility. Unset filters go as NULL. P_FIRST_ROW and
    ''' P_LAST_ROW are sent exactly as given, with no range check here.
    ''' </summary>
    Public Overridable Function PK_INVT_MAIN_SP_RPT_LPNITEMS_HISTORY(P_LPN_OWNER_ID As Nullable(Of Decimal), P_LPN_DEPOT_ID As Nullable(Of Decimal), P_DATE As String, P_QUERY_RESULT As ObjectParameter, P_COUNT_QUERY As ObjectParameter, P_INDX_COLUMN As Nullable(Of Decimal), P_ORDER_COLUMN As String, P_FIRST_ROW As Nullable(Of Decimal), P_LAST_ROW As Nullable(Of Decimal), P_LPN_CODE As String, P_MAI_SKU As String, P_MAI_SKU2 As String, P_MAI_DESCRIPTION As String, P_LPI_QA_STATE_CODE As String, P_LPI_LOT As String, P_LPI_SERIAL As String) As Integer
        ' The method takes sixteen arguments. Two of them, P_QUERY_RESULT and P_COUNT_QUERY, are
        ' passed straight through. The other fourteen are each wrapped by one block below, in the
        ' order they are declared.
        Dim P_LPN_OWNER_IDParameter As ObjectParameter
        If P_LPN_OWNER_ID.HasValue Then
            P_LPN_OWNER_IDParameter = New ObjectParameter("P_LPN_OWNER_ID", P_LPN_OWNER_ID)
        Else
            P_LPN_OWNER_IDParameter = New ObjectParameter("P_LPN_OWNER_ID", GetType(Decimal))
        End If

        Dim P_LPN_DEPOT_IDParameter As ObjectParameter
        If P_LPN_DEPOT_ID.HasValue Then
            P_LPN_DEPOT_IDParameter = New ObjectParameter("P_LPN_DEPOT_ID", P_LPN_DEPOT_ID)
        Else
            P_LPN_DEPOT_IDParameter = New ObjectParameter("P_LPN_DEPOT_ID", GetType(Decimal))
        End If

        Dim P_DATEParameter As ObjectParameter
        If P_DATE IsNot Nothing Then
            ' A date turned into text with ToString and no format follows the current culture, so
            ' the same day can arrive as different text on machines with different regional
            ' settings. Formatting with an explicit pattern and CultureInfo.InvariantCulture gives
            ' the same text everywhere.
            P_DATEParameter = New ObjectParameter("P_DATE", P_DATE)
        Else
            P_DATEParameter = New ObjectParameter("P_DATE", GetType(String))
        End If

        Dim P_INDX_COLUMNParameter As ObjectParameter
        If P_INDX_COLUMN.HasValue Then
            ' P_INDX_COLUMN is a Decimal index, while P_ORDER_COLUMN below is free text. Both are
            ' sent independently, and nothing here makes one depend on the other.
            P_INDX_COLUMNParameter = New ObjectParameter("P_INDX_COLUMN", P_INDX_COLUMN)
        Else
            P_INDX_COLUMNParameter = New ObjectParameter("P_INDX_COLUMN", GetType(Decimal))
        End If

        Dim P_ORDER_COLUMNParameter As ObjectParameter
        If P_ORDER_COLUMN IsNot Nothing Then
            ' The order text is a parameter value, not part of command text built in this class.
            ' An empty string is sent as a zero-length value and Nothing as NULL.
            P_ORDER_COLUMNParameter = New ObjectParameter("P_ORDER_COLUMN", P_ORDER_COLUMN)
        Else
            P_ORDER_COLUMNParameter = New ObjectParameter("P_ORDER_COLUMN", GetType(String))
        End If

        Dim P_FIRST_ROWParameter As ObjectParameter
        If P_FIRST_ROW.HasValue Then
            ' Each bound is checked for a value independently. P_FIRST_ROW = 41 with P_LAST_ROW =
            ' Nothing sends 41 and NULL. Bounds given in reverse, 60 and 41, are also sent
            ' unchanged.
            P_FIRST_ROWParameter = New ObjectParameter("P_FIRST_ROW", P_FIRST_ROW)
        Else
            P_FIRST_ROWParameter = New ObjectParameter("P_FIRST_ROW", GetType(Decimal))
        End If

        Dim P_LAST_ROWParameter As ObjectParameter
        If P_LAST_ROW.HasValue Then
            P_LAST_ROWParameter = New ObjectParameter("P_LAST_ROW", P_LAST_ROW)
        Else
            P_LAST_ROWParameter = New ObjectParameter("P_LAST_ROW", GetType(Decimal))
        End If

        Dim P_LPN_CODEParameter As ObjectParameter
        If P_LPN_CODE IsNot Nothing Then
            ' The LPN code filter is a plain String. Partial codes, wildcards and case are
            ' interpreted, if at all, by the procedure, since this block only tests for Nothing.
            P_LPN_CODEParameter = New ObjectParameter("P_LPN_CODE", P_LPN_CODE)
        Else
            P_LPN_CODEParameter = New ObjectParameter("P_LPN_CODE", GetType(String))
        End If

        Dim P_MAI_SKUParameter As ObjectParameter
        If P_MAI_SKU IsNot Nothing Then
            ' P_MAI_SKU and P_MAI_SKU2 are separate parameters. Setting one leaves the other as
            ' NULL unless the caller passes both.
            P_MAI_SKUParameter = New ObjectParameter("P_MAI_SKU", P_MAI_SKU)
        Else
            P_MAI_SKUParameter = New ObjectParameter("P_MAI_SKU", GetType(String))
        End If

        Dim P_MAI_SKU2Parameter As ObjectParameter
        If P_MAI_SKU2 IsNot Nothing Then
            P_MAI_SKU2Parameter = New ObjectParameter("P_MAI_SKU2", P_MAI_SKU2)
        Else
            P_MAI_SKU2Parameter = New ObjectParameter("P_MAI_SKU2", GetType(String))
        End If

        Dim P_MAI_DESCRIPTIONParameter As ObjectParameter
        If P_MAI_DESCRIPTION IsNot Nothing Then
            ' The description filter goes as given. A trailing space in the argument is part of
            ' the value that reaches the procedure.
            P_MAI_DESCRIPTIONParameter = New ObjectParameter("P_MAI_DESCRIPTION", P_MAI_DESCRIPTION)
        Else
            P_MAI_DESCRIPTIONParameter = New ObjectParameter("P_MAI_DESCRIPTION", GetType(String))
        End If

        Dim P_LPI_QA_STATE_CODEParameter As ObjectParameter
        If P_LPI_QA_STATE_CODE IsNot Nothing Then
            ' This report filters quality state by a String code. The items report below filters
            ' by a Decimal P_LPI_QA_STATE_ID instead, so a value taken from one report's filter
            ' cannot be passed to the other unchanged.
            P_LPI_QA_STATE_CODEParameter = New ObjectParameter("P_LPI_QA_STATE_CODE", P_LPI_QA_STATE_CODE)
        Else
            P_LPI_QA_STATE_CODEParameter = New ObjectParameter("P_LPI_QA_STATE_CODE", GetType(String))
        End If

        Dim P_LPI_LOTParameter As ObjectParameter
        If P_LPI_LOT IsNot Nothing Then
            ' The lot and serial filters each follow the same pattern, and each is independent of
            ' the other. Passing only P_LPI_SERIAL sends NULL for the lot.
            P_LPI_LOTParameter = New ObjectParameter("P_LPI_LOT", P_LPI_LOT)
        Else
            P_LPI_LOTParameter = New ObjectParameter("P_LPI_LOT", GetType(String))
        End If

        Dim P_LPI_SERIALParameter As ObjectParameter
        If P_LPI_SERIAL IsNot Nothing Then
            P_LPI_SERIALParameter = New ObjectParameter("P_LPI_SERIAL", P_LPI_SERIAL)
        Else
            P_LPI_SERIALParameter = New ObjectParameter("P_LPI_SERIAL", GetType(String))
        End If


        ' The two outputs are passed in the fourth and fifth positions, between P_DATEParameter
        ' and P_INDX_COLUMNParameter, matching the argument order of this method. Both are read
        ' from the caller's instances after this returns.
        Return DirectCast(Me, IObjectContextAdapter).ObjectContext.ExecuteFunction("PK_INVT_MAIN_SP_RPT_LPNITEMS_HISTORY", P_LPN_OWNER_IDParameter, P_LPN_DEPOT_IDParameter, P_DATEParameter, P_QUERY_RESULT, P_COUNT_QUERY, P_INDX_COLUMNParameter, P_ORDER_COLUMNParameter, P_FIRST_ROWParameter, P_LAST_ROWParameter, P_LPN_CODEParameter, P_MAI_SKUParameter, P_MAI_SKU2Parameter, P_MAI_DESCRIPTIONParameter, P_LPI_QA_STATE_CODEParameter, P_LPI_LOTParameter, P_LPI_SERIALParameter)
    End Function

    ''' <summary>
    ''' Paged item report. It uses P_SKIP and P_TAKE instead of the first and last row numbers taken
    ''' by the history report, and P_SORT_EXPRESSION instead of a column index. The two reports are
    ''' not interchangeable at the call site. P_QUERY_RESULT and P_COUNT_QUERY are caller-created
    ''' outputs.
    ''' </summary>
    Public Overridable Function PK_INVT_MAIN_SP_RPT_LPNITEMS(P_LPN_OWNER_ID As Nullable(Of Decimal), P_LPN_DEPOT_ID As Nullable(Of Decimal), P_QUERY_RESULT As ObjectParameter, P_COUNT_QUERY As ObjectParameter, P_SORT_EXPRESSION As String, P_SKIP As Nullable(Of Decimal), P_TAKE As Nullable(Of Decimal), P_LPN_CODE As String, P_MAI_SKU As String, P_MAI_SKU2 As String, P_MAI_DESCRIPTION As String, P_LPI_QA_STATE_ID As Nullable(Of Decimal), P_LPI_LOT As String, P_LPI_SERIAL As String, P_MAI_ID As Nullable(Of Decimal), P_LOCATION As String) As Integer
        ' This report takes sixteen arguments as well. Fourteen become input parameters below and
        ' the two outputs pass straight through. Compared with the history report it adds P_MAI_ID
        ' and P_LOCATION and drops P_DATE.
        Dim P_LPN_OWNER_IDParameter As ObjectParameter
        If P_LPN_OWNER_ID.HasValue Then
            P_LPN_OWNER_IDParameter = New ObjectParameter("P_LPN_OWNER_ID", P_LPN_OWNER_ID)
        Else
            P_LPN_OWNER_IDParameter = New ObjectParameter("P_LPN_OWNER_ID", GetType(Decimal))
        End If

        Dim P_LPN_DEPOT_IDParameter As ObjectParameter
        If P_LPN_DEPOT_ID.HasValue Then
            P_LPN_DEPOT_IDParameter = New ObjectParameter("P_LPN_DEPOT_ID", P_LPN_DEPOT_ID)
        Else
            P_LPN_DEPOT_IDParameter = New ObjectParameter("P_LPN_DEPOT_ID", GetType(Decimal))
        End If

        Dim P_SORT_EXPRESSIONParameter As ObjectParameter
        If P_SORT_EXPRESSION IsNot Nothing Then
            ' The sort text is sent as a value. An empty string and Nothing are different inputs
            ' here, and the procedure alone decides what either one means.
            P_SORT_EXPRESSIONParameter = New ObjectParameter("P_SORT_EXPRESSION", P_SORT_EXPRESSION)
        Else
            P_SORT_EXPRESSIONParameter = New ObjectParameter("P_SORT_EXPRESSION", GetType(String))
        End If

        Dim P_SKIPParameter As ObjectParameter
        If P_SKIP.HasValue Then
            ' No paging arithmetic happens here. A caller that tracks page 3 with a page size of
            ' 20 must work out the values itself, for example P_SKIP = (3 - 1) * 20 = 40 and
            ' P_TAKE = 20, before the call.
            P_SKIPParameter = New ObjectParameter("P_SKIP", P_SKIP)
        Else
            P_SKIPParameter = New ObjectParameter("P_SKIP", GetType(Decimal))
        End If

        Dim P_TAKEParameter As ObjectParameter
        If P_TAKE.HasValue Then
            ' P_TAKE = 0D is sent as 0, not as NULL. Only Nothing produces NULL.
            P_TAKEParameter = New ObjectParameter("P_TAKE", P_TAKE)
        Else
            P_TAKEParameter = New ObjectParameter("P_TAKE", GetType(Decimal))
        End If

        Dim P_LPN_CODEParameter As ObjectParameter
        If P_LPN_CODE IsNot Nothing Then
            P_LPN_CODEParameter = New ObjectParameter("P_LPN_CODE", P_LPN_CODE)
        Else
            P_LPN_CODEParameter = New ObjectParameter("P_LPN_CODE", GetType(String))
        End If

        Dim P_MAI_SKUParameter As ObjectParameter
        If P_MAI_SKU IsNot Nothing Then
            P_MAI_SKUParameter = New ObjectParameter("P_MAI_SKU", P_MAI_SKU)
        Else
            P_MAI_SKUParameter = New ObjectParameter("P_MAI_SKU", GetType(String))
        End If

        Dim P_MAI_SKU2Parameter As ObjectParameter
        If P_MAI_SKU2 IsNot Nothing Then
            P_MAI_SKU2Parameter = New ObjectParameter("P_MAI_SKU2", P_MAI_SKU2)
        Else
            P_MAI_SKU2Parameter = New ObjectParameter("P_MAI_SKU2", GetType(String))
        End If

        Dim P_MAI_DESCRIPTIONParameter As ObjectParameter
        If P_MAI_DESCRIPTION IsNot Nothing Then
            P_MAI_DESCRIPTIONParameter = New ObjectParameter("P_MAI_DESCRIPTION", P_MAI_DESCRIPTION)
        Else
            P_MAI_DESCRIPTIONParameter = New ObjectParameter("P_MAI_DESCRIPTION", GetType(String))
        End If

        Dim P_LPI_QA_STATE_IDParameter As ObjectParameter
        If P_LPI_QA_STATE_ID.HasValue Then
            ' The quality state here is a Decimal id. A caller moving from the history report must
            ' look up the id for a state code before calling this wrapper.
            P_LPI_QA_STATE_IDParameter = New ObjectParameter("P_LPI_QA_STATE_ID", P_LPI_QA_STATE_ID)
        Else
            P_LPI_QA_STATE_IDParameter = New ObjectParameter("P_LPI_QA_STATE_ID", GetType(Decimal))
        End If

        Dim P_LPI_LOTParameter As ObjectParameter
        If P_LPI_LOT IsNot Nothing Then
            P_LPI_LOTParameter = New ObjectParameter("P_LPI_LOT", P_LPI_LOT)
        Else
            P_LPI_LOTParameter = New ObjectParameter("P_LPI_LOT", GetType(String))
        End If

        Dim P_LPI_SERIALParameter As ObjectParameter
        If P_LPI_SERIAL IsNot Nothing Then
            P_LPI_SERIALParameter = New ObjectParameter("P_LPI_SERIAL", P_LPI_SERIAL)
        Else
            P_LPI_SERIALParameter = New ObjectParameter("P_LPI_SERIAL", GetType(String))
        End If

        Dim P_MAI_IDParameter As ObjectParameter
        If P_MAI_ID.HasValue Then
            ' P_MAI_ID and P_MAI_SKU are both sent when both are given. Neither one overrides the
            ' other in this method.
            P_MAI_IDParameter = New ObjectParameter("P_MAI_ID", P_MAI_ID)
        Else
            P_MAI_IDParameter = New ObjectParameter("P_MAI_ID", GetType(Decimal))
        End If

        Dim P_LOCATIONParameter As ObjectParameter
        If P_LOCATION IsNot Nothing Then
            ' The location filter is a single String sent unchanged. Its format, and whether it
            ' matches one location or several, is fixed by the procedure.
            P_LOCATIONParameter = New ObjectParameter("P_LOCATION", P_LOCATION)
        Else
            P_LOCATIONParameter = New ObjectParameter("P_LOCATION", GetType(String))
        End If


        ' P_QUERY_RESULT and P_COUNT_QUERY sit third and fourth in the call, right after the owner
        ' and depot parameters. As elsewhere, each caller-created output must carry its exact
        ' procedure name.
        Return DirectCast(Me, IObjectContextAdapter).ObjectContext.ExecuteFunction("PK_INVT_MAIN_SP_RPT_LPNITEMS", P_LPN_OWNER_IDParameter, P_LPN_DEPOT_IDParameter, P_QUERY_RESULT, P_COUNT_QUERY, P_SORT_EXPRESSIONParameter, P_SKIPParameter, P_TAKEParameter, P_LPN_CODEParameter, P_MAI_SKUParameter, P_MAI_SKU2Parameter, P_MAI_DESCRIPTIONParameter, P_LPI_QA_STATE_IDParameter, P_LPI_LOTParameter, P_LPI_SERIALParameter, P_MAI_IDParameter, P_LOCATIONParameter)
    End Function

    ''' <summary>
    ''' Task actions take the user name as P_UNAME. Many other wrappers name the same input
    ''' P_USERNAME or P_USER. Each name string must stay as the procedure declares it.
    ''' </summary>
    Public Overridable Function PK_MAINTENANCE_SP_TASKS_CANCEL(P_TASK_ID As Nullable(Of Decimal), P_UNAME As String, P_MSG As ObjectParameter) As Integer
        ' The task id is a Nullable Decimal, so an Integer such as 1001 widens to it with no
        ' explicit conversion. Nothing sends NULL.
        Dim P_TASK_IDParameter As ObjectParameter
        If P_TASK_ID.HasValue Then
            P_TASK_IDParameter = New ObjectParameter("P_TASK_ID", P_TASK_ID)
        Else
            P_TASK_IDParameter = New ObjectParameter("P_TASK_ID", GetType(Decimal))
        End If

        ' P_UNAME goes through the same null test as every other String. The user name is not read
        ' from the thread or the connection here, so an empty or missing name is sent as given.
        Dim P_UNAMEParameter As ObjectParameter
        If P_UNAME IsNot Nothing Then
            P_UNAMEParameter = New ObjectParameter("P_UNAME", P_UNAME)
        Else
            P_UNAMEParameter = New ObjectParameter("P_UNAME", GetType(String))
        End If


        ' P_MSG is the same ObjectParameter instance the caller created. Once this returns, the
        ' caller reads P_MSG.Value directly. Before the call, Value holds whatever the caller put
        ' there.
        Return DirectCast(Me, IObjectContextAdapter).ObjectContext.ExecuteFunction("PK_MAINTENANCE_SP_TASKS_CANCEL", P_TASK_IDParameter, P_UNAMEParameter, P_MSG)
    End Function

    ''' <summary>
    ''' Takes only the task id and P_MSG, with no user name, unlike PK_MAINTENANCE_SP_TASKS_CANCEL.
    ''' Calling this wrapper does not run the cancel procedure.
    ''' </summary>
    Public Overridable Function PK_MAINTENANCE_SP_TASKS_CANCEL_VLD(P_TASK_ID As Nullable(Of Decimal), P_MSG As ObjectParameter) As Integer
        ' Only the task id is built as a parameter. The output is the caller's, and this method
        ' adds nothing else to the call.
        Dim P_TASK_IDParameter As ObjectParameter
        If P_TASK_ID.HasValue Then
            P_TASK_IDParameter = New ObjectParameter("P_TASK_ID", P_TASK_ID)
        Else
            P_TASK_IDParameter = New ObjectParameter("P_TASK_ID", GetType(Decimal))
        End If


        ' Running this wrapper and then PK_MAINTENANCE_SP_TASKS_CANCEL makes two separate
        ' ExecuteFunction calls. Nothing in this class runs them in one transaction, so the task
        ' can change between the check and the cancel.
        Return DirectCast(Me, IObjectContextAdapter).ObjectContext.ExecuteFunction("PK_MAINTENANCE_SP_TASKS_CANCEL_VLD", P_TASK_IDParameter, P_MSG)
    End Function

    ''' <summary>
    ''' Same argument shape as PK_MAINTENANCE_SP_TASKS_CANCEL, but calls a different procedure.
    ''' </summary>
    Public Overridable Function PK_MAINTENANCE_SP_TASKS_COMPLETE(P_TASK_ID As Nullable(Of Decimal), P_UNAME As String, P_MSG As ObjectParameter) As Integer
        ' The block matches the one in the cancel wrapper, so the same task id and user name can
        ' be passed to either one. Only the function import name differs.
        Dim P_TASK_IDParameter As ObjectParameter
        If P_TASK_ID.HasValue Then
            P_TASK_IDParameter = New ObjectParameter("P_TASK_ID", P_TASK_ID)
        Else
            P_TASK_IDParameter = New ObjectParameter("P_TASK_ID", GetType(Decimal))
        End If

        Dim P_UNAMEParameter As ObjectParameter
        If P_UNAME IsNot Nothing Then
            P_UNAMEParameter = New ObjectParameter("P_UNAME", P_UNAME)
        Else
            P_UNAMEParameter = New ObjectParameter("P_UNAME", GetType(String))
        End If


        ' The Integer result comes from the provider for this command, as for every wrapper here.
        ' Callers deciding whether the task was completed read P_MSG instead, since the returned
        ' count alone does not show that.
        Return DirectCast(Me, IObjectContextAdapter).ObjectContext.ExecuteFunction("PK_MAINTENANCE_SP_TASKS_COMPLETE", P_TASK_IDParameter, P_UNAMEParameter, P_MSG)
    End Function

    ''' <summary>
    ''' Takes no user name. It calls PK_MAINTENANCE_SP_TASKS_COMPLETE_VLD only, not the complete
    ''' procedure.
    ''' </summary>
    Public Overridable Function PK_MAINTENANCE_SP_TASKS_COMPLETE_VLD(P_TASK_ID As Nullable(Of Decimal), P_MSG As ObjectParameter) As Integer
        ' As in the other _VLD wrappers, the task id is the only input. No user name is sent, so
        ' the procedure sees no user for this call.
        Dim P_TASK_IDParameter As ObjectParameter
        If P_TASK_ID.HasValue Then
            P_TASK_IDParameter = New ObjectParameter("P_TASK_ID", P_TASK_ID)
        Else
            P_TASK_IDParameter = New ObjectParameter("P_TASK_ID", GetType(Decimal))
        End If


        ' A caller that checks first and then completes must pass the same task id to both
        ' wrappers. This method keeps nothing between calls.
        Return DirectCast(Me, IObjectContextAdapter).ObjectContext.ExecuteFunction("PK_MAINTENANCE_SP_TASKS_COMPLETE_VLD", P_TASK_IDParameter, P_MSG)
    End Function

    ''' <summary>
    ''' Same argument shape as the cancel and complete wrappers. P_MSG is a caller-created output.
    ''' </summary>
    Public Overridable Function PK_MAINTENANCE_SP_TASKS_ENABLE(P_TASK_ID As Nullable(Of Decimal), P_UNAME As String, P_MSG As ObjectParameter) As Integer
        ' The task id block is identical to the one in cancel and complete. A NULL id reaches the
        ' procedure in the same way in all three.
        Dim P_TASK_IDParameter As ObjectParameter
        If P_TASK_ID.HasValue Then
            P_TASK_IDParameter = New ObjectParameter("P_TASK_ID", P_TASK_ID)
        Else
            P_TASK_IDParameter = New ObjectParameter("P_TASK_ID", GetType(Decimal))
        End If

        Dim P_UNAMEParameter As ObjectParameter
        If P_UNAME IsNot Nothing Then
            P_UNAMEParameter = New ObjectParameter("P_UNAME", P_UNAME)
        Else
            P_UNAMEParameter = New ObjectParameter("P_UNAME", GetType(String))
        End If


        ' The arguments go in the order task id, user name, P_MSG, matching the two sibling
        ' wrappers above.
        Return DirectCast(Me, IObjectContextAdapter).ObjectContext.ExecuteFunction("PK_MAINTENANCE_SP_TASKS_ENABLE", P_TASK_IDParameter, P_UNAMEParameter, P_MSG)
    End Function

    ''' <summary>
    ''' Takes no user name. It calls PK_MAINTENANCE_SP_TASKS_ENABLE_VLD only.
    ''' </summary>
    Public Overridable Function PK_MAINTENANCE_SP_TASKS_ENABLE_VLD(P_TASK_ID As Nullable(Of Decimal), P_MSG As ObjectParameter) As Integer
        ' This wrapper holds no state across calls. A check made here says nothing to a later
        ' PK_MAINTENANCE_SP_TASKS_ENABLE call unless the caller acts on P_MSG.
        Dim P_TASK_IDParameter As ObjectParameter
        If P_TASK_ID.HasValue Then
            P_TASK_IDParameter = New ObjectParameter("P_TASK_ID", P_TASK_ID)
        Else
            P_TASK_IDParameter = New ObjectParameter("P_TASK_ID", GetType(Decimal))
        End If


        ' The call shape matches the other _VLD wrappers: one built input followed by the caller's
        ' P_MSG.
        Return DirectCast(Me, IObjectContextAdapter).ObjectContext.ExecuteFunction("PK_MAINTENANCE_SP_TASKS_ENABLE_VLD", P_TASK_IDParameter, P_MSG)
    End Function

    ''' <summary>
    ''' P_VALUE is Decimal and is sent without a range check. A Nothing value reaches the procedure
    ''' as NULL.
    ''' </summary>
    Public Overridable Function PK_MAINTENANCE_SP_TASKSPRIORITY_CHANGE(P_TASK_ID As Nullable(Of Decimal), P_VALUE As Nullable(Of Decimal), P_UNAME As String, P_MSG As ObjectParameter) As Integer
        Dim P_TASK_IDParameter As ObjectParameter
        If P_TASK_ID.HasValue Then
            P_TASK_IDParameter = New ObjectParameter("P_TASK_ID", P_TASK_ID)
        Else
            P_TASK_IDParameter = New ObjectParameter("P_TASK_ID", GetType(Decimal))
        End If

        Dim P_VALUEParameter As ObjectParameter
        If P_VALUE.HasValue Then
            ' No rounding is done here. P_VALUE = 2.5D goes as 2.5 and -1D goes as -1. A priority
            ' that must be whole has to be rounded by the caller before the call.
            P_VALUEParameter = New ObjectParameter("P_VALUE", P_VALUE)
        Else
            P_VALUEParameter = New ObjectParameter("P_VALUE", GetType(Decimal))
        End If

        Dim P_UNAMEParameter As ObjectParameter
        If P_UNAME IsNot Nothing Then
            P_UNAMEParameter = New ObjectParameter("P_UNAME", P_UNAME)
        Else
            P_UNAMEParameter = New ObjectParameter("P_UNAME", GetType(String))
        End If


        ' The priority value is sent once, alongside the task id and user name. A caller that
        ' changes priority on several tasks one at a time issues one call per task.
        Return DirectCast(Me, IObjectContextAdapter).ObjectContext.ExecuteFunction("PK_MAINTENANCE_SP_TASKSPRIORITY_CHANGE", P_TASK_IDParameter, P_VALUEParameter, P_UNAMEParameter, P_MSG)
    End Function

    ''' <summary>
    ''' Takes the same P_VALUE as PK_MAINTENANCE_SP_TASKSPRIORITY_CHANGE but no user name, and calls
    ''' only the _VLD procedure.
    ''' </summary>
    Public Overridable Function PK_MAINTENANCE_SP_TASKSPRIORITY_CHANGE_VLD(P_TASK_ID As Nullable(Of Decimal), P_VALUE As Nullable(Of Decimal), P_MSG As ObjectParameter) As Integer
        Dim P_TASK_IDParameter As ObjectParameter
        If P_TASK_ID.HasValue Then
            P_TASK_IDParameter = New ObjectParameter("P_TASK_ID", P_TASK_ID)
        Else
            P_TASK_IDParameter = New ObjectParameter("P_TASK_ID", GetType(Decimal))
        End If

        Dim P_VALUEParameter As ObjectParameter
        If P_VALUE.HasValue Then
            ' To check a change and then apply it, pass the same P_TASK_ID and P_VALUE to this
            ' wrapper and to PK_MAINTENANCE_SP_TASKSPRIORITY_CHANGE. A different value in the
            ' second call is not caught here.
            P_VALUEParameter = New ObjectParameter("P_VALUE", P_VALUE)
        Else
            P_VALUEParameter = New ObjectParameter("P_VALUE", GetType(Decimal))
        End If


        ' The call carries three arguments: task id, value and the caller's P_MSG. No user name is
        ' included.
        Return DirectCast(Me, IObjectContextAdapter).ObjectContext.ExecuteFunction("PK_MAINTENANCE_SP_TASKSPRIORITY_CHANGE_VLD", P_TASK_IDParameter, P_VALUEParameter, P_MSG)
    End Function

    ''' <summary>
    ''' P_OWNER_ID and P_TASK_ID are Strings here, while most wrappers type owner and task ids as
    ''' Decimal. P_TASK_TYPES and P_ENABLE_TASKS are Strings too. All of them are sent exactly as
    ''' given, so their formats are fixed by the procedure.
    ''' </summary>
    Public Overridable Function PK_MAINTENANCE_SP_USER_TASK_CHANGE(P_OWNER_ID As String, P_DEPOT_ID As Nullable(Of Decimal), P_TASK_ID As String, P_TASK_TYPES As String, P_ENABLE_TASKS As String, P_USER_ID As Nullable(Of Decimal), P_UNAME As String, P_MSG As ObjectParameter) As Integer
        Dim P_OWNER_IDParameter As ObjectParameter
        If P_OWNER_ID IsNot Nothing Then
            ' A numeric owner id must be turned into text by the caller. For example,
            ' 7D.ToString() gives "7". An empty string is sent as a value, while Nothing becomes
            ' NULL.
            P_OWNER_IDParameter = New ObjectParameter("P_OWNER_ID", P_OWNER_ID)
        Else
            P_OWNER_IDParameter = New ObjectParameter("P_OWNER_ID", GetType(String))
        End If

        Dim P_DEPOT_IDParameter As ObjectParameter
        If P_DEPOT_ID.HasValue Then
            ' The depot id is the only Nullable Decimal among the first five arguments. It widens
            ' from Integer like the other Decimal ids.
            P_DEPOT_IDParameter = New ObjectParameter("P_DEPOT_ID", P_DEPOT_ID)
        Else
            P_DEPOT_IDParameter = New ObjectParameter("P_DEPOT_ID", GetType(Decimal))
        End If

        Dim P_TASK_IDParameter As ObjectParameter
        If P_TASK_ID IsNot Nothing Then
            ' P_TASK_ID is text here, unlike the Decimal task id of the single-task wrappers. For
            ' task 1001 a caller passes "1001".
            P_TASK_IDParameter = New ObjectParameter("P_TASK_ID", P_TASK_ID)
        Else
            P_TASK_IDParameter = New ObjectParameter("P_TASK_ID", GetType(String))
        End If

        Dim P_TASK_TYPESParameter As ObjectParameter
        If P_TASK_TYPES IsNot Nothing Then
            P_TASK_TYPESParameter = New ObjectParameter("P_TASK_TYPES", P_TASK_TYPES)
        Else
            P_TASK_TYPESParameter = New ObjectParameter("P_TASK_TYPES", GetType(String))
        End If

        Dim P_ENABLE_TASKSParameter As ObjectParameter
        If P_ENABLE_TASKS IsNot Nothing Then
            ' P_ENABLE_TASKS is a String flag or list whose content is fixed by the procedure.
            ' This block only tells a present value from Nothing.
            P_ENABLE_TASKSParameter = New ObjectParameter("P_ENABLE_TASKS", P_ENABLE_TASKS)
        Else
            P_ENABLE_TASKSParameter = New ObjectParameter("P_ENABLE_TASKS", GetType(String))
        End If

        Dim P_USER_IDParameter As ObjectParameter
        If P_USER_ID.HasValue Then
            ' P_USER_ID and P_UNAME are sent side by side. Nothing here checks that the id and the
            ' name refer to the same user.
            P_USER_IDParameter = New ObjectParameter("P_USER_ID", P_USER_ID)
        Else
            P_USER_IDParameter = New ObjectParameter("P_USER_ID", GetType(Decimal))
        End If

        Dim P_UNAMEParameter As ObjectParameter
        If P_UNAME IsNot Nothing Then
            P_UNAMEParameter = New ObjectParameter("P_UNAME", P_UNAME)
        Else
            P_UNAMEParameter = New ObjectParameter("P_UNAME", GetType(String))
        End If


        ' The eight arguments go in declaration order with P_MSG last. Five of the seven inputs
        ' are Strings, so most of the type checking for this call happens inside the procedure.
        Return DirectCast(Me, IObjectContextAdapter).ObjectContext.ExecuteFunction("PK_MAINTENANCE_SP_USER_TASK_CHANGE", P_OWNER_IDParameter, P_DEPOT_IDParameter, P_TASK_IDParameter, P_TASK_TYPESParameter, P_ENABLE_TASKSParameter, P_USER_IDParameter, P_UNAMEParameter, P_MSG)
    End Function

    ''' <summary>
    ''' P_RETURNVALUE and P_MSG are both caller-created outputs. P_RETURNVALUE sits between P_NOTES
    ''' and P_USERNAME in the list, but only its name ties it to the procedure.
    ''' </summary>
    Public Overridable Function PK_INVT_INVENTORIES_TIN_INVENTORIES_UPDATE(P_INVT_ID As Nullable(Of Decimal), P_OWNER_ID As Nullable(Of Decimal), P_DEPOT_ID As Nullable(Of Decimal), P_NAME As String, P_COUNT As Nullable(Of Decimal), P_DATE_START As Nullable(Of Date), P_NOTES As String, P_RETURNVALUE As ObjectParameter, P_USERNAME As String, P_MSG As ObjectParameter) As Integer
        ' Each of the eight inputs gets its own block. P_RETURNVALUE and P_MSG are the caller's
        ' outputs and are passed through untouched.
        Dim P_INVT_IDParameter As ObjectParameter
        If P_INVT_ID.HasValue Then
            P_INVT_IDParameter = New ObjectParameter("P_INVT_ID", P_INVT_ID)
        Else
            P_INVT_IDParameter = New ObjectParameter("P_INVT_ID", GetType(Decimal))
        End If

        Dim P_OWNER_IDParameter As ObjectParameter
        If P_OWNER_ID.HasValue Then
            P_OWNER_IDParameter = New ObjectParameter("P_OWNER_ID", P_OWNER_ID)
        Else
            P_OWNER_IDParameter = New ObjectParameter("P_OWNER_ID", GetType(Decimal))
        End If

        Dim P_DEPOT_IDParameter As ObjectParameter
        If P_DEPOT_ID.HasValue Then
            P_DEPOT_IDParameter = New ObjectParameter("P_DEPOT_ID", P_DEPOT_ID)
        Else
            P_DEPOT_IDParameter = New ObjectParameter("P_DEPOT_ID", GetType(Decimal))
        End If

        Dim P_NAMEParameter As ObjectParameter
        If P_NAME IsNot Nothing Then
            P_NAMEParameter = New ObjectParameter("P_NAME", P_NAME)
        Else
            P_NAMEParameter = New ObjectParameter("P_NAME", GetType(String))
        End If

        Dim P_COUNTParameter As ObjectParameter
        If P_COUNT.HasValue Then
            ' P_COUNT = 3D is sent as 3. A fractional count such as 2.5D is also sent unchanged,
            ' because no whole-number check happens here.
            P_COUNTParameter = New ObjectParameter("P_COUNT", P_COUNT)
        Else
            P_COUNTParameter = New ObjectParameter("P_COUNT", GetType(Decimal))
        End If

        Dim P_DATE_STARTParameter As ObjectParameter
        If P_DATE_START.HasValue Then
            ' P_DATE_START is a real Date in this wrapper, so no string formatting or culture
            ' applies. Nothing sends NULL.
            P_DATE_STARTParameter = New ObjectParameter("P_DATE_START", P_DATE_START)
        Else
            P_DATE_STARTParameter = New ObjectParameter("P_DATE_START", GetType(Date))
        End If

        Dim P_NOTESParameter As ObjectParameter
        If P_NOTES IsNot Nothing Then
            ' The notes go as given. An empty string and Nothing are different inputs to the
            ' procedure.
            P_NOTESParameter = New ObjectParameter("P_NOTES", P_NOTES)
        Else
            P_NOTESParameter = New ObjectParameter("P_NOTES", GetType(String))
        End If

        Dim P_USERNAMEParameter As ObjectParameter
        If P_USERNAME IsNot Nothing Then
            P_USERNAMEParameter = New ObjectParameter("P_USERNAME", P_USERNAME)
        Else
            P_USERNAMEParameter = New ObjectParameter("P_USERNAME", GetType(String))
        End If


        ' Both outputs are read after the call. Reading P_RETURNVALUE.Value before the call only
        ' shows what the caller set when creating it.
        Return DirectCast(Me, IObjectContextAdapter).ObjectContext.ExecuteFunction("PK_INVT_INVENTORIES_TIN_INVENTORIES_UPDATE", P_INVT_IDParameter, P_OWNER_IDParameter, P_DEPOT_IDParameter, P_NAMEParameter, P_COUNTParameter, P_DATE_STARTParameter, P_NOTESParameter, P_RETURNVALUE, P_USERNAMEParameter, P_MSG)
    End Function

    ''' <summary>
    ''' P_ID is an input here. PK_INVT_MAIN_SP_TIN_LPN_SETTINGS_ID returns an id through an output,
    ''' and the caller may pass that value in as P_ID. P_DATE is a Date, unlike the String dates
    ''' used by the reports.
    ''' </summary>
    Public Overridable Function PK_INVT_MAIN_SP_TIN_LPN_SETTINGS_CREATE(P_ID As Nullable(Of Decimal), P_OWNER_ID As Nullable(Of Decimal), P_DEPOT_ID As Nullable(Of Decimal), P_DOCUMENT As String, P_NOTES As String, P_DATE As Nullable(Of Date), P_USERNAME As String, P_MSG As ObjectParameter) As Integer
        Dim P_IDParameter As ObjectParameter
        If P_ID.HasValue Then
            ' A typical order is PK_INVT_MAIN_SP_TIN_LPN_SETTINGS_ID first and then this wrapper.
            ' That output's Value is an Object, so it needs converting, for example with CDec,
            ' before it fits this Nullable(Of Decimal) argument.
            P_IDParameter = New ObjectParameter("P_ID", P_ID)
        Else
            P_IDParameter = New ObjectParameter("P_ID", GetType(Decimal))
        End If

        Dim P_OWNER_IDParameter As ObjectParameter
        If P_OWNER_ID.HasValue Then
            P_OWNER_IDParameter = New ObjectParameter("P_OWNER_ID", P_OWNER_ID)
        Else
            P_OWNER_IDParameter = New ObjectParameter("P_OWNER_ID", GetType(Decimal))
        End If

        Dim P_DEPOT_IDParameter As ObjectParameter
        If P_DEPOT_ID.HasValue Then
            P_DEPOT_IDParameter = New ObjectParameter("P_DEPOT_ID", P_DEPOT_ID)
        Else
            P_DEPOT_IDParameter = New ObjectParameter("P_DEPOT_ID", GetType(Decimal))
        End If

        Dim P_DOCUMENTParameter As ObjectParameter
        If P_DOCUMENT IsNot Nothing Then
            ' The document text is sent exactly as given, with no trimming and no length check in
            ' this method.
            P_DOCUMENTParameter = New ObjectParameter("P_DOCUMENT", P_DOCUMENT)
        Else
            P_DOCUMENTParameter = New ObjectParameter("P_DOCUMENT", GetType(String))
        End If

        Dim P_NOTESParameter As ObjectParameter
        If P_NOTES IsNot Nothing Then
            P_NOTESParameter = New ObjectParameter("P_NOTES", P_NOTES)
        Else
            P_NOTESParameter = New ObjectParameter("P_NOTES", GetType(String))
        End If

        Dim P_DATEParameter As ObjectParameter
        If P_DATE.HasValue Then
            ' Unlike the update wrapper, create carries a Date. Passing Nothing sends NULL for it.
            P_DATEParameter = New ObjectParameter("P_DATE", P_DATE)
        Else
            P_DATEParameter = New ObjectParameter("P_DATE", GetType(Date))
        End If

        Dim P_USERNAMEParameter As ObjectParameter
        If P_USERNAME IsNot Nothing Then
            P_USERNAMEParameter = New ObjectParameter("P_USERNAME", P_USERNAME)
        Else
            P_USERNAMEParameter = New ObjectParameter("P_USERNAME", GetType(String))
        End If


        ' The eight arguments follow the declaration order, with P_MSG last. This wrapper does not
        ' read back P_ID, since P_ID is an input here.
        Return DirectCast(Me, IObjectContextAdapter).ObjectContext.ExecuteFunction("PK_INVT_MAIN_SP_TIN_LPN_SETTINGS_CREATE", P_IDParameter, P_OWNER_IDParameter, P_DEPOT_IDParameter, P_DOCUMENTParameter, P_NOTESParameter, P_DATEParameter, P_USERNAMEParameter, P_MSG)
    End Function

    ''' <summary>
    ''' Deletes by P_ID and records P_USERNAME. P_MSG is a caller-created output.
    ''' </summary>
    Public Overridable Function PK_INVT_MAIN_SP_TIN_LPN_SETTINGS_DELETED(P_ID As Nullable(Of Decimal), P_USERNAME As String, P_MSG As ObjectParameter) As Integer
        ' The id block here is the same as in the other P_ID wrappers. A missing id is still sent,
        ' as NULL, rather than stopping the call.
        Dim P_IDParameter As ObjectParameter
        If P_ID.HasValue Then
            P_IDParameter = New ObjectParameter("P_ID", P_ID)
        Else
            P_IDParameter = New ObjectParameter("P_ID", GetType(Decimal))
        End If

        Dim P_USERNAMEParameter As ObjectParameter
        If P_USERNAME IsNot Nothing Then
            P_USERNAMEParameter = New ObjectParameter("P_USERNAME", P_USERNAME)
        Else
            P_USERNAMEParameter = New ObjectParameter("P_USERNAME", GetType(String))
        End If


        ' Only the id, the user name and the caller's P_MSG are sent.
        Return DirectCast(Me, IObjectContextAdapter).ObjectContext.ExecuteFunction("PK_INVT_MAIN_SP_TIN_LPN_SETTINGS_DELETED", P_IDParameter, P_USERNAMEParameter, P_MSG)
    End Function

    ''' <summary>
    ''' Both arguments are outputs with no inputs at all, so the caller must create and name both.
    ''' Argument order here is P_MSG then P_ID, the reverse of most wrappers, where P_MSG comes
    ''' last.
    ''' </summary>
    Public Overridable Function PK_INVT_MAIN_SP_TIN_LPN_SETTINGS_ID(P_MSG As ObjectParameter, P_ID As ObjectParameter) As Integer

        ' No input blocks exist, so the body is this single call. Each output should be created
        ' with the exact name and with the type the function import declares, so that it starts
        ' without a value and receives one from the procedure.
        Return DirectCast(Me, IObjectContextAdapter).ObjectContext.ExecuteFunction("PK_INVT_MAIN_SP_TIN_LPN_SETTINGS_ID", P_MSG, P_ID)
    End Function

    ''' <summary>
    ''' Same inputs as the create wrapper minus P_DATE. Nothing here stops an update from being sent
    ''' for an id that was never created.
    ''' </summary>
    Public Overridable Function PK_INVT_MAIN_SP_TIN_LPN_SETTINGS_UPDATE(P_ID As Nullable(Of Decimal), P_OWNER_ID As Nullable(Of Decimal), P_DEPOT_ID As Nullable(Of Decimal), P_DOCUMENT As String, P_NOTES As String, P_USERNAME As String, P_MSG As ObjectParameter) As Integer
        ' The id, owner and depot each follow the Decimal pattern. A caller reusing the id from
        ' PK_INVT_MAIN_SP_TIN_LPN_SETTINGS_ID converts its Value the same way as for create.
        Dim P_IDParameter As ObjectParameter
        If P_ID.HasValue Then
            P_IDParameter = New ObjectParameter("P_ID", P_ID)
        Else
            P_IDParameter = New ObjectParameter("P_ID", GetType(Decimal))
        End If

        Dim P_OWNER_IDParameter As ObjectParameter
        If P_OWNER_ID.HasValue Then
            P_OWNER_IDParameter = New ObjectParameter("P_OWNER_ID", P_OWNER_ID)
        Else
            P_OWNER_IDParameter = New ObjectParameter("P_OWNER_ID", GetType(Decimal))
        End If

        Dim P_DEPOT_IDParameter As ObjectParameter
        If P_DEPOT_ID.HasValue Then
            P_DEPOT_IDParameter = New ObjectParameter("P_DEPOT_ID", P_DEPOT_ID)
        Else
            P_DEPOT_IDParameter = New ObjectParameter("P_DEPOT_ID", GetType(Decimal))
        End If

        Dim P_DOCUMENTParameter As ObjectParameter
        If P_DOCUMENT IsNot Nothing Then
            P_DOCUMENTParameter = New ObjectParameter("P_DOCUMENT", P_DOCUMENT)
        Else
            P_DOCUMENTParameter = New ObjectParameter("P_DOCUMENT", GetType(String))
        End If

        Dim P_NOTESParameter As ObjectParameter
        If P_NOTES IsNot Nothing Then
            P_NOTESParameter = New ObjectParameter("P_NOTES", P_NOTES)
        Else
            P_NOTESParameter = New ObjectParameter("P_NOTES", GetType(String))
        End If

        Dim P_USERNAMEParameter As ObjectParameter
        If P_USERNAME IsNot Nothing Then
            P_USERNAMEParameter = New ObjectParameter("P_USERNAME", P_USERNAME)
        Else
            P_USERNAMEParameter = New ObjectParameter("P_USERNAME", GetType(String))
        End If


        ' The seven arguments end with P_MSG. There is no P_DATE, so an update through this
        ' wrapper sends no date to the procedure.
        Return DirectCast(Me, IObjectContextAdapter).ObjectContext.ExecuteFunction("PK_INVT_MAIN_SP_TIN_LPN_SETTINGS_UPDATE", P_IDParameter, P_OWNER_IDParameter, P_DEPOT_IDParameter, P_DOCUMENTParameter, P_NOTESParameter, P_USERNAMEParameter, P_MSG)
    End Function

    ''' <summary>
    ''' Deletes one setting line by P_ID. PK_INVT_MAIN_SP_LPN_SETTINGLINES_DELETE deletes several
    ''' lines at once from one string.
    ''' </summary>
    Public Overridable Function PK_INVT_MAIN_SP_TIN_LPN_SETTINGSLINE_DEL(P_ID As Nullable(Of Decimal), P_USERNAME As String, P_MSG As ObjectParameter) As Integer
        ' The single id deletes one line per call. Deleting three lines this way takes three
        ' calls, each with its own P_MSG.
        Dim P_IDParameter As ObjectParameter
        If P_ID.HasValue Then
            P_IDParameter = New ObjectParameter("P_ID", P_ID)
        Else
            P_IDParameter = New ObjectParameter("P_ID", GetType(Decimal))
        End If

        Dim P_USERNAMEParameter As ObjectParameter
        If P_USERNAME IsNot Nothing Then
            P_USERNAMEParameter = New ObjectParameter("P_USERNAME", P_USERNAME)
        Else
            P_USERNAMEParameter = New ObjectParameter("P_USERNAME", GetType(String))
        End If


        ' Each call is independent. If the second of several deletes fails, the first is not
        ' undone by anything in this class.
        Return DirectCast(Me, IObjectContextAdapter).ObjectContext.ExecuteFunction("PK_INVT_MAIN_SP_TIN_LPN_SETTINGSLINE_DEL", P_IDParameter, P_USERNAMEParameter, P_MSG)
    End Function

    ''' <summary>
    ''' Sends three quantities as separate Decimals. This layer does not derive any of them from the
    ''' others, so they reach the procedure as given even if they disagree. The P_QTY_ATER name
    ''' string must stay as the procedure declares it.
    ''' </summary>
    Public Overridable Function PK_INVT_MAIN_SP_TIN_LPN_SETTINGSLINES_UPD(P_ID As Nullable(Of Decimal), P_QTY_BEFORE As Nullable(Of Decimal), P_QTY As Nullable(Of Decimal), P_QTY_ATER As Nullable(Of Decimal), P_USERNAME As String, P_MSG As ObjectParameter) As Integer
        Dim P_IDParameter As ObjectParameter
        If P_ID.HasValue Then
            P_IDParameter = New ObjectParameter("P_ID", P_ID)
        Else
            P_IDParameter = New ObjectParameter("P_ID", GetType(Decimal))
        End If

        Dim P_QTY_BEFOREParameter As ObjectParameter
        If P_QTY_BEFORE.HasValue Then
            ' Each quantity is checked for a value on its own. Passing only P_QTY = 3 sends NULL
            ' for P_QTY_BEFORE and P_QTY_ATER.
            P_QTY_BEFOREParameter = New ObjectParameter("P_QTY_BEFORE", P_QTY_BEFORE)
        Else
            P_QTY_BEFOREParameter = New ObjectParameter("P_QTY_BEFORE", GetType(Decimal))
        End If

        Dim P_QTYParameter As ObjectParameter
        If P_QTY.HasValue Then
            P_QTYParameter = New ObjectParameter("P_QTY", P_QTY)
        Else
            P_QTYParameter = New ObjectParameter("P_QTY", GetType(Decimal))
        End If

        Dim P_QTY_ATERParameter As ObjectParameter
        If P_QTY_ATER.HasValue Then
            ' The local and the parameter name both keep the P_QTY_ATER spelling. Renaming the
            ' name string to any other spelling would stop it matching the procedure.
            P_QTY_ATERParameter = New ObjectParameter("P_QTY_ATER", P_QTY_ATER)
        Else
            P_QTY_ATERParameter = New ObjectParameter("P_QTY_ATER", GetType(Decimal))
        End If

        Dim P_USERNAMEParameter As ObjectParameter
        If P_USERNAME IsNot Nothing Then
            P_USERNAMEParameter = New ObjectParameter("P_USERNAME", P_USERNAME)
        Else
            P_USERNAMEParameter = New ObjectParameter("P_USERNAME", GetType(String))
        End If


        ' The six arguments are in declaration order: id, the three quantities, user name and
        ' P_MSG.
        Return DirectCast(Me, IObjectContextAdapter).ObjectContext.ExecuteFunction("PK_INVT_MAIN_SP_TIN_LPN_SETTINGSLINES_UPD", P_IDParameter, P_QTY_BEFOREParameter, P_QTYParameter, P_QTY_ATERParameter, P_USERNAMEParameter, P_MSG)
    End Function

    ''' <summary>
    ''' P_LOCATIONS is one String sent unchanged, so its list format is fixed by the procedure. An
    ''' empty string and Nothing are different here: "" is sent as a value, while Nothing becomes
    ''' NULL.
    ''' </summary>
    Public Overridable Function PK_INVT_INVENTORIES_SP_INVT_TASKLINE_CREATE(P_INVT_TASK_ID As Nullable(Of Decimal), P_LOCATIONS As String, P_USER As String, P_MSG As ObjectParameter) As Integer
        Dim P_INVT_TASK_IDParameter As ObjectParameter
        If P_INVT_TASK_ID.HasValue Then
            P_INVT_TASK_IDParameter = New ObjectParameter("P_INVT_TASK_ID", P_INVT_TASK_ID)
        Else
            P_INVT_TASK_IDParameter = New ObjectParameter("P_INVT_TASK_ID", GetType(Decimal))
        End If

        Dim P_LOCATIONSParameter As ObjectParameter
        If P_LOCATIONS IsNot Nothing Then
            ' An empty P_LOCATIONS is still sent, and so is a value with spaces around separators.
            ' Nothing is trimmed here.
            P_LOCATIONSParameter = New ObjectParameter("P_LOCATIONS", P_LOCATIONS)
        Else
            P_LOCATIONSParameter = New ObjectParameter("P_LOCATIONS", GetType(String))
        End If

        Dim P_USERParameter As ObjectParameter
        If P_USER IsNot Nothing Then
            ' The user name goes under P_USER here, while most wrappers use P_USERNAME or P_UNAME.
            ' The name string, not the position, is what ties it to the procedure.
            P_USERParameter = New ObjectParameter("P_USER", P_USER)
        Else
            P_USERParameter = New ObjectParameter("P_USER", GetType(String))
        End If


        ' The four arguments end with the caller's P_MSG.
        Return DirectCast(Me, IObjectContextAdapter).ObjectContext.ExecuteFunction("PK_INVT_INVENTORIES_SP_INVT_TASKLINE_CREATE", P_INVT_TASK_IDParameter, P_LOCATIONSParameter, P_USERParameter, P_MSG)
    End Function

    ''' <summary>
    ''' P_INVU_INVENTORY_ID goes alongside P_INVU_ID. P_RETURNVALUE and P_MSG are outputs.
    ''' </summary>
    Public Overridable Function PK_INVT_INVENTORIES_TIN_INVENTORY_USERS_DELETE(P_INVU_ID As Nullable(Of Decimal), P_INVU_INVENTORY_ID As Nullable(Of Decimal), P_USERNAME As String, P_RETURNVALUE As ObjectParameter, P_MSG As ObjectParameter) As Integer
        ' Both ids are Nullable Decimals, and each is tested separately. Passing P_INVU_ID = 15
        ' with P_INVU_INVENTORY_ID = Nothing sends 15 and NULL.
        Dim P_INVU_IDParameter As ObjectParameter
        If P_INVU_ID.HasValue Then
            P_INVU_IDParameter = New ObjectParameter("P_INVU_ID", P_INVU_ID)
        Else
            P_INVU_IDParameter = New ObjectParameter("P_INVU_ID", GetType(Decimal))
        End If

        Dim P_INVU_INVENTORY_IDParameter As ObjectParameter
        If P_INVU_INVENTORY_ID.HasValue Then
            P_INVU_INVENTORY_IDParameter = New ObjectParameter("P_INVU_INVENTORY_ID", P_INVU_INVENTORY_ID)
        Else
            P_INVU_INVENTORY_IDParameter = New ObjectParameter("P_INVU_INVENTORY_ID", GetType(Decimal))
        End If

        Dim P_USERNAMEParameter As ObjectParameter
        If P_USERNAME IsNot Nothing Then
            P_USERNAMEParameter = New ObjectParameter("P_USERNAME", P_USERNAME)
        Else
            P_USERNAMEParameter = New ObjectParameter("P_USERNAME", GetType(String))
        End If


        ' The two outputs are passed in the order P_RETURNVALUE, then P_MSG, after the three
        ' inputs.
        Return DirectCast(Me, IObjectContextAdapter).ObjectContext.ExecuteFunction("PK_INVT_INVENTORIES_TIN_INVENTORY_USERS_DELETE", P_INVU_IDParameter, P_INVU_INVENTORY_IDParameter, P_USERNAMEParameter, P_RETURNVALUE, P_MSG)
    End Function

    ''' <summary>
    ''' P_INVT_TASKLINE_ID is a String, not a Decimal like the task id in
    ''' PK_INVT_INVENTORIES_TIN_INVENTORY_TASKS_DELETE. It is sent unchanged.
    ''' </summary>
    Public Overridable Function PK_INVT_INVENTORIES_TIN_INVENTORY_TASKLINES_DELETE(P_INVT_TASKLINE_ID As String, P_USERNAME As String, P_RETURNVALUE As ObjectParameter, P_MSG As ObjectParameter) As Integer
        ' An id of 305 must be passed as "305". Whether a String holding several ids is accepted
        ' is decided by the procedure, since this block only tests for Nothing.
        Dim P_INVT_TASKLINE_IDParameter As ObjectParameter
        If P_INVT_TASKLINE_ID IsNot Nothing Then
            P_INVT_TASKLINE_IDParameter = New ObjectParameter("P_INVT_TASKLINE_ID", P_INVT_TASKLINE_ID)
        Else
            P_INVT_TASKLINE_IDParameter = New ObjectParameter("P_INVT_TASKLINE_ID", GetType(String))
        End If

        Dim P_USERNAMEParameter As ObjectParameter
        If P_USERNAME IsNot Nothing Then
            P_USERNAMEParameter = New ObjectParameter("P_USERNAME", P_USERNAME)
        Else
            P_USERNAMEParameter = New ObjectParameter("P_USERNAME", GetType(String))
        End If


        ' The call sends two inputs followed by two caller-created outputs.
        Return DirectCast(Me, IObjectContextAdapter).ObjectContext.ExecuteFunction("PK_INVT_INVENTORIES_TIN_INVENTORY_TASKLINES_DELETE", P_INVT_TASKLINE_IDParameter, P_USERNAMEParameter, P_RETURNVALUE, P_MSG)
    End Function

    ''' <summary>
    ''' Deletes one task by a Decimal id. PK_INVT_INVENTORIES_TIN_INVENTORY_TASKS_DELETE_ALL takes
    ''' ids as one String instead.
    ''' </summary>
    Public Overridable Function PK_INVT_INVENTORIES_TIN_INVENTORY_TASKS_DELETE(P_INVT_TASK_ID As Nullable(Of Decimal), P_USERNAME As String, P_RETURNVALUE As ObjectParameter, P_MSG As ObjectParameter) As Integer
        ' An Integer task id widens to Decimal with no explicit conversion. Nothing sends NULL.
        Dim P_INVT_TASK_IDParameter As ObjectParameter
        If P_INVT_TASK_ID.HasValue Then
            P_INVT_TASK_IDParameter = New ObjectParameter("P_INVT_TASK_ID", P_INVT_TASK_ID)
        Else
            P_INVT_TASK_IDParameter = New ObjectParameter("P_INVT_TASK_ID", GetType(Decimal))
        End If

        Dim P_USERNAMEParameter As ObjectParameter
        If P_USERNAME IsNot Nothing Then
            P_USERNAMEParameter = New ObjectParameter("P_USERNAME", P_USERNAME)
        Else
            P_USERNAMEParameter = New ObjectParameter("P_USERNAME", GetType(String))
        End If


        ' The shape matches the task-line delete above, except that the id is numeric.
        Return DirectCast(Me, IObjectContextAdapter).ObjectContext.ExecuteFunction("PK_INVT_INVENTORIES_TIN_INVENTORY_TASKS_DELETE", P_INVT_TASK_IDParameter, P_USERNAMEParameter, P_RETURNVALUE, P_MSG)
    End Function

    ''' <summary>
    ''' Inputs carry the LST prefix (P_LST_ID, P_LST_OWNER_ID, P_LST_DEPOT_ID), unlike the plain
    ''' P_OWNER_ID and P_DEPOT_ID used elsewhere. The name strings must keep that prefix.
    ''' </summary>
    Public Overridable Function PK_INVT_MAIN_SP_LPN_SETTING_PROCESS(P_LST_ID As Nullable(Of Decimal), P_LST_OWNER_ID As Nullable(Of Decimal), P_LST_DEPOT_ID As Nullable(Of Decimal), P_USERNAME As String, P_MSG As ObjectParameter) As Integer
        ' All three ids are Nullable Decimals and are checked independently. An owner given
        ' without a depot sends the owner's value and NULL for the depot.
        Dim P_LST_IDParameter As ObjectParameter
        If P_LST_ID.HasValue Then
            P_LST_IDParameter = New ObjectParameter("P_LST_ID", P_LST_ID)
        Else
            P_LST_IDParameter = New ObjectParameter("P_LST_ID", GetType(Decimal))
        End If

        Dim P_LST_OWNER_IDParameter As ObjectParameter
        If P_LST_OWNER_ID.HasValue Then
            P_LST_OWNER_IDParameter = New ObjectParameter("P_LST_OWNER_ID", P_LST_OWNER_ID)
        Else
            P_LST_OWNER_IDParameter = New ObjectParameter("P_LST_OWNER_ID", GetType(Decimal))
        End If

        Dim P_LST_DEPOT_IDParameter As ObjectParameter
        If P_LST_DEPOT_ID.HasValue Then
            P_LST_DEPOT_IDParameter = New ObjectParameter("P_LST_DEPOT_ID", P_LST_DEPOT_ID)
        Else
            P_LST_DEPOT_IDParameter = New ObjectParameter("P_LST_DEPOT_ID", GetType(Decimal))
        End If

        Dim P_USERNAMEParameter As ObjectParameter
        If P_USERNAME IsNot Nothing Then
            P_USERNAMEParameter = New ObjectParameter("P_USERNAME", P_USERNAME)
        Else
            P_USERNAMEParameter = New ObjectParameter("P_USERNAME", GetType(String))
        End If


        ' The call passes the three LST inputs, the user name and the caller's P_MSG, in that
        ' order.
        Return DirectCast(Me, IObjectContextAdapter).ObjectContext.ExecuteFunction("PK_INVT_MAIN_SP_LPN_SETTING_PROCESS", P_LST_IDParameter, P_LST_OWNER_IDParameter, P_LST_DEPOT_IDParameter, P_USERNAMEParameter, P_MSG)
    End Function

    ''' <summary>
    ''' Uses P_DESCRIPTION where the LPN settings create wrapper uses P_DOCUMENT. Otherwise it has
    ''' the same shape and order of arguments.
    ''' </summary>
    Public Overridable Function PK_INVT_MAIN_SP_TMT_ITEM_PRICING_CREATE(P_ID As Nullable(Of Decimal), P_OWNER_ID As Nullable(Of Decimal), P_DEPOT_ID As Nullable(Of Decimal), P_DESCRIPTION As String, P_NOTES As String, P_DATE As Nullable(Of Date), P_USERNAME As String, P_MSG As ObjectParameter) As Integer
        ' An id taken from PK_INVT_MAIN_SP_TMT_ITEM_PRICING_ID needs the same Object-to-Decimal
        ' conversion as in the LPN settings create wrapper before it fits here.
        Dim P_IDParameter As ObjectParameter
        If P_ID.HasValue Then
            P_IDParameter = New ObjectParameter("P_ID", P_ID)
        Else
            P_IDParameter = New ObjectParameter("P_ID", GetType(Decimal))
        End If

        Dim P_OWNER_IDParameter As ObjectParameter
        If P_OWNER_ID.HasValue Then
            P_OWNER_IDParameter = New ObjectParameter("P_OWNER_ID", P_OWNER_ID)
        Else
            P_OWNER_IDParameter = New ObjectParameter("P_OWNER_ID", GetType(Decimal))
        End If

        Dim P_DEPOT_IDParameter As ObjectParameter
        If P_DEPOT_ID.HasValue Then
            P_DEPOT_IDParameter = New ObjectParameter("P_DEPOT_ID", P_DEPOT_ID)
        Else
            P_DEPOT_IDParameter = New ObjectParameter("P_DEPOT_ID", GetType(Decimal))
        End If

        Dim P_DESCRIPTIONParameter As ObjectParameter
        If P_DESCRIPTION IsNot Nothing Then
            ' The description is sent as written, and an empty string is a value, not NULL.
            P_DESCRIPTIONParameter = New ObjectParameter("P_DESCRIPTION", P_DESCRIPTION)
        Else
            P_DESCRIPTIONParameter = New ObjectParameter("P_DESCRIPTION", GetType(String))
        End If

        Dim P_NOTESParameter As ObjectParameter
        If P_NOTES IsNot Nothing Then
            P_NOTESParameter = New ObjectParameter("P_NOTES", P_NOTES)
        Else
            P_NOTESParameter = New ObjectParameter("P_NOTES", GetType(String))
        End If

        Dim P_DATEParameter As ObjectParameter
        If P_DATE.HasValue Then
            P_DATEParameter = New ObjectParameter("P_DATE", P_DATE)
        Else
            P_DATEParameter = New ObjectParameter("P_DATE", GetType(Date))
        End If

        Dim P_USERNAMEParameter As ObjectParameter
        If P_USERNAME IsNot Nothing Then
            P_USERNAMEParameter = New ObjectParameter("P_USERNAME", P_USERNAME)
        Else
            P_USERNAMEParameter = New ObjectParameter("P_USERNAME", GetType(String))
        End If


        ' The eight arguments follow the declaration order, with P_MSG last.
        Return DirectCast(Me, IObjectContextAdapter).ObjectContext.ExecuteFunction("PK_INVT_MAIN_SP_TMT_ITEM_PRICING_CREATE", P_IDParameter, P_OWNER_IDParameter, P_DEPOT_IDParameter, P_DESCRIPTIONParameter, P_NOTESParameter, P_DATEParameter, P_USERNAMEParameter, P_MSG)
    End Function

    ''' <summary>
    ''' Deletes by P_ID. P_MSG is a caller-created output.
    ''' </summary>
    Public Overridable Function PK_INVT_MAIN_SP_TMT_ITEM_PRICING_DELETED(P_ID As Nullable(Of Decimal), P_USERNAME As String, P_MSG As ObjectParameter) As Integer
        ' The id is sent as NULL when it is missing, so a call with no id still reaches the
        ' procedure.
        Dim P_IDParameter As ObjectParameter
        If P_ID.HasValue Then
            P_IDParameter = New ObjectParameter("P_ID", P_ID)
        Else
            P_IDParameter = New ObjectParameter("P_ID", GetType(Decimal))
        End If

        Dim P_USERNAMEParameter As ObjectParameter
        If P_USERNAME IsNot Nothing Then
            P_USERNAMEParameter = New ObjectParameter("P_USERNAME", P_USERNAME)
        Else
            P_USERNAMEParameter = New ObjectParameter("P_USERNAME", GetType(String))
        End If


        ' One id, one user name and the caller's P_MSG make up the call.
        Return DirectCast(Me, IObjectContextAdapter).ObjectContext.ExecuteFunction("PK_INVT_MAIN_SP_TMT_ITEM_PRICING_DELETED", P_IDParameter, P_USERNAMEParameter, P_MSG)
    End Function

    ''' <summary>
    ''' Both arguments are outputs, in the order P_MSG then P_ID, just like
    ''' PK_INVT_MAIN_SP_TIN_LPN_SETTINGS_ID.
    ''' </summary>
    Public Overridable Function PK_INVT_MAIN_SP_TMT_ITEM_PRICING_ID(P_MSG As ObjectParameter, P_ID As ObjectParameter) As Integer

        ' Like the LPN settings id wrapper, this body is one call. The two outputs must be created
        ' by the caller with their exact names before calling.
        Return DirectCast(Me, IObjectContextAdapter).ObjectContext.ExecuteFunction("PK_INVT_MAIN_SP_TMT_ITEM_PRICING_ID", P_MSG, P_ID)
    End Function

    ''' <summary>
    ''' Same as the pricing create wrapper minus P_DATE.
    ''' </summary>
    Public Overridable Function PK_INVT_MAIN_SP_TMT_ITEM_PRICING_UPDATE(P_ID As Nullable(Of Decimal), P_OWNER_ID As Nullable(Of Decimal), P_DEPOT_ID As Nullable(Of Decimal), P_DESCRIPTION As String, P_NOTES As String, P_USERNAME As String, P_MSG As ObjectParameter) As Integer
        ' The update carries no date, so a date set at creation is not resent through this
        ' wrapper.
        Dim P_IDParameter As ObjectParameter
        If P_ID.HasValue Then
            P_IDParameter = New ObjectParameter("P_ID", P_ID)
        Else
            P_IDParameter = New ObjectParameter("P_ID", GetType(Decimal))
        End If

        Dim P_OWNER_IDParameter As ObjectParameter
        If P_OWNER_ID.HasValue Then
            P_OWNER_IDParameter = New ObjectParameter("P_OWNER_ID", P_OWNER_ID)
        Else
            P_OWNER_IDParameter = New ObjectParameter("P_OWNER_ID", GetType(Decimal))
        End If

        Dim P_DEPOT_IDParameter As ObjectParameter
        If P_DEPOT_ID.HasValue Then
            P_DEPOT_IDParameter = New ObjectParameter("P_DEPOT_ID", P_DEPOT_ID)
        Else
            P_DEPOT_IDParameter = New ObjectParameter("P_DEPOT_ID", GetType(Decimal))
        End If

        Dim P_DESCRIPTIONParameter As ObjectParameter
        If P_DESCRIPTION IsNot Nothing Then
            P_DESCRIPTIONParameter = New ObjectParameter("P_DESCRIPTION", P_DESCRIPTION)
        Else
            P_DESCRIPTIONParameter = New ObjectParameter("P_DESCRIPTION", GetType(String))
        End If

        Dim P_NOTESParameter As ObjectParameter
        If P_NOTES IsNot Nothing Then
            P_NOTESParameter = New ObjectParameter("P_NOTES", P_NOTES)
        Else
            P_NOTESParameter = New ObjectParameter("P_NOTES", GetType(String))
        End If

        Dim P_USERNAMEParameter As ObjectParameter
        If P_USERNAME IsNot Nothing Then
            P_USERNAMEParameter = New ObjectParameter("P_USERNAME", P_USERNAME)
        Else
            P_USERNAMEParameter = New ObjectParameter("P_USERNAME", GetType(String))
        End If


        ' The seven arguments end with P_MSG, in the same order as the LPN settings update.
        Return DirectCast(Me, IObjectContextAdapter).ObjectContext.ExecuteFunction("PK_INVT_MAIN_SP_TMT_ITEM_PRICING_UPDATE", P_IDParameter, P_OWNER_IDParameter, P_DEPOT_IDParameter, P_DESCRIPTIONParameter, P_NOTESParameter, P_USERNAMEParameter, P_MSG)
    End Function

    ''' <summary>
    ''' Deletes one pricing line by P_ID.
    ''' </summary>
    Public Overridable Function PK_INVT_MAIN_SP_TMT_ITEM_PRICINGLINES_DEL(P_ID As Nullable(Of Decimal), P_USERNAME As String, P_MSG As ObjectParameter) As Integer
        ' This is a single-line delete. Removing several pricing lines means one call for each.
        Dim P_IDParameter As ObjectParameter
        If P_ID.HasValue Then
            P_IDParameter = New ObjectParameter("P_ID", P_ID)
        Else
            P_IDParameter = New ObjectParameter("P_ID", GetType(Decimal))
        End If

        Dim P_USERNAMEParameter As ObjectParameter
        If P_USERNAME IsNot Nothing Then
            P_USERNAMEParameter = New ObjectParameter("P_USERNAME", P_USERNAME)
        Else
            P_USERNAMEParameter = New ObjectParameter("P_USERNAME", GetType(String))
        End If


        ' Only the id, the user name and the caller's P_MSG are sent.
        Return DirectCast(Me, IObjectContextAdapter).ObjectContext.ExecuteFunction("PK_INVT_MAIN_SP_TMT_ITEM_PRICINGLINES_DEL", P_IDParameter, P_USERNAMEParameter, P_MSG)
    End Function

    ''' <summary>
    ''' P_NEW_VALUE is Decimal and has no range check here. Nothing is sent as NULL.
    ''' </summary>
    Public Overridable Function PK_INVT_MAIN_SP_TMT_ITEM_PRICINGLINES_UPD(P_ID As Nullable(Of Decimal), P_NEW_VALUE As Nullable(Of Decimal), P_USERNAME As String, P_MSG As ObjectParameter) As Integer
        Dim P_IDParameter As ObjectParameter
        If P_ID.HasValue Then
            P_IDParameter = New ObjectParameter("P_ID", P_ID)
        Else
            P_IDParameter = New ObjectParameter("P_ID", GetType(Decimal))
        End If

        Dim P_NEW_VALUEParameter As ObjectParameter
        If P_NEW_VALUE.HasValue Then
            ' A price such as 19.99D keeps its two decimals as a Decimal. Whether more places
            ' survive is decided by the database column, not by this method.
            P_NEW_VALUEParameter = New ObjectParameter("P_NEW_VALUE", P_NEW_VALUE)
        Else
            P_NEW_VALUEParameter = New ObjectParameter("P_NEW_VALUE", GetType(Decimal))
        End If

        Dim P_USERNAMEParameter As ObjectParameter
        If P_USERNAME IsNot Nothing Then
            P_USERNAMEParameter = New ObjectParameter("P_USERNAME", P_USERNAME)
        Else
            P_USERNAMEParameter = New ObjectParameter("P_USERNAME", GetType(String))
        End If


        ' The call sends three inputs and P_MSG.
        Return DirectCast(Me, IObjectContextAdapter).ObjectContext.ExecuteFunction("PK_INVT_MAIN_SP_TMT_ITEM_PRICINGLINES_UPD", P_IDParameter, P_NEW_VALUEParameter, P_USERNAMEParameter, P_MSG)
    End Function

    ''' <summary>
    ''' Sends the pricing id together with owner, depot and user name. P_MSG is the only output.
    ''' </summary>
    Public Overridable Function PK_INVT_MAIN_SP_PRICING_ITEMS(P_PRICING_ID As Nullable(Of Decimal), P_OWNER_ID As Nullable(Of Decimal), P_DEPOT_ID As Nullable(Of Decimal), P_USERNAME As String, P_MSG As ObjectParameter) As Integer
        ' The pricing id, owner and depot are Nullable Decimals, and each becomes NULL on its own
        ' when missing.
        Dim P_PRICING_IDParameter As ObjectParameter
        If P_PRICING_ID.HasValue Then
            P_PRICING_IDParameter = New ObjectParameter("P_PRICING_ID", P_PRICING_ID)
        Else
            P_PRICING_IDParameter = New ObjectParameter("P_PRICING_ID", GetType(Decimal))
        End If

        Dim P_OWNER_IDParameter As ObjectParameter
        If P_OWNER_ID.HasValue Then
            P_OWNER_IDParameter = New ObjectParameter("P_OWNER_ID", P_OWNER_ID)
        Else
            P_OWNER_IDParameter = New ObjectParameter("P_OWNER_ID", GetType(Decimal))
        End If

        Dim P_DEPOT_IDParameter As ObjectParameter
        If P_DEPOT_ID.HasValue Then
            P_DEPOT_IDParameter = New ObjectParameter("P_DEPOT_ID", P_DEPOT_ID)
        Else
            P_DEPOT_IDParameter = New ObjectParameter("P_DEPOT_ID", GetType(Decimal))
        End If

        Dim P_USERNAMEParameter As ObjectParameter
        If P_USERNAME IsNot Nothing Then
            P_USERNAMEParameter = New ObjectParameter("P_USERNAME", P_USERNAME)
        Else
            P_USERNAMEParameter = New ObjectParameter("P_USERNAME", GetType(String))
        End If


        ' The five arguments end with P_MSG, and nothing else is read back by this method.
        Return DirectCast(Me, IObjectContextAdapter).ObjectContext.ExecuteFunction("PK_INVT_MAIN_SP_PRICING_ITEMS", P_PRICING_IDParameter, P_OWNER_IDParameter, P_DEPOT_IDParameter, P_USERNAMEParameter, P_MSG)
    End Function

    ''' <summary>
    ''' The user is sent as a Decimal P_USER_ID and the creator as a String P_CREATED_BY. P_TYPE is
    ''' a String sent unchanged. P_RETURNVALUE and P_MSG are outputs.
    ''' </summary>
    Public Overridable Function PK_INVT_INVENTORIES_TIN_INVENTORY_TASKS_CREATE2(P_INVENTORY_ID As Nullable(Of Decimal), P_USER_ID As Nullable(Of Decimal), P_COUNT As Nullable(Of Decimal), P_TYPE As String, P_CREATED_BY As String, P_RETURNVALUE As ObjectParameter, P_MSG As ObjectParameter) As Integer
        ' P_USER_ID is numeric while P_CREATED_BY is text. Nothing here checks that they name the
        ' same user.
        Dim P_INVENTORY_IDParameter As ObjectParameter
        If P_INVENTORY_ID.HasValue Then
            P_INVENTORY_IDParameter = New ObjectParameter("P_INVENTORY_ID", P_INVENTORY_ID)
        Else
            P_INVENTORY_IDParameter = New ObjectParameter("P_INVENTORY_ID", GetType(Decimal))
        End If

        Dim P_USER_IDParameter As ObjectParameter
        If P_USER_ID.HasValue Then
            P_USER_IDParameter = New ObjectParameter("P_USER_ID", P_USER_ID)
        Else
            P_USER_IDParameter = New ObjectParameter("P_USER_ID", GetType(Decimal))
        End If

        Dim P_COUNTParameter As ObjectParameter
        If P_COUNT.HasValue Then
            P_COUNTParameter = New ObjectParameter("P_COUNT", P_COUNT)
        Else
            P_COUNTParameter = New ObjectParameter("P_COUNT", GetType(Decimal))
        End If

        Dim P_TYPEParameter As ObjectParameter
        If P_TYPE IsNot Nothing Then
            ' P_TYPE is free text at this layer. The values the procedure accepts are not listed
            ' anywhere in this class.
            P_TYPEParameter = New ObjectParameter("P_TYPE", P_TYPE)
        Else
            P_TYPEParameter = New ObjectParameter("P_TYPE", GetType(String))
        End If

        Dim P_CREATED_BYParameter As ObjectParameter
        If P_CREATED_BY IsNot Nothing Then
            ' The creator name follows the usual String pattern, so Nothing reaches the procedure
            ' as NULL.
            P_CREATED_BYParameter = New ObjectParameter("P_CREATED_BY", P_CREATED_BY)
        Else
            P_CREATED_BYParameter = New ObjectParameter("P_CREATED_BY", GetType(String))
        End If


        ' The two outputs come last, P_RETURNVALUE before P_MSG.
        Return DirectCast(Me, IObjectContextAdapter).ObjectContext.ExecuteFunction("PK_INVT_INVENTORIES_TIN_INVENTORY_TASKS_CREATE2", P_INVENTORY_IDParameter, P_USER_IDParameter, P_COUNTParameter, P_TYPEParameter, P_CREATED_BYParameter, P_RETURNVALUE, P_MSG)
    End Function

    ''' <summary>
    ''' P_OBJECT_NAME and P_OBJECT_VALUE are both Strings, so any numeric or date value must be
    ''' formatted by the caller before the call.
    ''' </summary>
    Public Overridable Function PK_INVT_INVENTORIES_TIN_INVENTORY_COUNTS_FIX(P_OWNER_ID As Nullable(Of Decimal), P_DEPOT_ID As Nullable(Of Decimal), P_INVC_ID As Nullable(Of Decimal), P_OBJECT_NAME As String, P_OBJECT_VALUE As String, P_CREATED_BY As String, P_MSG As ObjectParameter) As Integer
        ' The three ids are Decimal, and the two object fields further down are text.
        Dim P_OWNER_IDParameter As ObjectParameter
        If P_OWNER_ID.HasValue Then
            P_OWNER_IDParameter = New ObjectParameter("P_OWNER_ID", P_OWNER_ID)
        Else
            P_OWNER_IDParameter = New ObjectParameter("P_OWNER_ID", GetType(Decimal))
        End If

        Dim P_DEPOT_IDParameter As ObjectParameter
        If P_DEPOT_ID.HasValue Then
            P_DEPOT_IDParameter = New ObjectParameter("P_DEPOT_ID", P_DEPOT_ID)
        Else
            P_DEPOT_IDParameter = New ObjectParameter("P_DEPOT_ID", GetType(Decimal))
        End If

        Dim P_INVC_IDParameter As ObjectParameter
        If P_INVC_ID.HasValue Then
            P_INVC_IDParameter = New ObjectParameter("P_INVC_ID", P_INVC_ID)
        Else
            P_INVC_IDParameter = New ObjectParameter("P_INVC_ID", GetType(Decimal))
        End If

        Dim P_OBJECT_NAMEParameter As ObjectParameter
        If P_OBJECT_NAME IsNot Nothing Then
            P_OBJECT_NAMEParameter = New ObjectParameter("P_OBJECT_NAME", P_OBJECT_NAME)
        Else
            P_OBJECT_NAMEParameter = New ObjectParameter("P_OBJECT_NAME", GetType(String))
        End If

        Dim P_OBJECT_VALUEParameter As ObjectParameter
        If P_OBJECT_VALUE IsNot Nothing Then
            ' Formatting with the current culture can turn 12.5 into "12,5" on a machine that uses
            ' a comma as the decimal separator. CultureInfo.InvariantCulture gives "12.5" on every
            ' machine.
            P_OBJECT_VALUEParameter = New ObjectParameter("P_OBJECT_VALUE", P_OBJECT_VALUE)
        Else
            P_OBJECT_VALUEParameter = New ObjectParameter("P_OBJECT_VALUE", GetType(String))
        End If

        Dim P_CREATED_BYParameter As ObjectParameter
        If P_CREATED_BY IsNot Nothing Then
            P_CREATED_BYParameter = New ObjectParameter("P_CREATED_BY", P_CREATED_BY)
        Else
            P_CREATED_BYParameter = New ObjectParameter("P_CREATED_BY", GetType(String))
        End If


        ' The six inputs go in declaration order, followed by the caller's P_MSG.
        Return DirectCast(Me, IObjectContextAdapter).ObjectContext.ExecuteFunction("PK_INVT_INVENTORIES_TIN_INVENTORY_COUNTS_FIX", P_OWNER_IDParameter, P_DEPOT_IDParameter, P_INVC_IDParameter, P_OBJECT_NAMEParameter, P_OBJECT_VALUEParameter, P_CREATED_BYParameter, P_MSG)
    End Function

    ''' <summary>
    ''' Takes two Decimal ids. PK_MAINTENANCE_SP_USERTASK_CHANGE_ALL takes many task ids as one
    ''' String and an Integer for its second id.
    ''' </summary>
    Public Overridable Function PK_MAINTENANCE_SP_USERTASK_CHANGE(P_TASK_ID As Nullable(Of Decimal), P_USERTASK_ID As Nullable(Of Decimal), P_UNAME As String, P_MSG As ObjectParameter) As Integer
        ' Both ids are Nullable Decimals checked one at a time. A NULL user task id is sent as
        ' NULL, and the task id is still sent.
        Dim P_TASK_IDParameter As ObjectParameter
        If P_TASK_ID.HasValue Then
            P_TASK_IDParameter = New ObjectParameter("P_TASK_ID", P_TASK_ID)
        Else
            P_TASK_IDParameter = New ObjectParameter("P_TASK_ID", GetType(Decimal))
        End If

        Dim P_USERTASK_IDParameter As ObjectParameter
        If P_USERTASK_ID.HasValue Then
            P_USERTASK_IDParameter = New ObjectParameter("P_USERTASK_ID", P_USERTASK_ID)
        Else
            P_USERTASK_IDParameter = New ObjectParameter("P_USERTASK_ID", GetType(Decimal))
        End If

        Dim P_UNAMEParameter As ObjectParameter
        If P_UNAME IsNot Nothing Then
            P_UNAMEParameter = New ObjectParameter("P_UNAME", P_UNAME)
        Else
            P_UNAMEParameter = New ObjectParameter("P_UNAME", GetType(String))
        End If


        ' The call sends task id, user task id, user name and P_MSG.
        Return DirectCast(Me, IObjectContextAdapter).ObjectContext.ExecuteFunction("PK_MAINTENANCE_SP_USERTASK_CHANGE", P_TASK_IDParameter, P_USERTASK_IDParameter, P_UNAMEParameter, P_MSG)
    End Function

    ''' <summary>
    ''' The user is sent as P_CREATED_BY even though this is a delete. The name string must match
    ''' the procedure.
    ''' </summary>
    Public Overridable Function PK_INVT_INVENTORIES_TIN_INVENTORY_COUNTS_DELETE(P_INVC_ID As Nullable(Of Decimal), P_CREATED_BY As String, P_MSG As ObjectParameter) As Integer
        ' The count id is the only numeric input. The user travels under P_CREATED_BY.
        Dim P_INVC_IDParameter As ObjectParameter
        If P_INVC_ID.HasValue Then
            P_INVC_IDParameter = New ObjectParameter("P_INVC_ID", P_INVC_ID)
        Else
            P_INVC_IDParameter = New ObjectParameter("P_INVC_ID", GetType(Decimal))
        End If

        Dim P_CREATED_BYParameter As ObjectParameter
        If P_CREATED_BY IsNot Nothing Then
            P_CREATED_BYParameter = New ObjectParameter("P_CREATED_BY", P_CREATED_BY)
        Else
            P_CREATED_BYParameter = New ObjectParameter("P_CREATED_BY", GetType(String))
        End If


        ' Three arguments are sent, ending with the caller's P_MSG.
        Return DirectCast(Me, IObjectContextAdapter).ObjectContext.ExecuteFunction("PK_INVT_INVENTORIES_TIN_INVENTORY_COUNTS_DELETE", P_INVC_IDParameter, P_CREATED_BYParameter, P_MSG)
    End Function

    ''' <summary>
    ''' Sends inventory and setting type ids. PK_INVT_INVENTORIES_SP_INVC_SETTING_SIM takes the same
    ''' inputs but adds the P_LST_ID output.
    ''' </summary>
    Public Overridable Function PK_INVT_INVENTORIES_SP_INVC_SETTING(P_INVENTORY_ID As Nullable(Of Decimal), P_SETTING_TYPE_ID As Nullable(Of Decimal), P_USERNAME As String, P_MSG As ObjectParameter) As Integer
        ' The inventory id and setting type id are each Nullable Decimals.
        Dim P_INVENTORY_IDParameter As ObjectParameter
        If P_INVENTORY_ID.HasValue Then
            P_INVENTORY_IDParameter = New ObjectParameter("P_INVENTORY_ID", P_INVENTORY_ID)
        Else
            P_INVENTORY_IDParameter = New ObjectParameter("P_INVENTORY_ID", GetType(Decimal))
        End If

        Dim P_SETTING_TYPE_IDParameter As ObjectParameter
        If P_SETTING_TYPE_ID.HasValue Then
            P_SETTING_TYPE_IDParameter = New ObjectParameter("P_SETTING_TYPE_ID", P_SETTING_TYPE_ID)
        Else
            P_SETTING_TYPE_IDParameter = New ObjectParameter("P_SETTING_TYPE_ID", GetType(Decimal))
        End If

        Dim P_USERNAMEParameter As ObjectParameter
        If P_USERNAME IsNot Nothing Then
            P_USERNAMEParameter = New ObjectParameter("P_USERNAME", P_USERNAME)
        Else
            P_USERNAMEParameter = New ObjectParameter("P_USERNAME", GetType(String))
        End If


        ' Four arguments are sent, ending with P_MSG. There is no P_LST_ID output here.
        Return DirectCast(Me, IObjectContextAdapter).ObjectContext.ExecuteFunction("PK_INVT_INVENTORIES_SP_INVC_SETTING", P_INVENTORY_IDParameter, P_SETTING_TYPE_IDParameter, P_USERNAMEParameter, P_MSG)
    End Function

    ''' <summary>
    ''' Same inputs as PK_INVT_INVENTORIES_SP_INVC_SETTING. P_LST_ID is an extra caller-created
    ''' output, readable after the call.
    ''' </summary>
    Public Overridable Function PK_INVT_INVENTORIES_SP_INVC_SETTING_SIM(P_INVENTORY_ID As Nullable(Of Decimal), P_SETTING_TYPE_ID As Nullable(Of Decimal), P_USERNAME As String, P_MSG As ObjectParameter, P_LST_ID As ObjectParameter) As Integer
        ' The inputs are built exactly as in PK_INVT_INVENTORIES_SP_INVC_SETTING, so the same
        ' three values can be passed to either wrapper.
        Dim P_INVENTORY_IDParameter As ObjectParameter
        If P_INVENTORY_ID.HasValue Then
            P_INVENTORY_IDParameter = New ObjectParameter("P_INVENTORY_ID", P_INVENTORY_ID)
        Else
            P_INVENTORY_IDParameter = New ObjectParameter("P_INVENTORY_ID", GetType(Decimal))
        End If

        Dim P_SETTING_TYPE_IDParameter As ObjectParameter
        If P_SETTING_TYPE_ID.HasValue Then
            P_SETTING_TYPE_IDParameter = New ObjectParameter("P_SETTING_TYPE_ID", P_SETTING_TYPE_ID)
        Else
            P_SETTING_TYPE_IDParameter = New ObjectParameter("P_SETTING_TYPE_ID", GetType(Decimal))
        End If

        Dim P_USERNAMEParameter As ObjectParameter
        If P_USERNAME IsNot Nothing Then
            P_USERNAMEParameter = New ObjectParameter("P_USERNAME", P_USERNAME)
        Else
            P_USERNAMEParameter = New ObjectParameter("P_USERNAME", GetType(String))
        End If


        ' P_LST_ID is the last argument and is passed after P_MSG. Both are read from the caller's
        ' instances once this returns.
        Return DirectCast(Me, IObjectContextAdapter).ObjectContext.ExecuteFunction("PK_INVT_INVENTORIES_SP_INVC_SETTING_SIM", P_INVENTORY_IDParameter, P_SETTING_TYPE_IDParameter, P_USERNAMEParameter, P_MSG, P_LST_ID)
    End Function

    ''' <summary>
    ''' Sends only the inventory id and user name. P_MSG is the only output.
    ''' </summary>
    Public Overridable Function PK_INVT_INVENTORIES_SP_INVENTORY_LPNITEM_COPY(P_INVENTORY_ID As Nullable(Of Decimal), P_USERNAME As String, P_MSG As ObjectParameter) As Integer
        ' Only the inventory id and the user name are built. Each follows the usual null pattern.
        Dim P_INVENTORY_IDParameter As ObjectParameter
        If P_INVENTORY_ID.HasValue Then
            P_INVENTORY_IDParameter = New ObjectParameter("P_INVENTORY_ID", P_INVENTORY_ID)
        Else
            P_INVENTORY_IDParameter = New ObjectParameter("P_INVENTORY_ID", GetType(Decimal))
        End If

        Dim P_USERNAMEParameter As ObjectParameter
        If P_USERNAME IsNot Nothing Then
            P_USERNAMEParameter = New ObjectParameter("P_USERNAME", P_USERNAME)
        Else
            P_USERNAMEParameter = New ObjectParameter("P_USERNAME", GetType(String))
        End If


        ' The three arguments end with the caller's P_MSG.
        Return DirectCast(Me, IObjectContextAdapter).ObjectContext.ExecuteFunction("PK_INVT_INVENTORIES_SP_INVENTORY_LPNITEM_COPY", P_INVENTORY_IDParameter, P_USERNAMEParameter, P_MSG)
    End Function

    ''' <summary>
    ''' P_INCREMENT is sent as given, and Nothing becomes NULL. P_NEXTVAL is the output that returns
    ''' the value. The caller must create it with that name and read it after the call.
    ''' </summary>
    Public Overridable Function PK_UTIL_SP_SEQUENCE_NEXTVAL(P_SEQUENCE_NAME As String, P_INCREMENT As Nullable(Of Decimal), P_NEXTVAL As ObjectParameter) As Integer
        Dim P_SEQUENCE_NAMEParameter As ObjectParameter
        If P_SEQUENCE_NAME IsNot Nothing Then
            ' The sequence name is sent as a parameter value. It is not placed into command text
            ' by this method.
            P_SEQUENCE_NAMEParameter = New ObjectParameter("P_SEQUENCE_NAME", P_SEQUENCE_NAME)
        Else
            P_SEQUENCE_NAMEParameter = New ObjectParameter("P_SEQUENCE_NAME", GetType(String))
        End If

        Dim P_INCREMENTParameter As ObjectParameter
        If P_INCREMENT.HasValue Then
            ' P_INCREMENT = 5D is sent as 5. Nothing sends NULL, and what NULL means for the step
            ' is left to the procedure.
            P_INCREMENTParameter = New ObjectParameter("P_INCREMENT", P_INCREMENT)
        Else
            P_INCREMENTParameter = New ObjectParameter("P_INCREMENT", GetType(Decimal))
        End If


        ' The result comes back only through P_NEXTVAL, which is the third argument. The returned
        ' Integer is the provider's count for the call, not the next value.
        Return DirectCast(Me, IObjectContextAdapter).ObjectContext.ExecuteFunction("PK_UTIL_SP_SEQUENCE_NEXTVAL", P_SEQUENCE_NAMEParameter, P_INCREMENTParameter, P_NEXTVAL)
    End Function

    ''' <summary>
    ''' Import wizards return three outputs: P_MSG, P_INSERTED_ROWS and P_ROWS_READ. All three must
    ''' be caller-created and are read after the call.
    ''' </summary>
    Public Overridable Function PK_INVENTORY_SP_LPN_TRANSFER_IMPORT_WIZARD(P_PROCESS_ID As Nullable(Of Decimal), P_USERNAME As String, P_MSG As ObjectParameter, P_INSERTED_ROWS As ObjectParameter, P_ROWS_READ As ObjectParameter) As Integer
        ' The process id is a Nullable Decimal. The three outputs are passed through as the caller
        ' created them.
        Dim P_PROCESS_IDParameter As ObjectParameter
        If P_PROCESS_ID.HasValue Then
            P_PROCESS_IDParameter = New ObjectParameter("P_PROCESS_ID", P_PROCESS_ID)
        Else
            P_PROCESS_IDParameter = New ObjectParameter("P_PROCESS_ID", GetType(Decimal))
        End If

        Dim P_USERNAMEParameter As ObjectParameter
        If P_USERNAME IsNot Nothing Then
            P_USERNAMEParameter = New ObjectParameter("P_USERNAME", P_USERNAME)
        Else
            P_USERNAMEParameter = New ObjectParameter("P_USERNAME", GetType(String))
        End If


        ' The outputs are passed in the order P_MSG, P_INSERTED_ROWS, P_ROWS_READ, after the two
        ' inputs.
        Return DirectCast(Me, IObjectContextAdapter).ObjectContext.ExecuteFunction("PK_INVENTORY_SP_LPN_TRANSFER_IMPORT_WIZARD", P_PROCESS_IDParameter, P_USERNAMEParameter, P_MSG, P_INSERTED_ROWS, P_ROWS_READ)
    End Function

    ''' <summary>
    ''' Same argument shape as PK_INVENTORY_SP_LPN_TRANSFER_IMPORT_WIZARD, but calls a different
    ''' procedure.
    ''' </summary>
    Public Overridable Function PK_INVT_MAIN_SP_LPN_RELOCATE_IMPORT_WIZARD(P_PROCESS_ID As Nullable(Of Decimal), P_USERNAME As String, P_MSG As ObjectParameter, P_INSERTED_ROWS As ObjectParameter, P_ROWS_READ As ObjectParameter) As Integer
        ' This has the same two input blocks as the transfer wizard. Only the function import name
        ' below differs.
        Dim P_PROCESS_IDParameter As ObjectParameter
        If P_PROCESS_ID.HasValue Then
            P_PROCESS_IDParameter = New ObjectParameter("P_PROCESS_ID", P_PROCESS_ID)
        Else
            P_PROCESS_IDParameter = New ObjectParameter("P_PROCESS_ID", GetType(Decimal))
        End If

        Dim P_USERNAMEParameter As ObjectParameter
        If P_USERNAME IsNot Nothing Then
            P_USERNAMEParameter = New ObjectParameter("P_USERNAME", P_USERNAME)
        Else
            P_USERNAMEParameter = New ObjectParameter("P_USERNAME", GetType(String))
        End If


        ' The five arguments match the transfer wizard's order, so one set of caller code can
        ' build the outputs for either wizard.
        Return DirectCast(Me, IObjectContextAdapter).ObjectContext.ExecuteFunction("PK_INVT_MAIN_SP_LPN_RELOCATE_IMPORT_WIZARD", P_PROCESS_IDParameter, P_USERNAMEParameter, P_MSG, P_INSERTED_ROWS, P_ROWS_READ)
    End Function

    ''' <summary>
    ''' Paged tracking query. The two P_TRL_DATE_TRACKING_* bounds are Strings sent unchanged, so
    ''' their date format is the caller's responsibility. P_COUNT_ROWS is the only output and sits
    ''' in the middle of the argument list. It must be a caller-created ObjectParameter named
    ''' "P_COUNT_ROWS". Any filter left as Nothing is sent as NULL.
    ''' </summary>
    Public Overridable Function PK_INVT_MAIN_SP_TIN_TRACKING_LPNS_VO1(P_OWNER_ID As Nullable(Of Decimal), P_DEPOT_ID As Nullable(Of Decimal), P_MAI_SKU As String, P_MAI_DESCRIPTION As String, P_LPN_CODE As String, P_TRL_DATE_TRACKING_START As String, P_TRL_DATE_TRACKING_END As String, P_LPI_LOT As String, P_LPI_SERIAL As String, P_TRL_REASON As String, P_TRL_DOCUMENT As String, P_TRL_NOTES As String, P_TASK_ID As Nullable(Of Decimal), P_PROVIDER As String, P_CUSTOMER As String, P_STORE As String, P_COUNT_ROWS As ObjectParameter, P_SORT_EXPRESSION As String, P_SKIP As Nullable(Of Decimal), P_TAKE As Nullable(Of Decimal)) As Integer
        ' Twenty arguments are taken. P_COUNT_ROWS is the only one passed through, and the other
        ' nineteen are each wrapped by a block below.
        Dim P_OWNER_IDParameter As ObjectParameter
        If P_OWNER_ID.HasValue Then
            P_OWNER_IDParameter = New ObjectParameter("P_OWNER_ID", P_OWNER_ID)
        Else
            P_OWNER_IDParameter = New ObjectParameter("P_OWNER_ID", GetType(Decimal))
        End If

        Dim P_DEPOT_IDParameter As ObjectParameter
        If P_DEPOT_ID.HasValue Then
            P_DEPOT_IDParameter = New ObjectParameter("P_DEPOT_ID", P_DEPOT_ID)
        Else
            P_DEPOT_IDParameter = New ObjectParameter("P_DEPOT_ID", GetType(Decimal))
        End If

        Dim P_MAI_SKUParameter As ObjectParameter
        If P_MAI_SKU IsNot Nothing Then
            P_MAI_SKUParameter = New ObjectParameter("P_MAI_SKU", P_MAI_SKU)
        Else
            P_MAI_SKUParameter = New ObjectParameter("P_MAI_SKU", GetType(String))
        End If

        Dim P_MAI_DESCRIPTIONParameter As ObjectParameter
        If P_MAI_DESCRIPTION IsNot Nothing Then
            P_MAI_DESCRIPTIONParameter = New ObjectParameter("P_MAI_DESCRIPTION", P_MAI_DESCRIPTION)
        Else
            P_MAI_DESCRIPTIONParameter = New ObjectParameter("P_MAI_DESCRIPTION", GetType(String))
        End If

        Dim P_LPN_CODEParameter As ObjectParameter
        If P_LPN_CODE IsNot Nothing Then
            P_LPN_CODEParameter = New ObjectParameter("P_LPN_CODE", P_LPN_CODE)
        Else
            P_LPN_CODEParameter = New ObjectParameter("P_LPN_CODE", GetType(String))
        End If

        Dim P_TRL_DATE_TRACKING_STARTParameter As ObjectParameter
        If P_TRL_DATE_TRACKING_START IsNot Nothing Then
            ' The start bound is text. Formatting it with an explicit pattern and
            ' CultureInfo.InvariantCulture keeps it the same across machines.
            P_TRL_DATE_TRACKING_STARTParameter = New ObjectParameter("P_TRL_DATE_TRACKING_START", P_TRL_DATE_TRACKING_START)
        Else
            P_TRL_DATE_TRACKING_STARTParameter = New ObjectParameter("P_TRL_DATE_TRACKING_START", GetType(String))
        End If

        Dim P_TRL_DATE_TRACKING_ENDParameter As ObjectParameter
        If P_TRL_DATE_TRACKING_END IsNot Nothing Then
            ' The two bounds are checked independently. A start without an end sends the start
            ' text and NULL, and an end earlier than the start is sent unchanged.
            P_TRL_DATE_TRACKING_ENDParameter = New ObjectParameter("P_TRL_DATE_TRACKING_END", P_TRL_DATE_TRACKING_END)
        Else
            P_TRL_DATE_TRACKING_ENDParameter = New ObjectParameter("P_TRL_DATE_TRACKING_END", GetType(String))
        End If

        Dim P_LPI_LOTParameter As ObjectParameter
        If P_LPI_LOT IsNot Nothing Then
            P_LPI_LOTParameter = New ObjectParameter("P_LPI_LOT", P_LPI_LOT)
        Else
            P_LPI_LOTParameter = New ObjectParameter("P_LPI_LOT", GetType(String))
        End If

        Dim P_LPI_SERIALParameter As ObjectParameter
        If P_LPI_SERIAL IsNot Nothing Then
            P_LPI_SERIALParameter = New ObjectParameter("P_LPI_SERIAL", P_LPI_SERIAL)
        Else
            P_LPI_SERIALParameter = New ObjectParameter("P_LPI_SERIAL", GetType(String))
        End If

        Dim P_TRL_REASONParameter As ObjectParameter
        If P_TRL_REASON IsNot Nothing Then
            P_TRL_REASONParameter = New ObjectParameter("P_TRL_REASON", P_TRL_REASON)
        Else
            P_TRL_REASONParameter = New ObjectParameter("P_TRL_REASON", GetType(String))
        End If

        Dim P_TRL_DOCUMENTParameter As ObjectParameter
        If P_TRL_DOCUMENT IsNot Nothing Then
            P_TRL_DOCUMENTParameter = New ObjectParameter("P_TRL_DOCUMENT", P_TRL_DOCUMENT)
        Else
            P_TRL_DOCUMENTParameter = New ObjectParameter("P_TRL_DOCUMENT", GetType(String))
        End If

        Dim P_TRL_NOTESParameter As ObjectParameter
        If P_TRL_NOTES IsNot Nothing Then
            P_TRL_NOTESParameter = New ObjectParameter("P_TRL_NOTES", P_TRL_NOTES)
        Else
            P_TRL_NOTESParameter = New ObjectParameter("P_TRL_NOTES", GetType(String))
        End If

        Dim P_TASK_IDParameter As ObjectParameter
        If P_TASK_ID.HasValue Then
            ' P_TASK_ID is the only numeric filter apart from owner and depot. An Integer task id
            ' widens to Decimal.
            P_TASK_IDParameter = New ObjectParameter("P_TASK_ID", P_TASK_ID)
        Else
            P_TASK_IDParameter = New ObjectParameter("P_TASK_ID", GetType(Decimal))
        End If

        Dim P_PROVIDERParameter As ObjectParameter
        If P_PROVIDER IsNot Nothing Then
            P_PROVIDERParameter = New ObjectParameter("P_PROVIDER", P_PROVIDER)
        Else
            P_PROVIDERParameter = New ObjectParameter("P_PROVIDER", GetType(String))
        End If

        Dim P_CUSTOMERParameter As ObjectParameter
        If P_CUSTOMER IsNot Nothing Then
            P_CUSTOMERParameter = New ObjectParameter("P_CUSTOMER", P_CUSTOMER)
        Else
            P_CUSTOMERParameter = New ObjectParameter("P_CUSTOMER", GetType(String))
        End If

        Dim P_STOREParameter As ObjectParameter
        If P_STORE IsNot Nothing Then
            P_STOREParameter = New ObjectParameter("P_STORE", P_STORE)
        Else
            P_STOREParameter = New ObjectParameter("P_STORE", GetType(String))
        End If

        Dim P_SORT_EXPRESSIONParameter As ObjectParameter
        If P_SORT_EXPRESSION IsNot Nothing Then
            P_SORT_EXPRESSIONParameter = New ObjectParameter("P_SORT_EXPRESSION", P_SORT_EXPRESSION)
        Else
            P_SORT_EXPRESSIONParameter = New ObjectParameter("P_SORT_EXPRESSION", GetType(String))
        End If

        Dim P_SKIPParameter As ObjectParameter
        If P_SKIP.HasValue Then
            ' As in the items report, paging values are not worked out here. For page 2 of 50, a
            ' caller passes P_SKIP = 50 and P_TAKE = 50 under an offset-and-size use.
            P_SKIPParameter = New ObjectParameter("P_SKIP", P_SKIP)
        Else
            P_SKIPParameter = New ObjectParameter("P_SKIP", GetType(Decimal))
        End If

        Dim P_TAKEParameter As ObjectParameter
        If P_TAKE.HasValue Then
            P_TAKEParameter = New ObjectParameter("P_TAKE", P_TAKE)
        Else
            P_TAKEParameter = New ObjectParameter("P_TAKE", GetType(Decimal))
        End If


        ' P_COUNT_ROWS goes seventeenth, between P_STOREParameter and P_SORT_EXPRESSIONParameter,
        ' matching its position in the argument list.
        Return DirectCast(Me, IObjectContextAdapter).ObjectContext.ExecuteFunction("PK_INVT_MAIN_SP_TIN_TRACKING_LPNS_VO1", P_OWNER_IDParameter, P_DEPOT_IDParameter, P_MAI_SKUParameter, P_MAI_DESCRIPTIONParameter, P_LPN_CODEParameter, P_TRL_DATE_TRACKING_STARTParameter, P_TRL_DATE_TRACKING_ENDParameter, P_LPI_LOTParameter, P_LPI_SERIALParameter, P_TRL_REASONParameter, P_TRL_DOCUMENTParameter, P_TRL_NOTESParameter, P_TASK_IDParameter, P_PROVIDERParameter, P_CUSTOMERParameter, P_STOREParameter, P_COUNT_ROWS, P_SORT_EXPRESSIONParameter, P_SKIPParameter, P_TAKEParameter)
    End Function

    ''' <summary>
    ''' Separate procedure from PK_INVENTORY_SP_LPN_TRANSFER_IMPORT_WIZARD, with identical
    ''' arguments. Calling one does not run the other.
    ''' </summary>
    Public Overridable Function PK_INVENTORY_SP_LPN_TRANSFER_IMPORT_WIZARD1(P_PROCESS_ID As Nullable(Of Decimal), P_USERNAME As String, P_MSG As ObjectParameter, P_INSERTED_ROWS As ObjectParameter, P_ROWS_READ As ObjectParameter) As Integer
        ' The inputs are built the same way as in PK_INVENTORY_SP_LPN_TRANSFER_IMPORT_WIZARD.
        Dim P_PROCESS_IDParameter As ObjectParameter
        If P_PROCESS_ID.HasValue Then
            P_PROCESS_IDParameter = New ObjectParameter("P_PROCESS_ID", P_PROCESS_ID)
        Else
            P_PROCESS_IDParameter = New ObjectParameter("P_PROCESS_ID", GetType(Decimal))
        End If

        Dim P_USERNAMEParameter As ObjectParameter
        If P_USERNAME IsNot Nothing Then
            P_USERNAMEParameter = New ObjectParameter("P_USERNAME", P_USERNAME)
        Else
            P_USERNAMEParameter = New ObjectParameter("P_USERNAME", GetType(String))
        End If


        ' Only the function import name, which ends in 1, tells this call apart from the other
        ' transfer wizard. Everything else sent is the same.
        Return DirectCast(Me, IObjectContextAdapter).ObjectContext.ExecuteFunction("PK_INVENTORY_SP_LPN_TRANSFER_IMPORT_WIZARD1", P_PROCESS_IDParameter, P_USERNAMEParameter, P_MSG, P_INSERTED_ROWS, P_ROWS_READ)
    End Function

    ''' <summary>
    ''' Takes P_LOADER_PROCESS_ID where other wizards take P_PROCESS_ID. It also takes the setting
    ''' id. Both ids are Decimal.
    ''' </summary>
    Public Overridable Function PK_INVT_MAIN_SP_LPN_SETTING_IMPORT_WIZARD(P_LOADER_PROCESS_ID As Nullable(Of Decimal), P_LPNSETTING_ID As Nullable(Of Decimal), P_USERNAME As String, P_MSG As ObjectParameter, P_INSERTED_ROWS As ObjectParameter, P_ROWS_READ As ObjectParameter) As Integer
        ' Both ids are Nullable Decimals here, unlike the item pricing wizard, whose ids are
        ' Integers.
        Dim P_LOADER_PROCESS_IDParameter As ObjectParameter
        If P_LOADER_PROCESS_ID.HasValue Then
            P_LOADER_PROCESS_IDParameter = New ObjectParameter("P_LOADER_PROCESS_ID", P_LOADER_PROCESS_ID)
        Else
            P_LOADER_PROCESS_IDParameter = New ObjectParameter("P_LOADER_PROCESS_ID", GetType(Decimal))
        End If

        Dim P_LPNSETTING_IDParameter As ObjectParameter
        If P_LPNSETTING_ID.HasValue Then
            P_LPNSETTING_IDParameter = New ObjectParameter("P_LPNSETTING_ID", P_LPNSETTING_ID)
        Else
            P_LPNSETTING_IDParameter = New ObjectParameter("P_LPNSETTING_ID", GetType(Decimal))
        End If

        Dim P_USERNAMEParameter As ObjectParameter
        If P_USERNAME IsNot Nothing Then
            P_USERNAMEParameter = New ObjectParameter("P_USERNAME", P_USERNAME)
        Else
            P_USERNAMEParameter = New ObjectParameter("P_USERNAME", GetType(String))
        End If


        ' The three outputs follow the three inputs, in the same order as the other wizards.
        Return DirectCast(Me, IObjectContextAdapter).ObjectContext.ExecuteFunction("PK_INVT_MAIN_SP_LPN_SETTING_IMPORT_WIZARD", P_LOADER_PROCESS_IDParameter, P_LPNSETTING_IDParameter, P_USERNAMEParameter, P_MSG, P_INSERTED_ROWS, P_ROWS_READ)
    End Function

    ''' <summary>
    ''' Sends owner, depot and user name. P_MSG is the only output.
    ''' </summary>
    Public Overridable Function PK_REPLENISH_SP_CREATE_REPLENISH_JOBS(P_OWNER_ID As Nullable(Of Decimal), P_DEPOT_ID As Nullable(Of Decimal), P_USERNAME As String, P_MSG As ObjectParameter) As Integer
        ' Owner and depot are each sent as NULL on their own when missing.
        Dim P_OWNER_IDParameter As ObjectParameter
        If P_OWNER_ID.HasValue Then
            P_OWNER_IDParameter = New ObjectParameter("P_OWNER_ID", P_OWNER_ID)
        Else
            P_OWNER_IDParameter = New ObjectParameter("P_OWNER_ID", GetType(Decimal))
        End If

        Dim P_DEPOT_IDParameter As ObjectParameter
        If P_DEPOT_ID.HasValue Then
            P_DEPOT_IDParameter = New ObjectParameter("P_DEPOT_ID", P_DEPOT_ID)
        Else
            P_DEPOT_IDParameter = New ObjectParameter("P_DEPOT_ID", GetType(Decimal))
        End If

        Dim P_USERNAMEParameter As ObjectParameter
        If P_USERNAME IsNot Nothing Then
            P_USERNAMEParameter = New ObjectParameter("P_USERNAME", P_USERNAME)
        Else
            P_USERNAMEParameter = New ObjectParameter("P_USERNAME", GetType(String))
        End If


        ' The four arguments end with P_MSG.
        Return DirectCast(Me, IObjectContextAdapter).ObjectContext.ExecuteFunction("PK_REPLENISH_SP_CREATE_REPLENISH_JOBS", P_OWNER_IDParameter, P_DEPOT_IDParameter, P_USERNAMEParameter, P_MSG)
    End Function

    ''' <summary>
    ''' P_TRP_IDS is one String holding several ids, sent unchanged.
    ''' </summary>
    Public Overridable Function PK_REPLENISH_SP_REPLENISH_TASK_CONFIRM2(P_TRP_IDS As String, P_USERNAME As String, P_MSG As ObjectParameter) As Integer
        ' The id list is tested only for Nothing. An empty string is sent as a value.
        Dim P_TRP_IDSParameter As ObjectParameter
        If P_TRP_IDS IsNot Nothing Then
            P_TRP_IDSParameter = New ObjectParameter("P_TRP_IDS", P_TRP_IDS)
        Else
            P_TRP_IDSParameter = New ObjectParameter("P_TRP_IDS", GetType(String))
        End If

        Dim P_USERNAMEParameter As ObjectParameter
        If P_USERNAME IsNot Nothing Then
            P_USERNAMEParameter = New ObjectParameter("P_USERNAME", P_USERNAME)
        Else
            P_USERNAMEParameter = New ObjectParameter("P_USERNAME", GetType(String))
        End If


        ' Two inputs and P_MSG are sent.
        Return DirectCast(Me, IObjectContextAdapter).ObjectContext.ExecuteFunction("PK_REPLENISH_SP_REPLENISH_TASK_CONFIRM2", P_TRP_IDSParameter, P_USERNAMEParameter, P_MSG)
    End Function

    ''' <summary>
    ''' P_TASKS_ID is one String holding several task ids. The single-task wrappers take a Decimal
    ''' instead, and use P_UNAME where this one uses P_USERNAME.
    ''' </summary>
    Public Overridable Function PK_MAINTENANCE_SP_TASKS_CANCEL_ALL(P_TASKS_ID As String, P_USERNAME As String, P_MSG As ObjectParameter) As Integer
        ' For tasks 1001 and 1002 the caller builds one String, in the form the procedure parses,
        ' and sends it in one call rather than calling the single-task cancel twice.
        Dim P_TASKS_IDParameter As ObjectParameter
        If P_TASKS_ID IsNot Nothing Then
            P_TASKS_IDParameter = New ObjectParameter("P_TASKS_ID", P_TASKS_ID)
        Else
            P_TASKS_IDParameter = New ObjectParameter("P_TASKS_ID", GetType(String))
        End If

        Dim P_USERNAMEParameter As ObjectParameter
        If P_USERNAME IsNot Nothing Then
            P_USERNAMEParameter = New ObjectParameter("P_USERNAME", P_USERNAME)
        Else
            P_USERNAMEParameter = New ObjectParameter("P_USERNAME", GetType(String))
        End If


        ' One call covers every id in the String, and the outcome is read from the single P_MSG.
        Return DirectCast(Me, IObjectContextAdapter).ObjectContext.ExecuteFunction("PK_MAINTENANCE_SP_TASKS_CANCEL_ALL", P_TASKS_IDParameter, P_USERNAMEParameter, P_MSG)
    End Function

    ''' <summary>
    ''' Same argument shape as PK_MAINTENANCE_SP_TASKS_CANCEL_ALL.
    ''' </summary>
    Public Overridable Function PK_MAINTENANCE_SP_TASKS_ENABLE_ALL(P_TASKS_ID As String, P_USERNAME As String, P_MSG As ObjectParameter) As Integer
        ' This has the same blocks as the cancel-all wrapper, so the same id String can be passed
        ' to either.
        Dim P_TASKS_IDParameter As ObjectParameter
        If P_TASKS_ID IsNot Nothing Then
            P_TASKS_IDParameter = New ObjectParameter("P_TASKS_ID", P_TASKS_ID)
        Else
            P_TASKS_IDParameter = New ObjectParameter("P_TASKS_ID", GetType(String))
        End If

        Dim P_USERNAMEParameter As ObjectParameter
        If P_USERNAME IsNot Nothing Then
            P_USERNAMEParameter = New ObjectParameter("P_USERNAME", P_USERNAME)
        Else
            P_USERNAMEParameter = New ObjectParameter("P_USERNAME", GetType(String))
        End If


        ' Only the function import name differs from PK_MAINTENANCE_SP_TASKS_CANCEL_ALL.
        Return DirectCast(Me, IObjectContextAdapter).ObjectContext.ExecuteFunction("PK_MAINTENANCE_SP_TASKS_ENABLE_ALL", P_TASKS_IDParameter, P_USERNAMEParameter, P_MSG)
    End Function

    ''' <summary>
    ''' Same argument shape as the other P_PROCESS_ID import wizards.
    ''' </summary>
    Public Overridable Function PK_REPLENISH_SP_REPLENISH_LOC_IMPORT_WIZARD(P_PROCESS_ID As Nullable(Of Decimal), P_USERNAME As String, P_MSG As ObjectParameter, P_INSERTED_ROWS As ObjectParameter, P_ROWS_READ As ObjectParameter) As Integer
        ' The process id block matches the other P_PROCESS_ID wizards.
        Dim P_PROCESS_IDParameter As ObjectParameter
        If P_PROCESS_ID.HasValue Then
            P_PROCESS_IDParameter = New ObjectParameter("P_PROCESS_ID", P_PROCESS_ID)
        Else
            P_PROCESS_IDParameter = New ObjectParameter("P_PROCESS_ID", GetType(Decimal))
        End If

        Dim P_USERNAMEParameter As ObjectParameter
        If P_USERNAME IsNot Nothing Then
            P_USERNAMEParameter = New ObjectParameter("P_USERNAME", P_USERNAME)
        Else
            P_USERNAMEParameter = New ObjectParameter("P_USERNAME", GetType(String))
        End If


        ' The outputs are passed in the same order as in the other wizards: P_MSG,
        ' P_INSERTED_ROWS, P_ROWS_READ.
        Return DirectCast(Me, IObjectContextAdapter).ObjectContext.ExecuteFunction("PK_REPLENISH_SP_REPLENISH_LOC_IMPORT_WIZARD", P_PROCESS_IDParameter, P_USERNAMEParameter, P_MSG, P_INSERTED_ROWS, P_ROWS_READ)
    End Function

    ''' <summary>
    ''' P_USERTASK_IS is Integer and uses GetType(Integer) when null. Its name string must stay
    ''' exactly as the procedure declares it.
    ''' </summary>
    Public Overridable Function PK_MAINTENANCE_SP_USERTASK_CHANGE_ALL(P_TASK_IDS As String, P_USERTASK_IS As Nullable(Of Integer), P_USERNAME As String, P_MSG As ObjectParameter) As Integer
        Dim P_TASK_IDSParameter As ObjectParameter
        If P_TASK_IDS IsNot Nothing Then
            P_TASK_IDSParameter = New ObjectParameter("P_TASK_IDS", P_TASK_IDS)
        Else
            P_TASK_IDSParameter = New ObjectParameter("P_TASK_IDS", GetType(String))
        End If

        Dim P_USERTASK_ISParameter As ObjectParameter
        If P_USERTASK_IS.HasValue Then
            ' A Nullable(Of Integer) with a value is boxed as an Integer, which matches the
            ' GetType(Integer) in the Else branch. Under Option Strict On, a Decimal must be
            ' converted first, and CInt(2.5D) gives 2 by banker's rounding.
            P_USERTASK_ISParameter = New ObjectParameter("P_USERTASK_IS", P_USERTASK_IS)
        Else
            P_USERTASK_ISParameter = New ObjectParameter("P_USERTASK_IS", GetType(Integer))
        End If

        Dim P_USERNAMEParameter As ObjectParameter
        If P_USERNAME IsNot Nothing Then
            P_USERNAMEParameter = New ObjectParameter("P_USERNAME", P_USERNAME)
        Else
            P_USERNAMEParameter = New ObjectParameter("P_USERNAME", GetType(String))
        End If


        ' Four arguments are sent: the id String, the Integer, the user name and P_MSG.
        Return DirectCast(Me, IObjectContextAdapter).ObjectContext.ExecuteFunction("PK_MAINTENANCE_SP_USERTASK_CHANGE_ALL", P_TASK_IDSParameter, P_USERTASK_ISParameter, P_USERNAMEParameter, P_MSG)
    End Function

    ''' <summary>
    ''' Takes no user name. P_RPF_IDS is one String sent unchanged.
    ''' </summary>
    Public Overridable Function PK_REPLENISH_SP_CREATE_REPLENISH_JOBS2(P_RPF_IDS As String, P_MSG As ObjectParameter) As Integer
        ' The id list is the only input. An empty string is sent as a value rather than NULL.
        Dim P_RPF_IDSParameter As ObjectParameter
        If P_RPF_IDS IsNot Nothing Then
            P_RPF_IDSParameter = New ObjectParameter("P_RPF_IDS", P_RPF_IDS)
        Else
            P_RPF_IDSParameter = New ObjectParameter("P_RPF_IDS", GetType(String))
        End If


        ' Two arguments are sent: the id list and P_MSG.
        Return DirectCast(Me, IObjectContextAdapter).ObjectContext.ExecuteFunction("PK_REPLENISH_SP_CREATE_REPLENISH_JOBS2", P_RPF_IDSParameter, P_MSG)
    End Function

    ''' <summary>
    ''' P_LOCATIONS is one String in the same form as in
    ''' PK_INVT_INVENTORIES_SP_INVT_TASKLINE_CREATE. P_COUNT is Decimal. The user name goes as
    ''' P_USER.
    ''' </summary>
    Public Overridable Function PK_INVT_INVENTORIES_SP_INVT_TASKS_CREATE2(P_INVENTORY_ID As Nullable(Of Decimal), P_LOCATIONS As String, P_COUNT As Nullable(Of Decimal), P_USER As String, P_MSG As ObjectParameter) As Integer
        ' The inventory id and P_COUNT are Nullable Decimals, and P_LOCATIONS and P_USER are
        ' Strings.
        Dim P_INVENTORY_IDParameter As ObjectParameter
        If P_INVENTORY_ID.HasValue Then
            P_INVENTORY_IDParameter = New ObjectParameter("P_INVENTORY_ID", P_INVENTORY_ID)
        Else
            P_INVENTORY_IDParameter = New ObjectParameter("P_INVENTORY_ID", GetType(Decimal))
        End If

        Dim P_LOCATIONSParameter As ObjectParameter
        If P_LOCATIONS IsNot Nothing Then
            P_LOCATIONSParameter = New ObjectParameter("P_LOCATIONS", P_LOCATIONS)
        Else
            P_LOCATIONSParameter = New ObjectParameter("P_LOCATIONS", GetType(String))
        End If

        Dim P_COUNTParameter As ObjectParameter
        If P_COUNT.HasValue Then
            P_COUNTParameter = New ObjectParameter("P_COUNT", P_COUNT)
        Else
            P_COUNTParameter = New ObjectParameter("P_COUNT", GetType(Decimal))
        End If

        Dim P_USERParameter As ObjectParameter
        If P_USER IsNot Nothing Then
            P_USERParameter = New ObjectParameter("P_USER", P_USER)
        Else
            P_USERParameter = New ObjectParameter("P_USER", GetType(String))
        End If


        ' The five arguments follow the declaration order, with P_MSG last.
        Return DirectCast(Me, IObjectContextAdapter).ObjectContext.ExecuteFunction("PK_INVT_INVENTORIES_SP_INVT_TASKS_CREATE2", P_INVENTORY_IDParameter, P_LOCATIONSParameter, P_COUNTParameter, P_USERParameter, P_MSG)
    End Function

    ''' <summary>
    ''' Takes no user name, unlike most delete wrappers. Owner and depot are sent alongside the
    ''' inventory id. P_RETURNVALUE and P_MSG are outputs.
    ''' </summary>
    Public Overridable Function PK_INVT_INVENTORIES_TIN_INVENTORIES_DELETE(P_INVT_ID As Nullable(Of Decimal), P_OWNER_ID As Nullable(Of Decimal), P_DEPOT_ID As Nullable(Of Decimal), P_RETURNVALUE As ObjectParameter, P_MSG As ObjectParameter) As Integer
        ' The three ids are checked independently. An id given without owner and depot still sends
        ' NULL for those two.
        Dim P_INVT_IDParameter As ObjectParameter
        If P_INVT_ID.HasValue Then
            P_INVT_IDParameter = New ObjectParameter("P_INVT_ID", P_INVT_ID)
        Else
            P_INVT_IDParameter = New ObjectParameter("P_INVT_ID", GetType(Decimal))
        End If

        Dim P_OWNER_IDParameter As ObjectParameter
        If P_OWNER_ID.HasValue Then
            P_OWNER_IDParameter = New ObjectParameter("P_OWNER_ID", P_OWNER_ID)
        Else
            P_OWNER_IDParameter = New ObjectParameter("P_OWNER_ID", GetType(Decimal))
        End If

        Dim P_DEPOT_IDParameter As ObjectParameter
        If P_DEPOT_ID.HasValue Then
            P_DEPOT_IDParameter = New ObjectParameter("P_DEPOT_ID", P_DEPOT_ID)
        Else
            P_DEPOT_IDParameter = New ObjectParameter("P_DEPOT_ID", GetType(Decimal))
        End If


        ' The two outputs follow the three inputs, P_RETURNVALUE first.
        Return DirectCast(Me, IObjectContextAdapter).ObjectContext.ExecuteFunction("PK_INVT_INVENTORIES_TIN_INVENTORIES_DELETE", P_INVT_IDParameter, P_OWNER_IDParameter, P_DEPOT_IDParameter, P_RETURNVALUE, P_MSG)
    End Function

    ''' <summary>
    ''' P_TASKS_ID is one String of ids. P_RETURNVALUE and P_MSG are outputs.
    ''' </summary>
    Public Overridable Function PK_INVT_INVENTORIES_TIN_INVENTORY_TASKS_DELETE_ALL(P_TASKS_ID As String, P_USERNAME As String, P_RETURNVALUE As ObjectParameter, P_MSG As ObjectParameter) As Integer
        ' All ids go in one String. Deleting three tasks here is a single call with a single pair
        ' of outputs.
        Dim P_TASKS_IDParameter As ObjectParameter
        If P_TASKS_ID IsNot Nothing Then
            P_TASKS_IDParameter = New ObjectParameter("P_TASKS_ID", P_TASKS_ID)
        Else
            P_TASKS_IDParameter = New ObjectParameter("P_TASKS_ID", GetType(String))
        End If

        Dim P_USERNAMEParameter As ObjectParameter
        If P_USERNAME IsNot Nothing Then
            P_USERNAMEParameter = New ObjectParameter("P_USERNAME", P_USERNAME)
        Else
            P_USERNAMEParameter = New ObjectParameter("P_USERNAME", GetType(String))
        End If


        ' Two inputs and two outputs are sent, in declaration order.
        Return DirectCast(Me, IObjectContextAdapter).ObjectContext.ExecuteFunction("PK_INVT_INVENTORIES_TIN_INVENTORY_TASKS_DELETE_ALL", P_TASKS_IDParameter, P_USERNAMEParameter, P_RETURNVALUE, P_MSG)
    End Function

    ''' <summary>
    ''' Same argument shape as PK_MAINTENANCE_SP_TASKS_CANCEL_ALL, with P_USERNAME rather than
    ''' P_UNAME.
    ''' </summary>
    Public Overridable Function PK_MAINTENANCE_SP_TASKS_COMPLETE_ALL(P_TASKS_ID As String, P_USERNAME As String, P_MSG As ObjectParameter) As Integer
        ' The blocks are the same as in the other _ALL task wrappers.
        Dim P_TASKS_IDParameter As ObjectParameter
        If P_TASKS_ID IsNot Nothing Then
            P_TASKS_IDParameter = New ObjectParameter("P_TASKS_ID", P_TASKS_ID)
        Else
            P_TASKS_IDParameter = New ObjectParameter("P_TASKS_ID", GetType(String))
        End If

        Dim P_USERNAMEParameter As ObjectParameter
        If P_USERNAME IsNot Nothing Then
            P_USERNAMEParameter = New ObjectParameter("P_USERNAME", P_USERNAME)
        Else
            P_USERNAMEParameter = New ObjectParameter("P_USERNAME", GetType(String))
        End If


        ' Only the function import name sets this call apart from cancel-all and enable-all.
        Return DirectCast(Me, IObjectContextAdapter).ObjectContext.ExecuteFunction("PK_MAINTENANCE_SP_TASKS_COMPLETE_ALL", P_TASKS_IDParameter, P_USERNAMEParameter, P_MSG)
    End Function

    ''' <summary>
    ''' Same argument shape as PK_INVT_INVENTORIES_TIN_INVENTORY_COUNTS_DELETE, but calls a
    ''' different procedure.
    ''' </summary>
    Public Overridable Function PK_INVT_INVENTORIES_TIN_INVENTORY_COUNTS_SPLIT(P_INVC_ID As Nullable(Of Decimal), P_CREATED_BY As String, P_MSG As ObjectParameter) As Integer
        ' The count id and creator name are built exactly as in the counts delete wrapper.
        Dim P_INVC_IDParameter As ObjectParameter
        If P_INVC_ID.HasValue Then
            P_INVC_IDParameter = New ObjectParameter("P_INVC_ID", P_INVC_ID)
        Else
            P_INVC_IDParameter = New ObjectParameter("P_INVC_ID", GetType(Decimal))
        End If

        Dim P_CREATED_BYParameter As ObjectParameter
        If P_CREATED_BY IsNot Nothing Then
            P_CREATED_BYParameter = New ObjectParameter("P_CREATED_BY", P_CREATED_BY)
        Else
            P_CREATED_BYParameter = New ObjectParameter("P_CREATED_BY", GetType(String))
        End If


        ' Three arguments are sent, ending with P_MSG.
        Return DirectCast(Me, IObjectContextAdapter).ObjectContext.ExecuteFunction("PK_INVT_INVENTORIES_TIN_INVENTORY_COUNTS_SPLIT", P_INVC_IDParameter, P_CREATED_BYParameter, P_MSG)
    End Function

    ''' <summary>
    ''' P_DESCRIPTION is sent as given. An empty string is sent as a value, while Nothing is sent as
    ''' NULL.
    ''' </summary>
    Public Overridable Function PK_MAINTENANCE_SP_TASK_DESCRIPTION_EDIT(P_TASK_ID As Nullable(Of Decimal), P_DESCRIPTION As String, P_UNAME As String, P_MSG As ObjectParameter) As Integer
        Dim P_TASK_IDParameter As ObjectParameter
        If P_TASK_ID.HasValue Then
            P_TASK_IDParameter = New ObjectParameter("P_TASK_ID", P_TASK_ID)
        Else
            P_TASK_IDParameter = New ObjectParameter("P_TASK_ID", GetType(Decimal))
        End If

        Dim P_DESCRIPTIONParameter As ObjectParameter
        If P_DESCRIPTION IsNot Nothing Then
            ' Passing " " sends one space, not NULL. To clear the description through this wrapper
            ' the caller passes Nothing, if the procedure treats NULL that way.
            P_DESCRIPTIONParameter = New ObjectParameter("P_DESCRIPTION", P_DESCRIPTION)
        Else
            P_DESCRIPTIONParameter = New ObjectParameter("P_DESCRIPTION", GetType(String))
        End If

        Dim P_UNAMEParameter As ObjectParameter
        If P_UNAME IsNot Nothing Then
            P_UNAMEParameter = New ObjectParameter("P_UNAME", P_UNAME)
        Else
            P_UNAMEParameter = New ObjectParameter("P_UNAME", GetType(String))
        End If


        ' The four arguments end with P_MSG, and the user name travels as P_UNAME.
        Return DirectCast(Me, IObjectContextAdapter).ObjectContext.ExecuteFunction("PK_MAINTENANCE_SP_TASK_DESCRIPTION_EDIT", P_TASK_IDParameter, P_DESCRIPTIONParameter, P_UNAMEParameter, P_MSG)
    End Function

    ''' <summary>
    ''' P_VALUE applies to every task in P_TASKS_ID. It is sent once, with no range check here.
    ''' </summary>
    Public Overridable Function PK_MAINTENANCE_SP_TASKSPRIORITY_CHANGE_ALL(P_TASKS_ID As String, P_VALUE As Nullable(Of Decimal), P_USERNAME As String, P_MSG As ObjectParameter) As Integer
        ' The id list and the value are checked separately. A list with P_VALUE = Nothing sends
        ' the list and NULL.
        Dim P_TASKS_IDParameter As ObjectParameter
        If P_TASKS_ID IsNot Nothing Then
            P_TASKS_IDParameter = New ObjectParameter("P_TASKS_ID", P_TASKS_ID)
        Else
            P_TASKS_IDParameter = New ObjectParameter("P_TASKS_ID", GetType(String))
        End If

        Dim P_VALUEParameter As ObjectParameter
        If P_VALUE.HasValue Then
            P_VALUEParameter = New ObjectParameter("P_VALUE", P_VALUE)
        Else
            P_VALUEParameter = New ObjectParameter("P_VALUE", GetType(Decimal))
        End If

        Dim P_USERNAMEParameter As ObjectParameter
        If P_USERNAME IsNot Nothing Then
            P_USERNAMEParameter = New ObjectParameter("P_USERNAME", P_USERNAME)
        Else
            P_USERNAMEParameter = New ObjectParameter("P_USERNAME", GetType(String))
        End If


        ' One call carries the whole list, one value and one P_MSG.
        Return DirectCast(Me, IObjectContextAdapter).ObjectContext.ExecuteFunction("PK_MAINTENANCE_SP_TASKSPRIORITY_CHANGE_ALL", P_TASKS_IDParameter, P_VALUEParameter, P_USERNAMEParameter, P_MSG)
    End Function

    ''' <summary>
    ''' Bulk form of the item update. P_LPI_ID is a single String carrying several item ids in
    ''' whatever format the procedure parses. Each field is paired with a *_CHANGE string, and both
    ''' members of a pair are always sent. A NULL value therefore only differs from "leave
    ''' unchanged" through its flag, as the procedure reads it. Pass a flag and its value together.
    ''' </summary>
    Public Overridable Function PK_INVT_MAIN_SP_TIN_LPNITEMS_UPDATE_ALL(P_LPI_ID As String, P_USERNAME As String, P_MSG As ObjectParameter, P_LPI_LOT_CHANGE As String, P_LPI_LOT As String, P_LPI_EXPIRY_DATE_CHANGE As String, P_LPI_EXPIRY_DATE As Nullable(Of Date), P_LPI_CREATED_DATE_CHANGE As String, P_LPI_CREATED_DATE As Nullable(Of Date), P_LPI_WEIGHT_CHANGE As String, P_LPI_WEIGHT As Nullable(Of Decimal), P_LPI_SERIAL_CHANGE As String, P_LPI_SERIAL As String) As Integer
        Dim P_LPI_IDParameter As ObjectParameter
        If P_LPI_ID IsNot Nothing Then
            P_LPI_IDParameter = New ObjectParameter("P_LPI_ID", P_LPI_ID)
        Else
            P_LPI_IDParameter = New ObjectParameter("P_LPI_ID", GetType(String))
        End If

        Dim P_USERNAMEParameter As ObjectParameter
        If P_USERNAME IsNot Nothing Then
            P_USERNAMEParameter = New ObjectParameter("P_USERNAME", P_USERNAME)
        Else
            P_USERNAMEParameter = New ObjectParameter("P_USERNAME", GetType(String))
        End If

        Dim P_LPI_LOT_CHANGEParameter As ObjectParameter
        If P_LPI_LOT_CHANGE IsNot Nothing Then
            ' Each _CHANGE flag is a separate String with its own null test. A flag of Nothing
            ' becomes NULL even when its paired value is set.
            P_LPI_LOT_CHANGEParameter = New ObjectParameter("P_LPI_LOT_CHANGE", P_LPI_LOT_CHANGE)
        Else
            P_LPI_LOT_CHANGEParameter = New ObjectParameter("P_LPI_LOT_CHANGE", GetType(String))
        End If

        Dim P_LPI_LOTParameter As ObjectParameter
        If P_LPI_LOT IsNot Nothing Then
            P_LPI_LOTParameter = New ObjectParameter("P_LPI_LOT", P_LPI_LOT)
        Else
            P_LPI_LOTParameter = New ObjectParameter("P_LPI_LOT", GetType(String))
        End If

        Dim P_LPI_EXPIRY_DATE_CHANGEParameter As ObjectParameter
        If P_LPI_EXPIRY_DATE_CHANGE IsNot Nothing Then
            P_LPI_EXPIRY_DATE_CHANGEParameter = New ObjectParameter("P_LPI_EXPIRY_DATE_CHANGE", P_LPI_EXPIRY_DATE_CHANGE)
        Else
            P_LPI_EXPIRY_DATE_CHANGEParameter = New ObjectParameter("P_LPI_EXPIRY_DATE_CHANGE", GetType(String))
        End If

        Dim P_LPI_EXPIRY_DATEParameter As ObjectParameter
        If P_LPI_EXPIRY_DATE.HasValue Then
            ' The expiry date pair follows the same rule. A date with a NULL flag and a NULL date
            ' with a set flag are both sent as given.
            P_LPI_EXPIRY_DATEParameter = New ObjectParameter("P_LPI_EXPIRY_DATE", P_LPI_EXPIRY_DATE)
        Else
            P_LPI_EXPIRY_DATEParameter = New ObjectParameter("P_LPI_EXPIRY_DATE", GetType(Date))
        End If

        Dim P_LPI_CREATED_DATE_CHANGEParameter As ObjectParameter
        If P_LPI_CREATED_DATE_CHANGE IsNot Nothing Then
            P_LPI_CREATED_DATE_CHANGEParameter = New ObjectParameter("P_LPI_CREATED_DATE_CHANGE", P_LPI_CREATED_DATE_CHANGE)
        Else
            P_LPI_CREATED_DATE_CHANGEParameter = New ObjectParameter("P_LPI_CREATED_DATE_CHANGE", GetType(String))
        End If

        Dim P_LPI_CREATED_DATEParameter As ObjectParameter
        If P_LPI_CREATED_DATE.HasValue Then
            P_LPI_CREATED_DATEParameter = New ObjectParameter("P_LPI_CREATED_DATE", P_LPI_CREATED_DATE)
        Else
            P_LPI_CREATED_DATEParameter = New ObjectParameter("P_LPI_CREATED_DATE", GetType(Date))
        End If

        Dim P_LPI_WEIGHT_CHANGEParameter As ObjectParameter
        If P_LPI_WEIGHT_CHANGE IsNot Nothing Then
            P_LPI_WEIGHT_CHANGEParameter = New ObjectParameter("P_LPI_WEIGHT_CHANGE", P_LPI_WEIGHT_CHANGE)
        Else
            P_LPI_WEIGHT_CHANGEParameter = New ObjectParameter("P_LPI_WEIGHT_CHANGE", GetType(String))
        End If

        Dim P_LPI_WEIGHTParameter As ObjectParameter
        If P_LPI_WEIGHT.HasValue Then
            ' Unlike the single-item update, this bulk update has no quality-state pair, so it
            ' cannot change P_LPI_QA_STATE_ID.
            P_LPI_WEIGHTParameter = New ObjectParameter("P_LPI_WEIGHT", P_LPI_WEIGHT)
        Else
            P_LPI_WEIGHTParameter = New ObjectParameter("P_LPI_WEIGHT", GetType(Decimal))
        End If

        Dim P_LPI_SERIAL_CHANGEParameter As ObjectParameter
        If P_LPI_SERIAL_CHANGE IsNot Nothing Then
            P_LPI_SERIAL_CHANGEParameter = New ObjectParameter("P_LPI_SERIAL_CHANGE", P_LPI_SERIAL_CHANGE)
        Else
            P_LPI_SERIAL_CHANGEParameter = New ObjectParameter("P_LPI_SERIAL_CHANGE", GetType(String))
        End If

        Dim P_LPI_SERIALParameter As ObjectParameter
        If P_LPI_SERIAL IsNot Nothing Then
            P_LPI_SERIALParameter = New ObjectParameter("P_LPI_SERIAL", P_LPI_SERIAL)
        Else
            P_LPI_SERIALParameter = New ObjectParameter("P_LPI_SERIAL", GetType(String))
        End If


        ' Thirteen arguments are sent. P_MSG is third, and each flag comes just before its value.
        Return DirectCast(Me, IObjectContextAdapter).ObjectContext.ExecuteFunction("PK_INVT_MAIN_SP_TIN_LPNITEMS_UPDATE_ALL", P_LPI_IDParameter, P_USERNAMEParameter, P_MSG, P_LPI_LOT_CHANGEParameter, P_LPI_LOTParameter, P_LPI_EXPIRY_DATE_CHANGEParameter, P_LPI_EXPIRY_DATEParameter, P_LPI_CREATED_DATE_CHANGEParameter, P_LPI_CREATED_DATEParameter, P_LPI_WEIGHT_CHANGEParameter, P_LPI_WEIGHTParameter, P_LPI_SERIAL_CHANGEParameter, P_LPI_SERIALParameter)
    End Function

    ''' <summary>
    ''' P_LSL_IDS holds several setting-line ids in one String, sent unchanged.
    ''' </summary>
    Public Overridable Function PK_INVT_MAIN_SP_LPN_SETTINGLINES_DELETE(P_LSL_IDS As String, P_USERNAME As String, P_MSG As ObjectParameter) As Integer
        ' The id list is tested only for Nothing.
        Dim P_LSL_IDSParameter As ObjectParameter
        If P_LSL_IDS IsNot Nothing Then
            P_LSL_IDSParameter = New ObjectParameter("P_LSL_IDS", P_LSL_IDS)
        Else
            P_LSL_IDSParameter = New ObjectParameter("P_LSL_IDS", GetType(String))
        End If

        Dim P_USERNAMEParameter As ObjectParameter
        If P_USERNAME IsNot Nothing Then
            P_USERNAMEParameter = New ObjectParameter("P_USERNAME", P_USERNAME)
        Else
            P_USERNAMEParameter = New ObjectParameter("P_USERNAME", GetType(String))
        End If


        ' One call deletes whatever the procedure reads from the list, and reports through one
        ' P_MSG.
        Return DirectCast(Me, IObjectContextAdapter).ObjectContext.ExecuteFunction("PK_INVT_MAIN_SP_LPN_SETTINGLINES_DELETE", P_LSL_IDSParameter, P_USERNAMEParameter, P_MSG)
    End Function

    ''' <summary>
    ''' Unlike the other wizards, both ids are Integer, so the null branches use GetType(Integer).
    ''' </summary>
    Public Overridable Function PK_INVT_MAIN_SP_ITEM_PRICING_IMPORT_WIZARD(P_LOADER_PROCESS_ID As Nullable(Of Integer), P_ITEMPRICING_ID As Nullable(Of Integer), P_USERNAME As String, P_MSG As ObjectParameter, P_INSERTED_ROWS As ObjectParameter, P_ROWS_READ As ObjectParameter) As Integer
        Dim P_LOADER_PROCESS_IDParameter As ObjectParameter
        If P_LOADER_PROCESS_ID.HasValue Then
            ' An Integer id is boxed as Integer, which matches GetType(Integer) in the Else
            ' branch. A Decimal id needs CInt or a similar conversion before the call, and that
            ' conversion rounds fractions.
            P_LOADER_PROCESS_IDParameter = New ObjectParameter("P_LOADER_PROCESS_ID", P_LOADER_PROCESS_ID)
        Else
            P_LOADER_PROCESS_IDParameter = New ObjectParameter("P_LOADER_PROCESS_ID", GetType(Integer))
        End If

        Dim P_ITEMPRICING_IDParameter As ObjectParameter
        If P_ITEMPRICING_ID.HasValue Then
            P_ITEMPRICING_IDParameter = New ObjectParameter("P_ITEMPRICING_ID", P_ITEMPRICING_ID)
        Else
            P_ITEMPRICING_IDParameter = New ObjectParameter("P_ITEMPRICING_ID", GetType(Integer))
        End If

        Dim P_USERNAMEParameter As ObjectParameter
        If P_USERNAME IsNot Nothing Then
            P_USERNAMEParameter = New ObjectParameter("P_USERNAME", P_USERNAME)
        Else
            P_USERNAMEParameter = New ObjectParameter("P_USERNAME", GetType(String))
        End If


        ' The three outputs follow the three inputs, as in the other wizards.
        Return DirectCast(Me, IObjectContextAdapter).ObjectContext.ExecuteFunction("PK_INVT_MAIN_SP_ITEM_PRICING_IMPORT_WIZARD", P_LOADER_PROCESS_IDParameter, P_ITEMPRICING_IDParameter, P_USERNAMEParameter, P_MSG, P_INSERTED_ROWS, P_ROWS_READ)
    End Function

    ''' <summary>
    ''' Inputs are P_COUNTS and P_NOTE, while the update wrapper uses P_COUNT and P_NOTES.
    ''' P_INVENTORYTYPE_ID is Integer, so its null branch uses GetType(Integer). P_RETURNVALUE and
    ''' P_MSG are caller-created outputs.
    ''' </summary>
    Public Overridable Function PK_INVT_INVENTORIES_TIN_INVENTORIES_CREATE(P_NAME As String, P_OWNER_ID As Nullable(Of Decimal), P_DEPOT_ID As Nullable(Of Decimal), P_COUNTS As Nullable(Of Decimal), P_DATE_START As Nullable(Of Date), P_NOTE As String, P_INVENTORYTYPE_ID As Nullable(Of Integer), P_RETURNVALUE As ObjectParameter, P_USERNAME As String, P_MSG As ObjectParameter) As Integer
        Dim P_NAMEParameter As ObjectParameter
        If P_NAME IsNot Nothing Then
            P_NAMEParameter = New ObjectParameter("P_NAME", P_NAME)
        Else
            P_NAMEParameter = New ObjectParameter("P_NAME", GetType(String))
        End If

        Dim P_OWNER_IDParameter As ObjectParameter
        If P_OWNER_ID.HasValue Then
            P_OWNER_IDParameter = New ObjectParameter("P_OWNER_ID", P_OWNER_ID)
        Else
            P_OWNER_IDParameter = New ObjectParameter("P_OWNER_ID", GetType(Decimal))
        End If

        Dim P_DEPOT_IDParameter As ObjectParameter
        If P_DEPOT_ID.HasValue Then
            P_DEPOT_IDParameter = New ObjectParameter("P_DEPOT_ID", P_DEPOT_ID)
        Else
            P_DEPOT_IDParameter = New ObjectParameter("P_DEPOT_ID", GetType(Decimal))
        End If

        Dim P_COUNTSParameter As ObjectParameter
        If P_COUNTS.HasValue Then
            ' The parameter name is P_COUNTS, so using the update wrapper's P_COUNT here would not
            ' bind. Three counts are sent as 3.
            P_COUNTSParameter = New ObjectParameter("P_COUNTS", P_COUNTS)
        Else
            P_COUNTSParameter = New ObjectParameter("P_COUNTS", GetType(Decimal))
        End If

        Dim P_DATE_STARTParameter As ObjectParameter
        If P_DATE_START.HasValue Then
            P_DATE_STARTParameter = New ObjectParameter("P_DATE_START", P_DATE_START)
        Else
            P_DATE_STARTParameter = New ObjectParameter("P_DATE_START", GetType(Date))
        End If

        Dim P_NOTEParameter As ObjectParameter
        If P_NOTE IsNot Nothing Then
            P_NOTEParameter = New ObjectParameter("P_NOTE", P_NOTE)
        Else
            P_NOTEParameter = New ObjectParameter("P_NOTE", GetType(String))
        End If

        Dim P_INVENTORYTYPE_IDParameter As ObjectParameter
        If P_INVENTORYTYPE_ID.HasValue Then
            ' This is the only Integer input in this wrapper. Under Option Strict On, a Decimal
            ' type id must be converted before the call.
            P_INVENTORYTYPE_IDParameter = New ObjectParameter("P_INVENTORYTYPE_ID", P_INVENTORYTYPE_ID)
        Else
            P_INVENTORYTYPE_IDParameter = New ObjectParameter("P_INVENTORYTYPE_ID", GetType(Integer))
        End If

        Dim P_USERNAMEParameter As ObjectParameter
        If P_USERNAME IsNot Nothing Then
            P_USERNAMEParameter = New ObjectParameter("P_USERNAME", P_USERNAME)
        Else
            P_USERNAMEParameter = New ObjectParameter("P_USERNAME", GetType(String))
        End If


        ' P_RETURNVALUE sits between P_INVENTORYTYPE_IDParameter and P_USERNAMEParameter in the
        ' call, and P_MSG comes last.
        Return DirectCast(Me, IObjectContextAdapter).ObjectContext.ExecuteFunction("PK_INVT_INVENTORIES_TIN_INVENTORIES_CREATE", P_NAMEParameter, P_OWNER_IDParameter, P_DEPOT_IDParameter, P_COUNTSParameter, P_DATE_STARTParameter, P_NOTEParameter, P_INVENTORYTYPE_IDParameter, P_RETURNVALUE, P_USERNAMEParameter, P_MSG)
    End Function

    ''' <summary>
    ''' Takes Integer ids and a Decimal quantity. The procedure returns an item id through
    ''' P_DST_LPNITEM_ID, which the caller must create with that exact name before the call. Its
    ''' Value is readable only after ExecuteFunction returns.
    ''' </summary>
    Public Overridable Function PK_INVT_MAIN_SP_EDIT_QUALITY_STATE2(P_LPNITEM_ID As Nullable(Of Integer), P_NEW_QUALITY_STATE_ID As Nullable(Of Integer), P_QTY As Nullable(Of Decimal), P_USERNAME As String, P_MSG As ObjectParameter, P_DST_LPNITEM_ID As ObjectParameter) As Integer
        Dim P_LPNITEM_IDParameter As ObjectParameter
        If P_LPNITEM_ID.HasValue Then
            ' Both ids are Integers, while P_QTY below is Decimal. A caller coming from the first
            ' quality-state wrapper, which takes a String id, must convert "17" to 17.
            P_LPNITEM_IDParameter = New ObjectParameter("P_LPNITEM_ID", P_LPNITEM_ID)
        Else
            P_LPNITEM_IDParameter = New ObjectParameter("P_LPNITEM_ID", GetType(Integer))
        End If

        Dim P_NEW_QUALITY_STATE_IDParameter As ObjectParameter
        If P_NEW_QUALITY_STATE_ID.HasValue Then
            P_NEW_QUALITY_STATE_IDParameter = New ObjectParameter("P_NEW_QUALITY_STATE_ID", P_NEW_QUALITY_STATE_ID)
        Else
            P_NEW_QUALITY_STATE_IDParameter = New ObjectParameter("P_NEW_QUALITY_STATE_ID", GetType(Integer))
        End If

        Dim P_QTYParameter As ObjectParameter
        If P_QTY.HasValue Then
            ' P_QTY = 4.5D is sent as 4.5. Nothing sends NULL, and no comparison with the item's
            ' stock is made here.
            P_QTYParameter = New ObjectParameter("P_QTY", P_QTY)
        Else
            P_QTYParameter = New ObjectParameter("P_QTY", GetType(Decimal))
        End If

        Dim P_USERNAMEParameter As ObjectParameter
        If P_USERNAME IsNot Nothing Then
            P_USERNAMEParameter = New ObjectParameter("P_USERNAME", P_USERNAME)
        Else
            P_USERNAMEParameter = New ObjectParameter("P_USERNAME", GetType(String))
        End If


        ' The caller's P_MSG and P_DST_LPNITEM_ID are the last two arguments, in that order.
        Return DirectCast(Me, IObjectContextAdapter).ObjectContext.ExecuteFunction("PK_INVT_MAIN_SP_EDIT_QUALITY_STATE2", P_LPNITEM_IDParameter, P_NEW_QUALITY_STATE_IDParameter, P_QTYParameter, P_USERNAMEParameter, P_MSG, P_DST_LPNITEM_ID)
    End Function

    ''' <summary>
    ''' P_SKUS carries the item ids (MAI_ID) of the inventory as one comma list, for example
    ''' "12,15,20". P_MSG is an output.
    ''' </summary>
    Public Overridable Function PK_INVT_INVENTORIES_SP_INVTCOUNT_ITEMS_CREATE(P_INVENTORY_ID As Nullable(Of Decimal), P_SKUS As String, P_USERNAME As String, P_MSG As ObjectParameter) As Integer
        ' The inventory id is the only numeric input.
        Dim P_INVENTORY_IDParameter As ObjectParameter
        If P_INVENTORY_ID.HasValue Then
            P_INVENTORY_IDParameter = New ObjectParameter("P_INVENTORY_ID", P_INVENTORY_ID)
        Else
            P_INVENTORY_IDParameter = New ObjectParameter("P_INVENTORY_ID", GetType(Decimal))
        End If

        Dim P_SKUSParameter As ObjectParameter
        If P_SKUS IsNot Nothing Then
            P_SKUSParameter = New ObjectParameter("P_SKUS", P_SKUS)
        Else
            P_SKUSParameter = New ObjectParameter("P_SKUS", GetType(String))
        End If

        Dim P_USERNAMEParameter As ObjectParameter
        If P_USERNAME IsNot Nothing Then
            P_USERNAMEParameter = New ObjectParameter("P_USERNAME", P_USERNAME)
        Else
            P_USERNAMEParameter = New ObjectParameter("P_USERNAME", GetType(String))
        End If


        ' Three inputs and P_MSG are sent.
        Return DirectCast(Me, IObjectContextAdapter).ObjectContext.ExecuteFunction("PK_INVT_INVENTORIES_SP_INVTCOUNT_ITEMS_CREATE", P_INVENTORY_IDParameter, P_SKUSParameter, P_USERNAMEParameter, P_MSG)
    End Function

    ''' <summary>
    ''' Returns in P_QUERY_RESULT the text of the query over the counts of one inventory, and in
    ''' P_COUNT_QUERY the number of rows it has before paging. Both are caller-created outputs.
    ''' </summary>
    Public Overridable Function PK_INVT_INVENTORIES_SP_VIN_INVENTORY_COUNTS_VO3(P_INVENTORY_ID As Nullable(Of Decimal), P_SORT_EXPRESSION As String, P_SKIP As Nullable(Of Decimal), P_TAKE As Nullable(Of Decimal), P_QUERY_RESULT As ObjectParameter, P_COUNT_QUERY As ObjectParameter) As Integer
        ' Only the inventory id is numeric. Sort and paging values are sent as given.
        Dim P_INVENTORY_IDParameter As ObjectParameter
        If P_INVENTORY_ID.HasValue Then
            P_INVENTORY_IDParameter = New ObjectParameter("P_INVENTORY_ID", P_INVENTORY_ID)
        Else
            P_INVENTORY_IDParameter = New ObjectParameter("P_INVENTORY_ID", GetType(Decimal))
        End If

        Dim P_SORT_EXPRESSIONParameter As ObjectParameter
        If P_SORT_EXPRESSION IsNot Nothing Then
            P_SORT_EXPRESSIONParameter = New ObjectParameter("P_SORT_EXPRESSION", P_SORT_EXPRESSION)
        Else
            P_SORT_EXPRESSIONParameter = New ObjectParameter("P_SORT_EXPRESSION", GetType(String))
        End If

        Dim P_SKIPParameter As ObjectParameter
        If P_SKIP.HasValue Then
            P_SKIPParameter = New ObjectParameter("P_SKIP", P_SKIP)
        Else
            P_SKIPParameter = New ObjectParameter("P_SKIP", GetType(Decimal))
        End If

        Dim P_TAKEParameter As ObjectParameter
        If P_TAKE.HasValue Then
            P_TAKEParameter = New ObjectParameter("P_TAKE", P_TAKE)
        Else
            P_TAKEParameter = New ObjectParameter("P_TAKE", GetType(Decimal))
        End If


        ' The two outputs are the last arguments, P_QUERY_RESULT before P_COUNT_QUERY.
        Return DirectCast(Me, IObjectContextAdapter).ObjectContext.ExecuteFunction("PK_INVT_INVENTORIES_SP_VIN_INVENTORY_COUNTS_VO3", P_INVENTORY_IDParameter, P_SORT_EXPRESSIONParameter, P_SKIPParameter, P_TAKEParameter, P_QUERY_RESULT, P_COUNT_QUERY)
    End Function

    ''' <summary>
    ''' Same outputs as PK_INVT_INVENTORIES_SP_VIN_INVENTORY_COUNTS_VO3, for the results of the
    ''' inventory.
    ''' </summary>
    Public Overridable Function PK_INVT_INVENTORIES_SP_TIN_INVENTORY_RESULTS(P_INVENTORY_ID As Nullable(Of Decimal), P_SORT_EXPRESSION As String, P_SKIP As Nullable(Of Decimal), P_TAKE As Nullable(Of Decimal), P_QUERY_RESULT As ObjectParameter, P_COUNT_QUERY As ObjectParameter) As Integer
        ' The blocks are the same as in PK_INVT_INVENTORIES_SP_VIN_INVENTORY_COUNTS_VO3, so one
        ' set of paging values serves both.
        Dim P_INVENTORY_IDParameter As ObjectParameter
        If P_INVENTORY_ID.HasValue Then
            P_INVENTORY_IDParameter = New ObjectParameter("P_INVENTORY_ID", P_INVENTORY_ID)
        Else
            P_INVENTORY_IDParameter = New ObjectParameter("P_INVENTORY_ID", GetType(Decimal))
        End If

        Dim P_SORT_EXPRESSIONParameter As ObjectParameter
        If P_SORT_EXPRESSION IsNot Nothing Then
            P_SORT_EXPRESSIONParameter = New ObjectParameter("P_SORT_EXPRESSION", P_SORT_EXPRESSION)
        Else
            P_SORT_EXPRESSIONParameter = New ObjectParameter("P_SORT_EXPRESSION", GetType(String))
        End If

        Dim P_SKIPParameter As ObjectParameter
        If P_SKIP.HasValue Then
            P_SKIPParameter = New ObjectParameter("P_SKIP", P_SKIP)
        Else
            P_SKIPParameter = New ObjectParameter("P_SKIP", GetType(Decimal))
        End If

        Dim P_TAKEParameter As ObjectParameter
        If P_TAKE.HasValue Then
            P_TAKEParameter = New ObjectParameter("P_TAKE", P_TAKE)
        Else
            P_TAKEParameter = New ObjectParameter("P_TAKE", GetType(Decimal))
        End If


        ' Only the function import name differs from the counts query above.
        Return DirectCast(Me, IObjectContextAdapter).ObjectContext.ExecuteFunction("PK_INVT_INVENTORIES_SP_TIN_INVENTORY_RESULTS", P_INVENTORY_IDParameter, P_SORT_EXPRESSIONParameter, P_SKIPParameter, P_TAKEParameter, P_QUERY_RESULT, P_COUNT_QUERY)
    End Function

    ''' <summary>
    ''' P_COUNT is the count number whose tasks are listed. P_QUERY_RESULT and P_COUNT_QUERY are
    ''' caller-created outputs.
    ''' </summary>
    Public Overridable Function PK_INVT_INVENTORIES_SP_VIN_INVENTORY_TASKS_VO2(P_INVENTORY_ID As Nullable(Of Decimal), P_COUNT As Nullable(Of Decimal), P_SORT_EXPRESSION As String, P_SKIP As Nullable(Of Decimal), P_TAKE As Nullable(Of Decimal), P_QUERY_RESULT As ObjectParameter, P_COUNT_QUERY As ObjectParameter) As Integer
        ' Compared with the counts query this adds P_COUNT, which is sent as a Decimal. Passing
        ' Nothing sends NULL.
        Dim P_INVENTORY_IDParameter As ObjectParameter
        If P_INVENTORY_ID.HasValue Then
            P_INVENTORY_IDParameter = New ObjectParameter("P_INVENTORY_ID", P_INVENTORY_ID)
        Else
            P_INVENTORY_IDParameter = New ObjectParameter("P_INVENTORY_ID", GetType(Decimal))
        End If

        Dim P_COUNTParameter As ObjectParameter
        If P_COUNT.HasValue Then
            P_COUNTParameter = New ObjectParameter("P_COUNT", P_COUNT)
        Else
            P_COUNTParameter = New ObjectParameter("P_COUNT", GetType(Decimal))
        End If

        Dim P_SORT_EXPRESSIONParameter As ObjectParameter
        If P_SORT_EXPRESSION IsNot Nothing Then
            P_SORT_EXPRESSIONParameter = New ObjectParameter("P_SORT_EXPRESSION", P_SORT_EXPRESSION)
        Else
            P_SORT_EXPRESSIONParameter = New ObjectParameter("P_SORT_EXPRESSION", GetType(String))
        End If

        Dim P_SKIPParameter As ObjectParameter
        If P_SKIP.HasValue Then
            P_SKIPParameter = New ObjectParameter("P_SKIP", P_SKIP)
        Else
            P_SKIPParameter = New ObjectParameter("P_SKIP", GetType(Decimal))
        End If

        Dim P_TAKEParameter As ObjectParameter
        If P_TAKE.HasValue Then
            P_TAKEParameter = New ObjectParameter("P_TAKE", P_TAKE)
        Else
            P_TAKEParameter = New ObjectParameter("P_TAKE", GetType(Decimal))
        End If


        ' Five inputs come first, then P_QUERY_RESULT and P_COUNT_QUERY.
        Return DirectCast(Me, IObjectContextAdapter).ObjectContext.ExecuteFunction("PK_INVT_INVENTORIES_SP_VIN_INVENTORY_TASKS_VO2", P_INVENTORY_IDParameter, P_COUNTParameter, P_SORT_EXPRESSIONParameter, P_SKIPParameter, P_TAKEParameter, P_QUERY_RESULT, P_COUNT_QUERY)
    End Function

    ''' <summary>
    ''' P_LOCATIONS is the location filter "lanes;column;P/I;height;depth". P_QUERY_RESULT and
    ''' P_COUNT_QUERY are caller-created outputs.
    ''' </summary>
    Public Overridable Function PK_INVT_INVENTORIES_SP_INVT_TASK_LOCATIONS(P_INVT_TASK_ID As Nullable(Of Decimal), P_DEPOT_ID As Nullable(Of Decimal), P_LOCATIONS As String, P_SORT_EXPRESSION As String, P_SKIP As Nullable(Of Decimal), P_TAKE As Nullable(Of Decimal), P_QUERY_RESULT As ObjectParameter, P_COUNT_QUERY As ObjectParameter) As Integer
        ' The task id and depot id are Nullable Decimals, and P_LOCATIONS is sent unchanged.
        Dim P_INVT_TASK_IDParameter As ObjectParameter
        If P_INVT_TASK_ID.HasValue Then
            P_INVT_TASK_IDParameter = New ObjectParameter("P_INVT_TASK_ID", P_INVT_TASK_ID)
        Else
            P_INVT_TASK_IDParameter = New ObjectParameter("P_INVT_TASK_ID", GetType(Decimal))
        End If

        Dim P_DEPOT_IDParameter As ObjectParameter
        If P_DEPOT_ID.HasValue Then
            P_DEPOT_IDParameter = New ObjectParameter("P_DEPOT_ID", P_DEPOT_ID)
        Else
            P_DEPOT_IDParameter = New ObjectParameter("P_DEPOT_ID", GetType(Decimal))
        End If

        Dim P_LOCATIONSParameter As ObjectParameter
        If P_LOCATIONS IsNot Nothing Then
            P_LOCATIONSParameter = New ObjectParameter("P_LOCATIONS", P_LOCATIONS)
        Else
            P_LOCATIONSParameter = New ObjectParameter("P_LOCATIONS", GetType(String))
        End If

        Dim P_SORT_EXPRESSIONParameter As ObjectParameter
        If P_SORT_EXPRESSION IsNot Nothing Then
            P_SORT_EXPRESSIONParameter = New ObjectParameter("P_SORT_EXPRESSION", P_SORT_EXPRESSION)
        Else
            P_SORT_EXPRESSIONParameter = New ObjectParameter("P_SORT_EXPRESSION", GetType(String))
        End If

        Dim P_SKIPParameter As ObjectParameter
        If P_SKIP.HasValue Then
            P_SKIPParameter = New ObjectParameter("P_SKIP", P_SKIP)
        Else
            P_SKIPParameter = New ObjectParameter("P_SKIP", GetType(Decimal))
        End If

        Dim P_TAKEParameter As ObjectParameter
        If P_TAKE.HasValue Then
            P_TAKEParameter = New ObjectParameter("P_TAKE", P_TAKE)
        Else
            P_TAKEParameter = New ObjectParameter("P_TAKE", GetType(Decimal))
        End If


        ' The two outputs are placed last, after the six inputs.
        Return DirectCast(Me, IObjectContextAdapter).ObjectContext.ExecuteFunction("PK_INVT_INVENTORIES_SP_INVT_TASK_LOCATIONS", P_INVT_TASK_IDParameter, P_DEPOT_IDParameter, P_LOCATIONSParameter, P_SORT_EXPRESSIONParameter, P_SKIPParameter, P_TAKEParameter, P_QUERY_RESULT, P_COUNT_QUERY)
    End Function

    ''' <summary>
    ''' P_LOCATIONS is the location filter "lanes;column;P/I;height;depth". P_QUERY_RESULT and
    ''' P_COUNT_QUERY are caller-created outputs.
    ''' </summary>
    Public Overridable Function PK_INVT_INVENTORIES_SP_GET_LOCATIONS(P_LOCATIONS As String, P_DEPOT_ID As Nullable(Of Decimal), P_SORT_EXPRESSION As String, P_SKIP As Nullable(Of Decimal), P_TAKE As Nullable(Of Decimal), P_QUERY_RESULT As ObjectParameter, P_COUNT_QUERY As ObjectParameter) As Integer
        ' P_LOCATIONS comes first here, unlike the task locations query, where the task id comes
        ' first. The binding is by name, so this order does not change what the procedure
        ' receives.
        Dim P_LOCATIONSParameter As ObjectParameter
        If P_LOCATIONS IsNot Nothing Then
            P_LOCATIONSParameter = New ObjectParameter("P_LOCATIONS", P_LOCATIONS)
        Else
            P_LOCATIONSParameter = New ObjectParameter("P_LOCATIONS", GetType(String))
        End If

        Dim P_DEPOT_IDParameter As ObjectParameter
        If P_DEPOT_ID.HasValue Then
            P_DEPOT_IDParameter = New ObjectParameter("P_DEPOT_ID", P_DEPOT_ID)
        Else
            P_DEPOT_IDParameter = New ObjectParameter("P_DEPOT_ID", GetType(Decimal))
        End If

        Dim P_SORT_EXPRESSIONParameter As ObjectParameter
        If P_SORT_EXPRESSION IsNot Nothing Then
            P_SORT_EXPRESSIONParameter = New ObjectParameter("P_SORT_EXPRESSION", P_SORT_EXPRESSION)
        Else
            P_SORT_EXPRESSIONParameter = New ObjectParameter("P_SORT_EXPRESSION", GetType(String))
        End If

        Dim P_SKIPParameter As ObjectParameter
        If P_SKIP.HasValue Then
            P_SKIPParameter = New ObjectParameter("P_SKIP", P_SKIP)
        Else
            P_SKIPParameter = New ObjectParameter("P_SKIP", GetType(Decimal))
        End If

        Dim P_TAKEParameter As ObjectParameter
        If P_TAKE.HasValue Then
            P_TAKEParameter = New ObjectParameter("P_TAKE", P_TAKE)
        Else
            P_TAKEParameter = New ObjectParameter("P_TAKE", GetType(Decimal))
        End If


        ' The five inputs are followed by the two caller-created outputs.
        Return DirectCast(Me, IObjectContextAdapter).ObjectContext.ExecuteFunction("PK_INVT_INVENTORIES_SP_GET_LOCATIONS", P_LOCATIONSParameter, P_DEPOT_IDParameter, P_SORT_EXPRESSIONParameter, P_SKIPParameter, P_TAKEParameter, P_QUERY_RESULT, P_COUNT_QUERY)
    End Function

    ''' <summary>
    ''' Counterpart of PK_INVT_INVENTORIES_TIN_INVENTORY_USERS_DELETE. P_RETURNVALUE returns the new
    ''' INVU_ID; P_RETURNVALUE and P_MSG are outputs.
    ''' </summary>
    Public Overridable Function PK_INVT_INVENTORIES_TIN_INVENTORY_USERS_CREATE(P_INVU_INVENTORY_ID As Nullable(Of Decimal), P_INVU_USER_ID As Nullable(Of Decimal), P_USERNAME As String, P_RETURNVALUE As ObjectParameter, P_MSG As ObjectParameter) As Integer
        ' The inventory id and the user id are Nullable Decimals, and each is sent as NULL
        ' independently.
        Dim P_INVU_INVENTORY_IDParameter As ObjectParameter
        If P_INVU_INVENTORY_ID.HasValue Then
            P_INVU_INVENTORY_IDParameter = New ObjectParameter("P_INVU_INVENTORY_ID", P_INVU_INVENTORY_ID)
        Else
            P_INVU_INVENTORY_IDParameter = New ObjectParameter("P_INVU_INVENTORY_ID", GetType(Decimal))
        End If

        Dim P_INVU_USER_IDParameter As ObjectParameter
        If P_INVU_USER_ID.HasValue Then
            P_INVU_USER_IDParameter = New ObjectParameter("P_INVU_USER_ID", P_INVU_USER_ID)
        Else
            P_INVU_USER_IDParameter = New ObjectParameter("P_INVU_USER_ID", GetType(Decimal))
        End If

        Dim P_USERNAMEParameter As ObjectParameter
        If P_USERNAME IsNot Nothing Then
            P_USERNAMEParameter = New ObjectParameter("P_USERNAME", P_USERNAME)
        Else
            P_USERNAMEParameter = New ObjectParameter("P_USERNAME", GetType(String))
        End If


        ' P_RETURNVALUE comes before P_MSG, the same order as in the delete counterpart.
        Return DirectCast(Me, IObjectContextAdapter).ObjectContext.ExecuteFunction("PK_INVT_INVENTORIES_TIN_INVENTORY_USERS_CREATE", P_INVU_INVENTORY_IDParameter, P_INVU_USER_IDParameter, P_USERNAMEParameter, P_RETURNVALUE, P_MSG)
    End Function

    ''' <summary>
    ''' Works out the replenishment forecast of the owner and depot, then returns the query text
    ''' over it in P_QUERY_RESULT and its row count in P_COUNT_QUERY. All three of P_QUERY_RESULT,
    ''' P_COUNT_QUERY and P_MSG are outputs.
    ''' </summary>
    Public Overridable Function PK_REPLENISH_SP_REPLENISH_PROCESS_FORECAST(P_OWNER_ID As Nullable(Of Decimal), P_DEPOT_ID As Nullable(Of Decimal), P_USERNAME As String, P_SORT_EXPRESSION As String, P_SKIP As Nullable(Of Decimal), P_TAKE As Nullable(Of Decimal), P_QUERY_RESULT As ObjectParameter, P_COUNT_QUERY As ObjectParameter, P_MSG As ObjectParameter) As Integer
        ' Six inputs are built. P_QUERY_RESULT, P_COUNT_QUERY and P_MSG pass straight through.
        Dim P_OWNER_IDParameter As ObjectParameter
        If P_OWNER_ID.HasValue Then
            P_OWNER_IDParameter = New ObjectParameter("P_OWNER_ID", P_OWNER_ID)
        Else
            P_OWNER_IDParameter = New ObjectParameter("P_OWNER_ID", GetType(Decimal))
        End If

        Dim P_DEPOT_IDParameter As ObjectParameter
        If P_DEPOT_ID.HasValue Then
            P_DEPOT_IDParameter = New ObjectParameter("P_DEPOT_ID", P_DEPOT_ID)
        Else
            P_DEPOT_IDParameter = New ObjectParameter("P_DEPOT_ID", GetType(Decimal))
        End If

        Dim P_USERNAMEParameter As ObjectParameter
        If P_USERNAME IsNot Nothing Then
            P_USERNAMEParameter = New ObjectParameter("P_USERNAME", P_USERNAME)
        Else
            P_USERNAMEParameter = New ObjectParameter("P_USERNAME", GetType(String))
        End If

        Dim P_SORT_EXPRESSIONParameter As ObjectParameter
        If P_SORT_EXPRESSION IsNot Nothing Then
            P_SORT_EXPRESSIONParameter = New ObjectParameter("P_SORT_EXPRESSION", P_SORT_EXPRESSION)
        Else
            P_SORT_EXPRESSIONParameter = New ObjectParameter("P_SORT_EXPRESSION", GetType(String))
        End If

        Dim P_SKIPParameter As ObjectParameter
        ' As in the other paged queries, no paging arithmetic happens here, so P_SKIP and P_TAKE
        ' go exactly as the caller gives them.
        If P_SKIP.HasValue Then
            P_SKIPParameter = New ObjectParameter("P_SKIP", P_SKIP)
        Else
            P_SKIPParameter = New ObjectParameter("P_SKIP", GetType(Decimal))
        End If

        Dim P_TAKEParameter As ObjectParameter
        If P_TAKE.HasValue Then
            P_TAKEParameter = New ObjectParameter("P_TAKE", P_TAKE)
        Else
            P_TAKEParameter = New ObjectParameter("P_TAKE", GetType(Decimal))
        End If


        ' The three outputs come last, in the order P_QUERY_RESULT, P_COUNT_QUERY, P_MSG, after
        ' the six inputs.
        Return DirectCast(Me, IObjectContextAdapter).ObjectContext.ExecuteFunction("PK_REPLENISH_SP_REPLENISH_PROCESS_FORECAST", P_OWNER_IDParameter, P_DEPOT_IDParameter, P_USERNAMEParameter, P_SORT_EXPRESSIONParameter, P_SKIPParameter, P_TAKEParameter, P_QUERY_RESULT, P_COUNT_QUERY, P_MSG)
    End Function

End Class
