#Region "Imports"

Imports System.Drawing
Imports System.ComponentModel
Imports System.Windows.Forms
Imports WizardPanel

#End Region

Partial Public Class WizDisplay
    Inherits WizardPanel.WizardPanel

#Region " Windows Form Designer generated code "

#End Region

End Class
