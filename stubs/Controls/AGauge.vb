' Stand-in for the ActiveX control AGauge (AxAGAUGELib.AxAGauge, the round dial used for RPM
' and MAP on the WizDisplay page). A plain WinForms control with only the members the code
' uses; it draws a black dial with a 240 degree sweep, the coloured rings (annulars), white
' ticks with labels and the needle. Control.Text is drawn as the caption.

Namespace Global.AxAGAUGELib

    ''' <summary>
    ''' Round dial. Rings, needles and tick sets are addressed through a selector (AnnularID,
    ''' NeedleID, TicID) and scalar properties; writing Annulars resizes the ring list. A
    ''' selector out of range never throws: writes are ignored, reads give the nearest item.
    ''' Radii are fractions of the dial radius.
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

        Private Class NeedleData
            Public Value As Double = 0
        End Class

        Private Class TicData
            Public Delta As Double = 5
        End Class

        ' The sweep starts at the lower left (150 degrees, clockwise from 3 o'clock) and runs
        ' clockwise for 240 degrees to the lower right.
        Private Const StartAngle As Single = 150
        Private Const Sweep As Single = 240

        Private m_ScaleID As Integer = 0
        Private m_Min As Double = 0
        Private m_Max As Double = 100
        Private m_Annulars As New List(Of AnnularData)
        Private m_Needles As New List(Of NeedleData)
        Private m_Tics As New List(Of TicData)
        Private m_AnnularID As Integer = 0
        Private m_NeedleID As Integer = 0
        Private m_TicID As Integer = 0

        Public Event DblClick As EventHandler

        Public Sub New()
            MyBase.New()
            SetStyle(ControlStyles.ResizeRedraw, True)
            DoubleBuffered = True

            ' What the lost OcxState held is unknown: no rings, one needle, two tick sets
            ' (set 0 labelled major ticks, set 1 minor ticks).
            m_Needles.Add(New NeedleData)
            Dim t As New TicData
            t.Delta = 10
            m_Tics.Add(t)
            m_Tics.Add(New TicData)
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

        Private Function Annular(ByVal forWrite As Boolean) As AnnularData
            Return GaugeUtil.Pick(m_Annulars, m_AnnularID, forWrite)
        End Function

        Public Property AnnularStartValue() As Double
            Get
                Return Annular(False).StartValue
            End Get
            Set(ByVal Value As Double)
                Dim a As AnnularData = Annular(True)
                If a Is Nothing Then Return
                a.StartValue = Value
                Invalidate()
            End Set
        End Property

        Public Property AnnularStopValue() As Double
            Get
                Return Annular(False).StopValue
            End Get
            Set(ByVal Value As Double)
                Dim a As AnnularData = Annular(True)
                If a Is Nothing Then Return
                a.StopValue = Value
                Invalidate()
            End Set
        End Property

        Public Property AnnularColor() As Color
            Get
                Return Annular(False).Color
            End Get
            Set(ByVal Value As Color)
                Dim a As AnnularData = Annular(True)
                If a Is Nothing Then Return
                a.Color = Value
                Invalidate()
            End Set
        End Property

        Public Property AnnularInnerRadius() As Double
            Get
                Return Annular(False).InnerRadius
            End Get
            Set(ByVal Value As Double)
                Dim a As AnnularData = Annular(True)
                If a Is Nothing Then Return
                a.InnerRadius = Value
                Invalidate()
            End Set
        End Property

        Public Property AnnularOuterRadius() As Double
            Get
                Return Annular(False).OuterRadius
            End Get
            Set(ByVal Value As Double)
                Dim a As AnnularData = Annular(True)
                If a Is Nothing Then Return
                a.OuterRadius = Value
                Invalidate()
            End Set
        End Property

#End Region

#Region "Needle and ticks"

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
                Return GaugeUtil.Pick(m_Needles, m_NeedleID, False).Value
            End Get
            Set(ByVal Value As Double)
                Dim n As NeedleData = GaugeUtil.Pick(m_Needles, m_NeedleID, True)
                If n Is Nothing Then Return
                n.Value = Value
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

        ''' <summary>Tick spacing of the selected set. Its size is used; 0 draws no ticks.</summary>
        Public Property TicDelta() As Double
            Get
                Return GaugeUtil.Pick(m_Tics, m_TicID, False).Delta
            End Get
            Set(ByVal Value As Double)
                Dim t As TicData = GaugeUtil.Pick(m_Tics, m_TicID, True)
                If t Is Nothing Then Return
                t.Delta = Value
                Invalidate()
            End Set
        End Property

#End Region

#Region "Drawing"

        Private m_Lo As Double
        Private m_Hi As Double
        Private m_Centre As PointF
        Private m_Radius As Single

        ' Angle of a value in degrees, clockwise from 3 o'clock.
        Private Function AngleOf(ByVal v As Double) As Single
            v = Math.Max(m_Lo, Math.Min(v, m_Hi))
            Return CSng(StartAngle + Sweep * (v - m_Lo) / (m_Hi - m_Lo))
        End Function

        Private Function PointAt(ByVal angle As Single, ByVal fraction As Double) As PointF
            Dim a As Double = angle * Math.PI / 180
            Return New PointF(CSng(m_Centre.X + fraction * m_Radius * Math.Cos(a)), CSng(m_Centre.Y + fraction * m_Radius * Math.Sin(a)))
        End Function

        Protected Overrides Sub OnTextChanged(ByVal e As EventArgs)
            MyBase.OnTextChanged(e)
            Invalidate()
        End Sub

        Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
            MyBase.OnPaint(e)
            Try
                GaugeUtil.DrawRange(m_Min, m_Max, m_Lo, m_Hi)
                m_Centre = New PointF(Width / 2.0F, Height / 2.0F)
                m_Radius = Math.Max(Math.Min(Width, Height) / 2.0F - 3, 4)
                Dim g As Graphics = e.Graphics
                g.SmoothingMode = Drawing2D.SmoothingMode.AntiAlias
                g.FillEllipse(Brushes.Black, m_Centre.X - m_Radius, m_Centre.Y - m_Radius, 2 * m_Radius, 2 * m_Radius)
                DrawAnnulars(g)
                DrawTics(g)
                DrawCaption(g)
                DrawNeedle(g)
            Catch ex As Exception
                ' A drawing error must not take the page down.
            End Try
        End Sub

        Private Sub DrawAnnulars(ByVal g As Graphics)
            For Each a As AnnularData In m_Annulars
                Dim s As Double = Math.Max(Math.Min(a.StartValue, a.StopValue), m_Lo)
                Dim t As Double = Math.Min(Math.Max(a.StartValue, a.StopValue), m_Hi)
                Dim r1 As Double = Math.Min(a.InnerRadius, a.OuterRadius)
                Dim r2 As Double = Math.Max(a.InnerRadius, a.OuterRadius)
                If GaugeUtil.Finite(s) AndAlso GaugeUtil.Finite(t) AndAlso t > s AndAlso GaugeUtil.Finite(r1) AndAlso GaugeUtil.Finite(r2) Then
                    ' A ring drawn as an arc with a pen as wide as the ring.
                    Dim rm As Single = CSng((r1 + r2) / 2 * m_Radius)
                    Using pen As New Pen(a.Color, Math.Max(CSng((r2 - r1) * m_Radius), 1))
                        If rm > 0 Then g.DrawArc(pen, m_Centre.X - rm, m_Centre.Y - rm, 2 * rm, 2 * rm, AngleOf(s), AngleOf(t) - AngleOf(s))
                    End Using
                End If
            Next
        End Sub

        ' Set 0: long ticks with labels; other sets: short ticks.
        Private Sub DrawTics(ByVal g As Graphics)
            Using f As New Font(FontFamily.GenericSansSerif, Math.Max(5.5F, m_Radius / 8.5F)), sf As New StringFormat
                sf.Alignment = StringAlignment.Center
                sf.LineAlignment = StringAlignment.Center
                For i As Integer = m_Tics.Count - 1 To 0 Step -1
                    Dim d As Double = Math.Abs(m_Tics(i).Delta)
                    If GaugeUtil.Finite(d) AndAlso d > 0 AndAlso (m_Hi - m_Lo) / d <= GaugeUtil.MaxTicks Then
                        Dim n As Integer = CInt(Math.Floor((m_Hi - m_Lo) / d + 0.000001))
                        Dim inner As Double = IIf(i = 0, 0.78, 0.84)
                        Using pen As New Pen(Color.White, IIf(i = 0, 2, 1))
                            For k As Integer = 0 To n
                                Dim v As Double = m_Lo + k * d
                                Dim a As Single = AngleOf(v)
                                g.DrawLine(pen, PointAt(a, inner), PointAt(a, 0.9))
                                If i = 0 Then g.DrawString(GaugeUtil.TickText(v, d), f, Brushes.White, PointAt(a, 0.6), sf)
                            Next
                        End Using
                    End If
                Next
            End Using
        End Sub

        Private Sub DrawCaption(ByVal g As Graphics)
            If String.IsNullOrEmpty(Text) Then Return
            Using f As New Font(FontFamily.GenericSansSerif, Math.Max(5.5F, m_Radius / 8.0F), FontStyle.Bold), sf As New StringFormat
                sf.Alignment = StringAlignment.Center
                sf.LineAlignment = StringAlignment.Center
                g.DrawString(Text, f, Brushes.White, PointAt(90, 0.6), sf)
            End Using
        End Sub

        Private Sub DrawNeedle(ByVal g As Graphics)
            Using pen As New Pen(Color.Red, Math.Max(2, m_Radius / 30))
                For Each n As NeedleData In m_Needles
                    If GaugeUtil.Finite(n.Value) Then g.DrawLine(pen, m_Centre, PointAt(AngleOf(n.Value), 0.85))
                Next
            End Using
            g.FillEllipse(Brushes.White, m_Centre.X - 3, m_Centre.Y - 3, 6, 6)
        End Sub

        Protected Overrides Sub OnDoubleClick(ByVal e As EventArgs)
            MyBase.OnDoubleClick(e)
            RaiseEvent DblClick(Me, e)
        End Sub

#End Region

    End Class

End Namespace
