' Runs a Lpn transfer import in the background and then shows the resulting counts and log in this
' form. The caller must construct the form, then call Initialize, because Initialize starts the
' worker and uses the service created in New. DoWork fills InsertRows, ReadRows and TextoLog, and
' RunWorkerCompleted reads them back on the UI thread. The parent form must be an
' InterfaceLpnTransferMDI, whose Next button stays disabled while the import runs.
Imports System.ComponentModel
Imports CCLControls.CCLUtilidades
Imports SWSecure

Public Class InterfaceLpnTransferForm4

    Dim ctx As SWSecure.SecurityContext
    Dim service As IServiceMain
    Dim Uid As String
    ''' <summary>
    ''' Passed to the import call; the completion handler shows them as the correct and processed
    ''' counts.
    ''' </summary>
    Dim InsertRows As Integer
    Dim ReadRows As Integer
    ''' <summary>
    ''' Gets one line per log entry in DoWork and is copied into TxtEventLog on completion; this
    ''' form never clears it.
    ''' </summary>
    Dim TextoLog As String
    Dim RegisterCount As Integer


    'Carga de globles de las etiquetas
    Public Sub Initialize(ByRef _ctx As SWSecure.SecurityContext, ByVal Uid As String, ByVal CountRegister As String)
        ctx = _ctx
        Me.Uid = Uid
        LblSelected.Text = CountRegister
        ' Convert.ToInt32 throws if the text is not numeric; the value is later compared with
        ' InsertRows.
        RegisterCount = Convert.ToInt32(CountRegister)
        Call SetResources()
        ' Initialize starts the import at once, so ctx and Uid must already be set here.
        Call StartWorker1()
    End Sub

    Private Sub SetResources()

        Me.Text = Util.GetResxMessage("VinLpnTransferInterfaceNameFrm")
        GpvEventLog.Text = Util.GetResxMessage("VinLpnTransferInterface4EventLogGpb")
        LblProccessedRegister.Text = Util.GetResxMessage("VinLpnTransferInterface4ProccessedRegisterLbl")
        LblRightRegister.Text = Util.GetResxMessage("VinLpnTransferInterface4RightRegisterLbl")
        LblSelectedRegister.Text = Util.GetResxMessage("VinLpnTransferInterface4SelectedRegisterLbl")
        LblWrongRegister.Text = Util.GetResxMessage("VinLpnTransferInterface4WrongRegisterLbl")

    End Sub

    Public Sub New(ByRef _ctx As SecurityContext)
        InitializeComponent()
        ctx = _ctx
        service = New ServiceMain
        TxtEventLog.Text = String.Empty
    End Sub


    Private WithEvents BackgroundWorker1 As New BackgroundWorker

    Public Sub StartWorker1()

        ' A call while the worker is still running does nothing.
        If BackgroundWorker1.IsBusy <> True Then

            ' Habilita el Loading
            LoadingCircle1.NumberSpoke = 90
            LoadingCircle1.SpokeThickness = 3
            LoadingCircle1.InnerCircleRadius = 20
            LoadingCircle1.OuterCircleRadius = 25
            LoadingCircle1.RotationSpeed = 10
            LoadingCircle1.Visible = True
            LoadingCircle1.Active = True

            Dim Frm As InterfaceLpnTransferMDI

            ' The implicit cast fails unless the parent is an InterfaceLpnTransferMDI; Next is
            ' disabled so the user cannot advance during the import.
            Frm = Me.ParentForm
            Frm.BtnNext.Enabled = False

            ' Start the asynchronous operation.
            BackgroundWorker1.RunWorkerAsync()

        Else

        End If
    End Sub
    Private Sub BackgroundWorker1_DoWork(ByVal sender As Object,
       ByVal e As System.ComponentModel.DoWorkEventArgs) _
       Handles BackgroundWorker1.DoWork

        Try
            ' This runs on the worker thread, so results go into fields instead of controls.
            service.InterfaceExecuteImportLpnTransfer(Uid, ctx.UserName, InsertRows, ReadRows)

            For Each x As VMT_LOADER_LOG_VO1 In service.InterfaceGetLogImportLpnTransfer(Uid, ctx.UserName)
                TextoLog = TextoLog & "Linea <" & x.ILDRG_LINE.ToString & ">: " & x.ILDRG_ERROR_MESSAGE & vbCrLf
            Next
        Catch ex As Exception
            Throw
        End Try

    End Sub
    Private Sub BackgroundWorker1_RunWorkerCompleted(ByVal sender As Object,
    ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) _
    Handles BackgroundWorker1.RunWorkerCompleted
        Try
            'Deshabilita el Loading
            LoadingCircle1.Visible = False
            LoadingCircle1.Active = False
            ' If the import failed, the error is shown, Next is re-enabled, and the counts are not
            ' displayed.
            If e.Error IsNot Nothing Then
                ShowError(e.Error)
                CType(ParentForm, InterfaceLpnTransferMDI).BtnNext.Enabled = True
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
            ' The wrong count is read minus inserted, so 10 read and 8 inserted gives 2.
            LblWrong.Text = (ReadRows - InsertRows).ToString
            TxtEventLog.Text = TextoLog

            ' Moves the caret to the end so the last log lines are visible.
            TxtEventLog.SelectionStart = TxtEventLog.TextLength
            TxtEventLog.ScrollToCaret()

            TxtEventLog.ReadOnly = True
            Dim Frm As InterfaceLpnTransferMDI

            Frm = Me.ParentForm
            Frm.BtnNext.Enabled = True

            'Registros correctos diferente a los seleccionados
            If RegisterCount <> InsertRows Then
                MessageBox.Show(Util.GetResxMessage("TmtProductsInterfaceInventoryStep4Error"), Util.GetResxMessage("AppError"), MessageBoxButtons.OK, MessageBoxIcon.Warning)
            End If

        Catch ex As Exception
            Throw

        End Try
    End Sub
End Class
