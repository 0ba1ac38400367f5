' Declares a protected, event-bound Label field on the WizardPanel-derived WizDisplay.
Partial Public Class WizDisplay
    Inherits WizardPanel.WizardPanel

    Protected Friend WithEvents Label12 As System.Windows.Forms.Label
End Class
