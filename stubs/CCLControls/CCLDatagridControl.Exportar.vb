' Stand-in for CCLDatagridControl of the maker's grid control library (CCLControls), which can't
' be had: export of the grid's rows (visible columns, in the order shown) to a file, as the forms
' switch it on with CCLPermiteExportar (CSV text) and CCLPermiteExportarExcel (XML Spreadsheet
' 2003, which spreadsheet programs open); CCLVisualizarArchivoDeExcel opens the file afterwards.
Partial Public Class CCLDatagridControl

    Private Sub BotonExportar_Click(sender As Object, e As EventArgs)
        Dim filtros As New List(Of String)
        If _permiteExportarExcel Then filtros.Add("Hoja de cálculo XML (*.xml)|*.xml")
        If _permiteExportar Then filtros.Add("Texto separado por comas (*.csv)|*.csv")
        If filtros.Count = 0 Then Return
        Using dialogo As New SaveFileDialog() With {.Filter = String.Join("|", filtros), .FileName = Name, .OverwritePrompt = True}
            If dialogo.ShowDialog(Me) <> DialogResult.OK Then Return
            Try
                ExportarArchivo(dialogo.FileName)
                If CCLVisualizarArchivoDeExcel Then AbrirArchivo(dialogo.FileName)
            Catch ex As Exception
                CCLUtilidades.ShowError(ex)
            End Try
        End Using
    End Sub

    Private Sub AbrirArchivo(ruta As String)
        Try
            Process.Start(New ProcessStartInfo(ruta) With {.UseShellExecute = True})
        Catch ex As Exception When TypeOf ex Is ComponentModel.Win32Exception OrElse TypeOf ex Is InvalidOperationException OrElse TypeOf ex Is IO.FileNotFoundException
            CCLUtilidades.ShowAlert("Archivo guardado en " & ruta)
        End Try
    End Sub

    Private Function ColumnasVisibles() As List(Of DataGridViewColumn)
        Return _grilla.Columns.Cast(Of DataGridViewColumn)().Where(Function(c) c.Visible).OrderBy(Function(c) c.DisplayIndex).ToList()
    End Function

    ''' <summary>Writes the grid's rows to Ruta: XML Spreadsheet for .xml/.xls, CSV otherwise.</summary>
    Friend Sub ExportarArchivo(ruta As String)
        Dim ext As String = IO.Path.GetExtension(ruta).ToLowerInvariant()
        If ext = ".xml" OrElse ext = ".xls" Then
            ExportarHojaXml(ruta)
        Else
            ExportarCsv(ruta)
        End If
    End Sub

    Private Sub ExportarCsv(ruta As String)
        Dim sep As String = Globalization.CultureInfo.CurrentCulture.TextInfo.ListSeparator
        Dim columnas As List(Of DataGridViewColumn) = ColumnasVisibles()
        Dim campo As Func(Of String, String) =
            Function(texto)
                texto = If(texto, "")
                If texto.Contains(sep) OrElse texto.Contains("""") OrElse texto.Contains(vbCr) OrElse texto.Contains(vbLf) Then
                    Return """" & texto.Replace("""", """""") & """"
                End If
                Return texto
            End Function
        Using escritor As New IO.StreamWriter(ruta, False, New Text.UTF8Encoding(True))
            escritor.WriteLine(String.Join(sep, columnas.Select(Function(c) campo(c.HeaderText))))
            For Each fila As DataGridViewRow In _grilla.Rows
                If fila.IsNewRow Then Continue For
                escritor.WriteLine(String.Join(sep, columnas.Select(Function(c) campo(Convert.ToString(fila.Cells(c.Index).FormattedValue)))))
            Next
        End Using
    End Sub

    Private Sub ExportarHojaXml(ruta As String)
        Dim columnas As List(Of DataGridViewColumn) = ColumnasVisibles()
        Dim ss As String = "urn:schemas-microsoft-com:office:spreadsheet"
        Dim opciones As New Xml.XmlWriterSettings() With {.Indent = True, .Encoding = New Text.UTF8Encoding(False)}
        Using x As Xml.XmlWriter = Xml.XmlWriter.Create(ruta, opciones)
            x.WriteStartDocument()
            x.WriteProcessingInstruction("mso-application", "progid=""Excel.Sheet""")
            x.WriteStartElement("", "Workbook", ss)
            x.WriteAttributeString("xmlns", "ss", Nothing, ss)
            x.WriteStartElement("", "Worksheet", ss)
            x.WriteAttributeString("ss", "Name", ss, If(String.IsNullOrEmpty(Name), "Datos", Name))
            x.WriteStartElement("", "Table", ss)
            x.WriteStartElement("", "Row", ss)
            For Each c As DataGridViewColumn In columnas
                EscribirCelda(x, ss, "String", c.HeaderText)
            Next
            x.WriteEndElement()
            For Each fila As DataGridViewRow In _grilla.Rows
                If fila.IsNewRow Then Continue For
                x.WriteStartElement("", "Row", ss)
                For Each c As DataGridViewColumn In columnas
                    Dim valor As Object = fila.Cells(c.Index).Value
                    If valor IsNot Nothing AndAlso Not IsDBNull(valor) AndAlso EsNumerico(valor.GetType()) AndAlso TypeOf c Is DataGridViewTextBoxColumn Then
                        EscribirCelda(x, ss, "Number", Convert.ToString(valor, Globalization.CultureInfo.InvariantCulture))
                    Else
                        EscribirCelda(x, ss, "String", Convert.ToString(fila.Cells(c.Index).FormattedValue))
                    End If
                Next
                x.WriteEndElement()
            Next
            x.WriteEndElement()
            x.WriteEndElement()
            x.WriteEndElement()
            x.WriteEndDocument()
        End Using
    End Sub

    Private Shared Sub EscribirCelda(x As Xml.XmlWriter, ss As String, tipo As String, texto As String)
        x.WriteStartElement("", "Cell", ss)
        x.WriteStartElement("", "Data", ss)
        x.WriteAttributeString("ss", "Type", ss, tipo)
        x.WriteString(If(texto, ""))
        x.WriteEndElement()
        x.WriteEndElement()
    End Sub

End Class
