Imports System.IO

''' <summary>
''' Sends print files to a printer unchanged, as raw jobs: the label printers take their own printer
''' language (the DPL/ZPL text of the labels), so nothing may be rendered or converted on the way.
''' The printers themselves are devices that can't be had here: each job goes to the stand-in printer
''' (StandInPrinter.vb), which keeps it as a file.
''' </summary>
Public Class RawPrinterHelper

    ''' <summary>
    ''' Sends the bytes of the file to the printer named szPrinterName as one raw job. Returns True when
    ''' the printer took the job.
    ''' </summary>
    Public Shared Function SendFileToPrinter(ByVal szPrinterName As String, ByVal szFileName As String) As Boolean
        Dim bytes As Byte() = File.ReadAllBytes(szFileName)
        File.WriteAllBytes(StandInPrinter.NewJob(szPrinterName) & ".prn", bytes)
        Return True
    End Function

End Class
