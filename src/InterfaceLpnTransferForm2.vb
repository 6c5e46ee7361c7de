' Loads an Excel sheet on a background worker and writes its rows to a semicolon-separated CSV
' file under a Temp folder. Each row is prefixed with a new process id, owner, depot and line
' number, and suffixed with the user name. The sheet is then shown in a grid with six columns
' visible. StartWorker1 starts the worker and disables the parent MDI's Back and Next buttons, and
' DoWork calls Initialize. RunWorkerCompleted binds the table, re-enables the buttons and hands
' Uid and the row count to the parent. GetParametros returns the loaded table and column
' properties through the shared parametros hashtable.
Imports PRIVEREL.Model
Imports SWSecure
Imports System.IO
Imports System.ComponentModel

Public Class InterfaceLpnTransferForm2

    Private ctx As SecurityContext
    Dim parametros As New Hashtable
    Dim lcp As New List(Of ColumnProperty)
    Public t As DataTable
    Dim DataSource As DataTable
    Public UId As String
    Dim CountRegister As String
    Dim Service As IServiceMain = New ServiceMain()
    Dim cLinea As String = "LINEA"
    Dim cLTLD_PROCESS_ID As String = "LTLD_PROCESS_ID"
    Dim cLTLD_OWNER_ID As String = "LTLD_OWNER_ID"
    Dim cLTLD_DEPOT_ID As String = "LTLD_DEPOT_ID"
    Dim cLTLD_LINE_IDX As String = "LTLD_LINE_IDX"
    Dim cLTLD_LPN_SRC As String = "LTLD_LPN_SRC"
    Dim cLTLD_SKU As String = "LTLD_SKU"
    Dim cLTLD_LOT As String = "LTLD_LOT"
    Dim cLTLD_QTY As String = "LTLD_QTY"
    Dim cLTLD_LPN_DST As String = "LTLD_LPN_DST"
    Dim cLTLD_LOCATION_DST As String = "LTLD_LOCATION_DST"

    Dim htItems As New Hashtable
    Dim htsItems As New Hashtable
    Dim htsUoms As New Hashtable
    Dim htsItemTypes As New Hashtable

    ''' <summary>
    ''' Stores the context, id and parameters that the background worker later passes to Initialize.
    ''' </summary>
    Public Sub New(ByVal ctx As SecurityContext, ByRef Uid As String, Optional ByVal parametros As Hashtable = Nothing)
        Me.ctx = ctx
        Me.UId = Uid
        Me.parametros = parametros
        InitializeComponent()
    End Sub

    Public Sub Initialize(ByRef _ctx As SecurityContext, ByVal parametros As Hashtable)
        ctx = _ctx
        ' LCase makes the extension check case-insensitive. For any other tipoArchivo value no
        ' sheet is loaded, and t and CountRegister keep what they held.
        If (LCase(parametros("tipoArchivo")) = "xls" Or LCase(parametros("tipoArchivo")) = "xlsx") Then
            loadRangeFromXls(parametros("archivo"), parametros("hoja"), parametros("tipoArchivo"))
        End If
        SetResources()
    End Sub

    Private Sub SetResources()
        Me.Text = Util.GetResxMessage("VinLpnTransferInterfaceNameFrm")
    End Sub
    Private Sub InterfaceLpnTransferForm2_Activated(sender As Object, e As EventArgs) Handles Me.Activated
        Me.WindowState = FormWindowState.Maximized
    End Sub
    Private Sub loadRangeFromXls(ByVal sFileName As String, ByVal sSheetName As String, ByVal sFileExt As String)
        Try
            If File.Exists(sFileName) Then
                Dim oledbconnstring As String = ""
                Dim sSQL As String
                Dim ds As DataSet
                If sFileExt.ToLower = "xlsx" Then
                    oledbconnstring = "Provider=Microsoft.ACE.OLEDB.12.0; Data Source=" & sFileName & "; Extended Properties=""Excel 12.0 Xml;HDR=Yes"""
                Else
                    oledbconnstring = "provider=Microsoft.Jet.OLEDB.4.0; data source=" & sFileName & "; Extended Properties=Excel 8.0;"
                End If
                sSQL = "SELECT * FROM [" & Replace(sSheetName, "]", "") & "]"
                ds = New DataSet
                ' FillSheet fills ds, and the first table in it is taken as the sheet's data.
                ExcelWorkbook.FillSheet(ds, sFileName, sSheetName)
                t = ds.Tables(0)
                Cursor.Current = Cursors.WaitCursor
                ' Kept as a string because RunWorkerCompleted copies it straight to the parent
                ' MDI.
                CountRegister = t.Rows.Count.ToString()
                ' Replaces the Uid given to the constructor with a fresh sequence value. That
                ' value becomes the process id in every CSV row and part of the file name.
                UId = Service.TmtInterfaceItemsGetSecuence().ToString()
                ' INICIALIZO
                Dim cadena As String = String.Empty

                ' The header is four fixed columns, then the sheet's own column names in their
                ' order, then LTLD_CREATED_BY. Lines end with a bare LF.
                cadena = "LTLD_PROCESS_ID;LTLD_OWNER_ID;LTLD_DEPOT_ID;LTLD_LINE_IDX;"
                For i As Integer = 0 To t.Columns.Count - 1 Step 1
                    cadena = cadena + t.Columns(i).ColumnName + ";"
                Next
                cadena = cadena + "LTLD_CREATED_BY"
                cadena = cadena + ControlChars.Lf
                ' For example, with UId 17, owner 3 and depot 5 the prefix is "17;3;5;", so the
                ' first data line starts "17;3;5;1;".
                Dim Prefijo As String = String.Format("{0};{1};{2};", UId, ctx.Owner.OWN_ID, ctx.Depot.DPT_ID)
                Dim Sufijo As String = String.Format(";{0};", ctx.UserName)
                Dim nLine As Integer = 1
                For Each dr As DataRow In t.Rows
                    ' Cells are joined through ToString in column order. Unlike the header, each
                    ' data line ends with a ";" after the user name.
                    cadena = cadena + Prefijo + nLine.ToString() + ";" + String.Join(";", dr.ItemArray.Select(Function(item) item.ToString)) + ";" + ctx.UserName + ";" + ControlChars.Lf
                    nLine = nLine + 1
                Next

                ' The Temp folder is relative to the process's current directory and is created
                ' when missing.
                If Not Directory.Exists(Directory.GetCurrentDirectory() + "\" + "Temp\") Then
                    Directory.CreateDirectory(Directory.GetCurrentDirectory() + "\" + "Temp\")
                End If

                ' False overwrites any existing file with the same UId-based name.
                Dim writer As StreamWriter = New StreamWriter(Directory.GetCurrentDirectory() + "\" + "Temp\" + "lpn_transfer_" + UId + ".csv", False)
                writer.Write(cadena)
                writer.Close()
            Else
                ' A missing file only shows a message and raises no exception, so the completion
                ' handler still binds whatever t holds.
                MsgBox(Util.GetResxMessage("VinLpnTransferInterfaceFileNotFoundAlert") + sFileName, MsgBoxStyle.Exclamation)
            End If
        Catch ex As Exception
            ' Rethrown so that, under the worker, the error reaches RunWorkerCompleted through
            ' e.Error.
            Throw
        End Try
    End Sub

    ''' <summary>
    ''' Only clears htItems; Show calls it after the base form is shown.
    ''' </summary>
    Private Sub LoadMoves()
        If Not htItems Is Nothing Then
            htItems.Clear()
        End If
    End Sub

    Public Function GetParametros() As Hashtable
        ' Old entries are removed first because Hashtable.Add throws on a duplicate key, which
        ' lets this method be called more than once.
        If parametros.ContainsKey("table") Then
            parametros.Remove("table")
        End If
        If parametros.ContainsKey("ColumnsProperties") Then
            parametros.Remove("ColumnsProperties")
        End If
        ' Customized
        For Each cp In lcp
            Dim label As String = cp.ColumnLabel
            If label = "Permitido" Then
                cp.Update(cp)
            End If
        Next
        parametros.Add("table", t)
        parametros.Add("ColumnsProperties", lcp)
        Return parametros
    End Function

    ' Metodo para dar formato a las columnas del Data Grid View 1
    Private Sub ApplyCustomStyleDColumn(ByVal ColumnName As String, Header As String, Width As Integer, Index As Integer, Optional ByVal IsReadOnly As Boolean = True, Optional Align As DataGridViewContentAlignment = DataGridViewContentAlignment.MiddleLeft)
        ' ColumnName must match a column the grid generated from t when it was bound.
        DataGridView1.Columns(ColumnName).Visible = True
        DataGridView1.Columns(ColumnName).HeaderText = Header
        DataGridView1.Columns(ColumnName).Width = Width
        DataGridView1.Columns(ColumnName).DisplayIndex = Index
        DataGridView1.Columns(ColumnName).ReadOnly = IsReadOnly
        DataGridView1.Columns(ColumnName).DefaultCellStyle.Alignment = Align
    End Sub

    ''' <summary>
    ''' Hides every generated column, then shows the six LTLD columns in display order 0 to 5, each
    ''' headed by its own name. The sheet must contain these column names.
    ''' </summary>
    Private Sub ApplyCustomStyleDG1()
        For Each column As DataGridViewColumn In DataGridView1.Columns
            column.Visible = False
        Next
        ApplyCustomStyleDColumn(cLTLD_LPN_SRC, cLTLD_LPN_SRC, 70, 0, True, DataGridViewContentAlignment.MiddleLeft)
        ApplyCustomStyleDColumn(cLTLD_SKU, cLTLD_SKU, 80, 1, True, DataGridViewContentAlignment.MiddleLeft)
        ApplyCustomStyleDColumn(cLTLD_LOT, cLTLD_LOT, 80, 2, True, DataGridViewContentAlignment.MiddleLeft)
        ApplyCustomStyleDColumn(cLTLD_QTY, cLTLD_QTY, 80, 3, True, DataGridViewContentAlignment.MiddleLeft)
        ApplyCustomStyleDColumn(cLTLD_LPN_DST, cLTLD_LPN_DST, 80, 4, True, DataGridViewContentAlignment.MiddleLeft)
        ApplyCustomStyleDColumn(cLTLD_LOCATION_DST, cLTLD_LOCATION_DST, 80, 5, True, DataGridViewContentAlignment.MiddleLeft)
    End Sub

    Public Sub Show()
        MyBase.Show()
        LoadMoves()
    End Sub

    Private Sub InterfaceLpnTransferForm2_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.WindowState = FormWindowState.Maximized
    End Sub

    ''' <summary>
    ''' WithEvents lets the Handles clauses below attach the DoWork and RunWorkerCompleted handlers.
    ''' </summary>
    Private WithEvents BackgroundWorker1 As New System.ComponentModel.BackgroundWorker

    Public Sub StartWorker1()
        ' Repeat calls are ignored while a load is running.
        If (BackgroundWorker1.IsBusy) Then
            Return
        End If
        LoadingCircle1.NumberSpoke = 90
        LoadingCircle1.SpokeThickness = 3
        LoadingCircle1.InnerCircleRadius = 20
        LoadingCircle1.OuterCircleRadius = 25
        LoadingCircle1.RotationSpeed = 10
        LoadingCircle1.Visible = True
        LoadingCircle1.Active = True
        ' start the Background Worker
        BackgroundWorker1.RunWorkerAsync()
        ' The parent form must be an InterfaceLpnTransferMDI, or DirectCast throws. Back and Next
        ' stay disabled until the completion handler runs.
        Dim interfaceItemsMDI As InterfaceLpnTransferMDI = DirectCast(Me.ParentForm, InterfaceLpnTransferMDI)
        interfaceItemsMDI.BtnBack.Enabled = False
        interfaceItemsMDI.BtnNext.Enabled = False
    End Sub

    Private Sub BackgroundWorker1_DoWork(sender As Object, e As System.ComponentModel.DoWorkEventArgs) Handles BackgroundWorker1.DoWork
        Try
            ' This runs on the worker thread. Any exception is passed on and reaches the completed
            ' handler through e.Error.
            Initialize(ctx, parametros)
        Catch
            Throw
        End Try
    End Sub

    ''' <summary>
    ''' Runs when the worker finishes, whether the load succeeded or failed.
    ''' </summary>
    Private Sub BackgroundWorker1_RunWorkerCompleted(sender As Object, e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles BackgroundWorker1.RunWorkerCompleted
        Try
            LoadingCircle1.Visible = False
            LoadingCircle1.Active = False
            ' On error only Back is re-enabled, so the user cannot go Next, and the grid is left
            ' unbound.
            If e.Error IsNot Nothing Then
                Dim mdiOnError As InterfaceLpnTransferMDI = DirectCast(Me.ParentForm, InterfaceLpnTransferMDI)
                mdiOnError.BtnBack.Enabled = True
                MsgBox(e.Error.Message, MsgBoxStyle.Exclamation)
                Return
            End If
            ' Binding generates the grid columns, so styling has to come after this line.
            DataGridView1.DataSource = t
            Dim interfaceItemsMDI As InterfaceLpnTransferMDI = DirectCast(Me.ParentForm, InterfaceLpnTransferMDI)
            interfaceItemsMDI.BtnBack.Enabled = True
            interfaceItemsMDI.BtnNext.Enabled = True
            ' Passes the sequence id and row count to the parent for the steps that follow.
            interfaceItemsMDI.Uid = UId
            interfaceItemsMDI.CountRegister = CountRegister
            ApplyCustomStyleDG1()
        Catch ex As System.Exception
            Throw
        End Try
    End Sub

End Class
