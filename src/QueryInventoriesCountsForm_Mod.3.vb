' Defines the column layout of four grid controls in one pass: a task grid, a count grid, an
' inventory grid and a recount grid. LoadColumnas opens one resource set of localized strings and
' then makes one AgregarColumnas call per column, grid by grid. Each call passes a data field
' name, a header text (either a literal or a string looked up in the resource set) and a field
' type. Selected columns also get boolean arguments, sort hints, integers and format strings. The
' resource set is shared by every header lookup and exists only inside the Using block, so all
' lookups must stay inside it. The count grid and the inventory grid receive the same visible
' columns, and the inventory grid adds one leading inventory ID column.
#Region "Metodos Parcial de la Forma"
Partial Public Class QueryInventoriesCountsForm_Mod
    Inherits System.Windows.Forms.Form
    Implements CCLControls.CCLIDatagridControl

    ''' <summary>
    ''' Carga de columnas de los datagrid.
    ''' </summary>
    Public Sub LoadColumnas() Implements CCLControls.CCLIDatagridControl.LoadColumnas
        ' The resource set is built before any column is added, so if the language resource cannot
        ' be loaded the constructor throws and no grid receives any column. Using disposes the set
        ' when the method exits, whether normally or by exception, and resxSet is only in scope
        ' inside this block. ResourceSet.GetString returns Nothing for a key it does not contain,
        ' so a misspelled key passes a Nothing header instead of failing here. The four grid
        ' fields must already exist when this runs; a Nothing grid would throw
        ' NullReferenceException at its first call.
        Using resxSet As New Resources.ResXResourceSet(My.Resources.langFile)
            'Datagrid de Tareas
            DatagridControlCCLTareas.AgregarColumnas("INVT_ID", "INVT_ID",
                                                                  True, GetType(Long),
                                                                  CCLControls.Controls.TipoCampoDataGridView.Texto,
                                                                  True, False, True)
            ' USR_ID follows the same pattern as INVT_ID before it and TST_CODE after it. Each
            ' uses its own field name as header text and passes False as the seventh argument,
            ' where readable task columns such as INVT_TASK_ID pass True. The ID-like columns of
            ' the count and inventory grids repeat this pattern.
            DatagridControlCCLTareas.AgregarColumnas("USR_ID", "USR_ID",
                                                                  True, GetType(Long),
                                                                  CCLControls.Controls.TipoCampoDataGridView.Texto,
                                                                  True, False, True)
            ' TST_CODE is declared String, while the two ID columns above it are Long, so the
            ' values bound here must match those declared types.
            DatagridControlCCLTareas.AgregarColumnas("TST_CODE", "TST_CODE",
                                                                  True, GetType(String),
                                                                  CCLControls.Controls.TipoCampoDataGridView.Texto,
                                                                  True, False, True)
            ' INVT_TASK_ID is the only task column given an explicit sort hint,
            ' TipoOrden.Ascendente. Every other task column either omits that optional argument
            ' or, for the description, passes TipoOrden.Ordenar. None of the task-grid headers,
            ' this one included, goes through resxSet, so changing the language resource does not
            ' relabel this grid.
            DatagridControlCCLTareas.AgregarColumnas("INVT_TASK_ID", "Tarea No.",
                                                                  True, GetType(Long),
                                                                  CCLControls.Controls.TipoCampoDataGridView.Texto,
                                                                  True, True, True,
                                                                  CCLControls.Controls.TipoOrden.Ascendente)
            ' TSK_DESCRIPTION differs from its neighbours in several places. Its third and sixth
            ' arguments are False where the other task columns pass True. It is also the only task
            ' column to pass the trailing group Ordenar, False, False and the integer 280, which
            ' is the largest integer given to any column in this method.
            DatagridControlCCLTareas.AgregarColumnas("TSK_DESCRIPTION", "Descripción",
                                                                 False, GetType(String),
                                                                 CCLControls.Controls.TipoCampoDataGridView.Texto,
                                                                 False, True, True, CCLControls.Controls.TipoOrden.Ordenar, False, False, 280)
            ' From here through INVT_PROGRESS the task columns share one argument pattern: True,
            ' the type, Texto, True, True, True. Their headers are Spanish literals written
            ' directly in the call.
            DatagridControlCCLTareas.AgregarColumnas("TST_NAME", "Estado",
                                                                  True, GetType(String),
                                                                  CCLControls.Controls.TipoCampoDataGridView.Texto,
                                                                  True, True, True)
            ' USR_NAME pairs with USR_ID above. The ID is Long with its field name as header and a
            ' False seventh argument, while the name is String with the literal header Usuario.
            DatagridControlCCLTareas.AgregarColumnas("USR_NAME", "Usuario",
                                                                  True, GetType(String),
                                                                  CCLControls.Controls.TipoCampoDataGridView.Texto,
                                                                  True, True, True)
            ' Elapsed time is declared String and passes no format argument. This contrasts with
            ' the DateTime and Decimal columns further down, which pass an explicit format string.
            ' The recount grid declares its own ELAPSED_TIME column as String too.
            DatagridControlCCLTareas.AgregarColumnas("TSK_ELAPSED_TIME", "Tiempo",
                                                                  True, GetType(String),
                                                                  CCLControls.Controls.TipoCampoDataGridView.Texto,
                                                                  True, True, True)
            ' TSK_PRIORITY is declared Long here and also Long in the recount grid, so both grids
            ' expect the same type for the priority field.
            DatagridControlCCLTareas.AgregarColumnas("TSK_PRIORITY", "Prioridad",
                                                                  True, GetType(Long),
                                                                  CCLControls.Controls.TipoCampoDataGridView.Texto,
                                                                  True, True, True)
            ' INVT_LINES is declared Long and follows the standard readable-column pattern, with
            ' no sort hint and no integer.
            DatagridControlCCLTareas.AgregarColumnas("INVT_LINES", "Lineas",
                                                                  True, GetType(Long),
                                                                  CCLControls.Controls.TipoCampoDataGridView.Texto,
                                                                  True, True, True)
            ' INVT_PROGRESS is the only column in the whole method built with
            ' TipoCampoDataGridView.Progreso instead of Texto, and it is declared Decimal.
            DatagridControlCCLTareas.AgregarColumnas("INVT_PROGRESS", "Progreso",
                                                                  True, GetType(Decimal),
                                                                  CCLControls.Controls.TipoCampoDataGridView.Progreso,
                                                                  True, True, True)
            ' INVT_COUNT is the last task column. It is declared Decimal and follows the ID
            ' pattern: its own field name as header and False as the seventh argument.
            DatagridControlCCLTareas.AgregarColumnas("INVT_COUNT", "INVT_COUNT",
                                                                  True, GetType(Decimal),
                                                                  CCLControls.Controls.TipoCampoDataGridView.Texto,
                                                                  True, False, True)

            'Datagrid de Conteos
            DatagridControlCCL2.AgregarColumnas("INVC_LPN_ID", "INVC_LPN_ID",
                                                True, GetType(String),
                                                CCLControls.Controls.TipoCampoDataGridView.Texto,
                                                 True, False, True)
            ' The count grid begins with seven ID-like columns: LPN, location type, location,
            ' item, QA state, unit and SELECTED_COUNT. Each is headed by its own field name and
            ' passes False as the seventh argument. Most of these IDs are declared String here,
            ' while the recount grid declares its matching ITRC IDs as Long.
            DatagridControlCCL2.AgregarColumnas("INVC_LOCATION_TYPE", "INVC_LOCATION_TYPE",
                                                True, GetType(String),
                                                CCLControls.Controls.TipoCampoDataGridView.Texto,
                                                 True, False, True)
            ' INVC_LOCATION_ID is String-typed here, as are the other location and LPN identifiers
            ' of this grid.
            DatagridControlCCL2.AgregarColumnas("INVC_LOCATION_ID", "INVC_LOCATION_ID",
                                                True, GetType(String),
                                                CCLControls.Controls.TipoCampoDataGridView.Texto,
                                                 True, False, True)
            ' INVC_ITEM_ID is declared String here, whereas ITRC_ITEM_ID in the recount grid is
            ' Long, so each grid expects a different type for the item identifier.
            DatagridControlCCL2.AgregarColumnas("INVC_ITEM_ID", "INVC_ITEM_ID",
                                                True, GetType(String),
                                                CCLControls.Controls.TipoCampoDataGridView.Texto,
                                                 True, False, True)
            ' INVC_ITEM_QA_STATE_ID is Long while the surrounding IDs are String. In this grid it
            ' is added before INVC_UOM_ID and SELECTED_COUNT, whereas the inventory grid adds it
            ' after them.
            DatagridControlCCL2.AgregarColumnas("INVC_ITEM_QA_STATE_ID", "INVC_ITEM_QA_STATE_ID",
                                                True, GetType(Long),
                                                CCLControls.Controls.TipoCampoDataGridView.Texto,
                                                 True, False, True)
            ' INVC_UOM_ID is String-typed and pairs with the readable INVC_UOM_DESCRIPTION column
            ' added later.
            DatagridControlCCL2.AgregarColumnas("INVC_UOM_ID", "INVC_UOM_ID",
                                                True, GetType(String),
                                                CCLControls.Controls.TipoCampoDataGridView.Texto,
                                                 True, False, True)
            ' SELECTED_COUNT is the only Long ID-pattern column besides the QA state ID in this
            ' grid, and it is the last of the ID group.
            DatagridControlCCL2.AgregarColumnas("SELECTED_COUNT", "SELECTED_COUNT",
                                                True, GetType(Long),
                                                CCLControls.Controls.TipoCampoDataGridView.Texto,
                                                 True, False, True)
            ' This is the first readable count column. Its header key is
            ' TmtQueryInventoriesCountsFrmResult_ followed by the field name, and the inventory
            ' grid uses the same key for its matching column, so one resource entry relabels both
            ' grids. It passes TipoOrden.Ordenar, False, False and no integer.
            DatagridControlCCL2.AgregarColumnas("INVC_LPN_CODE", resxSet.GetString("TmtQueryInventoriesCountsFrmResult_INVC_LPN_CODE"),
                                                True, GetType(String),
                                                CCLControls.Controls.TipoCampoDataGridView.Texto,
                                                 True, True, True,
                                                CCLControls.Controls.TipoOrden.Ordenar, False, False)
            ' INVC_LOCATION uses the same trailing Ordenar, False, False group as the LPN code
            ' column and the same resource-key scheme.
            DatagridControlCCL2.AgregarColumnas("INVC_LOCATION", resxSet.GetString("TmtQueryInventoriesCountsFrmResult_INVC_LOCATION"),
                                                True, GetType(String),
                                                CCLControls.Controls.TipoCampoDataGridView.Texto,
                                                 True, True, True,
                                                CCLControls.Controls.TipoOrden.Ordenar, False, False)
            ' INVC_ITEM_SKU repeats that trailing group. The description column below is the first
            ' in this grid to add an integer after it.
            DatagridControlCCL2.AgregarColumnas("INVC_ITEM_SKU", resxSet.GetString("TmtQueryInventoriesCountsFrmResult_INVC_ITEM_SKU"),
                                                True, GetType(String),
                                                CCLControls.Controls.TipoCampoDataGridView.Texto,
                                                 True, True, True,
                                                CCLControls.Controls.TipoOrden.Ordenar, False, False)
            ' INVC_ITEM_DESCRIPTION passes the integer 200 after Ordenar, False, False. The same
            ' value appears for this column in the inventory grid.
            DatagridControlCCL2.AgregarColumnas("INVC_ITEM_DESCRIPTION", resxSet.GetString("TmtQueryInventoriesCountsFrmResult_INVC_ITEM_DESCRIPTION"),
                                                True, GetType(String),
                                                CCLControls.Controls.TipoCampoDataGridView.Texto,
                                                 True, True, True,
                                                CCLControls.Controls.TipoOrden.Ordenar, False, False, 200)
            ' INVL_QTY and the quantity-named columns after it are declared String, while
            ' INVC_QTY_FINAL is Decimal. None of them passes a sort hint, integer or format
            ' argument.
            DatagridControlCCL2.AgregarColumnas("INVL_QTY", resxSet.GetString("TmtQueryInventoriesCountsFrmResult_INVL_QTY"),
                                                True, GetType(String),
                                                CCLControls.Controls.TipoCampoDataGridView.Texto,
                                                 True, True, True)
            ' The grid declares exactly four numbered count columns, QTY_COUNT_1 through
            ' QTY_COUNT_4, each with its own resource key. A field with a higher number would have
            ' no column declared here.
            DatagridControlCCL2.AgregarColumnas("QTY_COUNT_1", resxSet.GetString("TmtQueryInventoriesCountsFrmResult_QTY_COUNT_1"),
                                                True, GetType(String),
                                                CCLControls.Controls.TipoCampoDataGridView.Texto,
                                                True, True, True)
            ' QTY_COUNT_2 uses the same argument pattern and String type as QTY_COUNT_1.
            DatagridControlCCL2.AgregarColumnas("QTY_COUNT_2", resxSet.GetString("TmtQueryInventoriesCountsFrmResult_QTY_COUNT_2"),
                                                 True, GetType(String),
                                                 CCLControls.Controls.TipoCampoDataGridView.Texto,
                                                 True, True, True)
            ' QTY_COUNT_3 uses the same argument pattern and String type as the other numbered
            ' count columns.
            DatagridControlCCL2.AgregarColumnas("QTY_COUNT_3", resxSet.GetString("TmtQueryInventoriesCountsFrmResult_QTY_COUNT_3"),
                                                True, GetType(String),
                                                CCLControls.Controls.TipoCampoDataGridView.Texto,
                                                 True, True, True)
            ' QTY_COUNT_4 is the last of the four numbered count columns in this grid.
            DatagridControlCCL2.AgregarColumnas("QTY_COUNT_4", resxSet.GetString("TmtQueryInventoriesCountsFrmResult_QTY_COUNT_4"),
                                                True, GetType(String),
                                                CCLControls.Controls.TipoCampoDataGridView.Texto,
                                                 True, True, True)
            ' QTY_COUNTS and MATCHING_COUNTS are also declared String, even though their names
            ' suggest tallies.
            DatagridControlCCL2.AgregarColumnas("QTY_COUNTS", resxSet.GetString("TmtQueryInventoriesCountsFrmResult_QTY_COUNTS"),
                                                True, GetType(String),
                                                CCLControls.Controls.TipoCampoDataGridView.Texto,
                                                 True, True, True)
            DatagridControlCCL2.AgregarColumnas("MATCHING_COUNTS", resxSet.GetString("TmtQueryInventoriesCountsFrmResult_MATCHING_COUNTS"),
                                                True, GetType(String),
                                                CCLControls.Controls.TipoCampoDataGridView.Texto,
                                                 True, True, True)
            ' INVC_QTY_FINAL uses the literal Spanish header Resultado instead of a resource key,
            ' so it stays unchanged when the language file changes. It is one of only two Decimal
            ' columns in this grid, the other being weight.
            DatagridControlCCL2.AgregarColumnas("INVC_QTY_FINAL", "Resultado",
                                                True, GetType(Decimal),
                                                CCLControls.Controls.TipoCampoDataGridView.Texto,
                                                 True, True, True)
            ' INVC_UOM_DESCRIPTION passes the integer 150 after the Ordenar, False, False group.
            DatagridControlCCL2.AgregarColumnas("INVC_UOM_DESCRIPTION", resxSet.GetString("TmtQueryInventoriesCountsFrmResult_INVC_UOM_DESCRIPTION"),
                                                True, GetType(String),
                                                CCLControls.Controls.TipoCampoDataGridView.Texto,
                                                 True, True, True,
                                                CCLControls.Controls.TipoOrden.Ordenar, False, False, 150)
            ' INVC_ITEM_LOT passes the integer 120 in the same position.
            DatagridControlCCL2.AgregarColumnas("INVC_ITEM_LOT", resxSet.GetString("TmtQueryInventoriesCountsFrmResult_INVC_ITEM_LOT"),
                                                True, GetType(String),
                                                CCLControls.Controls.TipoCampoDataGridView.Texto,
                                                 True, True, True,
                                                CCLControls.Controls.TipoOrden.Ordenar, False, False, 120)
            ' The two date columns pass the longest argument list: Ordenar, False, True, 100,
            ' TipoDeLetra.Normal, 0, False, False, "A", "I" and a format. The boolean after
            ' Ordenar, False is True here, where the text columns above pass False. The .NET
            ' custom format dd/MM/yyyy pads day and month to two digits, so a value on the 5th of
            ' March shows as 05/03 followed by the four-digit year.
            DatagridControlCCL2.AgregarColumnas("INVC_ITEM_CREATED_DATE", resxSet.GetString("TmtQueryInventoriesCountsFrmResult_INVC_ITEM_CREATED_DATE"),
                                                True, GetType(DateTime),
                                                CCLControls.Controls.TipoCampoDataGridView.Texto,
                                                 True, True, True,
                                                CCLControls.Controls.TipoOrden.Ordenar, False, True, 100,
                                                CCLControls.Controls.TipoDeLetra.Normal, 0, False, False,
                                                "A", "I", "dd/MM/yyyy")
            ' INVC_ITEM_EXPIRY_DATE repeats the creation-date arguments exactly, including the
            ' dd/MM/yyyy format and the integer 100.
            DatagridControlCCL2.AgregarColumnas("INVC_ITEM_EXPIRY_DATE", resxSet.GetString("TmtQueryInventoriesCountsFrmResult_INVC_ITEM_EXPIRY_DATE"),
                                                True, GetType(DateTime),
                                                CCLControls.Controls.TipoCampoDataGridView.Texto,
                                                 True, True, True,
                                                CCLControls.Controls.TipoOrden.Ordenar, False, True, 100,
                                                CCLControls.Controls.TipoDeLetra.Normal, 0, False, False,
                                                "A", "I", "dd/MM/yyyy")
            ' INVC_ITEM_SERIAL is a plain String column with no sort hint or integer.
            DatagridControlCCL2.AgregarColumnas("INVC_ITEM_SERIAL", resxSet.GetString("TmtQueryInventoriesCountsFrmResult_INVC_ITEM_SERIAL"),
                                                True, GetType(String),
                                                CCLControls.Controls.TipoCampoDataGridView.Texto,
                                                 True, True, True)
            ' Weight uses the same long argument list as the dates but with the standard numeric
            ' format N2, which gives group separators and exactly two decimals. For example,
            ' 1234.5 shows as 1,234.50 under an English culture, and the separators follow the
            ' current culture. Its header is the literal Peso in all three grids that declare a
            ' weight column.
            DatagridControlCCL2.AgregarColumnas("INVC_ITEM_WEIGHT", "Peso",
                                                True, GetType(Decimal),
                                                CCLControls.Controls.TipoCampoDataGridView.Texto,
                                                 True, True, True,
                                                CCLControls.Controls.TipoOrden.Ordenar, False, True, 100,
                                                CCLControls.Controls.TipoDeLetra.Normal, 0, False, False,
                                                "A", "I", "N2")
            ' INVC_ITEM_QA_STATE_NAME is the readable counterpart of INVC_ITEM_QA_STATE_ID and the
            ' last count-grid column.
            DatagridControlCCL2.AgregarColumnas("INVC_ITEM_QA_STATE_NAME", resxSet.GetString("TmtQueryInventoriesCountsFrmResult_INVC_ITEM_QA_STATE_NAME"),
                                                True, GetType(String),
                                                CCLControls.Controls.TipoCampoDataGridView.Texto,
                                                 True, True, True)
            'Datagrid de Inventarios
            DatagridControlCCL1.AgregarColumnas("INVC_INVENTORY_ID", "INVC_INVENTORY_ID",
                                                True, GetType(String),
                                                CCLControls.Controls.TipoCampoDataGridView.Texto,
                                                 True, False, True,
                                                CCLControls.Controls.TipoOrden.Ascendente)
            ' The inventory grid opens with INVC_INVENTORY_ID, the one column the count grid
            ' lacks. It is the only column in either of these two grids with the sort hint
            ' Ascendente, and it is declared String like the other INVC IDs here.
            DatagridControlCCL1.AgregarColumnas("INVC_LPN_ID", "INVC_LPN_ID",
                                                True, GetType(String),
                                                CCLControls.Controls.TipoCampoDataGridView.Texto,
                                                 True, False, True)
            ' The ID-like columns from INVC_LPN_ID through INVC_ITEM_QA_STATE_ID copy the count
            ' grid's types and arguments but not its call order.
            DatagridControlCCL1.AgregarColumnas("INVC_LOCATION_TYPE", "INVC_LOCATION_TYPE",
                                                True, GetType(String),
                                                CCLControls.Controls.TipoCampoDataGridView.Texto,
                                                 True, False, True)
            DatagridControlCCL1.AgregarColumnas("INVC_LOCATION_ID", "INVC_LOCATION_ID",
                                                True, GetType(String),
                                                CCLControls.Controls.TipoCampoDataGridView.Texto,
                                                 True, False, True)
            DatagridControlCCL1.AgregarColumnas("INVC_ITEM_ID", "INVC_ITEM_ID",
                                                True, GetType(String),
                                                CCLControls.Controls.TipoCampoDataGridView.Texto,
                                                 True, False, True)
            ' INVC_UOM_ID is added here directly after the item ID, before SELECTED_COUNT and the
            ' QA state ID.
            DatagridControlCCL1.AgregarColumnas("INVC_UOM_ID", "INVC_UOM_ID",
                                                 True, GetType(String),
                                                 CCLControls.Controls.TipoCampoDataGridView.Texto,
                                                 True, False, True)
            DatagridControlCCL1.AgregarColumnas("SELECTED_COUNT", "SELECTED_COUNT",
                                                True, GetType(Long),
                                                CCLControls.Controls.TipoCampoDataGridView.Texto,
                                                 True, False, True)
            ' Here the QA state ID is added after SELECTED_COUNT, the reverse of the count grid's
            ' order.
            DatagridControlCCL1.AgregarColumnas("INVC_ITEM_QA_STATE_ID", "INVC_ITEM_QA_STATE_ID",
                                                True, GetType(Long),
                                                CCLControls.Controls.TipoCampoDataGridView.Texto,
                                                 True, False, True)
            ' From here down to INVC_ITEM_QA_STATE_NAME the calls repeat the count grid's visible
            ' columns argument for argument, including resource keys, integers 200, 150 and 120,
            ' and the date and N2 formats. Editing one list without the other makes the two grids
            ' differ.
            DatagridControlCCL1.AgregarColumnas("INVC_LPN_CODE", resxSet.GetString("TmtQueryInventoriesCountsFrmResult_INVC_LPN_CODE"),
                                                True, GetType(String),
                                                CCLControls.Controls.TipoCampoDataGridView.Texto,
                                                 True, True, True,
                                                CCLControls.Controls.TipoOrden.Ordenar, False, False)
            ' INVC_LOCATION uses the same key, type and trailing arguments as in the count grid.
            DatagridControlCCL1.AgregarColumnas("INVC_LOCATION", resxSet.GetString("TmtQueryInventoriesCountsFrmResult_INVC_LOCATION"),
                                                True, GetType(String),
                                                CCLControls.Controls.TipoCampoDataGridView.Texto,
                                                 True, True, True,
                                                CCLControls.Controls.TipoOrden.Ordenar, False, False)
            ' INVC_ITEM_SKU is identical to its count-grid counterpart.
            DatagridControlCCL1.AgregarColumnas("INVC_ITEM_SKU", resxSet.GetString("TmtQueryInventoriesCountsFrmResult_INVC_ITEM_SKU"),
                                                True, GetType(String),
                                                CCLControls.Controls.TipoCampoDataGridView.Texto,
                                                 True, True, True,
                                                CCLControls.Controls.TipoOrden.Ordenar, False, False)
            ' INVC_ITEM_DESCRIPTION passes the same integer 200 as in the count grid.
            DatagridControlCCL1.AgregarColumnas("INVC_ITEM_DESCRIPTION", resxSet.GetString("TmtQueryInventoriesCountsFrmResult_INVC_ITEM_DESCRIPTION"),
                                                True, GetType(String),
                                                CCLControls.Controls.TipoCampoDataGridView.Texto,
                                                 True, True, True,
                                                CCLControls.Controls.TipoOrden.Ordenar, False, False, 200)
            ' INVL_QTY is declared String here as well.
            DatagridControlCCL1.AgregarColumnas("INVL_QTY", resxSet.GetString("TmtQueryInventoriesCountsFrmResult_INVL_QTY"),
                                                True, GetType(String),
                                                CCLControls.Controls.TipoCampoDataGridView.Texto,
                                                 True, True, True)
            ' QTY_COUNT_1 through QTY_COUNT_4 repeat the count grid's fixed set of four numbered
            ' count columns.
            DatagridControlCCL1.AgregarColumnas("QTY_COUNT_1", resxSet.GetString("TmtQueryInventoriesCountsFrmResult_QTY_COUNT_1"),
                                                True, GetType(String),
                                                CCLControls.Controls.TipoCampoDataGridView.Texto,
                                                True, True, True)
            DatagridControlCCL1.AgregarColumnas("QTY_COUNT_2", resxSet.GetString("TmtQueryInventoriesCountsFrmResult_QTY_COUNT_2"),
                                                 True, GetType(String),
                                                 CCLControls.Controls.TipoCampoDataGridView.Texto,
                                                 True, True, True)
            DatagridControlCCL1.AgregarColumnas("QTY_COUNT_3", resxSet.GetString("TmtQueryInventoriesCountsFrmResult_QTY_COUNT_3"),
                                                True, GetType(String),
                                                CCLControls.Controls.TipoCampoDataGridView.Texto,
                                                 True, True, True)
            DatagridControlCCL1.AgregarColumnas("QTY_COUNT_4", resxSet.GetString("TmtQueryInventoriesCountsFrmResult_QTY_COUNT_4"),
                                                True, GetType(String),
                                                CCLControls.Controls.TipoCampoDataGridView.Texto,
                                                 True, True, True)
            ' QTY_COUNTS and MATCHING_COUNTS stay String-typed, matching the count grid.
            DatagridControlCCL1.AgregarColumnas("QTY_COUNTS", resxSet.GetString("TmtQueryInventoriesCountsFrmResult_QTY_COUNTS"),
                                                True, GetType(String),
                                                CCLControls.Controls.TipoCampoDataGridView.Texto,
                                                 True, True, True)
            DatagridControlCCL1.AgregarColumnas("MATCHING_COUNTS", resxSet.GetString("TmtQueryInventoriesCountsFrmResult_MATCHING_COUNTS"),
                                                True, GetType(String),
                                                CCLControls.Controls.TipoCampoDataGridView.Texto,
                                                 True, True, True)
            ' Resultado is again a literal header, so it is not localized in this grid either.
            DatagridControlCCL1.AgregarColumnas("INVC_QTY_FINAL", "Resultado",
                                                True, GetType(Decimal),
                                                CCLControls.Controls.TipoCampoDataGridView.Texto,
                                                 True, True, True)
            ' INVC_UOM_DESCRIPTION passes the same integer 150 as in the count grid.
            DatagridControlCCL1.AgregarColumnas("INVC_UOM_DESCRIPTION", resxSet.GetString("TmtQueryInventoriesCountsFrmResult_INVC_UOM_DESCRIPTION"),
                                                True, GetType(String),
                                                CCLControls.Controls.TipoCampoDataGridView.Texto,
                                                 True, True, True,
                                                CCLControls.Controls.TipoOrden.Ordenar, False, False, 150)
            ' INVC_ITEM_LOT passes the same integer 120 as in the count grid.
            DatagridControlCCL1.AgregarColumnas("INVC_ITEM_LOT", resxSet.GetString("TmtQueryInventoriesCountsFrmResult_INVC_ITEM_LOT"),
                                                True, GetType(String),
                                                CCLControls.Controls.TipoCampoDataGridView.Texto,
                                                 True, True, True,
                                                CCLControls.Controls.TipoOrden.Ordenar, False, False, 120)
            ' The creation date uses the same dd/MM/yyyy format and long argument list as in the
            ' count grid.
            DatagridControlCCL1.AgregarColumnas("INVC_ITEM_CREATED_DATE", resxSet.GetString("TmtQueryInventoriesCountsFrmResult_INVC_ITEM_CREATED_DATE"),
                                                True, GetType(DateTime),
                                                CCLControls.Controls.TipoCampoDataGridView.Texto,
                                                 True, True, True,
                                                CCLControls.Controls.TipoOrden.Ordenar, False, True, 100,
                                                CCLControls.Controls.TipoDeLetra.Normal, 0, False, False,
                                                "A", "I", "dd/MM/yyyy")
            ' The expiry date uses the same dd/MM/yyyy format and long argument list as in the
            ' count grid.
            DatagridControlCCL1.AgregarColumnas("INVC_ITEM_EXPIRY_DATE", resxSet.GetString("TmtQueryInventoriesCountsFrmResult_INVC_ITEM_EXPIRY_DATE"),
                                                True, GetType(DateTime),
                                                CCLControls.Controls.TipoCampoDataGridView.Texto,
                                                 True, True, True,
                                                CCLControls.Controls.TipoOrden.Ordenar, False, True, 100,
                                                CCLControls.Controls.TipoDeLetra.Normal, 0, False, False,
                                                "A", "I", "dd/MM/yyyy")
            DatagridControlCCL1.AgregarColumnas("INVC_ITEM_SERIAL", resxSet.GetString("TmtQueryInventoriesCountsFrmResult_INVC_ITEM_SERIAL"),
                                                True, GetType(String),
                                                CCLControls.Controls.TipoCampoDataGridView.Texto,
                                                 True, True, True)
            ' Weight again uses N2 and the literal header Peso.
            DatagridControlCCL1.AgregarColumnas("INVC_ITEM_WEIGHT", "Peso",
                                                True, GetType(Decimal),
                                                CCLControls.Controls.TipoCampoDataGridView.Texto,
                                                 True, True, True,
                                                CCLControls.Controls.TipoOrden.Ordenar, False, True, 100,
                                                CCLControls.Controls.TipoDeLetra.Normal, 0, False, False,
                                                "A", "I", "N2")
            ' INVC_ITEM_QA_STATE_NAME is the last inventory-grid column, closing the mirrored
            ' block.
            DatagridControlCCL1.AgregarColumnas("INVC_ITEM_QA_STATE_NAME", resxSet.GetString("TmtQueryInventoriesCountsFrmResult_INVC_ITEM_QA_STATE_NAME"),
                                                True, GetType(String),
                                                CCLControls.Controls.TipoCampoDataGridView.Texto,
                                                 True, True, True)
            'Reconteos
            DatagridControlCCLReconteo.AgregarColumnas("ITRC_ID", resxSet.GetString("ITRC_ID"),
                                               True, GetType(Long),
                                               CCLControls.Controls.TipoCampoDataGridView.Texto,
                                                 True, False, True,
                                               CCLControls.Controls.TipoOrden.Descendente, False, True, 100)
            ' In the recount grid even the ID headers go through resxSet, using keys equal to the
            ' field names. ITRC_ID above is the only column in the method sorted Descendente, and
            ' it passes the trailing False, True, 100. The ID columns here pass False as the
            ' seventh argument, like the IDs of the other grids.
            DatagridControlCCLReconteo.AgregarColumnas("ITRC_INVENTORY_ID", resxSet.GetString("ITRC_INVENTORY_ID"),
                                               True, GetType(Long),
                                               CCLControls.Controls.TipoCampoDataGridView.Texto,
                                                 True, False, True)
            ' ITRC_ITEM_ID is Long, unlike the String INVC_ITEM_ID of the count and inventory
            ' grids.
            DatagridControlCCLReconteo.AgregarColumnas("ITRC_ITEM_ID", resxSet.GetString("ITRC_ITEM_ID"),
                                               True, GetType(Long),
                                               CCLControls.Controls.TipoCampoDataGridView.Texto,
                                                 True, False, True)
            ' ITRC_LOCATION_ID is Long, while ITRC_LOCATION_TYPE below stays String as in the
            ' other grids.
            DatagridControlCCLReconteo.AgregarColumnas("ITRC_LOCATION_ID", resxSet.GetString("ITRC_LOCATION_ID"),
                                               True, GetType(Long),
                                               CCLControls.Controls.TipoCampoDataGridView.Texto,
                                                True, False, True)
            DatagridControlCCLReconteo.AgregarColumnas("ITRC_LOCATION_TYPE", resxSet.GetString("ITRC_LOCATION_TYPE"),
                                               True, GetType(String),
                                               CCLControls.Controls.TipoCampoDataGridView.Texto,
                                               True, False, True)
            ' ITRC_LPN_ID and ITRC_UOM_ID are both declared Long here.
            DatagridControlCCLReconteo.AgregarColumnas("ITRC_LPN_ID", resxSet.GetString("ITRC_LPN_ID"),
                                               True, GetType(Long),
                                               CCLControls.Controls.TipoCampoDataGridView.Texto,
                                               True, False, True)
            DatagridControlCCLReconteo.AgregarColumnas("ITRC_UOM_ID", resxSet.GetString("ITRC_UOM_ID"),
                                               True, GetType(Long),
                                               CCLControls.Controls.TipoCampoDataGridView.Texto,
                                               True, False, True)
            ' ITRC_ITEM_QA_STATE_ID is Long, matching the QA state ID type of the count and
            ' inventory grids.
            DatagridControlCCLReconteo.AgregarColumnas("ITRC_ITEM_QA_STATE_ID", resxSet.GetString("ITRC_ITEM_QA_STATE_ID"),
                                               True, GetType(Long),
                                               CCLControls.Controls.TipoCampoDataGridView.Texto,
                                                 True, False, True)
            ' TSK_USER_ID is the last ID-like recount column. Its header key is also the bare
            ' field name.
            DatagridControlCCLReconteo.AgregarColumnas("TSK_USER_ID", resxSet.GetString("TSK_USER_ID"),
                                               True, GetType(Long),
                                               CCLControls.Controls.TipoCampoDataGridView.Texto,
                                                 True, False, True)
            ' The visible recount columns use keys prefixed CreateEditInventoriesRCForm_ and pass
            ' TipoOrden.Ordenar plus a single False. ITRC_TASK_ID is declared String here, while
            ' the task grid declares INVT_TASK_ID as Long.
            DatagridControlCCLReconteo.AgregarColumnas("ITRC_TASK_ID", resxSet.GetString("CreateEditInventoriesRCForm_ITRC_TASK_ID"),
                                               True, GetType(String),
                                               CCLControls.Controls.TipoCampoDataGridView.Texto,
                                                 True, True, True,
                                               CCLControls.Controls.TipoOrden.Ordenar, False)
            ' USR_NAME appears in both the task and recount grids, but here its header comes from
            ' a resource key instead of a literal.
            DatagridControlCCLReconteo.AgregarColumnas("USR_NAME", resxSet.GetString("CreateEditInventoriesRCForm_USR_NAME"),
                                               True, GetType(String),
                                               CCLControls.Controls.TipoCampoDataGridView.Texto,
                                               True, True, True,
                                               CCLControls.Controls.TipoOrden.Ordenar, False)
            ' TSK_PRIORITY keeps the Long type it has in the task grid.
            DatagridControlCCLReconteo.AgregarColumnas("TSK_PRIORITY", resxSet.GetString("CreateEditInventoriesRCForm_TSK_PRIORITY"),
                                               True, GetType(Long),
                                               CCLControls.Controls.TipoCampoDataGridView.Texto,
                                               True, True, True,
                                               CCLControls.Controls.TipoOrden.Ordenar, False)
            ' ELAPSED_TIME is String-typed, like TSK_ELAPSED_TIME in the task grid, and passes no
            ' format.
            DatagridControlCCLReconteo.AgregarColumnas("ELAPSED_TIME", resxSet.GetString("CreateEditInventoriesRCForm_ELAPSED_TIME"),
                                               True, GetType(String),
                                               CCLControls.Controls.TipoCampoDataGridView.Texto,
                                               True, True, True,
                                               CCLControls.Controls.TipoOrden.Ordenar, False)
            ' TST_NAME is the status text column and uses the standard recount-column arguments.
            DatagridControlCCLReconteo.AgregarColumnas("TST_NAME", resxSet.GetString("CreateEditInventoriesRCForm_TST_NAME"),
                                               True, GetType(String),
                                               CCLControls.Controls.TipoCampoDataGridView.Texto,
                                               True, True, True,
                                               CCLControls.Controls.TipoOrden.Ordenar, False)
            ' ITRC_ITEM_SKU and the description column below use the same Ordenar, False tail as
            ' the other recount text columns.
            DatagridControlCCLReconteo.AgregarColumnas("ITRC_ITEM_SKU", resxSet.GetString("CreateEditInventoriesRCForm_ITRC_ITEM_SKU"),
                                               True, GetType(String),
                                               CCLControls.Controls.TipoCampoDataGridView.Texto,
                                               True, True, True,
                                               CCLControls.Controls.TipoOrden.Ordenar, False)
            DatagridControlCCLReconteo.AgregarColumnas("ITRC_ITEM_DESCRIPTION", resxSet.GetString("CreateEditInventoriesRCForm_ITRC_ITEM_DESCRIPTION"),
                                               True, GetType(String),
                                               CCLControls.Controls.TipoCampoDataGridView.Texto,
                                               True, True, True,
                                               CCLControls.Controls.TipoOrden.Ordenar, False)
            ' ITRC_QTY is declared Decimal, unlike the String quantity columns of the count and
            ' inventory grids.
            DatagridControlCCLReconteo.AgregarColumnas("ITRC_QTY", resxSet.GetString("CreateEditInventoriesRCForm_ITRC_QTY"),
                                               True, GetType(Decimal),
                                               CCLControls.Controls.TipoCampoDataGridView.Texto,
                                               True, True, True,
                                                 CCLControls.Controls.TipoOrden.Ordenar, False)
            ' ITRC_UOM_DESCRIPTION is the only recount text column to pass an integer, 200, after
            ' an extra False.
            DatagridControlCCLReconteo.AgregarColumnas("ITRC_UOM_DESCRIPTION", resxSet.GetString("CreateEditInventoriesRCForm_ITRC_UOM_DESCRIPTION"),
                                                           True, GetType(String),
                                                           CCLControls.Controls.TipoCampoDataGridView.Texto,
                                                           True, True, True,
                                                           CCLControls.Controls.TipoOrden.Ordenar, False, False, 200)
            ' ITRC_COUNT is the only column in the method declared Int16.
            DatagridControlCCLReconteo.AgregarColumnas("ITRC_COUNT", resxSet.GetString("CreateEditInventoriesRCForm_ITRC_COUNT"),
                                               True, GetType(Int16),
                                               CCLControls.Controls.TipoCampoDataGridView.Texto,
                                               True, True, True,
                                               CCLControls.Controls.TipoOrden.Ordenar, False)
            ' Unlike the count grids, the lot column here passes no integer.
            DatagridControlCCLReconteo.AgregarColumnas("ITRC_ITEM_LOT", resxSet.GetString("CreateEditInventoriesRCForm_ITRC_ITEM_LOT"),
                               True, GetType(String),
                               CCLControls.Controls.TipoCampoDataGridView.Texto,
                               True, True, True,
                               CCLControls.Controls.TipoOrden.Ordenar, False)
            ' The recount dates use the same dd/MM/yyyy format and long argument list as the other
            ' grids.
            DatagridControlCCLReconteo.AgregarColumnas("ITRC_ITEM_CREATED_DATE", resxSet.GetString("CreateEditInventoriesRCForm_ITRC_ITEM_CREATED_DATE"),
                               True, GetType(DateTime),
                               CCLControls.Controls.TipoCampoDataGridView.Texto,
                               True, True, True,
                               CCLControls.Controls.TipoOrden.Ordenar, False, True, 100,
                               CCLControls.Controls.TipoDeLetra.Normal, 0, False, False,
                                               "A", "I", "dd/MM/yyyy")
            ' ITRC_ITEM_EXPIRY_DATE repeats the creation-date arguments exactly.
            DatagridControlCCLReconteo.AgregarColumnas("ITRC_ITEM_EXPIRY_DATE", resxSet.GetString("CreateEditInventoriesRCForm_ITRC_ITEM_EXPIRY_DATE"),
                              True, GetType(DateTime),
                              CCLControls.Controls.TipoCampoDataGridView.Texto,
                              True, True, True,
                              CCLControls.Controls.TipoOrden.Ordenar, False, True, 100,
                              CCLControls.Controls.TipoDeLetra.Normal, 0, False, False,
                                              "A", "I", "dd/MM/yyyy")
            ' ITRC_ITEM_SERIAL is a plain String column with the standard recount arguments.
            DatagridControlCCLReconteo.AgregarColumnas("ITRC_ITEM_SERIAL", resxSet.GetString("CreateEditInventoriesRCForm_ITRC_ITEM_SERIAL"),
                               True, GetType(String),
                               CCLControls.Controls.TipoCampoDataGridView.Texto,
                               True, True, True,
                               CCLControls.Controls.TipoOrden.Ordenar, False)
            ' Recount weight also formats with N2 under the literal header Peso.
            DatagridControlCCLReconteo.AgregarColumnas("ITRC_ITEM_WEIGHT", "Peso",
                               True, GetType(Decimal),
                               CCLControls.Controls.TipoCampoDataGridView.Texto,
                               True, True, True,
                               CCLControls.Controls.TipoOrden.Ordenar, False, True, 100,
                               CCLControls.Controls.TipoDeLetra.Normal, 0, False, False,
                                              "A", "I", "N2")
            ' ITRC_ITEM_QA_STATE_NAME follows the standard recount text-column pattern.
            DatagridControlCCLReconteo.AgregarColumnas("ITRC_ITEM_QA_STATE_NAME", resxSet.GetString("CreateEditInventoriesRCForm_ITRC_ITEM_QA_STATE_NAME"),
                           True, GetType(String),
                           CCLControls.Controls.TipoCampoDataGridView.Texto,
                           True, True, True,
                           CCLControls.Controls.TipoOrden.Ordenar, False)

            ' ITRC_LOCATION and ITRC_LPN_CODE are added after the item columns. In the two count
            ' grids, the LPN code and location calls come before the SKU.
            DatagridControlCCLReconteo.AgregarColumnas("ITRC_LOCATION", resxSet.GetString("CreateEditInventoriesRCForm_ITRC_LOCATION"),
                                           True, GetType(String),
                                           CCLControls.Controls.TipoCampoDataGridView.Texto,
                                           True, True, True,
                                           CCLControls.Controls.TipoOrden.Ordenar, False)
            ' ITRC_LPN_CODE uses the same Ordenar, False tail as the location column above.
            DatagridControlCCLReconteo.AgregarColumnas("ITRC_LPN_CODE", resxSet.GetString("CreateEditInventoriesRCForm_ITRC_LPN_CODE"),
                                           True, GetType(String),
                                           CCLControls.Controls.TipoCampoDataGridView.Texto,
                                           True, True, True,
                                           CCLControls.Controls.TipoOrden.Ordenar, False)
            ' PREVIEW_COUNTS is String-typed with the standard recount text-column arguments.
            DatagridControlCCLReconteo.AgregarColumnas("PREVIEW_COUNTS", resxSet.GetString("CreateEditInventoriesRCForm_PREVIEW_COUNTS"),
                                               True, GetType(String),
                                               CCLControls.Controls.TipoCampoDataGridView.Texto,
                                               True, True, True,
                                               CCLControls.Controls.TipoOrden.Ordenar, False)
            ' ITRC_CREATED_ON is the only column whose format includes a time. dd/MM/yyyy HH:mm:ss
            ' uses a 24-hour clock, so 3:07:09 in the afternoon shows as 15:07:09. Its header key
            ' carries the TmtCreateEditInventoriesCountsForm_ prefix, unlike the other recount
            ' keys. This is the last lookup before the resource set is disposed.
            DatagridControlCCLReconteo.AgregarColumnas("ITRC_CREATED_ON", resxSet.GetString("TmtCreateEditInventoriesCountsForm_INVC_CREATED_ON"),
                                           True, GetType(DateTime),
                                           CCLControls.Controls.TipoCampoDataGridView.Texto,
                                           True, True, True,
                                           CCLControls.Controls.TipoOrden.Ordenar, False, True, 100,
                                           CCLControls.Controls.TipoDeLetra.Normal, 0, False, False,
                                                           "A", "I", "dd/MM/yyyy HH:mm:ss")
        End Using
    End Sub
End Class
#End Region
