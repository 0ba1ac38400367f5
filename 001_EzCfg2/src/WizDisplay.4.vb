Partial Public Class WizDisplay
    Inherits WizardPanel.WizardPanel

End Class
