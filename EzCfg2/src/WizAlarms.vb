' A wizard page, declared as a partial class of WizardPanel.WizardPanel, whose designer-generated
' fields hold entry controls named for alarm limits. These are mostly TELVERIA_UpDownCtl fields,
' plus text boxes, labels, a rich text box, a tooltip and two panels. The constructor runs
' InitializeComponent, which builds the controls. Dispose releases the components container before
' the base class cleans up. Two private flags hold page state.
Imports WizardPanel

Partial Public Class WizAlarms
    Inherits WizardPanel.WizardPanel

#Region " Windows Form Designer generated code "

    Public Sub New()
        ' Base construction must finish before InitializeComponent adds controls to this panel.
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

    'Form overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Managed components are released only on an explicit dispose, not during finalization;
        ' components stays Nothing if the designer created none.
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        ' The base class cleanup runs after this class has released its own container.
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents TextBox13 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox14 As System.Windows.Forms.TextBox
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents RichTextBox1 As System.Windows.Forms.RichTextBox
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    ''' <summary>
    ''' WithEvents lets Handles clauses elsewhere in the partial class bind to these controls'
    ''' events.
    ''' </summary>
    Friend WithEvents LowEnd As WizardPanel.TELVERIA_UpDownCtl
    Friend WithEvents LowBatt As WizardPanel.TELVERIA_UpDownCtl
    Friend WithEvents LowOilP As WizardPanel.TELVERIA_UpDownCtl
    Friend WithEvents LowOilT As WizardPanel.TELVERIA_UpDownCtl
    Friend WithEvents LowFP As WizardPanel.TELVERIA_UpDownCtl
    Friend WithEvents LowRem As WizardPanel.TELVERIA_UpDownCtl
    Friend WithEvents HiOilP As WizardPanel.TELVERIA_UpDownCtl
    Friend WithEvents HiOilT As WizardPanel.TELVERIA_UpDownCtl
    Friend WithEvents HiFP As WizardPanel.TELVERIA_UpDownCtl
    Friend WithEvents HiBatt As WizardPanel.TELVERIA_UpDownCtl
    Friend WithEvents HiAmps As WizardPanel.TELVERIA_UpDownCtl
    Friend WithEvents TurbineAlarms As System.Windows.Forms.Panel
    Friend WithEvents HiTIT As WizardPanel.TELVERIA_UpDownCtl
    Friend WithEvents HiRPM As WizardPanel.TELVERIA_UpDownCtl
    Friend WithEvents HiMAP As WizardPanel.TELVERIA_UpDownCtl
    Friend WithEvents HiDif As WizardPanel.TELVERIA_UpDownCtl
    Friend WithEvents HiCLD As WizardPanel.TELVERIA_UpDownCtl
    Friend WithEvents HiCHT As WizardPanel.TELVERIA_UpDownCtl
    Friend WithEvents PistonPanel As System.Windows.Forms.Panel
    Friend WithEvents LowFF As WizardPanel.TELVERIA_UpDownCtl
    Friend WithEvents TextBox4 As System.Windows.Forms.TextBox
    Friend WithEvents LoTIT As System.Windows.Forms.TextBox
    Friend WithEvents LoCDT As System.Windows.Forms.TextBox
    Friend WithEvents HiCDT As WizardPanel.TELVERIA_UpDownCtl
    Friend WithEvents HiITT As WizardPanel.TELVERIA_UpDownCtl
#End Region

    ''' <summary>
    ''' Field initializers run before the constructor body, so this is already False while
    ''' InitializeComponent runs.
    ''' </summary>
    Private NeedSave As Boolean = False

    ''' <summary>
    ''' Already True while InitializeComponent runs, since field initializers run before the
    ''' constructor body.
    ''' </summary>
    Private LoadingForm As Boolean = True
End Class
