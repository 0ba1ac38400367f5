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

        Public Sub New(ByVal button As Short, ByVal shift As Short, ByVal x As Integer, ByVal y As Integer)
            Me.button = button
            Me.shift = shift
            Me.x = x
            Me.y = y
        End Sub
    End Class

    Public Delegate Sub _DLGaugeEvents_MouseDownEventHandler(ByVal sender As Object, ByVal e As _DLGaugeEvents_MouseDownEvent)

    ''' <summary>
    ''' Linear vertical gauge. Bands, pointers and tick sets are addressed through a selector
    ''' (BandID, PointerID, TicID) and scalar properties; writing a count resizes the list.
    ''' A selector out of range never throws: writes are ignored, reads give the nearest item.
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
            Public StartValue As Double = Double.NaN
            Public StopValue As Double = Double.NaN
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

        Public Event DblClick As EventHandler
        Public Event Change As EventHandler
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
                If Value Is Nothing Then Value = ""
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

        Private Function Band(ByVal forWrite As Boolean) As BandData
            Return GaugeUtil.Pick(m_Bands, m_BandID, forWrite)
        End Function

        Public Property BandStart() As Double
            Get
                Return Band(False).StartValue
            End Get
            Set(ByVal Value As Double)
                Dim b As BandData = Band(True)
                If b Is Nothing Then Return
                b.StartValue = Value
                Invalidate()
            End Set
        End Property

        Public Property BandStop() As Double
            Get
                Return Band(False).StopValue
            End Get
            Set(ByVal Value As Double)
                Dim b As BandData = Band(True)
                If b Is Nothing Then Return
                b.StopValue = Value
                Invalidate()
            End Set
        End Property

        Public Property BandColor() As Color
            Get
                Return Band(False).Color
            End Get
            Set(ByVal Value As Color)
                Dim b As BandData = Band(True)
                If b Is Nothing Then Return
                b.Color = Value
                Invalidate()
            End Set
        End Property

        Public Property BandInner() As Double
            Get
                Return Band(False).Inner
            End Get
            Set(ByVal Value As Double)
                Dim b As BandData = Band(True)
                If b Is Nothing Then Return
                b.Inner = Value
                Invalidate()
            End Set
        End Property

        Public Property BandOuter() As Double
            Get
                Return Band(False).Outer
            End Get
            Set(ByVal Value As Double)
                Dim b As BandData = Band(True)
                If b Is Nothing Then Return
                b.Outer = Value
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

        Private Function Pointer(ByVal forWrite As Boolean) As PointerData
            Return GaugeUtil.Pick(m_Pointers, m_PointerID, forWrite)
        End Function

        ''' <summary>Setting the value from code never raises Change.</summary>
        Public Property PointerValue() As Double
            Get
                Return Pointer(False).Value
            End Get
            Set(ByVal Value As Double)
                Dim p As PointerData = Pointer(True)
                If p Is Nothing Then Return
                p.Value = Value
                Invalidate()
            End Set
        End Property

        Public Property PointerType() As LGAUGELib.enumPointerType
            Get
                Return Pointer(False).Type
            End Get
            Set(ByVal Value As LGAUGELib.enumPointerType)
                Dim p As PointerData = Pointer(True)
                If p Is Nothing Then Return
                p.Type = Value
                Invalidate()
            End Set
        End Property

        ''' <summary>Stored only; its meaning is unknown.</summary>
        Public Property PointerShape() As Integer
            Get
                Return Pointer(False).Shape
            End Get
            Set(ByVal Value As Integer)
                Dim p As PointerData = Pointer(True)
                If p Is Nothing Then Return
                p.Shape = Value
            End Set
        End Property

        Public Property PointerInner() As Double
            Get
                Return Pointer(False).Inner
            End Get
            Set(ByVal Value As Double)
                Dim p As PointerData = Pointer(True)
                If p Is Nothing Then Return
                p.Inner = Value
                Invalidate()
            End Set
        End Property

        Public Property PointerOuter() As Double
            Get
                Return Pointer(False).Outer
            End Get
            Set(ByVal Value As Double)
                Dim p As PointerData = Pointer(True)
                If p Is Nothing Then Return
                p.Outer = Value
                Invalidate()
            End Set
        End Property

        ''' <summary>Line thickness, as a fraction of the control width.</summary>
        Public Property PointerWidth() As Double
            Get
                Return Pointer(False).Width
            End Get
            Set(ByVal Value As Double)
                Dim p As PointerData = Pointer(True)
                If p Is Nothing Then Return
                p.Width = Value
                Invalidate()
            End Set
        End Property

        Public Property PointerColor() As Color
            Get
                Return Pointer(False).Color
            End Get
            Set(ByVal Value As Color)
                Dim p As PointerData = Pointer(True)
                If p Is Nothing Then Return
                p.Color = Value
                Invalidate()
            End Set
        End Property

        Public Property PointerDigital() As Boolean
            Get
                Return Pointer(False).Digital
            End Get
            Set(ByVal Value As Boolean)
                Dim p As PointerData = Pointer(True)
                If p Is Nothing Then Return
                p.Digital = Value
                Invalidate()
            End Set
        End Property

        Public Property PointerDigitalAttach() As Boolean
            Get
                Return Pointer(False).DigitalAttach
            End Get
            Set(ByVal Value As Boolean)
                Dim p As PointerData = Pointer(True)
                If p Is Nothing Then Return
                p.DigitalAttach = Value
                Invalidate()
            End Set
        End Property

        Public Property PointerDigitalX() As Double
            Get
                Return Pointer(False).DigitalX
            End Get
            Set(ByVal Value As Double)
                Dim p As PointerData = Pointer(True)
                If p Is Nothing Then Return
                p.DigitalX = Value
                Invalidate()
            End Set
        End Property

        Public Property PointerDigitalColor() As Color
            Get
                Return Pointer(False).DigitalColor
            End Get
            Set(ByVal Value As Color)
                Dim p As PointerData = Pointer(True)
                If p Is Nothing Then Return
                p.DigitalColor = Value
                Invalidate()
            End Set
        End Property

        Public Property PointerDigitalDecimals() As Short
            Get
                Return Pointer(False).DigitalDecimals
            End Get
            Set(ByVal Value As Short)
                Dim p As PointerData = Pointer(True)
                If p Is Nothing Then Return
                p.DigitalDecimals = Value
                Invalidate()
            End Set
        End Property

        Public Property PointerSnap() As Boolean
            Get
                Return Pointer(False).Snap
            End Get
            Set(ByVal Value As Boolean)
                Dim p As PointerData = Pointer(True)
                If p Is Nothing Then Return
                p.Snap = Value
            End Set
        End Property

        ''' <summary>Dragged values snap to multiples of this; 0 means no snapping.</summary>
        Public Property PointerSnapIncrement() As Double
            Get
                Return Pointer(False).SnapIncrement
            End Get
            Set(ByVal Value As Double)
                Dim p As PointerData = Pointer(True)
                If p Is Nothing Then Return
                p.SnapIncrement = Value
            End Set
        End Property

        Public Property PointerMouseControl() As LGAUGELib.enumMouseMode
            Get
                Return Pointer(False).MouseControl
            End Get
            Set(ByVal Value As LGAUGELib.enumMouseMode)
                Dim p As PointerData = Pointer(True)
                If p Is Nothing Then Return
                p.MouseControl = Value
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

        Private Function Tic(ByVal forWrite As Boolean) As TicData
            Return GaugeUtil.Pick(m_Tics, m_TicID, forWrite)
        End Function

        ''' <summary>NaN (the default) means the tick set starts at ScaleMin.</summary>
        Public Property TicStart() As Double
            Get
                Return Tic(False).StartValue
            End Get
            Set(ByVal Value As Double)
                Dim t As TicData = Tic(True)
                If t Is Nothing Then Return
                t.StartValue = Value
                Invalidate()
            End Set
        End Property

        ''' <summary>NaN (the default) means the tick set stops at ScaleMax.</summary>
        Public Property TicStop() As Double
            Get
                Return Tic(False).StopValue
            End Get
            Set(ByVal Value As Double)
                Dim t As TicData = Tic(True)
                If t Is Nothing Then Return
                t.StopValue = Value
                Invalidate()
            End Set
        End Property

        ''' <summary>Tick spacing. Its size is used; 0 draws no ticks.</summary>
        Public Property TicDelta() As Double
            Get
                Return Tic(False).Delta
            End Get
            Set(ByVal Value As Double)
                Dim t As TicData = Tic(True)
                If t Is Nothing Then Return
                t.Delta = Value
                Invalidate()
            End Set
        End Property

        Public Property TicInner() As Double
            Get
                Return Tic(False).Inner
            End Get
            Set(ByVal Value As Double)
                Dim t As TicData = Tic(True)
                If t Is Nothing Then Return
                t.Inner = Value
                Invalidate()
            End Set
        End Property

        Public Property TicOuter() As Double
            Get
                Return Tic(False).Outer
            End Get
            Set(ByVal Value As Double)
                Dim t As TicData = Tic(True)
                If t Is Nothing Then Return
                t.Outer = Value
                Invalidate()
            End Set
        End Property

        Public Property TicLabelOn() As Boolean
            Get
                Return Tic(False).LabelOn
            End Get
            Set(ByVal Value As Boolean)
                Dim t As TicData = Tic(True)
                If t Is Nothing Then Return
                t.LabelOn = Value
                Invalidate()
            End Set
        End Property

        ''' <summary>Centre of the tick labels, as a fraction of the width.</summary>
        Public Property TicLabelPosition() As Double
            Get
                Return Tic(False).LabelPosition
            End Get
            Set(ByVal Value As Double)
                Dim t As TicData = Tic(True)
                If t Is Nothing Then Return
                t.LabelPosition = Value
                Invalidate()
            End Set
        End Property

#End Region

#Region "Geometry"

        ' The value axis runs from m_Bottom (the minimum) up to m_Top (the maximum).
        Private m_Top As Single
        Private m_Bottom As Single
        Private m_Lo As Double
        Private m_Hi As Double

        Private Sub ComputeLayout()
            GaugeUtil.DrawRange(m_Min, m_Max, m_Lo, m_Hi)
            ' The caption takes the top strip; half a label height is kept free at each end.
            m_Top = 18
            m_Bottom = Height - 6
            If m_Bottom < m_Top + 1 Then m_Bottom = m_Top + 1
        End Sub

        Private Function YOf(ByVal v As Double) As Single
            Return CSng(m_Bottom - (v - m_Lo) / (m_Hi - m_Lo) * (m_Bottom - m_Top))
        End Function

        Private Function ValueAt(ByVal y As Single) As Double
            Return m_Lo + (m_Bottom - y) / (m_Bottom - m_Top) * (m_Hi - m_Lo)
        End Function

        Private Function XOf(ByVal fraction As Double) As Single
            If Not GaugeUtil.Finite(fraction) Then Return 0
            Return CSng(fraction * Width)
        End Function

        Private Function InScale(ByVal v As Double) As Boolean
            Return GaugeUtil.Finite(v) AndAlso v >= m_Lo AndAlso v <= m_Hi
        End Function

#End Region

#Region "Drawing"

        Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
            MyBase.OnPaint(e)
            Try
                ComputeLayout()
                DrawBands(e.Graphics)
                DrawTics(e.Graphics)
                DrawPointers(e.Graphics)
                DrawCaption(e.Graphics)
            Catch ex As Exception
                ' A drawing error must not take the page down.
            End Try
        End Sub

        Private Sub DrawCaption(ByVal g As Graphics)
            If m_Caption.Length = 0 Then Return
            Dim size As Single = 7.5F
            Dim f As New Font(FontFamily.GenericSansSerif, size, FontStyle.Bold)
            ' Shrink the font until the caption fits the width.
            While g.MeasureString(m_Caption, f).Width > Width AndAlso size > 5
                f.Dispose()
                size = size - 0.5F
                f = New Font(FontFamily.GenericSansSerif, size, FontStyle.Bold)
            End While
            Using sf As New StringFormat
                sf.Alignment = StringAlignment.Center
                sf.LineAlignment = StringAlignment.Center
                Using br As New SolidBrush(Ink)
                    g.DrawString(m_Caption, f, br, New RectangleF(0, 0, Width, 14), sf)
                End Using
            End Using
            f.Dispose()
        End Sub

        ' Caption, ticks and labels contrast with the background (the lost OcxState set their colours).
        Private ReadOnly Property Ink() As Color
            Get
                Return IIf(BackColor.GetBrightness() < 0.5, Color.White, Color.Black)
            End Get
        End Property

        Private Sub DrawBands(ByVal g As Graphics)
            For Each b As BandData In m_Bands
                Dim s As Double = Math.Max(Math.Min(b.StartValue, b.StopValue), m_Lo)
                Dim t As Double = Math.Min(Math.Max(b.StartValue, b.StopValue), m_Hi)
                If GaugeUtil.Finite(s) AndAlso GaugeUtil.Finite(t) AndAlso t > s Then
                    Dim x1 As Single = XOf(Math.Min(b.Inner, b.Outer))
                    Dim x2 As Single = XOf(Math.Max(b.Inner, b.Outer))
                    Using br As New SolidBrush(b.Color)
                        g.FillRectangle(br, x1, YOf(t), Math.Max(x2 - x1, 1), Math.Max(YOf(s) - YOf(t), 1))
                    End Using
                End If
            Next
        End Sub

        Private Sub DrawTics(ByVal g As Graphics)
            Using f As New Font(FontFamily.GenericSansSerif, 6.5F), pen As New Pen(Ink), br As New SolidBrush(Ink)
                Dim h As Single = f.GetHeight(g)
                For Each t As TicData In m_Tics
                    Dim d As Double = Math.Abs(t.Delta)
                    Dim s As Double = IIf(GaugeUtil.Finite(t.StartValue), Math.Max(t.StartValue, m_Lo), m_Lo)
                    Dim e As Double = IIf(GaugeUtil.Finite(t.StopValue), Math.Min(t.StopValue, m_Hi), m_Hi)
                    If GaugeUtil.Finite(d) AndAlso d > 0 AndAlso e >= s AndAlso (e - s) / d <= GaugeUtil.MaxTicks Then
                        Dim n As Integer = CInt(Math.Floor((e - s) / d + 0.000001))
                        Dim x1 As Single = XOf(Math.Min(t.Inner, t.Outer))
                        Dim x2 As Single = XOf(Math.Max(t.Inner, t.Outer))
                        Dim lastLabel As Single = Single.MaxValue
                        For k As Integer = 0 To n
                            Dim v As Double = s + k * d
                            Dim y As Single = YOf(v)
                            g.DrawLine(pen, x1, y, x2, y)
                            ' Labels closer than a text height to the last one are left out.
                            If t.LabelOn AndAlso lastLabel - y >= h Then
                                DrawLabel(g, GaugeUtil.TickText(v, d), f, br, XOf(t.LabelPosition), y, x1)
                                lastLabel = y
                            End If
                        Next
                    End If
                Next
            End Using
        End Sub

        ' A tick label centred on x and kept inside the control; a label left of the ticks is
        ' moved left to keep clear of them.
        Private Sub DrawLabel(ByVal g As Graphics, ByVal text As String, ByVal f As Font, ByVal br As Brush, ByVal x As Single, ByVal y As Single, ByVal ticLeft As Single)
            Dim size As SizeF = g.MeasureString(text, f)
            Dim left As Single = x - size.Width / 2
            If x < ticLeft Then left = Math.Min(left, ticLeft - size.Width)
            left = Math.Max(Math.Min(left, Width - size.Width), 0)
            g.DrawString(text, f, br, left, y - size.Height / 2 + 1)
        End Sub

        Private Sub DrawPointers(ByVal g As Graphics)
            For Each p As PointerData In m_Pointers
                If InScale(p.Value) Then
                    Dim y As Single = YOf(p.Value)
                    Dim x1 As Single = XOf(Math.Min(p.Inner, p.Outer))
                    Dim x2 As Single = XOf(Math.Max(p.Inner, p.Outer))
                    Using br As New SolidBrush(p.Color)
                        If p.Type = LGAUGELib.enumPointerType.gmPointerLine Then
                            Dim w As Single = Math.Max(XOf(p.Width), 1)
                            g.FillRectangle(br, x1, y - w / 2, Math.Max(x2 - x1, 1), w)
                        Else
                            ' A triangle pointing left at the value.
                            g.FillPolygon(br, New PointF() {New PointF(x1, y), New PointF(x2, y - 4), New PointF(x2, y + 4)})
                        End If
                    End Using
                    If p.Digital Then DrawDigital(g, p, y)
                End If
            Next
        End Sub

        ' The pointer's value as text, riding just above the pointer.
        Private Sub DrawDigital(ByVal g As Graphics, ByVal p As PointerData, ByVal y As Single)
            Dim dec As Integer = Math.Max(0, Math.Min(CInt(p.DigitalDecimals), 6))
            Dim text As String = Math.Round(p.Value, dec).ToString("F" & dec)
            Using f As New Font(FontFamily.GenericSansSerif, 6.5F), br As New SolidBrush(p.DigitalColor)
                Dim h As Single = f.GetHeight(g)
                Dim ty As Single = y - Math.Max(XOf(p.Width), 1) / 2 - h
                If ty < 0 Then ty = y + Math.Max(XOf(p.Width), 1) / 2
                g.DrawString(text, f, br, XOf(p.DigitalX), ty)
            End Using
        End Sub

#End Region

#Region "Mouse"

        Protected Overrides Sub OnDoubleClick(ByVal e As EventArgs)
            MyBase.OnDoubleClick(e)
            RaiseEvent DblClick(Me, e)
        End Sub

        Protected Overrides Sub OnMouseDown(ByVal e As MouseEventArgs)
            MyBase.OnMouseDown(e)
            ' Taking the focus makes Enter fire when a slot is clicked.
            If e.Button = MouseButtons.Left And Not Focused Then Focus()
            RaiseEvent MouseDownEvent(Me, New _DLGaugeEvents_MouseDownEvent(ButtonCode(e.Button), ShiftCode(), e.X, e.Y))
            If e.Button = MouseButtons.Left Then m_Drag = PointerAt(e.Y)
        End Sub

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

        ' The draggable pointer nearest to y, within a few pixels; -1 if none.
        Private Function PointerAt(ByVal y As Integer) As Integer
            Dim best As Integer = -1
            Dim bestDist As Single = Single.MaxValue
            ComputeLayout()
            For i As Integer = 0 To m_Pointers.Count - 1
                Dim p As PointerData = m_Pointers(i)
                If p.MouseControl = LGAUGELib.enumMouseMode.gmMouseModeDrag AndAlso InScale(p.Value) Then
                    Dim dist As Single = Math.Abs(YOf(p.Value) - y)
                    If dist <= Math.Max(4, XOf(p.Width) / 2 + 2) AndAlso dist < bestDist Then
                        best = i
                        bestDist = dist
                    End If
                End If
            Next
            Return best
        End Function

        ' Moves a pointer to the value under y, snapped and kept on the scale; raises Change.
        Private Sub DragTo(ByVal p As PointerData, ByVal y As Integer)
            ComputeLayout()
            Dim v As Double = ValueAt(y)
            If p.Snap AndAlso GaugeUtil.Finite(p.SnapIncrement) AndAlso p.SnapIncrement > 0 Then
                v = Math.Round(Math.Round(v / p.SnapIncrement) * p.SnapIncrement, 10)
                If v > m_Hi Then v = v - p.SnapIncrement
                If v < m_Lo Then v = v + p.SnapIncrement
            End If
            v = Math.Max(m_Lo, Math.Min(v, m_Hi))
            If v <> p.Value Then
                p.Value = v
                Invalidate()
                RaiseEvent Change(Me, EventArgs.Empty)
            End If
        End Sub

        Private Shared Function ButtonCode(ByVal b As MouseButtons) As Short
            Select Case b
                Case MouseButtons.Left
                    Return 1
                Case MouseButtons.Right
                    Return 2
                Case MouseButtons.Middle
                    Return 4
            End Select
            Return 0
        End Function

        Private Shared Function ShiftCode() As Short
            Dim s As Short = 0
            If (ModifierKeys And Keys.Shift) = Keys.Shift Then s = s Or 1
            If (ModifierKeys And Keys.Control) = Keys.Control Then s = s Or 2
            If (ModifierKeys And Keys.Alt) = Keys.Alt Then s = s Or 4
            Return s
        End Function

#End Region

    End Class

End Namespace
