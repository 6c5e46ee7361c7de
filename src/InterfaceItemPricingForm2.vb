' Reads one spreadsheet sheet into a DataTable on a background worker, writes it out as a
' semicolon-separated CSV file tagged with a new process id, then binds the table to the grid and
' passes the id and row count to the parent MDI form. StartWorker1 is the entry point: it shows
' the spinner, disables the parent's Back and Next buttons and runs Initialize on the worker
' thread. RunWorkerCompleted then re-enables the buttons. The fields t, UId and CountRegister are
' set on the worker thread and read back on completion. GetParametros hands the current table and
' column properties back in the parameters hashtable.
Imports SWSecure

Public Class InterfaceItemPricingForm2

    Private ctx As SecurityContext
    ''' <summary>
    ''' The constructor overwrites this with its own argument, so when the caller omits it the field
    ''' is Nothing.
    ''' </summary>
    Dim parametros As New Hashtable
    Private lcp As New List(Of ColumnProperty)
    Public t As System.Data.DataTable
    Private DataSource As System.Data.DataTable
    Public UId As String
    Private CountRegister As String
    Private Service As IServiceMain = New ServiceMain()
    ''' <summary>
    ''' These are the nine sheet column names that ApplyCustomStyleDG1 makes visible in the grid.
    ''' </summary>
    Private cLinea As String = "LINEA"
    Private cLSLD_LPN_CODE As String = "LSLD_LPN_CODE"
    Private cLSLD_LOCATION As String = "LSLD_LOCATION"
    Private cLSLD_ITEM_SKU As String = "LSLD_ITEM_SKU"
    Private cLSLD_ITEM_QA_STATE As String = "LSLD_ITEM_QA_STATE"
    Private cLSLD_ITEM_LOT As String = "LSLD_ITEM_LOT"
    Private cLSLD_ITEM_EXPIRY_DATE As String = "LSLD_ITEM_EXPIRY_DATE"
    Private cLSLD_ITEM_CREATED_DATE As String = "LSLD_ITEM_CREATED_DATE"
    Private cLSLD_ITEM_SERIAL As String = "LSLD_ITEM_SERIAL"
    Private cLSLD_QTY As String = "LSLD_QTY"

    Private htItems As Hashtable = New Hashtable()
    Private htsItems As Hashtable = New Hashtable()
    Private htsUoms As Hashtable = New Hashtable()
    Private htsItemTypes As Hashtable = New Hashtable()

    ''' <summary>
    ''' This value is written into the second field of every CSV data row.
    ''' </summary>
    Private _LpnSettingId As Long = 0

    Dim WithEvents BackgroundWorker1 As New System.ComponentModel.BackgroundWorker

    ''' <summary>
    ''' Uid is only copied here; loadRangeFromXls later replaces UId with a fresh sequence value.
    ''' </summary>
    Public Sub New(ctx As SecurityContext, ByRef Uid As String, ByVal LpnSettingId As Long, Optional ByVal parametros As Hashtable = Nothing)
        Me.ctx = ctx
        Me.UId = Uid
        Me._LpnSettingId = LpnSettingId
        Me.parametros = parametros
        ' Llamada necesaria para el diseñador.
        InitializeComponent()

    End Sub

    ''' <summary>
    ''' This runs on the worker thread through DoWork. The sheet is loaded only when tipoArchivo is
    ''' "xls" or "xlsx", compared case-insensitively; any other type leaves t unchanged.
    ''' </summary>
    Public Sub Initialize(ByRef _ctx As SecurityContext, parametros As Hashtable)
        Me.ctx = _ctx
        If LCase(parametros("tipoArchivo")) = "xls" Or LCase(parametros("tipoArchivo")) = "xlsx" Then
            Me.loadRangeFromXls(parametros("archivo"), parametros("hoja"), parametros("tipoArchivo"))
        End If
        SetResources()

    End Sub

    Private Sub SetResources()
        Name = Util.GetResxMessage("VinLpnRelocateInterfaceNameFrm")
    End Sub

    Private Sub InterfaceItemPricingForm2_Activated(sender As Object, e As EventArgs) Handles MyBase.Activated
        Me.WindowState = FormWindowState.Maximized
    End Sub

    Private Sub loadRangeFromXls(sFileName As String, sSheetName As String, sFileExt As String)

        Try
            If IO.File.Exists(sFileName) Then
                Dim sConnection As String = ""
                If sFileExt.ToLower = "xlsx" Then
                    sConnection = "Provider=Microsoft.ACE.OLEDB.12.0; Data Source=" + sFileName + "; Extended Properties=""Excel 12.0 Xml;HDR=Yes"""
                Else
                    sConnection = "provider=Microsoft.Jet.OLEDB.4.0; data source=" + sFileName + "; Extended Properties=Excel 8.0;"
                End If

                Dim sQuery As String = "SELECT * FROM [" & sSheetName & "]"

                Dim xDS As New DataSet
                ' FillSheet fills xDS, and its first table is taken as the sheet's contents, so
                ' column order in the CSV follows the sheet.
                ExcelWorkbook.FillSheet(xDS, sFileName, sSheetName)

                t = xDS.Tables(0)


                Cursor.Current = Cursors.WaitCursor

                ' The row count is kept as a string and handed to the MDI form when the worker
                ' completes.
                CountRegister = t.Rows.Count.ToString()
                ' A new sequence id from the service becomes UId. It names the CSV file and leads
                ' every data row.
                UId = Service.TmtInterfaceItemsGetSecuence().ToString()
                Dim body As String = String.Empty
                ' The header has three fixed fields, then each sheet column in order, then
                ' IPL_CREATED_BY.
                body = "IPL_PROCESS_ID;IPL_ITEMPRICING_ID;LSLD_LINE_IDX;"

                For i = 0 To t.Columns.Count - 1
                    body = body & t.Columns(i).ColumnName & ";"
                Next
                body = body & "IPL_CREATED_BY"
                body = body & vbNewLine
                Dim text As String = String.Format("{0};{1};", UId, Me._LpnSettingId)
                Dim metadata As String = String.Format(";{0};", ctx.UserName)
                Dim row As System.Data.DataRow
                ' The line index starts at 1. With UId 57, setting 3 and a row holding A and B,
                ' the first line is "57;3;1;A;B;user;". Data rows end with a ";" that the header
                ' line lacks.
                Dim i1 As Integer = 1
                For Each row In t.Rows
                    ' Each cell is turned into text with ToString and joined as-is, so a DBNull
                    ' cell becomes an empty field.
                    body = body & String.Concat(text, String.Format("{0};", i1.ToString()), String.Join(";", row.ItemArray.Select(Function(item) item.ToString())), ";", ctx.UserName, ";") + vbNewLine
                    i1 += 1
                Next

                ' The Temp folder sits under the current working directory, not necessarily the
                ' executable's folder, and is created if missing.
                If Not IO.Directory.Exists(IO.Directory.GetCurrentDirectory() & "\Temp\") Then
                    IO.Directory.CreateDirectory(IO.Directory.GetCurrentDirectory() & "\Temp\")
                End If

                ' False means an existing file with the same UId is overwritten.
                Dim writer As New IO.StreamWriter(IO.Directory.GetCurrentDirectory() & "\Temp\item_pricinglines_" & UId & ".csv", False)
                writer.Write(body)
                writer.Close()
            Else
                ' Nothing is thrown here, so the worker completes without error and the grid is
                ' bound to whatever t already held.
                MsgBox(Util.GetResxMessage("VinLpnRelocateInterfaceFileNotFoundAlert") & sFileName, MsgBoxStyle.Exclamation)
            End If
        Catch ex As Exception
            Throw
        End Try

    End Sub
    ''' <summary>
    ''' The only effect is emptying htItems; it runs after each call to the shadowed Show.
    ''' </summary>
    Private Sub LoadMoves()
        If htItems IsNot Nothing Then
            htItems.Clear()
        End If

    End Sub
    ''' <summary>
    ''' The old keys are removed first because Hashtable.Add throws on a duplicate key. Repeated
    ''' calls therefore return the latest t and lcp. Columns labelled "Permitido" have Update called
    ''' with themselves.
    ''' </summary>
    Public Function GetParametros() As Hashtable
        If parametros.ContainsKey("table") Then
            parametros.Remove("table")
        End If
        If parametros.ContainsKey("ColumnsProperties") Then
            parametros.Remove("ColumnsProperties")
        End If
        For Each obj As ColumnProperty In lcp
            Dim columnName As String = obj.ColumnLabel
            If columnName = "Permitido" Then
                obj.Update(obj)
            End If
        Next
        parametros.Add("table", t)
        parametros.Add("ColumnsProperties", lcp)
        Return parametros
    End Function
    ''' <summary>
    ''' ColumnName must exist in the grid's columns; the header text and display position come from
    ''' the arguments.
    ''' </summary>
    Private Sub ApplyCustomStyleDColumn(ColumnName As String, Header As String, Width As Integer, Index As Integer, Optional IsReadOnly As Boolean = True, Optional Align As DataGridViewContentAlignment = DataGridViewContentAlignment.MiddleLeft)
        Me.DataGridView1.Columns(ColumnName).Visible = True
        Me.DataGridView1.Columns(ColumnName).HeaderText = Header
        Me.DataGridView1.Columns(ColumnName).Width = Width
        Me.DataGridView1.Columns(ColumnName).DisplayIndex = Index
        Me.DataGridView1.Columns(ColumnName).ReadOnly = IsReadOnly
        Me.DataGridView1.Columns(ColumnName).DefaultCellStyle.Alignment = Align
    End Sub
    Private Sub ApplyCustomStyleDG1()
        ' Every column is hidden first, so only the nine named ones appear, at positions 0 to 8,
        ' 100 wide and read-only.
        For Each column_ As DataGridViewColumn In Me.DataGridView1.Columns
            column_.Visible = False
        Next

        ApplyCustomStyleDColumn(cLSLD_LPN_CODE, cLSLD_LPN_CODE, 100, 0)
        ApplyCustomStyleDColumn(cLSLD_LOCATION, cLSLD_LOCATION, 100, 1)
        ApplyCustomStyleDColumn(cLSLD_ITEM_SKU, cLSLD_ITEM_SKU, 100, 2)
        ApplyCustomStyleDColumn(cLSLD_ITEM_QA_STATE, cLSLD_ITEM_QA_STATE, 100, 3)
        ApplyCustomStyleDColumn(cLSLD_ITEM_LOT, cLSLD_ITEM_LOT, 100, 4)
        ApplyCustomStyleDColumn(cLSLD_ITEM_EXPIRY_DATE, cLSLD_ITEM_EXPIRY_DATE, 100, 5)
        ApplyCustomStyleDColumn(cLSLD_ITEM_CREATED_DATE, cLSLD_ITEM_CREATED_DATE, 100, 6)
        ApplyCustomStyleDColumn(cLSLD_ITEM_SERIAL, cLSLD_ITEM_SERIAL, 100, 7)
        ApplyCustomStyleDColumn(cLSLD_QTY, cLSLD_QTY, 100, 8)

    End Sub
    ''' <summary>
    ''' Shadows replaces Show only when it is called through this class's type; a call through a
    ''' Form reference skips LoadMoves.
    ''' </summary>
    Public Shadows Sub Show()
        MyBase.Show()
        LoadMoves()

    End Sub
    Private Sub InterfaceItemPricingForm2_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.WindowState = FormWindowState.Maximized
    End Sub
    Public Sub StartWorker1()

        ' This guard stops a second run from starting while one is still in progress.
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

        BackgroundWorker1.RunWorkerAsync()

        ' ParentForm must be an InterfaceItemPricingMDI, because its buttons are disabled until
        ' the worker completes.
        Dim _mdi As InterfaceItemPricingMDI = Me.ParentForm
        _mdi.BtnBack.Enabled = False
        _mdi.BtnNext.Enabled = False
    End Sub


    Private Sub BackgroundWorker1_DoWork(sender As Object, e As System.ComponentModel.DoWorkEventArgs) Handles BackgroundWorker1.DoWork
        Try
            Call Initialize(ctx, parametros)

        Catch ex As Exception
            ' A rethrown exception ends up in e.Error of RunWorkerCompleted, not in the caller.
            Throw
        End Try
    End Sub

    Private Sub BackgroundWorker1_RunWorkerCompleted(sender As Object, e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles BackgroundWorker1.RunWorkerCompleted
        Try
            LoadingCircle1.Visible = False
            LoadingCircle1.Active = False
            ' On error only Back is re-enabled, so Next stays disabled and the user cannot proceed
            ' after a failed load.
            If e.Error IsNot Nothing Then
                MsgBox(e.Error.Message, MsgBoxStyle.Exclamation)
                Dim _mdiError As InterfaceItemPricingMDI = Me.ParentForm
                _mdiError.BtnBack.Enabled = True
                Exit Sub
            End If
            ' Binding happens here on the UI thread, after the worker has set t.
            Me.DataGridView1.DataSource = t

            Dim _mdi As InterfaceItemPricingMDI = Me.ParentForm
            _mdi.BtnBack.Enabled = True
            _mdi.BtnNext.Enabled = True
            ' The MDI receives the process id and row count produced by loadRangeFromXls.
            _mdi.Uid = UId
            _mdi.CountRegister = CountRegister
        Catch ex As Exception
            Throw
        End Try


    End Sub
End Class
