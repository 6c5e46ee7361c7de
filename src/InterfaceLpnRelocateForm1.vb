''' <summary>
''' Lets the user pick a spreadsheet file, lists its sheets and hands the chosen path, extension and
''' sheet name back through a shared Hashtable. Initialize must run first: it keeps the caller's
''' context and parameter table and sets localized captions. The review button opens a file dialog,
''' takes the extension from the file name and passes both to ImportExcel, which checks the
''' extension and fills the sheet list. Callers are expected to call ValidateConstrains and then
''' GetParameters, which writes three keys into that same table.
''' </summary>
Public Class InterfaceLpnRelocateForm1
    Private ctx As SWSecure.SecurityContext
    Private Service As IServiceMain = New ServiceMain
    Private Parameters As New Hashtable
    Private TypeFile As String = ""

    ''' <summary>
    ''' Hashtable is a reference type, so GetParameters later changes the caller's own table rather
    ''' than a copy.
    ''' </summary>
    Public Sub Initialize(ByRef _ctx As SWSecure.SecurityContext, ByRef _Parameters As Hashtable)
        ctx = _ctx
        Parameters = _Parameters
        SetResources()
    End Sub

    Private Sub SetResources()
        Me.Text = Util.GetResxMessage("VinLpnRelocateInterfaceNameFrm")
        BtnReview.Text = Util.GetResxMessage("AppReviewBtn")
        GrpSelectFile.Text = Util.GetResxMessage("VinLpnRelocateInterfaceGrpSelectFileLbl")
        LblInfoFiles.Text = Util.GetResxMessage("VinLpnRelocateInterfaceInfoFilesLbl")
        LblOriginData.Text = Util.GetResxMessage("VinLpnRelocateInterfaceOriginDataLbl")
    End Sub

    Private Sub ValidateFile()
        Dim txtExt As String()
        Dim openFileDialog As New OpenFileDialog()
        openFileDialog.InitialDirectory = "c:\"
        openFileDialog.Filter = "Excel files (*.xls)|*.xls|All files (*.*)|*.*"
        openFileDialog.FilterIndex = 2
        openFileDialog.RestoreDirectory = True

        ' If the dialog is cancelled, the path, TypeFile and sheet list keep their earlier values.
        If openFileDialog.ShowDialog() = DialogResult.OK Then
            Try
                TxtBook.Text = openFileDialog.FileName
                TxtBook.Text = openFileDialog.FileName
                Dim UnLoadedFile As String = openFileDialog.SafeFileName.ToString()
                ' The extension is the text after the last dot. For example, "stock.data.xlsx"
                ' splits into three parts and TypeFile becomes "xlsx". A name with no dot makes
                ' the whole name the extension.
                txtExt = UnLoadedFile.Split(New [Char]() {"."c})
                TypeFile = txtExt(txtExt.Length - 1)

                ImportExcel(TxtBook.Text, TypeFile)
            Catch ex As Exception
                MessageBox.Show(Util.GetResxMessage("TmtInterfaceReadAlert") + ex.Message, Util.GetResxMessage("TmtInterfaceNotValidAlert"), MessageBoxButtons.OK, MessageBoxIcon.Asterisk, MessageBoxDefaultButton.Button1)
            End Try
        End If
    End Sub

    Private Sub BtnReview_Click(sender As Object, e As EventArgs) Handles BtnReview.Click
        ValidateFile()
    End Sub

    ''' <summary>
    ''' The check ignores case because of ToLower, so "XLSX" passes. On rejection the user sees the
    ''' message and the method returns False.
    ''' </summary>
    Private Function IsEnableFile(ByVal sFileExt As String) As Boolean
        Dim MsgError As String = ""
        Dim IsEnableF As Boolean = True
        Dim lsAcceptExt() As String = {"xls", "xlsx"}

        If lsAcceptExt.Contains(sFileExt.ToLower()) = False Then
            MsgError &= Util.GetResxMessage("TmtInterfaceInvalidFileAlert") & vbLf
            IsEnableF = False
        End If

        If IsEnableF = False Then
            MessageBox.Show(MsgError, Util.GetResxMessage("TmtInterfaceNotValidAlert"), MessageBoxButtons.OK, MessageBoxIcon.Asterisk, MessageBoxDefaultButton.Button1)
        End If

        Return IsEnableF
    End Function

    Private Sub ImportExcel(ByVal sFileName As String, ByVal sFileExt As String)
        Try
            ' The list is cleared before anything else, so a missing or rejected file leaves no
            ' sheet names from an earlier pick.
            CmbSheet.Items.Clear()
            ' A path that does not exist is skipped without a message, leaving the sheet list
            ' empty.
            If System.IO.File.Exists(sFileName) Then
                Dim connstring As String = ""

                If IsEnableFile(sFileExt) Then
                    If sFileExt.ToLower = "xlsx" Then
                        'Nueva funcionalidad para ver *.xlsx Office 2012
                        connstring = "Provider=Microsoft.ACE.OLEDB.12.0; Data Source=" & sFileName & "; Extended Properties=""Excel 12.0 Xml;HDR=Yes"""
                    Else
                        connstring = "provider=Microsoft.Jet.OLEDB.4.0; data source=" & sFileName & "; Extended Properties=Excel 8.0;"
                    End If

                    ' Each row of the returned table supplies a sheet name from its TABLE_NAME
                    ' column. The Using block disposes the table once the list is filled.
                    Using fullTable As System.Data.DataTable = ExcelWorkbook.GetSheets(sFileName)

                        For Each row As System.Data.DataRow In fullTable.Rows
                            CmbSheet.Items.Add(row("TABLE_NAME"))
                            ' A sheet named "TemplateItems$" is preselected when present;
                            ' otherwise no sheet is selected.
                            If row("TABLE_NAME") = "TemplateItems$" Then
                                CmbSheet.SelectedItem = row("TABLE_NAME")
                            End If
                        Next
                    End Using
                Else
                    ' Clearing the path on a rejected extension makes a later ValidateConstrains
                    ' fail.
                    TxtBook.Text = ""
                    CmbSheet.Items.Clear()
                End If
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message, Util.GetResxMessage("TmtInterfaceNotValidAlert"), MessageBoxButtons.OK, MessageBoxIcon.Asterisk, MessageBoxDefaultButton.Button1)
        End Try
    End Sub

    Public Function GetParameters() As Hashtable
        ' Removing existing keys before Add lets this method run repeatedly; Hashtable.Add throws
        ' on a duplicate key.
        If Parameters.ContainsKey("tipoArchivo") Then Parameters.Remove("tipoArchivo")
        If Parameters.ContainsKey("archivo") Then Parameters.Remove("archivo")
        If Parameters.ContainsKey("hoja") Then Parameters.Remove("hoja")
        Parameters.Add("tipoArchivo", TypeFile)
        Parameters.Add("archivo", TxtBook.Text)
        ' CmbSheet.Text holds the selected sheet name, such as "TemplateItems$", or an empty
        ' string when nothing is chosen.
        Parameters.Add("hoja", CmbSheet.Text)
        Return Parameters
    End Function

    ''' <summary>
    ''' The checks run in order and each failure overwrites msgError, so only the last failing
    ''' message is shown. For example, an empty path fails both the empty-path and file-exists
    ''' checks and shows the missing-file message.
    ''' </summary>
    Public Function ValidateConstrains() As Boolean
        Dim msgError As String = ""
        Dim bEnable = True

        If TxtBook.Text = "" Then
            msgError = Util.GetResxMessage("VinLpnRelocateInterfaceBookAlertBtn")
            bEnable = False
        End If

        If Not System.IO.File.Exists(TxtBook.Text) Then
            msgError = Util.GetResxMessage("VinLpnRelocateInterfaceFileNoExitsAlertBtn")
            bEnable = False
        End If

        ' The sheet check rejects an empty name and the exact text "TemplateItems".
        If CmbSheet.Text = "TemplateItems" Or String.IsNullOrEmpty(CmbSheet.Text) Then
            msgError = Util.GetResxMessage("VinLpnRelocateInterfaceSheetAlertBtn")
            bEnable = False
        End If

        If bEnable = False Then
            MessageBox.Show(msgError, Util.GetResxMessage("VinLpnRelocateInterfaceNotValidBtn"), MessageBoxButtons.OK, MessageBoxIcon.Asterisk, MessageBoxDefaultButton.Button1)
        End If

        Return bEnable
    End Function

    Private Sub InterfaceLpnRelocateForm1_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' The form always opens maximized.
        Me.WindowState = FormWindowState.Maximized
    End Sub
End Class
