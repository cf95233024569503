<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmPrintPreview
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
        Me.ppcAnteprima = New System.Windows.Forms.PrintPreviewControl
        Me.pnlComandi = New System.Windows.Forms.Panel
        Me.cmdStampa = New Janus.Windows.EditControls.UIButton
        Me.cmdPrecedente = New Janus.Windows.EditControls.UIButton
        Me.lblPagina = New System.Windows.Forms.Label
        Me.cmdSuccessiva = New Janus.Windows.EditControls.UIButton
        Me.cmdChiudi = New Janus.Windows.EditControls.UIButton
        Me.pnlComandi.SuspendLayout()
        Me.SuspendLayout()
        '
        'ppcAnteprima
        '
        Me.ppcAnteprima.AutoZoom = True
        Me.ppcAnteprima.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ppcAnteprima.Location = New System.Drawing.Point(0, 40)
        Me.ppcAnteprima.Name = "ppcAnteprima"
        Me.ppcAnteprima.Size = New System.Drawing.Size(784, 522)
        Me.ppcAnteprima.TabIndex = 1
        '
        'pnlComandi
        '
        Me.pnlComandi.BackColor = System.Drawing.Color.White
        Me.pnlComandi.Controls.Add(Me.cmdStampa)
        Me.pnlComandi.Controls.Add(Me.cmdPrecedente)
        Me.pnlComandi.Controls.Add(Me.lblPagina)
        Me.pnlComandi.Controls.Add(Me.cmdSuccessiva)
        Me.pnlComandi.Controls.Add(Me.cmdChiudi)
        Me.pnlComandi.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlComandi.Location = New System.Drawing.Point(0, 0)
        Me.pnlComandi.Name = "pnlComandi"
        Me.pnlComandi.Size = New System.Drawing.Size(784, 40)
        Me.pnlComandi.TabIndex = 0
        '
        'cmdStampa
        '
        Me.cmdStampa.Location = New System.Drawing.Point(6, 6)
        Me.cmdStampa.Name = "cmdStampa"
        Me.cmdStampa.Size = New System.Drawing.Size(100, 28)
        Me.cmdStampa.TabIndex = 0
        Me.cmdStampa.Text = "&Stampa"
        Me.cmdStampa.ToolTipText = "Stampa sulla stampante predefinita"
        Me.cmdStampa.VisualStyle = Janus.Windows.UI.VisualStyle.Office2007
        '
        'cmdPrecedente
        '
        Me.cmdPrecedente.Location = New System.Drawing.Point(124, 6)
        Me.cmdPrecedente.Name = "cmdPrecedente"
        Me.cmdPrecedente.Size = New System.Drawing.Size(36, 28)
        Me.cmdPrecedente.TabIndex = 1
        Me.cmdPrecedente.Text = "<"
        Me.cmdPrecedente.ToolTipText = "Pagina precedente"
        Me.cmdPrecedente.VisualStyle = Janus.Windows.UI.VisualStyle.Office2007
        '
        'lblPagina
        '
        Me.lblPagina.Location = New System.Drawing.Point(164, 13)
        Me.lblPagina.Name = "lblPagina"
        Me.lblPagina.Size = New System.Drawing.Size(110, 15)
        Me.lblPagina.TabIndex = 2
        Me.lblPagina.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'cmdSuccessiva
        '
        Me.cmdSuccessiva.Location = New System.Drawing.Point(278, 6)
        Me.cmdSuccessiva.Name = "cmdSuccessiva"
        Me.cmdSuccessiva.Size = New System.Drawing.Size(36, 28)
        Me.cmdSuccessiva.TabIndex = 3
        Me.cmdSuccessiva.Text = ">"
        Me.cmdSuccessiva.ToolTipText = "Pagina successiva"
        Me.cmdSuccessiva.VisualStyle = Janus.Windows.UI.VisualStyle.Office2007
        '
        'cmdChiudi
        '
        Me.cmdChiudi.Location = New System.Drawing.Point(332, 6)
        Me.cmdChiudi.Name = "cmdChiudi"
        Me.cmdChiudi.Size = New System.Drawing.Size(100, 28)
        Me.cmdChiudi.TabIndex = 4
        Me.cmdChiudi.Text = "&Chiudi"
        Me.cmdChiudi.VisualStyle = Janus.Windows.UI.VisualStyle.Office2007
        '
        'frmPrintPreview
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.cmdChiudi
        Me.ClientSize = New System.Drawing.Size(784, 562)
        Me.Controls.Add(Me.ppcAnteprima)
        Me.Controls.Add(Me.pnlComandi)
        Me.Name = "frmPrintPreview"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Anteprima di stampa"
        Me.pnlComandi.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents ppcAnteprima As System.Windows.Forms.PrintPreviewControl
    Friend WithEvents pnlComandi As System.Windows.Forms.Panel
    Friend WithEvents cmdStampa As Janus.Windows.EditControls.UIButton
    Friend WithEvents cmdPrecedente As Janus.Windows.EditControls.UIButton
    Friend WithEvents lblPagina As System.Windows.Forms.Label
    Friend WithEvents cmdSuccessiva As Janus.Windows.EditControls.UIButton
    Friend WithEvents cmdChiudi As Janus.Windows.EditControls.UIButton
End Class
