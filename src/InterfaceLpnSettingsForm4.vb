''' <summary>
''' Runs an LPN settings import on a background worker and then shows the read, inserted and
''' rejected counts with a per-line error log. Initialize stores the security context, Uid, setting
''' id and selected count, sets the captions and starts the worker. The worker calls the import
''' service and then collects its log lines. The completion handler fills the labels on the UI
''' thread. The parent MDI form's Next button is disabled during the run and enabled again on
''' success or failure.
''' </summary>
Public Class InterfaceLpnSettingsForm4

    Dim ctx As SWSecure.SecurityContext
    Dim service As IServiceMain
    Dim Uid As String
    ''' <summary>
    ''' Passed to the import call; the completion handler shows it as the inserted count.
    ''' </summary>
    Dim InsertRows As Integer
    Dim ReadRows As Integer
    ''' <summary>
    ''' Built on the worker thread and written to the text box only after completion.
    ''' </summary>
    Dim TextoLog As String
    Dim RegisterCount As Integer

    Private _LpnSettingId As Decimal = Nothing
    Private WithEvents BackgroundWorker1 As New System.ComponentModel.BackgroundWorker

    ''' <summary>
    ''' Must follow New, which creates the service. CountRegister must parse as an Int32, or
    ''' Convert.ToInt32 throws before the worker starts.
    ''' </summary>
    Public Sub Initialize(ByRef _ctx As SWSecure.SecurityContext, Uid As String, LpnSettingId As Decimal, CountRegister As String)
        ctx = _ctx
        Me.Uid = Uid
        _LpnSettingId = LpnSettingId
        LblSelected.Text = CountRegister
        RegisterCount = Convert.ToInt32(CountRegister)
        SetResources()
        StartWorker1()
    End Sub

    Private Sub SetResources()
        Name = Util.GetResxMessage("VinLpnRelocateInterfaceNameFrm")
        GpvEventLog.Text = Util.GetResxMessage("VinLpnRelocateInterface4EventLogGpb")
        LblProccessedRegister.Text = Util.GetResxMessage("VinLpnRelocateInterface4ProccessedRegisterLbl")
        LblRightRegister.Text = Util.GetResxMessage("VinLpnRelocateInterface4RightRegisterLbl")
        LblSelectedRegister.Text = Util.GetResxMessage("VinLpnRelocateInterface4SelectedRegisterLbl")
        LblWrongRegister.Text = Util.GetResxMessage("VinLpnRelocateInterface4WrongRegisterLbl")
    End Sub

    Public Sub New(ByRef _ctx As SWSecure.SecurityContext)
        InitializeComponent()
        ctx = _ctx
        service = New ServiceMain
        TxtEventLog.Text = String.Empty
    End Sub

    Public Sub StartWorker1()
        ' A call while a run is in progress does nothing and is not queued.
        If BackgroundWorker1.IsBusy Then
        Else
            LoadingCircle1.NumberSpoke = 90
            LoadingCircle1.SpokeThickness = 3
            LoadingCircle1.InnerCircleRadius = 20
            LoadingCircle1.OuterCircleRadius = 25
            LoadingCircle1.RotationSpeed = 10
            LoadingCircle1.Visible = True
            LoadingCircle1.Active = True
            ' CType throws unless the parent form is an InterfaceLpnSettingsMDI.
            Dim MyParent = CType(ParentForm, InterfaceLpnSettingsMDI)
            MyParent.BtnNext.Enabled = False
            BackgroundWorker1.RunWorkerAsync()
        End If
    End Sub

    Private Sub BackgroundWorker1_DoWork(sender As Object, e As System.ComponentModel.DoWorkEventArgs) Handles BackgroundWorker1.DoWork
        Try
            ' Runs off the UI thread, so it touches no controls and only fills fields.
            service.InterfaceExecuteImportLpnSettings(Uid, _LpnSettingId, ctx.UserName, InsertRows, ReadRows)
            For Each vo In service.InterfaceGetLogImportLpnTransfer(Uid, ctx.UserName)
                TextoLog += "Linea <" & vo.ILDRG_LINE.ToString & ">: " & vo.ILDRG_ERROR_MESSAGE & vbNewLine
            Next
        Catch ex As Exception
            ' The rethrown exception reaches the completion handler as e.Error.
            Throw
        End Try
    End Sub

    Private Sub BackgroundWorker1_RunWorkerCompleted(sender As Object, e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles BackgroundWorker1.RunWorkerCompleted
        Try
            LoadingCircle1.Visible = False
            LoadingCircle1.Active = False
            ' On failure the result labels stay hidden and only Next is enabled again.
            If e.Error IsNot Nothing Then
                CCLControls.CCLUtilidades.ShowError(e.Error)
                CType(ParentForm, InterfaceLpnSettingsMDI).BtnNext.Enabled = True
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
            ' With 10 read and 8 inserted, the wrong count is 2.
            LblWrong.Text = (ReadRows - InsertRows).ToString
            TxtEventLog.Text = TextoLog
            ' Moves the caret to the end so the last log line is in view.
            TxtEventLog.SelectionStart = TxtEventLog.TextLength
            TxtEventLog.ScrollToCaret()
            TxtEventLog.ReadOnly = True
            Dim MyParent = CType(ParentForm, InterfaceLpnSettingsMDI)
            MyParent.BtnNext.Enabled = True
            ' The warning fires whenever the rows inserted differ from those selected, e.g. 10
            ' selected and 8 inserted.
            If RegisterCount <> InsertRows Then
                MessageBox.Show(Util.GetResxMessage("TmtProductsInterfaceInventoryStep4Error"), Util.GetResxMessage("AppError"), MessageBoxButtons.OK, MessageBoxIcon.Warning)
            End If
        Catch ex As Exception
            Throw
        End Try

    End Sub

End Class
