''' <summary>
''' Main window. Hosts the pages of Globals.Pages directly in its Controls, one at a time, and
''' keeps Globals.PageIndex equal to the page shown.
''' </summary>
Public Class Wizard
    Inherits System.Windows.Forms.Form

    Friend WithEvents MainMenu1 As System.Windows.Forms.MainMenu
    Friend WithEvents mnuApplication As System.Windows.Forms.MenuItem
    Friend WithEvents mnuExpert As System.Windows.Forms.MenuItem
    Friend WithEvents mnuFile As System.Windows.Forms.MenuItem
    Friend WithEvents mnuOpen As System.Windows.Forms.MenuItem
    Friend WithEvents mnuSave As System.Windows.Forms.MenuItem
    Friend WithEvents mnuPrint As System.Windows.Forms.MenuItem
    Friend WithEvents mnuHelp As System.Windows.Forms.MenuItem
    Friend WithEvents StatusBar1 As System.Windows.Forms.StatusBar
    Friend WithEvents lblChanged As System.Windows.Forms.Label
    Friend WithEvents btnPrev As System.Windows.Forms.Button
    Friend WithEvents btnNext As System.Windows.Forms.Button
    Friend WithEvents btnFinish As System.Windows.Forms.Button

    Public Sub New()
        MyBase.New()
        InitializeComponent()
    End Sub

    Private Sub InitializeComponent()
        Me.MainMenu1 = New System.Windows.Forms.MainMenu
        Me.mnuApplication = New System.Windows.Forms.MenuItem
        Me.mnuExpert = New System.Windows.Forms.MenuItem
        Me.mnuFile = New System.Windows.Forms.MenuItem
        Me.mnuOpen = New System.Windows.Forms.MenuItem
        Me.mnuSave = New System.Windows.Forms.MenuItem
        Me.mnuPrint = New System.Windows.Forms.MenuItem
        Me.mnuHelp = New System.Windows.Forms.MenuItem
        Me.StatusBar1 = New System.Windows.Forms.StatusBar
        Me.lblChanged = New System.Windows.Forms.Label
        Me.btnPrev = New System.Windows.Forms.Button
        Me.btnNext = New System.Windows.Forms.Button
        Me.btnFinish = New System.Windows.Forms.Button
        Me.SuspendLayout()
        Me.MainMenu1.MenuItems.AddRange(New MenuItem() {Me.mnuFile, Me.mnuApplication, Me.mnuHelp})
        Me.mnuFile.Text = "&File"
        Me.mnuFile.MenuItems.AddRange(New MenuItem() {Me.mnuOpen, Me.mnuSave, Me.mnuPrint})
        Me.mnuOpen.Text = "&Open configuration file..."
        Me.mnuSave.Text = "&Save configuration file..."
        Me.mnuPrint.Text = "&Print configuration report"
        Me.mnuHelp.Text = "&Help"
        Me.mnuApplication.Text = "&Application"
        Me.mnuApplication.MenuItems.Add(Me.mnuExpert)
        Me.mnuExpert.Text = "&Expert Configuration"
        Me.StatusBar1.Text = "Ready"
        Me.lblChanged.ForeColor = System.Drawing.Color.Red
        Me.lblChanged.Location = New System.Drawing.Point(8, 324)
        Me.lblChanged.Size = New System.Drawing.Size(200, 24)
        Me.lblChanged.Text = "Configuration changed"
        Me.lblChanged.Visible = False
        Me.btnPrev.Location = New System.Drawing.Point(296, 320)
        Me.btnPrev.Size = New System.Drawing.Size(80, 24)
        Me.btnPrev.Text = "< &Back"
        Me.btnNext.Location = New System.Drawing.Point(376, 320)
        Me.btnNext.Size = New System.Drawing.Size(80, 24)
        Me.btnNext.Text = "&Start"
        Me.btnFinish.Location = New System.Drawing.Point(464, 320)
        Me.btnFinish.Size = New System.Drawing.Size(80, 24)
        Me.btnFinish.Text = "&Finish"
        Me.ClientSize = New System.Drawing.Size(552, 378)
        Me.Controls.Add(Me.lblChanged)
        Me.Controls.Add(Me.btnPrev)
        Me.Controls.Add(Me.btnNext)
        Me.Controls.Add(Me.btnFinish)
        Me.Controls.Add(Me.StatusBar1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.Menu = Me.MainMenu1
        Me.Text = "EzCfg2"
        Me.ResumeLayout(False)
    End Sub

    ''' <summary>
    ''' Adds the pages of Globals.Pages to the window and shows the welcome page.
    ''' </summary>
    Public Sub AddPages()
        ' Null slots in Pages are skipped here, the same slots InWalk keeps out of the walk.
        For Each page As UserControl In Pages
            If page Is Nothing Then Continue For
            ' All pages share one spot and start hidden; ShowPage switches between them by
            ' visibility alone.
            page.Location = New System.Drawing.Point(8, 8)
            page.Visible = False
            Me.Controls.Add(page)
        Next
        mnuExpert.Checked = EzCfgPrefs.Prefs.ExpertMode
        ' ShowPage first hides Pages(PageIndex), so PageIndex must already hold a valid index when
        ' this runs.
        ShowPage(PageNames.WELCOME)
    End Sub

    ' The expert pages are part of the walk only in expert mode.
    Private Function InWalk(ByVal idx As Integer) As Boolean
        If idx < 0 Or idx >= PageNames.MAX_PAGES Then Return False
        If Pages(idx) Is Nothing Then Return False
        ' The pages between Connect and Save edit a configuration, read or opened from a file.
        If idx > PageNames.CABLE_UP And idx < PageNames.FINISH_UP And EDM.Cfg Is Nothing Then Return False
        ' Expert mode is read on every call, so a toggle changes the walk without rebuilding
        ' anything.
        Select Case idx
            Case PageNames.PROBE_CFG, PageNames.CAL_INFO, PageNames.LCD_CFG
                Return EzCfgPrefs.Prefs.ExpertMode
        End Select
        Return True
    End Function

    ' The next page of the walk in direction dir (+1 or -1), or -1 when there is none.
    Private Function NextPage(ByVal dir As Integer) As Integer
        ' Example: with PageIndex 3 and index 4 outside the walk, NextPage(1) tests 4 and returns
        ' 5; from index 0, NextPage(-1) starts at -1 and returns -1 without entering the loop.
        Dim idx As Integer = PageIndex + dir
        Do While idx >= 0 And idx < PageNames.MAX_PAGES
            If InWalk(idx) Then Return idx
            idx += dir
        Loop
        Return -1
    End Function

    Public Sub ShowPage(ByVal idx As Integer)
        If PageIndex = PageNames.CAL_INFO Then CType(Pages(PageIndex), ExpertCal).HideCalDataForm()
        If Not Pages(PageIndex) Is Nothing Then Pages(PageIndex).Visible = False
        PageIndex = idx
        ' idx must name a non-null slot; only the outgoing page is checked for Nothing.
        Pages(idx).Visible = True
        Pages(idx).BringToFront()
        btnNext.Text = IIf(idx = PageNames.WELCOME, "&Start", "&Next >")
        ' NextPage searches from PageIndex, so these two must follow the assignment above.
        btnPrev.Enabled = NextPage(-1) >= 0
        btnNext.Enabled = NextPage(1) >= 0
        btnFinish.Enabled = True
        ' Each showing reruns the page's load method, including re-shows of the same page from
        ' OpenConfiguration and mnuExpert_Click.
        Select Case idx
            Case PageNames.CABLE_UP
                ' Overrides the line above: with no configuration the pages between Connect and
                ' Save drop out of the walk, so Next would jump past them; it stays off until a
                ' configuration exists.
                btnNext.Enabled = EDM.Cfg IsNot Nothing
            Case PageNames.AIRCRAFT_INFO
                CType(Pages(idx), WizAircraft).LoadData()
            Case PageNames.PROBE_CFG
                CType(Pages(idx), ExpertCfg).LoadProbeData()
            Case PageNames.DISPLAY_CFG
                CType(Pages(idx), WizDisplay).LoadGaugeData()
            Case PageNames.ALARM_INFO
                CType(Pages(idx), WizAlarms).LoadAlarms()
            Case PageNames.CAL_INFO
                CType(Pages(idx), ExpertCal).LoadCalSettings()
            Case PageNames.FUEL_CFG
                CType(Pages(idx), WizFuel).LoadFuelData()
            Case PageNames.LCD_CFG
                CType(Pages(idx), WizLCDCcfg).LoadData()
        End Select
    End Sub

    Private Sub btnNext_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnNext.Click
        ' Only Next is gated by the aircraft page's Valid; Back leaves the page without the check.
        If PageIndex = PageNames.AIRCRAFT_INFO AndAlso Not CType(Pages(PageIndex), WizAircraft).Valid Then Return
        Dim idx As Integer = NextPage(1)
        If idx >= 0 Then ShowPage(idx)
    End Sub

    Private Sub btnPrev_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnPrev.Click
        Dim idx As Integer = NextPage(-1)
        If idx >= 0 Then ShowPage(idx)
    End Sub

    Private Sub btnFinish_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnFinish.Click
        ' Showing the Save page first brings its status log into view; the Boolean from Save is
        ' not used here.
        If PageIndex <> PageNames.FINISH_UP Then ShowPage(PageNames.FINISH_UP)
        CType(Pages(PageNames.FINISH_UP), WizSave).Save()
    End Sub

    ' A .cfg file and the .dcf of the same name beside it. Without an instrument this is
    ' offline editing of the file's configuration.
    Private Sub mnuOpen_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuOpen.Click
        Dim dlg As New OpenFileDialog
        dlg.Filter = "Configuration files (*.cfg)|*.cfg"
        If dlg.ShowDialog(Me) = DialogResult.OK Then OpenConfiguration(dlg.FileName)
    End Sub

    Public Function OpenConfiguration(ByVal fname As String) As Boolean
        ' With AndAlso, the .dcf read runs only when the .cfg read returns True, and both get the
        ' same file name.
        Dim ok As Boolean = EDM.ReadNVFile(fname) AndAlso EDM.ReadDcfFile(fname)
        UpdateStatus(IIf(ok, "Opened ", "Unable to open ") & fname)
        ' Re-showing the current page recomputes Back and Next, whose walk depends on EDM.Cfg, and
        ' reruns that page's load method.
        ShowPage(PageIndex)
        Return ok
    End Function

    Private Sub mnuSave_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuSave.Click
        Dim dlg As New SaveFileDialog
        dlg.Filter = "Configuration files (*.cfg)|*.cfg"
        ' With no configuration the dialog is never shown and the menu item does nothing.
        If EDM.Cfg IsNot Nothing AndAlso dlg.ShowDialog(Me) = DialogResult.OK Then SaveConfiguration(dlg.FileName)
    End Sub

    Public Function SaveConfiguration(ByVal fname As String) As Boolean
        Dim ok As Boolean = EDM.WriteNVFile(fname) AndAlso EDM.WriteDcfFile(fname)
        UpdateStatus(IIf(ok, "Saved ", "Unable to save ") & fname)
        Return ok
    End Function

    Private Sub mnuPrint_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuPrint.Click
        ' Any exception from printing is reported through UpdateStatus instead of leaving the
        ' handler.
        Try
            ConfigurationReport.Print()
        Catch ex As Exception
            UpdateStatus("Unable to print: " & ex.Message)
        End Try
    End Sub

    ' Help for the page shown: Help/<page name>.txt beside the program.
    Private Sub mnuHelp_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuHelp.Click
        If Help.IsDisposed Then Help = New HelpForm()
        ' The name is the PageNames member of the shown page, so PageNames.WELCOME gives
        ' Help\WELCOME.txt; a value with no member name gives its digits instead.
        Help.LoadFile(IO.Path.Combine("Help", CType(PageIndex, PageNames).ToString() & ".txt"), "EzCfg2 Help")
        Help.Show()
        Help.UpdateWindowPostion(Me)
    End Sub

    ' Opens where it was closed (while that is on the desktop), kept on top if preferred.
    Private Sub Wizard_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        TopMost = EzCfgPrefs.Prefs.AlwaysOnTop
        ' When the saved point is off the desktop, the early return keeps the default start
        ' position.
        If Not OnDesktop(EzCfgPrefs.Prefs.StartXPosition, EzCfgPrefs.Prefs.StartYPosition) Then Return
        StartPosition = FormStartPosition.Manual
        Location = New System.Drawing.Point(EzCfgPrefs.Prefs.StartXPosition, EzCfgPrefs.Prefs.StartYPosition)
    End Sub

    Private Sub Wizard_FormClosed(ByVal sender As Object, ByVal e As FormClosedEventArgs) Handles MyBase.FormClosed
        EzCfgPrefs.Prefs.StartXPosition = Location.X
        EzCfgPrefs.Prefs.StartYPosition = Location.Y
        EzCfgPrefs.Save()
    End Sub

    ' AutoLoad runs by itself: connect as the Connect button does, load the pages whose AutoLoad
    ' branches set the configuration, write with the Save page, then calibrate the OAT (a
    ' calibration makes SaveAll refuse, so it comes after the write).
    Private Sub Wizard_Shown(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Shown
        If Not AutoLoad Then Return
        ShowPage(PageNames.CABLE_UP)
        ' PerformClick runs the Connect page's click handler at once, so EDM.Offline below
        ' reflects that attempt.
        CType(Pages(PageNames.CABLE_UP), WizConnect).btnConnect.PerformClick()
        If EDM.Offline Then UpdateStatus("AutoLoad: no EDM read") : Return
        ' These ShowPage calls are made for their load methods; PROBE_CFG is loaded even with
        ' expert mode off, since ShowPage does not consult InWalk.
        ShowPage(PageNames.AIRCRAFT_INFO)
        ShowPage(PageNames.PROBE_CFG)
        ShowPage(PageNames.FINISH_UP)
        If Not CType(Pages(PageNames.FINISH_UP), WizSave).Save() Then UpdateStatus("AutoLoad: writing the configuration failed") : Return
        ' A zero clOAT skips calibration and goes straight to the completion message.
        If clOAT <> 0 AndAlso Not CType(Pages(PageNames.CAL_INFO), ExpertCal).DoOATAutoCal(clOAT) Then UpdateStatus("AutoLoad: OAT calibration failed") : Return
        UpdateStatus("AutoLoad complete")
        ' Close raises FormClosed, which stores the window position and saves the preferences.
        If EzCfgPrefs.Prefs.ExitWhenDone Then Close()
    End Sub

    Private Sub Wizard_Move(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Move
        If Help.Visible Then Help.UpdateWindowPostion(Me)
    End Sub

    Private Sub mnuExpert_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuExpert.Click
        ' The mode is saved at once; re-showing the current page then rebuilds Back and Next, and
        ' an expert page already on screen stays until the user moves off it.
        EzCfgPrefs.Prefs.ExpertMode = Not EzCfgPrefs.Prefs.ExpertMode
        mnuExpert.Checked = EzCfgPrefs.Prefs.ExpertMode
        EzCfgPrefs.Save()
        ShowPage(PageIndex)
    End Sub

End Class
