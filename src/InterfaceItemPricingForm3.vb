' Runs an Oracle SQL*Loader command in the background to load a per-user item pricing CSV, then
' shows the resulting log and offers the rejected-rows file. Initialize stores the context and
' user id and starts the worker. The worker calls ExecuteSqlLoader, which builds the command, runs
' it through ExecCommand, waits until VerifyLog can open the log, and stores the results in shared
' fields. The completion handler reads those fields (texto, textoErrorLog, bad, failed) on the UI
' thread to fill the log box and set the parent wizard's Back and Next buttons.
Imports System.ComponentModel
Imports System.IO

Public Class InterfaceItemPricingForm3
    Private ctx As SWSecure.SecurityContext
    Private Uid As String
    ''' <summary>
    ''' Path stem shared by the .csv, .log and .bad files. It is assigned only inside
    ''' ExecuteSqlLoader.
    ''' </summary>
    Private files As String
    Private texto As String
    Private textoErrorLog As String = String.Empty
    Private bad As Boolean = False
    Private failed As Boolean = False
    Public Sub Initialize(ByRef _ctx As SWSecure.SecurityContext, Uid As String)
        ctx = _ctx
        Me.Uid = Uid
        StartWorker1()
        ' This runs right after the worker is started, so files may not hold the path yet. The
        ' completion handler sets this button again from bad.
        BtnViewBadFile.Enabled = File.Exists(files + ".bad")
        SetResources()
    End Sub

    Private Sub SetResources()
        Me.Name = Util.GetResxMessage("VinLpnRelocateInterfaceNameFrm")
        BtnViewBadFile.Text = Util.GetResxMessage("TmtInterface3ShowBadBtn")
        GrpInfoProcess.Text = Util.GetResxMessage("TmtInterface3Step3Grb")
    End Sub

    Public Sub New(ByRef _ctx As SWSecure.SecurityContext)
        ' This call is required by the designer.
        InitializeComponent()
        ' Add any initialization after the InitializeComponent() call.
        ctx = _ctx
        TxtLog.Text = String.Empty

    End Sub

    Private Sub ExecuteSqlLoader()
        ' Reset on each run. Only the outer Catch sets it, and that keeps Next disabled.
        failed = False
        Try
            Dim Lines As Long
            Dim CommandSQL As String
            Dim strCurrentDir As String
            Dim Runsts = String.Empty
            strCurrentDir = Directory.GetCurrentDirectory() + "\Resources\item_pricinglines.ctl"
            ' Example: Uid "U1" gives the stem Temp\item_pricinglines_U1, and the command below
            ' adds .csv, .log and .bad to it.
            files = Directory.GetCurrentDirectory() + "\Temp\item_pricinglines_" + Uid
            Lines = 0

            AppModule.InitializeAppConfiguration()

            CommandSQL = "SQLLDR " + AppConfiguration.Settings.Item("NodeUserName").Trim() + "/" + AppConfiguration.Settings.Item("NodePassword").Trim() + "@//" + AppConfiguration.Settings.Item("NodeHost").Trim() + ":" + AppConfiguration.Settings.Item("NodePort").Trim() + "/" + AppConfiguration.Settings.Item("NodeServiceName").Trim() + String.Format(" CONTROL='{0}' LOG='{1}.log' BAD='{1}.bad' DATA='{1}.csv'", strCurrentDir, files)
            ' Lines is still 0 here, so ExecCommand waits for the loader with no time limit.
            ExecCommand(CommandSQL, Lines, Directory.GetCurrentDirectory() + "\Temp\")

            Dim watch = Stopwatch.StartNew()
            System.Threading.Thread.Sleep(0)
            watch.[Stop]()
            ' If the log is not there yet, wait two seconds once before the check below.
            If Not File.Exists(files + ".log") Then
                watch = Stopwatch.StartNew()
                System.Threading.Thread.Sleep(2000)
                watch.[Stop]()
            End If

            If File.Exists(files + ".log") Then
                Dim Verificado As Boolean
                Try
                    Verificado = VerifyLog(files + ".log")
                    ' VerifyLog fails while the log cannot be opened, so this polls every 500 ms
                    ' until it can. The loop has no upper bound.
                    While Verificado = False
                        watch = Stopwatch.StartNew()
                        System.Threading.Thread.Sleep(500)
                        watch.[Stop]()
                        Verificado = VerifyLog(files + ".log")
                    End While
                    Dim objReader As StreamReader
                    objReader = New StreamReader(files + ".log", System.Text.Encoding.Default)
                    texto = objReader.ReadToEnd()
                    objReader.Close()
                    objReader.Dispose()

                    If File.Exists(files + ".bad") Then
                        bad = True
                    End If
                Catch ex As Exception
                    ' The rethrow is caught by the outer Catch, which records the message and sets
                    ' failed.
                    Throw
                End Try
            Else

                ' A missing log sets only the message. failed stays False, so Next remains
                ' enabled.
                textoErrorLog = Util.GetResxMessage("TmtOwnersTplNotLogLbl")

            End If
        Catch ex As Exception
            textoErrorLog = ex.Message
            failed = True
            MessageBox.Show(ex.Message(), "Alert", MessageBoxButtons.OK, MessageBoxIcon.Information, MessageBoxDefaultButton.Button1)
        End Try
    End Sub

    ''' <summary>
    ''' Returns True when the file can be opened for reading and False when opening throws, for
    ''' example while another process holds it.
    ''' </summary>
    Private Function VerifyLog(logPath As String) As Boolean
        Try
            Dim objReader As StreamReader
            objReader = New StreamReader(logPath, System.Text.Encoding.Default)
            objReader.Dispose()
            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function


    Private Sub ExecCommand(Command As String, QtyLines As Long, Path As String)
        Using proc As New Process()
            Dim fileName As String
            Dim QtyTime As Long
            fileName = "CMD.EXE"
            ' Allows 70 ms per expected line. With 0 lines the value is 0, and the wait below is
            ' unbounded.
            QtyTime = (70 * QtyLines)
            proc.StartInfo = New ProcessStartInfo(fileName)
            proc.StartInfo.Arguments = "/c " + Command
            proc.StartInfo.WindowStyle = ProcessWindowStyle.Hidden
            proc.StartInfo.CreateNoWindow = True
            proc.StartInfo.RedirectStandardOutput = True
            proc.StartInfo.RedirectStandardError = True
            proc.StartInfo.UseShellExecute = False
            ' GetFullPath gives '/' for '\' under Mono (MONO_IOMAP): no process starts in a '\' folder.
            proc.StartInfo.WorkingDirectory = IO.Path.GetFullPath(Path)
            proc.Start()
            ' Both redirected streams are read asynchronously so the child's pipes keep draining
            ' while it runs.
            proc.BeginOutputReadLine()
            proc.BeginErrorReadLine()
            If QtyTime > 0 Then
                proc.WaitForExit(QtyTime)
            Else
                proc.WaitForExit()
            End If
            proc.Close()
            Dim watch = Stopwatch.StartNew()
            ' One-second pause after the process ends, before the caller looks for the log.
            System.Threading.Thread.Sleep(1000)
            watch.[Stop]()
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
        ' Prevents a second load from starting while one is running.
        If BackgroundWorker1.IsBusy() = True Then Return

        LoadingCircle1.NumberSpoke = 90
        LoadingCircle1.SpokeThickness = 3
        LoadingCircle1.InnerCircleRadius = 20
        LoadingCircle1.OuterCircleRadius = 25
        LoadingCircle1.RotationSpeed = 10
        LoadingCircle1.Visible = True
        LoadingCircle1.Active = True
        BackgroundWorker1.RunWorkerAsync()

        ' Requires the form to be hosted in InterfaceItemPricingMDI. Back and Next stay disabled
        ' until the completion handler runs.
        Dim _frmMain As InterfaceItemPricingMDI
        _frmMain = Me.ParentForm
        _frmMain.BtnBack.Enabled = False
        _frmMain.BtnNext.Enabled = False
    End Sub

    Private Sub BackgroundWorker1_DoWork(sender As System.Object, e As System.ComponentModel.DoWorkEventArgs) Handles BackgroundWorker1.DoWork
        Try
            ' ExecuteSqlLoader catches its own errors, so this empty Catch only guards the worker.
            ExecuteSqlLoader()
        Catch
        End Try
    End Sub

    Private Sub BackgroundWorker1_RunWorkerCompleted(sender As System.Object, e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles BackgroundWorker1.RunWorkerCompleted
        Try
            LoadingCircle1.Visible = False
            LoadingCircle1.Active = False
            ' An error message takes precedence over the log text.
            TxtLog.Text = IIf(Not String.IsNullOrEmpty(textoErrorLog), textoErrorLog, texto)
            TxtLog.SelectionStart = TxtLog.TextLength
            TxtLog.ScrollToCaret()
            Dim _frmMain As InterfaceItemPricingMDI
            _frmMain = Me.ParentForm

            _frmMain.BtnBack.Enabled = True
            ' Back is always re-enabled. Next is re-enabled only when the run did not fail.
            _frmMain.BtnNext.Enabled = Not failed

            BtnViewBadFile.Visible = bad
            BtnViewBadFile.Enabled = bad
        Catch ex As Exception
            Throw
        End Try
    End Sub

End Class
