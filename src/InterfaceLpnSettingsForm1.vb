' Lets the user pick an Excel workbook, lists its sheets and hands the chosen file, its extension
' and its sheet back to the caller through a shared Hashtable. The caller first passes its
' security context and parameter table to Initialize, which also loads the localized captions.
' Clicking the review button opens a file dialog. ValidateFile then takes the extension from the
' chosen name, and ImportExcel checks it and fills the sheet combo. The caller uses
' ValidateConstrains to check the selection, then GetParameters to write the keys tipoArchivo,
' archivo and hoja into that same table.
Option Explicit On

Imports SWSecure
Imports System.Data.OleDb

Public Class InterfaceLpnSettingsForm1

#Region "Variables"


    Private ctx As SecurityContext
    Private Service As IServiceMain = New ServiceMain
    ''' <summary>
    ''' Initialize replaces this with the caller's table, so GetParameters writes into the caller's
    ''' own Hashtable object.
    ''' </summary>
    Private Parameters As Hashtable = New Hashtable
    ''' <summary>
    ''' Extension of the last chosen file, without the dot. It stays empty until a file is picked
    ''' and is passed on as tipoArchivo.
    ''' </summary>
    Private TypeFile As String = ""
#End Region

#Region "Events"
    Public Sub Initialize(ByRef _ctx As SecurityContext, ByRef _Parameters As Hashtable)

        ctx = _ctx
        Parameters = _Parameters


        SetResources()
    End Sub

    ''' <summary>
    ''' Captions come from resource keys through Util.GetResxMessage; this runs once, from
    ''' Initialize.
    ''' </summary>
    Private Sub SetResources()
        Me.Name = Util.GetResxMessage("VinLpnRelocateInterfaceNameFrm")

        BtnReview.Text = Util.GetResxMessage("AppReviewBtn")
        GrpSelectFile.Text = Util.GetResxMessage("VinLpnSettingsInterfaceGrpSelectFileLbl")
        LblInfoFiles.Text = Util.GetResxMessage("VinLpnRelocateInterfaceInfoFilesLbl")
        LblOriginData.Text = Util.GetResxMessage("VinLpnRelocateInterfaceOriginDataLbl")

    End Sub

    Private Sub ValidateFile()
        Dim SavePath As New OpenFileDialog
        SavePath.InitialDirectory = "c:\"
        SavePath.Filter = "Excel files (*.xls)|*.xls|All files (*.*)|*.*"
        ' Index 2 is the second filter entry, so the dialog opens showing all files rather than
        ' only .xls ones.
        SavePath.FilterIndex = 2
        SavePath.RestoreDirectory = True

        If SavePath.ShowDialog() = Windows.Forms.DialogResult.OK Then
            Try
                TxtBook.Text = SavePath.FileName
                TxtBook.Text = SavePath.FileName
                ' The text after the last dot is the extension: stock.v2.xlsx splits into stock,
                ' v2 and xlsx, so TypeFile becomes xlsx. A name with no dot yields the whole name,
                ' which IsEnableFile then rejects.
                Dim Split As String() = SavePath.SafeFileName.ToString.Split(".")
                TypeFile = Split(Split.Length - 1)
                ImportExcel(TxtBook.Text, TypeFile)

            Catch ex As Exception
                MessageBox.Show(Util.GetResxMessage("TmtInterfaceReadAlert") + ex.Message, Util.GetResxMessage("TmtInterfaceNotValidAlert"), MessageBoxButtons.OK, MessageBoxIcon.Information, MessageBoxDefaultButton.Button1)
            End Try
        End If
    End Sub

    Private Sub BtnReview_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnReview.Click
        ValidateFile()
    End Sub

    ''' <summary>
    ''' Compares the lowercased extension against xls and xlsx. On failure it shows the message
    ''' itself, so callers only need the Boolean.
    ''' </summary>
    Private Function IsEnableFile(ByVal sFileExt As String) As Boolean
        Dim strMessage As String = ""
        Dim flag As Boolean = True
        Dim myArray() As String = {"xls", "xlsx"}

        'validación de que el archivo cumpla con el formato permitido
        If Not myArray.Contains(sFileExt.ToLower) Then
            strMessage &= Util.GetResxMessage("TmtInterfaceInvalidFileAlert") & vbLf
            flag = False
        End If

        If flag = False Then
            'se muestra mensaje de error
            MessageBox.Show(strMessage, Util.GetResxMessage("TmtInterfaceNotValidAlert"), MessageBoxButtons.OK, MessageBoxIcon.Information, MessageBoxDefaultButton.Button1)
        End If

        Return flag

    End Function

    Private Sub ImportExcel(ByVal sFileName As String, ByVal sFileExt As String)

        Try
            ' Cleared first so sheets from a previously chosen workbook never linger; a missing
            ' file leaves the list empty and shows no message.
            CmbSheet.Items.Clear()

            If System.IO.File.Exists(sFileName) Then
                Dim Cnx As String = ""
                ' When the extension is rejected, the Else branch clears the path, so a later
                ' ValidateConstrains fails on it.
                If IsEnableFile(sFileExt) Then

                    If sFileExt.ToLower = "xlsx" Then
                        Cnx = "Provider=Microsoft.ACE.OLEDB.12.0; Data Source=" + sFileName + "; Extended Properties=""Excel 12.0 Xml;HDR=Yes"""
                    Else
                        Cnx = "provider=Microsoft.Jet.OLEDB.4.0; data source=" + sFileName + "; Extended Properties=Excel 8.0;"

                    End If

                    ' An unreadable workbook throws; the error is shown by the Catch below.
                    Using dt As DataTable = ExcelWorkbook.GetSheets(sFileName)
                        For Each dr As DataRow In dt.Rows
                            CmbSheet.Items.Add(dr("TABLE_NAME"))

                            ' Preselects the sheet whose table name is TemplateItems$ when the
                            ' workbook has one; otherwise nothing is selected.
                            If dr("TABLE_NAME") = "TemplateItems$" Then
                                CmbSheet.SelectedItem = dr("TABLE_NAME")
                            End If
                        Next
                    End Using

                Else
                    'Se limpia el control donde selecciono el archivo
                    TxtBook.Text = ""
                    CmbSheet.Items.Clear()
                End If

            End If

        Catch ex As Exception
            MessageBox.Show(ex.Message, Util.GetResxMessage("TmtInterfaceNotValidAlert"), MessageBoxButtons.OK, MessageBoxIcon.Information, MessageBoxDefaultButton.Button1)
        End Try

    End Sub

    Public Function GetParameters() As Hashtable

        ' Existing keys are removed before Add because Hashtable.Add throws on a duplicate key;
        ' this lets GetParameters be called repeatedly.
        Dim Value As Boolean = Parameters.ContainsKey("tipoArchivo")

        If Value = True Then
            Parameters.Remove("tipoArchivo")
        End If

        Dim ValueFile As Boolean = Parameters.ContainsKey("archivo")

        If ValueFile = True Then
            Parameters.Remove("archivo")
        End If

        Dim ValueSheet As Boolean = Parameters.ContainsKey("hoja")

        If ValueSheet = True Then
            Parameters.Remove("hoja")
        End If

        Parameters.Add("tipoArchivo", TypeFile)
        Parameters.Add("archivo", TxtBook.Text)
        ' hoja is whatever text the combo shows, whether typed or selected.
        Parameters.Add("hoja", CmbSheet.Text)

        Return Parameters

    End Function

    Public Function ValidateConstrains() As Boolean
        Dim msgError As String = ""
        Dim Value As Boolean = True

        ' Each failed check overwrites msgError, so only the last failure is shown. An empty path
        ' also fails File.Exists, so the user sees the missing-file message rather than the
        ' empty-path one.
        If TxtBook.Text = "" Then
            msgError = Util.GetResxMessage("VinLpnRelocateInterfaceBookAlertBtn")
            Value = False
        End If

        If Not System.IO.File.Exists(TxtBook.Text) Then
            msgError = Util.GetResxMessage("VinLpnRelocateInterfaceFileNoExitsAlertBtn")
            Value = False
        End If

        ' Rejects an empty sheet or the exact text TemplateItems. Or evaluates both sides, which
        ' does no harm here.
        If CmbSheet.Text = "TemplateItems" Or String.IsNullOrEmpty(CmbSheet.Text) Then
            msgError = Util.GetResxMessage("VinLpnRelocateInterfaceSheetAlertBtn")
            Value = False
        End If

        If Value = False Then
            MessageBox.Show(msgError, Util.GetResxMessage("VinLpnRelocateInterfaceNotValidBtn"), MessageBoxButtons.OK, MessageBoxIcon.Information, MessageBoxDefaultButton.Button1)
        End If

        Return Value

    End Function
#End Region

    ''' <summary>
    ''' The form is maximized on every load; all other setup happens in Initialize.
    ''' </summary>
    Private Sub InterfaceLpnSettingsForm1_Load(sender As Object, e As EventArgs) Handles Me.Load
        Me.WindowState = FormWindowState.Maximized
    End Sub
End Class
