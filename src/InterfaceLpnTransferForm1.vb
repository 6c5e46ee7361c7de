' Lets the user pick an Excel workbook, lists its worksheets and hands the chosen file, extension
' and sheet to the caller through a shared Hashtable. Initialize stores the security context and
' the caller's table and sets the localized captions. The review button opens a file dialog, takes
' the extension into TypeFile, and fills CmbSheet through ImportExcel. The caller is then expected
' to call ValidateConstrains, and GetParameters to read the selection.
Imports System.IO
Imports System.Collections
Imports System.Data.OleDb
Imports Oracle.DataAccess.Client

Public Class InterfaceLpnTransferForm1

    Dim ctx As SWSecure.SecurityContext
    Private Service As IServiceMain = New ServiceMain()
    Dim Parameters As Hashtable = New Hashtable
    Dim TypeFile As String = ""

#Region "Methods"
    ''' <summary>
    '''                  Metodos de implementacion de la clase
    ''' </summary>
    Public Sub Initialize(ByRef _ctx As SWSecure.SecurityContext, ByRef _Parameters As Hashtable)
        ctx = _ctx
        ' Hashtable is a reference type, so GetParameters later writes into the caller's own
        ' table.
        Parameters = _Parameters
        SetResources()
    End Sub
    Private Sub SetResources()
        Text = Util.GetResxMessage("VinLpnTransferInterfaceNameFrm")
        BtnReview.Text = Util.GetResxMessage("AppReviewBtn")
        GrpSelectFile.Text = Util.GetResxMessage("VinLpnTransferInterfaceGrpSelectFileLbl")
        LblInfoFiles.Text = Util.GetResxMessage("VinLpnTransferInterfaceInfoFilesLbl")
        LblOriginData.Text = Util.GetResxMessage("VinLpnTransferInterfaceOriginDataLbl")
    End Sub
    Private Sub ValidateFile()
        Dim fdlg As OpenFileDialog = New OpenFileDialog()
        'sets an initial directory that must exist on the computer. 
        fdlg.InitialDirectory = "c:\"
        fdlg.Filter = "Excel files (*.xls)|*.xls|All files (*.*)|*.*"
        ' Index 2 selects "All files", so any file can be chosen and a non-Excel one is rejected
        ' later by IsEnableFile.
        fdlg.FilterIndex = 2
        ''Set the restore directory property to true 
        fdlg.RestoreDirectory = True
        If fdlg.ShowDialog() = DialogResult.OK Then
            Try
                TxtBook.Text = fdlg.FileName
                TxtBook.Text = fdlg.FileName
                Dim Tell As String = fdlg.SafeFileName.ToString
                ' The extension is taken after the last dot, e.g. "data.v2.xlsx" gives "xlsx"; a
                ' name with no dot yields the whole name, which IsEnableFile then rejects.
                Dim StrArray() As String = Tell.Split("."c)
                TypeFile = StrArray(StrArray.Length - 1)
                ImportExcel(TxtBook.Text, TypeFile)
            Catch ex As Exception
                ' Any failure while reading the workbook is reported with its message and leaves
                ' the form as it was.
                MessageBox.Show(Util.GetResxMessage("TmtInterfaceReadAlert") + ex.Message, Util.GetResxMessage("TmtInterfaceNotValidAlert"), MessageBoxButtons.OK, MessageBoxIcon.Information, MessageBoxDefaultButton.Button1)
            End Try
        End If
    End Sub

    Private Sub BtnReview_Click(sender As Object, e As EventArgs) Handles BtnReview.Click
        ValidateFile()
    End Sub
    ''' <summary>
    ''' Función discreta del tipo de archivo de carga Tabla Temporal
    ''' </summary>
    Private Function IsEnableFile(sFileExt As String) As Boolean
        Dim sMessage As String = ""
        IsEnableFile = True
        Dim sCodes() As String = {"xls", "xlsx"}
        ' The check ignores case, so "XLSX" is accepted as "xlsx"; only these two extensions pass.
        If Not sCodes.Contains(sFileExt.ToLower) Then
            sMessage += Util.GetResxMessage("TmtInterfaceInvalidFileAlert") + vbLf
            IsEnableFile = False
        End If
        If Not IsEnableFile Then
            MessageBox.Show(sMessage, Util.GetResxMessage("TmtInterfaceNotValidAlert"), MessageBoxButtons.OK, MessageBoxIcon.Information, MessageBoxDefaultButton.Button1)
        End If
    End Function

    Private Sub ImportExcel(ByVal sFileName As String, sFileExt As String)
        Try
            Dim sConnectionString As String
            ' Clearing first keeps sheets from a previously chosen workbook out of the list, even
            ' when the new file is missing or rejected.
            CmbSheet.Items.Clear()
            ' A path that does not exist is skipped with no message; ValidateConstrains reports it
            ' instead.
            If File.Exists(sFileName) Then
                sConnectionString = ""
                If IsEnableFile(sFileExt) Then
                    If sFileExt.ToLower = "xlsx" Then
                        sConnectionString = "Provider=Microsoft.ACE.OLEDB.12.0; Data Source=" & sFileName & "; Extended Properties=""Excel 12.0 Xml;HDR=Yes"""
                    Else
                        sConnectionString = "provider=Microsoft.Jet.OLEDB.4.0; data source=" & sFileName & "; Extended Properties=Excel 8.0;"
                    End If

                    Using dt As DataTable = ExcelWorkbook.GetSheets(sFileName)
                        'Obtenemos los nombres de las hojas de cálculo para ponerlos en el combo:
                        ' Each worksheet is listed with a trailing "$".
                        For Each dr As DataRow In dt.Rows
                            CmbSheet.Items.Add(dr("TABLE_NAME"))
                            ' A sheet named TemplateItems is preselected if present; otherwise
                            ' nothing is selected and the user must choose.
                            If dr("TABLE_NAME") = "TemplateItems$" Then
                                CmbSheet.SelectedItem = dr("TABLE_NAME")
                            End If
                        Next dr
                    End Using
                Else
                    ' On a rejected extension the path is cleared so ValidateConstrains fails on
                    ' an empty book.
                    TxtBook.Text = ""
                    CmbSheet.Items.Clear()
                End If
            End If

        Catch ex As Exception
            MessageBox.Show(ex.Message, Util.GetResxMessage("TmtInterfaceNotValidAlert"), MessageBoxButtons.OK, MessageBoxIcon.Information, MessageBoxDefaultButton.Button1)
        End Try
    End Sub
    Public Function GetParameters() As Hashtable
        ' Hashtable.Add throws on an existing key, so the old entries are removed first and
        ' repeated calls simply replace the values.
        If Parameters.ContainsKey("tipoArchivo") Then Parameters.Remove("tipoArchivo")
        If Parameters.ContainsKey("archivo") Then Parameters.Remove("archivo")
        If Parameters.ContainsKey("hoja") Then Parameters.Remove("hoja")
        Parameters.Add("tipoArchivo", TypeFile)
        Parameters.Add("archivo", TxtBook.Text)
        Parameters.Add("hoja", CmbSheet.Text)
        Return Parameters
    End Function
    Public Function ValidateConstrains() As Boolean
        Dim sMessageBox As String = ""
        ValidateConstrains = True
        ' Every check runs; when several fail, the message of the last failing one is shown, e.g.
        ' an empty path also fails the existence check and shows that message.
        If TxtBook.Text = "" Then
            sMessageBox = Util.GetResxMessage("VinLpnTransferInterfaceBookAlertBtn")
            ValidateConstrains = False
        End If
        If Not System.IO.File.Exists(TxtBook.Text) Then
            sMessageBox = Util.GetResxMessage("VinLpnTransferInterfaceFileNoExitsAlertBtn")
            ValidateConstrains = False
        End If
        ' An empty sheet selection fails here, so a workbook whose sheets were listed but none
        ' chosen is not accepted.
        If CmbSheet.Text = "TemplateItems" Or String.IsNullOrEmpty(CmbSheet.Text) Then
            sMessageBox = Util.GetResxMessage("VinLpnTransferInterfaceSheetAlertBtn")
            ValidateConstrains = False
        End If
        If Not ValidateConstrains Then
            MessageBox.Show(sMessageBox, Util.GetResxMessage("VinLpnTransferInterfaceNotValidBtn"), MessageBoxButtons.OK, MessageBoxIcon.Information, MessageBoxDefaultButton.Button1)
        End If
    End Function
#End Region

    Private Sub InterfaceLpnTransferForm1_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' The form always opens maximized.
        Me.WindowState = FormWindowState.Maximized
    End Sub
End Class
