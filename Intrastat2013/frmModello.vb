Imports RegistrazioneIntrastat2013
Imports System.Runtime.InteropServices
Imports clsControlloVAT2013
Imports System.Data.OleDb

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmModello
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' This is the container the Windows Forms designer uses for non-control components. It belongs
    ''' to the designer-generated code.
    ''' </summary>
    Private components As System.ComponentModel.IContainer
    ''' <summary>
    ''' Fields declared WithEvents let Handles clauses in any part of this partial class, such as
    ''' the tab and label handlers, attach to the instances the designer assigns in
    ''' InitializeComponent, which New calls; assigning another instance to one of these fields
    ''' moves its handlers to the new object.
    ''' </summary>
    Friend WithEvents Separator4 As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents cmdCambiaModello2 As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents Separator5 As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents cmdCambiaModello1 As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents cmdCambiaModello As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents stbModello As Janus.Windows.Ribbon.RibbonStatusBar
    Friend WithEvents stbPanelLeft As Janus.Windows.Ribbon.LabelCommand
    Friend WithEvents stbPanelRight As Janus.Windows.Ribbon.LabelCommand
    Friend WithEvents stbPanelLeftAna As Janus.Windows.Ribbon.LabelCommand
    Friend WithEvents UiGroupBox12 As Janus.Windows.EditControls.UIGroupBox
    Friend WithEvents lblID As System.Windows.Forms.Label
    Friend WithEvents UiCommand2 As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents SEZIONI_DOGANALI As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents cmdEliminaDichiarazioni1 As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents cmdEliminaDichiarazioni2 As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents cmdEliminaModello As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents Label3 As System.Windows.Forms.Label
    ''' <summary>
    ''' While no entry is chosen, SelectedIndex is -1 and SelectedItem is Nothing. Code reading the
    ''' compilation type has to handle that case.
    ''' </summary>
    Friend WithEvents cmbTipoCompilazione As System.Windows.Forms.ComboBox
    Friend WithEvents PROVINCE1 As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents PROVINCE As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents UiCommand1 As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents UiCommand4 As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents MenuAbout1 As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents MenuAbout As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents UiCommand3 As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents UiCommand5 As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents cmdInviaFile1 As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents cmdInviaFile2 As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents cmdInviaFile As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents ANA_CLI_FOR1 As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents ANA_CLI_FOR As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents UiCommand7 As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents UiCommand6 As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents File2 As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents lblNRiferimento As System.Windows.Forms.Label
    Friend WithEvents Separator6 As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents UiCommand9 As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents UiCommand8 As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents UiCommand11 As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents UiCommand10 As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents UiCommand12 As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents lblControlloPIVA3 As System.Windows.Forms.Label
    Friend WithEvents lblControlloPIVA1 As System.Windows.Forms.Label
    Friend WithEvents lblControlloPIVA2 As System.Windows.Forms.Label
    Friend WithEvents lblControlloPIVA4 As System.Windows.Forms.Label
    Friend WithEvents UiCommand13 As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents Separator7 As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents UiCommand14 As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents Separator8 As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents UiCommand15 As Janus.Windows.UI.CommandBars.UICommand
    ''' <summary>
    ''' The tab-change handler sets Enabled on these two commands, turning them on only for tabs 3
    ''' and 4. It finds them by the keys "cmdInserisciFT" and "cmdInserisciCliFor" in
    ''' uiCommandManagerStandard.Commands, not through these fields.
    ''' </summary>
    Friend WithEvents cmdInserisciFT As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents cmdInserisciCliFor As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents Separator9 As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents cmdInserisciFT1 As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents cmdInserisciFor1 As Janus.Windows.UI.CommandBars.UICommand
    ''' <summary>
    ''' A ProgressBar throws ArgumentOutOfRangeException when Value is set outside Minimum to
    ''' Maximum. Any step count driving pgbTempo must stay within that range.
    ''' </summary>
    Friend WithEvents pgbTempo As System.Windows.Forms.ProgressBar
    Friend WithEvents stbPanelLeftTempo As Janus.Windows.Ribbon.ContainerControlCommand
    Friend WithEvents cmdEliminaQuadro1 As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents cmdEliminaQuadro As Janus.Windows.UI.CommandBars.UICommand

End Class
