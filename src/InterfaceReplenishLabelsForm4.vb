Imports CCLControls.CCLUtilidades
Imports SWSecure

''' <summary>
''' Step 4 of the replenish-labels wizard. A background worker runs the import for the staged rows,
''' collects the loader log lines, and then shows the read, inserted and failed counts. It warns
''' when fewer rows were inserted than step 2 read.
''' </summary>
Public Class InterfaceReplenishLabelsForm4

    Dim ctx As SWSecure.SecurityContext
    Dim service As IServiceMain
    Dim Uid As String
    ''' <summary>
    ''' Passed to the import call, then shown as the right count and used to derive the wrong count.
    ''' </summary>
    Dim InsertRows As Integer
    ''' <summary>
    ''' Passed to the import call, then shown as the processed count.
    ''' </summary>
    Dim ReadRows As Integer
    ''' <summary>
    ''' Starts as Nothing; each log row adds one line to it, and the event log box shows the result.
    ''' </summary>
    Dim TextoLog As String
    ''' <summary>
    ''' The row count from step 2, compared with InsertRows once the import finishes.
    ''' </summary>
    Dim RegisterCount As Integer

    ''' <summary>
    ''' Runs the import of the rows SQL*Loader staged under Uid. Call it only once the form is hosted
    ''' in InterfaceReplenishLabelsMDI, because StartWorker1 reads ParentForm.
    ''' </summary>
    Public Sub Initialize(ByRef _ctx As SWSecure.SecurityContext, ByVal Uid As String, ByVal CountRegister As String)
        ctx = _ctx
        Me.Uid = Uid
        LblSelected.Text = CountRegister
        ' Convert.ToInt32 turns a Nothing string into 0 and throws FormatException on non-numeric
        ' text. That exception reaches the MDI's catch around Initialize.
        RegisterCount = Convert.ToInt32(CountRegister)
        SetResources()
        ' The worker starts only after the count and the texts are set.
        StartWorker1()
    End Sub

    Private Sub SetResources()
        Me.Text = Util.GetResxMessage("VinReplenishLabelsInterfaceNameFrm")
        GpvEventLog.Text = Util.GetResxMessage("VinLpnRelocateInterface4EventLogGpb")
        LblProccessedRegister.Text = Util.GetResxMessage("VinLpnRelocateInterface4ProccessedRegisterLbl")
        LblRightRegister.Text = Util.GetResxMessage("VinLpnRelocateInterface4RightRegisterLbl")
        LblSelectedRegister.Text = Util.GetResxMessage("VinLpnRelocateInterface4SelectedRegisterLbl")
        LblWrongRegister.Text = Util.GetResxMessage("VinLpnRelocateInterface4WrongRegisterLbl")
    End Sub

    Public Sub New(ByRef _ctx As SecurityContext)
        InitializeComponent()
        ctx = _ctx
        service = New ServiceMain
        TxtEventLog.Text = String.Empty
    End Sub

    Private WithEvents BackgroundWorker1 As New System.ComponentModel.BackgroundWorker

    Public Sub StartWorker1()
        ' A call while the worker is still running does nothing.
        If BackgroundWorker1.IsBusy Then
            Return
        End If
        LoadingCircle1.NumberSpoke = 90
        LoadingCircle1.SpokeThickness = 3
        LoadingCircle1.InnerCircleRadius = 20
        LoadingCircle1.OuterCircleRadius = 25
        LoadingCircle1.RotationSpeed = 10
        LoadingCircle1.Visible = True
        LoadingCircle1.Active = True
        ' Next stays disabled until RunWorkerCompleted enables it again.
        Dim Frm As InterfaceReplenishLabelsMDI = Me.ParentForm
        Frm.BtnNext.Enabled = False
        BackgroundWorker1.RunWorkerAsync()
    End Sub

    Private Sub BackgroundWorker1_DoWork(ByVal sender As Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles BackgroundWorker1.DoWork
        ' Runs on the worker thread; results go into fields and RunWorkerCompleted shows them.
        Try
            service.InterfaceExecuteImportReplenishLabels(Uid, ctx.UserName, InsertRows, ReadRows)
            For Each x As VMT_LOADER_LOG_VO1 In service.InterfaceGetLogImportLpnTransfer(Uid, ctx.UserName)
                TextoLog = TextoLog & "Linea <" & x.ILDRG_LINE.ToString & ">: " & x.ILDRG_ERROR_MESSAGE & vbCrLf
            Next
        Catch ex As Exception
            Throw
        End Try
    End Sub

    Private Sub BackgroundWorker1_RunWorkerCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles BackgroundWorker1.RunWorkerCompleted
        LoadingCircle1.Visible = False
        LoadingCircle1.Active = False
        If e.Error IsNot Nothing Then
            ShowError(e.Error)
            ' Next is re-enabled even on failure, so the user can still leave the wizard.
            CType(ParentForm, InterfaceReplenishLabelsMDI).BtnNext.Enabled = True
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
        ' Failed rows are read minus inserted.
        LblWrong.Text = (ReadRows - InsertRows).ToString
        TxtEventLog.Text = TextoLog
        ' Moves the caret to the end so the last log line is visible.
        TxtEventLog.SelectionStart = TxtEventLog.TextLength
        TxtEventLog.ScrollToCaret()
        TxtEventLog.ReadOnly = True

        Dim Frm As InterfaceReplenishLabelsMDI = Me.ParentForm
        Frm.BtnNext.Enabled = True

        ' Example: step 2 read 10 rows but 8 were inserted, so the warning is shown after the
        ' counts are filled in.
        If RegisterCount <> InsertRows Then
            MessageBox.Show(Util.GetResxMessage("TmtProductsInterfaceInventoryStep4Error"), Util.GetResxMessage("AppError"), MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End If
    End Sub
End Class
