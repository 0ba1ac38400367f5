Imports EzCfg2

' The fuel page on the wizard's walk, against the instrument stand-in. Its table: resistive, 5
' points, left readings 15.0-107.0 ohms for 0-2.0 gal, main tank 40 gal; $R reads 61.0 / 60.0.
Public Class FuelTests

    ' Connects, starts the program and walks to the fuel page, which loads on entering.
    Private Function OpenFuelPage(inst As Instrument) As WizFuel
        Assert.True(inst.Connect())
        Return CType(OpenPage(PageNames.FUEL_CFG), WizFuel)
    End Function

    ' Left, Forward, Right and Aft tank ticks as T/F.
    Private Function Ticks(page As WizFuel) As String
        Return String.Concat({page.cbLTank, page.cbForwardTank, page.cbRTank, page.cbAftTank}.Select(Function(c) If(c.Checked, "T", "F")))
    End Function

    <Fact>
    Public Sub LoadShowsTheInstrumentsTable()
        Using inst As New Instrument()
            Dim page As WizFuel = OpenFuelPage(inst)
            Assert.True(page.Visible)
            Assert.Equal("Resistive", page.cboSensorType.Text)
            Assert.Equal(5D, page.NumPts.Value)
            Assert.True(page.cbLTank.Checked)
            Assert.Equal(61D, page.LRdg3.Value)
            Assert.Equal(2D, page.LGal5.Value)
            Assert.Equal(2D, page.LTankSize.Value)
            Assert.Equal(40D, page.MainSize.Value)
            WizardForm.Close()
        End Using
    End Sub

    <Fact>
    Public Sub EditsReachCfgInStoredUnits()
        Using inst As New Instrument()
            Dim page As WizFuel = OpenFuelPage(inst)
            page.LRdg1.Value = 12.5D
            page.RGal2.Value = 0.7D
            Assert.Equal(125S, EDM.Cfg.lvl_lft(0).rdg)
            Assert.Equal(7S, EDM.Cfg.lvl_rht(1).val)
            WizardForm.Close()
        End Using
    End Sub

    <Fact>
    Public Sub ReadQuarterTakesTheLevelFromR()
        Using inst As New Instrument()
            Dim page As WizFuel = OpenFuelPage(inst)
            Using b As New MessageBoxes()
                page.ReadLvl2.PerformClick()
                Assert.Empty(b.Captions)
            End Using
            Assert.Contains("$R", inst.Commands())
            Assert.Equal(61D, page.LRdg2.Value)
            Assert.Equal(610S, EDM.Cfg.lvl_lft(1).rdg)
            Assert.Equal(600S, EDM.Cfg.lvl_rht(1).rdg)
            WizardForm.Close()
        End Using
    End Sub

    <Fact>
    Public Sub SingleForwardTankReadsWithoutError()
        Using inst As New Instrument()
            Dim page As WizFuel = OpenFuelPage(inst)
            page.cbRTank.Checked = False
            page.cbForwardTank.Checked = True
            Assert.True(EDM.Cfg.LVLL_Enable And EDM.Cfg.DisplayForeAftTanks)
            Using b As New MessageBoxes()
                page.ReadLvl1.PerformClick()
                Assert.Empty(b.Captions)
            End Using
            Assert.Equal(610S, EDM.Cfg.lvl_lft(0).rdg)
            Assert.Equal(0S, EDM.Cfg.lvl_rht(0).rdg)
            ' One display bit names both tanks: ticking Aft while Left is on turns Left into
            ' Forward, and the instrument gives back what the page shows.
            page.cbLTank.Checked = True
            page.cbAftTank.Checked = True
            Assert.Equal("FTFT", Ticks(page))
            Assert.True(CType(Pages(PageNames.FINISH_UP), WizSave).Save())
            WizardForm.Close()
            page = OpenFuelPage(inst)
            Assert.Equal("FTFT", Ticks(page))
            WizardForm.Close()
        End Using
    End Sub

    <Fact>
    Public Sub CopyLeftToRightGivesTheRightTankTheLeftReadings()
        Using inst As New Instrument()
            Dim page As WizFuel = OpenFuelPage(inst)
            ' Left readings made falling; the right ones rise to 200.
            Dim left = {page.LRdg1, page.LRdg2, page.LRdg3, page.LRdg4, page.LRdg5}
            Dim right = {page.RRdg1, page.RRdg2, page.RRdg3, page.RRdg4, page.RRdg5}
            For i As Integer = 0 To 4
                left(i).Value = 107 - 23 * i
            Next
            page.RRdg5.Value = 200
            Using b As New MessageBoxes()
                page.btnLeftToRight.PerformClick()
            End Using
            Assert.Equal({107D, 84D, 61D, 38D, 15D}, right.Select(Function(r) r.Value).ToArray())
            Assert.Equal(610S, EDM.Cfg.lvl_rht(2).rdg)
            WizardForm.Close()
        End Using
    End Sub

    <Fact>
    Public Sub UnitsChangeConvertsTankSizes()
        Using inst As New Instrument()
            Dim page As WizFuel = OpenFuelPage(inst)
            Using b As New MessageBoxes()
                page.cboUnits.SelectedIndex = 2
            End Using
            ' 40 gal = 151 liters; the left table's top point 2.0 gal = 8 liters.
            Assert.Equal(2, EDM.FuelUnitsIndex)
            Assert.Equal(151, EDM.MainTankSize)
            Assert.Equal(151D, page.MainSize.Value)
            Assert.Equal(8D, page.LTankSize.Value)
            Assert.Equal("Ltr", page.lblMain.Text)
            WizardForm.Close()
        End Using
    End Sub

End Class
