' Loads a spreadsheet sheet into a table on a background worker, then writes every row to a
' semicolon-separated file under the working directory's Temp folder, tagged with a new process
' id. StartWorker1 starts the worker, and DoWork runs Initialize, which runs loadRangeFromXls.
' RunWorkerCompleted then binds the table to the grid and passes the id and row count to the
' parent MDI form. The fields t, UId and CountRegister are written during the load and read on
' completion. GetParametros later hands the loaded table and column properties back in the
' parameter table.
Imports System.ComponentModel
Imports System.IO
Imports SWSecure
Public Class InterfaceLpnRelocateForm2
    ''' <summary>
    ''' Security context that supplies the owner, depot and user name written into each output line.
    ''' </summary>
    Private ctx As SecurityContext
    Private parametros As New Hashtable
    ''' <summary>
    ''' Column properties returned by GetParametros under the "ColumnsProperties" key.
    ''' </summary>
    Private lcp As New List(Of ColumnProperty)
    Public t As DataTable
    Dim DataSource As DataTable
    Public UId As String
    Dim CountRegister As String
    ''' <summary>
    ''' Service that supplies the sequence number used as the process id.
    ''' </summary>
    Dim Service As IServiceMain = New ServiceMain
    Dim cLinea As String = "LINEA"
    Dim cLRLD_LPN_CODE As String = "LRLD_LPN_CODE"
    Dim cLRLD_LOCATION As String = "LRLD_LOCATION"

    Dim htItems As New Hashtable
    Dim htsItems As New Hashtable
    Dim htsUoms As New Hashtable
    Dim htsItemTypes As New Hashtable


    ''' <summary>
    ''' Stores the context, initial id and parameters before the designer builds the controls.
    ''' </summary>
    Sub New(ByVal ctx As SecurityContext, ByRef Uid As String, Optional ByVal parametros As Hashtable = Nothing)
        ' La llamada a InitializeComponent() es necesaria para el Diseñador de Windows Forms.
        Me.ctx = ctx
        Me.UId = Uid
        Me.parametros = parametros
        InitializeComponent()
    End Sub
    ''' <summary>
    ''' Loading happens only when "tipoArchivo" is xls or xlsx, in any letter case. Any other value
    ''' skips the load and only sets the title.
    ''' </summary>
    Sub Initialize(ByRef _ctx As SecurityContext, ByVal parametros As Hashtable)
        ctx = _ctx

        If LCase(parametros("tipoArchivo")) = "xls" Or LCase(parametros("tipoArchivo")) = "xlsx" Then
            loadRangeFromXls(parametros("archivo"), parametros("hoja"), parametros("tipoArchivo"))
        End If

        SetResources()
    End Sub

    Private Sub SetResources()
        Me.Text = Util.GetResxMessage("VinLpnRelocateInterfaceNameFrm")
    End Sub

    Private Sub InterfaceLpnRelocateForm2_Activated(sender As Object, e As EventArgs) Handles Me.Activated
        Me.WindowState = FormWindowState.Maximized
    End Sub
    ''' <summary>
    ''' If the file is missing, a message is shown and t, UId and CountRegister keep their previous
    ''' values.
    ''' </summary>
    Private Sub loadRangeFromXls(sFileName As String, sSheetName As String, sFileExt As String)
        Try
            If (IO.File.Exists(sFileName)) Then
                Dim ConexionStr As String = ""


                If sFileExt.ToLower = "xlsx" Then
                    ConexionStr = "Provider=Microsoft.ACE.OLEDB.12.0; Data Source=" & sFileName & "; Extended Properties=""Excel 12.0 Xml;HDR=Yes"""
                Else
                    ConexionStr = "provider=Microsoft.Jet.OLEDB.4.0; data source=" & sFileName & "; Extended Properties=Excel 8.0;"
                End If

                Dim Query As String = "SELECT * FROM [" & sSheetName & "]"

                Dim DS As New DataSet

                'Llenando
                ExcelWorkbook.FillSheet(DS, sFileName, sSheetName)
                ' Only the first table filled into the DataSet is used.
                t = DS.Tables(0)

                Cursor.Current = Cursors.WaitCursor

                CountRegister = t.Rows.Count.ToString()
                ' This replaces any Uid passed to the constructor, so every load gets a fresh
                ' process id.
                UId = Service.TmtInterfaceItemsGetSecuence().ToString()

                Dim strData As String = String.Empty

                ' The header line is four fixed columns, then the sheet's own column names, then
                ' LRLD_CREATED_BY. For example, sheet columns A,B give
                ' "LRLD_PROCESS_ID;LRLD_OWNER_ID;LRLD_DEPOT_ID;LRLD_LINE_IDX;A;B;LRLD_CREATED_BY".
                strData = "LRLD_PROCESS_ID;LRLD_OWNER_ID;LRLD_DEPOT_ID;LRLD_LINE_IDX;"
                For i As Integer = 0 To t.Columns.Count - 1
                    strData &= t.Columns(i).ColumnName & ";"
                Next

                strData &= "LRLD_CREATED_BY"
                strData &= vbNewLine

                Dim Intf_inf = $"{UId};{ctx.Owner.OWN_ID};{ctx.Depot.DPT_ID};"
                Dim UserData As String = $"{ctx.UserName};"
                ' Line index starts at 1 and follows row order.
                Dim iLinea As Integer = 1
                For Each row As DataRow In t.Rows
                    ' With id 57 and row values a1,b1, the first data line reads
                    ' "57;<owner>;<depot>;1;a1;b1;<user>;". It ends with a semicolon, while the
                    ' header line does not.
                    strData &= $"{Intf_inf}{iLinea.ToString()};{String.Join(";", row.ItemArray.Select(Function(item) item.ToString()))};{UserData}{vbNewLine}"
                    iLinea += 1
                Next


                If Not Directory.Exists(Directory.GetCurrentDirectory() & "\Temp\") Then
                    Directory.CreateDirectory(Directory.GetCurrentDirectory() & "\Temp\")
                End If
                ' False overwrites any existing file with the same id.
                Dim writer As New StreamWriter(Directory.GetCurrentDirectory() & "\Temp\lpn_relocate_" & UId & ".csv", False)
                writer.Write(strData)
                writer.Close()


            Else
                MsgBox(Util.GetResxMessage("VinLpnRelocateInterfaceFileNotFoundAlert") & sFileName, MsgBoxStyle.Exclamation)
            End If

        Catch ex As Exception
            ' Rethrown so the error reaches the worker's completion handler.
            Throw

        End Try

    End Sub
    ''' <summary>
    ''' Empties the item table each time the form is shown.
    ''' </summary>
    Private Sub LoadMoves()
        If htItems IsNot Nothing Then
            htItems.Clear()
        End If
    End Sub


    ''' <summary>
    ''' Existing "table" and "ColumnsProperties" entries are removed first, because Hashtable.Add
    ''' throws on a key that is already present.
    ''' </summary>
    Public Function GetParametros() As Hashtable
        If parametros.ContainsKey("table") Then
            parametros.Remove("table")
        End If

        If parametros.ContainsKey("ColumnsProperties") Then
            parametros.Remove("ColumnsProperties")
        End If

        For Each item In lcp
            Dim label As String = item.ColumnLabel
            If label = "Permitido" Then
                item.Update(item)
            End If

        Next

        parametros.Add("table", t)
        parametros.Add("ColumnsProperties", lcp)
        Return parametros
    End Function

    ''' <summary>
    ''' ColumnName must match a column of the grid's bound table, which comes from the sheet's
    ''' headers.
    ''' </summary>
    Private Sub ApplyCustomStyleDColumn(ColumnName As String, Header As String, Width As Integer, Index As Integer,
                                        Optional IsReadOnly As Boolean = True,
                                        Optional Align As DataGridViewContentAlignment = DataGridViewContentAlignment.MiddleLeft)
        DataGridView1.Columns(ColumnName).Visible = True
        DataGridView1.Columns(ColumnName).HeaderText = Header
        DataGridView1.Columns(ColumnName).Width = Width
        DataGridView1.Columns(ColumnName).DisplayIndex = Index
        DataGridView1.Columns(ColumnName).ReadOnly = IsReadOnly
        DataGridView1.Columns(ColumnName).DefaultCellStyle.Alignment = Align
    End Sub

    ''' <summary>
    ''' Hides every column, then shows only the LPN code and location as the first two read-only
    ''' columns.
    ''' </summary>
    Private Sub ApplyCustomStyleDG1()
        For Each column As DataGridViewColumn In DataGridView1.Columns
            column.Visible = False
        Next

        ApplyCustomStyleDColumn(cLRLD_LPN_CODE, cLRLD_LPN_CODE, 100, 0, True)
        ApplyCustomStyleDColumn(cLRLD_LOCATION, cLRLD_LOCATION, 100, 1, True)

    End Sub


    ''' <summary>
    ''' Shadows the base Show so the item table is cleared after the form appears.
    ''' </summary>
    Sub Show()
        MyBase.Show()
        LoadMoves()

    End Sub

    Private Sub InterfaceLpnRelocateForm2_Load(sender As Object, e As EventArgs) Handles Me.Load
        Me.WindowState = FormWindowState.Maximized
    End Sub

#Region "BackgroundWorker"
    Private WithEvents BackgroundWorker1 As BackgroundWorker = New BackgroundWorker()

    ''' <summary>
    ''' The IsBusy check stops a second load while one is running. The parent form must be an
    ''' InterfaceLpnRelocateMDI, or the DirectCast below throws.
    ''' </summary>
    Sub StartWorker1()
        ' start the Long thread task
        If Me.BackgroundWorker1.IsBusy <> True Then

            LoadingCircle1.NumberSpoke = 90
            LoadingCircle1.SpokeThickness = 3
            LoadingCircle1.InnerCircleRadius = 20
            LoadingCircle1.OuterCircleRadius = 25
            LoadingCircle1.RotationSpeed = 10
            LoadingCircle1.Visible = True
            LoadingCircle1.Active = True

            Me.BackgroundWorker1.RunWorkerAsync()

            ' Back and Next stay disabled until RunWorkerCompleted turns them back on.
            DirectCast(Me.ParentForm, InterfaceLpnRelocateMDI).BtnBack.Enabled = False

            DirectCast(Me.ParentForm, InterfaceLpnRelocateMDI).BtnNext.Enabled = False

        End If

    End Sub

    Private Sub BackgroundWorker1_DoWork(ByVal sender As System.Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles BackgroundWorker1.DoWork
        Try
            ' Any error from reading is passed on and reaches RunWorkerCompleted through e.Error.
            Initialize(ctx, parametros)

        Catch
            Throw
        End Try
    End Sub

    ''' <summary>
    ''' On error only Back is enabled again, so the user cannot move forward without a loaded table.
    ''' </summary>
    Private Sub BackgroundWorker1_RunWorkerCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles BackgroundWorker1.RunWorkerCompleted
        Try
            LoadingCircle1.Visible = False
            LoadingCircle1.Active = False
            If e.Error IsNot Nothing Then
                DirectCast(Me.ParentForm, InterfaceLpnRelocateMDI).BtnBack.Enabled = True
                MsgBox(e.Error.Message, MsgBoxStyle.Exclamation)
                Return
            End If
            ' Binding must come before ApplyCustomStyleDG1, because the grid's columns exist only
            ' once the table is set.
            DataGridView1.DataSource = t

            DirectCast(Me.ParentForm, InterfaceLpnRelocateMDI).BtnBack.Enabled = True

            DirectCast(Me.ParentForm, InterfaceLpnRelocateMDI).BtnNext.Enabled = True

            ' Hands the process id and row count to the parent, which is where later steps read
            ' them.
            DirectCast(Me.ParentForm, InterfaceLpnRelocateMDI).Uid = UId
            DirectCast(Me.ParentForm, InterfaceLpnRelocateMDI).CountRegister = CountRegister

            ApplyCustomStyleDG1()

        Catch ex As Exception
            Throw
        End Try

    End Sub
#End Region

End Class
