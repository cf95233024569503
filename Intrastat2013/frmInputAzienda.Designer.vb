<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmInputAzienda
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
        Me.lblAzienda = New System.Windows.Forms.Label
        Me.cmbAzienda = New System.Windows.Forms.ComboBox
        Me.cmdNuovaAzienda = New Janus.Windows.EditControls.UIButton
        Me.grpDati = New Janus.Windows.EditControls.UIGroupBox
        Me.lblRagioneSociale = New System.Windows.Forms.Label
        Me.txtRagioneSociale = New System.Windows.Forms.TextBox
        Me.lblNome = New System.Windows.Forms.Label
        Me.txtNome = New System.Windows.Forms.TextBox
        Me.chkPersona = New Janus.Windows.EditControls.UICheckBox
        Me.lblPartitaIVA = New System.Windows.Forms.Label
        Me.txtPartitaIVASigla = New System.Windows.Forms.TextBox
        Me.txtPartitaIVA = New System.Windows.Forms.TextBox
        Me.grpDelegato = New Janus.Windows.EditControls.UIGroupBox
        Me.lblDelegatoRagioneSociale = New System.Windows.Forms.Label
        Me.txtDelegatoRagioneSociale = New System.Windows.Forms.TextBox
        Me.lblDelegatoPartitaIVA = New System.Windows.Forms.Label
        Me.txtDelegatoPartitaIVASigla = New System.Windows.Forms.TextBox
        Me.txtDelegatoPartitaIVA = New System.Windows.Forms.TextBox
        Me.cmdCercaDelegato = New Janus.Windows.EditControls.UIButton
        Me.grpSede = New Janus.Windows.EditControls.UIGroupBox
        Me.lblCodiceUA = New System.Windows.Forms.Label
        Me.txtCodiceUA = New System.Windows.Forms.TextBox
        Me.lblSezioneDoganale = New System.Windows.Forms.Label
        Me.txtSezioneDoganale = New System.Windows.Forms.TextBox
        Me.lblProgressivoSede = New System.Windows.Forms.Label
        Me.txtProgressivoSede = New System.Windows.Forms.TextBox
        Me.cmdImporta = New Janus.Windows.EditControls.UIButton
        Me.cmdAggiornaModelli = New Janus.Windows.EditControls.UIButton
        Me.cmdSalva = New Janus.Windows.EditControls.UIButton
        Me.cmdAvanti = New Janus.Windows.EditControls.UIButton
        Me.cmdEsci = New Janus.Windows.EditControls.UIButton
        CType(Me.grpAzienda, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grpAzienda.SuspendLayout()
        CType(Me.grpDati, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grpDati.SuspendLayout()
        CType(Me.grpDelegato, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grpDelegato.SuspendLayout()
        CType(Me.grpSede, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grpSede.SuspendLayout()
        Me.SuspendLayout()
        '
        'grpAzienda
        '
        Me.grpAzienda.BackColor = System.Drawing.Color.White
        Me.grpAzienda.Controls.Add(Me.lblAzienda)
        Me.grpAzienda.Controls.Add(Me.cmbAzienda)
        Me.grpAzienda.Controls.Add(Me.cmdNuovaAzienda)
        Me.grpAzienda.Location = New System.Drawing.Point(12, 12)
        Me.grpAzienda.Name = "grpAzienda"
        Me.grpAzienda.Size = New System.Drawing.Size(536, 56)
        Me.grpAzienda.TabIndex = 0
        Me.grpAzienda.Text = "Azienda"
        Me.grpAzienda.VisualStyle = Janus.Windows.UI.Dock.PanelVisualStyle.Office2007
        '
        'lblAzienda
        '
        Me.lblAzienda.AutoSize = True
        Me.lblAzienda.Location = New System.Drawing.Point(10, 25)
        Me.lblAzienda.Name = "lblAzienda"
        Me.lblAzienda.Size = New System.Drawing.Size(48, 13)
        Me.lblAzienda.TabIndex = 0
        Me.lblAzienda.Text = "Azienda:"
        '
        'cmbAzienda
        '
        Me.cmbAzienda.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbAzienda.Location = New System.Drawing.Point(70, 22)
        Me.cmbAzienda.Name = "cmbAzienda"
        Me.cmbAzienda.Size = New System.Drawing.Size(330, 21)
        Me.cmbAzienda.TabIndex = 1
        '
        'cmdNuovaAzienda
        '
        Me.cmdNuovaAzienda.Location = New System.Drawing.Point(410, 20)
        Me.cmdNuovaAzienda.Name = "cmdNuovaAzienda"
        Me.cmdNuovaAzienda.Size = New System.Drawing.Size(116, 24)
        Me.cmdNuovaAzienda.TabIndex = 2
        Me.cmdNuovaAzienda.Text = "&Nuova azienda"
        Me.cmdNuovaAzienda.ToolTipText = "Inserisci una nuova azienda"
        Me.cmdNuovaAzienda.VisualStyle = Janus.Windows.UI.VisualStyle.Office2007
        '
        'grpDati
        '
        Me.grpDati.BackColor = System.Drawing.Color.White
        Me.grpDati.Controls.Add(Me.lblRagioneSociale)
        Me.grpDati.Controls.Add(Me.txtRagioneSociale)
        Me.grpDati.Controls.Add(Me.lblNome)
        Me.grpDati.Controls.Add(Me.txtNome)
        Me.grpDati.Controls.Add(Me.chkPersona)
        Me.grpDati.Controls.Add(Me.lblPartitaIVA)
        Me.grpDati.Controls.Add(Me.txtPartitaIVASigla)
        Me.grpDati.Controls.Add(Me.txtPartitaIVA)
        Me.grpDati.Location = New System.Drawing.Point(12, 74)
        Me.grpDati.Name = "grpDati"
        Me.grpDati.Size = New System.Drawing.Size(536, 110)
        Me.grpDati.TabIndex = 1
        Me.grpDati.Text = "Dati anagrafici dell'azienda"
        Me.grpDati.VisualStyle = Janus.Windows.UI.Dock.PanelVisualStyle.Office2007
        '
        'lblRagioneSociale
        '
        Me.lblRagioneSociale.AutoSize = True
        Me.lblRagioneSociale.Location = New System.Drawing.Point(10, 25)
        Me.lblRagioneSociale.Name = "lblRagioneSociale"
        Me.lblRagioneSociale.Size = New System.Drawing.Size(135, 13)
        Me.lblRagioneSociale.TabIndex = 0
        Me.lblRagioneSociale.Text = "Ragione sociale/Cognome:"
        '
        'txtRagioneSociale
        '
        Me.txtRagioneSociale.Location = New System.Drawing.Point(160, 22)
        Me.txtRagioneSociale.Name = "txtRagioneSociale"
        Me.txtRagioneSociale.Size = New System.Drawing.Size(366, 20)
        Me.txtRagioneSociale.TabIndex = 1
        '
        'lblNome
        '
        Me.lblNome.AutoSize = True
        Me.lblNome.Location = New System.Drawing.Point(10, 51)
        Me.lblNome.Name = "lblNome"
        Me.lblNome.Size = New System.Drawing.Size(38, 13)
        Me.lblNome.TabIndex = 2
        Me.lblNome.Text = "Nome:"
        '
        'txtNome
        '
        Me.txtNome.Location = New System.Drawing.Point(160, 48)
        Me.txtNome.Name = "txtNome"
        Me.txtNome.Size = New System.Drawing.Size(250, 20)
        Me.txtNome.TabIndex = 3
        '
        'chkPersona
        '
        Me.chkPersona.Location = New System.Drawing.Point(420, 48)
        Me.chkPersona.Name = "chkPersona"
        Me.chkPersona.Size = New System.Drawing.Size(106, 20)
        Me.chkPersona.TabIndex = 4
        Me.chkPersona.Text = "Persona fisica"
        Me.chkPersona.VisualStyle = Janus.Windows.UI.VisualStyle.Office2007
        '
        'lblPartitaIVA
        '
        Me.lblPartitaIVA.AutoSize = True
        Me.lblPartitaIVA.Location = New System.Drawing.Point(10, 77)
        Me.lblPartitaIVA.Name = "lblPartitaIVA"
        Me.lblPartitaIVA.Size = New System.Drawing.Size(64, 13)
        Me.lblPartitaIVA.TabIndex = 5
        Me.lblPartitaIVA.Text = "Partita IVA:"
        '
        'txtPartitaIVASigla
        '
        Me.txtPartitaIVASigla.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtPartitaIVASigla.Location = New System.Drawing.Point(160, 74)
        Me.txtPartitaIVASigla.MaxLength = 2
        Me.txtPartitaIVASigla.Name = "txtPartitaIVASigla"
        Me.txtPartitaIVASigla.Size = New System.Drawing.Size(30, 20)
        Me.txtPartitaIVASigla.TabIndex = 6
        Me.txtPartitaIVASigla.Text = "IT"
        '
        'txtPartitaIVA
        '
        Me.txtPartitaIVA.Location = New System.Drawing.Point(196, 74)
        Me.txtPartitaIVA.MaxLength = 11
        Me.txtPartitaIVA.Name = "txtPartitaIVA"
        Me.txtPartitaIVA.Size = New System.Drawing.Size(120, 20)
        Me.txtPartitaIVA.TabIndex = 7
        '
        'grpDelegato
        '
        Me.grpDelegato.BackColor = System.Drawing.Color.White
        Me.grpDelegato.Controls.Add(Me.lblDelegatoRagioneSociale)
        Me.grpDelegato.Controls.Add(Me.txtDelegatoRagioneSociale)
        Me.grpDelegato.Controls.Add(Me.lblDelegatoPartitaIVA)
        Me.grpDelegato.Controls.Add(Me.txtDelegatoPartitaIVASigla)
        Me.grpDelegato.Controls.Add(Me.txtDelegatoPartitaIVA)
        Me.grpDelegato.Controls.Add(Me.cmdCercaDelegato)
        Me.grpDelegato.Location = New System.Drawing.Point(12, 190)
        Me.grpDelegato.Name = "grpDelegato"
        Me.grpDelegato.Size = New System.Drawing.Size(536, 82)
        Me.grpDelegato.TabIndex = 2
        Me.grpDelegato.Text = "Soggetto delegato"
        Me.grpDelegato.VisualStyle = Janus.Windows.UI.Dock.PanelVisualStyle.Office2007
        '
        'lblDelegatoRagioneSociale
        '
        Me.lblDelegatoRagioneSociale.AutoSize = True
        Me.lblDelegatoRagioneSociale.Location = New System.Drawing.Point(10, 25)
        Me.lblDelegatoRagioneSociale.Name = "lblDelegatoRagioneSociale"
        Me.lblDelegatoRagioneSociale.Size = New System.Drawing.Size(86, 13)
        Me.lblDelegatoRagioneSociale.TabIndex = 0
        Me.lblDelegatoRagioneSociale.Text = "Ragione sociale:"
        '
        'txtDelegatoRagioneSociale
        '
        Me.txtDelegatoRagioneSociale.Location = New System.Drawing.Point(160, 22)
        Me.txtDelegatoRagioneSociale.Name = "txtDelegatoRagioneSociale"
        Me.txtDelegatoRagioneSociale.Size = New System.Drawing.Size(366, 20)
        Me.txtDelegatoRagioneSociale.TabIndex = 1
        '
        'lblDelegatoPartitaIVA
        '
        Me.lblDelegatoPartitaIVA.AutoSize = True
        Me.lblDelegatoPartitaIVA.Location = New System.Drawing.Point(10, 51)
        Me.lblDelegatoPartitaIVA.Name = "lblDelegatoPartitaIVA"
        Me.lblDelegatoPartitaIVA.Size = New System.Drawing.Size(64, 13)
        Me.lblDelegatoPartitaIVA.TabIndex = 2
        Me.lblDelegatoPartitaIVA.Text = "Partita IVA:"
        '
        'txtDelegatoPartitaIVASigla
        '
        Me.txtDelegatoPartitaIVASigla.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtDelegatoPartitaIVASigla.Location = New System.Drawing.Point(160, 48)
        Me.txtDelegatoPartitaIVASigla.MaxLength = 2
        Me.txtDelegatoPartitaIVASigla.Name = "txtDelegatoPartitaIVASigla"
        Me.txtDelegatoPartitaIVASigla.Size = New System.Drawing.Size(30, 20)
        Me.txtDelegatoPartitaIVASigla.TabIndex = 3
        Me.txtDelegatoPartitaIVASigla.Text = "IT"
        '
        'txtDelegatoPartitaIVA
        '
        Me.txtDelegatoPartitaIVA.Location = New System.Drawing.Point(196, 48)
        Me.txtDelegatoPartitaIVA.MaxLength = 11
        Me.txtDelegatoPartitaIVA.Name = "txtDelegatoPartitaIVA"
        Me.txtDelegatoPartitaIVA.Size = New System.Drawing.Size(120, 20)
        Me.txtDelegatoPartitaIVA.TabIndex = 4
        '
        'cmdCercaDelegato
        '
        Me.cmdCercaDelegato.Location = New System.Drawing.Point(322, 46)
        Me.cmdCercaDelegato.Name = "cmdCercaDelegato"
        Me.cmdCercaDelegato.Size = New System.Drawing.Size(30, 23)
        Me.cmdCercaDelegato.TabIndex = 5
        Me.cmdCercaDelegato.Text = "..."
        Me.cmdCercaDelegato.ToolTipText = "Cerca tra i delegati già inseriti"
        Me.cmdCercaDelegato.VisualStyle = Janus.Windows.UI.VisualStyle.Office2007
        '
        'grpSede
        '
        Me.grpSede.BackColor = System.Drawing.Color.White
        Me.grpSede.Controls.Add(Me.lblCodiceUA)
        Me.grpSede.Controls.Add(Me.txtCodiceUA)
        Me.grpSede.Controls.Add(Me.lblSezioneDoganale)
        Me.grpSede.Controls.Add(Me.txtSezioneDoganale)
        Me.grpSede.Controls.Add(Me.lblProgressivoSede)
        Me.grpSede.Controls.Add(Me.txtProgressivoSede)
        Me.grpSede.Location = New System.Drawing.Point(12, 278)
        Me.grpSede.Name = "grpSede"
        Me.grpSede.Size = New System.Drawing.Size(536, 82)
        Me.grpSede.TabIndex = 3
        Me.grpSede.Text = "Dati per l'invio telematico"
        Me.grpSede.VisualStyle = Janus.Windows.UI.Dock.PanelVisualStyle.Office2007
        '
        'lblCodiceUA
        '
        Me.lblCodiceUA.AutoSize = True
        Me.lblCodiceUA.Location = New System.Drawing.Point(10, 25)
        Me.lblCodiceUA.Name = "lblCodiceUA"
        Me.lblCodiceUA.Size = New System.Drawing.Size(61, 13)
        Me.lblCodiceUA.TabIndex = 0
        Me.lblCodiceUA.Text = "Codice UA:"
        '
        'txtCodiceUA
        '
        Me.txtCodiceUA.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtCodiceUA.Location = New System.Drawing.Point(160, 22)
        Me.txtCodiceUA.MaxLength = 4
        Me.txtCodiceUA.Name = "txtCodiceUA"
        Me.txtCodiceUA.Size = New System.Drawing.Size(60, 20)
        Me.txtCodiceUA.TabIndex = 1
        '
        'lblSezioneDoganale
        '
        Me.lblSezioneDoganale.AutoSize = True
        Me.lblSezioneDoganale.Location = New System.Drawing.Point(240, 25)
        Me.lblSezioneDoganale.Name = "lblSezioneDoganale"
        Me.lblSezioneDoganale.Size = New System.Drawing.Size(96, 13)
        Me.lblSezioneDoganale.TabIndex = 2
        Me.lblSezioneDoganale.Text = "Sezione doganale:"
        '
        'txtSezioneDoganale
        '
        Me.txtSezioneDoganale.Location = New System.Drawing.Point(350, 22)
        Me.txtSezioneDoganale.MaxLength = 6
        Me.txtSezioneDoganale.Name = "txtSezioneDoganale"
        Me.txtSezioneDoganale.Size = New System.Drawing.Size(70, 20)
        Me.txtSezioneDoganale.TabIndex = 3
        '
        'lblProgressivoSede
        '
        Me.lblProgressivoSede.AutoSize = True
        Me.lblProgressivoSede.Location = New System.Drawing.Point(10, 51)
        Me.lblProgressivoSede.Name = "lblProgressivoSede"
        Me.lblProgressivoSede.Size = New System.Drawing.Size(94, 13)
        Me.lblProgressivoSede.TabIndex = 4
        Me.lblProgressivoSede.Text = "Progressivo sede:"
        '
        'txtProgressivoSede
        '
        Me.txtProgressivoSede.Location = New System.Drawing.Point(160, 48)
        Me.txtProgressivoSede.MaxLength = 3
        Me.txtProgressivoSede.Name = "txtProgressivoSede"
        Me.txtProgressivoSede.Size = New System.Drawing.Size(40, 20)
        Me.txtProgressivoSede.TabIndex = 5
        '
        'cmdImporta
        '
        Me.cmdImporta.Location = New System.Drawing.Point(12, 370)
        Me.cmdImporta.Name = "cmdImporta"
        Me.cmdImporta.Size = New System.Drawing.Size(130, 28)
        Me.cmdImporta.TabIndex = 4
        Me.cmdImporta.Text = "&Importa file..."
        Me.cmdImporta.ToolTipText = "Importa i modelli da un file telematico (scambi.cee, flusso intestato)"
        Me.cmdImporta.VisualStyle = Janus.Windows.UI.VisualStyle.Office2007
        '
        'cmdAggiornaModelli
        '
        Me.cmdAggiornaModelli.Location = New System.Drawing.Point(148, 370)
        Me.cmdAggiornaModelli.Name = "cmdAggiornaModelli"
        Me.cmdAggiornaModelli.Size = New System.Drawing.Size(270, 28)
        Me.cmdAggiornaModelli.TabIndex = 5
        Me.cmdAggiornaModelli.Text = "Aggiorna dati anagrafici dei modelli importati"
        Me.cmdAggiornaModelli.ToolTipText = "Scrive i dati anagrafici dell'azienda sui modelli già salvati"
        Me.cmdAggiornaModelli.VisualStyle = Janus.Windows.UI.VisualStyle.Office2007
        '
        'cmdSalva
        '
        Me.cmdSalva.Location = New System.Drawing.Point(12, 406)
        Me.cmdSalva.Name = "cmdSalva"
        Me.cmdSalva.Size = New System.Drawing.Size(100, 28)
        Me.cmdSalva.TabIndex = 6
        Me.cmdSalva.Text = "&Salva"
        Me.cmdSalva.ToolTipText = "Salva i dati dell'azienda"
        Me.cmdSalva.VisualStyle = Janus.Windows.UI.VisualStyle.Office2007
        '
        'cmdAvanti
        '
        Me.cmdAvanti.Location = New System.Drawing.Point(118, 406)
        Me.cmdAvanti.Name = "cmdAvanti"
        Me.cmdAvanti.Size = New System.Drawing.Size(120, 28)
        Me.cmdAvanti.TabIndex = 7
        Me.cmdAvanti.Text = "&Avanti >>"
        Me.cmdAvanti.ToolTipText = "Salva i dati e passa alla scelta dei modelli"
        Me.cmdAvanti.VisualStyle = Janus.Windows.UI.VisualStyle.Office2007
        '
        'cmdEsci
        '
        Me.cmdEsci.Location = New System.Drawing.Point(448, 406)
        Me.cmdEsci.Name = "cmdEsci"
        Me.cmdEsci.Size = New System.Drawing.Size(100, 28)
        Me.cmdEsci.TabIndex = 8
        Me.cmdEsci.Text = "&Esci"
        Me.cmdEsci.ToolTipText = "Esci dal programma"
        Me.cmdEsci.VisualStyle = Janus.Windows.UI.VisualStyle.Office2007
        '
        'frmInputAzienda
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(560, 446)
        Me.Controls.Add(Me.grpAzienda)
        Me.Controls.Add(Me.grpDati)
        Me.Controls.Add(Me.grpDelegato)
        Me.Controls.Add(Me.grpSede)
        Me.Controls.Add(Me.cmdImporta)
        Me.Controls.Add(Me.cmdAggiornaModelli)
        Me.Controls.Add(Me.cmdSalva)
        Me.Controls.Add(Me.cmdAvanti)
        Me.Controls.Add(Me.cmdEsci)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.Name = "frmInputAzienda"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Intrastat 2013 - Scelta azienda"
        CType(Me.grpAzienda, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpAzienda.ResumeLayout(False)
        Me.grpAzienda.PerformLayout()
        CType(Me.grpDati, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpDati.ResumeLayout(False)
        Me.grpDati.PerformLayout()
        CType(Me.grpDelegato, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpDelegato.ResumeLayout(False)
        Me.grpDelegato.PerformLayout()
        CType(Me.grpSede, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpSede.ResumeLayout(False)
        Me.grpSede.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents grpAzienda As Janus.Windows.EditControls.UIGroupBox
    Friend WithEvents lblAzienda As System.Windows.Forms.Label
    Friend WithEvents cmbAzienda As System.Windows.Forms.ComboBox
    Friend WithEvents cmdNuovaAzienda As Janus.Windows.EditControls.UIButton
    Friend WithEvents grpDati As Janus.Windows.EditControls.UIGroupBox
    Friend WithEvents lblRagioneSociale As System.Windows.Forms.Label
    Friend WithEvents txtRagioneSociale As System.Windows.Forms.TextBox
    Friend WithEvents lblNome As System.Windows.Forms.Label
    Friend WithEvents txtNome As System.Windows.Forms.TextBox
    Friend WithEvents chkPersona As Janus.Windows.EditControls.UICheckBox
    Friend WithEvents lblPartitaIVA As System.Windows.Forms.Label
    Friend WithEvents txtPartitaIVASigla As System.Windows.Forms.TextBox
    Friend WithEvents txtPartitaIVA As System.Windows.Forms.TextBox
    Friend WithEvents grpDelegato As Janus.Windows.EditControls.UIGroupBox
    Friend WithEvents lblDelegatoRagioneSociale As System.Windows.Forms.Label
    Friend WithEvents txtDelegatoRagioneSociale As System.Windows.Forms.TextBox
    Friend WithEvents lblDelegatoPartitaIVA As System.Windows.Forms.Label
    Friend WithEvents txtDelegatoPartitaIVASigla As System.Windows.Forms.TextBox
    Friend WithEvents txtDelegatoPartitaIVA As System.Windows.Forms.TextBox
    Friend WithEvents cmdCercaDelegato As Janus.Windows.EditControls.UIButton
    Friend WithEvents grpSede As Janus.Windows.EditControls.UIGroupBox
    Friend WithEvents lblCodiceUA As System.Windows.Forms.Label
    Friend WithEvents txtCodiceUA As System.Windows.Forms.TextBox
    Friend WithEvents lblSezioneDoganale As System.Windows.Forms.Label
    Friend WithEvents txtSezioneDoganale As System.Windows.Forms.TextBox
    Friend WithEvents lblProgressivoSede As System.Windows.Forms.Label
    Friend WithEvents txtProgressivoSede As System.Windows.Forms.TextBox
    Friend WithEvents cmdImporta As Janus.Windows.EditControls.UIButton
    Friend WithEvents cmdAggiornaModelli As Janus.Windows.EditControls.UIButton
    Friend WithEvents cmdSalva As Janus.Windows.EditControls.UIButton
    Friend WithEvents cmdAvanti As Janus.Windows.EditControls.UIButton
    Friend WithEvents cmdEsci As Janus.Windows.EditControls.UIButton
End Class
