' Keeps the inventory-count form's task grid in sync with the back end and prints task sheets for
' the grid selection. An edited description is saved through inventariesDAO. Grid buttons open
' location, item-picker, location-creation and task-detail dialogs, delete the selected tasks, or
' start one of two print routines; each dialog ending in OK, and each create or delete, is
' followed by LoadTareas. Both print routines follow the same path: ask for a printer once, then
' for each selected row write a Code128 barcode JPEG, set localized report parameters, bind the
' task lines as DataSet1 and the owner as DataSet2, and render the report to page streams through
' Export. Print runs once after the loop. The shared state is ReportViewer1, PrintDialog1,
' htImages and m_streams, and they must be set up before the loop starts.
Imports System.IO
Imports BarcodeLib
Imports CCLControls.CCLUtilidades
Imports Microsoft.Reporting.WinForms
Imports SWSecure
Imports System.Resources
Imports System.Globalization.CultureInfo

Partial Public Class QueryInventoriesCountsForm_Mod
    Inherits System.Windows.Forms.Form
    Implements CCLControls.CCLIDatagridControl

#Region " BRIVIVIAControlsFunciones "

    ''' <summary>
    ''' Runs after a grid cell is edited. Only edits to TSK_DESCRIPTION are saved, keyed by the
    ''' row's INVT_TASK_ID and the current user name. Edits to other columns, and a Nothing row, are
    ''' ignored. CeldaConError and MensajeError are never set, so the grid never sees this edit as
    ''' invalid.
    ''' </summary>
    Private Sub DatagridControlBRIVIVIATareas_DalvodexCeldaModificada(ByVal Row As System.Data.DataRow, ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs, ByVal RowState As System.Data.DataRowState, ByVal NombreColumna As String, ByVal TipoAccesoDatos As CCLControls.CCLDatagridControl.TipoDeAccesoADatos, ByRef CeldaConError As Boolean, ByRef MensajeError As String) Handles DatagridControlCCLTareas.CCLCeldaModificada
        Try
            If (Row IsNot Nothing) Then
                If (NombreColumna = "TSK_DESCRIPTION") Then
                    ' The CType conversions throw if INVT_TASK_ID or TSK_DESCRIPTION is DBNull or
                    ' cannot be converted; the Catch below reports that instead of saving.
                    inventariesDAO.sp_task_description_edit(CType(Row("INVT_TASK_ID"), Long), CType(Row("TSK_DESCRIPTION"), String), ctx.UserName)
                End If
            End If
        Catch ex As Exception
            ' Any failure, including the save call, is shown to the user and swallowed, so the
            ' grid event still completes.
            ShowError(ex)
        End Try

    End Sub

    ''' <summary>
    ''' Dispatches grid button clicks by button name. Row is the clicked row, _Row is the form-level
    ''' inventory row, and DatosSeleccionados holds the selected rows, which only Eliminar uses. A
    ''' button name not listed in the Select Case does nothing.
    ''' </summary>
    Private Sub DatagridControlBRIVIVIATareas_DalvodexClickBotones(ByVal NombreBoton As String, ByVal Row As System.Data.DataRow, ByVal CurrentCell As System.Windows.Forms.DataGridViewCell, ByVal DatosSeleccionados As System.Data.DataTable) Handles DatagridControlCCLTareas.CCLClickBotones
        'Variable 
        Dim resu As Integer
        ' Collects the comma-separated INVT_ID values to delete in the Eliminar branch.
        Dim id As String
        ' Collects the comma-separated item ids for task creation. It starts as Nothing, and VB
        ' string concatenation treats Nothing as empty, so the first append gives just that id.
        Dim cadena As String

        ' Every branch below runs inside this Try, so a failing dialog, service call or reload
        ' ends up in ShowError rather than escaping the event.
        Try
            Select Case NombreBoton
                ' Opens the locations dialog for the clicked task row.
                Case "Ubicaciones"
                    ' The clicked row and InventarioCerrado are passed to the locations dialog.
                    Dim queryInventoriesLocation As New QueryInventoriesLocationsForm(Context, ctx, Row, InventarioCerrado)

                    queryInventoriesLocation.ShowDialog()
                    ' Reloads the task list after the locations dialog closes, whatever its
                    ' result, because the dialog may have changed the task's locations.
                    LoadTareas(True)

                ' Chooses how tasks are created from the inventory type code in _Row, not from the
                ' clicked row: INVTSKU picks items, INVTLOC opens location-based creation, and any
                ' other code does nothing.
                Case "CrearTareas"
                    '###### Condición para validar el tipo de tarea y ejecturar el servicio de creacion
                    If _Row("IVTP_CODE") = "INVTSKU" Then
                        ' The item finder is scoped to the current owner's OWN_ID.
                        Dim findSku As FindTmtItemsForm_Mod = New FindTmtItemsForm_Mod(ctx, ctx.Owner.OWN_ID)
                        ' This ShowDialog overload returns the chosen items as a list; the form's
                        ' DialogResult is still checked separately below.
                        Dim productsFound As List(Of VMT_ITEMS_VO1) = findSku.ShowDialog()

                        ' Creates tasks only when at least one item was chosen and the finder
                        ' closed with OK; a cancel or an empty list creates nothing.
                        If (productsFound IsNot Nothing AndAlso productsFound.Count > 0 AndAlso findSku.DialogResult = Windows.Forms.DialogResult.OK) Then
                            '###########################################################################################
                            '## Condicion para validar el contenido del objeto para creacion
                            For Each prod In productsFound
                                ' Builds the id list without a trailing comma. For items with
                                ' MAI_ID 10, 20 and 30, cadena becomes "10,20,30". The comparison
                                ' is by reference against the last list element.
                                If (prod Is productsFound.Last) Then
                                    cadena += prod.MAI_ID.ToString()
                                Else
                                    cadena += prod.MAI_ID.ToString() + ","
                                End If
                            Next

                            '########################################################################
                            '## Llamar al servicio de creacion de tareas
                            ServiceMain.sp_invtcount_items_create(CType(_Row("INVT_ID"), Long), cadena, ctx.UserName)
                            ' Reloads the grid so the newly created tasks appear.
                            LoadTareas(True)
                        End If

                    ElseIf _Row("IVTP_CODE") = "INVTLOC" Then
                        ' Location-based creation gets _Row and the count number read from
                        ' TxtConteoS1 at the moment of the click, plus fixed 0D and False
                        ' arguments.
                        Dim Frm As CreateInventoriesLocationsForm

                        '###################################################################
                        '## Conteo 1 por defecto
                        Frm = New CreateInventoriesLocationsForm(Context, ctx, _Row, Convert.ToInt64(TxtConteoS1.Value), 0D, False)
                        ' Reloads only if the creation dialog ends with OK; a cancelled dialog
                        ' leaves the grid as it is.
                        If (Frm.ShowDialog() = Windows.Forms.DialogResult.OK) Then
                            LoadTareas(True)
                        End If
                    End If

                ' Opens the detail dialog for the clicked task. Only an OK result triggers a
                ' reload.
                Case "Visualizarvo4"
                    ' Takes the clicked Row, not the selection.
                    Dim frmTask As New QueryInventoryTaskForm(Context, ctx, Row)
                    If (frmTask.ShowDialog() = Windows.Forms.DialogResult.OK) Then
                        LoadTareas(True)
                    End If
                ' Same flow as Visualizarvo4, but with the vo5 detail dialog.
                Case "Visualizarvo5"
                    ' Takes the clicked Row, not the selection.
                    Dim frmTask As New QueryInventoryTaskVo5Form(Context, ctx, Row)
                    ' Reloads only when the vo5 detail dialog ends with OK.
                    If (frmTask.ShowDialog() = Windows.Forms.DialogResult.OK) Then
                        LoadTareas(True)
                    End If
                ' Deletes every selected task after a confirmation whose default button is the
                ' second one, so pressing Enter does not confirm.
                Case "Eliminar"
                    ' A refused confirmation leaves the method before anything is deleted.
                    If Not Confirmacion("Esta seguro que desea eliminar las tareas seleccionadas", MessageBoxDefaultButton.Button2) Then
                        Exit Sub
                    End If

                    '###########################################################
                    '## Empezar a recorrer los elementos del datagrid
                    id = String.Empty
                    ' Joins the INVT_ID of each selected row into one string. Selected rows with
                    ' ids 7 and 9 give "7,9". With no rows selected, an empty string is passed to
                    ' DeleteTask.
                    For i As Integer = 0 To DatosSeleccionados.Rows.Count - 1 Step 1
                        ' Reads rows from DatosSeleccionados, which the grid control supplies,
                        ' rather than from the grid's SelectedRows.
                        Dim selectedRow As DataRow = DatosSeleccionados.Rows(i)
                        ' Adds a separator before every id except the first, so the list never
                        ' starts or ends with a comma.
                        If (id <> String.Empty) Then
                            id += ","
                        End If
                        ' &= converts the field value to text while appending it.
                        id &= selectedRow("INVT_ID")
                    Next

                    ' DeleteTask receives the whole id list in one call and returns a count, which
                    ' is shown to the user; for example, 2 gives "Se eliminaron 2 tareas".
                    resu = inventariesDAO.DeleteTask(id, ctx.UserName)
                    ' Reports the count returned by DeleteTask, not the number of rows that were
                    ' selected.
                    ShowAlert("Se eliminaron " & resu & " tareas")
                    ' Reloads after deletion, passing False where the other branches pass True.
                    LoadTareas(False)

                ' Both print buttons use the grid's current SelectedRows inside the print
                ' routines, not DatosSeleccionados.
                Case "TlsPrintLabelAllAuditoria"
                    ' Prints the vo5 audit sheets for the selected tasks.
                    RefreshReportAllAuditoria()

                ' Prints the standard task sheets for the selected tasks.
                Case "TlsPrintLabelAllTarea"
                    ' Prints the vo4 task-line sheets for the selected tasks.
                    RefreshReportAllTareas()

            End Select

        Catch ex As Exception
            ' Any failure in a branch is shown and swallowed. Once an error occurs, no reload runs
            ' for that click.
            ShowError(ex)
        End Try

    End Sub

    ''' <summary>
    ''' Prints one audit sheet per selected task using the vo5 report layout and line data. The
    ''' printer is chosen once, each row's report is rendered through Export, and Print sends all
    ''' the collected output after the loop. An exception on any row jumps to the Catch, so Print
    ''' does not run for rows that were already rendered.
    ''' </summary>
    Private Sub RefreshReportAllAuditoria()
        ' Holds each barcode image only until it has been saved to a file.
        Dim PicBarcode As PictureBox
        ' Path of the barcode JPEG for the current row.
        Dim JPGFile As String
        ' Barcode encoder, created fresh for each row.
        Dim barcodeGen As Barcode = Nothing

        ' Everything from the printer dialog to the final Print runs in this Try.
        Try
            '##################################################
            '## Inicializar la impresión
            '##################################################
            PrintDialog1.PrinterSettings.DefaultPageSettings.Landscape = True

            ' Cancelling the printer dialog leaves before the viewer, images or streams are
            ' touched.
            If (PrintDialog1.ShowDialog() <> DialogResult.OK) Then
                Exit Sub
            End If

            ' Makes the report viewer visible before it is configured.
            ReportViewer1.Visible = True
            ' The embedded resource name must match the .rdlc compiled into the assembly; this
            ' routine uses the vo5 layout.
            ReportViewer1.LocalReport.ReportEmbeddedResource = "PRIVEREL.InventoryTaskLines_vo5.rdlc"
            ' Clears the path before the loop fills it in for each row.
            JPGFile = String.Empty
            ' Clears the encoder reference before the loop creates a new one for each row.
            barcodeGen = Nothing

            '###########################################################################################
            '## Definición Tareas
            ReportViewer1.LocalReport.EnableExternalImages = True
            ' Reset once per print job. htImages maps a row index to its barcode file path.
            htImages = New Hashtable()
            ' Reset once, before the loop and not inside it, so whatever Export leaves in
            ' m_streams accumulates across all selected rows until Print runs.
            m_streams = New List(Of Stream)()

            '########################################################################
            '## Recupera la lista de tareas a imprimir
            For indexRow As Integer = 0 To DatagridControlCCLTareas.CCLDataGridView.SelectedRows.Count - 1 Step 1
                ' The PictureBox only holds the generated image long enough for it to be saved.
                PicBarcode = New PictureBox
                ' Builds the barcode file name from the application folder and the task id; task
                ' 1234 gives 1234.jpg in the application directory.
                JPGFile = My.Application.Info.DirectoryPath & IO.Path.DirectorySeparatorChar & DatagridControlCCLTareas.CCLDataGridView.SelectedRows.Item(indexRow).Cells("INVT_TASK_ID").Value.ToString() + ".jpg"
                ' A new encoder is created for each row rather than reused.
                barcodeGen = New Barcode
                ' IncludeLabel prints the encoded text under the bars.
                barcodeGen.IncludeLabel = True
                ' Aligns the barcode to the left.
                barcodeGen.Alignment = AlignmentPositions.LEFT
                ' Places the label at the bottom left.
                barcodeGen.LabelPosition = LabelPositions.BOTTOMLEFT
                ' Encodes the task id as Code128, black bars on white, 150 by 70 pixels, with the
                ' id printed as a bottom-left label.
                PicBarcode.Image = barcodeGen.Encode(BarcodeLib.TYPE.CODE128, DatagridControlCCLTareas.CCLDataGridView.SelectedRows.Item(indexRow).Cells("INVT_TASK_ID").Value.ToString(), Color.Black, Color.White, 150, 70)
                ' The saved JPEG is the only lasting output of the barcode step; the image and its
                ' holder are disposed right after.
                PicBarcode.Image.Save(JPGFile, System.Drawing.Imaging.ImageFormat.Jpeg)
                ' Releases the encoded image once the JPEG is on disk.
                PicBarcode.Image.Dispose()
                ' Releases the holder control.
                PicBarcode.Dispose()

                ' Records each path only once; the key is the row index within this print job.
                If (Not htImages.ContainsValue(JPGFile)) Then
                    ' Keys the path by its row index in this print job.
                    htImages.Add(indexRow, JPGFile)
                End If

                ' Reopens the localized ResX strings for each row and disposes them at the end of
                ' the iteration.
                Using langFile As ResXResourceSet = New ResXResourceSet(My.Resources.langFile)
                    ' Collects every parameter for this row before they are applied together.
                    Dim reportParameters As List(Of Microsoft.Reporting.WinForms.ReportParameter) = New List(Of Microsoft.Reporting.WinForms.ReportParameter)
                    Dim copyright As String

                    '########
                    reportParameters.Add(New Microsoft.Reporting.WinForms.ReportParameter("TitleLbl", langFile.GetString("VinInvetoriesTaskTitleLbl") + DatagridControlCCLTareas.CCLDataGridView.SelectedRows.Item(indexRow).Cells("INVT_TASK_ID").Value.ToString()))
                    ' Localized depot label.
                    reportParameters.Add(New Microsoft.Reporting.WinForms.ReportParameter("DepotLbl", langFile.GetString("AppDepotLbl")))
                    ' Header values for depot and owner come from the session context, so they are
                    ' the same on every sheet.
                    reportParameters.Add(New Microsoft.Reporting.WinForms.ReportParameter("DepotLblValue", ctx.Depot.DPT_NAME))
                    ' Localized owner label.
                    reportParameters.Add(New Microsoft.Reporting.WinForms.ReportParameter("OwnerLbl", langFile.GetString("AppOwnerLbl")))
                    ' Owner name from the session context.
                    reportParameters.Add(New Microsoft.Reporting.WinForms.ReportParameter("OwnerLblValue", ctx.Owner.OWN_NAME))
                    reportParameters.Add(New Microsoft.Reporting.WinForms.ReportParameter("DateProcessLbl", langFile.GetString("AppDateProcessLbl")))
                    reportParameters.Add(New Microsoft.Reporting.WinForms.ReportParameter("HourProcessLbl", langFile.GetString("AppHourProcessLbl")))
                    reportParameters.Add(New Microsoft.Reporting.WinForms.ReportParameter("TaskLbl", langFile.GetString("AppTaskNameLbl")))
                    ' Task, location total, user, time and count values are copied as text from
                    ' the selected grid row's cells.
                    reportParameters.Add(New Microsoft.Reporting.WinForms.ReportParameter("TaskLblValue", DatagridControlCCLTareas.CCLDataGridView.SelectedRows.Item(indexRow).Cells("TSK_DESCRIPTION").Value.ToString()))
                    reportParameters.Add(New Microsoft.Reporting.WinForms.ReportParameter("TotalLocationLbl", langFile.GetString("AppTotalLocationLbl")))
                    ' Location total from the row's INVT_LINES cell.
                    reportParameters.Add(New Microsoft.Reporting.WinForms.ReportParameter("TotalLocationLblValue", DatagridControlCCLTareas.CCLDataGridView.SelectedRows.Item(indexRow).Cells("INVT_LINES").Value.ToString()))
                    reportParameters.Add(New Microsoft.Reporting.WinForms.ReportParameter("UserLbl", langFile.GetString("AppUserLbl")))
                    ' User name from the row's USR_NAME cell.
                    reportParameters.Add(New Microsoft.Reporting.WinForms.ReportParameter("UserLblValue", DatagridControlCCLTareas.CCLDataGridView.SelectedRows.Item(indexRow).Cells("USR_NAME").Value.ToString()))
                    reportParameters.Add(New Microsoft.Reporting.WinForms.ReportParameter("TimeLbl", langFile.GetString("AppTimeLbl")))
                    ' Elapsed time from the row's TSK_ELAPSED_TIME cell.
                    reportParameters.Add(New Microsoft.Reporting.WinForms.ReportParameter("TimeLblValue", DatagridControlCCLTareas.CCLDataGridView.SelectedRows.Item(indexRow).Cells("TSK_ELAPSED_TIME").Value.ToString()))
                    reportParameters.Add(New Microsoft.Reporting.WinForms.ReportParameter("CountLbl", langFile.GetString("AppCountLbl")))
                    ' Count number from the row's INVT_COUNT cell.
                    reportParameters.Add(New Microsoft.Reporting.WinForms.ReportParameter("CountLblValue", DatagridControlCCLTareas.CCLDataGridView.SelectedRows.Item(indexRow).Cells("INVT_COUNT").Value.ToString()))
                    reportParameters.Add(New Microsoft.Reporting.WinForms.ReportParameter("ProgressLbl", langFile.GetString("AppProgressLbl")))
                    ' Turns the progress fraction into a whole percentage. 0.756 becomes 75.6 and
                    ' is truncated to 75. CDec parses the text with the current culture.
                    reportParameters.Add(New Microsoft.Reporting.WinForms.ReportParameter("ProgressLblValue", Math.Truncate(CDec(DatagridControlCCLTareas.CCLDataGridView.SelectedRows.Item(indexRow).Cells("INVT_PROGRESS").Value.ToString()) * 100)))
                    ' Auditor label; this layout has no assistant or customer labels.
                    reportParameters.Add(New Microsoft.Reporting.WinForms.ReportParameter("AuditorLbl", langFile.GetString("AppAuditorLbl")))

                    ' The labels from here on are static captions for the report's line table.
                    reportParameters.Add(New Microsoft.Reporting.WinForms.ReportParameter("LocationLbl", langFile.GetString("AppLocationLbl")))
                    reportParameters.Add(New Microsoft.Reporting.WinForms.ReportParameter("SkuLbl", langFile.GetString("AppSkuLbl")))
                    reportParameters.Add(New Microsoft.Reporting.WinForms.ReportParameter("DescriptionLbl", langFile.GetString("AppDescription")))
                    reportParameters.Add(New Microsoft.Reporting.WinForms.ReportParameter("LotLbl", langFile.GetString("AppLoteLbl")))
                    reportParameters.Add(New Microsoft.Reporting.WinForms.ReportParameter("ExpiryDateLbl", langFile.GetString("AppExpiryDateLbl")))
                    reportParameters.Add(New Microsoft.Reporting.WinForms.ReportParameter("StateLbl", langFile.GetString("AppStateLbl")))
                    reportParameters.Add(New Microsoft.Reporting.WinForms.ReportParameter("BalanceLbl", langFile.GetString("AppBalanceLbl")))
                    reportParameters.Add(New Microsoft.Reporting.WinForms.ReportParameter("CountLbl", langFile.GetString("AppCountLbl")))
                    reportParameters.Add(New Microsoft.Reporting.WinForms.ReportParameter("UomLbl", langFile.GetString("AppUomCodeLbl")))
                    reportParameters.Add(New Microsoft.Reporting.WinForms.ReportParameter("PageNumberLbl", langFile.GetString("DefaultRdclPageNumberLbl")))
                    copyright = String.Format(langFile.GetString("DefaultRdclCopyrightLbl"), CurrentCulture.TextInfo.ToTitleCase(ctx.Owner.OWN_NAME.ToLowerInvariant))
                    reportParameters.Add(New Microsoft.Reporting.WinForms.ReportParameter("CopyrightLbl", copyright))

                    '### Metodo para pasar los parametros al reporte
                    ReportViewer1.LocalReport.SetParameters(reportParameters.ToArray)
                End Using

                '####################################################################################################
                '## Recupera la lista de tareas que se va a imprimir
                Dim taskId As Long
                ' Holds this task's lines in the vo5 shape that the audit layout binds.
                Dim listTasks As List(Of VIN_INVENTORY_TASKLINES_VO5)

                ' Converts the task id text in the cell to Long. This throws, and is caught below,
                ' if the cell is empty or not numeric.
                taskId = CType(DatagridControlCCLTareas.CCLDataGridView.SelectedRows.Item(indexRow).Cells("INVT_TASK_ID").Value.ToString(), Long)

                ' Fetches this task's lines in the vo5 shape expected by the audit layout.
                listTasks = ServiceMain.VinInventoriesTaskLinesGetList_vo5(taskId)

                ' Clears the previous row's data sources so this render binds only this task's
                ' lines.
                ReportViewer1.LocalReport.DataSources.Clear()
                ' The data source names DataSet1 and DataSet2 must match the dataset names defined
                ' in the .rdlc.
                Dim tasksDataSource As New Microsoft.Reporting.WinForms.ReportDataSource("DataSet1", listTasks)
                ' Adds this task's lines as DataSet1.
                ReportViewer1.LocalReport.DataSources.Add(tasksDataSource)

                ' The owner is bound as a one-element list because a report data source expects a
                ' collection.
                Dim ownerList As New List(Of SWSecure.TMT_OWNERS)
                ' The single owner is the session's current owner.
                ownerList.Add(ctx.Owner)
                ' Binds the owner list as DataSet2.
                Dim reportDataSourceOwn As New Microsoft.Reporting.WinForms.ReportDataSource("DataSet2", ownerList)
                ' Adds DataSet2 after DataSet1.
                ReportViewer1.LocalReport.DataSources.Add(reportDataSourceOwn)

                ' Refreshes the local report with the new parameters and data sources.
                ReportViewer1.LocalReport.Refresh()
                ' Then refreshes the viewer.
                ReportViewer1.RefreshReport()

                ' Renders this row's report now, before the next iteration overwrites its
                ' parameters and data sources.
                Export(ReportViewer1.LocalReport)
                ' Copies the chosen printer name into the viewer's printer settings on every
                ' iteration.
                ReportViewer1.PrinterSettings.PrinterName = PrintDialog1.PrinterSettings.PrinterName
            Next

            ' Called once for the whole job, after every selected row has been rendered.
            Print()

        Catch ex As Exception
            ' Shows the error; rows after the failing one are neither rendered nor printed.
            ShowError(ex)
        End Try

    End Sub

    ''' <summary>
    ''' Prints one task sheet per selected task. It uses the same flow as RefreshReportAllAuditoria
    ''' but a different layout, vo4 line data, and extra assistant and customer labels. A change to
    ''' the shared steps must be made in both routines.
    ''' </summary>
    Private Sub RefreshReportAllTareas()
        ' Temporary holder for each barcode image until it is saved.
        Dim PicBarcode As PictureBox
        ' Path of the barcode JPEG for the current row.
        Dim JPGFile As String
        ' Barcode encoder, created fresh for each row.
        Dim barcodeGen As Barcode = Nothing

        ' Everything from the printer dialog to the final Print runs in this Try.
        Try
            '##################################################
            '## Inicializar la impresión
            '##################################################
            PrintDialog1.PrinterSettings.DefaultPageSettings.Landscape = True

            ' Cancelling the printer dialog leaves before anything is prepared.
            If (PrintDialog1.ShowDialog() <> DialogResult.OK) Then
                Exit Sub
            End If

            ' Makes the report viewer visible before it is configured.
            ReportViewer1.Visible = True
            ' Uses the standard task-lines layout, which must exist as an embedded resource under
            ' this name.
            ReportViewer1.LocalReport.ReportEmbeddedResource = "PRIVEREL.InventoryTaskLines.rdlc"
            ' Clears the path before the loop fills it in for each row.
            JPGFile = String.Empty
            ' Clears the encoder reference before the loop creates a new one for each row.
            barcodeGen = Nothing

            '###########################################################################################
            '## Definición Tareas
            ReportViewer1.LocalReport.EnableExternalImages = True
            ' htImages is reset here for this print job.
            htImages = New Hashtable()
            ' Reset once, so whatever Export leaves in m_streams accumulates over all selected
            ' rows.
            m_streams = New List(Of Stream)()

            '########################################################################
            '## Recupera la lista de tareas a imprimir
            For indexRow As Integer = 0 To DatagridControlCCLTareas.CCLDataGridView.SelectedRows.Count - 1 Step 1
                ' The PictureBox only holds the generated image long enough for it to be saved.
                PicBarcode = New PictureBox
                ' The barcode file is named after the task id in the application folder.
                JPGFile = My.Application.Info.DirectoryPath & IO.Path.DirectorySeparatorChar & DatagridControlCCLTareas.CCLDataGridView.SelectedRows.Item(indexRow).Cells("INVT_TASK_ID").Value.ToString() + ".jpg"
                ' A new encoder is created for each row.
                barcodeGen = New Barcode
                ' IncludeLabel prints the encoded text under the bars.
                barcodeGen.IncludeLabel = True
                ' Aligns the barcode to the left.
                barcodeGen.Alignment = AlignmentPositions.LEFT
                ' Places the label at the bottom left.
                barcodeGen.LabelPosition = LabelPositions.BOTTOMLEFT
                ' Code128 barcode of the task id, 150 by 70 pixels, with a bottom-left label.
                PicBarcode.Image = barcodeGen.Encode(BarcodeLib.TYPE.CODE128, DatagridControlCCLTareas.CCLDataGridView.SelectedRows.Item(indexRow).Cells("INVT_TASK_ID").Value.ToString(), Color.Black, Color.White, 150, 70)
                ' Saves the barcode as a JPEG.
                PicBarcode.Image.Save(JPGFile, System.Drawing.Imaging.ImageFormat.Jpeg)
                ' Releases the encoded image once the JPEG is written.
                PicBarcode.Image.Dispose()
                ' Releases the holder control.
                PicBarcode.Dispose()

                ' Records each path once, keyed by the row index.
                If (Not htImages.ContainsValue(JPGFile)) Then
                    ' Keys the path by its row index in this print job.
                    htImages.Add(indexRow, JPGFile)
                End If

                ' Opens the localized strings for this row's parameters and disposes them at the
                ' end of the iteration.
                Using langFile As ResXResourceSet = New ResXResourceSet(My.Resources.langFile)
                    ' Collects this row's parameters before they are applied together.
                    Dim reportParameters As List(Of Microsoft.Reporting.WinForms.ReportParameter) = New List(Of Microsoft.Reporting.WinForms.ReportParameter)
                    Dim copyright As String

                    '########
                    reportParameters.Add(New Microsoft.Reporting.WinForms.ReportParameter("TitleLbl", langFile.GetString("VinInvetoriesTaskTitleLbl") + DatagridControlCCLTareas.CCLDataGridView.SelectedRows.Item(indexRow).Cells("INVT_TASK_ID").Value.ToString()))
                    ' Localized depot label.
                    reportParameters.Add(New Microsoft.Reporting.WinForms.ReportParameter("DepotLbl", langFile.GetString("AppDepotLbl")))
                    ' Depot name from the session context.
                    reportParameters.Add(New Microsoft.Reporting.WinForms.ReportParameter("DepotLblValue", ctx.Depot.DPT_NAME))
                    ' Localized owner label.
                    reportParameters.Add(New Microsoft.Reporting.WinForms.ReportParameter("OwnerLbl", langFile.GetString("AppOwnerLbl")))
                    ' Owner name from the session context.
                    reportParameters.Add(New Microsoft.Reporting.WinForms.ReportParameter("OwnerLblValue", ctx.Owner.OWN_NAME))
                    reportParameters.Add(New Microsoft.Reporting.WinForms.ReportParameter("DateProcessLbl", langFile.GetString("AppDateProcessLbl")))
                    reportParameters.Add(New Microsoft.Reporting.WinForms.ReportParameter("HourProcessLbl", langFile.GetString("AppHourProcessLbl")))
                    reportParameters.Add(New Microsoft.Reporting.WinForms.ReportParameter("TaskLbl", langFile.GetString("AppTaskNameLbl")))
                    ' Task description from the selected row.
                    reportParameters.Add(New Microsoft.Reporting.WinForms.ReportParameter("TaskLblValue", DatagridControlCCLTareas.CCLDataGridView.SelectedRows.Item(indexRow).Cells("TSK_DESCRIPTION").Value.ToString()))
                    reportParameters.Add(New Microsoft.Reporting.WinForms.ReportParameter("TotalLocationLbl", langFile.GetString("AppTotalLocationLbl")))
                    ' Location total from the row's INVT_LINES cell.
                    reportParameters.Add(New Microsoft.Reporting.WinForms.ReportParameter("TotalLocationLblValue", DatagridControlCCLTareas.CCLDataGridView.SelectedRows.Item(indexRow).Cells("INVT_LINES").Value.ToString()))
                    reportParameters.Add(New Microsoft.Reporting.WinForms.ReportParameter("UserLbl", langFile.GetString("AppUserLbl")))
                    ' User name from the row's USR_NAME cell.
                    reportParameters.Add(New Microsoft.Reporting.WinForms.ReportParameter("UserLblValue", DatagridControlCCLTareas.CCLDataGridView.SelectedRows.Item(indexRow).Cells("USR_NAME").Value.ToString()))
                    reportParameters.Add(New Microsoft.Reporting.WinForms.ReportParameter("TimeLbl", langFile.GetString("AppTimeLbl")))
                    ' Elapsed time from the row's TSK_ELAPSED_TIME cell.
                    reportParameters.Add(New Microsoft.Reporting.WinForms.ReportParameter("TimeLblValue", DatagridControlCCLTareas.CCLDataGridView.SelectedRows.Item(indexRow).Cells("TSK_ELAPSED_TIME").Value.ToString()))
                    reportParameters.Add(New Microsoft.Reporting.WinForms.ReportParameter("CountLbl", langFile.GetString("AppCountLbl")))
                    ' Count number from the row's INVT_COUNT cell.
                    reportParameters.Add(New Microsoft.Reporting.WinForms.ReportParameter("CountLblValue", DatagridControlCCLTareas.CCLDataGridView.SelectedRows.Item(indexRow).Cells("INVT_COUNT").Value.ToString()))
                    reportParameters.Add(New Microsoft.Reporting.WinForms.ReportParameter("ProgressLbl", langFile.GetString("AppProgressLbl")))
                    ' Progress as a truncated percentage; a value of 0.5 is shown as 50.
                    reportParameters.Add(New Microsoft.Reporting.WinForms.ReportParameter("ProgressLblValue", Math.Truncate(CDec(DatagridControlCCLTareas.CCLDataGridView.SelectedRows.Item(indexRow).Cells("INVT_PROGRESS").Value.ToString()) * 100)))
                    ' Assistant and customer labels are the only parameters this layout adds over
                    ' the audit version.
                    reportParameters.Add(New Microsoft.Reporting.WinForms.ReportParameter("AssistantLbl", langFile.GetString("AppAssistantLbl")))
                    ' Localized customer label.
                    reportParameters.Add(New Microsoft.Reporting.WinForms.ReportParameter("CustomerLbl", langFile.GetString("AppCustomerLbl")))

                    ' Localized auditor label.
                    reportParameters.Add(New Microsoft.Reporting.WinForms.ReportParameter("AuditorLbl", langFile.GetString("AppAuditorLbl")))

                    ' Static captions for the line table follow.
                    reportParameters.Add(New Microsoft.Reporting.WinForms.ReportParameter("LocationLbl", langFile.GetString("AppLocationLbl")))
                    reportParameters.Add(New Microsoft.Reporting.WinForms.ReportParameter("SkuLbl", langFile.GetString("AppSkuLbl")))
                    reportParameters.Add(New Microsoft.Reporting.WinForms.ReportParameter("DescriptionLbl", langFile.GetString("AppDescription")))
                    reportParameters.Add(New Microsoft.Reporting.WinForms.ReportParameter("LotLbl", langFile.GetString("AppLoteLbl")))
                    reportParameters.Add(New Microsoft.Reporting.WinForms.ReportParameter("ExpiryDateLbl", langFile.GetString("AppExpiryDateLbl")))
                    reportParameters.Add(New Microsoft.Reporting.WinForms.ReportParameter("StateLbl", langFile.GetString("AppStateLbl")))
                    reportParameters.Add(New Microsoft.Reporting.WinForms.ReportParameter("BalanceLbl", langFile.GetString("AppBalanceLbl")))
                    reportParameters.Add(New Microsoft.Reporting.WinForms.ReportParameter("CountLbl", langFile.GetString("AppCountLbl")))
                    reportParameters.Add(New Microsoft.Reporting.WinForms.ReportParameter("UomLbl", langFile.GetString("AppUomCodeLbl")))
                    reportParameters.Add(New Microsoft.Reporting.WinForms.ReportParameter("PageNumberLbl", langFile.GetString("DefaultRdclPageNumberLbl")))
                    copyright = String.Format(langFile.GetString("DefaultRdclCopyrightLbl"), CurrentCulture.TextInfo.ToTitleCase(ctx.Owner.OWN_NAME.ToLowerInvariant))
                    reportParameters.Add(New Microsoft.Reporting.WinForms.ReportParameter("CopyrightLbl", copyright))

                    '### Metodo para pasar los parametros al reporte
                    ReportViewer1.LocalReport.SetParameters(reportParameters.ToArray)
                End Using

                '####################################################################################################
                '## Recupera la lista de tareas que se va a imprimir
                Dim taskId As Long
                ' Holds this task's lines in the vo4 shape that this layout binds.
                Dim listTasks As List(Of VIN_INVENTORY_TASKLINES_VO4)

                ' Parses the task id from the cell text; a non-numeric value throws and ends the
                ' whole job in the Catch.
                taskId = CType(DatagridControlCCLTareas.CCLDataGridView.SelectedRows.Item(indexRow).Cells("INVT_TASK_ID").Value.ToString(), Long)

                ' Fetches the vo4 lines that this layout binds, not the vo5 list.
                listTasks = ServiceMain.VinInventoriesTaskLinesGetList(taskId)

                ' Removes the previous row's data before binding this task.
                ReportViewer1.LocalReport.DataSources.Clear()
                ' Binds this task's lines as DataSet1.
                Dim tasksDataSource As New Microsoft.Reporting.WinForms.ReportDataSource("DataSet1", listTasks)
                ' Adds DataSet1 to the local report.
                ReportViewer1.LocalReport.DataSources.Add(tasksDataSource)

                ' The current owner is bound as a one-row DataSet2.
                Dim ownerList As New List(Of SWSecure.TMT_OWNERS)
                ' The single owner is the session's current owner.
                ownerList.Add(ctx.Owner)
                ' Binds the owner list as DataSet2.
                Dim reportDataSourceOwn As New Microsoft.Reporting.WinForms.ReportDataSource("DataSet2", ownerList)
                ' Adds DataSet2 after DataSet1.
                ReportViewer1.LocalReport.DataSources.Add(reportDataSourceOwn)

                ' Refreshes the local report with this row's settings.
                ReportViewer1.LocalReport.Refresh()
                ' Refreshes the viewer.
                ReportViewer1.RefreshReport()

                ' Renders this row before the next iteration reconfigures the report.
                Export(ReportViewer1.LocalReport)
                ' Copies the chosen printer name into the viewer's settings.
                ReportViewer1.PrinterSettings.PrinterName = PrintDialog1.PrinterSettings.PrinterName
            Next

            ' Sends everything rendered in the loop in one call.
            Print()

        Catch ex As Exception
            ' Shows any failure; after an error in the loop, Print is skipped.
            ShowError(ex)
        End Try

    End Sub

    ''' <summary>
    ''' Renders a local report page by page as EMF on an 8.5 by 11 inch page with 0.25 inch margins.
    ''' The Image renderer asks CreateStream for a stream for each page. Afterwards every stream in
    ''' m_streams is rewound so the output can be read from its start.
    ''' </summary>
    Private Sub Export(ByVal report As LocalReport)
        ' The device info XML selects EMF output and fixes the page size and margins for every
        ' render.
        Dim deviceInfo As String = "<DeviceInfo>" + "<OutputFormat>EMF</OutputFormat>" + "<PageWidth>8.5in</PageWidth>" + "<PageHeight>11in</PageHeight>" + "<MarginTop>0.25in</MarginTop>" + "<MarginLeft>0.25in</MarginLeft>" + "<MarginRight>0.25in</MarginRight>" + "<MarginBottom>0.25in</MarginBottom>" + "</DeviceInfo>"
        ' Render fills the warnings array, but this method does not read it.
        Dim warnings() As Warning
        ' Render writes each page through the CreateStream callback.
        report.Render("Image", deviceInfo, AddressOf CreateStream, warnings)

        ' Rewinds every stream in m_streams, including those from earlier rows, because writing
        ' leaves each stream's position at its end.
        For Each reportStream As Stream In m_streams
            ' Setting Position back to 0 lets the streams be read from the beginning.
            reportStream.Position = 0
        Next

    End Sub


#End Region

#Region " Propiedades "


#End Region


End Class
