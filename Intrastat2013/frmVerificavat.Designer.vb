<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmVerificaVAT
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
        Dim rptcListaCodiciIVAErrati_DesignTimeLayout As Janus.Windows.GridEX.GridEXLayout = New Janus.Windows.GridEX.GridEXLayout()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmVerificaVAT))
        Dim UiStatusBarPanel1 As Janus.Windows.UI.StatusBar.UIStatusBarPanel = New Janus.Windows.UI.StatusBar.UIStatusBarPanel()
        Me.grpModello = New Janus.Windows.EditControls.UIGroupBox()
        Me.rptcListaCodiciIVAErrati = New Janus.Windows.GridEX.GridEX()
        Me.cmdStampa = New Janus.Windows.EditControls.UIButton()
        Me.cmdEsci = New Janus.Windows.EditControls.UIButton()
        Me.UiStatusBar1 = New Janus.Windows.UI.StatusBar.UIStatusBar()
        Me.printDocumentCIERR = New Janus.Windows.GridEX.GridEXPrintDocument()
        Me.cmdRicontrolla = New Janus.Windows.EditControls.UIButton()
        CType(Me.grpModello, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grpModello.SuspendLayout()
        CType(Me.rptcListaCodiciIVAErrati, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'grpModello
        '
        Me.grpModello.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                        Or System.Windows.Forms.AnchorStyles.Left) _
                        Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.grpModello.Controls.Add(Me.rptcListaCodiciIVAErrati)
        Me.grpModello.Location = New System.Drawing.Point(12, 12)
        Me.grpModello.Name = "grpModello"
        Me.grpModello.Size = New System.Drawing.Size(751, 430)
        Me.grpModello.TabIndex = 2
        Me.grpModello.Text = "Modello "
        Me.grpModello.VisualStyle = Janus.Windows.UI.Dock.PanelVisualStyle.Office2010
        '
        'rptcListaCodiciIVAErrati
        '
        Me.rptcListaCodiciIVAErrati.AccessibleRole = System.Windows.Forms.AccessibleRole.Document
        Me.rptcListaCodiciIVAErrati.AllowColumnDrag = False
        Me.rptcListaCodiciIVAErrati.AllowEdit = Janus.Windows.GridEX.InheritableBoolean.[False]
        Me.rptcListaCodiciIVAErrati.AlternatingColors = True
        Me.rptcListaCodiciIVAErrati.BoundMode = Janus.Windows.GridEX.BoundMode.Bound
        Me.rptcListaCodiciIVAErrati.BuiltInTextsData = "<LocalizableData ID=""LocalizableStrings"" Collection=""true""><EmptyGridInfo>Nessu" & _
            "n codice IVA errato</EmptyGridInfo></LocalizableData>"
        Me.rptcListaCodiciIVAErrati.ColumnAutoResize = True
        rptcListaCodiciIVAErrati_DesignTimeLayout.LayoutString = resources.GetString("rptcListaCodiciIVAErrati_DesignTimeLayout.LayoutString")
        Me.rptcListaCodiciIVAErrati.DesignTimeLayout = rptcListaCodiciIVAErrati_DesignTimeLayout
        Me.rptcListaCodiciIVAErrati.Dock = System.Windows.Forms.DockStyle.Fill
        Me.rptcListaCodiciIVAErrati.DynamicFiltering = True
        Me.rptcListaCodiciIVAErrati.EnterKeyBehavior = Janus.Windows.GridEX.EnterKeyBehavior.NextCell
        Me.rptcListaCodiciIVAErrati.FilterRowButtonStyle = Janus.Windows.GridEX.FilterRowButtonStyle.FormulaBuilderButton
        Me.rptcListaCodiciIVAErrati.FilterRowUpdateMode = Janus.Windows.GridEX.FilterRowUpdateMode.WhileTyping
        Me.rptcListaCodiciIVAErrati.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.rptcListaCodiciIVAErrati.GroupByBoxVisible = False
        Me.rptcListaCodiciIVAErrati.Location = New System.Drawing.Point(3, 16)
        Me.rptcListaCodiciIVAErrati.Name = "rptcListaCodiciIVAErrati"
        Me.rptcListaCodiciIVAErrati.RecordNavigator = True
        Me.rptcListaCodiciIVAErrati.SettingsKey = "rptcListaModelli"
        Me.rptcListaCodiciIVAErrati.Size = New System.Drawing.Size(745, 411)
        Me.rptcListaCodiciIVAErrati.TabIndex = 1
        Me.rptcListaCodiciIVAErrati.UseCompatibleTextRendering = True
        Me.rptcListaCodiciIVAErrati.VisualStyle = Janus.Windows.GridEX.VisualStyle.Office2010
        '
        'cmdStampa
        '
        Me.cmdStampa.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdStampa.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdStampa.Image = CType(resources.GetObject("cmdStampa.Image"), System.Drawing.Image)
        Me.cmdStampa.Location = New System.Drawing.Point(639, 448)
        Me.cmdStampa.Name = "cmdStampa"
        Me.cmdStampa.Size = New System.Drawing.Size(124, 28)
        Me.cmdStampa.TabIndex = 6
        Me.cmdStampa.Text = "Stampa elenco"
        Me.cmdStampa.VisualStyle = Janus.Windows.UI.VisualStyle.Office2010
        '
        'cmdEsci
        '
        Me.cmdEsci.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cmdEsci.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdEsci.Image = CType(resources.GetObject("cmdEsci.Image"), System.Drawing.Image)
        Me.cmdEsci.Location = New System.Drawing.Point(15, 448)
        Me.cmdEsci.Name = "cmdEsci"
        Me.cmdEsci.Size = New System.Drawing.Size(124, 28)
        Me.cmdEsci.TabIndex = 7
        Me.cmdEsci.Text = "Torna al modello"
        Me.cmdEsci.VisualStyle = Janus.Windows.UI.VisualStyle.Office2010
        '
        'UiStatusBar1
        '
        Me.UiStatusBar1.Location = New System.Drawing.Point(0, 479)
        Me.UiStatusBar1.Name = "UiStatusBar1"
        UiStatusBarPanel1.AutoSize = System.Windows.Forms.StatusBarPanelAutoSize.Spring
        UiStatusBarPanel1.BorderColor = System.Drawing.Color.Empty
        UiStatusBarPanel1.Key = ""
        UiStatusBarPanel1.PanelType = Janus.Windows.UI.StatusBar.StatusBarPanelType.ProgressBar
        UiStatusBarPanel1.ProgressBarValue = 0
        UiStatusBarPanel1.Visible = False
        Me.UiStatusBar1.Panels.AddRange(New Janus.Windows.UI.StatusBar.UIStatusBarPanel() {UiStatusBarPanel1})
        Me.UiStatusBar1.Size = New System.Drawing.Size(775, 23)
        Me.UiStatusBar1.TabIndex = 36
        Me.UiStatusBar1.VisualStyle = Janus.Windows.UI.VisualStyle.Office2010
        '
        'printDocumentCIERR
        '
        Me.printDocumentCIERR.CardColumnsPerPage = 7
        Me.printDocumentCIERR.ExpandFarColumn = False
        Me.printDocumentCIERR.FitColumns = Janus.Windows.GridEX.FitColumnsMode.SizingColumns
        Me.printDocumentCIERR.GridEX = Me.rptcListaCodiciIVAErrati
        Me.printDocumentCIERR.PrintCellBackground = False
        '
        'cmdRicontrolla
        '
        Me.cmdRicontrolla.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdRicontrolla.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdRicontrolla.Image = CType(resources.GetObject("cmdRicontrolla.Image"), System.Drawing.Image)
        Me.cmdRicontrolla.Location = New System.Drawing.Point(509, 448)
        Me.cmdRicontrolla.Name = "cmdRicontrolla"
        Me.cmdRicontrolla.Size = New System.Drawing.Size(124, 28)
        Me.cmdRicontrolla.TabIndex = 7
        Me.cmdRicontrolla.Text = "Ricontrolla"
        Me.cmdRicontrolla.VisualStyle = Janus.Windows.UI.VisualStyle.Office2010
        '
        'frmVerificaVAT
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(775, 502)
        Me.Controls.Add(Me.UiStatusBar1)
        Me.Controls.Add(Me.cmdRicontrolla)
        Me.Controls.Add(Me.cmdEsci)
        Me.Controls.Add(Me.cmdStampa)
        Me.Controls.Add(Me.grpModello)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmVerificaVAT"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Risultato verifica codici iva (2013)"
        CType(Me.grpModello, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpModello.ResumeLayout(False)
        CType(Me.rptcListaCodiciIVAErrati, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents grpModello As Janus.Windows.EditControls.UIGroupBox
    Friend WithEvents rptcListaCodiciIVAErrati As Janus.Windows.GridEX.GridEX
    Friend WithEvents cmdStampa As Janus.Windows.EditControls.UIButton
    Friend WithEvents cmdEsci As Janus.Windows.EditControls.UIButton
    Friend WithEvents UiStatusBar1 As Janus.Windows.UI.StatusBar.UIStatusBar
    Protected WithEvents printDocumentCIERR As Janus.Windows.GridEX.GridEXPrintDocument
    Friend WithEvents cmdRicontrolla As Janus.Windows.EditControls.UIButton
End Class
