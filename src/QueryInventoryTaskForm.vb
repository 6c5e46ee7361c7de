' Displays one inventory task as a local RDLC report in a maximized ReportViewer. The constructor
' copies the task's fields from the given DataRow into a VO. RefreshReport builds localized header
' parameters from that VO and from the depot and owner in the security context. It then fetches
' the task lines from the service by task id and binds them, together with the owner, as two data
' sources. Load and Activated both rebuild the report, and a failed build sets a one-shot flag so
' the next Activated skips a rebuild instead of repeating the same error.
Imports Microsoft.Reporting.WinForms
Imports System.Globalization
Imports System.Resources

Public Class QueryInventoryTaskForm
    ''' <summary>
    ''' RefreshReport reads ctx.Depot and ctx.Owner for parameters and for DataSet2, so both must be
    ''' set before the form loads.
    ''' </summary>
    Private ctx As SWSecure.SecurityContext
    Private ServiceMain As IServiceMain = New ServiceMain()
    Private _Row As DataRow = Nothing
    Private o As VIN_INVENTORY_TASKS_VO2
    ''' <summary>
    ''' Set only by a failed RefreshReport and cleared by the next Activated, so exactly one rebuild
    ''' is skipped.
    ''' </summary>
    Private _SkipActivatedRefresh As Boolean = False
    ''' <summary>
    ''' The row values are copied once here, so later changes to the DataRow do not reach the
    ''' report. Only USR_NAME goes through ToString, so a DBNull user name becomes an empty string
    ''' while the other columns are assigned as they are.
    ''' </summary>
    Public Sub New(ByRef context As InventoryContext, _ctx As SWSecure.SecurityContext, Row As DataRow)
        ' Llamada necesaria para el diseñador.
        InitializeComponent()
        Me.WindowState = FormWindowState.Maximized
        ctx = _ctx
        _Row = Row
        SetResources()

        o = New VIN_INVENTORY_TASKS_VO2
        o.INVT_TASK_ID = _Row!INVT_TASK_ID
        o.TSK_DESCRIPTION = _Row!TSK_DESCRIPTION
        o.INVT_LINES = _Row!INVT_LINES
        o.USR_NAME = _Row!USR_NAME.ToString
        o.TSK_ELAPSED_TIME = _Row!TSK_ELAPSED_TIME
        o.INVT_COUNT = _Row!INVT_COUNT
        o.INVT_PROGRESS = _Row!INVT_PROGRESS
    End Sub

    Private Sub QueryInventoryTaskForm_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Try
            ' Under Mono this dialog gets no Activated, so Load builds the report itself.
            Me.RefreshReport(True)
            ReportViewer1.RefreshReport()
        Catch ex As Exception
            Throw ex
        End Try

        Me.ReportViewer1.RefreshReport()
    End Sub
    Private Sub QueryInventoryTaskForm_Activated(sender As Object, e As EventArgs) Handles Me.Activated
        ' After the skipped activation the flag is false again, so the following activation
        ' retries the build.
        If _SkipActivatedRefresh Then
            _SkipActivatedRefresh = False
            Return
        End If
        Try
            Me.RefreshReport(True)
        Catch ex As Exception
            Throw ex
        End Try
    End Sub

#Region "Metodos"


    ''' <summary>
    ''' The same title key labels both the window caption and the header, and RefreshReport appends
    ''' the task id to it for the report title.
    ''' </summary>
    Private Sub SetResources()
        Using res As New ResXResourceSet(My.Resources.langFile)
            Me.Text = res.GetString("VinInvetoriesTaskTitleLbl")
            LblTitle.Text = res.GetString("VinInvetoriesTaskTitleLbl")
        End Using
    End Sub
    ''' <summary>
    ''' The outer Finally restores the cursor on every path. The inner Catch shows the error and
    ''' arms the skip flag instead of rethrowing, so the callers' Catch blocks do not receive
    ''' failures from inside it.
    ''' </summary>
    Private Sub RefreshReport(ByVal Initialize As Boolean)
        Try
            Dim ReportDataSource1 As ReportDataSource
            Dim VinInventoriesTaskLinesList As List(Of VIN_INVENTORY_TASKLINES_VO4)
            Dim ReportDataSource2 As ReportDataSource
            Dim OwnerlList As List(Of SWSecure.TMT_OWNERS)

            Try
                Dim Progress As Decimal = 0
                ' Progress is stored as a fraction: 0.4567 becomes 45.67 here, and Math.Truncate
                ' later yields 45, so 0.999 shows 99, never 100.
                Progress = o.INVT_PROGRESS * 100

                Me.Cursor = Cursors.WaitCursor
                ReportViewer1.Visible = True
                ' Every parameter name added below must be declared in this embedded report,
                ' otherwise SetParameters throws.
                ReportViewer1.LocalReport.ReportEmbeddedResource = "PRIVEREL.InventoryTaskLines.rdlc"
                Using res As New ResXResourceSet(My.Resources.langFile)
                    Dim ReportParameter = New List(Of ReportParameter)()
                    ' The task id is concatenated straight after the localized label with no
                    ' separator.
                    ReportParameter.Add(New ReportParameter("TitleLbl", res.GetString("VinInvetoriesTaskTitleLbl") & o.INVT_TASK_ID))
                    ReportParameter.Add(New ReportParameter("DepotLbl", res.GetString("AppDepotLbl")))
                    ReportParameter.Add(New ReportParameter("DepotLblValue", ctx.Depot.DPT_NAME))
                    ReportParameter.Add(New ReportParameter("OwnerLbl", res.GetString("AppOwnerLbl")))
                    ReportParameter.Add(New ReportParameter("OwnerLblValue", ctx.Owner.OWN_NAME))
                    ReportParameter.Add(New ReportParameter("DateProcessLbl", res.GetString("AppDateProcessLbl")))
                    ReportParameter.Add(New ReportParameter("HourProcessLbl", res.GetString("AppHourProcessLbl")))
                    ReportParameter.Add(New ReportParameter("TaskLbl", res.GetString("AppTaskNameLbl")))
                    ReportParameter.Add(New ReportParameter("TaskLblValue", o.TSK_DESCRIPTION))
                    ReportParameter.Add(New ReportParameter("TotalLocationLbl", res.GetString("AppTotalLocationLbl")))
                    ReportParameter.Add(New ReportParameter("TotalLocationLblValue", o.INVT_LINES))
                    ReportParameter.Add(New ReportParameter("UserLbl", res.GetString("AppUserLbl")))
                    ReportParameter.Add(New ReportParameter("UserLblValue", o.USR_NAME))

                    ReportParameter.Add(New ReportParameter("TimeLbl", res.GetString("AppTimeLbl")))
                    ReportParameter.Add(New ReportParameter("TimeLblValue", o.TSK_ELAPSED_TIME))

                    ReportParameter.Add(New ReportParameter("CountLbl", res.GetString("AppCountLbl")))
                    ReportParameter.Add(New ReportParameter("CountLblValue", o.INVT_COUNT))
                    ReportParameter.Add(New ReportParameter("ProgressLbl", res.GetString("AppProgressLbl")))
                    ReportParameter.Add(New ReportParameter("ProgressLblValue", Math.Truncate(Progress)))

                    ReportParameter.Add(New ReportParameter("AssistantLbl", res.GetString("AppAssistantLbl")))
                    ReportParameter.Add(New ReportParameter("CustomerLbl", res.GetString("AppCustomerLbl")))
                    ReportParameter.Add(New ReportParameter("AuditorLbl", res.GetString("AppAuditorLbl")))

                    ReportParameter.Add(New ReportParameter("LocationLbl", res.GetString("AppLocationLbl")))
                    ReportParameter.Add(New ReportParameter("SkuLbl", res.GetString("AppSkuLbl")))
                    ReportParameter.Add(New ReportParameter("DescriptionLbl", res.GetString("AppDescription")))
                    ReportParameter.Add(New ReportParameter("LotLbl", res.GetString("AppLoteLbl")))
                    ReportParameter.Add(New ReportParameter("ExpiryDateLbl", res.GetString("AppExpiryDateLbl")))
                    ReportParameter.Add(New ReportParameter("StateLbl", res.GetString("AppStateLbl")))
                    ReportParameter.Add(New ReportParameter("BalanceLbl", res.GetString("AppBalanceLbl")))

                    ReportParameter.Add(New ReportParameter("UomLbl", res.GetString("AppUomCodeLbl")))

                    ReportParameter.Add(New ReportParameter("PageNumberLbl", res.GetString("DefaultRdclPageNumberLbl")))
                    Dim Copyright As String = String.Format(res.GetString("DefaultRdclCopyrightLbl"), CultureInfo.CurrentCulture.TextInfo.ToTitleCase(ctx.Owner.OWN_NAME.ToLowerInvariant))
                    ReportParameter.Add(New ReportParameter("CopyrightLbl", Copyright))

                    ReportViewer1.LocalReport.SetParameters(ReportParameter.ToArray)
                End Using

                Dim TaskId = o.INVT_TASK_ID
                VinInventoriesTaskLinesList = ServiceMain.VinInventoriesTaskLinesGetList(TaskId)
                ' Clearing first keeps repeated refreshes from stacking duplicate DataSet1 and
                ' DataSet2 entries.
                ReportViewer1.LocalReport.DataSources.Clear()
                ReportDataSource1 = New ReportDataSource("DataSet1", VinInventoriesTaskLinesList)
                ReportViewer1.LocalReport.DataSources.Add(ReportDataSource1)

                ' The owner is wrapped in a single-item list because a ReportDataSource takes a
                ' collection, so DataSet2 always holds exactly one row.
                OwnerlList = New List(Of SWSecure.TMT_OWNERS)
                OwnerlList.Add(ctx.Owner)
                ReportDataSource2 = New ReportDataSource("DataSet2", OwnerlList)
                ReportViewer1.LocalReport.DataSources.Add(ReportDataSource2)

                ReportViewer1.LocalReport.Refresh()
                ReportViewer1.RefreshReport()

            Catch ex As Exception
                ' The flag is armed before the message box because closing the box reactivates the
                ' form, and Activated would otherwise call RefreshReport again and show the same
                ' error.
                _SkipActivatedRefresh = True
                MessageBox.Show("Error, " & ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1)
            End Try
        Finally
            Me.Cursor = Cursors.Default
        End Try
    End Sub

#End Region

    ''' <summary>
    ''' Neither this handler nor Search_KeyUp has a Handles clause, so each runs only when attached
    ''' with AddHandler.
    ''' </summary>
    Private Sub Button1_Click(sender As Object, e As EventArgs)
        Me.RefreshReport(True)
    End Sub

    Private Sub Search_KeyUp(sender As Object, e As KeyEventArgs)
        ' Only Enter triggers a rebuild, and every other key is ignored.
        If e.KeyCode.Equals(Keys.Enter) Then
            Me.RefreshReport(True)
            Return
        End If

    End Sub

End Class
