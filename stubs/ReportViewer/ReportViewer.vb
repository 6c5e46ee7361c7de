' Stands in for the ReportViewer control of Microsoft.Reporting.WinForms (the local-report viewer). It
' shows the pages that its LocalReport draws (the report's parameters and a table of each data set's
' rows); its toolbar prints them to the stand-in printer and exports them as CSV or PNG images.
Namespace Microsoft.Reporting.WinForms

    Public Class ReportViewer
        Inherits UserControl

        Private ReadOnly pagesPanel As New FlowLayoutPanel With {.Dock = DockStyle.Fill, .AutoScroll = True, .FlowDirection = FlowDirection.TopDown,
                                                                 .WrapContents = False, .BackColor = SystemColors.AppWorkspace}

        Public Sub New()
            Dim toolbar As New ToolStrip()
            toolbar.Items.Add("Print", Nothing, Sub() PrintReport())
            Dim export As New ToolStripDropDownButton("Export")
            export.DropDownItems.Add("CSV", Nothing, Sub() ExportReport("CSV", "CSV (*.csv)|*.csv"))
            export.DropDownItems.Add("Image (PNG)", Nothing, Sub() ExportReport("Image", "PNG (*.png)|*.png"))
            toolbar.Items.Add(export)
            Controls.Add(pagesPanel)
            Controls.Add(toolbar)
            AddHandler LocalReport.Refreshed, Sub() RefreshReport()
        End Sub

        Public ReadOnly Property LocalReport As New LocalReport()

        ''' <summary>The printer that the toolbar's Print offers first.</summary>
        Public Property PrinterSettings As New PrinterSettings()

        ''' <summary>Draws the report again from its data sources and parameters and shows its pages (or why it can't).</summary>
        Public Sub RefreshReport()
            For Each shown As Control In pagesPanel.Controls.Cast(Of Control)().ToArray()
                If TypeOf shown Is PictureBox Then CType(shown, PictureBox).Image.Dispose()
                shown.Dispose()
            Next
            Try
                For Each page As Bitmap In LocalReport.RenderPages(Nothing, New List(Of Warning))
                    pagesPanel.Controls.Add(New PictureBox With {.Image = page, .SizeMode = PictureBoxSizeMode.AutoSize, .Margin = New Padding(8)})
                Next
            Catch ex As Exception
                pagesPanel.Controls.Add(New Label With {.Text = ex.Message, .AutoSize = True, .BackColor = Color.White, .Margin = New Padding(8)})
            End Try
        End Sub

        ' Printers are devices that can't be had here: the stand-in printer keeps each job as PNG pages,
        ' <time>-p<n>.png, in the folder Printers/<printer name>/ beside the program.
        Private Sub PrintReport()
            Try
                Using dialog As New PrintDialog With {.PrinterSettings = PrinterSettings, .UseEXDialog = True}
                    If dialog.ShowDialog(Me) <> DialogResult.OK Then Return
                End Using
                Dim folder As String = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "Printers", PrinterSettings.PrinterName)
                Directory.CreateDirectory(folder)
                Dim job As String = Path.Combine(folder, Now.ToString("yyyyMMdd-HHmmss-fffffff"))
                Dim pages As List(Of Bitmap) = LocalReport.RenderPages(Nothing, New List(Of Warning))
                For i As Integer = 0 To pages.Count - 1
                    pages(i).Save(String.Format("{0}-p{1}.png", job, i + 1), ImageFormat.Png)
                    pages(i).Dispose()
                Next
            Catch ex As Exception
                MessageBox.Show(ex.Message, "Print", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try
        End Sub

        ' Writes the rendered report to the file the user names; image pages after the first go to
        ' <name>_2.png, <name>_3.png...
        Private Sub ExportReport(format As String, filter As String)
            Dim files As New List(Of Stream)
            Try
                Using dialog As New SaveFileDialog With {.Filter = filter, .FileName = Path.GetFileNameWithoutExtension(LocalReport.ReportEmbeddedResource)}
                    If dialog.ShowDialog(Me) <> DialogResult.OK Then Return
                    Dim warnings As Warning() = Nothing
                    LocalReport.Render(format, Nothing, Function(name, extension, encoding, mimeType, willSeek)
                                                            files.Add(File.Create(If(files.Count = 0, dialog.FileName,
                                                                String.Format("{0}_{1}.{2}", Path.Combine(Path.GetDirectoryName(dialog.FileName), Path.GetFileNameWithoutExtension(dialog.FileName)), files.Count + 1, extension))))
                                                            Return files.Last()
                                                        End Function, warnings)
                End Using
            Catch ex As Exception
                MessageBox.Show(ex.Message, "Export", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Finally
                files.ForEach(Sub(written) written.Dispose())
            End Try
        End Sub

    End Class

End Namespace
