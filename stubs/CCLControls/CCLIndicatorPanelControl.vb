' Stand-in for the indicator (KPI chart) controls of the maker's grid control library
' (CCLControls), which can't be had: CCLIndicatorPanelControl, a scrolling panel of charts laid
' out CantidadControles to a row; CCLIndicatorControl, one pie or column chart; and
' IndicatorDataControl, the chart's series and values. Only what QueryInventoriesCountsForm_Mod
' uses (Initiallize, Add, ResizeControl).

''' <summary>The series of one chart: (serie, value) pairs in the order added.</summary>
Public Class IndicatorDataControl
    Private ReadOnly _series As New List(Of String)
    Private ReadOnly _valores As New List(Of Double)

    Public Sub Add(serie As Object, valor As Object)
        _series.Add(If(serie Is Nothing OrElse IsDBNull(serie), "", Convert.ToString(serie)))
        Dim numero As Double = 0
        If valor IsNot Nothing AndAlso Not IsDBNull(valor) Then numero = Convert.ToDouble(valor)
        _valores.Add(numero)
    End Sub

    Friend ReadOnly Property Series As List(Of String)
        Get
            Return _series
        End Get
    End Property

    Friend ReadOnly Property Valores As List(Of Double)
        Get
            Return _valores
        End Get
    End Property
End Class

''' <summary>One chart: a title, a subtitle (the indicator's equation) and the data as a pie or as
''' columns.</summary>
Public Class CCLIndicatorControl
    Inherits Control

    Public Enum TipoGrafico
        Pie = 0
        Columnas = 1
    End Enum

    Private Shared ReadOnly Paleta As Color() = {Color.SteelBlue, Color.IndianRed, Color.SeaGreen, Color.Goldenrod,
                                                 Color.MediumPurple, Color.DarkOrange, Color.CadetBlue, Color.Olive}
    Private ReadOnly _titulo As String
    Private ReadOnly _tipo As TipoGrafico
    Private ReadOnly _ecuacion As String
    Private ReadOnly _datos As IndicatorDataControl

    Friend Sub New(titulo As String, tipo As TipoGrafico, ecuacion As String, datos As IndicatorDataControl)
        _titulo = titulo
        _tipo = tipo
        _ecuacion = ecuacion
        _datos = If(datos, New IndicatorDataControl())
        SetStyle(ControlStyles.AllPaintingInWmPaint Or ControlStyles.OptimizedDoubleBuffer Or ControlStyles.ResizeRedraw Or ControlStyles.UserPaint, True)
        BackColor = Color.White
    End Sub

    Protected Overrides Sub OnPaint(e As PaintEventArgs)
        MyBase.OnPaint(e)
        Dim g As Graphics = e.Graphics
        g.SmoothingMode = Drawing2D.SmoothingMode.AntiAlias
        Dim area As Rectangle = ClientRectangle
        Using negrita As New Font(Font, FontStyle.Bold), borde As New Pen(Color.Silver)
            g.DrawRectangle(borde, 0, 0, area.Width - 1, area.Height - 1)
            TextRenderer.DrawText(g, _titulo, negrita, New Rectangle(4, 4, area.Width - 8, 18), Color.Black, TextFormatFlags.HorizontalCenter Or TextFormatFlags.EndEllipsis)
        End Using
        TextRenderer.DrawText(g, _ecuacion, Font, New Rectangle(4, 22, area.Width - 8, 16), Color.DimGray, TextFormatFlags.HorizontalCenter Or TextFormatFlags.EndEllipsis)
        Dim n As Integer = _datos.Valores.Count
        Dim leyendaAlto As Integer = 16 * n
        Dim grafico As New Rectangle(10, 42, area.Width - 20, area.Height - 52 - leyendaAlto)
        If n = 0 OrElse grafico.Width < 10 OrElse grafico.Height < 10 Then Return
        If _tipo = TipoGrafico.Pie Then
            Dim total As Double = _datos.Valores.Sum(Function(v) Math.Abs(v))
            Dim lado As Integer = Math.Min(grafico.Width, grafico.Height)
            Dim circulo As New Rectangle(grafico.X + (grafico.Width - lado) \ 2, grafico.Y, lado, lado)
            Dim angulo As Single = -90
            For i As Integer = 0 To n - 1
                Dim barrido As Single = If(total = 0, 0, CSng(360 * Math.Abs(_datos.Valores(i)) / total))
                Using b As New SolidBrush(Paleta(i Mod Paleta.Length))
                    g.FillPie(b, circulo, angulo, barrido)
                End Using
                angulo += barrido
            Next
        Else
            Dim maximo As Double = Math.Max(1, _datos.Valores.Max())
            Dim ancho As Single = CSng(grafico.Width) / n
            For i As Integer = 0 To n - 1
                Dim alto As Single = CSng(grafico.Height * Math.Max(0, _datos.Valores(i)) / maximo)
                Using b As New SolidBrush(Paleta(i Mod Paleta.Length))
                    g.FillRectangle(b, grafico.X + i * ancho + ancho * 0.15F, grafico.Bottom - alto, ancho * 0.7F, alto)
                End Using
            Next
            g.DrawLine(Pens.Gray, grafico.X, grafico.Bottom, grafico.Right, grafico.Bottom)
        End If
        For i As Integer = 0 To n - 1
            Dim y As Integer = area.Height - 8 - leyendaAlto + i * 16
            Using b As New SolidBrush(Paleta(i Mod Paleta.Length))
                g.FillRectangle(b, 10, y + 3, 10, 10)
            End Using
            TextRenderer.DrawText(g, _datos.Series(i) & ": " & _datos.Valores(i).ToString("#,##0.##"), Font, New Point(24, y), Color.Black)
        Next
    End Sub
End Class

''' <summary>A scrolling panel of indicator charts, CantidadControles to a row.</summary>
Public Class CCLIndicatorPanelControl
    Inherits Panel

    Private ReadOnly _graficos As New List(Of CCLIndicatorControl)

    ''' <summary>Charts per row.</summary>
    Public Property CantidadControles As Integer = 3

    ''' <summary>Drops every chart (the name is spelt as the form calls it).</summary>
    Public Sub Initiallize()
        For Each g As CCLIndicatorControl In _graficos
            Controls.Remove(g)
            g.Dispose()
        Next
        _graficos.Clear()
    End Sub

    ''' <summary>Adds a chart titled Nombre; Ecuacion is shown under the title.</summary>
    Public Sub Add(Nombre As String, Tipo As CCLIndicatorControl.TipoGrafico, Ecuacion As String, Datos As IndicatorDataControl)
        Dim grafico As New CCLIndicatorControl(Nombre, Tipo, Ecuacion, Datos) With {.Name = "Indicador" & _graficos.Count}
        _graficos.Add(grafico)
        Controls.Add(grafico)
    End Sub

    ''' <summary>Lays the charts out in a grid that fills the panel's width.</summary>
    Public Sub ResizeControl()
        Dim porFila As Integer = Math.Max(1, CantidadControles)
        Dim margen As Integer = 6
        Dim ancho As Integer = Math.Max(120, (ClientSize.Width - margen * (porFila + 1)) \ porFila)
        Dim alto As Integer = Math.Max(160, CInt(ancho * 0.8))
        For i As Integer = 0 To _graficos.Count - 1
            Dim fila As Integer = i \ porFila
            Dim col As Integer = i Mod porFila
            _graficos(i).SetBounds(margen + col * (ancho + margen) + AutoScrollPosition.X,
                                   margen + fila * (alto + margen) + AutoScrollPosition.Y, ancho, alto)
        Next
    End Sub

    Protected Overrides Sub OnResize(eventargs As EventArgs)
        MyBase.OnResize(eventargs)
        If _graficos.Count > 0 Then ResizeControl()
    End Sub
End Class
