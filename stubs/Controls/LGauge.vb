' Stand-in for the ActiveX control LGauge (AxLGAUGELib.AxLGauge, the linear bar gauge of the
' WizDisplay page). A plain WinForms control with only the members the code uses; it draws
' a vertical scale (ScaleMin at the bottom), the colour bands, the pointers and the ticks.

Namespace Global.LGAUGELib

    ''' <summary>Pointer styles. Only the line is used; an unset pointer draws as a triangle.</summary>
    Public Enum enumPointerType
        gmPointerLine = 1
    End Enum

    ''' <summary>Whether the user can drag a pointer.</summary>
    Public Enum enumMouseMode
        gmMouseModeNone = 0
        gmMouseModeDrag = 1
    End Enum

End Namespace

Namespace Global.AxLGAUGELib

    ''' <summary>Arguments of MouseDownEvent: button 1/2/4, shift 1/2/4 (Shift/Ctrl/Alt).</summary>
    Public Class _DLGaugeEvents_MouseDownEvent
        Public button As Short
        Public shift As Short
        Public x As Integer
        Public y As Integer
    End Class

    Public Delegate Sub _DLGaugeEvents_MouseDownEventHandler(ByVal sender As Object, ByVal e As _DLGaugeEvents_MouseDownEvent)

    ''' <summary>
    ''' Linear vertical gauge. Bands, pointers and tick sets are addressed through a selector
    ''' (BandID, PointerID, TicID) and scalar properties; writing a count resizes the list.
    ''' Widths (Inner, Outer, positions) are fractions of the control width from the left.
    ''' </summary>
    Public Class AxLGauge
        Inherits AxStandIn

        Private Class BandData
            Public StartValue As Double = 0
            Public StopValue As Double = 0
            Public Color As Color = Color.Green
            Public Inner As Double = 0.75
            Public Outer As Double = 0.85
        End Class

        Private Class PointerData
            Public Value As Double = 0
            Public Type As LGAUGELib.enumPointerType = CType(0, LGAUGELib.enumPointerType)
            Public Shape As Integer = 0
            Public Inner As Double = 0.86
            Public Outer As Double = 1.0
            Public Width As Double = 0.05
            Public Color As Color = Color.Black
            Public Digital As Boolean = False
            Public DigitalAttach As Boolean = False
            Public DigitalX As Double = 0.3
            Public DigitalColor As Color = Color.Black
            Public DigitalDecimals As Short = 0
            Public Snap As Boolean = False
            Public SnapIncrement As Double = 0
            Public MouseControl As LGAUGELib.enumMouseMode = LGAUGELib.enumMouseMode.gmMouseModeNone
        End Class

        Private Class TicData
            Public StartValue As Double = 0
            Public StopValue As Double = 0
            Public Delta As Double = 5
            Public Inner As Double = 0.75
            Public Outer As Double = 0.6
            Public LabelOn As Boolean = False
            Public LabelPosition As Double = 0.41
        End Class

        Private m_Caption As String = ""
        Private m_Min As Double = 0
        Private m_Max As Double = 100
        Private m_Bands As New List(Of BandData)
        Private m_Pointers As New List(Of PointerData)
        Private m_Tics As New List(Of TicData)
        Private m_BandID As Integer = 0
        Private m_PointerID As Integer = 0
        Private m_TicID As Integer = 0
        Private m_TicScaleID As Integer = 0

        ' Pointer being dragged, -1 when none.
        Private m_Drag As Integer = -1

        Public Event Change As EventHandler
        ''' <summary>Never raised; the page's handler is empty.</summary>
        Public Event MouseDownEvent As _DLGaugeEvents_MouseDownEventHandler

        Public Sub New()
            MyBase.New()
            SetStyle(ControlStyles.Selectable Or ControlStyles.ResizeRedraw, True)
            DoubleBuffered = True
            TabStop = True

            ' What the lost OcxState held is unknown: one band 0..100, one pointer, two tick sets.
            Dim b As New BandData
            b.StopValue = 100
            m_Bands.Add(b)
            m_Pointers.Add(New PointerData)
            Dim t As New TicData
            t.Delta = 10
            t.Outer = 0.55
            t.LabelOn = True
            m_Tics.Add(t)
            m_Tics.Add(New TicData)
        End Sub

#Region "Scale"

        Public Property Caption() As String
            Get
                Return m_Caption
            End Get
            Set(ByVal Value As String)
                m_Caption = Value
                Invalidate()
            End Set
        End Property

        Public Property ScaleMin() As Double
            Get
                Return m_Min
            End Get
            Set(ByVal Value As Double)
                m_Min = Value
                Invalidate()
            End Set
        End Property

        Public Property ScaleMax() As Double
            Get
                Return m_Max
            End Get
            Set(ByVal Value As Double)
                m_Max = Value
                Invalidate()
            End Set
        End Property

#End Region

#Region "Bands"

        Public Property Bands() As Integer
            Get
                Return m_Bands.Count
            End Get
            Set(ByVal Value As Integer)
                GaugeUtil.Resize(m_Bands, Value)
                Invalidate()
            End Set
        End Property

        Public Property BandID() As Integer
            Get
                Return m_BandID
            End Get
            Set(ByVal Value As Integer)
                m_BandID = Value
            End Set
        End Property

        Private ReadOnly Property Band() As BandData
            Get
                Return m_Bands(m_BandID)
            End Get
        End Property

        Public Property BandStart() As Double
            Get
                Return Band.StartValue
            End Get
            Set(ByVal Value As Double)
                Band.StartValue = Value
                Invalidate()
            End Set
        End Property

        Public Property BandStop() As Double
            Get
                Return Band.StopValue
            End Get
            Set(ByVal Value As Double)
                Band.StopValue = Value
                Invalidate()
            End Set
        End Property

        Public Property BandColor() As Color
            Get
                Return Band.Color
            End Get
            Set(ByVal Value As Color)
                Band.Color = Value
                Invalidate()
            End Set
        End Property

        Public Property BandInner() As Double
            Get
                Return Band.Inner
            End Get
            Set(ByVal Value As Double)
                Band.Inner = Value
                Invalidate()
            End Set
        End Property

        Public Property BandOuter() As Double
            Get
                Return Band.Outer
            End Get
            Set(ByVal Value As Double)
                Band.Outer = Value
                Invalidate()
            End Set
        End Property

#End Region

#Region "Pointers"

        Public Property Pointers() As Integer
            Get
                Return m_Pointers.Count
            End Get
            Set(ByVal Value As Integer)
                GaugeUtil.Resize(m_Pointers, Value)
                Invalidate()
            End Set
        End Property

        Public Property PointerID() As Integer
            Get
                Return m_PointerID
            End Get
            Set(ByVal Value As Integer)
                m_PointerID = Value
            End Set
        End Property

        Private ReadOnly Property Pointer() As PointerData
            Get
                Return m_Pointers(m_PointerID)
            End Get
        End Property

        ''' <summary>Setting the value from code never raises Change.</summary>
        Public Property PointerValue() As Double
            Get
                Return Pointer.Value
            End Get
            Set(ByVal Value As Double)
                Pointer.Value = Value
                Invalidate()
            End Set
        End Property

        Public Property PointerType() As LGAUGELib.enumPointerType
            Get
                Return Pointer.Type
            End Get
            Set(ByVal Value As LGAUGELib.enumPointerType)
                Pointer.Type = Value
                Invalidate()
            End Set
        End Property

        ''' <summary>Stored only; its meaning is unknown.</summary>
        Public Property PointerShape() As Integer
            Get
                Return Pointer.Shape
            End Get
            Set(ByVal Value As Integer)
                Pointer.Shape = Value
            End Set
        End Property

        Public Property PointerInner() As Double
            Get
                Return Pointer.Inner
            End Get
            Set(ByVal Value As Double)
                Pointer.Inner = Value
                Invalidate()
            End Set
        End Property

        Public Property PointerOuter() As Double
            Get
                Return Pointer.Outer
            End Get
            Set(ByVal Value As Double)
                Pointer.Outer = Value
                Invalidate()
            End Set
        End Property

        ''' <summary>Line thickness, as a fraction of the control width.</summary>
        Public Property PointerWidth() As Double
            Get
                Return Pointer.Width
            End Get
            Set(ByVal Value As Double)
                Pointer.Width = Value
                Invalidate()
            End Set
        End Property

        Public Property PointerColor() As Color
            Get
                Return Pointer.Color
            End Get
            Set(ByVal Value As Color)
                Pointer.Color = Value
                Invalidate()
            End Set
        End Property

        Public Property PointerDigital() As Boolean
            Get
                Return Pointer.Digital
            End Get
            Set(ByVal Value As Boolean)
                Pointer.Digital = Value
                Invalidate()
            End Set
        End Property

        Public Property PointerDigitalAttach() As Boolean
            Get
                Return Pointer.DigitalAttach
            End Get
            Set(ByVal Value As Boolean)
                Pointer.DigitalAttach = Value
                Invalidate()
            End Set
        End Property

        Public Property PointerDigitalX() As Double
            Get
                Return Pointer.DigitalX
            End Get
            Set(ByVal Value As Double)
                Pointer.DigitalX = Value
                Invalidate()
            End Set
        End Property

        Public Property PointerDigitalColor() As Color
            Get
                Return Pointer.DigitalColor
            End Get
            Set(ByVal Value As Color)
                Pointer.DigitalColor = Value
                Invalidate()
            End Set
        End Property

        Public Property PointerDigitalDecimals() As Short
            Get
                Return Pointer.DigitalDecimals
            End Get
            Set(ByVal Value As Short)
                Pointer.DigitalDecimals = Value
                Invalidate()
            End Set
        End Property

        Public Property PointerSnap() As Boolean
            Get
                Return Pointer.Snap
            End Get
            Set(ByVal Value As Boolean)
                Pointer.Snap = Value
            End Set
        End Property

        ''' <summary>Dragged values snap to multiples of this; 0 (a spare turbine gauge's step) means no snapping.</summary>
        Public Property PointerSnapIncrement() As Double
            Get
                Return Pointer.SnapIncrement
            End Get
            Set(ByVal Value As Double)
                Pointer.SnapIncrement = Value
            End Set
        End Property

        Public Property PointerMouseControl() As LGAUGELib.enumMouseMode
            Get
                Return Pointer.MouseControl
            End Get
            Set(ByVal Value As LGAUGELib.enumMouseMode)
                Pointer.MouseControl = Value
            End Set
        End Property

#End Region

#Region "Ticks"

        Public Property Tics() As Integer
            Get
                Return m_Tics.Count
            End Get
            Set(ByVal Value As Integer)
                GaugeUtil.Resize(m_Tics, Value)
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

        ''' <summary>Stored only; the Tic* properties follow TicID.</summary>
        Public Property TicScaleID() As Integer
            Get
                Return m_TicScaleID
            End Get
            Set(ByVal Value As Integer)
                m_TicScaleID = Value
            End Set
        End Property

        Private ReadOnly Property Tic() As TicData
            Get
                Return m_Tics(m_TicID)
            End Get
        End Property

        ''' <summary>Stored only; ticks run over the whole scale.</summary>
        Public Property TicStart() As Double
            Get
                Return Tic.StartValue
            End Get
            Set(ByVal Value As Double)
                Tic.StartValue = Value
            End Set
        End Property

        ''' <summary>Stored only; ticks run over the whole scale.</summary>
        Public Property TicStop() As Double
            Get
                Return Tic.StopValue
            End Get
            Set(ByVal Value As Double)
                Tic.StopValue = Value
            End Set
        End Property

        Public Property TicDelta() As Double
            Get
                Return Tic.Delta
            End Get
            Set(ByVal Value As Double)
                Tic.Delta = Value
                Invalidate()
            End Set
        End Property

        Public Property TicInner() As Double
            Get
                Return Tic.Inner
            End Get
            Set(ByVal Value As Double)
                Tic.Inner = Value
                Invalidate()
            End Set
        End Property

        Public Property TicOuter() As Double
            Get
                Return Tic.Outer
            End Get
            Set(ByVal Value As Double)
                Tic.Outer = Value
                Invalidate()
            End Set
        End Property

        Public Property TicLabelOn() As Boolean
            Get
                Return Tic.LabelOn
            End Get
            Set(ByVal Value As Boolean)
                Tic.LabelOn = Value
                Invalidate()
            End Set
        End Property

        ''' <summary>Centre of the tick labels, as a fraction of the width.</summary>
        Public Property TicLabelPosition() As Double
            Get
                Return Tic.LabelPosition
            End Get
            Set(ByVal Value As Double)
                Tic.LabelPosition = Value
                Invalidate()
            End Set
        End Property

#End Region

#Region "Drawing"

        ' The caption takes the top 18 pixels; the scale runs from there down to 6 pixels above
        ' the bottom.
        Private Function YOf(ByVal v As Double) As Single
            Return CSng(Height - 6 - (v - m_Min) / (m_Max - m_Min) * (Height - 24))
        End Function

        Private Function ValueAt(ByVal y As Single) As Double
            Return m_Min + (Height - 6 - y) / (Height - 24) * (m_Max - m_Min)
        End Function

        Private Function XOf(ByVal fraction As Double) As Single
            Return CSng(fraction * Width)
        End Function

        ' Caption, ticks and labels contrast with the background (the lost OcxState set their colours).
        Private ReadOnly Property Ink() As Color
            Get
                Return IIf(BackColor.GetBrightness() < 0.5, Color.White, Color.Black)
            End Get
        End Property

        Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
            MyBase.OnPaint(e)
            Dim g As Graphics = e.Graphics
            Using f As New Font(FontFamily.GenericSansSerif, 6.5F), bold As New Font(FontFamily.GenericSansSerif, 6.0F, FontStyle.Bold), inkBr As New SolidBrush(Ink), pen As New Pen(Ink), sf As New StringFormat
                sf.Alignment = StringAlignment.Center
                sf.LineAlignment = StringAlignment.Center
                sf.FormatFlags = StringFormatFlags.NoWrap
                ' Bands, clipped to the scale.
                For Each b As BandData In m_Bands
                    Dim s As Double = Math.Max(Math.Min(b.StartValue, b.StopValue), m_Min)
                    Dim t As Double = Math.Min(Math.Max(b.StartValue, b.StopValue), m_Max)
                    If t > s Then
                        Using br As New SolidBrush(b.Color)
                            g.FillRectangle(br, XOf(Math.Min(b.Inner, b.Outer)), YOf(t), XOf(Math.Abs(b.Outer - b.Inner)), YOf(s) - YOf(t))
                        End Using
                    End If
                Next
                ' Ticks every Delta from ScaleMin, with their labels.
                For Each t As TicData In m_Tics
                    For k As Integer = 0 To GaugeUtil.LastTick(m_Max - m_Min, t.Delta)
                        Dim v As Double = m_Min + k * t.Delta
                        g.DrawLine(pen, XOf(t.Inner), YOf(v), XOf(t.Outer), YOf(v))
                        If t.LabelOn Then g.DrawString(Math.Round(v, 2).ToString(), f, inkBr, XOf(t.LabelPosition), YOf(v), sf)
                    Next
                Next
                ' Pointers on the scale: a line, or a triangle pointing left; the digital value rides above.
                For Each p As PointerData In m_Pointers
                    If p.Value >= m_Min And p.Value <= m_Max Then
                        Dim y As Single = YOf(p.Value)
                        Dim x1 As Single = XOf(Math.Min(p.Inner, p.Outer))
                        Dim x2 As Single = XOf(Math.Max(p.Inner, p.Outer))
                        Using br As New SolidBrush(p.Color)
                            If p.Type = LGAUGELib.enumPointerType.gmPointerLine Then
                                g.FillRectangle(br, x1, y - XOf(p.Width) / 2, x2 - x1, XOf(p.Width))
                            Else
                                g.FillPolygon(br, New PointF() {New PointF(x1, y), New PointF(x2, y - 4), New PointF(x2, y + 4)})
                            End If
                        End Using
                        If p.Digital Then
                            Using br As New SolidBrush(p.DigitalColor)
                                g.DrawString(p.Value.ToString("F" & p.DigitalDecimals), f, br, XOf(p.DigitalX), y - XOf(p.Width) / 2 - f.GetHeight(g))
                            End Using
                        End If
                    End If
                Next
                g.DrawString(m_Caption, bold, inkBr, New RectangleF(0, 0, Width, 14), sf)
            End Using
        End Sub

#End Region

#Region "Mouse"

        Protected Overrides Sub OnMouseDown(ByVal e As MouseEventArgs)
            MyBase.OnMouseDown(e)
            ' Taking the focus makes Enter fire when a slot is clicked.
            If e.Button = MouseButtons.Left Then
                Focus()
                m_Drag = PointerAt(e.Y)
            End If
        End Sub

        ' A drag lasts while its pointer exists; the page's Change handler rewrites the pointers.
        Protected Overrides Sub OnMouseMove(ByVal e As MouseEventArgs)
            MyBase.OnMouseMove(e)
            If m_Drag >= 0 AndAlso m_Drag < m_Pointers.Count Then
                DragTo(m_Pointers(m_Drag), e.Y)
            Else
                Cursor = IIf(PointerAt(e.Y) >= 0, Cursors.SizeNS, Cursors.Default)
            End If
        End Sub

        Protected Overrides Sub OnMouseUp(ByVal e As MouseEventArgs)
            MyBase.OnMouseUp(e)
            m_Drag = -1
        End Sub

        ' The draggable pointer within 4 pixels of y; -1 if none.
        Private Function PointerAt(ByVal y As Integer) As Integer
            For i As Integer = 0 To m_Pointers.Count - 1
                Dim p As PointerData = m_Pointers(i)
                If p.MouseControl = LGAUGELib.enumMouseMode.gmMouseModeDrag AndAlso Math.Abs(YOf(p.Value) - y) <= 4 Then Return i
            Next
            Return -1
        End Function

        ' Moves a pointer to the value under y, snapped and kept on the scale; raises Change.
        Private Sub DragTo(ByVal p As PointerData, ByVal y As Integer)
            Dim v As Double = ValueAt(y)
            If p.Snap And p.SnapIncrement > 0 Then v = Math.Round(v / p.SnapIncrement) * p.SnapIncrement
            v = Math.Max(m_Min, Math.Min(v, m_Max))
            If v <> p.Value Then
                p.Value = v
                Invalidate()
                RaiseEvent Change(Me, EventArgs.Empty)
            End If
        End Sub

#End Region

    End Class

End Namespace
