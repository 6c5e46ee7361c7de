' Loads a CSV into an Oracle database by running the SQLLDR command-line loader on a background
' worker, then shows the loader's log in the form. Initialize stores the context and user id and
' starts the worker. The worker calls ExecuteSqlLoader, which builds the loader command, runs it
' through ExecCommand, waits until the log file can be opened and reads it. The results travel to
' the UI thread in the texto, textoErrorLog, bad and failed fields. RunWorkerCompleted reads those
' fields to fill the log box, re-enable the parent wizard's Back and Next buttons and show the
' bad-file button.
Imports System.ComponentModel
Imports System.Threading
Imports System.IO
Imports System.Text
Imports Oracle.DataAccess
Imports SWSecure
Imports Oracle.DataAccess.Client
Public Class InterfaceLpnTransferForm3
    Private ctx As SWSecure.SecurityContext
    Private Uid As String
    ''' <summary>
    ''' Base path shared by the loader's data, log and bad files, without an extension; it is set on
    ''' the worker thread by ExecuteSqlLoader.
    ''' </summary>
    Private Files As String
    Private texto As String
    ''' <summary>
    ''' When not empty, this text is shown instead of texto in the log box.
    ''' </summary>
    Private textoErrorLog As String = String.Empty
    ''' <summary>
    ''' Set to True once a .bad file is found after the load, and never reset to False.
    ''' </summary>
    Private bad As Boolean = False
    ''' <summary>
    ''' True only when ExecuteSqlLoader caught an exception; it keeps the parent's Next button
    ''' disabled.
    ''' </summary>
    Private failed As Boolean = False


    ''' <summary>
    ''' The form must already be hosted in an InterfaceLpnTransferMDI before this call, because
    ''' StartWorker1 casts ParentForm to that type and uses its buttons.
    ''' </summary>
    Public Sub Initialize(ByRef _ctx As SWSecure.SecurityContext, ByVal Uid As String)
        Me.ctx = _ctx
        Me.Uid = Uid
        StartWorker1()
        BtnViewBadFile.Enabled = File.Exists(Files & ".bad")
        SetResources()
    End Sub

    Private Sub SetResources()
        Me.Text = GetResxMessage("VinLpnTransferInterfaceNameFrm")
        BtnViewBadFile.Text = GetResxMessage("TmtInterface3ShowBadBtn")
        GrpInfoProcess.Text = GetResxMessage("TmtInterface3Step3Grb")
    End Sub

    Public Sub New(ByRef _ctx As SWSecure.SecurityContext)
        InitializeComponent()
        ctx = _ctx
        TxtLog.Text = String.Empty
    End Sub

    ''' <summary>
    ''' The data, log and bad files share one base name. For Uid "42", the loader reads
    ''' Temp\lpn_transfer_42.csv and writes Temp\lpn_transfer_42.log and Temp\lpn_transfer_42.bad
    ''' under the current directory.
    ''' </summary>
    Private Sub ExecuteSqlLoader()
        failed = False
        Try
            Dim sqlldrCmd As String = String.Empty
            Dim controlFile As String = IO.Directory.GetCurrentDirectory & "\Resources\lpn_transfer.ctl"
            Files = IO.Directory.GetCurrentDirectory & "\Temp\lpn_transfer_" & Uid

            Dim qtyLines As Long = 0

            '***************************************************************************************************************
            AppModule.InitializeAppConfiguration() 'update
            '***************************************************************************************************************
            Dim command As String = "SQLLDR " & AppConfiguration.Settings("NodeUserName").Trim() &
                                      "/" & AppConfiguration.Settings("NodePassword").Trim() &
                                      "@//" & AppConfiguration.Settings("NodeHost").Trim() &
                                      ":" & AppConfiguration.Settings("NodePort").Trim() &
                                      "/" & AppConfiguration.Settings("NodeServiceName").Trim() &
                                      String.Format(" CONTROL='{0}' LOG='{1}.log' BAD='{1}.bad' DATA='{1}.csv'", controlFile, Files)
            ' qtyLines is always 0 here, so the wait below has no limit and lasts until the
            ' loader exits.
            ExecCommand(command, qtyLines, IO.Directory.GetCurrentDirectory & "\Temp\")

            Dim sw As System.Diagnostics.Stopwatch
            sw = System.Diagnostics.Stopwatch.StartNew
            Thread.Sleep(0)
            sw.Stop()

            ' If the log is not there yet, the code waits once for 2 seconds before checking
            ' again.
            If Not File.Exists(Files & ".log") Then
                sw = System.Diagnostics.Stopwatch.StartNew
                Thread.Sleep(2000)
                sw.Stop()
            End If

            If File.Exists(Files & ".log") Then
                Try
                    ' Polls every 500 ms until the loader's log can be opened for reading, with no
                    ' limit on the number of tries.
                    Dim verifyLogFile As Boolean = VerifyLog(Files & ".log")
                    Do Until verifyLogFile = True
                        sw = System.Diagnostics.Stopwatch.StartNew
                        Thread.Sleep(500)
                        sw.Stop()
                        verifyLogFile = VerifyLog(Files & ".log")
                    Loop
                    Dim tr As StreamReader = New StreamReader(Files & ".log", Encoding.Default)
                    texto = tr.ReadToEnd()
                    tr.Close()
                    tr.Dispose()

                    ' The loader writes rejected rows to the .bad file, so its presence marks a
                    ' partial load.
                    If File.Exists(Files & ".bad") Then
                        bad = True
                    End If
                Catch ex As Exception
                    ' The rethrown exception reaches the outer catch, which records the message
                    ' and sets failed.
                    Throw
                End Try
            Else
                ' A missing log does not set failed, so the Next button is still enabled
                ' afterwards.
                textoErrorLog = GetResxMessage("TmtOwnersTplNotLogLbl")
            End If
        Catch ex As Exception
            textoErrorLog = ex.Message
            failed = True
            MessageBox.Show(ex.Message, "Alert", MessageBoxButtons.OK, MessageBoxIcon.Asterisk, MessageBoxDefaultButton.Button1)
        End Try
    End Sub
    ''' <summary>
    ''' Returns True if the file can be opened for reading. Any exception, such as a missing file or
    ''' one still locked by the loader, gives False. The reader is closed at once by Using.
    ''' </summary>
    Private Function VerifyLog(path As String) As Boolean
        Try
            Using tr As StreamReader = New StreamReader(path, Encoding.Default)
                Return True
            End Using
        Catch ex As Exception
            Return False
        End Try

    End Function
    ''' <summary>
    ''' Runs the command through cmd /c with the given working folder.
    ''' </summary>
    Private Sub ExecCommand(Command As String, QtyLines As Long, Path As String)
        Using pProcess As New Process()

            Dim FileName As String = "CMD.EXE"
            ' The timeout allows 70 ms per line. For example, 100 lines gives a 7000 ms wait,
            ' while 0 lines means wait until the process exits.
            Dim Timeout As Long = (70 * QtyLines)
            pProcess.StartInfo = New ProcessStartInfo(FileName)
            pProcess.StartInfo.Arguments = "/c " + Command
            pProcess.StartInfo.WindowStyle = ProcessWindowStyle.Hidden
            pProcess.StartInfo.CreateNoWindow = True
            ' Redirection requires UseShellExecute to be False. The asynchronous reads started
            ' below drain both streams so the child does not block on full pipes; no handlers are
            ' attached, so the text is dropped.
            pProcess.StartInfo.RedirectStandardOutput = True
            pProcess.StartInfo.RedirectStandardError = True
            pProcess.StartInfo.UseShellExecute = False
            ' GetFullPath gives '/' for '\' under Mono (MONO_IOMAP): no process starts in a '\' folder.
            pProcess.StartInfo.WorkingDirectory = IO.Path.GetFullPath(Path)
            pProcess.Start()
            pProcess.BeginOutputReadLine()
            pProcess.BeginErrorReadLine()
            If Timeout > 0 Then
                pProcess.WaitForExit(CInt(Timeout))
            Else
                pProcess.WaitForExit()
            End If
            ' After a timed wait the loader may still be running; Close only releases this Process
            ' object.
            pProcess.Close()

            'Sleep for 1000 ms
            Dim sw As System.Diagnostics.Stopwatch
            sw = System.Diagnostics.Stopwatch.StartNew
            Thread.Sleep(1000)
            sw.Stop()
        End Using
    End Sub


    Private Sub BtnViewBadFile_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnViewBadFile.Click
        If File.Exists(Files & ".bad") Then
            ' GetFullPath gives '/' for '\' under Mono (MONO_IOMAP), where '\' in arguments is an escape.
            Process.Start("notepad.exe", IO.Path.GetFullPath(Files & ".bad"))
        End If
    End Sub

#Region "Async"

    Private WithEvents BackgroundWorker1 As New System.ComponentModel.BackgroundWorker

    ''' <summary>
    ''' Starts the background worker for process data
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub StartWorker1()
        ' A second call while the worker is running is ignored.
        If BackgroundWorker1.IsBusy Then
            Exit Sub
        End If
        With Me.LoadingCircle1
            .NumberSpoke = 90
            .SpokeThickness = 3
            .InnerCircleRadius = 20
            .OuterCircleRadius = 25
            .RotationSpeed = 10
        End With
        'Make the Loading Circle visible and active
        Me.LoadingCircle1.Visible = True
        Me.LoadingCircle1.Active = True
        Me.BackgroundWorker1.RunWorkerAsync()

        ' CType fails if the parent form is not an InterfaceLpnTransferMDI.
        Dim parentT As InterfaceLpnTransferMDI = CType(Me.ParentForm, InterfaceLpnTransferMDI)
        parentT.BtnBack.Enabled = False
        parentT.BtnNext.Enabled = False


    End Sub

    ''' <summary>
    ''' Runs on the worker thread. ExecuteSqlLoader handles its own errors, and the empty catch
    ''' swallows anything else, so the completion handler never sees an error.
    ''' </summary>
    Private Sub BackgroundWorker1_DoWork(ByVal sender As System.Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles BackgroundWorker1.DoWork
        Try
            ExecuteSqlLoader()

        Catch ex As Exception
            'Handles any unexpected errors that might occur while executing the Background Worker
        End Try
    End Sub

    ''' <summary>
    ''' Handles the completion event of the background worker1
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub BackgroundWorker1_RunWorkerCompleted(sender As Object, e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles BackgroundWorker1.RunWorkerCompleted
        Try
            'Hide the Loading Circle when the Background Worker is done.
            Me.LoadingCircle1.Visible = False
            Me.LoadingCircle1.Active = False
            'Read the File
            TxtLog.Text = If(Not String.IsNullOrEmpty(textoErrorLog), textoErrorLog, texto)
            'Autoscrooling the content of log
            TxtLog.SelectionStart = TxtLog.TextLength
            TxtLog.ScrollToCaret()

            Dim parentT As InterfaceLpnTransferMDI = CType(Me.ParentForm, InterfaceLpnTransferMDI)
            parentT.BtnBack.Enabled = True
            parentT.BtnNext.Enabled = Not failed
            ' The button is shown and enabled only if a .bad file existed after the load.
            BtnViewBadFile.Visible = bad
            BtnViewBadFile.Enabled = bad


        Catch ex As Exception
            Throw
        Finally

        End Try
    End Sub

#End Region
End Class
