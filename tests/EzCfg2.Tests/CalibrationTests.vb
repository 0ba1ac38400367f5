Imports EzCfg2

' The calibration page (CAL_INFO) with its dialogs, against the instrument stand-in.
Public Class CalibrationTests

    ' Starts the program and shows the calibration page, which loads on entering.
    Private Function OpenCalPage() As ExpertCal
        Return CType(OpenPage(PageNames.CAL_INFO), ExpertCal)
    End Function

    <Fact>
    Public Sub AdjustmentsReachCfg()
        Using inst As New Instrument()
            Assert.True(inst.Connect())
            Dim page As ExpertCal = OpenCalPage()
            page.OATAdjust.Value = 3
            page.EngineConstant.Value = 15.5D
            Assert.Equal(3, EDM.Cfg.oat_adj)
            Assert.Equal(1550, EDM.Cfg.eng_constant)
            WizardForm.Close()
        End Using
    End Sub

    ' Model 950: the OAT calibrated a step down, then a click on the OAT box, then no answer.
    <Fact>
    Public Sub OATCalibrationMarksTheCalibrationAndLeavesTheBoxWorking()
        Using inst As New Instrument()
            Assert.True(inst.Connect())
            EDM.Cfg.cfg7 = EDM.Cfg.cfg7 Or CfgData.Cfg7Bits.BLIND_ENABLE
            Dim page As ExpertCal = OpenCalPage()
            Dim oat As Integer = CInt(page.OATUpDown.Value)
            Assert.False(EDM.Cal.Changed)
            Assert.True(page.DoOATAutoCal(oat - 1))
            Assert.True(inst.Received("$O-"))
            Assert.True(EDM.Cal.Changed)
            ' Mono's spin box raises no Click: raised here.
            page.OATUpDown.Value = oat
            Raise(page.OATUpDown, "OnClick")
            Assert.True(inst.Received("$O+"))
            ' A second calibration counts its own four matching readings.
            Dim asked As Integer = inst.Commands().FindAll(Function(c) c = "$O?").Count
            Assert.True(page.DoOATAutoCal(oat))
            Assert.Equal(asked + 4, inst.Commands().FindAll(Function(c) c = "$O?").Count)
            EDM.Close()
            Assert.Equal(0.0, EDM.GetOAT())
            WizardForm.Close()
        End Using
    End Sub

    <Fact>
    Public Sub VersionShownWhenStartedFromAnotherFolder()
        Dim dir As String = Environment.CurrentDirectory
        Using inst As New Instrument()
            Assert.True(inst.Connect())
            Environment.CurrentDirectory = IO.Path.GetTempPath()
            Try
                Assert.StartsWith("EzConfig II: ", OpenCalPage().lblEzCfgVer.Text)
                WizardForm.Close()
            Finally
                Environment.CurrentDirectory = dir
            End Try
        End Using
    End Sub

    <Fact>
    Public Sub AmpsZeroSendsA()
        Using inst As New Instrument()
            Assert.True(inst.Connect())
            EzCfgPrefs.Prefs.ComPort = "COM1"
            Dim page As ExpertCal = OpenCalPage()
            ' The designer hides the Amps Zero group and no code shows it; shown here to run the job.
            page.gbAmpsZero.Visible = True
            Using b As New MessageBoxes()
                page.btnAmpsCal.PerformClick()
            End Using
            Assert.Contains("$A", inst.Commands())
            Assert.False(EDM.Offline)
            WizardForm.Close()
        End Using
    End Sub

    ' Sets the value in the pressure dialog and calibrates; returns the commands the stand-in got.
    Private Function CalibratePressure(inst As Instrument, value As Decimal) As List(Of String)
        Assert.True(inst.Connect())
        EzCfgPrefs.Prefs.ComPort = "COM1"
        Dim page As ExpertCal = OpenCalPage()
        Using b As New MessageBoxes(Sub(f)
                                 Dim pc As PressureCal = CType(f, PressureCal)
                                 If TurbineMode() Then pc.TRQSetting.Value = value Else pc.MAPSetting.Value = value
                                 pc.btnCalibrate.PerformClick()
                             End Sub)
            page.btnMapCal.PerformClick()
        End Using
        WizardForm.Close()
        Return inst.Commands()
    End Function

    <Fact>
    Public Sub MapCalibrationSendsTheBaseline()
        Using inst As New Instrument()
            Assert.Contains("$P295", CalibratePressure(inst, 29.5D))
            ' The page reopened the instrument and read the new calibration back.
            Assert.Equal(295, EDM.Cfg.map_val)
        End Using
    End Sub

    <Fact>
    Public Sub TorqueCalibrationSendsTheTorqueValue()
        Using inst As New Instrument(turbine:=True)
            ' Sent once: the four-digit read-back confirms it at the first try.
            Assert.Single(CalibratePressure(inst, 140D).FindAll(Function(c) c = "$P1400"))
        End Using
    End Sub

    <Fact>
    Public Sub SerialNumberReadsBack()
        Using inst As New Instrument()
            Assert.True(inst.Connect())
            EzCfgPrefs.Prefs.DebugLevel = 128
            Try
                Dim page As ExpertCal = OpenCalPage()
                Assert.True(page.btnSetSN.Visible)
                page.tbSerialNo.Text = "4321"
                Using b As New MessageBoxes()
                    page.btnSetSN.PerformClick()
                End Using
                WizardForm.Close()
            Finally
                EzCfgPrefs.Prefs.DebugLevel = 0
            End Try
            EDM.Close()
            Assert.True(inst.Connect())
            Assert.Equal(4321, EDM.SerialNumber)
        End Using
    End Sub

    <Fact>
    Public Sub CalDataWindowShowsWithDebugBit2AndHidesOnLeaving()
        Using inst As New Instrument()
            Assert.True(inst.Connect())
            EzCfgPrefs.Prefs.DebugLevel = 2
            Try
                OpenCalPage()
                Dim cdf As CalDataForm = Application.OpenForms.OfType(Of CalDataForm).Single()
                Assert.True(cdf.Visible)
                Assert.Equal(EDM.Cfg.map_rdg.ToString("X4"), cdf.MAP.Text)
                WizardForm.btnPrev.PerformClick()
                Assert.False(cdf.Visible)
                WizardForm.Close()
            Finally
                EzCfgPrefs.Prefs.DebugLevel = 0
            End Try
        End Using
    End Sub

    <Fact>
    Public Sub OfflineDisablesCalibration()
        ' Read once, then the link is gone.
        Using inst As New Instrument()
            Assert.True(inst.Connect())
        End Using
        Dim page As ExpertCal = OpenCalPage()
        Assert.False(page.gbPressCal.Enabled)
        Assert.False(page.gbOAT.Enabled)
        Assert.False(page.gbAmpsZero.Enabled)
        WizardForm.Close()
    End Sub

End Class
