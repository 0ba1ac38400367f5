''' <summary>
''' Shows the calibration values from EDM.Cal and the sensor readings from EDM.Cfg as hexadecimal
''' text when the form loads.
''' </summary>
Public Class CalDataForm
    Inherits System.Windows.Forms.Form

    Public Sub New()
        MyBase.New()
        InitializeComponent()
    End Sub

#Region " Form Load "
    Private Sub CalDataForm_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' "X4" gives uppercase hex padded to at least four digits, so 255 shows as 00FF and wider
        ' values keep all their digits.
        G0P0.Text = EDM.Cal.g0p0.ToString("X4")
        G0N0.Text = EDM.Cal.g0n0.ToString("X4")
        G0Cal.Text = EDM.Cal.g0cal.ToString("X4")
        G0Fs.Text = EDM.Cal.g0fs.ToString("X4")
        G1P0.Text = EDM.Cal.g1p0.ToString("X4")
        G1N0.Text = EDM.Cal.g1n0.ToString("X4")
        G1Cal.Text = EDM.Cal.g1cal.ToString("X4")
        G1Fs.Text = EDM.Cal.g1fs.ToString("X4")
        G2P0.Text = EDM.Cal.g2p0.ToString("X4")
        G2N0.Text = EDM.Cal.g2n0.ToString("X4")
        G2Cal.Text = EDM.Cal.g2cal.ToString("X4")
        G2Fs.Text = EDM.Cal.g2fs.ToString("X4")

        ' AMPS1 and AMPS2 are filled only when EDM.Version is 103 or higher; otherwise they keep
        ' their existing text.
        If EDM.Version >= 103 Then
            AMPS1.Text = EDM.Cfg.amps1_rdg.ToString("X4")
            AMPS2.Text = EDM.Cfg.amps2_rdg.ToString("X4")
        End If
        MAP.Text = EDM.Cfg.map_rdg.ToString("X4")
        OILP.Text = EDM.Cfg.oilp_rdg.ToString("X4")
        FP.Text = EDM.Cfg.fuelp_rdg.ToString("X4")
    End Sub
#End Region
End Class
