' Shows a maximized window that renders a local RDLC report of LPN settings lines for the depot
' and owner held in the security context. The constructor stores the context and the selected
' DataRow and applies localized captions. Load builds the filter object from the row's
' INVT_SETTING_ID and renders the report, and later activations render it again. RefreshReport
' loads header labels from the language resource file, fetches the lines from the service, and
' binds two data sources: the lines, and a one-item list holding the current owner.
Imports PRIVEREL.Secure
Imports System.Globalization
Imports Microsoft.Reporting.WinForms

Public Class QueryTinLpnSettingsLinesForm


    Dim ctx As SWSecure.SecurityContext
    ''' <summary>
    ''' Supplies the report rows in RefreshReport, filtered by owner, depot and settings id.
    ''' </summary>
    Dim ServiceMain As IServiceMain = New ServiceMain
    Dim Context As New InventoryContext
    ''' <summary>
    ''' Row chosen by the caller; only its INVT_SETTING_ID column is read.
    ''' </summary>
    Dim _Row As DataRow = Nothing

    ''' <summary>
    ''' Stays Nothing until Load runs, so Activated can tell whether Load has set up the filter yet.
    ''' </summary>
    Private SettingsLine As VIN_LPN_SETTINGSLINES_VO1
    Dim auxFecha As Date?


    ' ***********************************************************************
    ' LOAD FUNCTION

    Public Sub New(ByRef _ctx As SWSecure.SecurityContext, Row As DataRow)
        ' This call is required by the designer.
        InitializeComponent()
        WindowState = FormWindowState.Maximized

        ctx = _ctx
        _Row = Row
        ' Add any initialization after the InitializeComponent() call.
        SetResources()

    End Sub

    Private Sub QueryTinLpnSettingsLinesForm_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Try

            SettingsLine = New VIN_LPN_SETTINGSLINES_VO1

            ' A blank or whitespace id leaves LSL_LPNSETTING_ID at the value the new object starts
            ' with, and the query still runs with that value.
            If Not String.IsNullOrEmpty(_Row("INVT_SETTING_ID").ToString.Trim) Then
                ' CLng throws on a non-numeric value, and that exception escapes Load through the
                ' rethrow.
                SettingsLine.LSL_LPNSETTING_ID = CLng(_Row("INVT_SETTING_ID"))
            End If
            RefreshReport(True)

        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    ''' <summary>
    ''' On .NET Load runs before the first Activated; under Mono it comes after, so Load shows the
    ''' report itself. The service query runs again on every activation.
    ''' </summary>
    Private Sub QueryTinLpnSettingsLinesForm_Activated(sender As Object, e As EventArgs) Handles Me.Activated
        Try
            ' Until Load has created SettingsLine, this check skips the refresh, so RefreshReport
            ' never reads the id from Nothing.
            If SettingsLine IsNot Nothing Then RefreshReport(True)
        Catch ex As Exception
            Throw ex
        End Try
    End Sub


    ' ***********************************************************************
    ' FUNCTIONS

    Private Sub SetResources()
        Using res As Resources.ResXResourceSet = New Resources.ResXResourceSet(My.Resources.langFile)
            ' The window caption and the title label use the same resource key as the report's
            ' TitleLbl parameter.
            Text = res.GetString("TinLpnSettingsLinesTitleReportLbl")
            LblTitle.Text = res.GetString("TinLpnSettingsLinesTitleReportLbl")
        End Using

    End Sub


    Private Sub RefreshReport(Initialize As Boolean)
        Try
            ' The Finally block restores the default cursor whether or not rendering fails.
            Cursor = Cursors.WaitCursor

            ' Hacemos el reporte visible
            ReportViewer1.Visible = True

            'Esta es la ruta y nombre del Reporte RDLC en el proyecto VS
            ReportViewer1.LocalReport.ReportEmbeddedResource = "PRIVEREL.LpnSettingsLines.rdlc"

            '*********************************************************************************

            ' Agregamos los parameter del header del reporte
            Using res As Resources.ResXResourceSet = New Resources.ResXResourceSet(My.Resources.langFile)
                ' Each name must match a parameter declared in the RDLC. A name the report does
                ' not declare makes SetParameters fail, and the Catch below reports it.
                Dim parameters As List(Of ReportParameter) = New List(Of ReportParameter)
                parameters.Add(New ReportParameter("TitleLbl", res.GetString("TinLpnSettingsLinesTitleReportLbl")))

                parameters.Add(New ReportParameter("DepotLbl", res.GetString("AppDepotLbl")))
                parameters.Add(New ReportParameter("DepotLblValue", ctx.Depot.DPT_NAME))

                parameters.Add(New ReportParameter("OwnerLbl", res.GetString("AppOwnerLbl")))
                parameters.Add(New ReportParameter("OwnerLblValue", ctx.Owner.OWN_NAME))

                parameters.Add(New ReportParameter("DateProcessLbl", res.GetString("AppDateProcessLbl")))
                parameters.Add(New ReportParameter("HourProcessLbl", res.GetString("AppHourProcessLbl")))

                parameters.Add(New ReportParameter("LslLocationLbl", res.GetString("AppLocationLbl")))

                parameters.Add(New ReportParameter("LslLpnCodeLbl", res.GetString("AppLpnLbl")))

                parameters.Add(New ReportParameter("LslItemSkuLbl", res.GetString("AppSkuLbl")))
                parameters.Add(New ReportParameter("LslItemDescriptionLbl", res.GetString("AppDescription")))

                parameters.Add(New ReportParameter("QstNameLbl", res.GetString("AppStateLbl")))

                parameters.Add(New ReportParameter("LslItemLotLbl", res.GetString("AppLoteLbl")))
                parameters.Add(New ReportParameter("LslItemExpiryDateLbl", res.GetString("AppExpiryDateLbl")))
                parameters.Add(New ReportParameter("LslItemCreateDateLbl", res.GetString("AppCreateDateLbl")))
                parameters.Add(New ReportParameter("LslItemWeightLbl", res.GetString("AppWeightLblLbl")))
                parameters.Add(New ReportParameter("LslItemSerialLbl", res.GetString("AppSerialLbl")))

                parameters.Add(New ReportParameter("LslQtyLbl", res.GetString("AppQtyLbl")))
                parameters.Add(New ReportParameter("UomDescriptionLbl", res.GetString("AppUomLbl")))


                parameters.Add(New ReportParameter("PageNumberLbl", res.GetString("DefaultRdclPageNumberLbl")))

                ' Llenamos los datos del CopyrightLbl Owner
                Dim Copyright As String = String.Format(res.GetString("DefaultRdclCopyrightLbl"), CultureInfo.CurrentCulture.TextInfo.ToTitleCase(ctx.Owner.OWN_NAME.ToLowerInvariant))
                parameters.Add(New ReportParameter("CopyrightLbl", Copyright))

                ReportViewer1.LocalReport.SetParameters(parameters.ToArray())
            End Using


            'Obtenemos el primer dataset ************************************************************************************************
            Dim DataSetOneList As List(Of VIN_LPN_SETTINGSLINES_VO1) = ServiceMain.TinLpnSettingsLinesReportGetList(ctx.Owner.OWN_ID, ctx.Depot.DPT_ID, SettingsLine.LSL_LPNSETTING_ID)

            ' Without clearing, each refresh would add another DataSet1 and DataSet2 on top of the
            ' earlier ones.
            ReportViewer1.LocalReport.DataSources.Clear()
            ' "DataSet1" and "DataSet2" must match the dataset names defined in the RDLC.
            Dim DataSet1 As ReportDataSource = New ReportDataSource("DataSet1", DataSetOneList)
            ReportViewer1.LocalReport.DataSources.Add(DataSet1)
            '****************************************************************************************************************************

            'Obtenemos el SEgundo dataset ************************************************************************************************
            Dim DataSetTwoList As List(Of SWSecure.TMT_OWNERS) = New List(Of SWSecure.TMT_OWNERS)
            ' The owner is wrapped in a one-item list so the report can bind to its fields like
            ' any other dataset.
            DataSetTwoList.Add(ctx.Owner)

            Dim DataSet2 As ReportDataSource = New ReportDataSource("DataSet2", DataSetTwoList)
            ReportViewer1.LocalReport.DataSources.Add(DataSet2)
            '****************************************************************************************************************************

            ReportViewer1.LocalReport.Refresh()
            ' Re-renders the viewer with the parameters and data sources set above.
            ReportViewer1.RefreshReport()


        Catch ex As Exception
            ' Failures are shown to the user instead of propagating, so Load and Activated do not
            ' see exceptions raised here.
            MessageBox.Show("Error, " & ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1)
        Finally
            Cursor = Cursors.Default
        End Try

    End Sub

    Private Sub Search_KeyUp(sender As Object, e As KeyEventArgs)
        ' Only the Enter key re-runs the same query; all other keys are ignored.
        If e.KeyCode.Equals(Keys.Enter) Then
            RefreshReport(True)
        End If
    End Sub

End Class
