' Loads a chosen Excel sheet into a table, writes it out as a semicolon-separated CSV in a Temp
' folder under the working directory, and then shows four of its columns in a grid. StartWorker1
' runs Initialize on a BackgroundWorker, and that fills the shared fields t, UId and
' CountRegister. RunWorkerCompleted then binds t, styles the grid and passes UId and CountRegister
' to the parent InterfaceReplenishLabelsMDI. The parent's Back and Next buttons are disabled while
' the worker runs.
Imports System.IO
Imports System.ComponentModel

Public Class InterfaceReplenishLabelsForm2

    Private ctx As SWSecure.SecurityContext
    ''' <summary>
    ''' The constructor overwrites this with its optional argument, so Initialize and GetParametros
    ''' index whatever Hashtable the caller passed.
    ''' </summary>
    Private parametros As Hashtable = New Hashtable
    Private lcp As New List(Of ColumnProperty)
    Public t As DataTable
    Private DataSource As DataTable
    Public UId As String
    Private CountRegister As String
    Dim Service As IServiceMain = New ServiceMain

    ''' <summary>
    ''' These names are looked up among the grid columns that binding t creates, so they must match
    ''' header names in the sheet.
    ''' </summary>
    Dim cLinea As String = "LINEA"
    Dim cRPLD_LOCATION As String = "RPLD_LOCATION"
    Dim cRPLD_SKU As String = "RPLD_SKU"
    Dim cRPLD_STOCK_MIN As String = "RPLD_STOCK_MIN"
    Dim cRPLD_STOCK_MAX As String = "RPLD_STOCK_MAX"

    Dim htItems As Hashtable = New Hashtable
    Dim htsItems As Hashtable = New Hashtable
    Dim htsUoms As Hashtable = New Hashtable
    Dim htsItemTypes As Hashtable = New Hashtable

    Public Sub New(ByVal ctx As SWSecure.SecurityContext, ByRef Uid As String, Optional ByVal parametros As Hashtable = Nothing)
        MyBase.New()
        Me.ctx = ctx
        Me.UId = Uid
        Me.parametros = parametros
        InitializeComponent()
    End Sub

    Public Sub Initialize(ByRef _ctx As SWSecure.SecurityContext, ByVal parametros As Hashtable)
        ctx = _ctx

        ' The file type is compared in lower case, so "XLSX" also loads; any other type leaves t
        ' as it was before the call.
        If LCase(parametros("tipoArchivo")) = "xls" Or LCase(parametros("tipoArchivo")) = "xlsx" Then
            loadRangeFromXls(parametros("archivo"), parametros("hoja"), parametros("tipoArchivo"))
        End If

        SetResources()
    End Sub

    Private Sub SetResources()
        Name = Util.GetResxMessage("VinLpnRelocateInterfaceNameFrm")
    End Sub

    Private Sub InterfaceReplenishLabelsForm2_Activated(sender As Object, e As EventArgs) Handles MyBase.Activated

        Me.WindowState = FormWindowState.Maximized

    End Sub

    Private Sub loadRangeFromXls(ByVal sFileName As String, ByVal sSheetName As String, ByVal sFileExt As String)

        Try

            If System.IO.File.Exists(sFileName) Then

                Dim ca As String = ""
                If sFileExt.ToLower = "xlsx" Then
                    ca = "Provider=Microsoft.ACE.OLEDB.12.0; Data Source=" & sFileName & "; Extended Properties=""Excel 12.0 Xml;HDR=Yes"""
                Else
                    ca = "provider=Microsoft.Jet.OLEDB.4.0; data source=" & sFileName & "; Extended Properties=Excel 8.0;"
                End If
                Dim cs = "SELECT * FROM [" + sSheetName + "]"
                Dim ds As New DataSet
                ' FillSheet reads the named sheet into ds, and the first table it produces becomes
                ' t.
                ExcelWorkbook.FillSheet(ds, sFileName, sSheetName)

                t = ds.Tables(0)
                Windows.Forms.Cursor.Current = Cursors.WaitCursor
                ' Kept as text so RunWorkerCompleted can hand the row count to the parent form.
                CountRegister = t.Rows.Count.ToString
                ' One sequence value serves as the process id on every CSV line and in the output
                ' file name.
                UId = Service.TmtInterfaceItemsGetSecuence.ToString
                Dim line As String = String.Empty
                Dim Row As String = String.Empty
                Dim Header As String = String.Empty
                ' The header has four fixed columns, then each sheet column in sheet order, then
                ' the created-by and created-on columns.
                Header = "RPLD_PROCESS_ID;RPLD_OWNER_ID;RPLD_DEPOT_ID;RPLD_LINE_IDX;"
                For C As Integer = 0 To t.Columns.Count - 1
                    Header += t.Columns(C).ColumnName & ";"
                Next
                Header += "RPLD_CREATED_BY;"
                Header += "RPLD_CREATED_ON"
                Header += vbCrLf


                ' This prefix is the same for every line. For example, with UId 57, owner 3 and
                ' depot 1, the second data line starts "57;3;1;2;".
                Row = String.Format("{0};{1};{2};", UId, ctx.Owner.OWN_ID, ctx.Depot.DPT_ID)
                Dim UserExport As String = String.Format(";{0};", ctx.UserName)
                Dim iCont As Integer = 1
                line = Header
                For Each dataRow As DataRow In t.Rows()
                    ' Each line holds the line index, the cells joined by semicolons, the user
                    ' name and today's date as dd/MM/yyyy. The line ends with a semicolon before
                    ' the line break.
                    line += Row + iCont.ToString + ";" + String.Join(";", dataRow.ItemArray.Select(Function(item) item.ToString())) & ";" & ctx.UserName & ";" & Date.Now.ToString("dd/MM/yyyy").ToString() & ";" & vbCrLf
                    iCont += 1
                Next

                ' The Temp folder is resolved against the current working directory, not the
                ' executable's folder.
                If Not Directory.Exists(Directory.GetCurrentDirectory() & "\Temp\") Then Directory.CreateDirectory(Directory.GetCurrentDirectory() & "\Temp\")

                Dim ofs As StreamWriter
                ' False means overwrite. The UId in the name gives each run its own file.
                ofs = New System.IO.StreamWriter(Directory.GetCurrentDirectory() & "\Temp\repenish_locations_" + UId + ".csv", False)
                ofs.Write(line)
                ofs.Close()

            Else
                ' The missing path is appended to the message. t, UId and CountRegister are left
                ' unchanged.
                MsgBox(Util.GetResxMessage("VinLpnRelocateInterfaceFileNotFoundAlert") & sFileName, MsgBoxStyle.Exclamation)
            End If

        Catch ex As Exception
            Throw
        End Try
    End Sub

    Private Sub LoadMoves()

        ' Runs on every Show, so items gathered before the form was shown are dropped.
        If Not htItems Is Nothing Then
            htItems.Clear()
        End If
    End Sub


    ''' <summary>
    ''' The old entries are removed before Add, because Hashtable.Add throws on a duplicate key;
    ''' this lets the method be called more than once. Only columns labelled "Permitido" get Update
    ''' called with themselves.
    ''' </summary>
    Public Function GetParametros() As Hashtable

        If parametros.ContainsKey("table") Then
            parametros.Remove("table")
        End If

        If parametros.ContainsKey("ColumnsProperties") Then
            parametros.Remove("ColumnsProperties")
        End If

        For Each clmp As ColumnProperty In lcp
            Dim colLabel As String = clmp.ColumnLabel
            If colLabel = "Permitido" Then
                clmp.Update(clmp)
            End If
        Next

        parametros.Add("table", t)
        parametros.Add("ColumnsProperties", lcp)
        Return parametros
    End Function

    Private Sub ApplyCustomStyleDColumn(ByVal ColumnName As String, ByVal Header As String, ByVal Width As Integer, ByVal Index As Integer,
                                        Optional ByVal IsReadOnly As Boolean = True, Optional ByVal Align As DataGridViewContentAlignment = DataGridViewContentAlignment.MiddleLeft)
        ' The column must exist under this name. The name indexer returns Nothing for an unknown
        ' name, so the first property set would throw.
        DataGridView1.Columns(ColumnName).Visible = True
        DataGridView1.Columns(ColumnName).HeaderText = Header
        DataGridView1.Columns(ColumnName).Width = Width
        DataGridView1.Columns(ColumnName).DisplayIndex = Index
        DataGridView1.Columns(ColumnName).ReadOnly = IsReadOnly
        DataGridView1.Columns(ColumnName).DefaultCellStyle.Alignment = Align
    End Sub
    ''' <summary>
    ''' Hides every bound column, then shows the four replenishment columns at display positions 0
    ''' to 3, each 100 wide, with the column name as header.
    ''' </summary>
    Private Sub ApplyCustomStyleDG1()
        For Each c As DataGridViewColumn In DataGridView1.Columns
            c.Visible = False
        Next
        ApplyCustomStyleDColumn(cRPLD_LOCATION, cRPLD_LOCATION, 100, 0)
        ApplyCustomStyleDColumn(cRPLD_SKU, cRPLD_SKU, 100, 1)
        ApplyCustomStyleDColumn(cRPLD_STOCK_MIN, cRPLD_STOCK_MIN, 100, 2)
        ApplyCustomStyleDColumn(cRPLD_STOCK_MAX, cRPLD_STOCK_MAX, 100, 3)
    End Sub

    ''' <summary>
    ''' Shows the form first, then clears the item table.
    ''' </summary>
    Public Overloads Sub Show()
        MyBase.Show()
        LoadMoves()
    End Sub

    Private Sub InterfaceReplenishLabelsForm2_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.WindowState = FormWindowState.Maximized
    End Sub

    Private WithEvents BackgroundWorker1 As New BackgroundWorker
    Public Sub StartWorker1()
        ' Returns while a load is running, because RunWorkerAsync throws on a busy worker.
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

        BackgroundWorker1.RunWorkerAsync()

        ' Requires the form to be hosted as a child of InterfaceReplenishLabelsMDI. Both
        ' navigation buttons stay off until the completion handler runs.
        Dim pf As InterfaceReplenishLabelsMDI = Me.ParentForm
        pf.BtnBack.Enabled = False
        pf.BtnNext.Enabled = False


    End Sub
    Private Sub BackgroundWorker1_DoWork(ByVal sender As Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles BackgroundWorker1.DoWork
        Try
            ' This runs on the worker thread. If it throws, the error reaches RunWorkerCompleted
            ' through e.Error and nothing is bound.
            Initialize(ctx, parametros)
        Catch ex As Exception
            Throw
        End Try
    End Sub
    ''' <summary>
    ''' Hides the spinner. On success it binds t and then styles the grid; that order matters,
    ''' because styling looks up the columns that binding creates.
    ''' </summary>
    Private Sub BackgroundWorker1_RunWorkerCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles BackgroundWorker1.RunWorkerCompleted
        Try
            LoadingCircle1.Visible = False
            LoadingCircle1.Active = False
            ' On failure only Back is re-enabled, so the user cannot go forward, and the grid
            ' stays unbound.
            If e.Error IsNot Nothing Then
                MsgBox(e.Error.Message, MsgBoxStyle.Exclamation)
                CType(Me.ParentForm, InterfaceReplenishLabelsMDI).BtnBack.Enabled = True
                Return
            End If
            DataGridView1.DataSource = t
            Dim pf As InterfaceReplenishLabelsMDI = Me.ParentForm
            pf.BtnBack.Enabled = True
            pf.BtnNext.Enabled = True
            pf.Uid = UId
            pf.CountRegister = CountRegister


            ApplyCustomStyleDG1()
        Catch ex As Exception
            Throw
        End Try
    End Sub
End Class
