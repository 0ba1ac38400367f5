''' <summary>
''' Program start: preferences, splash, then the wizard with its pages.
''' </summary>
Public Module Program

    ' The globals the command line sets, each by a switch of its own name: -AutoLoad, -clAutoSN=1234.
    Private ReadOnly Switches() As String = {"AutoLoad", "AutoMAPCal", "clDoReset", "clAutoSN", "clOAT", "clFuelPressureSensor", "clEngTempInC"}

    Public Sub Main(ByVal args() As String)
        ReadSwitches(args)
        Application.Run(Start())
    End Sub

    ''' <summary>
    ''' A switch without a value sets its global True. Unknown switches, and values that don't fit
    ''' their global, are ignored.
    ''' </summary>
    Public Sub ReadSwitches(ByVal args() As String)
        For Each arg As String In args
            Dim parts() As String = arg.TrimStart("-"c, "/"c).Split(New Char() {"="c}, 2)
            Dim name As String = Array.Find(Switches, Function(n) n.Equals(parts(0), StringComparison.OrdinalIgnoreCase))
            If name Is Nothing Then Continue For
            Dim field As Reflection.FieldInfo = GetType(Globals).GetField(name)
            Try
                field.SetValue(Nothing, Convert.ChangeType(IIf(parts.Length > 1, parts(parts.Length - 1), "True"), field.FieldType))
            Catch
            End Try
        Next
    End Sub

    ''' <summary>
    ''' Everything before the message loop: returns the wizard, showing the welcome page.
    ''' </summary>
    Public Function Start() As Wizard
        Dim splash As New Splash()
        splash.Show()
        Application.DoEvents()

        WizardForm = New Wizard()
        ' A slot left Nothing holds no page and the walk skips it.
        Pages(PageNames.WELCOME) = New WizWelcome()
        Pages(PageNames.CABLE_UP) = New WizConnect()
        Pages(PageNames.AIRCRAFT_INFO) = New WizAircraft()
        Pages(PageNames.PROBE_CFG) = New ExpertCfg()
        Pages(PageNames.DISPLAY_CFG) = New WizDisplay()
        Pages(PageNames.ALARM_INFO) = New WizAlarms()
        Pages(PageNames.CAL_INFO) = New ExpertCal()
        Pages(PageNames.FUEL_CFG) = New WizFuel()
        Pages(PageNames.LCD_CFG) = New WizLCDCcfg()
        Pages(PageNames.FINISH_UP) = New WizSave()
        WizardForm.AddPages()
        Return WizardForm
    End Function

End Module
