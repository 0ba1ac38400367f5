''' <summary>
''' Wizard panel that shows the expert calibration settings held in EDM.Cfg, lets the user edit
''' them, and runs the amps, pressure, serial-number and OAT procedures. LoadCalSettings fills every
''' control from EDM.Cfg while LoadingForm is True. The ValueChanged handlers check that flag, so
''' loading does not echo values back; after loading, they write each edit straight into EDM.Cfg
''' with the same scaling used on load. The calibration buttons follow a common order: refuse when
''' offline, insist that pending changes are saved, lock wizard navigation, run the procedure, and
''' reopen the connection if needed. CurOAT is shared by the OAT timer, the up/down click handler
''' and DoOATAutoCal.
''' </summary>
Public Class ExpertCal
    Inherits WizardPanel.FullPanel

#Region " Windows Form Designer generated code "

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

#End Region
    ''' <summary>
    ''' Starts True so control events fired while the designer builds the form are ignored, and
    ''' stays True throughout LoadCalSettings.
    ''' </summary>
    Private LoadingForm As Boolean = True
    ''' <summary>
    ''' Created only while online with DebugLevel bit 2 set; otherwise it stays Nothing.
    ''' </summary>
    Dim cdf As CalDataForm
    Public Sub HideCalDataForm()
        ' Any exception is swallowed, so calling this when no data form was shown (cdf is Nothing)
        ' does nothing.
        Try
            cdf.Hide()
            cdf = Nothing
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Each field is read in its own Try, so one bad or out-of-range config value falls back to its
    ''' default without stopping the remaining fields from loading.
    ''' </summary>
    Public Sub LoadCalSettings()
        lblNeedSave.Visible = False

        If EDM.Offline = False Then
            Try
                ' DebugLevel is a bit mask, and any nonzero result of the And counts as True.
                If EzCfgPrefs.Prefs.DebugLevel And 2 Then
                    cdf = New CalDataForm
                    cdf.Show()
                End If
                gbHobsOn.Enabled = Not EDM.Cfg.IsPrimary
            Catch ex As Exception

            End Try
        End If
        Try
            gbPressCal.Enabled = Not EDM.Offline
            gbOAT.Enabled = Not EDM.Offline
            gbAmpsZero.Enabled = Not EDM.Offline
            ' A FullVersion above 107825 hides the HobsOn group, whatever enable state was set
            ' above.
            If EDM.FullVersion > 107825 Then
                gbHobsOn.Visible = False
            End If
        Catch ex As Exception
        End Try
        ' Set again here because the flag is cleared at the end, so any later reload must re-arm
        ' the guard before controls are assigned.
        LoadingForm = True
        If TurbineMode() Then
            gbTIT.Visible = False
            gbRPM.Visible = False
            gbHPCalc.Visible = False
            TurbineRPMPanel.Visible = True
            TurbineRPMPanel.BringToFront()
            Try
                ' Values below 500 are treated as unset and replaced by 4200 and 2080, and the
                ' defaults are written into EDM.Cfg itself, not just into the controls.
                If EDM.Cfg.Np_tach_val < 500 Then
                    EDM.Cfg.Np_tach_val = 4200
                End If
                NpTachVal.Value = EDM.Cfg.Np_tach_val
                If EDM.Cfg.Np_100pct_rpm < 500 Then
                    EDM.Cfg.Np_100pct_rpm = 2080
                End If
                Np_100_pct.Value = EDM.Cfg.Np_100pct_rpm
            Catch ex As Exception

            End Try
        Else
            TurbineRPMPanel.Visible = False
            TurbineRPMPanel.SendToBack()
            gbHPCalc.Visible = True
            gbHPCalc.BringToFront()
        End If
        Try
            ' A NumericUpDown throws when the assigned value lies outside its Minimum/Maximum, and
            ' that is what sends an out-of-range config value to the fallback of 120; the same
            ' pattern repeats below.
            HPConstant.Value = EDM.Cfg.hp_c
        Catch ex As Exception
            HPConstant.Value = 120
        End Try
        Try
            HobsOn.Value = EDM.Cfg.rpm_hobs
        Catch ex As Exception
            HobsOn.Value = 1000
        End Try
        Try
            OATAdjust.Value = EDM.Cfg.oat_adj
        Catch ex As Exception
            OATAdjust.Value = 0
        End Try
        Try
            ' orig_tit is stored in steps of 5, so a stored 3 displays as 15;
            ' TITAdjust_ValueChanged divides by 5 on the way back.
            TITAdjust.Value = EDM.Cfg.orig_tit * 5
        Catch ex As Exception
            TITAdjust.Value = 0
        End Try
        Try
            cbOrigTIT.Checked = EDM.Cfg.Original_TIT
            ' The TIT adjustment can only be edited while the original-TIT option is checked;
            ' cbOrigTIT_CheckedChanged keeps this in step afterwards.
            TITAdjust.Enabled = cbOrigTIT.Checked
        Catch ex As Exception
        End Try
        Try
            RFactor.Value = EDM.Cfg.Cylinders_For_RPM
        Catch ex As Exception
            RFactor.Value = EDM.Cylinders
        End Try
        Try
            HPWR.Value = EDM.Cfg.hpwr_val
        Catch ex As Exception
            HPWR.Value = 180
        End Try
        Try
            ' eng_constant is stored times 100, so a stored 1495 shows as 14.95, which is the same
            ' as the fallback.
            EngineConstant.Value = EDM.Cfg.eng_constant / 100
        Catch ex As Exception
            EngineConstant.Value = 14.95D
        End Try
        Try
            If PrimaryCfgLocked() Then
                AmpsShunt.Enabled = False
            Else
                AmpsShunt.Enabled = True
            End If
            ' AmpsShunt_SelectedIndexChanged parses the shown text back with CInt, so the text
            ' must be an integer item.
            AmpsShunt.Text = EDM.Cfg.amps_shunt
        Catch ex As Exception

        End Try
        Try
            ' Version is shown with two decimals after dividing by 100, so a Version of 350 and
            ' build 12 reads "Main: 3.50.12".
            lblMainVer.Text = "Main: " & (EDM.Version / 100).ToString("f") & "." & CStr(EDM.BuildNo)
            If EDM.BetaNo > 0 Then
                lblMainVer.Text &= " Beta " & CStr(EDM.BetaNo)
            End If
            ' IIf returns Object, so a positive version number is concatenated as is and zero or
            ' less shows "N/A".
            lblFFVer.Text = "Fuel Flow: " & IIf(EDM.FFVersion > 0, EDM.FFVersion, "N/A")
            lblDspVer.Text = "Display: " & IIf(EDM.DspVersion > 0, EDM.DspVersion, "N/A")
            Dim myFileVersionInfo As System.Diagnostics.FileVersionInfo
            ' The version reported for EzConfig II is taken from the running executable's file
            ' version resource.
            myFileVersionInfo = System.Diagnostics.FileVersionInfo.GetVersionInfo(Application.ExecutablePath)
            lblEzCfgVer.Text = "EzConfig II: " & CStr(myFileVersionInfo.FileMajorPart) & "." & myFileVersionInfo.FileMinorPart & "." & myFileVersionInfo.FileBuildPart
        Catch ex As Exception

        End Try
        Try
            ' The factory OAT panel appears for model 950 or when DebugLevel bit 128 is set; its
            ' up/down control is seeded with the current OAT reading.
            If EDM.ModelNumber = 950 Or (EzCfgPrefs.Prefs.DebugLevel And 128) Then
                CurOAT = EDM.GetOAT
                OATUpDown.Value = CurOAT
                FactoryPanel.Visible = True
            End If
            ' Bit 128 also exposes the serial number editor and the clear-all and erase-datalog
            ' buttons.
            If EzCfgPrefs.Prefs.DebugLevel And 128 Then
                tbSerialNo.Text = CStr(EDM.SerialNumber)
                tbSerialNo.Visible = True
                btnSetSN.Visible = True
                btnClearAll.Visible = True
                btnEraseDatalog.Visible = True
            End If
        Catch ex As Exception

        End Try
        LoadingForm = False
    End Sub
    ''' <summary>
    ''' Reads and writes the parent Wizard's status bar, so the panel must sit directly inside a
    ''' Wizard.
    ''' </summary>
    Private Property Status() As String
        Get
            Dim w As Wizard = CType(Me.Parent, Wizard)
            Return w.StatusBar1.Text
        End Get
        Set(ByVal Value As String)
            Dim w As Wizard = CType(Me.Parent, Wizard)
            w.StatusBar1.Text = Value
        End Set
    End Property

    Private Sub OATAdjust_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OATAdjust.ValueChanged
        If Not LoadingForm Then
            ' Every ValueChanged handler below follows this pattern: it is skipped while loading,
            ' and otherwise it converts with CInt, which rounds, and stores the result in EDM.Cfg.
            EDM.Cfg.oat_adj = CInt(OATAdjust.Value)

        End If
    End Sub

    Private Sub TITAdjust_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TITAdjust.ValueChanged
        If Not LoadingForm Then
            ' Values between multiples of 5 are rounded when stored: 15 stores 3, and 12 gives
            ' 2.4, which stores 2.
            EDM.Cfg.orig_tit = CInt(TITAdjust.Value / 5)
        End If
    End Sub

    Private Sub RFactor_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RFactor.ValueChanged
        If Not LoadingForm Then
            EDM.Cfg.Cylinders_For_RPM = CInt(RFactor.Value)
        End If
    End Sub

    Private Sub HPConstant_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles HPConstant.ValueChanged
        If Not LoadingForm Then
            EDM.Cfg.hp_c = CInt(HPConstant.Value)
        End If
    End Sub

    Private Sub HobsOn_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles HobsOn.ValueChanged
        If Not LoadingForm Then
            EDM.Cfg.rpm_hobs = CInt(HobsOn.Value)
        End If
    End Sub

    ''' <summary>
    ''' The warning defaults to No. Unsaved changes must be accepted before continuing, and SaveAll
    ''' runs even when nothing changed. InitAmps runs only after a successful save, and then the
    ''' connection is closed and reopened on the preferred COM port at 19200.
    ''' </summary>
    Private Sub btnAmpsCal_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAmpsCal.Click
        If EDM.Offline Then
            MessageBox.Show("This calibration cannot be done offline", "AMPS Calibration", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If
        If MessageBox.Show("Do not perform this operation without a full" & vbCrLf & _
            "understanding of the calibration procedure." & vbCrLf & _
            "This procedure requires temporary wiring changes." & vbCrLf & vbCrLf & _
            "Continue with calibration?", "Critical Calibration", MessageBoxButtons.YesNo, MessageBoxIcon.Warning, _
            MessageBoxDefaultButton.Button2) <> DialogResult.Yes Then
            Exit Sub
        End If
        If (EDM.CfgDataChanged Or EDM.DisplayChanged) Then
            If MessageBox.Show("Save current configuration changes?", "Save required", MessageBoxButtons.YesNo, MessageBoxIcon.Exclamation) = DialogResult.No Then
                MessageBox.Show("Calibration request canceled", "AMPS Calibration", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Exit Sub
            End If
        End If
        EnableNavigation(False)
        If EDM.SaveAll Then
            EDM.InitAmps()
            EDM.Close()
            EDM.Open(EzCfgPrefs.Prefs.ComPort, 19200, True)
            EnableNavigation(True)
            MessageBox.Show("Calibration complete.", "AMPS Calibration", MessageBoxButtons.OK, MessageBoxIcon.Information)
        Else
            ' Navigation is restored on the failure path as well, since it was disabled before
            ' SaveAll.
            EnableNavigation(True)
            MessageBox.Show("Failed to save the current configuration data.", "Calibration Failed", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If
    End Sub

    Private Sub btnSetSN_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSetSN.Click
        If MsgBox("Setting the Serial Number may cause the HOBS meters to be cleared. Have you recorded the previous values?", MsgBoxStyle.Critical Or MsgBoxStyle.YesNo) = MsgBoxResult.No Then
            Exit Sub
        End If
        ' EDM.Cal gets the new number only after EDM.SetSN reports success; 32767 is the Short
        ' maximum that CShort accepts.
        If EDM.SetSN(CStr(tbSerialNo.Text)) Then
            EDM.Cal.SetSN(CShort(tbSerialNo.Text))
        Else
            MsgBox("Failed to set serial number.  SN must be a number up to 32767")
        End If
    End Sub

    Private Sub btnEraseDatalog_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEraseDatalog.Click
        EDM.EraseDatalog()
    End Sub
    ''' <summary>
    ''' Last OAT value read from EDM or set by the user; zero is treated by the click handler as not
    ''' yet read.
    ''' </summary>
    Dim CurOAT As Integer
    Private Sub OATTimer_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OATTimer.Tick
        Try
            ' The timer is stopped during the read so a slow GetOAT cannot overlap the next tick.
            ' It is restarted even if the read throws, so polling continues until OATUpDown loses
            ' focus.
            OATTimer.Enabled = False

            CurOAT = CInt(EDM.GetOAT)
            OATUpDown.Value = CurOAT
        Catch ex As Exception

        End Try
        OATTimer.Start()
    End Sub
    Private Sub OATUpDown_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles OATUpDown.Enter
        ' Polling runs every 2000 ms, and only while the OAT control has focus.
        OATTimer.Interval = 2000
        OATTimer.Enabled = True
    End Sub
    Private Sub OATUpDown_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles OATUpDown.Leave
        OATTimer.Enabled = False
    End Sub
    ''' <summary>
    ''' Set during a manual OAT step and during DoOATAutoCal so that clicks meanwhile do not start
    ''' another step.
    ''' </summary>
    Private ChangingOAT As Boolean = False
    Private Sub OATUpDown_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OATUpDown.Click
        ' On models other than 950, clicks snap the control back to the last reading, so it only
        ' displays the OAT.
        If EDM.ModelNumber <> 950 Then
            OATUpDown.Value = CurOAT
            Exit Sub
        End If
        If LoadingForm = False And ChangingOAT = False Then
            EDM.Cal.Changed = True
            ChangingOAT = True
            OATTimer.Enabled = False
            If CurOAT = 0 Then
                CurOAT = EDM.GetOAT
            End If

            ' One step is sent for each click. For example, with CurOAT 20 and the control raised
            ' to 21, SetOATUp is sent; any value not above CurOAT sends SetOATDown.
            If OATUpDown.Value > CurOAT Then
                EDM.SetOATUp()
                Console.WriteLine("OAT Up")
            Else
                EDM.SetOATDown()
                Console.WriteLine("OAT Down")
            End If
            ' CurOAT takes the control's value rather than a fresh reading; the restarted timer
            ' re-reads EDM two seconds later.
            CurOAT = CInt(OATUpDown.Value)
            ChangingOAT = False
            OATTimer.Interval = 2000
            OATTimer.Start()
        End If
    End Sub

    Private Sub tbSerialNo_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles tbSerialNo.KeyPress
        Try
            ' Only digits and backspace (character code 8) are allowed through. The limit is
            ' checked against the text before the typed digit is added, so typing after "40000"
            ' resets the box to "0" and discards that digit.
            If Char.IsDigit(e.KeyChar) = True Then
                If Val(tbSerialNo.Text) > 32767 Then
                    MessageBox.Show("Serial number must be less than 32768", "Invalid Serial Number", MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1)
                    tbSerialNo.Text = "0"
                    e.Handled = True
                End If
            ElseIf Asc(e.KeyChar) <> 8 Then
                e.Handled = True
            End If
        Catch ex As Exception

        End Try
    End Sub

    Private Sub cbOrigTIT_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbOrigTIT.CheckedChanged
        If Not LoadingForm Then
            EDM.Cfg.Original_TIT = cbOrigTIT.Checked
            TITAdjust.Enabled = cbOrigTIT.Checked
        End If
    End Sub

    Private Sub btnClearAll_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnClearAll.Click
        ' Clears the aircraft type, tail number and serial number, loads the default display,
        ' saves, and then erases the datalog through the erase button's handler. An exception is
        ' logged through DbgOut and skips the remaining steps.
        If MsgBox("Clear all aircraft specific settings?", MsgBoxStyle.YesNo Or MsgBoxStyle.Critical) = MsgBoxResult.Yes Then
            EnableNavigation(True)
            Try
                EDM.Cfg.AC_Type = ""
                If EDM.SetSN("0") Then EDM.Cal.SetSN(0)
                EDM.Cfg.tail_no = ""
                EDM.LoadDfltDisplay()
                EDM.SaveAll()
                btnEraseDatalog_Click(sender, e)
            Catch ex As Exception
                DbgOut(ex.ToString)
            End Try
        End If
        EnableNavigation(True)
    End Sub

    Private Sub HPWR_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles HPWR.ValueChanged
        If Not LoadingForm Then
            EDM.Cfg.hpwr_val = CInt(HPWR.Value)
        End If
    End Sub

    Private Sub EngineConstant_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EngineConstant.ValueChanged
        If Not LoadingForm Then
            ' Stored times 100, so 14.95 becomes 1495, which matches the divide by 100 on load.
            EDM.Cfg.eng_constant = CInt(EngineConstant.Value * 100)
        End If
    End Sub

    Private Sub btnMapCal_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnMapCal.Click
        Dim pc As PressureCal = New PressureCal
        If EDM.Offline Then
            MessageBox.Show("This calibration cannot be done offline", "Pressure Calibration", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If
        If (EDM.CfgDataChanged Or EDM.DisplayChanged) Then
            If MessageBox.Show("Save current configuration changes?", "Save required", MessageBoxButtons.YesNo, MessageBoxIcon.Exclamation) = DialogResult.No Then
                MessageBox.Show("Calibration request canceled", "Pressure Calibration", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Exit Sub
            End If
        End If
        ' The panel is disabled and shows a wait cursor while the modal PressureCal dialog runs.
        ' If the connection is closed afterwards, it is reopened and progress is reported in the
        ' wizard status bar.
        EnableNavigation(False)
        Me.Enabled = False
        Me.Cursor = Cursors.WaitCursor
        pc.ShowDialog(Me)
        If EDM.IsOpen = False Then
            Me.Status = "Reading new EDM calibration information"
            EDM.Open(EzCfgPrefs.Prefs.ComPort, 19200, True)
            Me.Status = "Done"
        End If
        EnableNavigation(True)
        Me.Cursor = Cursors.Default
        Me.Enabled = True
    End Sub

    Private Sub Np_100_pct_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Np_100_pct.ValueChanged
        If Not LoadingForm Then
            EDM.Cfg.Np_100pct_rpm = CInt(Np_100_pct.Value)
        End If
    End Sub

    Private Sub NpTachVal_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NpTachVal.ValueChanged
        If Not LoadingForm Then
            EDM.Cfg.Np_tach_val = CInt(NpTachVal.Value)
        End If
    End Sub

    Private Sub AmpsShunt_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AmpsShunt.SelectedIndexChanged
        If Not LoadingForm Then
            EDM.Cfg.amps_shunt = CInt(AmpsShunt.Text)
        End If
    End Sub
    ''' <summary>
    ''' The loop flag for DoOATAutoCal, and the count of readings that matched the target.
    ''' </summary>
    Private CalibratingOAT As Boolean = False
    Private CalOKCnt As Short = 0
    ''' <summary>
    ''' Blocks the calling thread, reading the OAT every 2 seconds and sending one up or down step
    ''' per reading until a reading has equalled CurTemp four times. The matches need not be
    ''' consecutive because the count is never reset. It returns False once more than 120 seconds
    ''' have passed, which allows roughly 60 readings.
    ''' </summary>
    Public Function DoOATAutoCal(ByVal CurTemp As Integer) As Boolean
        Dim timeLimit As Date = Now.AddSeconds(120)
        CalibratingOAT = True
        CalOKCnt = 0
        ' The focus timer is stopped so its reads do not interleave with this loop, and this
        ' function does not restart it.
        OATTimer.Enabled = False
        StatusOut("Calibrating OAT to " & clOAT)
        While CalibratingOAT
            CurOAT = CInt(EDM.GetOAT)
            OATUpDown.Value = CurOAT
            ChangingOAT = True
            If CurOAT < CurTemp Then
                EDM.SetOATUp()
                StatusOut("Adjusting OAT Up")
            ElseIf CurOAT > CurTemp Then
                EDM.SetOATDown()
                StatusOut("Adjusting OAT Down")
            Else
                CalOKCnt = CalOKCnt + 1
                ' The loop exits on the fourth matching reading, because the test is greater than
                ' 3.
                If CalOKCnt > 3 Then
                    CalibratingOAT = False
                End If
            End If
            Threading.Thread.Sleep(2000)
            ' The time limit is checked only after each sleep, so failure is reported up to one
            ' poll late.
            If Now > timeLimit Then
                StatusOut("Calibration failed!")
                ChangingOAT = False
                Return False
            End If
        End While
        ChangingOAT = False
        StatusOut("Calibration complete")
        Return True
    End Function
    ''' <summary>
    ''' Toggles the parent Wizard's Next, Previous and Finish buttons together with the wait cursor;
    ''' callers disable it before long operations and re-enable it on each exit path that follows.
    ''' </summary>
    Private Sub EnableNavigation(ByVal flag As Boolean)
        Dim w As Wizard = CType(Me.Parent, Wizard)
        If flag Then
            Me.Cursor = Cursors.Default
        Else
            Me.Cursor = Cursors.WaitCursor
        End If
        w.btnNext.Enabled = flag
        w.btnPrev.Enabled = flag
        w.btnFinish.Enabled = flag
    End Sub
End Class
