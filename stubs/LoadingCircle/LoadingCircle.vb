' Stand-in for the LoadingCircle control (MRG.Controls.UI.LoadingCircle), a busy indicator that
' can't be had: a ring of spokes drawn in Color, one of them bright and the others fading behind
' it, turning while Active. Only the properties the Interface* forms set.
Namespace MRG.Controls.UI

    Public Class LoadingCircle
        Inherits Control

        Public Enum StylePresets
            ''' <summary>24 spokes 4 px thick between radii 8 and 9, a step every 10 ms.</summary>
            IE7 = 0
        End Enum

        Private ReadOnly _reloj As New Timer()
        Private _posicion As Integer
        Private _numberSpoke As Integer = 24
        Private _spokeThickness As Integer = 4
        Private _innerRadius As Integer = 8
        Private _outerRadius As Integer = 9
        Private _color As Color = Color.DarkGray
        Private _stylePreset As StylePresets = StylePresets.IE7

        Public Sub New()
            SetStyle(ControlStyles.AllPaintingInWmPaint Or ControlStyles.OptimizedDoubleBuffer Or ControlStyles.ResizeRedraw Or
                     ControlStyles.UserPaint Or ControlStyles.SupportsTransparentBackColor, True)
            _reloj.Interval = 10
            AddHandler _reloj.Tick, AddressOf Reloj_Tick
        End Sub

        ''' <summary>Turns the spokes while True.</summary>
        Public Property Active As Boolean
            Get
                Return _reloj.Enabled
            End Get
            Set(value As Boolean)
                _reloj.Enabled = value
                Invalidate()
            End Set
        End Property

        Public Property NumberSpoke As Integer
            Get
                Return _numberSpoke
            End Get
            Set(value As Integer)
                _numberSpoke = Math.Max(1, value)
                _posicion = _posicion Mod _numberSpoke
                Invalidate()
            End Set
        End Property

        Public Property SpokeThickness As Integer
            Get
                Return _spokeThickness
            End Get
            Set(value As Integer)
                _spokeThickness = Math.Max(1, value)
                Invalidate()
            End Set
        End Property

        Public Property InnerCircleRadius As Integer
            Get
                Return _innerRadius
            End Get
            Set(value As Integer)
                _innerRadius = Math.Max(0, value)
                Invalidate()
            End Set
        End Property

        Public Property OuterCircleRadius As Integer
            Get
                Return _outerRadius
            End Get
            Set(value As Integer)
                _outerRadius = Math.Max(0, value)
                Invalidate()
            End Set
        End Property

        ''' <summary>Milliseconds between two steps of the turn.</summary>
        Public Property RotationSpeed As Integer
            Get
                Return _reloj.Interval
            End Get
            Set(value As Integer)
                _reloj.Interval = Math.Max(1, value)
            End Set
        End Property

        Public Property Color As Color
            Get
                Return _color
            End Get
            Set(value As Color)
                _color = value
                Invalidate()
            End Set
        End Property

        ''' <summary>Sets spokes, thickness, radii and speed at once.</summary>
        Public Property StylePreset As StylePresets
            Get
                Return _stylePreset
            End Get
            Set(value As StylePresets)
                _stylePreset = value
                Select Case value
                    Case StylePresets.IE7
                        NumberSpoke = 24
                        SpokeThickness = 4
                        InnerCircleRadius = 8
                        OuterCircleRadius = 9
                        RotationSpeed = 10
                End Select
            End Set
        End Property

        Private Sub Reloj_Tick(sender As Object, e As EventArgs)
            _posicion = (_posicion + 1) Mod _numberSpoke
            Invalidate()
        End Sub

        Protected Overrides Sub OnPaint(e As PaintEventArgs)
            MyBase.OnPaint(e)
            e.Graphics.SmoothingMode = Drawing2D.SmoothingMode.AntiAlias
            Dim centro As New PointF(ClientSize.Width / 2.0F, ClientSize.Height / 2.0F)
            Dim interior As Single = Math.Min(_innerRadius, _outerRadius)
            Dim exterior As Single = Math.Max(_innerRadius, _outerRadius)
            If exterior = interior Then exterior += 1
            For i As Integer = 0 To _numberSpoke - 1
                ' Spoke i is (i - position) steps behind the bright one; the trail fades out.
                Dim atras As Integer = (_posicion - i + _numberSpoke) Mod _numberSpoke
                Dim alfa As Integer = If(Active, CInt(255 - 225.0 * atras / _numberSpoke), 110)
                Dim angulo As Double = 2 * Math.PI * i / _numberSpoke - Math.PI / 2
                Dim cos As Single = CSng(Math.Cos(angulo))
                Dim sen As Single = CSng(Math.Sin(angulo))
                Using lapiz As New Pen(Color.FromArgb(alfa, _color), _spokeThickness)
                    lapiz.StartCap = Drawing2D.LineCap.Round
                    lapiz.EndCap = Drawing2D.LineCap.Round
                    e.Graphics.DrawLine(lapiz, centro.X + interior * cos, centro.Y + interior * sen,
                                        centro.X + exterior * cos, centro.Y + exterior * sen)
                End Using
            Next
        End Sub

        Protected Overrides Sub Dispose(disposing As Boolean)
            If disposing Then _reloj.Dispose()
            MyBase.Dispose(disposing)
        End Sub

    End Class

End Namespace
