''' <summary>
''' Save page (FINISH_UP): Finish writes the configuration and gauges to the EDM.
''' </summary>
Public Class WizSave
    Inherits WizardPanel.WizardPanel

    Friend WithEvents lblInfo As System.Windows.Forms.Label
    ''' <summary>
    ''' Read-only multiline log. In the code shown, the Status property is its only writer, and
    ''' nothing here clears it between Save calls.
    ''' </summary>
    Friend WithEvents txtStatus As System.Windows.Forms.TextBox
    Public WithEvents SaveProgress As System.Windows.Forms.ProgressBar

    Public Sub New()
        MyBase.New()
        Me.lblInfo = New System.Windows.Forms.Label
        Me.txtStatus = New System.Windows.Forms.TextBox
        Me.SaveProgress = New System.Windows.Forms.ProgressBar
        Me.Title = "Save"
        Me.lblInfo.Location = New System.Drawing.Point(272, 56)
        Me.lblInfo.Size = New System.Drawing.Size(248, 32)
        Me.lblInfo.Text = "Click Finish to write the configuration to the EDM."
        Me.txtStatus.Location = New System.Drawing.Point(272, 88)
        Me.txtStatus.Multiline = True
        Me.txtStatus.ReadOnly = True
        Me.txtStatus.ScrollBars = ScrollBars.Vertical
        Me.txtStatus.Size = New System.Drawing.Size(248, 168)
        Me.SaveProgress.Location = New System.Drawing.Point(272, 264)
        Me.SaveProgress.Size = New System.Drawing.Size(248, 20)
        Me.Controls.AddRange(New Control() {lblInfo, txtStatus, SaveProgress})
    End Sub

    ''' <summary>
    ''' Each status set appends a line.
    ''' </summary>
    Public WriteOnly Property Status() As String
        Set(ByVal Value As String)
            ' AppendText adds no line break of its own, so each caller ends its text with vbCrLf;
            ' a value without one runs into the next message.
            txtStatus.AppendText(Value)
        End Set
    End Property

    ''' <summary>
    ''' Writes with EDM.SaveAll; refused while no EDM is connected.
    ''' </summary>
    Public Function Save() As Boolean
        ' The offline check comes before SaveAll, so nothing is attempted without an instrument,
        ' and the False return lets Wizard_Shown stop AutoLoad before the OAT step.
        If EDM.Offline Then
            Status = "No EDM connected: nothing written" & vbCrLf
            Return False
        End If
        Dim ok As Boolean = EDM.SaveAll()
        ' Both outcomes are logged, then the SaveAll result is passed back unchanged.
        Status = IIf(ok, "Configuration saved", "Saving the configuration failed") & vbCrLf
        Return ok
    End Function

End Class
