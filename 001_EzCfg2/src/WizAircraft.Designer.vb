Option Strict Off
Option Explicit On
Partial Public Class WizAircraft
	Inherits WizardPanel.WizardPanel
#Region "Windows Form Designer generated code "
	
	Friend WithEvents OleDbConnection3 As System.Data.OleDb.OleDbConnection
#End Region 
End Class
