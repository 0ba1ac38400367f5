Partial Public Class WizDisplay
    Inherits WizardPanel.WizardPanel

    Friend WithEvents RPMMax As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents RPMGauge As AxAGAUGELib.AxAGauge
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents RPMBandCnt As System.Windows.Forms.NumericUpDown
    Friend WithEvents RPMBand2 As WizardPanel.LimitCtl
    Friend WithEvents RPMBand3 As WizardPanel.LimitCtl
    Friend WithEvents RPMBand1 As WizardPanel.LimitCtl
    Friend WithEvents lblRPMBand3 As System.Windows.Forms.Label
    Friend WithEvents lblRPMBand2 As System.Windows.Forms.Label
    Friend WithEvents lblRPMBand1 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents RPMUnzoom As System.Windows.Forms.Button
    Friend WithEvents RPMZoom As System.Windows.Forms.Panel
    Friend WithEvents lblLowAlarm As System.Windows.Forms.Label
    Friend WithEvents lblHighAlarm As System.Windows.Forms.Label
    Friend WithEvents btnDefaults As System.Windows.Forms.Button
    Friend WithEvents lblUnits As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents lblEGTMin As System.Windows.Forms.Label
    Friend WithEvents EGTScale As AxLGAUGELib.AxLGauge
    Friend WithEvents CHTScale As AxLGAUGELib.AxLGauge
    Friend WithEvents RPMBand4 As WizardPanel.LimitCtl
    Friend WithEvents lblRPMBand4 As System.Windows.Forms.Label
    Friend WithEvents RPMBand5 As WizardPanel.LimitCtl
    Friend WithEvents lblRPMBand5 As System.Windows.Forms.Label
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents Label29 As Label
    Friend WithEvents TG10 As AxLGAUGELib.AxLGauge
    Friend WithEvents TG09 As AxLGAUGELib.AxLGauge
    Friend WithEvents TG08 As AxLGAUGELib.AxLGauge
    Friend WithEvents TG07 As AxLGAUGELib.AxLGauge
    Friend WithEvents TG11 As AxLGAUGELib.AxLGauge
    Friend WithEvents TG03 As AxLGAUGELib.AxLGauge
    Friend WithEvents TG02 As AxLGAUGELib.AxLGauge
    Friend WithEvents TG06 As AxLGAUGELib.AxLGauge
    Friend WithEvents TG01 As AxLGAUGELib.AxLGauge
    Friend WithEvents TG05 As AxLGAUGELib.AxLGauge
    Friend WithEvents TG00 As AxLGAUGELib.AxLGauge
    Friend WithEvents TG04 As AxLGAUGELib.AxLGauge
    Friend WithEvents TurbineArray As System.Windows.Forms.Panel
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents lbGauges As System.Windows.Forms.ListBox
    Friend WithEvents RichTextBox1 As System.Windows.Forms.RichTextBox
    Friend WithEvents Label31 As System.Windows.Forms.Label
    Friend WithEvents RichTextBox2 As System.Windows.Forms.RichTextBox
    Friend WithEvents Label32 As System.Windows.Forms.Label
    Protected Friend WithEvents Label34 As System.Windows.Forms.Label
    Protected Friend WithEvents Label35 As System.Windows.Forms.Label
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents btnMAPCancel As System.Windows.Forms.Button
    Friend WithEvents btnRPMCancel As System.Windows.Forms.Button
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents Label33 As System.Windows.Forms.Label
    Friend WithEvents Label36 As System.Windows.Forms.Label
    Friend WithEvents Label37 As System.Windows.Forms.Label
    Friend WithEvents MAPBand5 As WizardPanel.LimitCtl
    Friend WithEvents lblMapBand5 As System.Windows.Forms.Label
    Friend WithEvents MAPBand4 As WizardPanel.LimitCtl
    Friend WithEvents lblMapBand4 As System.Windows.Forms.Label
End Class
