''' <summary>
''' Runs one pricing import on a background worker and reports its outcome. Initialize stores the
''' staging Uid, the target pricing id and the expected row count, then starts the worker. DoWork
''' calls the service import and collects its per-line error log into TextoLog. RunWorkerCompleted
''' runs back on the UI thread and shows the read, inserted and rejected counts along with that log.
''' The host's Next button is disabled while the worker runs and enabled again whether the import
''' succeeds or fails.
''' </summary>
Public Class InterfaceItemPricingForm4

    Dim ctx As SWSecure.SecurityContext
    Dim service As IServiceMain
    Dim Uid As String
    Dim InsertRows As Integer
    Dim ReadRows As Integer
    Dim TextoLog As String
    Dim RegisterCount As Integer

    ''' <summary>
    ''' Assigning Nothing to a Decimal gives 0, so the id is 0 until Initialize sets it.
    ''' </summary>
    Private _ItemPricingId As Decimal = Nothing
    Private WithEvents BackgroundWorker1 As New System.ComponentModel.BackgroundWorker

    ''' <summary>
    ''' Runs the import of the pricing lines SQL*Loader staged under Uid into the pricing document
    ''' ItemPricingId. The form must already be hosted in InterfaceItemPricingMDI.
    ''' </summary>
    Public Sub Initialize(ByRef _ctx As SWSecure.SecurityContext, Uid As String, ItemPricingId As Decimal, CountRegister As String)
        ctx = _ctx
        Me.Uid = Uid
        _ItemPricingId = ItemPricingId
        LblSelected.Text = CountRegister
        ' Compared with InsertRows when the import completes. Convert.ToInt32 throws on text that
        ' is not a number and gives 0 for Nothing.
        RegisterCount = Convert.ToInt32(CountRegister)
        SetResources()
        StartWorker1()
    End Sub

    Private Sub SetResources()
        Text = Util.GetResxMessage("VinItemPricingInterfaceNameFrm")
        GpvEventLog.Text = Util.GetResxMessage("VinLpnRelocateInterface4EventLogGpb")
        LblProccessedRegister.Text = Util.GetResxMessage("VinLpnRelocateInterface4ProccessedRegisterLbl")
        LblRightRegister.Text = Util.GetResxMessage("VinLpnRelocateInterface4RightRegisterLbl")
        LblSelectedRegister.Text = Util.GetResxMessage("VinLpnRelocateInterface4SelectedRegisterLbl")
        LblWrongRegister.Text = Util.GetResxMessage("VinLpnRelocateInterface4WrongRegisterLbl")
    End Sub

    Public Sub New(ByRef _ctx As SWSecure.SecurityContext)
        InitializeComponent()
        ctx = _ctx
        ' Created here because DoWork uses it and Initialize starts the worker at once.
        service = New ServiceMain
        TxtEventLog.Text = String.Empty
    End Sub

    Public Sub StartWorker1()
        ' A call while the import is still running does nothing.
        If BackgroundWorker1.IsBusy Then
            Exit Sub
        End If
        LoadingCircle1.NumberSpoke = 90
        LoadingCircle1.SpokeThickness = 3
        LoadingCircle1.InnerCircleRadius = 20
        LoadingCircle1.OuterCircleRadius = 25
        LoadingCircle1.RotationSpeed = 10
        LoadingCircle1.Visible = True
        LoadingCircle1.Active = True
        ' Next stays disabled until the import completes.
        Dim MyParent = CType(ParentForm, InterfaceItemPricingMDI)
        MyParent.BtnNext.Enabled = False
        BackgroundWorker1.RunWorkerAsync()
    End Sub

    Private Sub BackgroundWorker1_DoWork(sender As Object, e As System.ComponentModel.DoWorkEventArgs) Handles BackgroundWorker1.DoWork
        Try
            ' This runs off the UI thread, so it only writes fields. Every control is updated in
            ' RunWorkerCompleted.
            service.InterfaceExecuteImportItemPricing(Uid, _ItemPricingId, ctx.UserName, InsertRows, ReadRows)
            For Each vo In service.InterfaceGetLogImportLpnTransfer(Uid, ctx.UserName)
                TextoLog += "Linea <" & vo.ILDRG_LINE.ToString & ">: " & vo.ILDRG_ERROR_MESSAGE & vbNewLine
            Next
        Catch ex As Exception
            ' Rethrowing lets the exception reach RunWorkerCompleted as e.Error instead of being
            ' lost on the worker thread.
            Throw
        End Try
    End Sub

    Private Sub BackgroundWorker1_RunWorkerCompleted(sender As Object, e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles BackgroundWorker1.RunWorkerCompleted
        LoadingCircle1.Visible = False
        LoadingCircle1.Active = False
        ' On failure the counts and the log stay hidden, but Next is still enabled so the wizard
        ' can go on.
        If e.Error IsNot Nothing Then
            CCLControls.CCLUtilidades.ShowError(e.Error)
            CType(ParentForm, InterfaceItemPricingMDI).BtnNext.Enabled = True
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
        ' Rejected rows are read minus inserted.
        LblWrong.Text = (ReadRows - InsertRows).ToString
        TxtEventLog.Text = TextoLog
        ' Moving the caret to the end scrolls the box to the last log entry.
        TxtEventLog.SelectionStart = TxtEventLog.TextLength
        TxtEventLog.ScrollToCaret()
        TxtEventLog.ReadOnly = True
        Dim MyParent = CType(ParentForm, InterfaceItemPricingMDI)
        MyParent.BtnNext.Enabled = True
        ' For example, 120 selected but 115 inserted raises this warning, even though the counts
        ' are already shown.
        If RegisterCount <> InsertRows Then
            MessageBox.Show(Util.GetResxMessage("TmtProductsInterfaceInventoryStep4Error"), Util.GetResxMessage("AppError"), MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End If
    End Sub

End Class
