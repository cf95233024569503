<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmInvioTelematico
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
        Me.lblModelli = New System.Windows.Forms.Label()
        Me.lvModelli = New System.Windows.Forms.ListView()
        Me.colTipo = New System.Windows.Forms.ColumnHeader()
        Me.colAnno = New System.Windows.Forms.ColumnHeader()
        Me.colPeriodicita = New System.Windows.Forms.ColumnHeader()
        Me.colPeriodo = New System.Windows.Forms.ColumnHeader()
        Me.colNRiferimento = New System.Windows.Forms.ColumnHeader()
        Me.colDataFile = New System.Windows.Forms.ColumnHeader()
        Me.colNFile = New System.Windows.Forms.ColumnHeader()
        Me.lblCartella = New System.Windows.Forms.Label()
        Me.txtCartella = New System.Windows.Forms.TextBox()
        Me.cmdSfoglia = New System.Windows.Forms.Button()
        Me.cmdCrea = New System.Windows.Forms.Button()
        Me.cmdEsci = New System.Windows.Forms.Button()
        Me.FolderBrowserDialog = New System.Windows.Forms.FolderBrowserDialog()
        Me.SuspendLayout
        '
        'lblModelli
        '
        Me.lblModelli.AutoSize = true
        Me.lblModelli.Location = New System.Drawing.Point(12, 9)
        Me.lblModelli.Name = "lblModelli"
        Me.lblModelli.Size = New System.Drawing.Size(400, 13)
        Me.lblModelli.TabIndex = 0
        Me.lblModelli.Text = "Modelli da inserire nel file (in grigio quelli già inviati):"
        '
        'lvModelli
        '
        Me.lvModelli.CheckBoxes = true
        Me.lvModelli.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.colTipo, Me.colAnno, Me.colPeriodicita, Me.colPeriodo, Me.colNRiferimento, Me.colDataFile, Me.colNFile})
        Me.lvModelli.FullRowSelect = true
        Me.lvModelli.HideSelection = false
        Me.lvModelli.Location = New System.Drawing.Point(12, 28)
        Me.lvModelli.Name = "lvModelli"
        Me.lvModelli.Size = New System.Drawing.Size(560, 220)
        Me.lvModelli.TabIndex = 1
        Me.lvModelli.UseCompatibleStateImageBehavior = false
        Me.lvModelli.View = System.Windows.Forms.View.Details
        '
        'colTipo
        '
        Me.colTipo.Text = "Modello"
        Me.colTipo.Width = 120
        '
        'colAnno
        '
        Me.colAnno.Text = "Anno"
        Me.colAnno.Width = 50
        '
        'colPeriodicita
        '
        Me.colPeriodicita.Text = "Periodicità"
        Me.colPeriodicita.Width = 70
        '
        'colPeriodo
        '
        Me.colPeriodo.Text = "Periodo"
        Me.colPeriodo.Width = 60
        '
        'colNRiferimento
        '
        Me.colNRiferimento.Text = "N. riferimento"
        Me.colNRiferimento.Width = 95
        '
        'colDataFile
        '
        Me.colDataFile.Text = "Inviato il"
        Me.colDataFile.Width = 80
        '
        'colNFile
        '
        Me.colNFile.Text = "N. file"
        Me.colNFile.Width = 60
        '
        'lblCartella
        '
        Me.lblCartella.AutoSize = true
        Me.lblCartella.Location = New System.Drawing.Point(12, 260)
        Me.lblCartella.Name = "lblCartella"
        Me.lblCartella.Size = New System.Drawing.Size(130, 13)
        Me.lblCartella.TabIndex = 2
        Me.lblCartella.Text = "Cartella di destinazione:"
        '
        'txtCartella
        '
        Me.txtCartella.Location = New System.Drawing.Point(12, 276)
        Me.txtCartella.Name = "txtCartella"
        Me.txtCartella.Size = New System.Drawing.Size(520, 20)
        Me.txtCartella.TabIndex = 3
        '
        'cmdSfoglia
        '
        Me.cmdSfoglia.Location = New System.Drawing.Point(538, 274)
        Me.cmdSfoglia.Name = "cmdSfoglia"
        Me.cmdSfoglia.Size = New System.Drawing.Size(34, 23)
        Me.cmdSfoglia.TabIndex = 4
        Me.cmdSfoglia.Text = "..."
        '
        'cmdCrea
        '
        Me.cmdCrea.Location = New System.Drawing.Point(12, 310)
        Me.cmdCrea.Name = "cmdCrea"
        Me.cmdCrea.Size = New System.Drawing.Size(113, 24)
        Me.cmdCrea.TabIndex = 5
        Me.cmdCrea.Text = "&Crea file"
        '
        'cmdEsci
        '
        Me.cmdEsci.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdEsci.Location = New System.Drawing.Point(136, 310)
        Me.cmdEsci.Name = "cmdEsci"
        Me.cmdEsci.Size = New System.Drawing.Size(113, 24)
        Me.cmdEsci.TabIndex = 6
        Me.cmdEsci.Text = "&Esci"
        '
        'FolderBrowserDialog
        '
        Me.FolderBrowserDialog.Description = "Cartella in cui creare il file telematico"
        '
        'frmInvioTelematico
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6!, 13!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.CancelButton = Me.cmdEsci
        Me.ClientSize = New System.Drawing.Size(584, 346)
        Me.Controls.Add(Me.cmdEsci)
        Me.Controls.Add(Me.cmdCrea)
        Me.Controls.Add(Me.cmdSfoglia)
        Me.Controls.Add(Me.txtCartella)
        Me.Controls.Add(Me.lblCartella)
        Me.Controls.Add(Me.lvModelli)
        Me.Controls.Add(Me.lblModelli)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = false
        Me.MinimizeBox = false
        Me.Name = "frmInvioTelematico"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Invio telematico"
        Me.ResumeLayout(false)
        Me.PerformLayout

    End Sub
    Friend WithEvents lblModelli As System.Windows.Forms.Label
    Friend WithEvents lvModelli As System.Windows.Forms.ListView
    Friend WithEvents colTipo As System.Windows.Forms.ColumnHeader
    Friend WithEvents colAnno As System.Windows.Forms.ColumnHeader
    Friend WithEvents colPeriodicita As System.Windows.Forms.ColumnHeader
    Friend WithEvents colPeriodo As System.Windows.Forms.ColumnHeader
    Friend WithEvents colNRiferimento As System.Windows.Forms.ColumnHeader
    Friend WithEvents colDataFile As System.Windows.Forms.ColumnHeader
    Friend WithEvents colNFile As System.Windows.Forms.ColumnHeader
    Friend WithEvents lblCartella As System.Windows.Forms.Label
    Friend WithEvents txtCartella As System.Windows.Forms.TextBox
    Friend WithEvents cmdSfoglia As System.Windows.Forms.Button
    Friend WithEvents cmdCrea As System.Windows.Forms.Button
    Friend WithEvents cmdEsci As System.Windows.Forms.Button
    Friend WithEvents FolderBrowserDialog As System.Windows.Forms.FolderBrowserDialog
End Class
