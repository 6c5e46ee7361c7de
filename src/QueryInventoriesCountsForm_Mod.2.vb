' Shows and manages the counts of the one inventory whose row is passed to the constructor. The
' constructor keeps the security context, action and row, and builds the DAO on the shared
' InventoryContext. Load marks the inventory closed when its state is "CO", and it does this
' before LoadBotonesPersonalizados so the editing menus and buttons can be left out. Load then
' opens the database connection before loading column types, the task and its users, and
' FormClosing closes that connection. boolCargando stays True while Load runs.
Imports CCLControls
Imports PRIVEREL.Util
Imports SWSecure

Partial Public Class QueryInventoriesCountsForm_Mod
    Inherits System.Windows.Forms.Form
    Implements CCLControls.CCLIDatagridControl

    ''' <summary>
    ''' Shared by the DAO built in the constructor; its connection is opened in Load and closed in
    ''' FormClosing.
    ''' </summary>
    Private Context As InventoryContext = New InventoryContext

    Private Usuarios As List(Of VIN_INVENTORY_USERS_VO1) = New List(Of VIN_INVENTORY_USERS_VO1)()
    Private Ordenes As List(Of VIN_INVENTORY_TASKS_VO2) = New List(Of VIN_INVENTORY_TASKS_VO2)()
    Private SettingTypes As List(Of TIN_INVENTORY_SETTING_TYPES) = New List(Of TIN_INVENTORY_SETTING_TYPES)()

    Dim maxRangeListView As Int32 = 256

    ''' <summary>
    ''' Starts True and is set to False only in Load's Finally block, so it is False after Load
    ''' whether or not loading succeeded.
    ''' </summary>
    Dim boolCargando As Boolean = True
    Dim boolSeleccionarCodigos As Boolean = False
    Dim boolSeleccionarReconteo As Boolean = False
    Dim boolSeleccionarInventario As Boolean = False
    Dim boolSeleccionarInventarioResultado As Boolean = False
    Dim boolSeleccionarResultados As Boolean = False

    Dim InventarioCerrado As Boolean = False
    Dim ReportViewer1 As Microsoft.Reporting.WinForms.ReportViewer = New Microsoft.Reporting.WinForms.ReportViewer()

    Dim htImages As Hashtable = New Hashtable()
    Private ServiceMain As IServiceMain = New ServiceMain()

    Public Sub New(ByRef ctx As SecurityContext, action As Util.ActionForm, Row As DataRow)

        MyBase.New()

        ' Paired with ResumeLayout at the start of Load, so layout stays suspended from
        ' construction until the form first loads.
        Me.SuspendLayout()

        ' Llamada necesaria para el Diseñador.
        InitializeComponent()

        ' Agregue cualquier inicialización después de la llamada a InitializeComponent().
        Me.WindowState = FormWindowState.Maximized

        ServiceInventory = New ServiceMain()
        Me.ctx = ctx
        Me._action = action
        Me._Row = Row
        ' The DAO uses the same Context as the form, so its queries run over the connection that
        ' Load opens and FormClosing closes.
        inventariesDAO = New TmtInventoriesDao(Context)

        '1 = Initialize the caption of control
        Me.SetResources()

        '5 = Settings of the form depending of the action selected
        Select Case action
                ' Only EDIT has a branch, and it stores the row that was already stored above, so
                ' every action leaves the form in the same state here.
                Case Util.ActionForm.EDIT
                    Me._Row = Row
                Case Else
            End Select

    End Sub

    Private Sub QueryInventoriesCountsForm_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing

        Try

            ' Errors are shown to the user rather than rethrown, so a failed close does not stop
            ' the form from closing.
            Me.Context.Database.Connection.Close()

        Catch ex As Exception
            CCLUtilidades.ShowError(ex)
        End Try

    End Sub

    Private Sub QueryInventoriesCountsForm_Mod_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Try

            Me.ResumeLayout()

            ' The row must have an INVT_STATE column; a value of "CO" with spaces around it still
            ' counts as closed once trimmed.
            If Me._Row("INVT_STATE").ToString.Trim = "CO" Then
                Me.InventarioCerrado = True
                SetInventarioCerrado()
                btnCloseInventory.Visible = False
            End If

            ' The tab is removed on every load, whether the inventory is open or closed.
            TabControl1.TabPages.Remove(Me.tpCerrarInventario)
            LoadSettingTypes()
            LoadColumnas()
            LoadBotonesPersonalizados()

            ' Opened explicitly here; the loads below rely on it, and FormClosing closes it again.
            Me.Context.Database.Connection.Open()

            LoadTipoColumnas()
            InicializarTarea()
            Me.InicializarUsuariosTarea()
            LoadTareas(True)

        Catch ex As Exception

            CCLUtilidades.ShowError(ex)

        Finally

            Me.boolCargando = False

        End Try

    End Sub

    Private Sub SetResources()

        LblTitle.Text = "Panel de Control"
        Me.Text = "Panel de Control"

    End Sub

    Private Sub LoadTipoColumnas()

        Try

            Dim dttipoColumnas As DataTable = New DataTable()
            dttipoColumnas.Columns.Add("codigo", GetType(String))
            dttipoColumnas.Columns.Add("descripcion", GetType(String))
            dttipoColumnas.Rows.Add("", "TODAS")
            dttipoColumnas.Rows.Add("P", "PAR")
            dttipoColumnas.Rows.Add("I", "IMPAR")

        Catch ex As Exception
            ' Rethrows so that the caller's handler, such as the one in Load, shows the error.
            Throw ex
        End Try

    End Sub

    Private Sub BtnClose_Click(sender As Object, e As EventArgs) Handles BtnClose.Click

        Me.Close()

    End Sub

    ''' <summary>
    ''' Reloads the data with False as its argument, and shows any error instead of letting it
    ''' propagate into the grid control.
    ''' </summary>
    Private Sub DatagridControlCCLConteos_DalvodexConsultarDatos(dtgControl As CCLDatagridControl)

        Try

            LoadDatos(False)

        Catch ex As Exception
            CCLUtilidades.ShowError(ex)
        End Try

    End Sub

    Public Sub LoadBotonesPersonalizados() Implements CCLControls.CCLIDatagridControl.LoadBotonesPersonalizados

        Try

            ' Supplies the localized captions used below, and is disposed when the Using block
            ' ends.
            Using languageRls As New Resources.ResXResourceSet(My.Resources.langFile)

                'INVENTARIO
                DatagridControlCCL1.AgregarItemMenu("VerDetalle", "Ver Detalle", My.Resources.TlsOpen_Image, False)

                ' The InventarioCerrado flag is set in Load before this method is called, so a
                ' closed inventory gets none of the recount actions or the Actualizar Inventario
                ' button.
                If Not Me.InventarioCerrado Then
                    'RECONTEOS
                    DatagridControlCCLReconteo.AgregarItemMenu("AsignarUsuarios", "Asignar Usuario", Nothing, False)
                    ' Adds one submenu item per user of the context's owner and depot. Each item
                    ' key packs the id and name between asterisks, so USR_ID 7 with USR_NAME OPER1
                    ' gives "Usuarios*7*OPER1".
                    For Each value As VIN_INVENTORY_USERS_VO1 In inventariesDAO.GetListUsersVO1(ctx.Owner.OWN_ID, ctx.Depot.DPT_ID)
                        DatagridControlCCLReconteo.AgregarItemMenu("AsignarUsuarios", "Usuarios*" & value.USR_ID & "*" & value.USR_NAME, value.USR_NAME, Nothing, False)
                    Next
                    DatagridControlCCLReconteo.AgregarItemMenu("TlsTaskPriority", languageRls.GetString("TmtTasksPriorityLbl"), Nothing, False)
                    DatagridControlCCLReconteo.AgregarItemMenu("TlsTaskPriority", "TlsMenuItemIncrement", languageRls.GetString("TmtTasksPriorityIncrementLbl"), Nothing, False)
                    DatagridControlCCLReconteo.AgregarItemMenu("TlsTaskPriority", "TlsMenuItemDecrement", languageRls.GetString("TmtTasksPriorityDecrementLbl"), Nothing, False)
                    DatagridControlCCLReconteo.AgregarItemMenu("Activar", "Activar", Nothing, False)
                    DatagridControlCCLReconteo.AgregarItemMenu("Cerrar", "Cerrar", Nothing, False)

                    DatagridControlCCLInventario.AgregarBoton("ActualizarInventario", "Actualizar Inventario", My.Resources.exporttodatabase, False)
                End If

                '------------ TAREAS -----------
                DatagridControlCCLTareas.AgregarBoton("Ubicaciones", languageRls.GetString("TmtTasksLocationsLbl"), My.Resources.TlsOpen_Image1, True)

                ' Creates the btnVisualizar dropdown with its image, and the next two lines add
                ' its Auditoria and Tarea options under the same key.
                DatagridControlCCLTareas.AgregarBotonDesplegable("btnVisualizar", "Documento", My.Resources.EditInformation)
                DatagridControlCCLTareas.AgregarBotonDesplegable("btnVisualizar", "Visualizarvo5", "Auditoria", Nothing)
                DatagridControlCCLTareas.AgregarBotonDesplegable("btnVisualizar", "Visualizarvo4", "Tarea", Nothing)

                DatagridControlCCLTareas.AgregarBotonDesplegable("TlsPrintLabelAll", "Imprimir", My.Resources.TlsPrint_Image)
                DatagridControlCCLTareas.AgregarBotonDesplegable("TlsPrintLabelAll", "TlsPrintLabelAllAuditoria", "Auditoria", Nothing)
                DatagridControlCCLTareas.AgregarBotonDesplegable("TlsPrintLabelAll", "TlsPrintLabelAllTarea", "Tarea", Nothing)
                '----------- FIN TAREAS -----------

                If Not Me.InventarioCerrado Then
                    ' Task editing actions follow the same closed-inventory rule as the recount
                    ' grid above.
                    DatagridControlCCLTareas.AgregarBoton("CrearTareas", languageRls.GetString("TmtTasksCreateLbl"), My.Resources.TlsNew_Image, True)
                    DatagridControlCCLTareas.AgregarBoton("Eliminar", "Eliminar", My.Resources.Delete, True)
                    DatagridControlCCLTareas.AgregarItemMenu("AsignarUsuarios", "Asignar Usuario", Nothing, False)
                    ' Queries the user list again, so the tasks grid gets its own copy of the
                    ' per-user items built the same way as the recount grid's.
                    For Each value As VIN_INVENTORY_USERS_VO1 In inventariesDAO.GetListUsersVO1(ctx.Owner.OWN_ID, ctx.Depot.DPT_ID)
                        DatagridControlCCLTareas.AgregarItemMenu("AsignarUsuarios", "Usuarios*" & value.USR_ID & "*" & value.USR_NAME, value.USR_NAME, Nothing, False)
                    Next
                    DatagridControlCCLTareas.AgregarItemMenu("TlsTaskPriority", languageRls.GetString("TmtTasksPriorityLbl"), Nothing, False)
                    DatagridControlCCLTareas.AgregarItemMenu("TlsTaskPriority", "TlsMenuItemIncrement", languageRls.GetString("TmtTasksPriorityIncrementLbl"), Nothing, False)
                    DatagridControlCCLTareas.AgregarItemMenu("TlsTaskPriority", "TlsMenuItemDecrement", languageRls.GetString("TmtTasksPriorityDecrementLbl"), Nothing, False)
                    DatagridControlCCLTareas.AgregarItemMenu("Activar", "Activar", Nothing, False)
                    DatagridControlCCLTareas.AgregarItemMenu("Cerrar", "Cerrar", Nothing, False)
                End If

            End Using

        Catch ex As Exception
            ' Rethrows to Load, which shows the error; buttons added before the failure stay in
            ' place.
            Throw ex
        End Try

    End Sub

End Class
