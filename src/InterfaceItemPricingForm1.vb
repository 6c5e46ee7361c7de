' Lets the user pick a spreadsheet file, lists the entries returned by ExcelWorkbook.GetSheets in
' CmbSheet, and hands the chosen path, extension and sheet back through a shared hashtable. A
' click on BtnReview runs ValidateFile, which opens the dialog, derives TypeFile and calls
' ImportExcel; ImportExcel checks the extension with IsEnableFile before filling the combo.
' TxtBook, CmbSheet and TypeFile are the state that the public ValidateConstrains and
' GetParameters read. Initialize supplies the security context and parameter table and localizes
' the captions.
Imports System.Windows.Forms
Imports SWSecure
Imports System.Data.OleDb

Public Class InterfaceItemPricingForm1

#Region "Global variables"
    Dim ctx As SecurityContext
    Dim Service As IServiceMain = New ServiceMain
    ''' <summary>
    ''' Initialize replaces this with the caller's hashtable, so the keys that GetParameters adds
    ''' land in the caller's own table.
    ''' </summary>
    Dim Parameters As New Hashtable
    ''' <summary>
    ''' Holds the text after the last dot of the chosen file name, for example "prices.v2.xlsx"
    ''' gives "xlsx"; a name with no dot gives the whole name.
    ''' </summary>
    Dim TypeFile As String = ""
#End Region

#Region "Constructor & Destructor"
    Public Sub New()
        InitializeComponent()
    End Sub
#End Region

#Region "Methods"

    Public Sub Initialize(ByRef _ctx As SecurityContext, ByRef _Parameters As Hashtable)
        ctx = _ctx
        Parameters = _Parameters
        SetResources()
    End Sub

    Private Sub SetResources()
        Me.Name = Util.GetResxMessage("VinLpnRelocateInterfaceNameFrm")
        Me.BtnReview.Text = Util.GetResxMessage("AppReviewBtn")
        Me.GrpSelectFile.Text = Util.GetResxMessage("VinItemPricingInterfaceGrpSelectFileLbl")
        Me.LblInfoFiles.Text = Util.GetResxMessage("VinLpnRelocateInterfaceInfoFilesLbl")
        Me.LblOriginData.Text = Util.GetResxMessage("VinLpnRelocateInterfaceOriginDataLbl")
    End Sub

    Private Sub ValidateFile()
        Dim openFileDialog1 As OpenFileDialog = New OpenFileDialog
        openFileDialog1.InitialDirectory = "c:\"
        openFileDialog1.Filter = "Excel files (*.xls)|*.xls|All files (*.*)|*.*"
        ' Index 2 preselects "All files", so any file can be chosen; only IsEnableFile limits the
        ' extension.
        openFileDialog1.FilterIndex = 2
        openFileDialog1.RestoreDirectory = True

        If openFileDialog1.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
            Dim arr() As String
            Try
                Me.TxtBook.Text = openFileDialog1.FileName
                Me.TxtBook.Text = openFileDialog1.FileName
                ' The split is on the bare file name rather than the full path, so dots in folder
                ' names do not affect TypeFile.
                arr = openFileDialog1.SafeFileName.ToString().Split(".")
                TypeFile = arr(arr.Length - 1)
                ImportExcel(Me.TxtBook.Text, TypeFile)
            Catch ex As Exception
                ' Any exception raised while reading is shown with its message appended to the
                ' localized alert text.
                MessageBox.Show(Util.GetResxMessage("TmtInterfaceReadAlert") & ex.Message,
                                Util.GetResxMessage("TmtInterfaceNotValidAlert"),
                                MessageBoxButtons.OK, MessageBoxIcon.Information, MessageBoxDefaultButton.Button1)
            End Try
        End If
    End Sub

    Private Sub BtnReview_Click(sender As Object, e As EventArgs) Handles BtnReview.Click
        ValidateFile()
    End Sub

    ''' <summary>
    ''' The extension is lowercased before the lookup, so "XLSX" and "Xls" are accepted too.
    ''' </summary>
    Private Function IsEnableFile(sFileExt As String) As Boolean
        Dim sErr As String = ""
        Dim BRes As Boolean = True
        Dim arrayEx As String() = {"xls", "xlsx"}
        If Not arrayEx.Contains(sFileExt.ToLower()) Then
            sErr &= Util.GetResxMessage("TmtInterfaceInvalidFileAlert") & vbLf
            BRes = False
        End If
        If Not BRes Then
            MessageBox.Show(
                sErr,
                Util.GetResxMessage("TmtInterfaceNotValidAlert"),
                MessageBoxButtons.OK,
                MessageBoxIcon.Information, MessageBoxDefaultButton.Button1)
        End If
        Return BRes
    End Function

    Private Sub ImportExcel(sFileName As String, sFileExt As String)
        Try
            Dim dtInfo As DataTable
            Dim strconn As String
            Dim row1 As DataRow

            ' The combo is cleared first, so a missing file leaves it empty while TxtBook keeps
            ' the path.
            CmbSheet.Items.Clear()
            If IO.File.Exists(sFileName) Then
                strconn = ""
                If IsEnableFile(sFileExt) Then
                    If sFileExt.ToLower() = "xlsx" Then
                        strconn = "Provider=Microsoft.ACE.OLEDB.12.0; Data Source=" & sFileName & "; Extended Properties=""Excel 12.0 Xml;HDR=Yes"""
                    Else
                        strconn = "provider=Microsoft.Jet.OLEDB.4.0; data source=" & sFileName & "; Extended Properties=Excel 8.0;"
                    End If

                    dtInfo = ExcelWorkbook.GetSheets(sFileName)
                    ' The Using block disposes the sheet table once the combo has been filled.
                    Using dtInfo

                        For Each row1 In dtInfo.Rows
                            CmbSheet.Items.Add(row1.Item("TABLE_NAME"))
                            ' A table named "TemplateItems$" becomes the preselected entry;
                            ' otherwise nothing is selected and CmbSheet.Text stays empty.
                            If row1.Item("TABLE_NAME") = "TemplateItems$" Then
                                CmbSheet.SelectedItem = row1.Item("TABLE_NAME")
                            End If
                        Next
                    End Using
                Else
                    ' A rejected extension clears the path as well, so ValidateConstrains then
                    ' fails on the empty book.
                    TxtBook.Text = ""
                    CmbSheet.Items.Clear()
                End If
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message,
                Util.GetResxMessage("TmtInterfaceNotValidAlert"),
                MessageBoxButtons.OK,
                MessageBoxIcon.Information, MessageBoxDefaultButton.Button1)
        End Try
    End Sub

    Public Function GetParameters() As Hashtable
        ' Hashtable.Add throws on a duplicate key, so the old values are removed first and
        ' repeated calls overwrite them.
        If Parameters.ContainsKey("tipoArchivo") Then Parameters.Remove("tipoArchivo")
        If Parameters.ContainsKey("archivo") Then Parameters.Remove("archivo")
        If Parameters.ContainsKey("hoja") Then Parameters.Remove("hoja")
        Parameters.Add("tipoArchivo", TypeFile)
        Parameters.Add("archivo", Me.TxtBook.Text)
        Parameters.Add("hoja", Me.CmbSheet.Text)

        Return Parameters
    End Function

    'Valida que existan los campos necesarios para efectuar la importacion
    Public Function ValidateConstrains() As Boolean
        Dim sErr As String = ""
        Dim BRes As Boolean = True
        ' Each failing check overwrites sErr, so only the last failure's message is shown: an
        ' empty path also fails File.Exists, which reports the file-not-found text.
        If Me.TxtBook.Text = "" Then
            sErr = Util.GetResxMessage("VinLpnRelocateInterfaceBookAlertBtn")
            BRes = False
        End If
        If Not IO.File.Exists(TxtBook.Text) Then
            sErr = Util.GetResxMessage("VinLpnRelocateInterfaceFileNoExitsAlertBtn")
            BRes = False
        End If

        ' An empty sheet choice fails here, which happens when the workbook has no
        ' "TemplateItems$" entry and the user selected none.
        If CmbSheet.Text = "TemplateItems" Or String.IsNullOrEmpty(CmbSheet.Text) Then
            sErr = Util.GetResxMessage("VinLpnRelocateInterfaceSheetAlertBtn")
            BRes = False
        End If

        If Not BRes Then
            MessageBox.Show(
                sErr,
                Util.GetResxMessage("VinLpnRelocateInterfaceNotValidBtn"),
                MessageBoxButtons.OK,
                MessageBoxIcon.Information, MessageBoxDefaultButton.Button1)
        End If
        Return BRes
    End Function

    Private Sub InterfaceItemPricingForm1_Load(sender As Object, e As EventArgs) Handles Me.Load
        ' The form always opens maximized.
        Me.WindowState = FormWindowState.Maximized
    End Sub
#End Region

End Class
