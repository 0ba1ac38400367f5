Imports System.IO
Imports System.Threading
Imports EzCfg2

' The main window's File and Help menus: configuration files, the printed report and help.
Public Class FilesTests

    <Fact>
    Public Sub SavedConfigurationOpensAgainOnlineAndOffline()
        ' A unique temp name keeps runs apart; saving also writes a display file beside it,
        ' reached by swapping the extension for dcf.
        Dim cfg As String = Path.Combine(Path.GetTempPath(), "ezcfg-" & Guid.NewGuid().ToString("N") & ".cfg")
        Dim w As Wizard
        Dim hp As Integer
        Using inst As New Instrument()
            Assert.True(inst.Connect())
            w = Program.Start()
            w.Show()
            ' The horsepower and the RPM limits' text are kept to compare after reopening; LCD_Cfg
            ' is set to &H21 so the file holds a value that the later reset to 0 must undo.
            hp = EDM.Cfg.hp_c
            Dim rpm As String = EDM.Limits(MFD_MAP_IDX.RPM_MAP_IDX).ToString
            EDM.Cfg.LCD_Cfg = &H21
            Assert.True(w.SaveConfiguration(cfg))
            Assert.Equal(868, New FileInfo(Path.ChangeExtension(cfg, "dcf")).Length)
            ' Every value the file holds is now changed (hp_c, ITT_lim, LCD_Cfg and one RPM limit
            ' point), so OpenConfiguration has to restore each one from disk.
            EDM.Cfg.hp_c = hp + 9
            Dim itt As Integer = EDM.Cfg.ITT_lim
            EDM.Cfg.ITT_lim = itt + 10
            EDM.Cfg.LCD_Cfg = 0
            EDM.Limits(MFD_MAP_IDX.RPM_MAP_IDX)(1) = 1111
            Assert.True(w.OpenConfiguration(cfg))
            Assert.Equal(hp, EDM.Cfg.hp_c)
            Assert.Equal(&H21, EDM.Cfg.LCD_Cfg)
            Assert.Equal(itt, EDM.Cfg.ITT_lim)
            Assert.Equal(rpm, EDM.Limits(MFD_MAP_IDX.RPM_MAP_IDX).ToString)
        End Using
        ' Offline the file is edited, and the Save page refuses to write.
        EDM.Cfg.hp_c = hp + 9
        ' Disposing the Instrument has set EDM.Offline, so this reopen edits the configuration
        ' with no instrument behind it.
        Assert.True(w.OpenConfiguration(cfg))
        Assert.Equal(hp, EDM.Cfg.hp_c)
        Assert.False(CType(Pages(PageNames.FINISH_UP), WizSave).Save())
        w.Close()
        ' A program started without an instrument saves the file again with its version and display.
        EDM = New EDM9xx()
        ' ChangeExtension turns "x.cfg" into "x.2.cfg", whose display file is then "x.2.dcf".
        Dim again As String = Path.ChangeExtension(cfg, "2.cfg")
        Assert.True(Program.Start().OpenConfiguration(cfg))
        Assert.True(WizardForm.SaveConfiguration(again))
        WizardForm.Close()
        Assert.Contains("<EDM_Version>107</EDM_Version>", File.ReadAllText(again))
        Assert.Equal(File.ReadAllBytes(Path.ChangeExtension(cfg, "dcf")), File.ReadAllBytes(Path.ChangeExtension(again, "dcf")))
    End Sub

    <Fact>
    Public Sub DisplayFileOfTheWrongSizeIsRefused()
        ' New Byte(866) holds 867 bytes, one short of the 868 the save test expects.
        Dim dcf As String = Path.GetTempFileName() & ".dcf"
        File.WriteAllBytes(dcf, New Byte(866) {})
        ' Loading the default display first gives a known RPM limit text to compare after the
        ' refused read.
        EDM.LoadDfltDisplay()
        Dim rpm As String = EDM.Limits(MFD_MAP_IDX.RPM_MAP_IDX).ToString
        Using boxes As New MessageBoxes
            Assert.False(EDM.ReadDcfFile(dcf))
            ' The refusal raises exactly one message box, which MessageBoxes records instead of
            ' showing it.
            Assert.Equal(1, boxes.Captions.Count)
        End Using
        Assert.Equal(rpm, EDM.Limits(MFD_MAP_IDX.RPM_MAP_IDX).ToString)
    End Sub

    <Fact>
    Public Sub HelpMenuShowsTheHelpOfThePageBesideTheWizard()
        Dim cwd As String = Environment.CurrentDirectory
        ' Help files are loaded by relative path, so the working directory moves to the test
        ' binaries and is put back in Finally.
        Environment.CurrentDirectory = AppDomain.CurrentDomain.BaseDirectory
        Try
            Dim w As Wizard = Program.Start()
            w.Show()
            w.mnuHelp.PerformClick()
            Assert.Contains("Click Start to begin", Help.HelpPage.Controls(0).Text)
            ' The help window sits flush against the wizard's right edge.
            Assert.Equal(w.Right, Help.Left)
            Help.Close()
            w.Close()
        Finally
            Environment.CurrentDirectory = cwd
        End Try
    End Sub

    <Fact>
    Public Sub HelpForAMissingFileSaysSo()
        Dim h As New HelpForm()
        h.LoadFile("Help\NO_SUCH_PAGE.txt", "Help")
        ' A missing file is reported in the help text rather than thrown.
        Assert.Equal("Unable to load file: Help\NO_SUCH_PAGE.txt", h.HelpText.Text)
    End Sub

    <Fact>
    Public Sub ReportPrintedForAConnectedInstrumentHoldsItsSerialNumberAndAlarms()
        Dim pdfs As String = Path.Combine(Environment.GetEnvironmentVariable("HOME"), "PDF")
        Using inst As New Instrument()
            Assert.True(inst.Connect())
            EzCfgPrefs.Prefs.PrinterName = "PDF"
            Dim before As DateTime = DateTime.Now
            ConfigurationReport.Print()
            Dim pdf As String = Nothing
            Dim t As DateTime = DateTime.Now.AddSeconds(30)
            ' The PDF appears after Print returns, so the HOME/PDF folder is polled every 200 ms
            ' for up to 30 s for a file written no earlier than one second before printing began.
            Do While pdf Is Nothing And DateTime.Now < t
                Thread.Sleep(200)
                If Directory.Exists(pdfs) Then pdf = Directory.GetFiles(pdfs, "*.pdf").Where(Function(f) File.GetLastWriteTime(f) >= before.AddSeconds(-1)).FirstOrDefault()
            Loop
            Assert.NotNull(pdf)
            Thread.Sleep(1000)
            ' With "-" as output, pdftotext writes the text to standard output, which is read
            ' whole.
            Dim p As Process = Process.Start(New ProcessStartInfo("pdftotext", """" & pdf & """ -") With {.UseShellExecute = False, .RedirectStandardOutput = True})
            Dim text As String = p.StandardOutput.ReadToEnd()
            Assert.Contains(EDM.SerialNumber.ToString, text)
            Assert.Contains("alarm", text)
        End Using
    End Sub

End Class
