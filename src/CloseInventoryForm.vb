' Previews and then performs the close of the one inventory row passed to the constructor, through
' a DAO built on the form's own InventoryContext. On load, one radio button is created per setting
' type, and the Tag of the button that raised CheckedChanged becomes SettingTypeId. The preview
' and the close both send that id, the row's INVT_ID and the security context's user name. The
' preview runs on a BackgroundWorker: DoWork fills InventoryRCVO1, and the completion handler
' binds it to the grid or falls back to the preview panel. Saving asks for confirmation, closes
' the inventory and ends the form with DialogResult OK.
Imports CCLControls
Imports System.ComponentModel
Public Class CloseInventoryForm
    Implements CCLControls.CCLIDatagridControl

#Region "Declarations"
    Private _context As New InventoryContext
    Private inventariesDAO As TmtInventoriesDao = Nothing
    Private _ctx As SWSecure.SecurityContext = Nothing
    ''' <summary>
    ''' Stays True until the Load handler's Finally block runs, which happens whether or not loading
    ''' threw.
    ''' </summary>
    Private boolCargando As Boolean = True
    Private _Row As DataRow = Nothing

    ''' <summary>
    ''' Written by DoWork on the worker thread and read by RunWorkerCompleted on the UI thread;
    ''' LoadDatos also overwrites it synchronously.
    ''' </summary>
    Private InventoryRCVO1 As List(Of VIN_INVT_SETTINGLINES_SIM_VO1) = Nothing

    ''' <summary>
    ''' Remains 0 if GetListSettingTypes yields no rows, because no radio button is ever checked in
    ''' that case.
    ''' </summary>
    Private SettingTypeId As Long = 0

    Private mBW As BackgroundWorker
    Public Sub New(ctx As SWSecure.SecurityContext, Row As DataRow)

        ' Llamada necesaria para el Diseñador.
        InitializeComponent()

        ' Agregue cualquier inicialización después de la llamada a InitializeComponent().
        _ctx = ctx
        _Row = Row
        ' The DAO receives the same context instance the form created in its field initializer.
        inventariesDAO = New TmtInventoriesDao(_context)
        Me.Text = "Cierre de Inventario"
        LblTitle.Text = "Cierre de Inventario"
        InitBW()
    End Sub
#End Region

#Region "Background Worker"


    ''' <summary>
    ''' The handlers are attached once from the constructor. Starting the worker again while it is
    ''' busy raises InvalidOperationException, which btnVistaPrevia_Click catches and shows.
    ''' </summary>
    Private Sub InitBW()
        mBW = New BackgroundWorker
        AddHandler mBW.RunWorkerCompleted, AddressOf mBW_RunWorkerCompleted
        AddHandler mBW.DoWork, AddressOf mBW_DoWork
        mBW.WorkerReportsProgress = True
        mBW.WorkerSupportsCancellation = True
    End Sub

    ''' <summary>
    ''' The waiting panel is raised before the worker starts, so it covers the grid until the
    ''' completion handler brings another panel forward.
    ''' </summary>
    Private Sub RefreshPreviewList(ByVal InvtId As Decimal)
        Cursor.Current = Cursors.WaitCursor
        pnlEnEspera.BringToFront()
        mBW.RunWorkerAsync(InvtId)
    End Sub

    Private Sub mBW_DoWork(sender As Object, e As DoWorkEventArgs)
        Try
            ' The argument arrives as a boxed Decimal from RefreshPreviewList and is converted to
            ' Integer before it reaches the DAO.
            Dim InstCode As Integer = CType(e.Argument, Integer)
            InventoryRCVO1 = inventariesDAO.CloseInventoryPreview(InstCode, SettingTypeId, _ctx.UserName)
        Catch ex As Exception
            ' Rethrowing lets BackgroundWorker capture the exception in e.Error instead of losing
            ' it on the worker thread.
            Throw
        End Try
    End Sub

    Private Sub mBW_RunWorkerCompleted(sender As Object, e As RunWorkerCompletedEventArgs)
        Try
            ' Rethrowing the worker's error here on the UI thread sends it to the catch block,
            ' which restores the preview panel and shows the message.
            If e.Error IsNot Nothing Then Throw e.Error
            If InventoryRCVO1 IsNot Nothing Then
                DatagridControlCCL1.DataSource(Of VIN_INVT_SETTINGLINES_SIM_VO1)(InventoryRCVO1, InventoryRCVO1.Count)
                DatagridControlCCL1.BringToFront()
            Else
                ' A null result shows the empty preview panel instead of binding the grid.
                pnlVistaPrevia.BringToFront()
            End If
        Catch ex As Exception
            Cursor.Current = Cursors.Default
            pnlVistaPrevia.BringToFront()
            CCLUtilidades.ShowError(ex)
        Finally
            Cursor.Current = Cursors.Default
        End Try
    End Sub

#End Region
    ''' <summary>
    ''' Setting types are loaded first so that checking the first radio button fixes SettingTypeId
    ''' before any preview or close can run.
    ''' </summary>
    Private Sub CloseInventoryForm_Load(sender As Object, e As EventArgs) Handles Me.Load
        Try
            LoadSettingTypes()
            LoadColumnas()
            pnlVistaPrevia.BringToFront()
        Catch ex As Exception
            CCLUtilidades.ShowError(ex)
        Finally
            boolCargando = False
        End Try
    End Sub

#Region "Import"
    Sub LoadBotonesPersonalizados() Implements CCLControls.CCLIDatagridControl.LoadBotonesPersonalizados
        Try


        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    Sub LoadColumnas() Implements CCLControls.CCLIDatagridControl.LoadColumnas
        Try

            Using rs = New System.Resources.ResXResourceSet(My.Resources.langFile)

            End Using
        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    ''' <summary>
    ''' Unlike the preview button, this runs the DAO query synchronously on the UI thread and binds
    ''' the result right away.
    ''' </summary>
    Sub LoadDatos(Initialize As Boolean) Implements CCLControls.CCLIDatagridControl.LoadDatos
        Try
            InventoryRCVO1 = inventariesDAO.CloseInventoryPreview(_Row("INVT_ID"), SettingTypeId, _ctx.UserName)
            DatagridControlCCL1.DataSource(Of VIN_INVT_SETTINGLINES_SIM_VO1)(InventoryRCVO1, InventoryRCVO1.Count)
        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    Sub LoadDetalleColumnasTipoComboBox() Implements CCLControls.CCLIDatagridControl.LoadDetalleColumnasTipoComboBox
        Try


        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    ''' <summary>
    ''' The grid's data request is answered by reloading the whole preview list.
    ''' </summary>
    Private Sub DatagridControlCCL1_DalvodexConsultarDatos(dtgControl As CCLDatagridControl) Handles DatagridControlCCL1.CCLConsultarDatos
        Try
            LoadDatos(False)
        Catch ex As Exception
            CCLUtilidades.ShowError(ex)
        End Try
    End Sub
    ''' <summary>
    ''' Any edit reloads the full list; on failure the ByRef flag and message are set so the grid
    ''' can mark the edited cell.
    ''' </summary>
    Private Sub DatagridControlCCL1_DalvodexCeldaModificada(Row As DataRow, sender As Object, e As System.Windows.Forms.DataGridViewCellEventArgs, RowState As System.Data.DataRowState, NombreColumna As String, TipoAccesoDatos As CCLControls.CCLDatagridControl.TipoDeAccesoADatos, ByRef CeldaConError As Boolean, ByRef MensajeError As String) Handles DatagridControlCCL1.CCLCeldaModificada
        Try
            LoadDatos(False)
        Catch ex As Exception
            CeldaConError = True
            MensajeError = ex.Message
            CCLUtilidades.ShowError(ex)
        End Try

    End Sub
    Private Sub DatagridControlCCL1_DalvodexEliminarFila(Row As System.Data.DataRow, CurrentCell As System.Windows.Forms.DataGridViewCell)
        Try

        Catch ex As Exception

            CCLUtilidades.ShowError(ex)
        End Try

    End Sub
    Private Sub DatagridControlCCL1_DalvodexValidarCelda(ByVal Row As Object, ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellValidatingEventArgs)

    End Sub
#End Region

#Region "MyCode"
    Private Sub BtnClose_MouseHover(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnClose.MouseHover
        Try
        Catch ex As Exception
            CCLUtilidades.ShowError(ex)
        End Try
    End Sub

    Private Sub BtnClose_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnClose.MouseLeave

    End Sub

    ''' <summary>
    ''' Buttons are stacked 25 pixels apart starting at y = 5, so three setting types land at 5, 30
    ''' and 55.
    ''' </summary>
    Private Sub LoadSettingTypes()
        Try
            Dim top As Integer = 5
            Dim idx As Integer = 0
            For Each row In inventariesDAO.GetListSettingTypes
                'Radio Buttons for select Setting Type
                Dim thisControl As New RadioButton
                thisControl.AutoSize = True
                thisControl.Location = New System.Drawing.Point(0, top)
                ' The button's Name is INST_CODE, while its Tag, which is read when the selection
                ' changes, holds INST_ID.
                thisControl.Name = row.INST_CODE
                thisControl.Size = New System.Drawing.Size(90, 17)
                thisControl.TabIndex = 0
                thisControl.TabStop = True
                thisControl.Text = row.INST_NAME
                thisControl.Tag = row.INST_ID
                thisControl.UseVisualStyleBackColor = True
                ' The handler is attached before the first button is checked, so that check
                ' already sets SettingTypeId.
                AddHandler thisControl.CheckedChanged, AddressOf RadioButton_CheckedChanged
                pnlSettingTypes.Controls.Add(thisControl)
                If idx = 0 Then
                    thisControl.Checked = True
                End If
                top += 25
                idx += 1
            Next

        Catch ex As Exception
            Throw ex
        End Try

    End Sub
    Private Sub RadioButton_CheckedChanged(sender As Object, e As EventArgs)
        Try
            Dim rbtn As RadioButton = sender
            ' The Tag of whichever button raised the event is assigned without testing Checked; it
            ' goes through an implicit conversion to Long.
            SettingTypeId = rbtn.Tag
        Catch ex As Exception
            CCLUtilidades.ShowError(ex)
        Finally

        End Try
    End Sub

    Private Sub btnSave_Click(sender As Object, e As EventArgs) Handles btnSave.Click
        Try
            ' The confirmation uses the second button as its default.
            If CCLUtilidades.Confirmacion("Esta seguro que desea cerrar el inventario actual", MessageBoxDefaultButton.Button2) = True Then
                ' The close uses the setting type selected now, which can differ from the one used
                ' for the last preview if the radio selection changed afterwards.
                inventariesDAO.CloseInventory(_Row("INVT_ID"), SettingTypeId, _ctx.UserName)

                MessageBox.Show("Inventario cerrado correctamente",
                            "Mensaje",
                            MessageBoxButtons.OK,
                            MessageBoxIcon.Information,
                            MessageBoxDefaultButton.Button1)
                ' Setting DialogResult to OK tells a caller that shows this form modally that the
                ' close succeeded.
                DialogResult = DialogResult.OK
                Me.Close()
            End If

        Catch ex As Exception
            CCLUtilidades.ShowError(ex)
        End Try
    End Sub

    Private Sub btnVistaPrevia_Click(sender As Object, e As EventArgs) Handles btnVistaPrevia.Click
        Try
            pnlEnEspera.BringToFront()
            ' INVT_ID is passed to a Decimal parameter, so the column value must convert to
            ' Decimal or the catch below shows the error.
            RefreshPreviewList(_Row("INVT_ID"))
        Catch ex As Exception
            CCLUtilidades.ShowError(ex)
        End Try
    End Sub

    Private Sub Timer1_Tick(sender As Object, e As EventArgs)
        Try
            DatagridControlCCL1.BringToFront()
            LoadDatos(True)
        Catch ex As Exception
            CCLUtilidades.ShowError(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Runs when the grid raises its background-completed event and relabels the columns of the
    ''' bound list after that load.
    ''' </summary>
    Private Sub DatagridControlCCL1_DalvodexBackgroundWorkerRunWorkerCompleted(sender As Object, e As RunWorkerCompletedEventArgs) Handles DatagridControlCCL1.CCLBackgroundWorkerRunWorkerCompleted
        Try
            ' The two id columns are passed False with no caption, unlike the caption-only calls
            ' below.
            DatagridControlCCL1.ModificarColumna("INSL_ID", False, Nothing)
            DatagridControlCCL1.ModificarColumna("INSL_SETTINGSIM_ID", False, Nothing)
            Using rs = New System.Resources.ResXResourceSet(My.Resources.langFile)
                ' Datos básicos del producto y otras referencias
                DatagridControlCCL1.ModificarColumna("INSL_LOCATION", rs.GetString("TmtQueryInventoriesCountsFrmResult_INVC_LOCATION"))
                DatagridControlCCL1.ModificarColumna("INSL_LPN_CODE", rs.GetString("TmtQueryInventoriesCountsFrmResult_INVC_LPN_CODE"))
                DatagridControlCCL1.ModificarColumna("INSL_ITEM_SKU", rs.GetString("TmtQueryInventoriesCountsFrmResult_INVC_ITEM_SKU"))
                DatagridControlCCL1.ModificarColumna("INSL_ITEM_DESCRIPTION", rs.GetString("TmtQueryInventoriesCountsFrmResult_INVC_ITEM_DESCRIPTION"))
                DatagridControlCCL1.ModificarColumna("INVL_ITEM_PRICE", "Precio")
                DatagridControlCCL1.ModificarColumna("INSL_ITEM_LOT", "Lote")
                DatagridControlCCL1.ModificarColumna("INSL_ITEM_EXPIRY_DATE", "Fecha de Caducidad")
                DatagridControlCCL1.ModificarColumna("INSL_ITEM_CREATED_DATE", "Fecha de fabricación")
                DatagridControlCCL1.ModificarColumna("INSL_ITEM_SERIAL", "Serial")
                ' Weight is the only column here that also gets True and the Decimal type.
                DatagridControlCCL1.ModificarColumna("INSL_ITEM_WEIGHT", True, "Peso", GetType(Decimal))
                DatagridControlCCL1.ModificarColumna("INVL_ITEM_QA_STATE_NAME", "Estado")
                DatagridControlCCL1.ModificarColumna("INSL_QTY_BEFORE", "Cant A.A")
                DatagridControlCCL1.ModificarColumna("INSL_QTY", "Unidades")
                DatagridControlCCL1.ModificarColumna("INSL_QTY_AFTER", "Cant D.A")
                DatagridControlCCL1.ModificarColumna("INVL_UOM_DESCRIPTION", "Udm")
                DatagridControlCCL1.ModificarColumna("INVL_PRICE", "Precio")
                DatagridControlCCL1.ModificarColumna("INVL_TAXES", "Impuesto")
                DatagridControlCCL1.ModificarColumna("INVL_PRICETAX", "Precio + Imp")

            End Using
        Catch ex As Exception
            CCLUtilidades.ShowError(ex)
        End Try
    End Sub

#End Region

End Class
