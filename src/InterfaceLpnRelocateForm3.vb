' Runs an Oracle SQL*Loader (SQLLDR) job on a background worker and shows the result in a log text
' box. Initialize stores the context and Uid, then StartWorker1 shows a spinner, disables the
' parent MDI's Back and Next buttons and starts the worker. DoWork calls ExecuteSqlLoader, which
' builds the loader command from app settings, runs it through ExecCommand, waits until the log
' file can be opened and reads it. RunWorkerCompleted then shows either the error text or the log,
' re-enables Back, enables Next unless an exception was caught, and shows the bad-file button when
' a .bad file exists. The fields texto, textoErrorLog, bad and failed carry the results from the
' worker thread to the UI thread.
Imports System.IO
Imports System.Text
Imports System.Threading

Public Class InterfaceLpnRelocateForm3
    Private ctx As SWSecure.SecurityContext
    Private Uid As String
    Private files As String
    Private texto As String
    ''' <summary>
    ''' When this is non-empty it is shown instead of texto. It holds either an exception message or
    ''' the resource message used when no log file appears.
    ''' </summary>
    Private textoErrorLog As String = String.Empty
    Private bad As Boolean = False
    Private failed As Boolean = False
    ''' <summary>
    ''' The form must already sit inside an InterfaceLpnRelocateMDI, because StartWorker1 casts
    ''' ParentForm to that type and uses its buttons.
    ''' </summary>
    Public Sub Initialize(ByRef _ctx As SWSecure.SecurityContext, ByVal Uid As String)
        ctx = _ctx
        Me.Uid = Uid
        StartWorker1()
        BtnViewBadFile.Enabled = File.Exists(files & ".bad")
        SetResources()
    End Sub

    Private Sub SetResources()
        Me.Text = Util.GetResxMessage("VinLpnRelocateInterfaceNameFrm")
        Me.BtnViewBadFile.Text = Util.GetResxMessage("TmtInterface3ShowBadBtn")
        Me.GrpInfoProcess.Text = Util.GetResxMessage("TmtInterface3Step3Grb")
    End Sub

    Public Sub New(ByRef _ctx As SWSecure.SecurityContext)

        ' Llamada necesaria para el diseñador.
        InitializeComponent()
        ctx = _ctx
        TxtLog.Text = String.Empty
    End Sub
    Private Sub ExecuteSqlLoader()
        failed = False
        Try
            Dim linea As String = String.Empty

            Dim path As String = Directory.GetCurrentDirectory() + "\Resources\lpn_relocate.ctl"
            ' The Uid gives each run its own base name. For example, Uid "42" gives
            ' Temp\lpn_relocate_42 with the extensions .csv, .log and .bad.
            files = Directory.GetCurrentDirectory() + "\Temp\lpn_relocate_" & Uid
            Dim lineas As Long = 0
            AppModule.InitializeAppConfiguration()
            ' The result has the form user/password@//host:port/service CONTROL=... LOG=...
            ' BAD=... DATA=.... Placeholder {1} is used three times, so the log, bad and data
            ' files share one base name.
            Dim strCmd As String = "SQLLDR " & AppConfiguration.Settings("NodeUserName").Trim() & "/" & AppConfiguration.Settings("NodePassword").Trim() & "@//" & AppConfiguration.Settings("NodeHost").Trim() & ":" & AppConfiguration.Settings("NodePort").Trim() & "/" & AppConfiguration.Settings("NodeServiceName").Trim() & String.Format(" CONTROL='{0}' LOG='{1}.log' BAD='{1}.bad' DATA='{1}.csv'", path, files)
            ' lineas is still 0 here, so ExecCommand waits for the loader without a time limit.
            ExecCommand(strCmd, lineas, Directory.GetCurrentDirectory() + "\Temp\")
            Dim SW1 As Stopwatch = System.Diagnostics.Stopwatch.StartNew()
            Thread.Sleep(0)
            SW1.Stop()
            ' If the log is missing, the code waits once for 2 seconds. If it is still absent, the
            ' resource message is shown instead of a log.
            If (Not File.Exists(files & ".log")) Then
                SW1 = System.Diagnostics.Stopwatch.StartNew()
                Thread.Sleep(2000)
                SW1.Stop()
            End If
            If (File.Exists(files & ".log")) Then
                Try
                    Dim OciConfigged As Boolean
                    OciConfigged = VerifyLog(files & ".log")
                    ' VerifyLog fails while the file cannot be opened, so this checks again every
                    ' 500 ms until an open succeeds.
                    Do While Not OciConfigged
                        SW1 = System.Diagnostics.Stopwatch.StartNew()
                        Thread.Sleep(500)
                        SW1.Stop()
                        OciConfigged = VerifyLog(files & ".log")
                    Loop

                    Dim reader As StreamReader = New StreamReader(files & ".log", System.Text.Encoding.Default)
                    texto = reader.ReadToEnd()

                    reader.Close()
                    reader.Dispose()
                    ' SQL*Loader writes the .bad file for rejected records. Its presence decides
                    ' whether RunWorkerCompleted shows the view button.
                    If File.Exists(files & ".bad") Then
                        bad = True
                    End If
                Catch ex As Exception
                    Throw
                End Try
            Else
                textoErrorLog = Util.GetResxMessage("TmtOwnersTplNotLogLbl")
            End If

        Catch ex As Exception
            ' Setting failed keeps the MDI's Next button disabled after completion.
            textoErrorLog = ex.Message
            failed = True
            MessageBox.Show(ex.Message, "Alert", MessageBoxButtons.OK, MessageBoxIcon.Information, MessageBoxDefaultButton.Button1)
        End Try
    End Sub

    ''' <summary>
    ''' Checks only whether the file can be opened for reading. It returns True on success and False
    ''' on any exception, and reads no content.
    ''' </summary>
    Private Function VerifyLog(ByVal path As String) As Boolean
        Try
            Dim reader As StreamReader = New StreamReader(path, System.Text.Encoding.Default)
            reader.Dispose()
            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function

    Private Sub ExecCommand(ByVal Command As String, ByVal QtyLines As Long, ByVal Path As String)
        Using p As New Process
            ' Declare variables.
            Dim SplitAt As Integer = Command.IndexOf(" "c)
            Dim Cmd As String = Command
            Dim Args As String = String.Empty
            If SplitAt >= 0 Then
                Cmd = Command.Substring(0, SplitAt)
                Args = Command.Substring(SplitAt + 1)
            End If
            ' Allows 70 ms per data line, so 1,000 lines give 70,000 ms. A QtyLines of 0 gives no
            ' limit, and WaitForExit then waits until the loader exits.
            Dim Timeo As Long = 10 * 7 * QtyLines

            '' Set up the process info object.
            p.StartInfo = New ProcessStartInfo(Cmd)

            '' The following commands are needed to redirect the standard output and standard error.
            '' This means that it will be redirected to the Process.StandardOutput StreamReader.

            p.StartInfo.Arguments = Args
            p.StartInfo.WindowStyle = ProcessWindowStyle.Hidden
            p.StartInfo.CreateNoWindow = True
            ' Both streams are drained asynchronously by BeginOutputReadLine and
            ' BeginErrorReadLine. No handler uses the lines.
            p.StartInfo.RedirectStandardOutput = True
            p.StartInfo.RedirectStandardError = True
            p.StartInfo.UseShellExecute = False
            ' GetFullPath gives '/' for '\' under Mono (MONO_IOMAP): no process starts in a '\' folder.
            p.StartInfo.WorkingDirectory = IO.Path.GetFullPath(Path)
            '' Start the process.

            p.Start()
            p.BeginOutputReadLine()
            p.BeginErrorReadLine()

            If Timeo > 0 Then
                p.WaitForExit(CInt(Timeo))
            Else
                p.WaitForExit()
            End If


            p.Close()
            ' This one-second pause means the log check in ExecuteSqlLoader starts at least a
            ' second after the wait above ends.
            Dim SW As Stopwatch = System.Diagnostics.Stopwatch.StartNew()
            Thread.Sleep(1000)
            SW.Stop()
        End Using

    End Sub
    Private Sub BtnViewBadFile_Click(sender As Object, e As EventArgs) Handles BtnViewBadFile.Click
        If File.Exists(files & ".bad") Then
            ' GetFullPath gives '/' for '\' under Mono (MONO_IOMAP), where '\' in arguments is an escape.
            Call System.Diagnostics.Process.Start("notepad.exe", IO.Path.GetFullPath(files + ".bad"))
        End If
    End Sub
    ''' <summary>
    ''' DoWork runs off the UI thread, and RunWorkerCompleted is raised back on the UI thread, where
    ''' the controls are updated.
    ''' </summary>
    Private WithEvents BackgroundWorker1 As New System.ComponentModel.BackgroundWorker
    Public Sub StartWorker1()
        ' If a run is already in progress, the call does nothing apart from a debug message.
        If BackgroundWorker1.IsBusy Then
            Debug.Print("Busy")
        Else
            LoadingCircle1.NumberSpoke = 90
            LoadingCircle1.SpokeThickness = 3
            LoadingCircle1.InnerCircleRadius = 20
            LoadingCircle1.OuterCircleRadius = 25
            LoadingCircle1.RotationSpeed = 10
            LoadingCircle1.Visible = True
            LoadingCircle1.Active = True
            BackgroundWorker1.RunWorkerAsync()
            Dim mdi As InterfaceLpnRelocateMDI
            mdi = DirectCast(Me.ParentForm, InterfaceLpnRelocateMDI)
            mdi.BtnBack.Enabled = False
            mdi.BtnNext.Enabled = False
        End If
    End Sub

    Private Sub BackgroundWorker1_DoWork(sender As System.Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles BackgroundWorker1.DoWork
        Try
            ExecuteSqlLoader()
        Catch
        End Try

    End Sub

    Private Sub BackgroundWorker1_RunWorkerCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles BackgroundWorker1.RunWorkerCompleted
        Try
            LoadingCircle1.Visible = False
            LoadingCircle1.Active = False
            ' IIf picks the error text when it is present, otherwise the loader log read by
            ' ExecuteSqlLoader.
            TxtLog.Text = CStr(IIf(Not String.IsNullOrEmpty(textoErrorLog), textoErrorLog, texto))
            ' Moving the caret to the end scrolls to the end of the log text.
            TxtLog.SelectionStart = TxtLog.TextLength
            TxtLog.ScrollToCaret()

            Dim mdi As InterfaceLpnRelocateMDI
            mdi = DirectCast(Me.ParentForm, InterfaceLpnRelocateMDI)
            mdi.BtnBack.Enabled = True
            ' Back is always re-enabled so the user can leave. Next depends on whether
            ' ExecuteSqlLoader caught an exception.
            mdi.BtnNext.Enabled = Not failed
            BtnViewBadFile.Visible = bad
            BtnViewBadFile.Enabled = bad
        Catch ex As Exception
            Throw
        End Try

    End Sub

End Class
