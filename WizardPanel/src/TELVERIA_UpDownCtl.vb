' Wraps an inner up-down numeric control and exposes its value, limits, step, precision, colors,
' alignment and read-only flag as this control's own properties; most setters write through only
' when the new value differs. Value changes in the inner control surface as the Changed event.
' Text typed but not yet committed is pushed back through Value when focus leaves. Limits are
' trimmed using the current DecimalPlaces, so DecimalPlaces should be set before Minimum and
' Maximum.
Option Explicit On

Partial Public Class TELVERIA_UpDownCtl

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

    'redefined properties only to allow us to trigger events
    Public Shadows Event Changed()

    ''' <summary>
    ''' The setter clamps into the inner control's Minimum to Maximum range before storing, e.g.
    ''' with limits 0 and 100, setting 150 stores 100; the difference test runs on the unclamped
    ''' value.
    ''' </summary>
    Public Property Value() As Decimal
        Get
            Return UpDownCtl.Value
        End Get
        Set(ByVal Val As Decimal)
            If UpDownCtl.Value <> Val Then
                If Val < UpDownCtl.Minimum Then
                    Val = UpDownCtl.Minimum
                End If
                If Val > UpDownCtl.Maximum Then
                    Val = UpDownCtl.Maximum
                End If
                UpDownCtl.Value = Val
            End If
        End Set
    End Property
    ''' <summary>
    ''' Trims to DecimalPlaces with Int, which rounds toward negative infinity: 12.3456 at 2 places
    ''' gives 12.34, and -1.255 gives -1.26. Any DecimalPlaces other than 1 to 3 trims to whole
    ''' numbers.
    ''' </summary>
    Private Function RoundUp(ByVal val As Double) As Double
        Select Case UpDownCtl.DecimalPlaces
            Case 3
                Dim tmp As Long = Int(val * 1000)
                Return tmp / 1000
            Case 2
                Dim tmp As Long = Int(val * 100)
                Return tmp / 100
            Case 1
                Dim tmp As Long = Int(val * 10)
                Return tmp / 10
            Case 0
                Dim tmp As Long = Int(val)
                Return tmp
            Case Else
                Dim tmp As Long = Int(val)
                Return tmp
        End Select
    End Function
    ''' <summary>
    ''' Fix truncates toward zero, so at 2 places 0.129 gives 0.12 and -1.255 gives -1.25; any
    ''' DecimalPlaces other than 1 to 3 trims to whole numbers.
    ''' </summary>
    Private Function RoundDown(ByVal val As Double) As Double
        Select Case UpDownCtl.DecimalPlaces
            Case 3
                Dim tmp As Long = Fix(val * 1000)
                Return tmp / 1000
            Case 2
                Dim tmp As Long = Fix(val * 100)
                Return tmp / 100
            Case 1
                Dim tmp As Long = Fix(val * 10)
                Return tmp / 10
            Case 0
                Dim tmp As Long = Fix(val)
                Return tmp
            Case Else
                Dim tmp As Long = Fix(val)
                Return tmp
        End Select
    End Function
    Public Property Maximum() As Decimal
        Get
            Return UpDownCtl.Maximum
        End Get
        Set(ByVal Val As Decimal)
            ' The limit is trimmed with RoundUp at the current precision, so 99.999 at 2 places is
            ' stored as 99.99.
            If (UpDownCtl.Maximum <> Val) Then UpDownCtl.Maximum = RoundUp(Convert.ToDouble(Val))
        End Set
    End Property
    Public Property Minimum() As Decimal
        Get
            Return UpDownCtl.Minimum
        End Get
        Set(ByVal Val As Decimal)
            ' The limit is trimmed toward zero with RoundDown, so -5.678 at 1 place is stored as
            ' -5.6.
            If (UpDownCtl.Minimum <> Val) Then UpDownCtl.Minimum = RoundDown(Convert.ToDouble(Val))
        End Set
    End Property
    Public Property Increment() As Decimal
        Get
            Return UpDownCtl.Increment
        End Get
        Set(ByVal Val As Decimal)
            If (UpDownCtl.Increment <> Val) Then UpDownCtl.Increment = Val
        End Set
    End Property
    Public Property DecimalPlaces() As Integer
        Get
            Return UpDownCtl.DecimalPlaces
        End Get
        Set(ByVal Val As Integer)
            If (UpDownCtl.DecimalPlaces <> Val) Then UpDownCtl.DecimalPlaces = Val
        End Set
    End Property
    Public Overrides Property ForeColor() As System.Drawing.Color
        Get
            Return UpDownCtl.ForeColor
        End Get
        Set(ByVal Value As System.Drawing.Color)
            If (Not UpDownCtl.ForeColor.Equals(Value)) Then UpDownCtl.ForeColor = Value
        End Set
    End Property
    Public Overrides Property BackColor() As System.Drawing.Color
        Get
            Return UpDownCtl.BackColor
        End Get
        Set(ByVal Value As System.Drawing.Color)
            If (Not UpDownCtl.BackColor.Equals(Value)) Then UpDownCtl.BackColor = Value
        End Set
    End Property
    Public Property TextAlign() As System.Windows.Forms.HorizontalAlignment
        Get
            Return UpDownCtl.TextAlign
        End Get
        Set(ByVal Val As System.Windows.Forms.HorizontalAlignment)
            If (UpDownCtl.TextAlign <> Val) Then UpDownCtl.TextAlign = Val
        End Set
    End Property
    Public Property [ReadOnly]() As Boolean
        Get
            Return UpDownCtl.ReadOnly
        End Get
        Set(ByVal Val As Boolean)
            If (UpDownCtl.ReadOnly <> Val) Then UpDownCtl.ReadOnly = Val
        End Set
    End Property
    Public ReadOnly Property Locked() As Boolean
        Get
            ' Locked depends only on the inner back color: any color other than white reports
            ' True, whatever ReadOnly holds.
            If UpDownCtl.BackColor.Equals(Color.White) Then Return False
            Return True
        End Get
    End Property
    ''' <summary>
    ''' Gives the inner control and this container the same width and height, so the inner control
    ''' fills it.
    ''' </summary>
    Public Sub SetSize(ByVal width As Integer, ByVal height As Integer)
        UpDownCtl.Width = width
        UpDownCtl.Height = height
        Me.Width = width
        Me.Height = height
    End Sub

    Private Sub UpDownCtl_ValueChanged(ByVal sender As Object, ByVal e As EventArgs) Handles UpDownCtl.ValueChanged
        ' Raised for every inner value change, including ones made through the Value setter or the
        ' LostFocus handler below.
        RaiseEvent Changed()
    End Sub

    Private Sub UpDownCtl_LostFocus(ByVal sender As Object, ByVal e As EventArgs) Handles UpDownCtl.LostFocus
        ' Text can hold a typed number not yet committed to Value. When the two differ, the text
        ' goes through the Value setter so it is clamped, e.g. typing 250 with Maximum 100 leaves
        ' Value at 100. The text must convert with CDbl.
        If CDbl(UpDownCtl.Text) <> CDbl(UpDownCtl.Value) Then
            Value = CDec(UpDownCtl.Text)
        End If
    End Sub
End Class
