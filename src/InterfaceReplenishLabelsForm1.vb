' Lets the user pick an Excel workbook, lists its sheets for selection and passes the chosen file,
' extension and sheet back through a Hashtable shared with the caller. A click on BtnReview opens
' a file dialog. ValidateFile takes the extension from the chosen name and calls ImportExcel.
' ImportExcel checks the extension with IsEnableFile and fills CmbSheet from
' ExcelWorkbook.GetSheets. ValidateConstrains checks the current path and sheet, and GetParameters
' writes them into the shared table.
Imports PRIVEREL.ClsEnumerations
Imports SWSecure
Imports PRIVEREL.Util

Public Class InterfaceReplenishLabelsForm1
    Private ctx As SecurityContext
    Private Service As IServiceMain = New ServiceMain()
    Private Parameters As Hashtable = New Hashtable()
    Private TypeFile As String = ""

    Public Sub New()

        ' Llamada necesaria para el diseñador.
        InitializeComponent()

        ' Agregue cualquier inicialización después de la llamada a InitializeComponent().

    End Sub

    ''' <summary>
    ''' The caller's Hashtable object itself is kept, so keys that GetParameters adds later are
    ''' visible to the caller through the same instance. Captions are set here rather than in the
    ''' constructor.
    ''' </summary>
    Public Sub Initialize(ByRef _ctx As SecurityContext, ByRef _Parameters As Hashtable)
        ctx = _ctx
        Parameters = _Parameters
        SetResources()
    End Sub

    Private Sub SetResources()

        Me.Name = GetResxMessage("VinLpnRelocateInterfaceNameFrm")

        BtnReview.Text = GetResxMessage("AppReviewBtn")
        GrpSelectFile.Text = GetResxMessage("VinReplenishLabelsInterfaceGrpSelectFileLbl")
        LblInfoFiles.Text = GetResxMessage("VinLpnRelocateInterfaceInfoFilesLbl")
        LblOriginData.Text = GetResxMessage("VinLpnRelocateInterfaceOriginDataLbl")
    End Sub

    Private Sub ValidateFile()
        Dim openFileDialog1 As Windows.Forms.OpenFileDialog = New Windows.Forms.OpenFileDialog()

        openFileDialog1.InitialDirectory = "c:\"
        openFileDialog1.Filter = "Excel files (*.xls)|*.xls|All files (*.*)|*.*"
        ' FilterIndex is one-based, so 2 preselects "All files". Any extension can therefore be
        ' chosen, and IsEnableFile rejects the ones it does not accept.
        openFileDialog1.FilterIndex = 2
        openFileDialog1.RestoreDirectory = True

        If openFileDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
            Try
                TxtBook.Text = openFileDialog1.FileName
                TxtBook.Text = openFileDialog1.FileName
                ' The extension is whatever follows the last dot. For example, "stock.v2.xlsx"
                ' splits into three parts and gives "xlsx". A name without a dot gives the whole
                ' name, which IsEnableFile then rejects.
                Dim nameFile As String() = openFileDialog1.SafeFileName.ToString().Split("."c)

                TypeFile = nameFile(nameFile.Length - 1)
                ImportExcel(TxtBook.Text, TypeFile)
            Catch Ex As Exception
                ' Any exception raised while handling the chosen file is shown with its text
                ' appended to the alert. TypeFile keeps the value it was given before the failure.
                MessageBox.Show(GetResxMessage("TmtInterfaceReadAlert") & Ex.Message, GetResxMessage("TmtInterfaceNotValidAlert"), MessageBoxButtons.OK, MessageBoxIcon.Asterisk, MessageBoxDefaultButton.Button1)
            End Try
        End If
    End Sub

    Private Sub BtnReview_Click(sender As Object, e As EventArgs) Handles BtnReview.Click
        ValidateFile()
    End Sub

    Private Function IsEnableFile(ByVal sFileExt As String) As Boolean
        Dim Message As String = ""
        Dim valido As Boolean = True
        ' New String(1) has an upper bound of 1, so it holds exactly these two entries. The input
        ' is lowercased before the check, so "XLS" is accepted.
        Dim ExtensionValida As String() = New String(1) {"xls", "xlsx"}

        If Not ExtensionValida.Contains(sFileExt.ToLower) Then
            Message += GetResxMessage("TmtInterfaceInvalidFileAlert") & vbLf
            valido = False
        End If

        If Not valido Then
            MessageBox.Show(Message, GetResxMessage("TmtInterfaceNotValidAlert"), MessageBoxButtons.OK, MessageBoxIcon.Asterisk, MessageBoxDefaultButton.Button1)
        End If

        Return valido
    End Function

    Private Sub ImportExcel(ByVal sFileName As String, ByVal sFileExt As String)
        Try

            ' The list is emptied first, so a missing, rejected or unreadable file leaves no sheet
            ' names from a previously chosen workbook.
            CmbSheet.Items.Clear()
            If System.IO.File.Exists(sFileName) Then
                Dim ConStr As String = ""

                If IsEnableFile(sFileExt) Then
                    ' This comparison ignores case, so "xlsx" in any case opens through
                    ' ACE and every other accepted extension goes through Jet.
                    If sFileExt.ToLower = "xlsx" Then
                        ConStr = "Provider=Microsoft.ACE.OLEDB.12.0; Data Source=" + sFileName + "; Extended Properties=""Excel 12.0 Xml;HDR=Yes"";"
                    Else
                        ConStr = "provider=Microsoft.Jet.OLEDB.4.0; data source=" + sFileName + "; Extended Properties=Excel 8.0;"
                    End If

                    Using dt As Data.DataTable = ExcelWorkbook.GetSheets(sFileName)

                        For Each row As DataRow In dt.Rows
                            CmbSheet.Items.Add(row("TABLE_NAME"))

                            ' Sheet names listed through OLE DB end in "$". This match therefore
                            ' finds the TemplateItems worksheet and preselects it when the
                            ' workbook has one.
                            If row("TABLE_NAME") = "TemplateItems$" Then
                                CmbSheet.SelectedItem = row("TABLE_NAME")
                            End If
                        Next
                    End Using
                Else
                    ' After a rejected extension the path is cleared, so a later
                    ' ValidateConstrains call fails on the empty book.
                    TxtBook.Text = ""
                    CmbSheet.Items.Clear()
                End If

            End If
        Catch ex As Exception
            ' Errors are reported but not rethrown, so the form stays open and the sheet list may
            ' be empty.
            MessageBox.Show(ex.Message, GetResxMessage("TmtInterfaceNotValidAlert"), MessageBoxButtons.OK, MessageBoxIcon.Asterisk, MessageBoxDefaultButton.Button1)
        End Try
    End Sub


    ''' <summary>
    ''' Existing keys are removed first because Hashtable.Add throws on a duplicate key, which lets
    ''' this be called any number of times. The result might hold, for example, "xlsx", the full
    ''' path and "TemplateItems$".
    ''' </summary>
    Public Function GetParameters() As Hashtable
        If Parameters.ContainsKey("tipoArchivo") Then
            Parameters.Remove("tipoArchivo")
        End If

        If Parameters.ContainsKey("archivo") Then
            Parameters.Remove("archivo")
        End If

        If Parameters.ContainsKey("hoja") Then
            Parameters.Remove("hoja")
        End If

        Parameters.Add("tipoArchivo", TypeFile)
        Parameters.Add("archivo", TxtBook.Text)
        Parameters.Add("hoja", CmbSheet.Text)

        Return Parameters
    End Function

    ''' <summary>
    ''' Each failing check overwrites Message, so only the last failing check's alert is shown. For
    ''' example, an empty path with no sheet selected shows only the sheet alert.
    ''' </summary>
    Public Function ValidateConstrains() As Boolean
        Dim Message As String = ""
        Dim valido As Boolean = True

        If TxtBook.Text = "" Then
            Message = GetResxMessage("VinLpnRelocateInterfaceBookAlertBtn")
            valido = False
        End If

        If Not System.IO.File.Exists(TxtBook.Text) Then
            Message = GetResxMessage("VinLpnRelocateInterfaceFileNoExitsAlertBtn")
            valido = False
        End If

        If CmbSheet.Text = "TemplateItems" Or String.IsNullOrEmpty(CmbSheet.Text) Then
            Message = GetResxMessage("VinLpnRelocateInterfaceSheetAlertBtn")
            valido = False
        End If

        If Not valido Then
            MessageBox.Show(Message, GetResxMessage("VinLpnRelocateInterfaceNotValidBtn"), MessageBoxButtons.OK, MessageBoxIcon.Asterisk, MessageBoxDefaultButton.Button1)
        End If

        Return valido
    End Function

    Private Sub InterfaceReplenishLabelsForm1_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' The form is maximized each time it loads.
        Me.WindowState = FormWindowState.Maximized
    End Sub
End Class
