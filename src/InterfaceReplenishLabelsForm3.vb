' Loads a CSV through the SQLLDR command-line loader on a BackgroundWorker, then shows the
' loader's log in TxtLog. Initialize starts the worker, whose DoWork runs ExecuteSqlLoader;
' ExecCommand runs the command and waits, and VerifyLog polls until the log can be opened. Results
' pass back through the shared fields texto, textoErrorLog, bad and failed, which
' RunWorkerCompleted reads on the UI thread to fill the log box and set the parent MDI's buttons.
Imports System.Data.Entity
Imports System.IO
Imports System.Text
Imports SWSecure
Imports System.ComponentModel
Imports System.Threading

Public Class InterfaceReplenishLabelsForm3

    Dim ctx As SecurityContext
    Dim Uid As String
    ''' <summary>
    ''' Base path with no extension, set by ExecuteSqlLoader; the .csv, .log and .bad names are all
    ''' built from it.
    ''' </summary>
    Dim files As String
    Dim texto As String
    ''' <summary>
    ''' When not empty, this wins over texto in the log box.
    ''' </summary>
    Dim textoErrorLog As String = String.Empty
    Dim bad As Boolean = False
    ''' <summary>
    ''' Set when ExecuteSqlLoader throws; it keeps the parent's Next button disabled.
    ''' </summary>
    Dim failed As Boolean = False

    ''' <summary>
    ''' Inicializa los datos del contexto.
    ''' </summary>
    ''' <param name="_ctx">Contexto de seguridad.</param>
    Public Sub Initialize(ByRef _ctx As SecurityContext, Uid As String)
        ctx = _ctx
        Me.Uid = Uid

        ' Returns at once, because the work runs on BackgroundWorker1; Uid must already be set,
        ' since ExecuteSqlLoader builds the file names from it.
        StartWorker1()

        ' This runs before the worker has finished, so it sees whatever path files holds now;
        ' RunWorkerCompleted later resets Enabled from bad.
        BtnViewBadFile.Enabled = File.Exists(files + ".bad")
        SetResources()
    End Sub

    Private Sub SetResources()
        Me.Name = Util.GetResxMessage("VinLpnRelocateInterfaceNameFrm")
        Me.BtnViewBadFile.Text = Util.GetResxMessage("TmtInterface3ShowBadBtn")
        Me.GrpInfoProcess.Text = Util.GetResxMessage("TmtInterface3Step3Grb")
    End Sub

    Sub New(ByRef _ctx As SecurityContext)

        ' Llamada necesaria para el diseñador.
        InitializeComponent()

        ' Agregue cualquier inicialización después de la llamada a InitializeComponent().
        ctx = _ctx


        TxtLog.Text = String.Empty

    End Sub

    Private Sub ExecuteSqlLoader()
        failed = False
        Try

            Dim control As String = Directory.GetCurrentDirectory() & "\Resources\repenish_locations.ctl"
            ' With Uid "42", the loader reads Temp\repenish_locations_42.csv and writes the
            ' matching .log and .bad files beside it.
            files = Directory.GetCurrentDirectory() & "\Temp\repenish_locations_" & Uid
            Dim QtyLines As Long = 0

            AppModule.InitializeAppConfiguration()
            ' The {1} placeholder is reused, so the LOG, BAD and DATA files share one base path;
            ' each setting is trimmed before it is joined into the connection string.
            Dim commandToExecute As String = "SQLLDR " & AppConfiguration.Settings("NodeUserName").Trim() & "/" & AppConfiguration.Settings("NodePassword").Trim() & "@//" & AppConfiguration.Settings("NodeHost").Trim() & ":" & AppConfiguration.Settings("NodePort").Trim() & "/" & AppConfiguration.Settings("NodeServiceName").Trim() & String.Format(" CONTROL='{0}' LOG='{1}.log' BAD='{1}.bad' DATA='{1}.csv'", control, files)

            ' QtyLines is still 0 here, so ExecCommand waits for the process with no timeout.
            ExecCommand(commandToExecute, QtyLines, Directory.GetCurrentDirectory() & "\Temp\")

            Dim W As Stopwatch = Stopwatch.StartNew
            Thread.Sleep(0)
            W.Stop()

            ' If no log has appeared yet, the code waits once more for two seconds before giving
            ' up and using the resource message.
            If Not File.Exists(files & ".log") Then
                W = Stopwatch.StartNew
                Thread.Sleep(2000)
                W.Stop()
            End If

            If File.Exists(files & ".log") Then
                Try
                    Dim statusFile As Boolean

                    statusFile = VerifyLog(files & ".log")

                    ' Polls every 500 ms until the log can be opened, with no upper bound on the
                    ' number of tries.
                    While Not statusFile
                        W = Stopwatch.StartNew
                        Thread.Sleep(500)
                        W.Stop()

                        statusFile = VerifyLog(files & ".log")
                    End While

                    ' Encoding.Default reads the log in the system's default code page.
                    Dim sr As New System.IO.StreamReader(files & ".log", System.Text.Encoding.Default)
                    texto = sr.ReadToEnd
                    sr.Close()
                    sr.Dispose()

                    ' A .bad file holds rows that the loader rejected; its presence makes the view
                    ' button show.
                    If File.Exists(files + ".bad") Then
                        bad = True
                    End If

                Catch ex As Exception
                    Throw
                End Try
            Else
                textoErrorLog = Util.GetResxMessage("TmtOwnersTplNotLogLbl")
            End If


        Catch ex As Exception
            ' This message then replaces the log text in the box.
            textoErrorLog = ex.Message
            failed = True
            MessageBox.Show(ex.Message, "Alert", MessageBoxButtons.OK, MessageBoxIcon.Information, MessageBoxDefaultButton.Button1)
        End Try
    End Sub

    ''' <summary>
    ''' Returns True only if the file opens for reading; any exception, such as the file still being
    ''' locked by its writer, gives False.
    ''' </summary>
    Private Function VerifyLog(path As String) As Boolean
        Try
            Using sr As New System.IO.StreamReader(path, System.Text.Encoding.Default)
            End Using
            Return True
        Catch ex As Exception
            Return False
        End Try

    End Function

    Private Sub ExecCommand(ByVal Command As String, ByVal QtyLines As Long, ByVal Path As String)

        Using _Process As New Process

            Dim _Cmd As String = "CMD.EXE"
            Dim _Timeout As Long
            ' With 1000 lines this gives 70000 ms; with 0 lines the else branch waits for exit
            ' with no limit.
            _Timeout = 70 * QtyLines
            _Process.StartInfo = New ProcessStartInfo(_Cmd)
            _Process.StartInfo.Arguments = ("/c " & Command)
            _Process.StartInfo.WindowStyle = ProcessWindowStyle.Hidden
            _Process.StartInfo.CreateNoWindow = True
            _Process.StartInfo.RedirectStandardOutput = True
            _Process.StartInfo.RedirectStandardError = True
            _Process.StartInfo.UseShellExecute = False
            ' GetFullPath gives '/' for '\' under Mono (MONO_IOMAP): no process starts in a '\' folder.
            _Process.StartInfo.WorkingDirectory = IO.Path.GetFullPath(Path)

            _Process.Start()
            ' Both streams are read asynchronously with no handlers attached, so the output is
            ' thrown away but the pipes keep draining.
            _Process.BeginOutputReadLine()
            _Process.BeginErrorReadLine()
            If _Timeout > 0 Then
                _Process.WaitForExit(CInt(_Timeout))
            Else
                _Process.WaitForExit()
            End If
            _Process.Close()

            ' Pauses one second after the process ends, before the caller looks for the log.
            Dim W As Stopwatch = Stopwatch.StartNew
            Thread.Sleep(1000)
            W.Stop()
        End Using
    End Sub

    Private Sub BtnViewBadFile_Click(sender As Object, e As EventArgs) Handles BtnViewBadFile.Click
        If File.Exists(files & ".bad") Then
            ' GetFullPath gives '/' for '\' under Mono (MONO_IOMAP), where '\' in arguments is an escape.
            System.Diagnostics.Process.Start("notepad.exe", IO.Path.GetFullPath(files & ".bad"))
        End If
    End Sub

    Private WithEvents BackgroundWorker1 As New BackgroundWorker

    Public Sub StartWorker1()
        ' The IsBusy check stops a second run from starting while one is already active.
        If BackgroundWorker1.IsBusy Then
            Return
        End If

        Me.LoadingCircle1.NumberSpoke = 90
        Me.LoadingCircle1.SpokeThickness = 3
        Me.LoadingCircle1.InnerCircleRadius = 20
        Me.LoadingCircle1.OuterCircleRadius = 25
        Me.LoadingCircle1.RotationSpeed = 10
        Me.LoadingCircle1.Visible = True
        Me.LoadingCircle1.Active = True

        BackgroundWorker1.RunWorkerAsync()
        ' This cast needs the form to be hosted in an InterfaceReplenishLabelsMDI; Back and Next
        ' stay disabled until RunWorkerCompleted.
        Dim MdI As InterfaceReplenishLabelsMDI = Me.ParentForm
        MdI.BtnBack.Enabled = False
        MdI.BtnNext.Enabled = False


        '' Lo usamos para acceso pseudoconcurrente
        '' ejemplo: toques de botones, intentos cerrar consecutivamente
        '' Porque no podemos verificar si la ejecucion fue satisfactoria
    End Sub
    ' Este metodo ejecutara nuestro codigo
    ' Aca va nuestro codigo. 
    ' No olvidar no manipular objetos de UI desde aqui, se necesit Invoke
    Private Sub BackgroundWorker1_DoWork(ByVal sender As Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles BackgroundWorker1.DoWork

        Try
            ' ExecuteSqlLoader catches its own errors, and this empty Catch drops anything else.
            ExecuteSqlLoader()

        Catch

        End Try
    End Sub

    ' En este metodo completamos la funcion que se que llama en el llamador
    ' Este metodo cuando es ejecutado nos da acceso para manipular objetos de UI
    Private Sub BackgroundWorker1_RunWorkerCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles BackgroundWorker1.RunWorkerCompleted
        Try

            Me.LoadingCircle1.Visible = False
            Me.LoadingCircle1.Active = False

            TxtLog.Text = IIf(Not String.IsNullOrEmpty(textoErrorLog), textoErrorLog, texto)

            ' Moving the caret to the end shows the tail of the log.
            TxtLog.SelectionStart = TxtLog.TextLength
            TxtLog.ScrollToCaret()
            Dim MdI As InterfaceReplenishLabelsMDI = Me.ParentForm
            MdI.BtnBack.Enabled = True
            ' Next is enabled only when no exception was recorded, even if rows were rejected into
            ' the .bad file.
            MdI.BtnNext.Enabled = Not failed
            BtnViewBadFile.Visible = bad
            BtnViewBadFile.Enabled = bad

        Catch ex As Exception
            Throw
        End Try
    End Sub


End Class
