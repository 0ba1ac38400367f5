#Region "Imports"
Imports System
Imports System.ComponentModel
Imports System.Drawing.Printing
Imports System.Math
Imports System.DateTime
Imports System.Threading
Imports System.Resources
Imports ezCfg2.CfgLoader
Imports CrystalDecisions.Shared
Imports CrystalDecisions.ReportSource
Imports Microsoft.Win32


#End Region

Partial Public Class WizFuel
    Inherits WizardPanel.WizardPanel

#Region " TELVERIA globals "
	#End Region

#Region " Windows Form Designer generated code "

#End Region

End Class
