''' <summary>
''' Shows the stored display and debug switches as checkboxes on a wizard page and writes the user's
''' changes back to the shared EDM.Cfg settings object. LoadData copies each setting into its
''' checkbox while the LoadingForm flag is raised. Setting Checked from code can fire
''' CheckedChanged, and the flag keeps those handlers from writing during the load. After the load,
''' each CheckedChanged handler copies its box's state into one Cfg property as soon as the user
''' clicks, with no separate apply step.
''' </summary>
Public Class WizLCDCcfg
    Inherits WizardPanel.WizardPanel

    ''' <summary>
    ''' Is True only while LoadData runs. Every handler checks it before writing, so filling the
    ''' boxes from Cfg never writes back into Cfg.
    ''' </summary>
    Private LoadingForm As Boolean

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call
    End Sub

    ''' <summary>
    ''' Call this to show the current Cfg values, for example each time the page is shown. No
    ''' Try/Finally wraps these steps, so an exception from a Cfg getter would leave LoadingForm
    ''' True and later clicks would not be saved.
    ''' </summary>
    Public Sub LoadData()
        LoadingForm = True
        cbStats.Checked = EDM.Cfg.ShowStats
        ' A checked box means NoSmoothing is True. The value is copied as is, with no inversion.
        cbSmoothing.Checked = EDM.Cfg.NoSmoothing
        cbGrobDisplay.Checked = EDM.Cfg.MIRORO_Display
        cbClock.Checked = EDM.Cfg.Display12HourClock
        cbDbgMsgs.Checked = EDM.Cfg.DisplayDebug
        cbForeAft.Checked = EDM.Cfg.DisplayForeAftTanks
        cbSpare6.Checked = EDM.Cfg.DisplayOption6
        cbSpare7.Checked = EDM.Cfg.DisplayOption7
        cbSpare8.Checked = EDM.Cfg.DisplayOption8
        cbSpare9.Checked = EDM.Cfg.DisplayOption9
        cbSpare10.Checked = EDM.Cfg.DisplayOption10
        cbSpare11.Checked = EDM.Cfg.DisplayOption11
        ' cbSpare12 is bound to DisplayTwinLabels rather than a numbered option. The handler for
        ' cbSpare12 writes the same property, so keep the two in step.
        cbSpare12.Checked = EDM.Cfg.DisplayTwinLabels
        cbSpare13.Checked = EDM.Cfg.DisplayOption13
        cbSpare14.Checked = EDM.Cfg.DisplayOption14
        cbSpare15.Checked = EDM.Cfg.DisplayOption15
        ' Clearing the flag here lets user clicks made after the load reach Cfg.
        LoadingForm = False
    End Sub

    ''' <summary>
    ''' Each handler follows this pattern. When not loading, it copies its checkbox state straight
    ''' into one Cfg property, without validation.
    ''' </summary>
    Private Sub cbStats_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbStats.CheckedChanged
        If Not LoadingForm Then
            EDM.Cfg.ShowStats = cbStats.Checked
        End If
    End Sub

    Private Sub cbSmoothing_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbSmoothing.CheckedChanged
        If Not LoadingForm Then
            EDM.Cfg.NoSmoothing = cbSmoothing.Checked
        End If
    End Sub

    Private Sub cbGrobDisplay_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbGrobDisplay.CheckedChanged
        If Not LoadingForm Then
            EDM.Cfg.MIRORO_Display = cbGrobDisplay.Checked
        End If
    End Sub

    Private Sub cbDbgMsgs_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbDbgMsgs.CheckedChanged
        If Not LoadingForm Then
            EDM.Cfg.DisplayDebug = cbDbgMsgs.Checked
        End If
    End Sub

    Private Sub cbForeAft_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbForeAft.CheckedChanged
        If Not LoadingForm Then
            EDM.Cfg.DisplayForeAftTanks = cbForeAft.Checked
        End If
    End Sub

    Private Sub cbSpare6_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbSpare6.CheckedChanged
        If Not LoadingForm Then
            EDM.Cfg.DisplayOption6 = cbSpare6.Checked
        End If
    End Sub

    Private Sub cbSpare7_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbSpare7.CheckedChanged
        If Not LoadingForm Then
            EDM.Cfg.DisplayOption7 = cbSpare7.Checked
        End If
    End Sub

    Private Sub cbSpare8_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbSpare8.CheckedChanged
        If Not LoadingForm Then
            EDM.Cfg.DisplayOption8 = cbSpare8.Checked
        End If
    End Sub

    Private Sub cbSpare9_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbSpare9.CheckedChanged
        If Not LoadingForm Then
            EDM.Cfg.DisplayOption9 = cbSpare9.Checked
        End If
    End Sub

    Private Sub cbSpare10_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbSpare10.CheckedChanged
        If Not LoadingForm Then
            EDM.Cfg.DisplayOption10 = cbSpare10.Checked
        End If
    End Sub

    Private Sub cbSpare11_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbSpare11.CheckedChanged
        If Not LoadingForm Then
            EDM.Cfg.DisplayOption11 = cbSpare11.Checked
        End If
    End Sub

    ''' <summary>
    ''' This pairs with LoadData's read of DisplayTwinLabels into cbSpare12.
    ''' </summary>
    Private Sub cbSpare12_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbSpare12.CheckedChanged
        If Not LoadingForm Then
            EDM.Cfg.DisplayTwinLabels = cbSpare12.Checked
        End If
    End Sub

    Private Sub cbSpare13_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbSpare13.CheckedChanged
        If Not LoadingForm Then
            EDM.Cfg.DisplayOption13 = cbSpare13.Checked
        End If
    End Sub

    Private Sub cbSpare14_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbSpare14.CheckedChanged
        If Not LoadingForm Then
            EDM.Cfg.DisplayOption14 = cbSpare14.Checked
        End If
    End Sub

    ''' <summary>
    ''' This is the last of the handlers. Within this class, DisplayOption15 is written only here
    ''' and read only in LoadData.
    ''' </summary>
    Private Sub cbSpare15_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbSpare15.CheckedChanged
        If Not LoadingForm Then
            EDM.Cfg.DisplayOption15 = cbSpare15.Checked
        End If
    End Sub

End Class
