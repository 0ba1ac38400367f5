' Stand-in for the ActiveX control AGauge (AxAGAUGELib.AxAGauge, the round dial used for RPM
' and MAP on the WizDisplay page). A plain WinForms control with only the members the code
' uses; it draws a black dial with a 240 degree sweep, the coloured rings (annulars), white
' ticks with labels and the needle.

Namespace Global.AxAGAUGELib

    ''' <summary>
    ''' Round dial. Rings and tick sets are addressed through a selector (AnnularID, TicID) and
    ''' scalar properties; writing Annulars resizes the ring list. Radii are fractions of the
    ''' dial radius.
    ''' </summary>
    Public Class AxAGauge
        Inherits AxStandIn

        Private Class AnnularData
            Public StartValue As Double = 0
            Public StopValue As Double = 0
            Public Color As Color = Color.Green
            Public InnerRadius As Double = 0.9
            Public OuterRadius As Double = 1.0
        End Class

        ' The sweep starts at the lower left (150 degrees, clockwise from 3 o'clock) and runs
        ' clockwise for 240 degrees to the lower right.
        Private Const StartAngle As Single = 150
        Private Const Sweep As Single = 240

        Private m_ScaleID As Integer = 0
        Private m_Min As Double = 0
        Private m_Max As Double = 100
        Private m_Annulars As New List(Of AnnularData)
        Private m_AnnularID As Integer = 0
        Private m_NeedleID As Integer = 0
        Private m_Needle As Double = 0
        ' What the lost OcxState held is unknown: no rings, one needle, two tick sets (set 0
        ' labelled major ticks, set 1 minor ticks).
        Private m_TicDelta() As Double = {10, 5}
        Private m_TicID As Integer = 0

        Public Sub New()
            MyBase.New()
            SetStyle(ControlStyles.ResizeRedraw, True)
            DoubleBuffered = True
        End Sub

#Region "Scale"

        ''' <summary>Stored only; the dial has one scale.</summary>
        Public Property ScaleID() As Integer
            Get
                Return m_ScaleID
            End Get
            Set(ByVal Value As Integer)
                m_ScaleID = Value
            End Set
        End Property

        Public Property ScaleMinValue() As Double
            Get
                Return m_Min
            End Get
            Set(ByVal Value As Double)
                m_Min = Value
                Invalidate()
            End Set
        End Property

        Public Property ScaleMaxValue() As Double
            Get
                Return m_Max
            End Get
            Set(ByVal Value As Double)
                m_Max = Value
                Invalidate()
            End Set
        End Property

#End Region

#Region "Annulars"

        Public Property Annulars() As Integer
            Get
                Return m_Annulars.Count
            End Get
            Set(ByVal Value As Integer)
                GaugeUtil.Resize(m_Annulars, Value)
                Invalidate()
            End Set
        End Property

        Public Property AnnularID() As Integer
            Get
                Return m_AnnularID
            End Get
            Set(ByVal Value As Integer)
                m_AnnularID = Value
            End Set
        End Property

        ' An ID past the end gives the last ring: after a change of the band count the page sets
        ' the radii of as many rings on the overview dial as its zoomed copy has.
        Private ReadOnly Property Annular() As AnnularData
            Get
                Return m_Annulars(Math.Min(m_AnnularID, m_Annulars.Count - 1))
            End Get
        End Property

        Public Property AnnularStartValue() As Double
            Get
                Return Annular.StartValue
            End Get
            Set(ByVal Value As Double)
                Annular.StartValue = Value
                Invalidate()
            End Set
        End Property

        Public Property AnnularStopValue() As Double
            Get
                Return Annular.StopValue
            End Get
            Set(ByVal Value As Double)
                Annular.StopValue = Value
                Invalidate()
            End Set
        End Property

        Public Property AnnularColor() As Color
            Get
                Return Annular.Color
            End Get
            Set(ByVal Value As Color)
                Annular.Color = Value
                Invalidate()
            End Set
        End Property

        Public Property AnnularInnerRadius() As Double
            Get
                Return Annular.InnerRadius
            End Get
            Set(ByVal Value As Double)
                Annular.InnerRadius = Value
                Invalidate()
            End Set
        End Property

        Public Property AnnularOuterRadius() As Double
            Get
                Return Annular.OuterRadius
            End Get
            Set(ByVal Value As Double)
                Annular.OuterRadius = Value
                Invalidate()
            End Set
        End Property

#End Region

#Region "Needle and ticks"

        ''' <summary>Stored only; the dial has one needle.</summary>
        Public Property NeedleID() As Integer
            Get
                Return m_NeedleID
            End Get
            Set(ByVal Value As Integer)
                m_NeedleID = Value
            End Set
        End Property

        Public Property NeedleValue() As Double
            Get
                Return m_Needle
            End Get
            Set(ByVal Value As Double)
                m_Needle = Value
                Invalidate()
            End Set
        End Property

        Public Property TicID() As Integer
            Get
                Return m_TicID
            End Get
            Set(ByVal Value As Integer)
                m_TicID = Value
            End Set
        End Property

        ''' <summary>Tick spacing of the selected set.</summary>
        Public Property TicDelta() As Double
            Get
                Return m_TicDelta(m_TicID)
            End Get
            Set(ByVal Value As Double)
                m_TicDelta(m_TicID) = Value
                Invalidate()
            End Set
        End Property

#End Region

#Region "Drawing"

        Private m_Centre As PointF
        Private m_Radius As Single

        ' Angle of a value in degrees, clockwise from 3 o'clock.
        Private Function AngleOf(ByVal v As Double) As Single
            Return CSng(StartAngle + Sweep * (v - m_Min) / (m_Max - m_Min))
        End Function

        Private Function PointAt(ByVal angle As Single, ByVal fraction As Double) As PointF
            Dim a As Double = angle * Math.PI / 180
            Return New PointF(CSng(m_Centre.X + fraction * m_Radius * Math.Cos(a)), CSng(m_Centre.Y + fraction * m_Radius * Math.Sin(a)))
        End Function

        Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
            MyBase.OnPaint(e)
            m_Centre = New PointF(Width / 2.0F, Height / 2.0F)
            m_Radius = Math.Min(Width, Height) / 2.0F - 3
            Dim g As Graphics = e.Graphics
            g.SmoothingMode = Drawing2D.SmoothingMode.AntiAlias
            g.FillEllipse(Brushes.Black, m_Centre.X - m_Radius, m_Centre.Y - m_Radius, 2 * m_Radius, 2 * m_Radius)
            ' Rings: arcs drawn with a pen as wide as the ring, clipped to the scale.
            For Each a As AnnularData In m_Annulars
                Dim s As Double = Math.Max(Math.Min(a.StartValue, a.StopValue), m_Min)
                Dim t As Double = Math.Min(Math.Max(a.StartValue, a.StopValue), m_Max)
                Dim rm As Single = CSng((a.InnerRadius + a.OuterRadius) / 2 * m_Radius)
                If t > s Then
                    Using pen As New Pen(a.Color, CSng(Math.Abs(a.OuterRadius - a.InnerRadius) * m_Radius))
                        g.DrawArc(pen, m_Centre.X - rm, m_Centre.Y - rm, 2 * rm, 2 * rm, AngleOf(s), AngleOf(t) - AngleOf(s))
                    End Using
                End If
            Next
            ' Set 0: long ticks with labels; set 1: short ticks.
            Using f As New Font(FontFamily.GenericSansSerif, m_Radius / 8.5F), sf As New StringFormat
                sf.Alignment = StringAlignment.Center
                sf.LineAlignment = StringAlignment.Center
                For i As Integer = 1 To 0 Step -1
                    Using pen As New Pen(Color.White, IIf(i = 0, 2, 1))
                        For k As Integer = 0 To GaugeUtil.LastTick(m_Max - m_Min, m_TicDelta(i))
                            Dim v As Double = m_Min + k * m_TicDelta(i)
                            g.DrawLine(pen, PointAt(AngleOf(v), IIf(i = 0, 0.78, 0.84)), PointAt(AngleOf(v), 0.9))
                            If i = 0 Then g.DrawString(Math.Round(v, 2).ToString(), f, Brushes.White, PointAt(AngleOf(v), 0.6), sf)
                        Next
                    End Using
                Next
            End Using
            Using pen As New Pen(Color.Red, 2)
                g.DrawLine(pen, m_Centre, PointAt(AngleOf(m_Needle), 0.85))
            End Using
            g.FillEllipse(Brushes.White, m_Centre.X - 3, m_Centre.Y - 3, 6, 6)
        End Sub

#End Region

    End Class

End Namespace
