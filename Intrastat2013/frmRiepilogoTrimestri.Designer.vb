<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmRiepilogoTrimestri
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
        Me.grpRiepilogo = New Janus.Windows.EditControls.UIGroupBox
        Me.rptcRiepilogo = New Janus.Windows.GridEX.GridEX
        Me.lblNota = New System.Windows.Forms.Label
        Me.cmdChiudi = New Janus.Windows.EditControls.UIButton
        CType(Me.grpRiepilogo, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grpRiepilogo.SuspendLayout()
        CType(Me.rptcRiepilogo, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'grpRiepilogo
        '
        Me.grpRiepilogo.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grpRiepilogo.BackColor = System.Drawing.Color.White
        Me.grpRiepilogo.Controls.Add(Me.rptcRiepilogo)
        Me.grpRiepilogo.Location = New System.Drawing.Point(2, 2)
        Me.grpRiepilogo.Name = "grpRiepilogo"
        Me.grpRiepilogo.Size = New System.Drawing.Size(856, 330)
        Me.grpRiepilogo.TabIndex = 0
        Me.grpRiepilogo.Text = "Righe e ammontari dei modelli salvati, per trimestre"
        Me.grpRiepilogo.VisualStyle = Janus.Windows.UI.Dock.PanelVisualStyle.Office2007
        '
        'rptcRiepilogo
        '
        Me.rptcRiepilogo.AllowColumnDrag = False
        Me.rptcRiepilogo.AllowEdit = Janus.Windows.GridEX.InheritableBoolean.False
        Me.rptcRiepilogo.AlternatingColors = True
        Me.rptcRiepilogo.BoundMode = Janus.Windows.GridEX.BoundMode.UnBound
        Me.rptcRiepilogo.ColumnAutoResize = True
        Me.rptcRiepilogo.Dock = System.Windows.Forms.DockStyle.Fill
        Me.rptcRiepilogo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.rptcRiepilogo.GroupByBoxVisible = False
        Me.rptcRiepilogo.Location = New System.Drawing.Point(3, 16)
        Me.rptcRiepilogo.Name = "rptcRiepilogo"
        Me.rptcRiepilogo.Size = New System.Drawing.Size(850, 311)
        Me.rptcRiepilogo.TabIndex = 0
        Me.rptcRiepilogo.VisualStyle = Janus.Windows.GridEX.VisualStyle.Office2007
        '
        'lblNota
        '
        Me.lblNota.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblNota.Location = New System.Drawing.Point(8, 338)
        Me.lblNota.Name = "lblNota"
        Me.lblNota.Size = New System.Drawing.Size(720, 32)
        Me.lblNota.TabIndex = 1
        Me.lblNota.Text = "Periodicità trimestrale se in nessuno dei quattro trimestri precedenti l'ammontare totale delle cessioni (INTRA-1) o degli acquisti (INTRA-2) supera 50.000 euro, per i beni (sez. 1) e per i servizi (sez. 3) separatamente; altrimenti mensile."
        '
        'cmdChiudi
        '
        Me.cmdChiudi.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdChiudi.Location = New System.Drawing.Point(752, 340)
        Me.cmdChiudi.Name = "cmdChiudi"
        Me.cmdChiudi.Size = New System.Drawing.Size(106, 28)
        Me.cmdChiudi.TabIndex = 2
        Me.cmdChiudi.Text = "&Chiudi"
        Me.cmdChiudi.VisualStyle = Janus.Windows.UI.VisualStyle.Office2007
        '
        'frmRiepilogoTrimestri
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.CancelButton = Me.cmdChiudi
        Me.ClientSize = New System.Drawing.Size(860, 376)
        Me.Controls.Add(Me.grpRiepilogo)
        Me.Controls.Add(Me.lblNota)
        Me.Controls.Add(Me.cmdChiudi)
        Me.Name = "frmRiepilogoTrimestri"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Verifica periodicità - Riepilogo trimestri"
        CType(Me.grpRiepilogo, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpRiepilogo.ResumeLayout(False)
        CType(Me.rptcRiepilogo, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents grpRiepilogo As Janus.Windows.EditControls.UIGroupBox
    Friend WithEvents rptcRiepilogo As Janus.Windows.GridEX.GridEX
    Friend WithEvents lblNota As System.Windows.Forms.Label
    Friend WithEvents cmdChiudi As Janus.Windows.EditControls.UIButton
End Class
