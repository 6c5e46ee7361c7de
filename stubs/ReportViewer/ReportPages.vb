' Part of the stand-in for LocalReport of Microsoft.Reporting.WinForms: draws the plain report pages
' (lines of text, pictures and tables, with page numbers) as 96-dpi images with System.Drawing.
Namespace Microsoft.Reporting.WinForms

    Friend NotInheritable Class ReportPages

        Private ReadOnly pageWidth, pageHeight, left, top, right, bottom As Integer
        Private ReadOnly pages As New List(Of Bitmap)
        Private ReadOnly textFont As New Font(FontFamily.GenericSansSerif, 8)
        Private ReadOnly boldFont As New Font(FontFamily.GenericSansSerif, 8, FontStyle.Bold)
        Private ReadOnly cellFormat As New StringFormat With {.FormatFlags = StringFormatFlags.NoWrap, .Trimming = StringTrimming.EllipsisCharacter}
        Private page As Graphics
        Private y As Single

        Public Sub New(pageWidth As Integer, pageHeight As Integer, left As Integer, top As Integer, right As Integer, bottom As Integer)
            Me.pageWidth = pageWidth
            Me.pageHeight = pageHeight
            Me.left = left
            Me.top = top
            Me.right = right
            Me.bottom = bottom
            NewPage()
        End Sub

        Private ReadOnly Property Width As Integer
            Get
                Return pageWidth - left - right
            End Get
        End Property

        ' The lowest y a line may reach: the last line of the page is kept for the page number.
        Private ReadOnly Property Limit As Single
            Get
                Return pageHeight - bottom - textFont.Height
            End Get
        End Property

        Private Sub NewPage()
            page?.Dispose()
            Dim picture As New Bitmap(pageWidth, pageHeight)
            picture.SetResolution(96, 96)
            pages.Add(picture)
            page = Graphics.FromImage(picture)
            page.Clear(Color.White)
            y = top
        End Sub

        Private Sub Room(height As Single)
            If y + height > Limit AndAlso y > top Then NewPage()
        End Sub

        Public Sub Title(text As String)
            Using titleFont As New Font(FontFamily.GenericSansSerif, 12, FontStyle.Bold)
                Write(text, titleFont)
            End Using
            y += 4
        End Sub

        Public Sub Line(text As String)
            Write(text, textFont)
        End Sub

        Private Sub Write(text As String, font As Font)
            Dim size As SizeF = page.MeasureString(text, font, Width)
            Room(size.Height)
            page.DrawString(text, font, Brushes.Black, New RectangleF(left, y, Width, size.Height))
            y += size.Height
        End Sub

        ''' <summary>Draws the picture at its own size, or narrower to fit the page.</summary>
        Public Sub Picture(picture As Image)
            y += 4
            Dim scale As Single = Math.Min(1.0F, CSng(Width / picture.Width))
            Room(picture.Height * scale)
            page.DrawImage(picture, left, y, picture.Width * scale, picture.Height * scale)
            y += picture.Height * scale + 4
        End Sub

        ''' <summary>
        ''' A table with a header line of the field names (drawn again at the top of each new page) and a
        ''' line per row. Columns are as wide as their widest text, narrowed alike when the page is too narrow.
        ''' </summary>
        Public Sub Table(caption As String, fields As String(), rows As List(Of String()))
            y += 8
            Room(boldFont.Height + 2 * (textFont.Height + 4))
            Write(caption, boldFont)
            Dim widths As Single() = fields.Select(Function(field, column) Math.Max(page.MeasureString(field, boldFont).Width,
                                                   rows.Select(Function(row) page.MeasureString(row(column), textFont).Width).DefaultIfEmpty(0).Max()) + 6).ToArray()
            Dim scale As Single = Math.Min(1.0F, Width / widths.Sum())
            Dim rowHeight As Single = textFont.Height + 4
            DrawRow(fields, widths, scale, rowHeight, boldFont)
            For Each row As String() In rows
                If y + rowHeight > Limit Then
                    NewPage()
                    DrawRow(fields, widths, scale, rowHeight, boldFont)
                End If
                DrawRow(row, widths, scale, rowHeight, textFont)
            Next
        End Sub

        Private Sub DrawRow(cells As String(), widths As Single(), scale As Single, rowHeight As Single, font As Font)
            Dim x As Single = left
            For column As Integer = 0 To cells.Length - 1
                Dim cell As New RectangleF(x, y, widths(column) * scale, rowHeight)
                If font Is boldFont Then page.FillRectangle(Brushes.Gainsboro, cell)
                page.DrawRectangle(Pens.Gray, cell.X, cell.Y, cell.Width, cell.Height)
                page.DrawString(cells(column), font, Brushes.Black, New RectangleF(cell.X + 3, cell.Y + 2, cell.Width - 6, cell.Height - 2), cellFormat)
                x += cell.Width
            Next
            y += rowHeight
        End Sub

        ''' <summary>The finished pages, each numbered "n / count" at its foot.</summary>
        Public Function Finish() As List(Of Bitmap)
            page.Dispose()
            For number As Integer = 1 To pages.Count
                Using g As Graphics = Graphics.FromImage(pages(number - 1))
                    Dim text As String = number & " / " & pages.Count
                    g.DrawString(text, textFont, Brushes.Black, pageWidth - right - g.MeasureString(text, textFont).Width, pageHeight - bottom - textFont.Height)
                End Using
            Next
            textFont.Dispose()
            boldFont.Dispose()
            cellFormat.Dispose()
            Return pages
        End Function

    End Class

End Namespace
