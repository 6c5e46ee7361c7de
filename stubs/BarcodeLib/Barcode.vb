' Stands in for BarcodeLib, the barcode image library (namespace BarcodeLib) that draws the Code 128
' task-id barcode on the inventory task sheets. Code 128 is encoded from the symbology itself: code
' sets B and C, the modulo-103 check character, the stop pattern and a 10-module quiet zone each side.
Namespace BarcodeLib

    Public Enum TYPE
        CODE128
    End Enum

    ''' <summary>Where the bars stand in the image: at its left edge.</summary>
    Public Enum AlignmentPositions
        LEFT
    End Enum

    ''' <summary>Where the text under the bars stands: below them, at the left.</summary>
    Public Enum LabelPositions
        BOTTOMLEFT
    End Enum

    Public Class Barcode

        ' Code 128 symbol values 0 to 106 as the widths, in modules, of bar, space, bar, space, bar,
        ' space (the stop pattern, 106, ends with one more bar). 103-105 are Start A, B and C.
        Private Shared ReadOnly Patterns As String() = {
            "212222", "222122", "222221", "121223", "121322", "131222", "122213", "122312", "132212", "221213",
            "221312", "231212", "112232", "122132", "122231", "113222", "123122", "123221", "223211", "221132",
            "221231", "213212", "223112", "312131", "311222", "321122", "321221", "312212", "322112", "322211",
            "212123", "212321", "232121", "111323", "131123", "131321", "112313", "132113", "132311", "211313",
            "231113", "231311", "112133", "112331", "132131", "113123", "113321", "133121", "313121", "211331",
            "231131", "213113", "213311", "213131", "311123", "311321", "331121", "312113", "312311", "332111",
            "314111", "221411", "431111", "111224", "111422", "121124", "121421", "141122", "141221", "112214",
            "112412", "122114", "122411", "142112", "142211", "241211", "221114", "413111", "241112", "134111",
            "111242", "121142", "121241", "114212", "124112", "124211", "411212", "421112", "421211", "212141",
            "214121", "412121", "111143", "111341", "131141", "114113", "114311", "411113", "411311", "113141",
            "114131", "311141", "411131", "211412", "211214", "211232", "2331112"}
        Private Const CodeC As Integer = 99, CodeB As Integer = 100, StartB As Integer = 104, StartC As Integer = 105, StopCode As Integer = 106
        Private Const QuietZone As Integer = 10

        ''' <summary>When True, the encoded text is written under the bars.</summary>
        Public Property IncludeLabel As Boolean
        Public Property Alignment As AlignmentPositions
        Public Property LabelPosition As LabelPositions

        ''' <summary>
        ''' Draws the data as a Code 128 barcode in an image of Width by Height pixels: every module is
        ''' the same whole number of pixels wide, the widest that fits.
        ''' </summary>
        Public Function Encode(iType As TYPE, StringToEncode As String, ForeColor As Color, BackColor As Color, Width As Integer, Height As Integer) As Image
            Dim values As List(Of Integer) = SymbolValues(StringToEncode)
            Dim modules As Integer = 2 * QuietZone + 11 * values.Count + 2
            Dim moduleWidth As Integer = Width \ modules
            If moduleWidth < 1 Then
                Throw New ArgumentException(String.Format("A {0}-pixel wide image can't hold the {1} modules of the barcode for ""{2}"".", Width, modules, StringToEncode))
            End If

            Dim picture As New Bitmap(Width, Height)
            Using g As Graphics = Graphics.FromImage(picture), labelFont As New Font(FontFamily.GenericSansSerif, 10, FontStyle.Regular, GraphicsUnit.Pixel), bars As New SolidBrush(ForeColor)
                g.Clear(BackColor)
                Dim barHeight As Integer = Height
                If IncludeLabel Then
                    barHeight = Height - labelFont.Height - 2
                    g.DrawString(StringToEncode, labelFont, bars, 0, barHeight + 1)
                End If
                Dim x As Integer = QuietZone * moduleWidth
                For Each value As Integer In values
                    Dim pattern As String = Patterns(value)
                    For i As Integer = 0 To pattern.Length - 1
                        Dim w As Integer = (AscW(pattern(i)) - AscW("0"c)) * moduleWidth
                        If i Mod 2 = 0 Then g.FillRectangle(bars, x, 0, w, barHeight)
                        x += w
                    Next
                Next
            End Using
            Return picture
        End Function

        ' The symbol values from the start character to the stop character. Runs of four or more digits
        ' go in code set C, two digits to a symbol; everything else in code set B (ASCII 32-127).
        Private Shared Function SymbolValues(data As String) As List(Of Integer)
            Dim values As New List(Of Integer)
            Dim codeSet As Char = " "c
            Dim i As Integer = 0
            While i < data.Length
                Dim digits As Integer = 0
                While i + digits < data.Length AndAlso data(i + digits) >= "0"c AndAlso data(i + digits) <= "9"c
                    digits += 1
                End While
                If digits >= 4 OrElse (digits = 2 AndAlso data.Length = 2) Then
                    If codeSet <> "C"c Then values.Add(If(values.Count = 0, StartC, CodeC))
                    codeSet = "C"c
                    For pair As Integer = 1 To digits \ 2
                        values.Add(CInt(data.Substring(i, 2)))
                        i += 2
                    Next
                Else
                    Dim code As Integer = AscW(data(i))
                    If code < 32 OrElse code > 127 Then
                        Throw New ArgumentException(String.Format("Character {0} of ""{1}"" has no Code 128 code set B symbol.", i + 1, data))
                    End If
                    If codeSet <> "B"c Then values.Add(If(values.Count = 0, StartB, CodeB))
                    codeSet = "B"c
                    values.Add(code - 32)
                    i += 1
                End If
            End While
            If values.Count = 0 Then values.Add(StartB)

            Dim checksum As Integer = values(0)
            For position As Integer = 1 To values.Count - 1
                checksum += position * values(position)
            Next
            values.Add(checksum Mod 103)
            values.Add(StopCode)
            Return values
        End Function

    End Class

End Namespace
