''' <summary>
''' Holds one piston set and one turbine set of default display settings. Gauge, mapped-gauge and
''' limit lookups are answered from the set that matches the current configuration. Each lookup
''' reads EDM.Cfg.Turbine_EDM and uses the turbine set when it is true.
''' </summary>
Public Class Defaults
    'This class is used to set EDM900 default settings

    Private _Piston As New PistonDisplay
    Private _Turbine As New TurbineDisplay
    Private Initialized As Boolean = False

    Const DEFAULT_NAME = "EDM900.xml"

    Public ReadOnly Property MappedGauges() As Byte()
        Get
            ' If this throws, the piston defaults are used instead. That covers a failure in the
            ' turbine check and also one in the turbine lookup itself.
            Try
                If EDM.Cfg.Turbine_EDM Then
                    Return Turbine.MappedGauges
                Else
                    Return Piston.MappedGauges
                End If
            Catch ex As Exception
                Return Piston.MappedGauges
            End Try
        End Get
    End Property

    ''' <summary>
    ''' This is the default property, so an instance can be indexed directly. For example,
    ''' defaults(3) returns gauge 3 of the active set.
    ''' </summary>
    Default Public ReadOnly Property Gauges(ByVal index As Integer) As Gauge
        Get
            Try
                If EDM.Cfg.Turbine_EDM Then
                    Return Turbine.Gauges(index)
                Else
                    Return Piston.Gauges(index)
                End If
            Catch ex As Exception
                Return Piston.Gauges(index)
            End Try
        End Get
    End Property

    Public ReadOnly Property Limits(ByVal index As Integer) As LimitData
        Get
            Try
                If EDM.Cfg.Turbine_EDM Then
                    Return Turbine.Limits(index)
                Else
                    Return Piston.Limits(index)
                End If
            Catch ex As Exception
                Return Piston.Limits(index)
            End Try
        End Get
    End Property

    Public ReadOnly Property Piston() As PistonDisplay
        Get
            If Not Initialized Then
                Initialized = True
            End If
            Return _Piston
        End Get
    End Property

    Public ReadOnly Property Turbine() As TurbineDisplay
        Get
            If Not Initialized Then
                Initialized = True
            End If
            Return _Turbine
        End Get
    End Property

    Public Sub New()
    End Sub

    ''' <summary>
    ''' Builds both sets for the given version and replaces the ones made by the field initializers.
    ''' The parameterless constructor keeps those.
    ''' </summary>
    Public Sub New(ByVal edm_version As Integer)
        _Piston = New PistonDisplay(edm_version)
        _Turbine = New TurbineDisplay(edm_version)
    End Sub

End Class
