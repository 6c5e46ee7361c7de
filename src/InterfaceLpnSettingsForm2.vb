Imports SWSecure

''' <summary>
''' Step 2 of the LPN settings wizard. A background worker reads the chosen sheet, writes it out as
''' a CSV keyed by a fresh UId, and binds it to the grid. On completion it hands UId and
''' CountRegister to the parent InterfaceLpnSettingsMDI.
''' </summary>
Public Class InterfaceLpnSettingsForm2

    Private ctx As SecurityContext
    ''' <summary>
    ''' Initialize reads the keys tipoArchivo, archivo and hoja from this table. If it is Nothing,
    ''' Initialize fails inside the worker and RunWorkerCompleted reports that error.
    ''' </summary>
    Dim parametros As New Hashtable
    ''' <summary>
    ''' The first table of the sheet read, later used as the grid's DataSource.
    ''' </summary>
    Public t As System.Data.DataTable
    Public UId As String
    ''' <summary>
    ''' Row count of the sheet read, as text, published to the MDI.
    ''' </summary>
    Private CountRegister As String
    Private Service As IServiceMain = New ServiceMain()
    ''' <summary>
    ''' Sheet column names that the grid shows; ApplyCustomStyleDG1 uses each one both as the column
    ''' name and as the header text.
    ''' </summary>
    Private cLSLD_LPN_CODE As String = "LSLD_LPN_CODE"
    Private cLSLD_LOCATION As String = "LSLD_LOCATION"
    Private cLSLD_ITEM_SKU As String = "LSLD_ITEM_SKU"
    Private cLSLD_ITEM_QA_STATE As String = "LSLD_ITEM_QA_STATE"
    Private cLSLD_ITEM_LOT As String = "LSLD_ITEM_LOT"
    Private cLSLD_ITEM_EXPIRY_DATE As String = "LSLD_ITEM_EXPIRY_DATE"
    Private cLSLD_ITEM_CREATED_DATE As String = "LSLD_ITEM_CREATED_DATE"
    Private cLSLD_ITEM_SERIAL As String = "LSLD_ITEM_SERIAL"
    Private cLSLD_QTY As String = "LSLD_QTY"

    ''' <summary>
    ''' Written as the second field of every CSV line.
    ''' </summary>
    Private _LpnSettingId As Long = 0

    Dim WithEvents BackgroundWorker1 As New System.ComponentModel.BackgroundWorker

    ''' <summary>
    ''' UId is replaced when a sheet is loaded, so the value passed in only survives if no load
    ''' happens.
    ''' </summary>
    Public Sub New(ctx As SecurityContext, ByRef Uid As String, ByVal LpnSettingId As Long, Optional ByVal parametros As Hashtable = Nothing)
        Me.ctx = ctx
        Me.UId = Uid
        Me._LpnSettingId = LpnSettingId
        Me.parametros = parametros
        InitializeComponent()
    End Sub

    Public Sub Initialize(ByRef _ctx As SecurityContext, parametros As Hashtable)
        Me.ctx = _ctx
        ' Only xls and xlsx (in any case) are read; any other type leaves t as it was.
        If {"xls", "xlsx"}.Contains(CStr(parametros("tipoArchivo")).ToLower()) Then
            ' Called from DoWork, so the sheet read and the CSV write run on the worker thread.
            Me.loadRangeFromXls(parametros("archivo"), parametros("hoja"))
        End If
        SetResources()
    End Sub

    Private Sub SetResources()
        Text = Util.GetResxMessage("VinLpnSettingsInterfaceNameFrm")
    End Sub

    Private Sub InterfaceLpnSettingsForm2_Activated(sender As Object, e As EventArgs) Handles MyBase.Activated
        Me.WindowState = FormWindowState.Maximized
    End Sub

    ''' <summary>
    ''' Reads the sheet into t and writes it as Temp\lpn_settings_UId.csv, the data file of
    ''' Resources\lpn_settings.ctl: "UId;setting id;line number;cells in sheet order;user;".
    ''' </summary>
    Private Sub loadRangeFromXls(sFileName As String, sSheetName As String)
        ' When the file is missing, only a message is shown. t, UId and CountRegister keep their
        ' earlier values, and RunWorkerCompleted still publishes them.
        If IO.File.Exists(sFileName) Then
            Dim xDS As New DataSet
            ExcelWorkbook.FillSheet(xDS, sFileName, sSheetName)
            ' Only the first table of the DataSet is used.
            t = xDS.Tables(0)

            CountRegister = t.Rows.Count.ToString()
            ' Every load takes a new sequence value; the file name and the UId handed to the MDI
            ' both use it.
            UId = Service.TmtInterfaceItemsGetSecuence().ToString()
            ' Header layout: the three fixed fields, then the sheet's column names in order, then
            ' LSLD_CREATED_BY. Example: columns A and B give
            ' "LSLD_PROCESS_ID;LSLD_LPNSETTING_ID;LSLD_LINE_IDX;A;B;LSLD_CREATED_BY".
            Dim body As String = "LSLD_PROCESS_ID;LSLD_LPNSETTING_ID;LSLD_LINE_IDX;"
            For i = 0 To t.Columns.Count - 1
                body = body & t.Columns(i).ColumnName & ";"
            Next
            body = body & "LSLD_CREATED_BY" & vbNewLine
            Dim text As String = String.Format("{0};{1};", UId, Me._LpnSettingId)
            ' Line numbers start at 1 and follow the sheet's row order.
            Dim i1 As Integer = 1
            For Each row As System.Data.DataRow In t.Rows
                ' Each cell goes through ToString, so DBNull cells become empty fields. Example:
                ' UId 57, setting 9, cells x and y, user u give "57;9;1;x;y;u;".
                body = body & String.Concat(text, String.Format("{0};", i1.ToString()), String.Join(";", row.ItemArray.Select(Function(item) item.ToString())), ";", ctx.UserName, ";") + vbNewLine
                i1 += 1
            Next

            ' The Temp folder is resolved against the current working directory, not the
            ' executable's folder.
            If Not IO.Directory.Exists(IO.Directory.GetCurrentDirectory() & "\Temp\") Then
                IO.Directory.CreateDirectory(IO.Directory.GetCurrentDirectory() & "\Temp\")
            End If
            ' The False argument overwrites any existing file; a fresh sequence value gives each
            ' load its own file name.
            Dim writer As New IO.StreamWriter(IO.Directory.GetCurrentDirectory() & "\Temp\lpn_settings_" & UId & ".csv", False)
            writer.Write(body)
            writer.Close()
        Else
            MsgBox(Util.GetResxMessage("VinLpnRelocateInterfaceFileNotFoundAlert") & sFileName, MsgBoxStyle.Exclamation)
        End If
    End Sub

    ''' <summary>
    ''' Shows one bound column as a read-only column with the given header, width and display
    ''' position.
    ''' </summary>
    Private Sub ApplyCustomStyleDColumn(ColumnName As String, Header As String, Width As Integer, Index As Integer)
        Me.DataGridView1.Columns(ColumnName).Visible = True
        Me.DataGridView1.Columns(ColumnName).HeaderText = Header
        Me.DataGridView1.Columns(ColumnName).Width = Width
        Me.DataGridView1.Columns(ColumnName).DisplayIndex = Index
        Me.DataGridView1.Columns(ColumnName).ReadOnly = True
    End Sub

    Private Sub ApplyCustomStyleDG1()
        ' Every column is hidden first, so only the nine setting-line columns show. Each must exist
        ' in the sheet.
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

    Private Sub InterfaceLpnSettingsForm2_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.WindowState = FormWindowState.Maximized
    End Sub

    ''' <summary>
    ''' The worker is started before the buttons are disabled. BackgroundWorker raises
    ''' RunWorkerCompleted on the UI thread, so it cannot run before this method returns.
    ''' </summary>
    Public Sub StartWorker1()
        ' A second RunWorkerAsync while busy would throw, so repeated calls are ignored.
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

        ' The parent must be an InterfaceLpnSettingsMDI. Back and Next stay disabled until
        ' RunWorkerCompleted turns them back on.
        Dim _mdi As InterfaceLpnSettingsMDI = Me.ParentForm
        _mdi.BtnBack.Enabled = False
        _mdi.BtnNext.Enabled = False
    End Sub

    Private Sub BackgroundWorker1_DoWork(sender As Object, e As System.ComponentModel.DoWorkEventArgs) Handles BackgroundWorker1.DoWork
        Try
            ' Any exception rethrown here reaches RunWorkerCompleted as e.Error.
            Call Initialize(ctx, parametros)
        Catch ex As Exception
            Throw
        End Try
    End Sub

    Private Sub BackgroundWorker1_RunWorkerCompleted(sender As Object, e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles BackgroundWorker1.RunWorkerCompleted
        LoadingCircle1.Visible = False
        LoadingCircle1.Active = False
        ' On failure only Back is re-enabled. Next stays disabled, so the wizard cannot advance
        ' past a failed read.
        If e.Error IsNot Nothing Then
            MsgBox(e.Error.Message, MsgBoxStyle.Exclamation)
            CType(Me.ParentForm, InterfaceLpnSettingsMDI).BtnBack.Enabled = True
            Exit Sub
        End If
        Me.DataGridView1.DataSource = t

        Dim _mdi As InterfaceLpnSettingsMDI = Me.ParentForm
        _mdi.BtnBack.Enabled = True
        _mdi.BtnNext.Enabled = True
        ' Publishing these values lets the MDI pass them on to steps 3 and 4.
        _mdi.Uid = UId
        _mdi.CountRegister = CountRegister
        ' Must run after DataSource is set, because the grid columns only exist once bound.
        ApplyCustomStyleDG1()
    End Sub
End Class
