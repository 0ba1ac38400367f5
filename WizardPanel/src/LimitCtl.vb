''' <summary>
''' Pairs a number entry, Numeric, with a color list, Color, and raises Changed when either one
''' changes. The SelectedColor and HighOrLowLimit setters and the list handlers call SelectColor,
''' which paints the list and assigns ColorValue. ColorValue then maps the color to an index in
''' m_Color and selects that index. A changed index reruns the list handler, whose second pass
''' selects the same index, so the loop stops there.
''' </summary>
Public Class LimitCtl

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call
    End Sub

    Public Property DecPlaces() As Byte
        Get
            Return CByte(Numeric.DecimalPlaces)
        End Get
        Set(ByVal Value As Byte)
            Numeric.DecimalPlaces = Value
        End Set
    End Property

    ''' <summary>
    ''' List index of the current color. Every setter ends by passing through ColorValue, which
    ''' leaves it between 0 and 5.
    ''' </summary>
    Private m_Color As Byte

    Public Property SelectedColor() As Byte
        Get
            ' With m_Color kept at 0 to 5, the result is 192 to 197; Red, index 3, reads as 195.
            Return (m_Color And 127) + 192
        End Get
        Set(ByVal Value As Byte)
            ' The raw byte is stored only until SelectColor replaces it. Its low three bits pick
            ' the color, so a getter result round-trips: 195 And 7 is 3, Red.
            m_Color = Value
            SelectColor(Value)
            ' Only the low three bits pick the entry. SelectColor has set m_Color to it, Blue for 6
            ' and 7, which name none of the six list items.
            Color.SelectedIndex = m_Color
        End Set
    End Property

    Private m_ColorValue As System.Drawing.Color

    Public Property ColorValue() As System.Drawing.Color
        Get
            Return m_ColorValue
        End Get
        Set(ByVal Value As System.Drawing.Color)
            m_ColorValue = Value
            ' Matches on the text Color.ToString gives a named color, so only these six named
            ' colors find their own entry. Any other color, including one built from ARGB values,
            ' selects entry 1, while m_ColorValue keeps the color given.
            Select Case Value.ToString
                Case "Color [DarkSlateGray]"
                    m_Color = 0
                Case "Color [Lime]"
                    m_Color = 1
                Case "Color [Yellow]"
                    m_Color = 2
                Case "Color [Red]"
                    m_Color = 3
                Case "Color [White]"
                    m_Color = 4
                Case "Color [Blue]"
                    m_Color = 5
                Case Else
                    m_Color = 1
            End Select
            ' Selecting a different index fires Color_SelectedIndexChanged, which repaints through
            ' SelectColor and raises Changed.
            Color.SelectedIndex = m_Color
        End Set
    End Property

    Public Property Value() As Double
        Get
            Return Numeric.Value
        End Get
        Set(ByVal Value As Double)
            Numeric.Value = Value
        End Set
    End Property

    Public Property Minimum() As Double
        Get
            Return Numeric.Minimum
        End Get
        Set(ByVal Value As Double)
            Numeric.Minimum = Value
        End Set
    End Property

    Public Property Maximum() As Double
        Get
            Return Numeric.Maximum
        End Get
        Set(ByVal Value As Double)
            Numeric.Maximum = Value
        End Set
    End Property

    Public Property Increment() As Double
        Get
            Return Numeric.Increment
        End Get
        Set(ByVal Value As Double)
            Numeric.Increment = Value
        End Set
    End Property

    Public Property HighOrLowLimit() As Boolean
        Get
            ' Reads only the list's enabled state, so setting Enabled to False also makes this
            ' report True.
            If Color.Enabled = True Then
                Return (False)
            Else
                Return (True)
            End If
        End Get
        Set(ByVal Value As Boolean)
            If Value = True Then
                Color.Enabled = False
                Numeric.Enabled = False
                ' Forces red, which also moves ColorValue and the selection to entry 3. Passing
                ' False re-enables both controls but keeps the red.
                SelectColor(3)
            Else
                Color.Enabled = True
                Numeric.Enabled = True
            End If
        End Set
    End Property

    Public Shadows Property Enabled() As Boolean
        Get
            Return Numeric.Enabled
        End Get
        Set(ByVal Value As Boolean)
            Numeric.Enabled = Value
            Color.Enabled = Value
            Numeric.Enabled = Value
            ' The grey-blue background replaces the entry's color without touching ColorValue.
            ' Enabling again leaves it in place until SelectColor next runs.
            If Color.Enabled = False Then
                Color.BackColor = System.Drawing.Color.LightSteelBlue
            End If
        End Set
    End Property

    Private Function SelectColor(ByVal index)
        ' Keeps the low three bits, so 195 becomes 3, and 6 and 7 share Blue with 5.
        Select Case index And 7
            Case 0
                Color.BackColor = System.Drawing.Color.DarkSlateGray
                Color.ForeColor = System.Drawing.Color.White
            Case 1
                Color.BackColor = System.Drawing.Color.Lime
                Color.ForeColor = System.Drawing.Color.Black
            Case 2
                Color.BackColor = System.Drawing.Color.Yellow
                Color.ForeColor = System.Drawing.Color.Black
            Case 3
                Color.BackColor = System.Drawing.Color.Red
                Color.ForeColor = System.Drawing.Color.Black
            Case 4
                Color.BackColor = System.Drawing.Color.White
                Color.ForeColor = System.Drawing.Color.Black
            Case 5
                Color.BackColor = System.Drawing.Color.Blue
                Color.ForeColor = System.Drawing.Color.White
            Case Else
                Color.BackColor = System.Drawing.Color.Blue
                Color.ForeColor = System.Drawing.Color.White
        End Select
        ColorValue = Color.BackColor
    End Function

    Public Event Changed()

    Private Sub Color_SelectedIndexChanged(ByVal sender As Object, _
    ByVal e As System.EventArgs) Handles Color.SelectedIndexChanged
        SelectColor(Color.SelectedIndex)
        RaiseEvent Changed()
    End Sub

    Private Sub Color_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Color.MouseDown
        ' Paints the list black on white while pressed. The entry's color comes back when a
        ' selection or text change calls SelectColor.
        Color.BackColor = System.Drawing.Color.White
        Color.ForeColor = System.Drawing.Color.Black
    End Sub

    Private Sub Numeric_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Numeric.ValueChanged
        RaiseEvent Changed()
    End Sub

    Private Sub Color_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Color.TextChanged
        ' Does the same work as the selection handler, so a pick that fires both events raises
        ' Changed twice.
        SelectColor(Color.SelectedIndex)
        RaiseEvent Changed()
    End Sub

    Private Sub Numeric_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles Numeric.LostFocus
        ' Pushes typed text into Value, kept within Minimum and Maximum. Text that is not a number
        ' leaves Value as it is.
        If IsNumeric(Numeric.Text) AndAlso CDbl(Numeric.Text) <> Numeric.Value Then Numeric.Value = Math.Min(Math.Max(CDec(Numeric.Text), Numeric.Minimum), Numeric.Maximum)
    End Sub
End Class
