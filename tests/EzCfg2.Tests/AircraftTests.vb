Imports EzCfg2

' The aircraft page (WizAircraft), the shipped aircraft database and the type key dialogs.
Public Class AircraftTests

    ' Runs open, which shows a modal form; while that form is up, body gets it, then it closes with
    ' Abort (neither OK nor Cancel).
    Private Shared Sub WithModal(open As Action, body As Action(Of Form))
        ' A WinForms timer ticks on the UI thread, so it keeps firing while open() blocks in the
        ' modal loop; every 100 ms it looks for a modal form until one is up.
        Dim timer As New Timer With {.Interval = 100}
        AddHandler timer.Tick, Sub()
                                   Dim dlg As Form = Application.OpenForms.OfType(Of Form)().FirstOrDefault(Function(f) f.Modal)
                                   If dlg Is Nothing Then Return
                                   ' Stopping before body means body runs once, for the first
                                   ' modal form found.
                                   timer.Stop()
                                   body(dlg)
                                   ' Setting DialogResult on a modal form ends its ShowDialog, so
                                   ' the caller sees Abort rather than the OK or Cancel path.
                                   dlg.DialogResult = DialogResult.Abort
                               End Sub
        timer.Start()
        open()
        ' Runs only after open() returns, that is, after the dialog has closed.
        timer.Dispose()
    End Sub

    <Fact>
    Public Sub WalkAfterConnectShowsAircraftReadFromInstrument()
        Using unit As New Instrument
            Dim w As Wizard = Program.Start()
            w.Show()
            Assert.True(unit.Connect())
            ' Two Next clicks from the start page reach the aircraft page, as the next assert
            ' checks.
            w.btnNext.PerformClick()
            w.btnNext.PerformClick()
            Assert.Equal(PageNames.AIRCRAFT_INFO, CType(PageIndex, PageNames))
            Dim page As WizAircraft = Pages(PageNames.AIRCRAFT_INFO)
            Assert.Equal("N900EZ", page.TailNo.Text)
            Assert.Equal("4", page.NumberOfCyls.Text)
            ' The expected text uses the current culture's "f" format with two decimals, so 1234.5
            ' gives "1234.50 Hrs" where the decimal separator is a point.
            Assert.Equal(1234.5D.ToString("f") & " Hrs", page.EDMHobs.Text)
            Assert.True(page.NonPrimaryMsg.Visible)
            ' Without a tail number, Next says so and stays on the page.
            page.TailNo.Text = ""
            Dim msg As String = Nothing
            ' The title of the modal form that Next raises is captured as the message.
            WithModal(Sub() w.btnNext.PerformClick(), Sub(f) msg = f.Text)
            Assert.Equal("Tail number?", msg)
            Assert.Equal(PageNames.AIRCRAFT_INFO, CType(PageIndex, PageNames))
            w.Close()
        End Using
    End Sub

    <Fact>
    Public Sub TypedTailNumberReachesInstrumentConfiguration()
        Using unit As New Instrument
            Assert.True(unit.Connect())
            Dim page As New WizAircraft
            page.LoadData()
            page.TailNo.Text = "n12 ab"
            ' "n12 ab" is stored upper-cased with the space turned into an underscore; TrimEnd
            ' drops any trailing underscores so the check ignores padding.
            Assert.Equal("N12_AB", EDM.TailNumber.TrimEnd("_"c))
        End Using
    End Sub

    <Fact>
    Public Sub CylinderTwinAndHobbsEditsReachInstrument()
        Using unit As New Instrument
            Assert.True(unit.Connect())
            Dim page As New WizAircraft
            Dim f As New Form
            ' The page sits on a shown form so its controls are created before LoadData and the
            ' edits below.
            f.Controls.Add(page)
            f.Show()
            page.LoadData()
            Assert.Equal(4, EDM.Cylinders)
            page.NumberOfCyls.Text = "6"
            page.cbLeftEngine.Checked = True
            page.NumericAirHobs.Value = 1300.5D
            ' The Hobbs value is asserted only after the update button is clicked; the cylinder
            ' count and twin flag are asserted after it as well.
            page.btnHobsUpdate.PerformClick()
            Assert.Equal(6, EDM.Cylinders)
            Assert.True(EDM.Cfg.TwinLeft)
            Assert.Equal(1300.5D, EDM.Airframe_HOBS)
            f.Close()
        End Using
    End Sub

    <Fact>
    Public Sub WrongKeyLeavesAcceptAndResetDisabled()
        Using unit As New Instrument
            Assert.True(unit.Connect())
            Dim page As New WizAircraft
            Dim acceptEnabled As Boolean = True, resetEnabled As Boolean = True
            WithModal(Sub() page.btnTypeKey.PerformClick(),
                      Sub(f)
                          Dim ts As TypeSelection = f
                          ts.Key.Text = "12345-ABCD"
                          ' Either an enabled select button or a visible accept message counts as
                          ' accepting the key, so the result is False only when both are off.
                          acceptEnabled = ts.btnSelect.Enabled Or ts.AcceptMsg.Visible
                      End Sub)
            WithModal(Sub() page.btnTypeReset.PerformClick(),
                      Sub(f)
                          Dim tr As TypeReset = f
                          tr.Key.Text = "12345-ABCD"
                          resetEnabled = tr.btnSelect.Enabled Or tr.AcceptMsg.Visible
                      End Sub)
            Assert.False(acceptEnabled)
            Assert.False(resetEnabled)
            ' The rejected keys leave the aircraft type as it was.
            Assert.Equal("EXPERIMENTAL", EDM.Cfg.AC_Type)
        End Using
    End Sub

    ' AutoLoad reads the instrument's model from the database: fuel tables and tank from the
    ' AIRCRAFT row of G115, engine settings from its ENGINE row (injected, not turbo).
    <Fact>
    Public Sub LoadModelFillsFuelTableAndEngineSettingsFromDatabase()
        Using unit As New Instrument
            Assert.True(unit.Connect())
            Dim page As New WizAircraft
            EDM.Cfg.AC_Type = "G115"
            ' AutoLoad and clEngTempInC are shared flags; Finally resets them even if LoadData
            ' throws, so later tests start without them.
            AutoLoad = True
            clEngTempInC = True
            Try
                page.LoadData()
            Finally
                AutoLoad = False
                clEngTempInC = False
            End Try
            Assert.Equal({100, 300, 500, 700, 900}, EDM.Cfg.lvl_lft.Select(Function(p) CInt(p.rdg)))
            Assert.Equal({0, 5, 10, 15, 21}, EDM.Cfg.lvl_lft.Select(Function(p) CInt(p.val)))
            ' The right tank's readings run 10 above the left's, which shows the two tables are
            ' filled separately.
            Assert.Equal({110, 310, 510, 710, 910}, EDM.Cfg.lvl_rht.Select(Function(p) CInt(p.rdg)))
            Assert.Equal(42, EDM.MainTankSize)
            Assert.Equal(120, EDM.Cfg.hp_c)
            Assert.Equal(1495, EDM.Cfg.eng_constant)
            ' -clEngTempInC: engine and outside air temperatures in Celsius.
            Assert.False(EDM.Cfg.EGT_Is_F)
            Assert.False(EDM.Cfg.OAT_Is_F)
            Assert.Equal("GROB AIRCRAFT", page.tbManufacturer.Text)
            Assert.Equal("LYCOMING AEIO-360 (4 cyls. injected)", page.tbEngine.Text)
        End Using
    End Sub

End Class
