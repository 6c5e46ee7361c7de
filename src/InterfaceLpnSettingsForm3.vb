' Runs SQL*Loader in the background to load a per-user CSV of LPN settings and shows the loader
' log on this wizard step. Initialize stores the context and user id, then StartWorker1 starts a
' BackgroundWorker whose DoWork calls ExecuteSqlLoader. ExecuteSqlLoader builds the loader
' arguments, runs the process through ExecCommand and polls VerifyLog until the log can be opened.
' The worker fills the shared fields texto, textoErrorLog, bad and failed. RunWorkerCompleted then
' reads them on the UI thread to fill TxtLog and to set the parent MDI's Back, Next and bad-file
' buttons.
Imports System.ComponentModel
Imports System.IO
Imports System.Text

Imports Oracle.DataAccess.Client
Imports Oracle.DataAccess.Types
Imports SWSecure
Imports Microsoft.Reporting.WinForms

Public Class InterfaceLpnSettingsForm3


    Dim ctx As SWSecure.SecurityContext
    Private Uid As String
    ''' <summary>
    ''' Base path of the loader files without an extension, of the form
    ''' &lt;cwd&gt;\Temp\lpn_settings_&lt;Uid&gt;; ExecuteSqlLoader sets it and it is reused for the
    ''' .log, .bad and .csv names.
    ''' </summary>
    Private files As String
    Private texto As String
    ''' <summary>
    ''' Error text shown instead of the loader log when it is not empty; it starts empty, so a
    ''' successful run shows texto.
    ''' </summary>
    Private textoErrorLog As String = String.Empty
    ''' <summary>
    ''' Set when the loader leaves a .bad file of rejected rows; it decides whether BtnViewBadFile
    ''' is shown.
    ''' </summary>
    Private bad As Boolean = False
    ''' <summary>
    ''' Set when ExecuteSqlLoader throws; it keeps the parent's Next button disabled.
    ''' </summary>
    Private failed As Boolean = False

    ''' <summary>
    ''' Uid is assigned before StartWorker1 because the worker builds the file names from it. The
    ''' form must already be hosted in InterfaceLpnSettingsMDI, since StartWorker1 casts ParentForm
    ''' to that type.
    ''' </summary>
    Public Sub Initialize(ByRef _ctx As SecurityContext, ByVal Uid As String)
        ctx = _ctx
        Me.Uid = Uid
        StartWorker1()
        BtnViewBadFile.Enabled = System.IO.File.Exists(files & ".bad")

        SetResources()
    End Sub

    Private Sub SetResources()
        Me.Name = Util.GetResxMessage("VinLpnRelocateInterfaceNameFrm")
        BtnViewBadFile.Text = Util.GetResxMessage("TmtInterface3ShowBadBtn")

        GrpInfoProcess.Text = Util.GetResxMessage("TmtInterface3Step3Grb")


    End Sub
    Public Sub New(ByRef _ctx As SWSecure.SecurityContext)
        MyBase.New()
        InitializeComponent()
        ctx = _ctx

        TxtLog.Text = String.Empty
    End Sub

    Private Sub ExecuteSqlLoader()
        failed = False
        Try
            Dim control_file_path As String = String.Empty

            control_file_path = Directory.GetCurrentDirectory() & "\Resources\lpn_settings.ctl"
            files = Directory.GetCurrentDirectory() & "\Temp\lpn_settings_" & Uid
            Dim iTime As Long = 0

            InitializeAppConfiguration()
            ' Produces user/password@//host:port/service from the Node* settings. With Uid 42 the
            ' arguments end in LOG='<cwd>\Temp\lpn_settings_42.log' BAD='...42.bad'
            ' DATA='...42.csv', so that user's CSV must already be in Temp.
            Dim SqlLoader = _
              AppConfiguration.Settings("NodeUserName").Trim() & "/" & AppConfiguration.Settings("NodePassword").Trim() & "@//" & _
              AppConfiguration.Settings("NodeHost").Trim() & ":" & AppConfiguration.Settings("NodePort").Trim & _
                                            "/" & AppConfiguration.Settings("NodeServiceName").Trim() & String.Format(" CONTROL='{0}' LOG='{1}.log' BAD='{1}.bad' DATA='{1}.csv'", control_file_path, files)

            ExecCommand(SqlLoader, iTime, Directory.GetCurrentDirectory() & "\Temp\")

            Dim w1 As Stopwatch = Stopwatch.StartNew()
            Threading.Thread.Sleep(1000 * 0)
            w1.Stop()

            ' If the log is not there yet, waits two seconds once and then checks again. With
            ' still no log, the step shows the TmtOwnersTplNotLogLbl message instead.
            If Not File.Exists(files & ".log") Then
                w1 = Stopwatch.StartNew()
                Threading.Thread.Sleep(1000 * 2)
                w1.Stop()
            End If

            If File.Exists(files & ".log") Then

                Try
                    Dim logCorrecto As Boolean = VerifyLog(files & ".log")

                    ' Polls every 500 ms until VerifyLog can open the log, so the log is read only
                    ' once the loader has released it.
                    While Not logCorrecto
                        w1 = Stopwatch.StartNew()
                        Threading.Thread.Sleep(500)
                        w1.Stop()
                        logCorrecto = VerifyLog(files & ".log")
                    End While

                    Dim sr As New System.IO.StreamReader(files & ".log", System.Text.Encoding.Default)

                    texto = sr.ReadToEnd()
                    sr.Close()
                    sr.Dispose()

                    ' A .bad file means some rows were rejected, but the run still does not count
                    ' as failed.
                    If File.Exists(files & ".bad") Then bad = True
                Catch ex As Exception
                    Throw

                End Try
            Else
                textoErrorLog = Util.GetResxMessage("TmtOwnersTplNotLogLbl")

            End If

        Catch ex As Exception
            ' Every error, including a rethrown read error, ends here. The message replaces the
            ' log text, and failed keeps Next disabled.
            textoErrorLog = ex.Message
            failed = True
            MessageBox.Show(ex.Message, "Alert", MessageBoxButtons.OK, MessageBoxIcon.Information, MessageBoxDefaultButton.Button1)
        End Try
    End Sub

    ''' <summary>
    ''' Opens and closes the file only to test that it can be read. Any exception, such as a sharing
    ''' lock or a missing file, gives False.
    ''' </summary>
    Private Function VerifyLog(path As String) As Boolean
        Try
            Dim sr As New System.IO.StreamReader(path, System.Text.Encoding.Default)
            sr.Dispose()

            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function

    Private Sub ExecCommand(ByVal Command As String, ByVal QtyLines As Long, ByVal Path As String)

        Using myProcess As New Process
            Dim cmd As String = "SQLLDR"
            ' Waits 70 ms per line, so 100 lines give 7000 ms. ExecuteSqlLoader passes 0, so
            ' WaitForExit waits until the loader has exited.
            Dim WaitTime As Long = 70 * QtyLines
            myProcess.StartInfo = New ProcessStartInfo(cmd)
            myProcess.StartInfo.Arguments = Command
            myProcess.StartInfo.WindowStyle = ProcessWindowStyle.Hidden
            myProcess.StartInfo.CreateNoWindow = True
            myProcess.StartInfo.RedirectStandardOutput = True
            myProcess.StartInfo.RedirectStandardError = True
            myProcess.StartInfo.UseShellExecute = False
            ' GetFullPath gives '/' for '\' under Mono (MONO_IOMAP): no process starts in a '\' folder.
            myProcess.StartInfo.WorkingDirectory = IO.Path.GetFullPath(Path)
            myProcess.Start()

            ' Starts asynchronous reads of both redirected streams so the loader cannot stall on a
            ' full output pipe; the text read is not kept.
            myProcess.BeginOutputReadLine()
            myProcess.BeginErrorReadLine()
            If WaitTime > 0 Then
                myProcess.WaitForExit(WaitTime)
            Else
                myProcess.WaitForExit()
            End If
            myProcess.Close()
            ' After the loader exits, waits one more second before returning.
            Dim w As Stopwatch = Stopwatch.StartNew()
            Threading.Thread.Sleep(1000)
            w.Stop()
        End Using
    End Sub


    Private Sub BtnViewBadFile_Click(sender As Object, e As EventArgs) Handles BtnViewBadFile.Click
        If File.Exists(files & ".bad") Then
            ' GetFullPath gives '/' for '\' under Mono (MONO_IOMAP), where '\' in arguments is an escape.
            Process.Start("notepad.exe", IO.Path.GetFullPath(files & ".bad"))
        End If
    End Sub

    Private WithEvents BackgroundWorker1 As New System.ComponentModel.BackgroundWorker
    Public Sub StartWorker1()
        Dim ParentForm As InterfaceLpnSettingsMDI

        ' Only run the process if it is not already running.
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

        ' DoWork runs ExecuteSqlLoader on a pool thread. The parent's Back and Next buttons stay
        ' disabled until RunWorkerCompleted enables them again.
        BackgroundWorker1.RunWorkerAsync()

        ParentForm = CType(Me.ParentForm, InterfaceLpnSettingsMDI)
        ParentForm.BtnBack.Enabled = False
        ParentForm.BtnNext.Enabled = False

    End Sub

    Private Sub BackgroundWorker1_DoWork(sender As Object,
                                    e As System.ComponentModel.DoWorkEventArgs) _
                                                Handles BackgroundWorker1.DoWork

        ' ExecuteSqlLoader handles its own errors; anything left over is dropped, so the worker
        ' still completes and RunWorkerCompleted runs.
        Try
            ExecuteSqlLoader()


        Catch
        End Try
    End Sub

    Private Sub BackgroundWorker1_RunWorkerCompleted(ByVal sender As Object,
                                                 ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) _
                                            Handles BackgroundWorker1.RunWorkerCompleted
        Dim ParentForm As InterfaceLpnSettingsMDI

        Try
            LoadingCircle1.Visible = False
            LoadingCircle1.Active = False

            ' Runs on the UI thread. The error text wins over the loader log, and the caret moves
            ' to the end so the log's last lines are visible.
            TxtLog.Text = IIf(String.IsNullOrEmpty(textoErrorLog), texto, textoErrorLog)
            TxtLog.SelectionStart = TxtLog.TextLength
            TxtLog.ScrollToCaret()

            ParentForm = CType(Me.ParentForm, InterfaceLpnSettingsMDI)
            ParentForm.BtnBack.Enabled = True
            ' Back is always enabled again, but Next only when the load did not fail.
            ParentForm.BtnNext.Enabled = Not failed
            BtnViewBadFile.Visible = bad
            BtnViewBadFile.Enabled = bad
        Catch ex As Exception
            Throw
        End Try

    End Sub

End Class
