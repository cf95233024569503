<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmImportaFile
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmImportaFile))
        Me.UiGroupBox1 = New Janus.Windows.EditControls.UIGroupBox()
        Me.LinkLabel1 = New System.Windows.Forms.LinkLabel()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.cmdImportaCEE = New Janus.Windows.EditControls.UIButton()
        Me.cmdAnnulla = New Janus.Windows.EditControls.UIButton()
        Me.OpenFileDialog = New System.Windows.Forms.OpenFileDialog()
        CType(Me.UiGroupBox1,System.ComponentModel.ISupportInitialize).BeginInit
        Me.UiGroupBox1.SuspendLayout
        Me.SuspendLayout
        '
        'UiGroupBox1
        '
        Me.UiGroupBox1.Controls.Add(Me.LinkLabel1)
        Me.UiGroupBox1.Controls.Add(Me.Label2)
        Me.UiGroupBox1.Controls.Add(Me.Label1)
        Me.UiGroupBox1.Location = New System.Drawing.Point(12, 12)
        Me.UiGroupBox1.Name = "UiGroupBox1"
        Me.UiGroupBox1.Size = New System.Drawing.Size(328, 117)
        Me.UiGroupBox1.TabIndex = 0
        Me.UiGroupBox1.Text = "Tipo file di origine supportati"
        Me.UiGroupBox1.VisualStyle = Janus.Windows.UI.Dock.PanelVisualStyle.Office2003
        '
        'LinkLabel1
        '
        Me.LinkLabel1.AutoSize = true
        Me.LinkLabel1.Location = New System.Drawing.Point(6, 86)
        Me.LinkLabel1.Name = "LinkLabel1"
        Me.LinkLabel1.Size = New System.Drawing.Size(206, 13)
        Me.LinkLabel1.TabIndex = 3
        Me.LinkLabel1.TabStop = true
        Me.LinkLabel1.Text = "Vuoi importare un file di Excel? Clicca qui. "
        '
        'Label2
        '
        Me.Label2.AutoSize = true
        Me.Label2.Location = New System.Drawing.Point(6, 47)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(238, 13)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = " - Flusso intestato Intrastat (file: XXXXMMGG.I00)"
        '
        'Label1
        '
        Me.Label1.AutoSize = true
        Me.Label1.Location = New System.Drawing.Point(6, 25)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(158, 13)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = " - Interscambio (file: scambi.cee)"
        '
        'cmdImportaCEE
        '
        Me.cmdImportaCEE.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.cmdImportaCEE.Image = CType(resources.GetObject("cmdImportaCEE.Image"),System.Drawing.Image)
        Me.cmdImportaCEE.Location = New System.Drawing.Point(12, 135)
        Me.cmdImportaCEE.Name = "cmdImportaCEE"
        Me.cmdImportaCEE.Size = New System.Drawing.Size(113, 24)
        Me.cmdImportaCEE.TabIndex = 8
        Me.cmdImportaCEE.Text = "Importa File"
        Me.cmdImportaCEE.ToolTipText = "Importa File"
        Me.cmdImportaCEE.VisualStyle = Janus.Windows.UI.VisualStyle.Office2007
        '
        'cmdAnnulla
        '
        Me.cmdAnnulla.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdAnnulla.Image = CType(resources.GetObject("cmdAnnulla.Image"),System.Drawing.Image)
        Me.cmdAnnulla.Location = New System.Drawing.Point(136, 135)
        Me.cmdAnnulla.Name = "cmdAnnulla"
        Me.cmdAnnulla.Size = New System.Drawing.Size(113, 24)
        Me.cmdAnnulla.TabIndex = 9
        Me.cmdAnnulla.Text = "&Esci"
        Me.cmdAnnulla.ToolTipText = "Esci"
        Me.cmdAnnulla.VisualStyle = Janus.Windows.UI.VisualStyle.Office2007
        '
        'frmImportaFile
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6!, 13!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(353, 171)
        Me.Controls.Add(Me.cmdAnnulla)
        Me.Controls.Add(Me.cmdImportaCEE)
        Me.Controls.Add(Me.UiGroupBox1)
        Me.Icon = CType(resources.GetObject("$this.Icon"),System.Drawing.Icon)
        Me.MaximizeBox = false
        Me.MinimizeBox = false
        Me.Name = "frmImportaFile"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Importa File"
        CType(Me.UiGroupBox1,System.ComponentModel.ISupportInitialize).EndInit
        Me.UiGroupBox1.ResumeLayout(false)
        Me.UiGroupBox1.PerformLayout
        Me.ResumeLayout(false)

End Sub
    Friend WithEvents UiGroupBox1 As Janus.Windows.EditControls.UIGroupBox
    Friend WithEvents cmdImportaCEE As Janus.Windows.EditControls.UIButton
    Friend WithEvents cmdAnnulla As Janus.Windows.EditControls.UIButton
    Friend WithEvents OpenFileDialog As System.Windows.Forms.OpenFileDialog
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents LinkLabel1 As System.Windows.Forms.LinkLabel
End Class
