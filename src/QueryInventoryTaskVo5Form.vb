Imports Microsoft.Reporting.WinForms
Imports System.Globalization
Imports System.Resources

''' <summary>
''' Audit sheet of one inventory task (button Documento > Auditoria of the inventory panel): the
''' report InventoryTaskLines_vo5 over the task's vo5 lines, the expected stock of each location
''' beside what has been counted.
''' </summary>
Public Class QueryInventoryTaskVo5Form
    Private ctx As SWSecure.SecurityContext
    ''' <summary>
    ''' Created with the form; RefreshReport uses it to fetch the task's vo5 lines by INVT_TASK_ID.
    ''' </summary>
    Private ServiceMain As IServiceMain = New ServiceMain()
    ''' <summary>
    ''' Task row from the constructor; SetResources and RefreshReport read its columns, so it must
    ''' be set before either of them runs.
    ''' </summary>
    Private _Row As DataRow = Nothing

    ''' <summary>
    ''' Row is the task row of the panel's tasks grid: INVT_TASK_ID, TSK_DESCRIPTION, INVT_LINES,
    ''' USR_NAME, TSK_ELAPSED_TIME, INVT_COUNT and INVT_PROGRESS are read from it.
    ''' </summary>
    Public Sub New(ByRef context As InventoryContext, _ctx As SWSecure.SecurityContext, Row As DataRow)
        InitializeComponent()
        Me.WindowState = FormWindowState.Maximized
        ' ctx and _Row are assigned before SetResources, which reads INVT_TASK_ID from _Row; the
        ' InventoryContext argument is not kept.
        ctx = _ctx
        _Row = Row
        SetResources()
    End Sub

    ''' <summary>
    ''' The report is built once, when the form loads; nothing else in this class calls
    ''' RefreshReport again.
    ''' </summary>
    Private Sub QueryInventoryTaskVo5Form_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.RefreshReport()
    End Sub

#Region "Metodos"

    Private Sub SetResources()
        ' The resource set is disposed at the end of the Using block, after the two titles are
        ' read from it.
        Using res As New ResXResourceSet(My.Resources.langFile)
            Me.Text = res.GetString("VinInvetoriesTaskTitleLbl") & _Row("INVT_TASK_ID").ToString
            ' Same text as the window title, followed by " - " and the auditor label.
            LblTitle.Text = res.GetString("VinInvetoriesTaskTitleLbl") & _Row("INVT_TASK_ID").ToString & " - " & res.GetString("AppAuditorLbl")
        End Using
    End Sub

    ''' <summary>
    ''' Sets the report definition, its parameters and its data sources, then renders; any exception
    ''' is shown in a message box and the wait cursor is always restored.
    ''' </summary>
    Private Sub RefreshReport()
        Try
            Me.Cursor = Cursors.WaitCursor
            ' The definition is chosen first so that SetParameters and the data sources below
            ' apply to this report.
            ReportViewer1.LocalReport.ReportEmbeddedResource = "PRIVEREL.InventoryTaskLines_vo5.rdlc"

            Using langFile As New ResXResourceSet(My.Resources.langFile)
                ' The parameters of the vo5 report, as the panel's audit print sets them.
                Dim reportParameters As New List(Of ReportParameter)
                ' The progress is a fraction of the task's lines, shown as a whole percent.
                Dim Progress As Decimal = 0
                ' A DBNull progress stays 0; otherwise, for example, INVT_PROGRESS 0.457 becomes
                ' 45.7 here and Math.Truncate below sends 45.
                If Not IsDBNull(_Row("INVT_PROGRESS")) Then Progress = CDec(_Row("INVT_PROGRESS")) * 100

                reportParameters.Add(New ReportParameter("TitleLbl", langFile.GetString("VinInvetoriesTaskTitleLbl") & _Row("INVT_TASK_ID").ToString))
                reportParameters.Add(New ReportParameter("DepotLbl", langFile.GetString("AppDepotLbl")))
                reportParameters.Add(New ReportParameter("DepotLblValue", ctx.Depot.DPT_NAME))
                reportParameters.Add(New ReportParameter("OwnerLbl", langFile.GetString("AppOwnerLbl")))
                reportParameters.Add(New ReportParameter("OwnerLblValue", ctx.Owner.OWN_NAME))
                reportParameters.Add(New ReportParameter("DateProcessLbl", langFile.GetString("AppDateProcessLbl")))
                reportParameters.Add(New ReportParameter("HourProcessLbl", langFile.GetString("AppHourProcessLbl")))
                reportParameters.Add(New ReportParameter("TaskLbl", langFile.GetString("AppTaskNameLbl")))
                reportParameters.Add(New ReportParameter("TaskLblValue", _Row("TSK_DESCRIPTION").ToString))
                reportParameters.Add(New ReportParameter("TotalLocationLbl", langFile.GetString("AppTotalLocationLbl")))
                reportParameters.Add(New ReportParameter("TotalLocationLblValue", _Row("INVT_LINES").ToString))
                reportParameters.Add(New ReportParameter("UserLbl", langFile.GetString("AppUserLbl")))
                reportParameters.Add(New ReportParameter("UserLblValue", _Row("USR_NAME").ToString))
                reportParameters.Add(New ReportParameter("TimeLbl", langFile.GetString("AppTimeLbl")))
                reportParameters.Add(New ReportParameter("TimeLblValue", _Row("TSK_ELAPSED_TIME").ToString))
                reportParameters.Add(New ReportParameter("CountLbl", langFile.GetString("AppCountLbl")))
                reportParameters.Add(New ReportParameter("CountLblValue", _Row("INVT_COUNT").ToString))
                reportParameters.Add(New ReportParameter("ProgressLbl", langFile.GetString("AppProgressLbl")))
                ' Truncate drops the fraction without rounding, so 99.9 shows as 99 and only a
                ' progress of exactly 1 shows 100.
                reportParameters.Add(New ReportParameter("ProgressLblValue", Math.Truncate(Progress)))
                reportParameters.Add(New ReportParameter("AuditorLbl", langFile.GetString("AppAuditorLbl")))
                reportParameters.Add(New ReportParameter("LocationLbl", langFile.GetString("AppLocationLbl")))
                reportParameters.Add(New ReportParameter("SkuLbl", langFile.GetString("AppSkuLbl")))
                reportParameters.Add(New ReportParameter("DescriptionLbl", langFile.GetString("AppDescription")))
                reportParameters.Add(New ReportParameter("LotLbl", langFile.GetString("AppLoteLbl")))
                reportParameters.Add(New ReportParameter("ExpiryDateLbl", langFile.GetString("AppExpiryDateLbl")))
                reportParameters.Add(New ReportParameter("StateLbl", langFile.GetString("AppStateLbl")))
                reportParameters.Add(New ReportParameter("BalanceLbl", langFile.GetString("AppBalanceLbl")))
                reportParameters.Add(New ReportParameter("UomLbl", langFile.GetString("AppUomCodeLbl")))
                reportParameters.Add(New ReportParameter("PageNumberLbl", langFile.GetString("DefaultRdclPageNumberLbl")))
                Dim Copyright As String = String.Format(langFile.GetString("DefaultRdclCopyrightLbl"), CultureInfo.CurrentCulture.TextInfo.ToTitleCase(ctx.Owner.OWN_NAME.ToLowerInvariant))
                reportParameters.Add(New ReportParameter("CopyrightLbl", Copyright))
                ' The whole list is passed in one SetParameters call before the data sources are
                ' bound.
                ReportViewer1.LocalReport.SetParameters(reportParameters.ToArray)
            End Using

            ' "DataSet1" is the task's lines and "DataSet2" the owner, as the report declares them.
            Dim TaskLines As List(Of VIN_INVENTORY_TASKLINES_VO5) = ServiceMain.VinInventoriesTaskLinesGetList_vo5(CLng(_Row("INVT_TASK_ID")))
            ' DataSet2 holds exactly one row, the session owner.
            Dim OwnerList As New List(Of SWSecure.TMT_OWNERS)
            OwnerList.Add(ctx.Owner)
            ' Clearing first means a later call would not leave an older DataSet1 or DataSet2
            ' beside the new ones.
            ReportViewer1.LocalReport.DataSources.Clear()
            ReportViewer1.LocalReport.DataSources.Add(New ReportDataSource("DataSet1", TaskLines))
            ReportViewer1.LocalReport.DataSources.Add(New ReportDataSource("DataSet2", OwnerList))

            ' The local report is refreshed, and then the viewer re-renders it with the parameters
            ' and data sets set above.
            ReportViewer1.LocalReport.Refresh()
            ReportViewer1.RefreshReport()
        Catch ex As Exception
            ' Any failure above, such as a missing row column or a service error, is shown here
            ' with its message prefixed by "Error, ".
            MessageBox.Show("Error, " & ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1)
        Finally
            ' Runs on success and on failure alike, so the wait cursor never stays on.
            Me.Cursor = Cursors.Default
        End Try
    End Sub

#End Region

End Class
