Imports EzCfg2

''' <summary>
''' Drives the wizard through its buttons and Expert menu, checking PageIndex after each click.
''' </summary>
Public Class StartTests

    <Fact>
    Public Sub StartShowsWizardAndWalksItsPages()
        Dim w As Wizard = Program.Start()
        w.Show()
        Assert.Same(w, WizardForm)
        ' Program.Start opens on WELCOME and registers the form as WizardForm.
        Assert.Equal(PageNames.WELCOME, CType(PageIndex, PageNames))
        Assert.True(Pages(PageNames.WELCOME).Visible)
        ' Start goes to the Connect page, where Next waits for a configuration.
        w.btnNext.PerformClick()
        Assert.Equal(PageNames.CABLE_UP, CType(PageIndex, PageNames))
        Assert.Same(w, Pages(PageNames.CABLE_UP).Parent)
        ' Next is enabled exactly when a configuration is loaded, so the check holds either way.
        Assert.Equal(EDM.Cfg IsNot Nothing, w.btnNext.Enabled)
        w.btnPrev.PerformClick()
        Assert.Equal(PageNames.WELCOME, CType(PageIndex, PageNames))
        ' Finish goes to the Save page, which refuses to write without an instrument.
        w.btnFinish.PerformClick()
        Assert.Equal(PageNames.FINISH_UP, CType(PageIndex, PageNames))
        Assert.False(CType(Pages(PageNames.FINISH_UP), WizSave).Save())
        w.Close()
    End Sub

    <Fact>
    Public Sub ExpertMenuAddsTheExpertPagesToTheWalk()
        Using inst As New Instrument()
            Assert.True(inst.Connect())
            Dim w As Wizard = Program.Start()
            w.Show()
            ' Expert mode is forced off first so that Next from AIRCRAFT_INFO skips PROBE_CFG and
            ' lands on DISPLAY_CFG.
            EzCfgPrefs.Prefs.ExpertMode = False
            w.ShowPage(PageNames.AIRCRAFT_INFO)
            w.btnNext.PerformClick()
            Assert.Equal(PageNames.DISPLAY_CFG, CType(PageIndex, PageNames))
            w.mnuExpert.PerformClick()
            Try
                Assert.True(EzCfgPrefs.Prefs.ExpertMode)
                ' Once expert mode is on, PROBE_CFG lies between the two pages, so Prev stops
                ' there.
                w.btnPrev.PerformClick()
                Assert.Equal(PageNames.PROBE_CFG, CType(PageIndex, PageNames))
            Finally
                ' The menu toggles the preference, so a second click in Finally turns it off again
                ' even if an assert fails.
                w.mnuExpert.PerformClick()
            End Try
            Assert.False(EzCfgPrefs.Prefs.ExpertMode)
            w.Close()
        End Using
    End Sub

End Class
