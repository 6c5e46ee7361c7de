' Stands in for the printers (devices that can't be had here), both the label printers that
' RawPrinterHelper sends raw jobs to and the printers the reports print on: each job is kept as a file
' in the folder Printers/<printer name>/ beside the program, named by the time the job came in.
Imports System.IO
Imports System.Drawing.Imaging
Imports System.Drawing.Printing

Friend NotInheritable Class StandInPrinter

    ''' <summary>The path, without extension, of a new job of the printer; its folder is made if missing.</summary>
    Friend Shared Function NewJob(ByVal printerName As String) As String
        Dim folder As String = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "Printers", printerName)
        Directory.CreateDirectory(folder)
        Return Path.Combine(folder, Now.ToString("yyyyMMdd-HHmmss-fffffff"))
    End Function

End Class

''' <summary>
''' A PrintDocument printed on the stand-in printer of its PrinterSettings.PrinterName: every page the
''' document draws is kept as <job>-p<n>.png, a Letter page at 300 dpi. (Mono's own PrintDocument.Print
''' stops at once with InvalidPrinterException when no CUPS printer is installed.)
''' </summary>
Friend Class StandInPrintDocument
    Inherits PrintDocument

    Public Shadows Sub Print()
        Dim job As String = StandInPrinter.NewJob(PrinterSettings.PrinterName)
        Dim page As Integer = 0
        Dim e As PrintPageEventArgs
        OnBeginPrint(New PrintEventArgs())
        Do
            page += 1
            Using sheet As New Bitmap(2550, 3300)
                sheet.SetResolution(300, 300)
                Using g As Graphics = Graphics.FromImage(sheet)
                    g.Clear(Color.White)
                    ' The page is drawn in hundredths of an inch, as on a printer.
                    g.ScaleTransform(3, 3)
                    g.InterpolationMode = Drawing2D.InterpolationMode.NearestNeighbor
                    e = New PrintPageEventArgs(g, New Rectangle(25, 25, 800, 1050), New Rectangle(0, 0, 850, 1100), DefaultPageSettings)
                    OnPrintPage(e)
                End Using
                sheet.Save(job & "-p" & page & ".png", ImageFormat.Png)
            End Using
        Loop While e.HasMorePages AndAlso Not e.Cancel
        OnEndPrint(New PrintEventArgs())
    End Sub

End Class
