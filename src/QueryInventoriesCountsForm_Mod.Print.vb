Imports System.IO
Imports System.Drawing.Printing

Partial Public Class QueryInventoriesCountsForm_Mod

    ''' <summary>
    ''' Render callback of Export: LocalReport.Render asks for one stream per page, and each page's
    ''' stream is kept in m_streams until Print sends the pages to the printer.
    ''' </summary>
    Private Function CreateStream(ByVal name As String, ByVal fileNameExtension As String, ByVal encoding As System.Text.Encoding, ByVal mimeType As String, ByVal willSeek As Boolean) As Stream
        Dim pageStream As Stream = New MemoryStream()
        m_streams.Add(pageStream)
        Return pageStream
    End Function

    ''' <summary>
    ''' Prints the rendered pages in m_streams, in order, on the printer chosen in the print dialog.
    ''' Nothing is printed when no page was rendered.
    ''' </summary>
    Private Sub Print()
        If m_streams Is Nothing OrElse m_streams.Count = 0 Then
            Exit Sub
        End If

        Dim printDoc As New StandInPrintDocument()
        printDoc.PrinterSettings = ReportViewer1.PrinterSettings
        AddHandler printDoc.PrintPage, AddressOf PrintPage
        m_currentPageIndex = 0
        printDoc.Print()
    End Sub

    ''' <summary>
    ''' Draws the next rendered page over the whole sheet and asks for another sheet while pages are left.
    ''' </summary>
    Private Sub PrintPage(ByVal sender As Object, ByVal ev As PrintPageEventArgs)
        Using pageImage As Image = Image.FromStream(m_streams(m_currentPageIndex))
            ev.Graphics.DrawImage(pageImage, ev.PageBounds)
        End Using
        m_currentPageIndex += 1
        ev.HasMorePages = (m_currentPageIndex < m_streams.Count)
    End Sub

End Class
