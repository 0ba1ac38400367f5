' Base of the stand-ins for the ActiveX controls: the members that designer code sets on an
' ActiveX host, with no ActiveX control behind them, and the DblClick event the gauges raise.

Public Class AxStandIn
    Inherits Control
    Implements ISupportInitialize

    Private m_ContainingControl As ContainerControl

    Public Property ContainingControl() As ContainerControl
        Get
            Return m_ContainingControl
        End Get
        Set(ByVal Value As ContainerControl)
            m_ContainingControl = Value
        End Set
    End Property

    ''' <summary>The ActiveX state. There is none; the setter ignores the value.</summary>
    Public Property OcxState() As AxHost.State
        Get
            Return Nothing
        End Get
        Set(ByVal Value As AxHost.State)
        End Set
    End Property

    Public Sub BeginInit() Implements ISupportInitialize.BeginInit
    End Sub

    Public Sub EndInit() Implements ISupportInitialize.EndInit
        Invalidate()
    End Sub

    Public Event DblClick As EventHandler

    Protected Overrides Sub OnDoubleClick(ByVal e As EventArgs)
        MyBase.OnDoubleClick(e)
        RaiseEvent DblClick(Me, e)
    End Sub

End Class
