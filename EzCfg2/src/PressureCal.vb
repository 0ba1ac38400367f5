' Lets the user set a MAP baseline (or a torque value on turbine units) and then run a
' fuel-pressure and MAP/torque calibration on the EDM. Load uses TurbineMode to choose which
' control and panel to show, fills it from EDM.Cfg.map_val and builds the instruction text. The
' ValueChanged handlers write edits back to map_val only after loading is done. Calibrate saves
' all settings, waits for the unit to report ready, calls CalibrateMAP with the chosen value and
' then closes the form.
Option Strict Off
Option Explicit On
Partial Public Class PressureCal

	''' <summary>
	''' Stays True until Load finishes, so setting the controls from the config there does not fire
	''' the ValueChanged handlers and write the values straight back.
	''' </summary>
	Private LoadingForm As Boolean = True

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call


    End Sub

    Private Sub PressureCal_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        If TurbineMode() Then

            Try
                ' map_val holds tenths, so a stored 1400 shows as 140.0. If the read or the
                ' assignment throws, the control falls back to 140.
                TRQSetting.Value = EDM.Cfg.map_val / 10
            Catch ex As Exception
                'Set default values if EDM ref failure
                TRQSetting.Value = 140
            End Try

            btnCalibrate.Text = "Calibrate Torque && F-P"
            CalMsg.Text &= vbCrLf & "1) The EDM is installed w/TORQUE and FUEL-P sensors."
            CalMsg.Text &= vbCrLf & "2) The engine is currently OFF."
            CalMsg.Text &= vbCrLf & "3) You have adjusted Torque Baseline Value appropriately." & vbCrLf
            CalMsg.Text &= vbCrLf & "This change takes about 15 - 30 seconds and is in effect immediately upon completion.  It will 'zero' fuel pressure and adjust Torque to the 'Torque in PSI for 100% torque' value"
            TurbinePanel.BringToFront()
            TurbinePanel.Visible = True

        Else

            Try
                ' The same tenths scaling as the torque branch applies here, so a stored 299 shows
                ' as 29.9, which is also the fallback.
                MAPSetting.Value = EDM.Cfg.map_val / 10
            Catch ex As Exception
                'Set default values if EDM ref failure
                MAPSetting.Value = 29.9
            End Try
            CalMsg.Text &= vbCrLf & "1) The EDM is installed w/MAP and FUEL-P sensors."
            CalMsg.Text &= vbCrLf & "2) The engine is currently OFF."
            CalMsg.Text &= vbCrLf & "3) You have adjusted MAP Baseline Value appropriately." & vbCrLf
            CalMsg.Text &= vbCrLf & "This change takes about 15 - 30 seconds and is in effect immediately upon completion.  It will 'zero' fuel pressure and adjust MAP to the MAP baseline value"
            TurbinePanel.SendToBack()
            TurbinePanel.Visible = False

        End If

        CalMsg.Text &= vbCrLf & "See Pilot's Guide for more information."

        LoadingForm = False

    End Sub

    Private Sub MAPSetting_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MAPSetting.ValueChanged

        If LoadingForm Then Exit Sub

        Try
            ' Only units below this version number get map_val written here. The button below
            ' passes the MAP value (the torque value on a turbine unit) to CalibrateMAP.
            If EDM.FullVersion < 107855 Then
                ' A MAPSetting of 29.9 is stored as 299.
                EDM.Cfg.map_val = Decimal.Multiply(MAPSetting.Value, 10)
            End If
        Catch ex As Exception

            'Unable to calibrate old (100% version) MAP

        End Try
    End Sub

    Private Sub TRQSetting_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TRQSetting.ValueChanged

        If LoadingForm Then Exit Sub

        ' Unlike the MAP handler, this writes with no version check and no Try.
        EDM.Cfg.map_val = Decimal.Multiply(TRQSetting.Value, 10)

    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Me.Close()
    End Sub

    Private Sub btnCalibrate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCalibrate.Click

        Dim Cnt As Integer = 0
        Dim Wiz As Wizard = DirectCast(Me.ParentForm, Wizard)

        Me.Cursor = Cursors.WaitCursor
        ' Lets the wait cursor show before the blocking sleeps below.
        Application.DoEvents()

        If EDM.SaveAll() Then

            ' After a 2-second pause, readiness is polled every 0.5 s. The failure branch runs
            ' when Cnt reaches 21, after about 10.5 s of polling.
            Threading.Thread.Sleep(2000)
            While Not EDM.EDMReady
                Threading.Thread.Sleep(500)
                Cnt += 1
                If Cnt > 20 Then
                    Me.Cursor = Cursors.Default
                    MessageBox.Show("EDM not responding... Check connections and try again", "Calibration Failed", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Exit Sub
                End If
                Application.DoEvents()
            End While

            UpdateStatus("Calibrating pressures")

            ' IIf reads both controls and picks the one for the current mode, then scales it to
            ' tenths, so 140 becomes 1400.
            If EDM.CalibrateMAP(Decimal.Multiply(IIf(TurbineMode(), TRQSetting.Value, MAPSetting.Value), 10)) Then

                Threading.Thread.Sleep(4000)
                ' The connection is closed only when CalibrateMAP returns True. Otherwise no
                ' message is shown and the form still closes below.
                EDM.Close()
                UpdateStatus("Calibration done")

            End If

        Else

            Me.Cursor = Cursors.Default
            MessageBox.Show("Failed to save the current configuration data.", "Calibration Failed", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub

        End If

        UpdateStatus("Saving EDM configuration changes")

        Me.Close()

    End Sub

End Class
