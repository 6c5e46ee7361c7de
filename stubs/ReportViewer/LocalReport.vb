' Stands in for LocalReport of Microsoft.Reporting.WinForms (the local-report processor behind the
' ReportViewer control). A renderer is not rebuilt: the report definition (the .rdlc XML embedded in
' the program) gives the data set names and fields and the parameter names, and the report is drawn
' plainly from them: its parameters, its external images, and a table of each data set's rows.

Namespace Microsoft.Reporting.WinForms

    ''' <summary>Gives the stream that the next part of a rendered report is written to (one per page for images).</summary>
    Public Delegate Function CreateStreamCallback(name As String, extension As String, encoding As Encoding, mimeType As String, willSeek As Boolean) As Stream

    Public NotInheritable Class LocalReport

        Private resourceName As String
        Private resourceAssembly As Assembly
        Private ReadOnly parameterValues As New Dictionary(Of String, String)

        Public ReadOnly Property DataSources As New Collection(Of ReportDataSource)

        ''' <summary>When False, the report's external images are left out (with a warning).</summary>
        Public Property EnableExternalImages As Boolean

        ''' <summary>
        ''' The name of the report definition embedded in the calling program, e.g.
        ''' "PRIVEREL.InventoryTaskLines.rdlc". Another report starts with no parameter values.
        ''' </summary>
        Public Property ReportEmbeddedResource As String
            Get
                Return resourceName
            End Get
            <MethodImpl(MethodImplOptions.NoInlining)>
            Set(value As String)
                resourceName = value
                resourceAssembly = Assembly.GetCallingAssembly()
                parameterValues.Clear()
            End Set
        End Property

        ''' <summary>Sets parameter values; each name must be declared in the report definition.</summary>
        Public Sub SetParameters(parameters As IEnumerable(Of ReportParameter))
            Dim declared As List(Of String) = ParameterNames(Definition())
            For Each parameter As ReportParameter In parameters
                If Not declared.Contains(parameter.Name) Then
                    Throw New ArgumentException(String.Format("The report parameter '{0}' is not declared in the report '{1}'.", parameter.Name, resourceName))
                End If
                parameterValues(parameter.Name) = parameter.Value
            Next
        End Sub

        Friend Event Refreshed As EventHandler

        ''' <summary>
        ''' The report is drawn from its data sources and parameters every time it is rendered or shown;
        ''' the viewer that shows it draws it again.
        ''' </summary>
        Public Sub Refresh()
            RaiseEvent Refreshed(Me, EventArgs.Empty)
        End Sub

        ''' <summary>
        ''' Renders the report. "Image": one PNG page to each stream (whatever the device information's
        ''' OutputFormat asks, EMF included: PNG pages read back through Image.FromStream the same way),
        ''' pages sized by its PageWidth, PageHeight and margins. "CSV": the parameters, then each data set
        ''' with a line of field names, to one stream.
        ''' </summary>
        Public Sub Render(format As String, deviceInfo As String, createStream As CreateStreamCallback, ByRef warnings As Warning())
            Dim found As New List(Of Warning)
            Select Case format.ToUpperInvariant()
                Case "IMAGE"
                    Dim pages As List(Of Bitmap) = RenderPages(deviceInfo, found)
                    For i As Integer = 0 To pages.Count - 1
                        pages(i).Save(createStream(ReportName() & If(i = 0, "", "_" & (i + 1)), "png", Nothing, "image/png", False), ImageFormat.Png)
                        pages(i).Dispose()
                    Next
                Case "CSV"
                    Dim bytes As Byte() = Encoding.UTF8.GetBytes(RenderCsv())
                    createStream(ReportName(), "csv", Encoding.UTF8, "text/csv", False).Write(bytes, 0, bytes.Length)
                Case Else
                    Throw New NotSupportedException(String.Format("This report viewer renders ""Image"" and ""CSV"", not ""{0}"".", format))
            End Select
            warnings = found.ToArray()
        End Sub

        ''' <summary>The pages of the report as 96-dpi images: title, parameters, external images, then a table per data set.</summary>
        Friend Function RenderPages(deviceInfo As String, warnings As List(Of Warning)) As List(Of Bitmap)
            Dim report As XElement = Definition()
            Dim data As List(Of DataSetRows) = ReadData(report)
            Dim info As XElement = If(String.IsNullOrEmpty(deviceInfo), New XElement("DeviceInfo"), XElement.Parse(deviceInfo))
            Dim pages As New ReportPages(Pixels(info, "PageWidth", "8.5in"), Pixels(info, "PageHeight", "11in"),
                                         Pixels(info, "MarginLeft", "0.25in"), Pixels(info, "MarginTop", "0.25in"),
                                         Pixels(info, "MarginRight", "0.25in"), Pixels(info, "MarginBottom", "0.25in"))
            pages.Title(ReportName())
            For Each name As String In ParameterNames(report).Where(Function(n) parameterValues.ContainsKey(n))
                pages.Line(name & ": " & parameterValues(name))
            Next
            For Each element As XElement In Named(report, "Image").Where(Function(e) ChildValue(e, "Source") = "External")
                Dim file As String = ImageFile(Evaluate(ChildValue(element, "Value"), data))
                If EnableExternalImages AndAlso IO.File.Exists(file) Then
                    Using picture As Image = Image.FromFile(file)
                        pages.Picture(picture)
                    End Using
                Else
                    warnings.Add(New Warning(String.Format("The external image ""{0}"" of {1} is not shown: {2}.", file, element.Attribute("Name").Value,
                                                           If(EnableExternalImages, "there is no such file", "external images are not enabled"))))
                End If
            Next
            For Each table As DataSetRows In data
                pages.Table(String.Format("{0} ({1} rows)", table.Name, table.Rows.Count), table.Fields, table.Rows)
            Next
            Return pages.Finish()
        End Function

        Private Function RenderCsv() As String
            Dim report As XElement = Definition()
            Dim csv As New StringBuilder()
            For Each name As String In ParameterNames(report).Where(Function(n) parameterValues.ContainsKey(n))
                csv.AppendLine(Quote(name) & "," & Quote(parameterValues(name)))
            Next
            For Each table As DataSetRows In ReadData(report)
                csv.AppendLine()
                csv.AppendLine(String.Join(",", table.Fields.Select(AddressOf Quote)))
                For Each row As String() In table.Rows
                    csv.AppendLine(String.Join(",", row.Select(AddressOf Quote)))
                Next
            Next
            Return csv.ToString()
        End Function

        ''' <summary>One data set of the report: its field names and, for each row, the fields as text.</summary>
        Private Class DataSetRows
            Public Name As String
            Public Fields As String()
            Public ReadOnly Rows As New List(Of String())
        End Class

        ' Each data set of the definition, filled from the data source of the same name: a DataTable's
        ' rows, or the items of a list, whose properties (or columns) named by the fields' DataField give
        ' the values. A field the item lacks stays blank.
        Private Function ReadData(report As XElement) As List(Of DataSetRows)
            Dim result As New List(Of DataSetRows)
            For Each dataSet As XElement In Named(report, "DataSet")
                Dim name As String = dataSet.Attribute("Name").Value
                Dim source As ReportDataSource = DataSources.FirstOrDefault(Function(s) s.Name = name)
                If source Is Nothing Then
                    Throw New InvalidOperationException(String.Format("No data source was supplied for the data set '{0}' of the report '{1}'.", name, resourceName))
                End If
                Dim fields As List(Of XElement) = Named(dataSet, "Field").ToList()
                Dim table As New DataSetRows With {.Name = name, .Fields = fields.Select(Function(f) f.Attribute("Name").Value).ToArray()}
                Dim items As IEnumerable = If(TypeOf source.Value Is DataTable, CType(source.Value, DataTable).DefaultView, TryCast(source.Value, IEnumerable))
                If items IsNot Nothing Then
                    For Each item As Object In items
                        Dim properties As PropertyDescriptorCollection = TypeDescriptor.GetProperties(item)
                        table.Rows.Add(fields.Select(Function(f) AsText(properties.Find(ChildValue(f, "DataField"), False)?.GetValue(item))).ToArray())
                    Next
                End If
                result.Add(table)
            Next
            Return result
        End Function

        ' The value of a plain RDL expression: a constant, or "=" and parts joined with "&": "text",
        ' Parameters!Name.Value, and Fields!Name.Value (the first row of the data set named after it, as in
        ' First(Fields!Name.Value, "DataSet1"), or else of the first data set).
        Private Function Evaluate(expression As String, data As List(Of DataSetRows)) As String
            If Not expression.StartsWith("=") Then Return expression
            Dim result As New StringBuilder()
            For Each part As Match In Regex.Matches(expression, """([^""]*)""|Parameters!(\w+)\.Value|Fields!(\w+)\.Value(?:\s*,\s*""([^""]+)"")?")
                If part.Groups(1).Success Then
                    result.Append(part.Groups(1).Value)
                ElseIf part.Groups(2).Success Then
                    If parameterValues.ContainsKey(part.Groups(2).Value) Then result.Append(parameterValues(part.Groups(2).Value))
                Else
                    Dim table As DataSetRows = If(part.Groups(4).Success, data.First(Function(d) d.Name = part.Groups(4).Value), data.First())
                    Dim column As Integer = Array.IndexOf(table.Fields, part.Groups(3).Value)
                    If column >= 0 AndAlso table.Rows.Count > 0 Then result.Append(table.Rows(0)(column))
                End If
            Next
            Return result.ToString()
        End Function

        ' An external image is a file: URL, or a path (a relative one from the program's folder).
        Private Shared Function ImageFile(value As String) As String
            If value.StartsWith("file:", StringComparison.OrdinalIgnoreCase) Then Return New Uri(value).LocalPath
            Return Path.Combine(AppDomain.CurrentDomain.BaseDirectory, value)
        End Function

        Private Function Definition() As XElement
            If String.IsNullOrEmpty(resourceName) Then
                Throw New InvalidOperationException("The report definition has not been specified (ReportEmbeddedResource).")
            End If
            Using definitionStream As Stream = resourceAssembly.GetManifestResourceStream(resourceName)
                If definitionStream Is Nothing Then
                    Throw New InvalidOperationException(String.Format("The report definition '{0}' is not embedded in {1}.", resourceName, resourceAssembly.GetName().Name))
                End If
                Return XElement.Load(definitionStream)
            End Using
        End Function

        ''' <summary>"PRIVEREL.InventoryTaskLines.rdlc" gives "InventoryTaskLines".</summary>
        Private Function ReportName() As String
            Dim name As String = Path.GetFileNameWithoutExtension(resourceName)
            Return name.Substring(name.LastIndexOf("."c) + 1)
        End Function

        Private Shared Function ParameterNames(report As XElement) As List(Of String)
            Return Named(report, "ReportParameter").Select(Function(p) p.Attribute("Name").Value).ToList()
        End Function

        ' Elements by local name, so that any RDL schema version (2008, 2010, 2016) reads the same.
        Private Shared Function Named(parent As XElement, localName As String) As IEnumerable(Of XElement)
            Return parent.Descendants().Where(Function(e) e.Name.LocalName = localName)
        End Function

        Private Shared Function ChildValue(parent As XElement, localName As String) As String
            Dim found As XElement = parent.Elements().FirstOrDefault(Function(e) e.Name.LocalName = localName)
            Return If(found Is Nothing, String.Empty, found.Value.Trim())
        End Function

        Private Shared Function AsText(value As Object) As String
            If TypeOf value Is Date Then
                Dim day As Date = CDate(value)
                Return If(day.TimeOfDay = TimeSpan.Zero, day.ToShortDateString(), day.ToString("g"))
            End If
            Return Convert.ToString(value)
        End Function

        Private Shared Function Quote(text As String) As String
            Return """" & If(text, String.Empty).Replace("""", """""") & """"
        End Function

        ' A length of the device information ("8.5in", "21cm", "210mm", "72pt") in pixels at 96 dpi.
        Private Shared Function Pixels(info As XElement, name As String, defaultLength As String) As Integer
            Dim length As Match = Regex.Match(If(info.Element(name)?.Value, defaultLength).Trim(), "^([0-9.]+)\s*(in|cm|mm|pt)$")
            If Not length.Success Then Throw New ArgumentException(String.Format("The device information {0} ""{1}"" is not a length.", name, info.Element(name)?.Value))
            Dim inches As Double = Double.Parse(length.Groups(1).Value, Globalization.CultureInfo.InvariantCulture) /
                                   New Dictionary(Of String, Double) From {{"in", 1}, {"cm", 2.54}, {"mm", 25.4}, {"pt", 72}}(length.Groups(2).Value)
            Return CInt(inches * 96)
        End Function

    End Class

End Namespace
