' Shows and edits the count records of one inventory entry in a CCL data grid control. The
' constructor receives the security context, the row whose inventory, location, LPN and SKU values
' filter the counts, and a closed flag. Load declares the columns, loads the first page through
' TmtInventoriesDao, attaches the quality-state list, adds the split menu item, and locks the grid
' when the inventory is closed. Cell edits, deletes and splits each call the DAO and then reload
' the current page. Throughout, the closed flag shapes the columns and menu, and the loading flag
' keeps cell validation off until Load finishes.
#Region "Imports"
Imports CCLControls
Imports BO.ReplicationServices
Imports BO.GMM_BO
Imports BO.TMT_BO
#End Region

''' <summary>
''' Implements CCLIDatagridControl, whose four setup methods Load calls in a fixed order; the grid
''' events below drive everything after that.
''' </summary>
Public Class CreateEditInventoriesCountsForm
    Implements CCLIDatagridControl

#Region "propiedades de la clase"

    ''' <summary>
    ''' Used only to fetch the quality-state list for the INVC_ITEM_QA_STATE_ID combobox.
    ''' </summary>
    Dim service As IServiceMain
    ''' <summary>
    ''' Shared with inventariesDAO; the cell-edit handler replaces it after each update and points
    ''' the DAO at the new instance.
    ''' </summary>
    Private _context As InventoryContext = New InventoryContext
    ''' <summary>
    ''' Built in the constructor over _context; every read, update, delete and split in the form
    ''' goes through it.
    ''' </summary>
    Private inventariesDAO As TmtInventoriesDao = Nothing
    ''' <summary>
    ''' Supplies UserName for every DAO write, plus Owner.OWN_ID and Depot.DPT_ID for updates and
    ''' the quality-state lookup.
    ''' </summary>
    Dim _ctx As SWSecure.SecurityContext = Nothing
    ''' <summary>
    ''' Stays True until the Finally in Load, so cell validation is skipped while columns and data
    ''' are first set up; it turns False even if loading failed.
    ''' </summary>
    Dim boolCargando As Boolean = True

    ''' <summary>
    ''' Row from the caller; it must contain INVC_INVENTORY_ID, INVC_LOCATION, INVC_LPN_CODE and
    ''' INVC_ITEM_SKU, which LoadDatos passes to the DAO as filters on every load.
    ''' </summary>
    Private _Row As DataRow = Nothing

    ''' <summary>
    ''' Holds only the page last loaded; each LoadDatos call replaces it and rebinds the grid.
    ''' </summary>
    Private InventoryCountsVO1 As List(Of VIN_INVENTORY_COUNTS_VO1) = Nothing
    ''' <summary>
    ''' Set once in the constructor and never changed; it decides column arguments, whether the
    ''' split menu item exists, and whether the grid is locked after Load.
    ''' </summary>
    Private _InventarioCerrado As Boolean = False

#End Region


#Region "Constructor de la clase"

    ''' <summary>
    ''' InitializeComponent must run first because the title label is set here, and the DAO is
    ''' created after _context exists since it is built over it.
    ''' </summary>
    Public Sub New(ByVal ctx As SWSecure.SecurityContext, ByVal Row As DataRow, ByVal InventarioCerrado As Boolean)

        InitializeComponent()
        service = New ServiceMain
        _ctx = ctx
        _Row = Row
        _InventarioCerrado = InventarioCerrado
        inventariesDAO = New TmtInventoriesDao(_context)
        Me.LblTitle.Text = "Detalle de Conteos"
        Me.Text = "Detalle de Conteos"

    End Sub

#End Region

#Region "Eventos de la clase"

    ''' <summary>
    ''' Columns are declared before data is bound, and the combobox list comes after LoadColumnas
    ''' because it targets the INVC_ITEM_QA_STATE_ID column added there. The Load* methods rethrow,
    ''' so any failure ends up in this catch and stops the remaining steps.
    ''' </summary>
    Private Sub CreateEditInventoriesCountsForm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load

        Try

            Me.LoadColumnas()

            Me.LoadDatos(True)

            Me.LoadDetalleColumnasTipoComboBox()

            Me.LoadBotonesPersonalizados()

            ' Runs only after all setup has succeeded; for a closed inventory it turns off
            ' deletion, adding and editing on the grid.
            If Me._InventarioCerrado Then
                DatagridControlCCL1.CCLPermiteEliminar = False
                DatagridControlCCL1.CCLTipoDeAdicion = CCLDatagridControl.TipoAdicion.SinAdicion
                DatagridControlCCL1.CCLTipoDeEdicion = CCLDatagridControl.TipoEdicion.SinEdicion
            End If

        Catch ex As Exception
            CCLUtilidades.ShowError(ex)
        Finally
            ' Clears the loading flag whether setup succeeded or not, which re-enables the checks
            ' in the CCLValidarCelda handler.
            boolCargando = False
        End Try

    End Sub

    ''' <summary>
    ''' Adds the split item only for an open inventory; its name "Dividir" must match the Case in
    ''' the menu-click handler or the click does nothing.
    ''' </summary>
    Public Sub LoadBotonesPersonalizados() Implements CCLIDatagridControl.LoadBotonesPersonalizados
        Try
            If _InventarioCerrado = False Then
                Me.DatagridControlCCL1.AgregarItemMenu("Dividir", "Dividir", My.Resources.ExportToDatabase1, False)
            End If

        Catch ex As Exception
            ' Passes the error up to the Load handler, which shows it.
            Throw ex
        End Try
    End Sub


    ''' <summary>
    ''' Header texts come from a ResX set read from My.Resources.langFile and disposed by the Using
    ''' block. The first nine columns use their own names as resource keys, later ones use prefixed
    ''' keys, and the weight column uses a literal. The column names also matter outside this
    ''' method: the cell-edit handler passes the edited column's name to UpdateCounts, and the date
    ''' checks key on two of them.
    ''' </summary>
    Public Sub LoadColumnas() Implements CCLIDatagridControl.LoadColumnas
        Try


            Using resxSetLang = New  _
                System.Resources.ResXResourceSet(My.Resources.langFile)

                ' The ID and task columns from here through INVC_UOM_ID all take the same fixed
                ' arguments whatever the closed flag is.
                Me.DatagridControlCCL1.AgregarColumnas("INVC_ID", resxSetLang.GetString("INVC_ID"), True, GetType(Long),
                                                   CCLControls.Controls.TipoCampoDataGridView.sololectura, True, False, True,
                                                   CCLControls.Controls.TipoOrden.ninguno, False, True, 100,
                                                   CCLControls.Controls.TipoDeLetra.Normal, 0, False, False, "A", "I",
                                                   "")
                Me.DatagridControlCCL1.AgregarColumnas("INVC_INVENTORY_ID", resxSetLang.GetString("INVC_INVENTORY_ID"), True, GetType(Long),
                                                       CCLControls.Controls.TipoCampoDataGridView.sololectura, True, False, True,
                                                       CCLControls.Controls.TipoOrden.ninguno, False, True, 100,
                                                       CCLControls.Controls.TipoDeLetra.Normal, 0, False, False, "A", "I",
                                                       "")
                Me.DatagridControlCCL1.AgregarColumnas("INVC_ITEM_ID", resxSetLang.GetString("INVC_ITEM_ID"), True, GetType(Long),
                                                       CCLControls.Controls.TipoCampoDataGridView.sololectura, True, False, True,
                                                       CCLControls.Controls.TipoOrden.ninguno, False, True, 100,
                                                       CCLControls.Controls.TipoDeLetra.Normal, 0, False, False, "A", "I",
                                                       "")
                Me.DatagridControlCCL1.AgregarColumnas("INVC_LOCATION_ID", resxSetLang.GetString("INVC_LOCATION_ID"), True, GetType(Long),
                                                       CCLControls.Controls.TipoCampoDataGridView.sololectura, True, False, True,
                                                       CCLControls.Controls.TipoOrden.ninguno, False, True, 100,
                                                       CCLControls.Controls.TipoDeLetra.Normal, 0, False, False, "A", "I",
                                                       "")
                Me.DatagridControlCCL1.AgregarColumnas("INVC_LPN_ID", resxSetLang.GetString("INVC_LPN_ID"), True, GetType(Long),
                                                       CCLControls.Controls.TipoCampoDataGridView.sololectura, True, False, True,
                                                       CCLControls.Controls.TipoOrden.ninguno, False, True, 100,
                                                       CCLControls.Controls.TipoDeLetra.Normal, 0, False, False, "A", "I",
                                                       "")
                Me.DatagridControlCCL1.AgregarColumnas("INVC_TASK_ID", resxSetLang.GetString("INVC_TASK_ID"), True, GetType(Long),
                                                   CCLControls.Controls.TipoCampoDataGridView.sololectura, True, False, True,
                                                   CCLControls.Controls.TipoOrden.ninguno, False, True, 100,
                                                   CCLControls.Controls.TipoDeLetra.Normal, 0, False, False, "A", "I",
                                                   "")
                Me.DatagridControlCCL1.AgregarColumnas("INVC_TASKREF_ID", resxSetLang.GetString("INVC_TASKREF_ID"), True, GetType(Long),
                                                   CCLControls.Controls.TipoCampoDataGridView.sololectura, True, False, True,
                                                   CCLControls.Controls.TipoOrden.ninguno, False, True, 100,
                                                   CCLControls.Controls.TipoDeLetra.Normal, 0, False, False, "A", "I",
                                                   "")
                Me.DatagridControlCCL1.AgregarColumnas("INVC_TASKTYPE", resxSetLang.GetString("INVC_TASKTYPE"), True, GetType(String),
                                                   CCLControls.Controls.TipoCampoDataGridView.sololectura, True, False, True,
                                                   CCLControls.Controls.TipoOrden.ninguno, False, True, 100,
                                                   CCLControls.Controls.TipoDeLetra.Normal, 0, False, False, "A", "I",
                                                   "")
                Me.DatagridControlCCL1.AgregarColumnas("INVC_UOM_ID", resxSetLang.GetString("INVC_UOM_ID"), True, GetType(Long),
                                                       CCLControls.Controls.TipoCampoDataGridView.sololectura, True, False, True,
                                                       CCLControls.Controls.TipoOrden.ninguno, False, True, 100,
                                                       CCLControls.Controls.TipoDeLetra.Normal, 0, False, False, "A", "I",
                                                       "")
                ' The location type column keeps the fixed argument set but takes its header from
                ' a prefixed resource key.
                Me.DatagridControlCCL1.AgregarColumnas("INVC_LOCATION_TYPE", resxSetLang.GetString("TmtCreateEditInventoriesCountsForm_INVC_LOCATION_TYPE"),
                                                       True, GetType(String),
                                                       CCLControls.Controls.TipoCampoDataGridView.sololectura, True, False, True,
                                                       CCLControls.Controls.TipoOrden.ninguno, False, True, 100,
                                                       CCLControls.Controls.TipoDeLetra.Normal, 0, False, False, "A", "I",
                                                       "")
                ' For LPN code, location, SKU, lot, both item dates, serial, weight and QA state,
                ' the third and sixth arguments follow the closed flag (Iif(x, True, False) is
                ' just x), so these columns are configured differently for closed and open
                ' inventories.
                Me.DatagridControlCCL1.AgregarColumnas("INVC_LPN_CODE", resxSetLang.GetString("TmtCreateEditInventoriesCountsForm_INVC_LPN_CODE"),
                                                       Iif(Me._InventarioCerrado, True, False), GetType(String),
                                                       CCLControls.Controls.TipoCampoDataGridView.sololectura, Iif(Me._InventarioCerrado, True, False), True, True,
                                                       CCLControls.Controls.TipoOrden.ninguno, True, False, 100,
                                                       CCLControls.Controls.TipoDeLetra.Normal, 0, False, False, "A", "I",
                                                       "")
                Me.DatagridControlCCL1.AgregarColumnas("INVC_LOCATION", resxSetLang.GetString("TmtCreateEditInventoriesCountsForm_INVC_LOCATION"),
                                                       Iif(Me._InventarioCerrado, True, False), GetType(String),
                                                       CCLControls.Controls.TipoCampoDataGridView.sololectura, Iif(Me._InventarioCerrado, True, False), True, True,
                                                       CCLControls.Controls.TipoOrden.ninguno, True, False, 100,
                                                       CCLControls.Controls.TipoDeLetra.Normal, 0, False, False, "A", "I",
                                                       "")
                Me.DatagridControlCCL1.AgregarColumnas("INVC_ITEM_SKU", resxSetLang.GetString("TmtCreateEditInventoriesCountsForm_INVC_ITEM_SKU"),
                                                       Iif(Me._InventarioCerrado, True, False), GetType(String),
                                                       CCLControls.Controls.TipoCampoDataGridView.sololectura, Iif(Me._InventarioCerrado, True, False), True, True,
                                                       CCLControls.Controls.TipoOrden.ninguno, True, False, 100,
                                                       CCLControls.Controls.TipoDeLetra.Normal, 0, False, False, "A", "I",
                                                       "")
                ' Item description keeps fixed arguments regardless of the closed flag.
                Me.DatagridControlCCL1.AgregarColumnas("INVC_ITEM_DESCRIPTION", resxSetLang.GetString("TmtCreateEditInventoriesCountsForm_INVC_ITEM_DESCRIPTION"),
                                                       True, GetType(String),
                                                       CCLControls.Controls.TipoCampoDataGridView.sololectura, True, True, True,
                                                       CCLControls.Controls.TipoOrden.ninguno, False, True, 100,
                                                       CCLControls.Controls.TipoDeLetra.Normal, 0, False, False, "A", "I",
                                                       "")
                Me.DatagridControlCCL1.AgregarColumnas("INVC_ITEM_LOT", resxSetLang.GetString("TmtCreateEditInventoriesCountsForm_INVC_ITEM_LOT"), Iif(Me._InventarioCerrado, True, False), GetType(String),
                                            CCLControls.Controls.TipoCampoDataGridView.sololectura, Iif(Me._InventarioCerrado, True, False), True, True,
                                            CCLControls.Controls.TipoOrden.ninguno, False, False, 120,
                                            CCLControls.Controls.TipoDeLetra.Normal, 0, False, False, "A", "I",
                                            "")
                ' Both item date columns use the dd/MM/yyyy format; edits to exactly these two
                ' names trigger the date rules in the CCLCeldaModificada handler.
                Me.DatagridControlCCL1.AgregarColumnas("INVC_ITEM_CREATED_DATE", resxSetLang.GetString("TmtCreateEditInventoriesCountsForm_INVC_ITEM_CREATED_DATE"), Iif(Me._InventarioCerrado, True, False), GetType(Date),
                                            CCLControls.Controls.TipoCampoDataGridView.sololectura, Iif(Me._InventarioCerrado, True, False), True, True,
                                            CCLControls.Controls.TipoOrden.ninguno, False, True, 100,
                                            CCLControls.Controls.TipoDeLetra.Normal, 0, False, False, "A", "I", "dd/MM/yyyy")
                Me.DatagridControlCCL1.AgregarColumnas("INVC_ITEM_EXPIRY_DATE", resxSetLang.GetString("TmtCreateEditInventoriesCountsForm_INVC_ITEM_EXPIRY_DATE"), Iif(Me._InventarioCerrado, True, False), GetType(Date),
                                            CCLControls.Controls.TipoCampoDataGridView.sololectura, Iif(Me._InventarioCerrado, True, False), True, True,
                                            CCLControls.Controls.TipoOrden.ninguno, False, True, 100,
                                            CCLControls.Controls.TipoDeLetra.Normal, 0, False, False, "A", "I", "dd/MM/yyyy")

                Me.DatagridControlCCL1.AgregarColumnas("INVC_ITEM_SERIAL", resxSetLang.GetString("TmtCreateEditInventoriesCountsForm_INVC_ITEM_SERIAL"), Iif(Me._InventarioCerrado, True, False), GetType(String),
                                            CCLControls.Controls.TipoCampoDataGridView.sololectura, Iif(Me._InventarioCerrado, True, False), True, True,
                                            CCLControls.Controls.TipoOrden.ninguno, False, False, 120,
                                            CCLControls.Controls.TipoDeLetra.Normal, 0, False, False, "A", "I",
                                            "")
                ' The header here is the literal "Peso" rather than a resource lookup, and values
                ' are shown with the N2 numeric format (two decimals).
                Me.DatagridControlCCL1.AgregarColumnas("INVC_ITEM_WEIGHT", "Peso", Iif(Me._InventarioCerrado, True, False), GetType(Decimal),
                                            CCLControls.Controls.TipoCampoDataGridView.sololectura, Iif(Me._InventarioCerrado, True, False), True, True,
                                            CCLControls.Controls.TipoOrden.ninguno, False, True, 100,
                                            CCLControls.Controls.TipoDeLetra.Normal, 0, False, False, "A", "I",
                                            "N2")
                ' Declared as a combobox column; its item list is attached later by
                ' LoadDetalleColumnasTipoComboBox, which uses QST_ID as the stored value and
                ' QST_NAME as the shown text.
                Me.DatagridControlCCL1.AgregarColumnas("INVC_ITEM_QA_STATE_ID", resxSetLang.GetString("TmtCreateEditInventoriesCountsForm_INVC_ITEM_QA_STATE_NAME"), Iif(Me._InventarioCerrado, True, False), GetType(Decimal),
                                            CCLControls.Controls.TipoCampoDataGridView.combobox, Iif(Me._InventarioCerrado, True, False), True, False,
                                            CCLControls.Controls.TipoOrden.ninguno, True, True, 100,
                                            CCLControls.Controls.TipoDeLetra.Normal, 0, False, False, "A", "I",
                                            "")

                ' For the count column only the sixth argument follows the closed flag; the third
                ' is always True.
                Me.DatagridControlCCL1.AgregarColumnas("INVC_COUNT", resxSetLang.GetString("TmtCreateEditInventoriesCountsForm_INVC_COUNT"), True, GetType(Long),
                                                       CCLControls.Controls.TipoCampoDataGridView.sololectura, Iif(Me._InventarioCerrado, True, False), True, True,
                                                       CCLControls.Controls.TipoOrden.ninguno, False, True, 100,
                                                       CCLControls.Controls.TipoDeLetra.Normal, 0, False, False, "A", "I",
                                                       "")

                ' For quantity the third argument follows the closed flag. Its row value is also
                ' sent as the last argument of every UpdateCounts call, whichever column was
                ' edited.
                Me.DatagridControlCCL1.AgregarColumnas("INVC_QTY", resxSetLang.GetString("TmtCreateEditInventoriesCountsForm_INVC_QTY"), Iif(Me._InventarioCerrado, True, False), GetType(Decimal),
                                                       CCLControls.Controls.TipoCampoDataGridView.sololectura, True, True, True,
                                                       CCLControls.Controls.TipoOrden.ninguno, False, True, 100,
                                                       CCLControls.Controls.TipoDeLetra.Normal, 0, False, False, "A", "I",
                                                       "")

                ' The UOM description column is wider, at 200, and its arguments do not depend on
                ' the closed flag.
                Me.DatagridControlCCL1.AgregarColumnas("INVC_UOM_DESCRIPTION", resxSetLang.GetString("TmtCreateEditInventoriesCountsForm_INVC_UOM_DESCRIPTION"), True, GetType(String),
                                                       CCLControls.Controls.TipoCampoDataGridView.sololectura, True, True, True,
                                                       CCLControls.Controls.TipoOrden.ninguno, False, False, 200,
                                                       CCLControls.Controls.TipoDeLetra.Normal, 0, False, False, "A", "I",
                                                       "")

                Me.DatagridControlCCL1.AgregarColumnas("INVC_USERTASK", resxSetLang.GetString("TmtCreateEditInventoriesCountsForm_INVC_USERTASK"), True, GetType(String),
                                                       CCLControls.Controls.TipoCampoDataGridView.sololectura, True, True, True,
                                                       CCLControls.Controls.TipoOrden.ninguno, False, True, 100,
                                                       CCLControls.Controls.TipoDeLetra.Normal, 0, False, False, "A", "I",
                                                       "")
                ' Creation time is the only column formatted with both date and time.
                Me.DatagridControlCCL1.AgregarColumnas("INVC_CREATED_ON", resxSetLang.GetString("TmtCreateEditInventoriesCountsForm_INVC_CREATED_ON"), True, GetType(DateTime),
                                                       CCLControls.Controls.TipoCampoDataGridView.sololectura, True, True, True,
                                                       CCLControls.Controls.TipoOrden.ninguno, False, True, 100,
                                                       CCLControls.Controls.TipoDeLetra.Normal, 0, False, False, "A", "I",
                                                       "dd/MM/yyyy HH:mm:ss")

            End Using


        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    ''' <summary>
    ''' Filters by the four values taken from _Row, and asks the grid for the start record, page
    ''' size and sort order, defaulting to "INVC_ID asc". Load passes Initialize True; every later
    ''' refresh passes False. The count handed to DataSource is the size of the returned page list.
    ''' </summary>
    Public Sub LoadDatos(ByVal Initialize As Boolean) Implements CCLIDatagridControl.LoadDatos
        Try
            InventoryCountsVO1 = inventariesDAO.GetListInventoty_Count_VO1(_Row("INVC_INVENTORY_ID"), _Row("INVC_LOCATION"), _Row("INVC_LPN_CODE"), _Row("INVC_ITEM_SKU"), Me.DatagridControlCCL1.CCLPaginacionRegistroInicial(Initialize), Me.DatagridControlCCL1.CCLPaginacionCantidadRegistros, Me.DatagridControlCCL1.CCLOrdenamiento("INVC_ID asc"))

            ' If the DAO returns Nothing, reading Count throws, and the exception reaches
            ' whichever handler called LoadDatos.
            Me.DatagridControlCCL1.DataSource(Of VIN_INVENTORY_COUNTS_VO1)(Me.InventoryCountsVO1, InventoryCountsVO1.Count)
        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    ''' <summary>
    ''' Handles custom menu items; the Row passed in is used as the record to split. A split happens
    ''' only after the user confirms, with the second button preselected. It is followed by a
    ''' reload, so the grid shows the rows the split produced.
    ''' </summary>
    Private Sub DatagridControlCCL1_DalvodexClickBotonesMenuItems(ByVal sender As Object, ByVal NombreBoton As String, ByVal Row As System.Data.DataRow, ByVal CurrentCell As System.Windows.Forms.DataGridViewCell, ByVal DatosSeleccionados As System.Data.DataTable) Handles DatagridControlCCL1.CCLClickBotonesMenuItems

        Try
            Select Case NombreBoton
                Case "Dividir"
                    If CCLUtilidades.Confirmacion("Esta seguro que desea dividir el registro seleccionado", MessageBoxDefaultButton.Button2) Then
                        ' Splits the count identified by INVC_ID, recording the current user name.
                        inventariesDAO.sp_invt_tasks_count_split(Row("INVC_ID"), _ctx.UserName)
                        LoadDatos(False)
                    End If
            End Select

        Catch ex As Exception
            CCLUtilidades.ShowError(ex)
        End Try
    End Sub


    ''' <summary>
    ''' Every data request raised by the grid becomes a reload with Initialize False, the same as
    ''' the other refreshes in the form.
    ''' </summary>
    Private Sub DatagridControlCCL1_DalvodexConsultarDatos(ByVal dtgControl As CCLDatagridControl) Handles DatagridControlCCL1.CCLConsultarDatos

        Try


            Call LoadDatos(False)

        Catch ex As Exception

            CCLUtilidades.ShowError(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Applies two checks: Util.ValidarFecha on the day, month and year, and a year of at least
    ''' 1000. For example, year 999 fails even if Util accepts it. Any exception inside, including
    ''' one from Util itself, is replaced by the same message built from TituloCampo, so callers
    ''' always see one uniform error text.
    ''' </summary>
    Private Sub ValidarFechaGrilla(ByVal TituloCampo As String, ByVal numDia As Integer, ByVal numMes As Integer, ByVal numAnio As Integer)
        Try
            If Util.ValidarFecha(numDia, numMes, numAnio) = False Then
                Throw New Exception("Es necesario ingresar una " & TituloCampo & " valida")
            End If

            If numAnio < 1000 Then
                Throw New Exception("Es necesario ingresar una " & TituloCampo & " valida")
            End If
        Catch ex As Exception
            Throw New Exception("Es necesario ingresar una " & TituloCampo & " valida")
        End Try
    End Sub

    ''' <summary>
    ''' Runs after a cell changes and applies its steps in order. First it checks each edited item
    ''' date, then that the manufacture date is not after today, and then that expiry is not before
    ''' manufacture. Only if all pass does it persist the change and reload. Any exception,
    ''' including CDate on an empty cell, skips the update and is reported back through the ByRef
    ''' CeldaConError and MensajeError as well as shown to the user.
    ''' </summary>
    Private Sub DatagridControlCCL1_DalvodexCeldaModificada(ByVal Row As DataRow, ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs, ByVal RowState As System.Data.DataRowState, ByVal NombreColumna As String, ByVal TipoAccesoDatos As CCLDatagridControl.TipoDeAccesoADatos, ByRef CeldaConError As Boolean, ByRef MensajeError As String) Handles DatagridControlCCL1.CCLCeldaModificada
        Try
            If NombreColumna = "INVC_ITEM_CREATED_DATE" Then
                Try
                    ' The inner catch replaces whatever failed, including the conversion of an
                    ' empty value, with a message naming the column's header text.
                    Me.ValidarFechaGrilla(Me.DatagridControlCCL1.CCLDataGridView.ColumnsCCL("INVC_ITEM_CREATED_DATE").HeaderText, CDate(Row("INVC_ITEM_CREATED_DATE")).Day, CDate(Row("INVC_ITEM_CREATED_DATE")).Month, CDate(Row("INVC_ITEM_CREATED_DATE")).Year)
                Catch ex As Exception

                    Throw New Exception("Es necesario ingresar una " & Me.DatagridControlCCL1.CCLDataGridView.ColumnsCCL("INVC_ITEM_CREATED_DATE").HeaderText & " valida")
                End Try
            End If

            If NombreColumna = "INVC_ITEM_EXPIRY_DATE" Then
                Try
                    Me.ValidarFechaGrilla(Me.DatagridControlCCL1.CCLDataGridView.ColumnsCCL("INVC_ITEM_EXPIRY_DATE").HeaderText, CDate(Row("INVC_ITEM_EXPIRY_DATE")).Day, CDate(Row("INVC_ITEM_EXPIRY_DATE")).Month, CDate(Row("INVC_ITEM_EXPIRY_DATE")).Year)
                Catch ex As Exception
                    Throw New Exception("Es necesario ingresar una " & Me.DatagridControlCCL1.CCLDataGridView.ColumnsCCL("INVC_ITEM_EXPIRY_DATE").HeaderText & " valida")
                End Try
            End If


            If NombreColumna = "INVC_ITEM_CREATED_DATE" Then
                ' Rebuilds the date from its year, month and day as a "Y/M/D" string and parses it
                ' back, which drops any time of day. Today is treated the same way by formatting
                ' Now as yyyy/MM/dd, so a manufacture date equal to today passes and only a later
                ' day is rejected.
                Dim fecha = New String(4) {CStr(CDate(Row("INVC_ITEM_CREATED_DATE")).Year.ToString()), CStr("/"), CStr(CDate(Row("INVC_ITEM_CREATED_DATE")).Month.ToString()), CStr("/"), CStr(CDate(Row("INVC_ITEM_CREATED_DATE")).Day.ToString())}
                Dim fechaComparar = CDate(String.Concat(fecha))
                Dim fechaHoy = CDate(Now.ToString("yyyy/MM/dd"))
                If fechaComparar > fechaHoy Then
                    Throw New Exception("La fecha de fabricación no puede ser mayor a la fecha actual")
                End If
            End If

            If NombreColumna = "INVC_ITEM_EXPIRY_DATE" Then
                ' The expiry-versus-manufacture check runs only when both cells have a value; an
                ' empty or DBNull cell gives an empty string here, and the check is skipped.
                If Not String.IsNullOrEmpty(Row("INVC_ITEM_CREATED_DATE").ToString()) And Not String.IsNullOrEmpty(Row("INVC_ITEM_EXPIRY_DATE").ToString()) Then
                    Dim fecha = New String(4) {CStr(CDate(Row("INVC_ITEM_EXPIRY_DATE")).Year.ToString()), CStr("/"), CStr(CDate(Row("INVC_ITEM_EXPIRY_DATE")).Month.ToString()), CStr("/"), CStr(CDate(Row("INVC_ITEM_EXPIRY_DATE")).Day.ToString())}
                    Dim fechaComparar = CDate(String.Concat(fecha))
                    Dim fechaDeFabricacion = New String(4) {CStr(CDate(Row("INVC_ITEM_CREATED_DATE")).Year.ToString()), CStr("/"), CStr(CDate(Row("INVC_ITEM_CREATED_DATE")).Month.ToString()), CStr("/"), CStr(CDate(Row("INVC_ITEM_CREATED_DATE")).Day.ToString())}
                    Dim fechaFabricacion = CDate(String.Concat(fechaDeFabricacion))
                    ' Both dates are cut to the day as above; only an expiry strictly earlier than
                    ' manufacture is rejected, so the same day is accepted.
                    If fechaComparar < fechaFabricacion Then
                        Throw New Exception("La fecha de vencimiento debe ser mayor a la de fabricación")
                    End If
                End If
            End If

            ' Persists the single edited field. It sends the owner, depot, count ID, the grid
            ' column name, the new value as text, the user, and the row's current INVC_QTY. If
            ' INVC_QTY is empty, CDec throws and the edit is reported as a cell error.
            inventariesDAO.UpdateCounts(_ctx.Owner.OWN_ID, _ctx.Depot.DPT_ID, CDec(Row("INVC_ID")), NombreColumna, Row(NombreColumna).ToString(), _ctx.UserName, CDec(Row("INVC_QTY")))
            ' A fresh context is created and handed to the DAO after each update, so the reload
            ' that follows reads through the new context.
            _context = New InventoryContext
            inventariesDAO.Context = _context

            LoadDatos(False)

        Catch ex As Exception
            ' These ByRef values tell the grid control that the edited cell failed and why.
            CeldaConError = True
            MensajeError = ex.Message

            CCLUtilidades.ShowError(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Deletes the count with this INVC_ID only after the user confirms, with the second button
    ''' preselected. It then reports success and reloads the page. Load turns deletion off for
    ''' closed inventories.
    ''' </summary>
    Private Sub DatagridControlCCL1_DalvodexEliminarFila(ByVal Row As DataRow, ByVal CurrentCell As DataGridViewCell) Handles DatagridControlCCL1.CCLEliminarFila
        Try
            If CCLUtilidades.Confirmacion("Esta seguro que desea eliminar el conteo seleccionado", MessageBoxDefaultButton.Button2) Then
                inventariesDAO.DeleteCounts(CDec(Row("INVC_ID")), _ctx.UserName)
                CCLUtilidades.ShowAlert("Conteo eliminado con exito")
                Call LoadDatos(False)
            End If

        Catch ex As Exception
            CCLUtilidades.ShowError(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Does nothing while the form is still loading or when the current cell is empty. For columns
    ''' whose value type is Date, it checks the date read from Row under the column's name. On any
    ''' failure it sets e.Cancel, so the edit is not accepted, and shows the message.
    ''' </summary>
    Private Sub DatagridControlCCL1_DalvodexValidarCelda(ByVal Row As Object, ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellValidatingEventArgs) Handles DatagridControlCCL1.CCLValidarCelda
        Try
            If Not boolCargando Then
                If Not String.IsNullOrEmpty(DatagridControlCCL1.CCLDataGridView.CurrentCell.Value.ToString()) Then
                    If DatagridControlCCL1.CCLDataGridView.ColumnsCCL(e.ColumnIndex).ValueType = GetType(Date) Then

                        Try
                            ' The column name is passed as the title here, but any failure is
                            ' rethrown below with the header text instead, so the user sees the
                            ' header.
                            Me.ValidarFechaGrilla(DatagridControlCCL1.CCLDataGridView.ColumnsCCL(e.ColumnIndex).Name, CDate(Row(DatagridControlCCL1.CCLDataGridView.ColumnsCCL(e.ColumnIndex).Name)).Day, CDate(Row(DatagridControlCCL1.CCLDataGridView.ColumnsCCL(e.ColumnIndex).Name)).Month, CDate(Row(DatagridControlCCL1.CCLDataGridView.ColumnsCCL(e.ColumnIndex).Name)).Year)
                        Catch ex As Exception

                            Throw New Exception("Es necesario ingresar una " & DatagridControlCCL1.CCLDataGridView.ColumnsCCL(e.ColumnIndex).HeaderText & " valida")

                        End Try
                    End If
                End If
            End If
        Catch ex As Exception
            e.Cancel = True
            CCLUtilidades.ShowError(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Sets the grid's Cargando flag only while the pointer is over the close button; the matching
    ''' MouseLeave handler clears it.
    ''' </summary>
    Private Sub BtnClose_MouseHover(ByVal sender As Object, ByVal e As EventArgs) Handles BtnClose.MouseHover
        Try
            DatagridControlCCL1.CCLDataGridView.Cargando = True
        Catch ex As Exception
            CCLUtilidades.ShowError(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Clears the Cargando flag that the MouseHover handler set.
    ''' </summary>
    Private Sub BtnClose_MouseLeave(ByVal sender As Object, ByVal e As EventArgs) Handles BtnClose.MouseLeave
        Try
            DatagridControlCCL1.CCLDataGridView.Cargando = False
        Catch ex As Exception
            CCLUtilidades.ShowError(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Builds the item list for the quality-state combobox. A placeholder comes first, then the
    ''' states returned by the service for the current owner and depot. Any exception is caught and
    ''' ignored, so Load goes on to add the menu buttons even without this list.
    ''' </summary>
    Sub LoadDetalleColumnasTipoComboBox() Implements CCLIDatagridControl.LoadDetalleColumnasTipoComboBox
        Try

            'Crear el registro
            Dim qstate As VMT_QUALITY_STATES_VO1
            Dim ls_states As New List(Of VMT_QUALITY_STATES_VO1)
            'Crear el vo
            qstate = New VMT_QUALITY_STATES_VO1
            'Asignar valores
            qstate.QST_NAME = "-"
            ' The placeholder uses ID 0 with the name "-", so a row whose QA state is 0 shows "-"
            ' in the combobox.
            qstate.QST_ID = 0
            'Agregar 
            ls_states.Add(qstate)
            ' Service results are appended after the placeholder, keeping "-" as the first entry.
            ls_states.AddRange(service.TmtGetListCmbQualityState(_ctx.Owner.OWN_ID, _ctx.Depot.DPT_ID))
            Me.DatagridControlCCL1.AgregarDetalleColumnasTipoComboBox(Of VMT_QUALITY_STATES_VO1)(ls_states, "INVC_ITEM_QA_STATE_ID", "QST_ID", "QST_NAME")

        Catch ex As Exception
        End Try
    End Sub
#End Region

End Class
