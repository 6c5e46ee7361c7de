Imports ExcelDataReader

''' <summary>
''' Reads the import wizards' Excel workbooks (.xls and .xlsx) through ExcelDataReader, in the shapes
''' the wizards used to get from the OleDb Excel providers: sheets listed as "name$", and a sheet's
''' first row giving the column names (HDR=Yes).
''' </summary>
Public Module ExcelWorkbook

    ''' <summary>
    ''' One row per sheet, its name in column TABLE_NAME with a trailing "$".
    ''' </summary>
    Public Function GetSheets(ByVal sFileName As String) As DataTable
        Dim sheets As New DataTable
        sheets.Columns.Add("TABLE_NAME")
        Using stream As IO.FileStream = IO.File.OpenRead(sFileName), reader As IExcelDataReader = ExcelReaderFactory.CreateReader(stream)
            Do
                sheets.Rows.Add(reader.Name & "$")
            Loop While reader.NextResult()
        End Using
        Return sheets
    End Function

    ''' <summary>
    ''' Adds the sheet named sSheetName ("name$") to ds: the first row names the columns, every
    ''' further row is a data row, empty cells are DBNull. An unknown sheet adds nothing.
    ''' </summary>
    Public Sub FillSheet(ByVal ds As DataSet, ByVal sFileName As String, ByVal sSheetName As String)
        Using stream As IO.FileStream = IO.File.OpenRead(sFileName), reader As IExcelDataReader = ExcelReaderFactory.CreateReader(stream)
            Do
                If reader.Name & "$" = sSheetName AndAlso reader.Read() Then
                    Dim sheet As DataTable = ds.Tables.Add(reader.Name)
                    For i As Integer = 0 To reader.FieldCount - 1
                        sheet.Columns.Add(Convert.ToString(reader.GetValue(i)), GetType(Object))
                    Next
                    Dim values(reader.FieldCount - 1) As Object
                    While reader.Read()
                        For i As Integer = 0 To values.Length - 1
                            values(i) = reader.GetValue(i)
                        Next
                        sheet.Rows.Add(values)
                    End While
                End If
            Loop While reader.NextResult()
        End Using
    End Sub

End Module
