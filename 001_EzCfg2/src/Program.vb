''' <summary>
''' Program start: preferences, splash, then the wizard with its pages.
''' </summary>
Public Module Program

    Public Sub Main()
        Application.Run(Start())
    End Sub

    ''' <summary>
    ''' Everything before the message loop: returns the wizard, showing the welcome page.
    ''' </summary>
    Public Function Start() As Wizard
        EzCfgPrefs.Load()

        Dim splash As New Splash()
        splash.Show()
        Application.DoEvents()

        WizardForm = New Wizard()
        ' A slot left Nothing holds no page and the walk skips it.
        Pages(PageNames.WELCOME) = New WizWelcome()
        Pages(PageNames.CABLE_UP) = New WizConnect()
        Pages(PageNames.PROBE_CFG) = New ExpertCfg()
        Pages(PageNames.ALARM_INFO) = New WizAlarms()
        Pages(PageNames.LCD_CFG) = New WizLCDCcfg()
        Pages(PageNames.FINISH_UP) = New WizSave()
        WizardForm.AddPages()
        Return WizardForm
    End Function

End Module
