' Shows the probe and data-collection settings held in EDM.Cfg as wizard-page controls and writes
' each user change straight back to EDM.Cfg. LoadProbeData fills the controls while LoadingForm is
' True, and each change handler returns early while it is True, so loading never echoes back into
' the configuration; the flag is cleared when loading ends. The CDT, CRB and IAT handlers share
' one gauge slot, CDT_MAP_IDX, and store the choice differently depending on whether
' EDM.FullVersion is below 107858. The five fuel pressure boxes behave as one toggleable choice
' through SetFPEnable, which also rescales the gauge limits when the transducer moves between the
' 1-2 and 3-5 groups. With Option Strict Off, IIf's Object results and the late-bound comparisons
' in SetFPEnable convert implicitly.
Option Strict Off
Option Explicit On 
Public Class ExpertCfg
    Inherits WizardPanel.FullPanel

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

    ''' <summary>
    ''' Disables the control when is_primary is True and enables it when False, so a call with False
    ''' undoes an earlier lock. Any exception is logged and the control keeps its previous state.
    ''' </summary>
    Private Sub LockPrimaryCtl(ByRef ctl As Control, ByVal is_primary As Boolean)
        Try
            ctl.Enabled = Not is_primary
        Catch e As Exception
            DbgOut(e.ToString)
        End Try
    End Sub

    ''' <summary>
    ''' Starts True, so events raised while the designer builds the controls are ignored until
    ''' LoadProbeData finishes. SetFPEnable also raises and lowers it around its own changes to the
    ''' fuel pressure boxes.
    ''' </summary>
    Dim LoadingForm As Boolean = True

    Public Sub LoadProbeData()
        ' Firmware at or below 107777 counts as primary-only. At the end of loading, that disables
        ' fuel pressure boxes 1, 3 and 5.
        Dim primary_only As Boolean = IIf(EDM.FullVersion > 107777, False, True)
        ' Reset here because LoadProbeData can run again after the page has already been in use
        ' with the flag cleared.
        LoadingForm = True

        Try

            'Display Check CheckBoxes
            cbCHT1.Checked = EDM.Cfg.CHT_Enabled(1)
            ' CHT_Enabled and EGT_Enabled are indexed from 1 to 9, one entry per checkbox.
            cbCHT2.Checked = EDM.Cfg.CHT_Enabled(2)
            cbCHT3.Checked = EDM.Cfg.CHT_Enabled(3)
            cbCHT4.Checked = EDM.Cfg.CHT_Enabled(4)
            cbCHT5.Checked = EDM.Cfg.CHT_Enabled(5)
            cbCHT6.Checked = EDM.Cfg.CHT_Enabled(6)
            cbCHT7.Checked = EDM.Cfg.CHT_Enabled(7)
            cbCHT8.Checked = EDM.Cfg.CHT_Enabled(8)
            cbCHT9.Checked = EDM.Cfg.CHT_Enabled(9)

            cbEGT1.Checked = EDM.Cfg.EGT_Enabled(1)
            cbEGT2.Checked = EDM.Cfg.EGT_Enabled(2)
            cbEGT3.Checked = EDM.Cfg.EGT_Enabled(3)
            cbEGT4.Checked = EDM.Cfg.EGT_Enabled(4)
            cbEGT5.Checked = EDM.Cfg.EGT_Enabled(5)
            cbEGT6.Checked = EDM.Cfg.EGT_Enabled(6)
            cbEGT7.Checked = EDM.Cfg.EGT_Enabled(7)
            cbEGT8.Checked = EDM.Cfg.EGT_Enabled(8)
            cbEGT9.Checked = EDM.Cfg.EGT_Enabled(9)

            'Hide Gauge Options for Hidden Cylinders
            cbEGT5.Visible = IIf(EDM.Cylinders > 4, True, False)
            cbEGT6.Visible = IIf(EDM.Cylinders > 4, True, False)
            cbEGT7.Visible = IIf(EDM.Cylinders > 6, True, False)
            cbEGT8.Visible = IIf(EDM.Cylinders > 7, True, False)
            cbEGT9.Visible = IIf(EDM.Cylinders > 8, True, False)

            cbCHT5.Visible = IIf(EDM.Cylinders > 4, True, False)
            cbCHT6.Visible = IIf(EDM.Cylinders > 4, True, False)
            cbCHT7.Visible = IIf(EDM.Cylinders > 6, True, False)
            cbCHT8.Visible = IIf(EDM.Cylinders > 7, True, False)
            cbCHT9.Visible = IIf(EDM.Cylinders > 8, True, False)

            'Hide TIT2 & CDT
            If EDM.Cylinders > 6 Then
                EDM.Cfg.TIT2_Enable = False
                EDM.Cfg.CDT_Enable = False
                cbTIT2.Visible = False
                cbCDT.Visible = False
            Else
                cbTIT2.Visible = True
                cbCDT.Visible = True
            End If

            'Installed Probes
            cbRPM.Checked = EDM.Cfg.RPM_Enable
            cbMAP.Checked = EDM.Cfg.MAP_Enable
            cbTIT1.Checked = EDM.Cfg.TIT1_Enable
            cbTIT2.Checked = EDM.Cfg.TIT2_Enable
            cbIAT.Checked = EDM.Cfg.IAT_Enable
            cbDiesel.Checked = EDM.Cfg.Diesel_Enable

            'Temperature Configuration
            rbEGT_In_C.Checked = True
            rbEGT_In_F.Checked = EDM.Cfg.EGT_Is_F

            rbEgtIn1s.Checked = EDM.Cfg.EGT_In_Ones


            'Data Collection Options
            cbOilT.Checked = EDM.Cfg.OilT_Enable
            cbOilP.Checked = EDM.Cfg.OilP_Enable
            cbFuelFlow.Checked = EDM.Cfg.FuelF_Enable
            cbAmps1.Checked = EDM.Cfg.Amp1_Enable
            cbAmps2.Checked = EDM.Cfg.Amp2_Enable
            cbVolts1.Checked = EDM.Cfg.Bat1_Enable
            cbVolts2.Checked = EDM.Cfg.Bat2_Enable
            ' rbNo_OAT is set last, so when OAT_Enable is False it wins over the F or C choice
            ' made on the two lines before.
            rbOatF.Checked = EDM.Cfg.OAT_Is_F
            rbOatC.Checked = Not EDM.Cfg.OAT_Is_F
            rbNo_OAT.Checked = Not EDM.Cfg.OAT_Enable

            'Load CDT Options
            cbCDT.Checked = False
            cbCRB.Checked = False
            If EDM.FullVersion < 107858 Then
                If EDM.Cfg.CDT_Enable And Not EDM.Cfg.IAT_Enable Then
                    cbCRB.Checked = True
                Else
                    cbCDT.Checked = EDM.Cfg.CDT_Enable
                End If
            Else
                If EDM.Cfg.CRB_Enable Then
                    cbCRB.Checked = True
                ElseIf EDM.Cfg.CDT_Enable Then
                    cbCDT.Checked = True
                End If
            End If

            'Load Fuel Pressure Transducer Options
            cbFP1.Checked = False
            cbFP2.Checked = False
            cbFP3.Checked = False
            cbFP4.Checked = False
            cbFP5.Checked = False

            If EDM.Cfg.FuelP_Enable Then
                Select Case EDM.Cfg.FPTransducer
                    Case 1
                        cbFP1.Checked = True
                    Case 2
                        cbFP2.Checked = True
                    Case 3
                        cbFP3.Checked = True
                    Case 4
                        cbFP4.Checked = True
                    Case 5
                        cbFP5.Checked = True
                End Select
            End If
            ' Records the loaded choice so SetFPEnable can tell a click on the already selected
            ' box. -1 means fuel pressure is disabled.
            FPSensor = IIf(EDM.Cfg.FuelP_Enable, EDM.Cfg.FPTransducer, -1)

            'Differential Fuel Flow
            cbDifF.Checked = EDM.Cfg.Differential_Fuel_Enable

            'Turbine Diesel Probe
            cbDiesel.Checked = EDM.Cfg.Diesel_Enable

            rbTripMPG.Checked = EDM.Cfg.Trip_Fuel_Mode

            'Load Fuel Calculation Carbureted/FI Settings
            cboFuelSystem.SelectedIndex = IIf(EDM.Cfg.Carbureted, 0, 1)
            If EDM.Cfg.Carbureted Then
                cboCarbFilter.Enabled = True
            Else
                cboCarbFilter.Enabled = False
            End If

            'Display Protocol
            DisplayProtocol.Text = IIf(EDM.Cfg.TELVERIA_Datastream_Enable, "TELVERIA Data Stream Protocol", "ASCII Protocol")
            tbEDMType.Text = EDM.ModelName

            'GPS Fuel Data Setting
            Try
                ' gpscode is used directly as the list index, so a stored value outside the list
                ' throws. In that case index 0 is selected and the status bar is updated. The
                ' one-second Sleep blocks the UI thread after posting the status.
                cboGpsType.SelectedIndex = EDM.Cfg.gpscode
            Catch e As Exception
                cboGpsType.SelectedIndex = 0
                Status = "Error loading gps code setting"
                Threading.Thread.Sleep(1000)
            End Try

            ' For model 950 the GPS choice is forced to index 0 and hidden. Because LoadingForm is
            ' still True, that 0 is not written back to gpscode.
            If (EDM.ModelNumber = 950) Then
                gbMPG.Visible = False
                gbScanRate.Visible = False
                cboGpsType.SelectedIndex = 0
                cboGpsType.Visible = False
                lblGPSCode.Visible = False
            Else
                gbMPG.Visible = True
                gbScanRate.Visible = True
                cboGpsType.Visible = True
                lblGPSCode.Visible = True
            End If

            'Carburetor Filter Setting
            Try
                ' carbfilt is stored 1-based and the list is 0-based, so carbfilt 1 selects index
                ' 0. A stored 0 gives index -1, which clears the selection rather than throwing.
                cboCarbFilter.SelectedIndex = EDM.Cfg.carbfilt - 1
            Catch e As Exception
                cboCarbFilter.SelectedIndex = 0
                Status = "Error loading carb response filter setting"
                Threading.Thread.Sleep(1000)
            End Try

            'Datalog Rate Setting
            Try
                ' If the assignment throws, for example because the value is outside the control's
                ' range, the rate falls back to 3. The scan rate below falls back to 4 in the same
                ' way.
                DatalogRate.Value = CDec(EDM.Cfg.rectime)
            Catch e As Exception
                DatalogRate.Value = 3
                Status = "Error loading datalog rate setting"
                Threading.Thread.Sleep(1000)
            End Try

            'Auto Scan Rate Setting
            Try
                AutoscanRate.Value = CDec(EDM.Cfg.scanrate)
            Catch e As Exception
                AutoscanRate.Value = 4
                Status = "Error loading auto scan setting"
                Threading.Thread.Sleep(1000)
            End Try

            'Show Turbine probes if EDM is Turbine
            If EDM.Cfg.Turbine_EDM Then
                cbN1.Checked = EDM.Cfg.Ng_Enable
                cbN2.Checked = EDM.Cfg.Np_Enable
                cbITT.Checked = EDM.Cfg.ITT_Enable
                cbTorque.Checked = EDM.Cfg.Torque_Enable
                cbTorquePSI.Checked = EDM.Cfg.TorqueInPSI

                'Swap Panels Out
                FuelPanel.Visible = False
                PistonPanel.Visible = False
                TurboPanel.Visible = False
                TurbinePanel.BringToFront()
                TurbinePanel.Visible = True

            Else

                'Swap Panels in
                FuelPanel.Visible = True
                PistonPanel.Visible = True
                TurboPanel.Visible = True
                TurbinePanel.SendToBack()
                TurbinePanel.Visible = False

            End If

            'Disable Primary Controls if Primary Config open 
            If EDM.Cfg.IsPrimary Then

                LockPrimaryCtl(cbAmps1, EDM.Cfg.AMP1_Primary)
                LockPrimaryCtl(cbAmps2, EDM.Cfg.AMP2_Primary)

                LockPrimaryCtl(cbVolts1, (EDM.Cfg.BUS1_Hi_Primary Or EDM.Cfg.BUS1_Lo_Primary))
                LockPrimaryCtl(cbVolts2, (EDM.Cfg.BUS2_Hi_Primary Or EDM.Cfg.BUS2_Lo_Primary))

                LockPrimaryCtl(cbCDT, EDM.Cfg.CDT_Primary)
                ' CRB is locked by the CDT primary flag because both occupy the same gauge slot.
                LockPrimaryCtl(cbCRB, EDM.Cfg.CDT_Primary)

                LockPrimaryCtl(cbCHT1, EDM.Cfg.CHT_Primary)
                LockPrimaryCtl(cbCHT2, EDM.Cfg.CHT_Primary)
                LockPrimaryCtl(cbCHT3, EDM.Cfg.CHT_Primary)
                LockPrimaryCtl(cbCHT4, EDM.Cfg.CHT_Primary)
                LockPrimaryCtl(cbCHT5, EDM.Cfg.CHT_Primary)
                LockPrimaryCtl(cbCHT6, EDM.Cfg.CHT_Primary)
                LockPrimaryCtl(cbCHT7, EDM.Cfg.CHT_Primary)
                LockPrimaryCtl(cbCHT8, EDM.Cfg.CHT_Primary)
                LockPrimaryCtl(cbCHT9, EDM.Cfg.CHT_Primary)

                LockPrimaryCtl(cbEGT1, EDM.Cfg.EGT_Primary)
                LockPrimaryCtl(cbEGT2, EDM.Cfg.EGT_Primary)
                LockPrimaryCtl(cbEGT3, EDM.Cfg.EGT_Primary)
                LockPrimaryCtl(cbEGT4, EDM.Cfg.EGT_Primary)
                LockPrimaryCtl(cbEGT5, EDM.Cfg.EGT_Primary)
                LockPrimaryCtl(cbEGT6, EDM.Cfg.EGT_Primary)
                LockPrimaryCtl(cbEGT7, EDM.Cfg.EGT_Primary)
                LockPrimaryCtl(cbEGT8, EDM.Cfg.EGT_Primary)
                LockPrimaryCtl(cbEGT9, EDM.Cfg.EGT_Primary)

                LockPrimaryCtl(cbFuelFlow, EDM.Cfg.FFLW_Primary)

                ' The fuel pressure boxes are touched here only when PrimaryCfgLocked() is True;
                ' otherwise they keep their current Enabled state.
                If PrimaryCfgLocked() Then
                    LockPrimaryCtl(cbFP1, EDM.Cfg.FP_HI_Primary Or EDM.Cfg.FP_LO_Primary)
                    LockPrimaryCtl(cbFP2, EDM.Cfg.FP_HI_Primary Or EDM.Cfg.FP_LO_Primary)
                    LockPrimaryCtl(cbFP3, EDM.Cfg.FP_HI_Primary Or EDM.Cfg.FP_LO_Primary)
                    LockPrimaryCtl(cbFP4, EDM.Cfg.FP_HI_Primary Or EDM.Cfg.FP_LO_Primary)
                    LockPrimaryCtl(cbFP5, EDM.Cfg.FP_HI_Primary Or EDM.Cfg.FP_LO_Primary)
                End If

                LockPrimaryCtl(cbIAT, EDM.Cfg.IAT_Primary)
                LockPrimaryCtl(cbITT, EDM.Cfg.ITT_Primary)
                LockPrimaryCtl(cbMAP, EDM.Cfg.MAP_Primary)

                LockPrimaryCtl(cbN1, EDM.Cfg.Ng_Primary)
                LockPrimaryCtl(cbN2, EDM.Cfg.Np_Primary)

                LockPrimaryCtl(rbNo_OAT, EDM.Cfg.OAT_Primary)

                LockPrimaryCtl(cbOilP, (EDM.Cfg.OILP_Hi_Primary Or EDM.Cfg.OILP_Lo_Primary))
                LockPrimaryCtl(cbOilT, (EDM.Cfg.OILT_Hi_Primary Or EDM.Cfg.OILT_Lo_Primary))

                LockPrimaryCtl(cbRPM, EDM.Cfg.RPM_Primary)
                LockPrimaryCtl(cbTIT1, EDM.Cfg.TIT1_Primary)
                LockPrimaryCtl(cbTorque, EDM.Cfg.TORQ_Primary)

                ' These three controls take their lock directly from PrimaryCfgLocked rather than
                ' from a per-probe flag.
                LockPrimaryCtl(cboFuelSystem, PrimaryCfgLocked())
                LockPrimaryCtl(gbEngTemp, PrimaryCfgLocked())
                LockPrimaryCtl(cbDiesel, PrimaryCfgLocked())

            End If

            ' This runs after rbEgtIn1s was loaded, so the radio button can disagree with
            ' EGT_In_Ones until the next load.
            If AutoLoad Then
                EDM.Cfg.EGT_In_Ones = True
            End If

            Status = "Probe data loaded"

            ' Applied after the primary locks and regardless of IsPrimary, so on old firmware
            ' boxes 1, 3 and 5 end up disabled. Boxes 2 and 4 keep whatever state was set above.
            If primary_only Then
                LockPrimaryCtl(cbFP1, True)
                LockPrimaryCtl(cbFP3, True)
                LockPrimaryCtl(cbFP5, True)
            End If

        Catch e As Exception
            DbgOut(e.ToString)
            Status = "Error loading expert probe data"
            Threading.Thread.Sleep(1000)
        End Try

        ' Cleared outside the Try so the handlers resume even after a load error.
        LoadingForm = False

    End Sub

    ''' <summary>
    ''' Reads and writes the parent Wizard's status bar text. The page must be hosted directly in a
    ''' Wizard, or the CType cast fails.
    ''' </summary>
    Private Property Status() As String
        Get
            Dim sheet As Wizard = CType(Me.Parent, Wizard)
            Return sheet.StatusBar1.Text
        End Get
        Set(ByVal Value As String)
            Dim sheet As Wizard = CType(Me.Parent, Wizard)
            sheet.StatusBar1.Text = Value
        End Set
    End Property

    ''' <summary>
    ''' The EGT and CHT handlers each copy one checkbox into the matching 1-based index of
    ''' EGT_Enabled or CHT_Enabled.
    ''' </summary>
    Private Sub cbEGT1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbEGT1.CheckedChanged
        'Exit if form is Loading
        If LoadingForm Then Exit Sub

        EDM.Cfg.EGT_Enabled(1) = cbEGT1.Checked
    End Sub

    Private Sub cbEGT2_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbEGT2.CheckedChanged
        'Exit if form is Loading
        If LoadingForm Then Exit Sub

        EDM.Cfg.EGT_Enabled(2) = cbEGT2.Checked
    End Sub

    Private Sub cbEGT3_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbEGT3.CheckedChanged
        'Exit if form is Loading
        If LoadingForm Then Exit Sub

        EDM.Cfg.EGT_Enabled(3) = cbEGT3.Checked
    End Sub

    Private Sub cbEGT4_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbEGT4.CheckedChanged
        'Exit if form is Loading
        If LoadingForm Then Exit Sub

        EDM.Cfg.EGT_Enabled(4) = cbEGT4.Checked
    End Sub

    Private Sub cbEGT5_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbEGT5.CheckedChanged
        'Exit if form is Loading
        If LoadingForm Then Exit Sub

        EDM.Cfg.EGT_Enabled(5) = cbEGT5.Checked
    End Sub

    Private Sub cbEGT6_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbEGT6.CheckedChanged
        'Exit if form is Loading
        If LoadingForm Then Exit Sub

        EDM.Cfg.EGT_Enabled(6) = cbEGT6.Checked
    End Sub

    Private Sub cbEGT7_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbEGT7.CheckedChanged
        'Exit if form is Loading
        If LoadingForm Then Exit Sub

        EDM.Cfg.EGT_Enabled(7) = cbEGT7.Checked
    End Sub

    Private Sub cbEGT8_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbEGT8.CheckedChanged
        'Exit if form is Loading
        If LoadingForm Then Exit Sub

        EDM.Cfg.EGT_Enabled(8) = cbEGT8.Checked
    End Sub

    Private Sub cbEGT9CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbEGT9.CheckedChanged
        'Exit if form is Loading
        If LoadingForm Then Exit Sub

        EDM.Cfg.EGT_Enabled(9) = cbEGT9.Checked
    End Sub


    ''' <summary>
    ''' Same pattern as the EGT handlers, writing CHT_Enabled.
    ''' </summary>
    Private Sub cbCHT1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbCHT1.CheckedChanged
        'Exit if form is Loading
        If LoadingForm Then Exit Sub

        EDM.Cfg.CHT_Enabled(1) = cbCHT1.Checked
    End Sub

    Private Sub cbCHT2_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbCHT2.CheckedChanged
        'Exit if form is Loading
        If LoadingForm Then Exit Sub

        EDM.Cfg.CHT_Enabled(2) = cbCHT2.Checked
    End Sub

    Private Sub cbCHT3_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbCHT3.CheckedChanged
        'Exit if form is Loading
        If LoadingForm Then Exit Sub

        EDM.Cfg.CHT_Enabled(3) = cbCHT3.Checked
    End Sub

    Private Sub cbCHT4_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbCHT4.CheckedChanged
        'Exit if form is Loading
        If LoadingForm Then Exit Sub

        EDM.Cfg.CHT_Enabled(4) = cbCHT4.Checked
    End Sub

    Private Sub cbCHT5_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbCHT5.CheckedChanged
        'Exit if form is Loading
        If LoadingForm Then Exit Sub

        EDM.Cfg.CHT_Enabled(5) = cbCHT5.Checked
    End Sub

    Private Sub cbCHT6_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbCHT6.CheckedChanged
        'Exit if form is Loading
        If LoadingForm Then Exit Sub

        EDM.Cfg.CHT_Enabled(6) = cbCHT6.Checked
    End Sub

    Private Sub cbCHT7_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbCHT7.CheckedChanged
        'Exit if form is Loading
        If LoadingForm Then Exit Sub

        EDM.Cfg.CHT_Enabled(7) = cbCHT7.Checked
    End Sub

    Private Sub cbCHT8_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbCHT8.CheckedChanged
        'Exit if form is Loading
        If LoadingForm Then Exit Sub

        EDM.Cfg.CHT_Enabled(8) = cbCHT8.Checked
    End Sub

    Private Sub cbCHT9_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbCHT9.CheckedChanged
        'Exit if form is Loading
        If LoadingForm Then Exit Sub

        EDM.Cfg.CHT_Enabled(9) = cbCHT9.Checked
    End Sub

#Region " CDT-CRB Routines "

    ''' <summary>
    ''' Logs the three slot flags, the slot's gauge label and EDM.CDT_is_CRB. The CDT, CRB and IAT
    ''' handlers call it on every event, including during loading.
    ''' </summary>
    Private Sub DumpCDT_Info()
        DbgOut("---------------------------------")
        DbgOut("EDM.Cfg.CDT_Enable = " & EDM.Cfg.CDT_Enable)
        DbgOut("EDM.Cfg.CRB_Enable = " & EDM.Cfg.CRB_Enable)
        DbgOut("EDM.Cfg.IAT_Enable = " & EDM.Cfg.IAT_Enable)
        DbgOut("CDT_LABEL = " & GetLabel(MFD_MAP_IDX.CDT_MAP_IDX))
        DbgOut("CDT_is_CRB = " & EDM.CDT_is_CRB)
    End Sub

    ''' <summary>
    ''' CRB and CDT share the CDT_MAP_IDX gauge. Only one box is checked at a time, and the gauge
    ''' label follows the choice.
    ''' </summary>
    Private Sub SelectCRB()
        ' Changing the boxes here can raise their CheckedChanged handlers, which write the flags
        ' too. The configuration is assigned after the box changes so that it overrides whatever
        ' those nested handlers wrote. Below 107858, CRB is stored as the CDT bit. Any exception
        ' is discarded and leaves the remaining steps undone.
        Try
            cbCRB.Checked = True
            cbCDT.Checked = False

            If EDM.FullVersion < 107858 Then
                EDM.Cfg.CDT_Enable = True
            Else
                EDM.Cfg.CRB_Enable = True
                EDM.Cfg.CDT_Enable = False
            End If

            ' The shared gauge's label follows the selection, so the display reads CRB for this
            ' slot.
            EDM.Gauges(MFD_MAP_IDX.CDT_MAP_IDX).Label = "CRB"
        Catch e As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Unchecking cbCRB first raises cbCRB_CheckedChanged, which on old firmware clears CDT_Enable.
    ''' The assignments that follow set it back to True.
    ''' </summary>
    Private Sub SelectCDT()
        Try
            cbCRB.Checked = False
            cbCDT.Checked = True

            EDM.Cfg.CDT_Enable = True
            EDM.Cfg.CRB_Enable = False

            ' On older firmware, CDT is told apart from CRB only by IAT being enabled, so IAT is
            ' forced on here. Checking cbIAT runs its handler, which finds CRB already unchecked
            ' and does nothing further.
            If EDM.FullVersion < 107858 Then
                cbIAT.Checked = True
                EDM.Cfg.IAT_Enable = True
            End If

            EDM.Gauges(MFD_MAP_IDX.CDT_MAP_IDX).Label = "CDT"

        Catch e As Exception

        End Try
    End Sub

    Private Sub cbCDT_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbCDT.CheckedChanged
        If Not LoadingForm Then
            ' Captured before SelectCDT unchecks CRB, so it records whether the slot was CRB
            ' before this switch.
            Dim iCRB As Boolean = cbCRB.Checked

            EDM.Cfg.CDT_Enable = cbCDT.Checked

            If cbCDT.Checked Then
                SelectCDT()
                ' The gauge switches from CRB to CDT, so CDT_MAP_IDX gets its defaults reloaded.
                If iCRB Then
                    EDM.LoadGaugeDefaults(MFD_MAP_IDX.CDT_MAP_IDX)
                End If
            Else
                ' Unchecking only clears the flag. The CDT_MAP_IDX gauge label keeps its last value.
                EDM.Cfg.CDT_Enable = False
            End If

            ' Set on every user change of this box, whichever way it went.
            EDM.DisplayChanged = True
        End If

        ' Outside the If, so the log is written during loading too.
        DumpCDT_Info()
    End Sub

    Private Sub cbCRB_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbCRB.CheckedChanged
        If Not LoadingForm Then
            ' Captured before SelectCRB unchecks CDT, so it records whether the slot held CDT
            ' before the switch.
            Dim iCDT As Boolean = cbCDT.Checked

            EDM.Cfg.CRB_Enable = cbCRB.Checked

            If cbCRB.Checked Then
                SelectCRB()
                ' Clearing cbIAT raises cbIAT_CheckedChanged. On old firmware with CDT_Enable set,
                ' that handler calls SelectCRB again, which repeats the same assignments.
                EDM.Cfg.IAT_Enable = False
                cbIAT.Checked = False
                If iCDT Then
                    EDM.LoadGaugeDefaults(MFD_MAP_IDX.CDT_MAP_IDX)
                End If
            Else
                EDM.Cfg.CRB_Enable = False
                ' Older firmware holds CRB in the CDT bit (see SelectCRB).
                If EDM.FullVersion < 107858 Then EDM.Cfg.CDT_Enable = False
            End If

            EDM.DisplayChanged = True
        End If

        DumpCDT_Info()
    End Sub

    'Determines whether CDT or IAT gauge is displayed
    Private Sub cbIAT_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbIAT.CheckedChanged

        ' Checking IAT while CRB is selected switches the slot to CDT. Unchecking IAT on older
        ' firmware with CDT enabled turns the slot into CRB, because that combination is how those
        ' versions store CRB.
        If Not LoadingForm Then
            Dim iCRB As Boolean = cbCRB.Checked

            EDM.Cfg.IAT_Enable = cbIAT.Checked

            If cbIAT.Checked = True Then
                If cbCRB.Checked = True Then SelectCDT()
            Else
                ' When unchecking, iCRB takes cbCDT's state before SelectCRB runs. Defaults are
                ' then reloaded whenever CDT was checked, whether or not SelectCRB is called.
                iCRB = cbCDT.Checked

                If EDM.FullVersion < 107858 And EDM.Cfg.CDT_Enable Then
                    SelectCRB()
                End If
            End If

            ' Gauge defaults are reloaded only when the CDT_MAP_IDX gauge swaps CDT and CRB.
            If iCRB = True Then
                EDM.LoadGaugeDefaults(MFD_MAP_IDX.CDT_MAP_IDX)
                EDM.DisplayChanged = True
            End If

        End If

        DumpCDT_Info()

    End Sub

#End Region

#Region " Intake Temperatures "

    ''' <summary>
    ''' The intake, pressure, oil, current, voltage and fuel handlers below each copy one control's
    ''' state into a single EDM.Cfg flag, skipping during loading.
    ''' </summary>
    Private Sub cbTIT1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbTIT1.CheckedChanged
        'Exit if form is Loading
        If LoadingForm Then Exit Sub
        EDM.Cfg.TIT1_Enable = cbTIT1.Checked
    End Sub

    Private Sub cbTIT2_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbTIT2.CheckedChanged
        'Exit if form is Loading
        If LoadingForm Then Exit Sub
        EDM.Cfg.TIT2_Enable = cbTIT2.Checked
    End Sub

#End Region

#Region " Pressure Probes "

    Private Sub cbRPM_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbRPM.CheckedChanged
        'Exit if form is Loading
        If LoadingForm Then Exit Sub
        EDM.Cfg.RPM_Enable = cbRPM.Checked
    End Sub

    Private Sub cbMAP_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbMAP.CheckedChanged
        'Exit if form is Loading
        If LoadingForm Then Exit Sub
        EDM.Cfg.MAP_Enable = cbMAP.Checked
    End Sub

    Private Sub cbOilP_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbOilP.CheckedChanged
        'Exit if form is Loading
        If LoadingForm Then Exit Sub
        EDM.Cfg.OilP_Enable = cbOilP.Checked
    End Sub

#End Region

    Private Sub cbOilT_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbOilT.CheckedChanged
        'Exit if form is Loading
        If LoadingForm Then Exit Sub
        EDM.Cfg.OilT_Enable = cbOilT.Checked
    End Sub

#Region " Current & Voltage "

    Private Sub cbFuelFlow_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbFuelFlow.CheckedChanged
        'Exit if form is Loading
        If LoadingForm Then Exit Sub
        EDM.Cfg.FuelF_Enable = cbFuelFlow.Checked

    End Sub

    Private Sub cbAmps1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbAmps1.CheckedChanged
        'Exit if form is Loading
        If LoadingForm Then Exit Sub
        EDM.Cfg.Amp1_Enable = cbAmps1.Checked
    End Sub

    Private Sub cbVolts1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbVolts1.CheckedChanged
        'Exit if form is Loading
        If LoadingForm Then Exit Sub
        EDM.Cfg.Bat1_Enable = cbVolts1.Checked
    End Sub

    Private Sub cbAmps2_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbAmps2.CheckedChanged
        'Exit if form is Loading
        If LoadingForm Then Exit Sub
        EDM.Cfg.Amp2_Enable = cbAmps2.Checked
    End Sub

    Private Sub cbVolts2_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbVolts2.CheckedChanged
        'Exit if form is Loading
        If LoadingForm Then Exit Sub
        EDM.Cfg.Bat2_Enable = cbVolts2.Checked
    End Sub


    Private Sub cbDifF_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbDifF.CheckedChanged
        'Exit if form is Loading
        If LoadingForm Then Exit Sub
        EDM.Cfg.Differential_Fuel_Enable = cbDifF.Checked
    End Sub

    Private Sub rbTripMPG_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbTripMPG.CheckedChanged
        'Exit if form is Loading
        If LoadingForm Then Exit Sub
        EDM.Cfg.Trip_Fuel_Mode = rbTripMPG.Checked
    End Sub

    ''' <summary>
    ''' Index 0 sets Carbureted True; any other index, including -1, sets it False. The filter
    ''' list's Enabled state follows, as it does in LoadProbeData.
    ''' </summary>
    Private Sub cboFuelSystem_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboFuelSystem.SelectedIndexChanged
        If Not LoadingForm Then

            EDM.Cfg.Carbureted = IIf(cboFuelSystem.SelectedIndex = 0, True, False)
            If EDM.Cfg.Carbureted Then
                cboCarbFilter.Enabled = True
            Else
                cboCarbFilter.Enabled = False
            End If


        End If
    End Sub

#End Region

    ''' <summary>
    ''' One handler serves all three OAT radio buttons. A switch raises it for both the button that
    ''' unchecks and the one that checks. The result depends only on the final Checked states, so
    ''' the last call settles it. For example, choosing No OAT gives OAT_Is_F False and OAT_Enable
    ''' False.
    ''' </summary>
    Private Sub rbOat_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbOatF.CheckedChanged, rbOatC.CheckedChanged, rbNo_OAT.CheckedChanged
        'Exit if form is Loading
        If LoadingForm Then Exit Sub

        EDM.Cfg.OAT_Is_F = rbOatF.Checked
        If rbOatC.Checked Or rbOatF.Checked Then
            EDM.Cfg.OAT_Enable = True
        Else
            EDM.Cfg.OAT_Enable = False
        End If
    End Sub

    Private Sub rbEGT_In_F_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbEGT_In_F.CheckedChanged
        'Exit if form is Loading
        If LoadingForm Then Exit Sub
        ' The unit choice is written to EDM.EGT_in_F, while LoadProbeData reads it from
        ' EDM.Cfg.EGT_Is_F.
        EDM.EGT_in_F = rbEGT_In_F.Checked
    End Sub

    Private Sub rbEgtIn1s_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbEgtIn1s.CheckedChanged
        'Exit if form is Loading
        If LoadingForm Then Exit Sub
        EDM.Cfg.EGT_In_Ones = rbEgtIn1s.Checked
    End Sub

    Private Sub cbDiesel_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbDiesel.CheckedChanged
        'Exit if form is Loading
        If LoadingForm Then Exit Sub
        EDM.Cfg.Diesel_Enable = cbDiesel.Checked
    End Sub

    'Turbine Probes
    Private Sub cbNg_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbN1.CheckedChanged
        'Exit if form is Loading
        If LoadingForm Then Exit Sub
        ' The N1 and N2 boxes map to the Ng and Np flags.
        EDM.Cfg.Ng_Enable = cbN1.Checked
    End Sub

    Private Sub cbNp_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbN2.CheckedChanged
        'Exit if form is Loading
        If LoadingForm Then Exit Sub
        EDM.Cfg.Np_Enable = cbN2.Checked
    End Sub

    Private Sub cbITT_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbITT.CheckedChanged
        'Exit if form is Loading
        If LoadingForm Then Exit Sub
        EDM.Cfg.ITT_Enable = cbITT.Checked
    End Sub

    Private Sub cbTorque_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbTorque.CheckedChanged
        If LoadingForm Then Exit Sub
        EDM.Cfg.Torque_Enable = cbTorque.Checked
    End Sub

    Private Sub cboCarbFilter_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboCarbFilter.SelectedIndexChanged

        If Not LoadingForm Then
            ' Converts the 0-based list index back to the 1-based carbfilt. For example, index 2
            ' stores 3.
            EDM.Cfg.carbfilt = cboCarbFilter.SelectedIndex + 1
        End If

    End Sub

    Private Sub cboGpsType_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboGpsType.SelectedIndexChanged

        If Not LoadingForm Then

            ' Index 5 is never stored; selecting it moves the choice to 6. That assignment raises
            ' this handler again, which stores 6, and then the outer call stores 6 as well.
            If cboGpsType.SelectedIndex = 5 Then
                cboGpsType.SelectedIndex = 6
            End If

            EDM.Cfg.gpscode = cboGpsType.SelectedIndex

        End If

    End Sub

    Private Sub DatalogRate_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DatalogRate.ValueChanged

        If Not LoadingForm Then
            ' CInt rounds the decimal value to the nearest integer, with halves going to the even
            ' neighbour. For example, 2.5 stores 2.
            EDM.Cfg.rectime = CInt(DatalogRate.Value)
        End If

    End Sub

    Private Sub AutoscanRate_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AutoscanRate.ValueChanged
        If Not LoadingForm Then
            EDM.Cfg.scanrate = CInt(AutoscanRate.Value)
        End If
    End Sub

    ''' <summary>
    ''' Marking every key press as handled discards typed characters, so these controls cannot be
    ''' edited from the keyboard.
    ''' </summary>
    Private Sub tbEDMTyp_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles tbEDMType.KeyPress, DisplayProtocol.KeyPress
        e.Handled = True
    End Sub

    Private Sub cboFuelSystem_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cboFuelSystem.KeyPress
        e.Handled = True
    End Sub

    Private Sub cboGpsType_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cboGpsType.KeyPress
        e.Handled = True
    End Sub

    Private Sub cboCarbFilter_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cboCarbFilter.KeyPress
        e.Handled = True
    End Sub

    ''' <summary>
    ''' Any edit is replaced by the model name. Assigning the same text does not raise TextChanged
    ''' again, so this does not loop.
    ''' </summary>
    Private Sub tbEDMType_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tbEDMType.TextChanged
        tbEDMType.Text = EDM.ModelName
    End Sub

    Private Sub cbTorquePSI_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbTorquePSI.CheckedChanged
        If Not LoadingForm Then
            EDM.Cfg.TorqueInPSI = cbTorquePSI.Checked
        End If

    End Sub

#Region " Fuel Pressure Probe Select "

    ''' <summary>
    ''' The transducer checked on the page (set by LoadProbeData and SetFPEnable), or -1 when none
    ''' is. It is used to detect a click on the selected box.
    ''' </summary>
    Private FPSensor As Integer = -1

    ''' <summary>
    ''' Called by every fuel pressure box event, both checking and unchecking. The early exit keeps
    ''' LoadProbeData's box changes from reaching here.
    ''' </summary>
    Private Sub SetFPEnable(ByVal fpval As Integer)

        'Exit if form is Loading
        If LoadingForm Then Exit Sub

        Dim iTmp As Integer
        Dim f As Gauge
        Dim ld As LimitData

        ' Holds the transducer that was in use before this call. FPTransducer is left unchanged
        ' when fuel pressure is disabled, so it can still be compared against later.
        Dim convert_data As Object = EDM.Cfg.FPTransducer
        ' The fuel pressure gauge comes from the turbine table in turbine mode and from the MFD
        ' table otherwise. Its limits come from the gauge's limit_idx.
        f = EDM.Gauges(IIf(TurbineMode(), TURB_DATA.FUEL_PRES_IDX, MFD_MAP_IDX.FUELP_MAP_IDX))
        ld = EDM.Limits(f.DispCfg.limit_idx)

        ' Raised so that clearing and checking the boxes below does not re-enter this method
        ' through their handlers.
        LoadingForm = True

        ' A click on the box that is already selected turns fuel pressure off. With the sensor at
        ' 3, clicking box 3 gives fpval -1, which leaves all boxes unchecked.
        If (fpval = FPSensor) Then fpval = -1

        cbFP1.Checked = False
        cbFP2.Checked = False
        cbFP3.Checked = False
        cbFP4.Checked = False
        cbFP5.Checked = False
        ' Only 1 to 5 are stored as the transducer. For -1, the Case Else below disables fuel
        ' pressure and keeps the old transducer number.
        If (fpval > 0 And fpval < 6) Then
            EDM.Cfg.FPTransducer = fpval
            EDM.Cfg.FuelP_Enable = True
        End If
        Select Case (fpval)
            Case 1
                cbFP1.Checked = True
            Case 2
                cbFP2.Checked = True
            Case 3
                cbFP3.Checked = True
            Case 4
                cbFP4.Checked = True
            Case 5
                cbFP5.Checked = True
            Case Else
                EDM.Cfg.FuelP_Enable = False
        End Select
        ' Moving from transducer 1 or 2 to 3-5 divides every limit by 10, adding 5 first to round;
        ' a limit of 145 becomes 150 / 10 = 15. Bit 0 of dp_loc is then cleared. A previous
        ' transducer of 0 means nothing was configured, so no conversion is done.
        If ((convert_data < 3) And (fpval > 2)) Then
            If convert_data > 0 Then
                For iTmp = 0 To ld.RangeCnt - 1
                    ld(iTmp) = (ld(iTmp) + 5) / 10
                Next
                f.DispCfg.dp_loc = f.DispCfg.dp_loc And Not 1
                EDM.DisplayChanged = True
            End If
        End If
        ' Moving from 3-5 back to 1 or 2 multiplies each limit by 10 (15 becomes 150) and sets bit
        ' 0 of dp_loc. Turning the probe off (fpval -1) converts nothing, and switches within a
        ' group leave the limits unchanged.
        If ((convert_data > 2) And (fpval < 3)) Then
            If fpval > 0 Then
                For iTmp = 0 To ld.RangeCnt - 1
                    ld(iTmp) = ld(iTmp) * 10
                Next
                f.DispCfg.dp_loc = f.DispCfg.dp_loc Or 1
                EDM.DisplayChanged = True
            End If
        End If
        ' With more than two limit entries, the second and second-to-last become fp_lo and fp_hi.
        ' For example, with RangeCnt 5 they are entries 1 and 3. This runs even when nothing was
        ' converted.
        If (ld.RangeCnt > 2) Then
            EDM.Cfg.fp_lo = ld(1)
            EDM.Cfg.fp_hi = ld(ld.RangeCnt - 2)
        End If

        ' -1 after a toggle-off, so the next click on any box selects it.
        FPSensor = fpval

        LoadingForm = False

    End Sub

    ''' <summary>
    ''' Each box passes its own number. SetFPEnable decides whether that means select, switch or
    ''' toggle off, so these handlers do not check LoadingForm themselves.
    ''' </summary>
    Private Sub cbFP1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbFP1.CheckedChanged
        SetFPEnable(1)
    End Sub

    Private Sub cbFP2_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbFP2.CheckedChanged
        SetFPEnable(2)
    End Sub

    Private Sub cbFP3_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbFP3.CheckedChanged
        SetFPEnable(3)
    End Sub

    Private Sub cbFP4_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbFP4.CheckedChanged
        SetFPEnable(4)
    End Sub

    Private Sub cbFP5_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbFP5.CheckedChanged
        SetFPEnable(5)
    End Sub

#End Region
End Class
