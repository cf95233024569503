<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmGestioneModello
    Inherits System.Windows.Forms.Form

    'Form esegue l'override del metodo Dispose per pulire l'elenco dei componenti.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Richiesto da Progettazione Windows Form
    Private components As System.ComponentModel.IContainer

    'NOTA: la procedura che segue è richiesta da Progettazione Windows Form
    'Può essere modificata in Progettazione Windows Form.  
    'Non modificarla mediante l'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.grpAzienda = New Janus.Windows.EditControls.UIGroupBox
        Me.lblRagioneSociale = New System.Windows.Forms.Label
        Me.lblPartitaIVA = New System.Windows.Forms.Label
        Me.grpModelli = New Janus.Windows.EditControls.UIGroupBox
        Me.cmdIntra1 = New Janus.Windows.EditControls.UIButton
        Me.cmdIntra2 = New Janus.Windows.EditControls.UIButton
        Me.cmdCambiaAzienda = New Janus.Windows.EditControls.UIButton
        CType(Me.grpAzienda, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grpAzienda.SuspendLayout()
        CType(Me.grpModelli, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grpModelli.SuspendLayout()
        Me.SuspendLayout()
        '
        'grpAzienda
        '
        Me.grpAzienda.BackColor = System.Drawing.Color.White
        Me.grpAzienda.Controls.Add(Me.lblRagioneSociale)
        Me.grpAzienda.Controls.Add(Me.lblPartitaIVA)
        Me.grpAzienda.Location = New System.Drawing.Point(12, 12)
        Me.grpAzienda.Name = "grpAzienda"
        Me.grpAzienda.Size = New System.Drawing.Size(420, 68)
        Me.grpAzienda.TabIndex = 0
        Me.grpAzienda.Text = "Azienda"
        Me.grpAzienda.VisualStyle = Janus.Windows.UI.Dock.PanelVisualStyle.Office2007
        '
        'lblRagioneSociale
        '
        Me.lblRagioneSociale.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblRagioneSociale.Location = New System.Drawing.Point(10, 20)
        Me.lblRagioneSociale.Name = "lblRagioneSociale"
        Me.lblRagioneSociale.Size = New System.Drawing.Size(400, 20)
        Me.lblRagioneSociale.TabIndex = 0
        '
        'lblPartitaIVA
        '
        Me.lblPartitaIVA.Location = New System.Drawing.Point(10, 42)
        Me.lblPartitaIVA.Name = "lblPartitaIVA"
        Me.lblPartitaIVA.Size = New System.Drawing.Size(400, 18)
        Me.lblPartitaIVA.TabIndex = 1
        '
        'grpModelli
        '
        Me.grpModelli.BackColor = System.Drawing.Color.White
        Me.grpModelli.Controls.Add(Me.cmdIntra1)
        Me.grpModelli.Controls.Add(Me.cmdIntra2)
        Me.grpModelli.Location = New System.Drawing.Point(12, 86)
        Me.grpModelli.Name = "grpModelli"
        Me.grpModelli.Size = New System.Drawing.Size(420, 104)
        Me.grpModelli.TabIndex = 1
        Me.grpModelli.Text = "Apri un modello esistente o inseriscine uno nuovo"
        Me.grpModelli.VisualStyle = Janus.Windows.UI.Dock.PanelVisualStyle.Office2007
        '
        'cmdIntra1
        '
        Me.cmdIntra1.Location = New System.Drawing.Point(10, 22)
        Me.cmdIntra1.Name = "cmdIntra1"
        Me.cmdIntra1.Size = New System.Drawing.Size(400, 34)
        Me.cmdIntra1.TabIndex = 0
        Me.cmdIntra1.Text = "Mod. INTRA-&1 (cessioni di beni e servizi resi)"
        Me.cmdIntra1.ToolTipText = "Modelli INTRA-1 dell'azienda"
        Me.cmdIntra1.VisualStyle = Janus.Windows.UI.VisualStyle.Office2007
        '
        'cmdIntra2
        '
        Me.cmdIntra2.Location = New System.Drawing.Point(10, 62)
        Me.cmdIntra2.Name = "cmdIntra2"
        Me.cmdIntra2.Size = New System.Drawing.Size(400, 34)
        Me.cmdIntra2.TabIndex = 1
        Me.cmdIntra2.Text = "Mod. INTRA-&2 (acquisti di beni e servizi ricevuti)"
        Me.cmdIntra2.ToolTipText = "Modelli INTRA-2 dell'azienda"
        Me.cmdIntra2.VisualStyle = Janus.Windows.UI.VisualStyle.Office2007
        '
        'cmdCambiaAzienda
        '
        Me.cmdCambiaAzienda.Location = New System.Drawing.Point(12, 198)
        Me.cmdCambiaAzienda.Name = "cmdCambiaAzienda"
        Me.cmdCambiaAzienda.Size = New System.Drawing.Size(140, 28)
        Me.cmdCambiaAzienda.TabIndex = 2
        Me.cmdCambiaAzienda.Text = "<< &Cambia azienda"
        Me.cmdCambiaAzienda.ToolTipText = "Torna alla scelta dell'azienda"
        Me.cmdCambiaAzienda.VisualStyle = Janus.Windows.UI.VisualStyle.Office2007
        '
        'frmGestioneModello
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(444, 236)
        Me.Controls.Add(Me.grpAzienda)
        Me.Controls.Add(Me.grpModelli)
        Me.Controls.Add(Me.cmdCambiaAzienda)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.Name = "frmGestioneModello"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Intrastat 2013 - Gestione modelli"
        CType(Me.grpAzienda, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpAzienda.ResumeLayout(False)
        CType(Me.grpModelli, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpModelli.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents grpAzienda As Janus.Windows.EditControls.UIGroupBox
    Friend WithEvents lblRagioneSociale As System.Windows.Forms.Label
    Friend WithEvents lblPartitaIVA As System.Windows.Forms.Label
    Friend WithEvents grpModelli As Janus.Windows.EditControls.UIGroupBox
    Friend WithEvents cmdIntra1 As Janus.Windows.EditControls.UIButton
    Friend WithEvents cmdIntra2 As Janus.Windows.EditControls.UIButton
    Friend WithEvents cmdCambiaAzienda As Janus.Windows.EditControls.UIButton
End Class
