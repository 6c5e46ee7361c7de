''' <summary>
''' Runs a relocation import on a background thread and then shows its counts and error log.
''' Initialize stores the context, Uid and selected count, loads localized captions, and starts the
''' worker. DoWork passes InsertRows and ReadRows to the import call and builds TextoLog from the
''' log entries. RunWorkerCompleted then reads those fields on the UI thread. The parent
''' InterfaceLpnRelocateMDI's Next button stays disabled from start to completion, so the form must
''' already be parented before Initialize runs.
''' </summary>
Public Class InterfaceLpnRelocateForm4

#Region "Attributes"
    Private ctx As SWSecure.SecurityContext 'Variable del manejo de Seguridad
    Private service As IServiceMain
    Private Uid As String
    Private InsertRows As Integer
    Private ReadRows As Integer
    Private TextoLog As String
    ''' <summary>
    ''' Holds the number of records selected in an earlier step; completion compares it with
    ''' InsertRows.
    ''' </summary>
    Private RegisterCount As Integer

#End Region

#Region "Public Methods"

    Public Sub Initialize(ByRef _ctx As SWSecure.SecurityContext, ByVal Uid As String, ByVal CountRegister As String)
        ' Estos son los permisos del usuario
        ctx = _ctx
        Me.Uid = Uid
        LblSelected.Text = CountRegister
        ' Convert.ToInt32 throws on non-numeric text, and this happens before the worker starts.
        RegisterCount = Convert.ToInt32(CountRegister)
        SetResources()
        StartWorker1()
    End Sub
#End Region

#Region "Private Methods/Functions"
    Private Sub SetResources()
        'Se dan valores a los literales o nombres de los controles de acuerdo al lenguaje seleccionado
        Me.Text = Util.GetResxMessage("VinLpnRelocateInterfaceNameFrm")
        GpvEventLog.Text = Util.GetResxMessage("VinLpnRelocateInterface4EventLogGpb")
        LblProccessedRegister.Text = Util.GetResxMessage("VinLpnRelocateInterface4ProccessedRegisterLbl")
        LblRightRegister.Text = Util.GetResxMessage("VinLpnRelocateInterface4RightRegisterLbl")
        LblSelectedRegister.Text = Util.GetResxMessage("VinLpnRelocateInterface4SelectedRegisterLbl")
        LblWrongRegister.Text = Util.GetResxMessage("VinLpnRelocateInterface4WrongRegisterLbl")
    End Sub
#End Region

#Region "Contructors"
    Public Sub New(ByRef _ctx As SWSecure.SecurityContext)
        ' Llamada necesaria para el Diseñador de Windows Forms.
        InitializeComponent()
        ' Agregue cualquier inicialización después de la llamada a InitializeComponent().
        ctx = _ctx
        service = New ServiceMain()
        Me.TxtEventLog.Text = String.Empty

    End Sub
#End Region

#Region "Background Worker"
    Private WithEvents BackgroundWorker1 As New ComponentModel.BackgroundWorker
    Public Sub StartWorker1()
        ' A call made while a run is in progress is ignored, so the import never runs twice at
        ' once.
        If BackgroundWorker1.IsBusy = True Then Return
        LoadingCircle1.NumberSpoke = 90
        LoadingCircle1.SpokeThickness = 3

        LoadingCircle1.InnerCircleRadius = 20
        LoadingCircle1.OuterCircleRadius = 25

        LoadingCircle1.RotationSpeed = 10
        LoadingCircle1.Visible = True
        LoadingCircle1.Active = True
        'Para deshabilitar el boton siguiente
        Dim frm As InterfaceLpnRelocateMDI = Me.ParentForm
        frm.BtnNext.Enabled = False
        BackgroundWorker1.RunWorkerAsync()
    End Sub
    Private Sub BackgroundWorker1_DoWork(ByVal sender As Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles BackgroundWorker1.DoWork
        Try
            ' This runs on the worker thread, so it touches only fields and the service, never
            ' controls.
            service.InterfaceExecuteImportLpnRelocate(Uid, ctx.UserName, InsertRows, ReadRows)
            Dim logVoList As List(Of PRIVEREL.VMT_LOADER_LOG_VO1)
            logVoList = service.InterfaceGetLogImportLpnTransfer(Uid, ctx.UserName)

            For Each logVo As VMT_LOADER_LOG_VO1 In logVoList
                TextoLog = TextoLog & "Linea <" & logVo.ILDRG_LINE.ToString & ">: " & logVo.ILDRG_ERROR_MESSAGE & vbNewLine
            Next

        Catch ex As Exception
            ' The rethrown exception arrives as e.Error in RunWorkerCompleted rather than crashing
            ' the worker.
            Throw
        End Try
    End Sub
    Private Sub BackgroundWorker1_RunWorkerCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles BackgroundWorker1.RunWorkerCompleted
        Try
            LoadingCircle1.Visible = False
            LoadingCircle1.Active = False
            ' On failure the count labels stay hidden, but Next is re-enabled so the wizard is not
            ' stuck.
            If e.Error IsNot Nothing Then
                CCLControls.CCLUtilidades.ShowError(e.Error)
                CType(ParentForm, InterfaceLpnRelocateMDI).BtnNext.Enabled = True
                Return
            End If
            LblProccessedRegister.Visible = True
            LblRightRegister.Visible = True
            LblWrongRegister.Visible = True
            LblProcess.Visible = True
            LblRight.Visible = True
            LblWrong.Visible = True
            LblRight.Text = InsertRows.ToString
            LblProcess.Text = ReadRows.ToString
            ' Rejected rows are read minus inserted; for example, 10 read and 7 inserted shows 3.
            LblWrong.Text = (ReadRows - InsertRows).ToString
            Me.TxtEventLog.Text = TextoLog
            ' The caret moves to the end so the newest log lines are in view.
            Me.TxtEventLog.SelectionStart = Me.TxtEventLog.TextLength
            Me.TxtEventLog.ScrollToCaret()
            Me.TxtEventLog.ReadOnly = True
            'para hablitar el boton de siguiente
            Dim frm As InterfaceLpnRelocateMDI = Me.ParentForm
            frm.BtnNext.Enabled = True
            ' Warn whenever the rows accepted differ from those selected, e.g. 5 selected and 4
            ' inserted.
            If RegisterCount <> InsertRows Then
                MessageBox.Show(Util.GetResxMessage("TmtProductsInterfaceInventoryStep4Error"), Util.GetResxMessage("AppError"), MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            End If
        Catch ex As Exception

            Throw
        End Try
    End Sub

#End Region
End Class
