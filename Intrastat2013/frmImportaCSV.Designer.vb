<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmImportaCSV
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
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

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
    Dim UiStatusBarPanel1 As Janus.Windows.UI.StatusBar.UIStatusBarPanel = New Janus.Windows.UI.StatusBar.UIStatusBarPanel()
    Dim UiStatusBarPanel2 As Janus.Windows.UI.StatusBar.UIStatusBarPanel = New Janus.Windows.UI.StatusBar.UIStatusBarPanel()
    Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmImportaCSV))
    Me.UiGroupBox1 = New Janus.Windows.EditControls.UIGroupBox()
    Me.Label2 = New System.Windows.Forms.Label()
    Me.Label1 = New System.Windows.Forms.Label()
    Me.optModello8 = New Janus.Windows.EditControls.UIRadioButton()
    Me.optModello4 = New Janus.Windows.EditControls.UIRadioButton()
    Me.optModello7 = New Janus.Windows.EditControls.UIRadioButton()
    Me.optModello3 = New Janus.Windows.EditControls.UIRadioButton()
    Me.optModello6 = New Janus.Windows.EditControls.UIRadioButton()
    Me.optModello2 = New Janus.Windows.EditControls.UIRadioButton()
    Me.UiRadioButton1 = New Janus.Windows.EditControls.UIRadioButton()
    Me.optModello5 = New Janus.Windows.EditControls.UIRadioButton()
    Me.UiRadioButton4 = New Janus.Windows.EditControls.UIRadioButton()
    Me.optModello1 = New Janus.Windows.EditControls.UIRadioButton()
    Me.cmdGeneraFileEsempio = New Janus.Windows.EditControls.UIButton()
    Me.cmdEsci = New Janus.Windows.EditControls.UIButton()
    Me.cmdImporta = New Janus.Windows.EditControls.UIButton()
    Me.OpenFileDialogCSV = New System.Windows.Forms.OpenFileDialog()
    Me.SaveFileDialogCSV = New System.Windows.Forms.SaveFileDialog()
    Me.UiGroupBox2 = New Janus.Windows.EditControls.UIGroupBox()
    Me.Label3 = New System.Windows.Forms.Label()
    Me.chkIntestazioneSuPrimaRigaCSV = New Janus.Windows.EditControls.UICheckBox()
    Me.UiStatusBar1 = New Janus.Windows.UI.StatusBar.UIStatusBar()
    CType(Me.UiGroupBox1, System.ComponentModel.ISupportInitialize).BeginInit()
    Me.UiGroupBox1.SuspendLayout()
    CType(Me.UiGroupBox2, System.ComponentModel.ISupportInitialize).BeginInit()
    Me.UiGroupBox2.SuspendLayout()
    Me.SuspendLayout()
    '
    'UiGroupBox1
    '
    Me.UiGroupBox1.Controls.Add(Me.Label2)
    Me.UiGroupBox1.Controls.Add(Me.Label1)
    Me.UiGroupBox1.Controls.Add(Me.optModello8)
    Me.UiGroupBox1.Controls.Add(Me.optModello4)
    Me.UiGroupBox1.Controls.Add(Me.optModello7)
    Me.UiGroupBox1.Controls.Add(Me.optModello3)
    Me.UiGroupBox1.Controls.Add(Me.optModello6)
    Me.UiGroupBox1.Controls.Add(Me.optModello2)
    Me.UiGroupBox1.Controls.Add(Me.UiRadioButton1)
    Me.UiGroupBox1.Controls.Add(Me.optModello5)
    Me.UiGroupBox1.Controls.Add(Me.UiRadioButton4)
    Me.UiGroupBox1.Controls.Add(Me.optModello1)
    Me.UiGroupBox1.Location = New System.Drawing.Point(12, 12)
    Me.UiGroupBox1.Name = "UiGroupBox1"
    Me.UiGroupBox1.Size = New System.Drawing.Size(511, 156)
    Me.UiGroupBox1.TabIndex = 0
    Me.UiGroupBox1.Text = "Elenco modello da importare"
    Me.UiGroupBox1.VisualStyle = Janus.Windows.UI.Dock.PanelVisualStyle.Office2007
    '
    'Label2
    '
    Me.Label2.AutoSize = True
    Me.Label2.Location = New System.Drawing.Point(246, 26)
    Me.Label2.Name = "Label2"
    Me.Label2.Size = New System.Drawing.Size(44, 13)
    Me.Label2.TabIndex = 1
    Me.Label2.Text = "Acquisti"
    '
    'Label1
    '
    Me.Label1.AutoSize = True
    Me.Label1.Location = New System.Drawing.Point(15, 26)
    Me.Label1.Name = "Label1"
    Me.Label1.Size = New System.Drawing.Size(46, 13)
    Me.Label1.TabIndex = 1
    Me.Label1.Text = "Cessioni"
    '
    'optModello8
    '
    Me.optModello8.Location = New System.Drawing.Point(249, 126)
    Me.optModello8.Name = "optModello8"
    Me.optModello8.Size = New System.Drawing.Size(254, 22)
    Me.optModello8.TabIndex = 0
    Me.optModello8.Text = "Modello Intra 2 Quinquies  (N. Campi = 15)"
    Me.optModello8.VisualStyle = Janus.Windows.UI.VisualStyle.Office2007
    '
    'optModello4
    '
    Me.optModello4.Location = New System.Drawing.Point(18, 126)
    Me.optModello4.Name = "optModello4"
    Me.optModello4.Size = New System.Drawing.Size(225, 22)
    Me.optModello4.TabIndex = 0
    Me.optModello4.Text = "Modello Intra 1 Quinquies  (N. Campi = 14)"
    Me.optModello4.VisualStyle = Janus.Windows.UI.VisualStyle.Office2007
    '
    'optModello7
    '
    Me.optModello7.Location = New System.Drawing.Point(249, 98)
    Me.optModello7.Name = "optModello7"
    Me.optModello7.Size = New System.Drawing.Size(254, 22)
    Me.optModello7.TabIndex = 0
    Me.optModello7.Text = "Modello Intra 2 Quater  (N. Campi = 11)"
    Me.optModello7.VisualStyle = Janus.Windows.UI.VisualStyle.Office2007
    '
    'optModello3
    '
    Me.optModello3.Location = New System.Drawing.Point(18, 98)
    Me.optModello3.Name = "optModello3"
    Me.optModello3.Size = New System.Drawing.Size(225, 22)
    Me.optModello3.TabIndex = 0
    Me.optModello3.Text = "Modello Intra 1 Quater  (N. Campi = 10)"
    Me.optModello3.VisualStyle = Janus.Windows.UI.VisualStyle.Office2007
    '
    'optModello6
    '
    Me.optModello6.Location = New System.Drawing.Point(249, 70)
    Me.optModello6.Name = "optModello6"
    Me.optModello6.Size = New System.Drawing.Size(254, 22)
    Me.optModello6.TabIndex = 0
    Me.optModello6.Text = "Modello Intra 2 Ter  (N. Campi = 12)"
    Me.optModello6.VisualStyle = Janus.Windows.UI.VisualStyle.Office2007
    '
    'optModello2
    '
    Me.optModello2.Location = New System.Drawing.Point(18, 70)
    Me.optModello2.Name = "optModello2"
    Me.optModello2.Size = New System.Drawing.Size(225, 22)
    Me.optModello2.TabIndex = 0
    Me.optModello2.Text = "Modello Intra 1 Ter  (N. Campi = 11)"
    Me.optModello2.VisualStyle = Janus.Windows.UI.VisualStyle.Office2007
    '
    'UiRadioButton1
    '
    Me.UiRadioButton1.Location = New System.Drawing.Point(18, 70)
    Me.UiRadioButton1.Name = "UiRadioButton1"
    Me.UiRadioButton1.Size = New System.Drawing.Size(122, 22)
    Me.UiRadioButton1.TabIndex = 0
    Me.UiRadioButton1.Text = "Modello Intra 1 Ter"
    Me.UiRadioButton1.VisualStyle = Janus.Windows.UI.VisualStyle.Office2007
    '
    'optModello5
    '
    Me.optModello5.Location = New System.Drawing.Point(249, 42)
    Me.optModello5.Name = "optModello5"
    Me.optModello5.Size = New System.Drawing.Size(254, 22)
    Me.optModello5.TabIndex = 0
    Me.optModello5.Text = "Modello Intra 2 Bis  (N. Campi = 15)"
    Me.optModello5.VisualStyle = Janus.Windows.UI.VisualStyle.Office2007
    '
    'UiRadioButton4
    '
    Me.UiRadioButton4.Location = New System.Drawing.Point(249, 42)
    Me.UiRadioButton4.Name = "UiRadioButton4"
    Me.UiRadioButton4.Size = New System.Drawing.Size(122, 22)
    Me.UiRadioButton4.TabIndex = 0
    Me.UiRadioButton4.Text = "Modello Intra 1 Bis"
    Me.UiRadioButton4.VisualStyle = Janus.Windows.UI.VisualStyle.Office2007
    '
    'optModello1
    '
    Me.optModello1.Checked = True
    Me.optModello1.Location = New System.Drawing.Point(18, 42)
    Me.optModello1.Name = "optModello1"
    Me.optModello1.Size = New System.Drawing.Size(225, 22)
    Me.optModello1.TabIndex = 0
    Me.optModello1.TabStop = True
    Me.optModello1.Text = "Modello Intra 1 Bis (N. Campi = 13)"
    Me.optModello1.VisualStyle = Janus.Windows.UI.VisualStyle.Office2007
    '
    'cmdGeneraFileEsempio
    '
    Me.cmdGeneraFileEsempio.Location = New System.Drawing.Point(12, 234)
    Me.cmdGeneraFileEsempio.Name = "cmdGeneraFileEsempio"
    Me.cmdGeneraFileEsempio.Size = New System.Drawing.Size(129, 23)
    Me.cmdGeneraFileEsempio.TabIndex = 32
    Me.cmdGeneraFileEsempio.Text = "&Genera file di esempio"
    Me.cmdGeneraFileEsempio.VisualStyle = Janus.Windows.UI.VisualStyle.Office2007
    '
    'cmdEsci
    '
    Me.cmdEsci.Location = New System.Drawing.Point(147, 234)
    Me.cmdEsci.Name = "cmdEsci"
    Me.cmdEsci.Size = New System.Drawing.Size(75, 23)
    Me.cmdEsci.TabIndex = 31
    Me.cmdEsci.Text = "&Esci"
    Me.cmdEsci.VisualStyle = Janus.Windows.UI.VisualStyle.Office2007
    '
    'cmdImporta
    '
    Me.cmdImporta.Location = New System.Drawing.Point(448, 234)
    Me.cmdImporta.Name = "cmdImporta"
    Me.cmdImporta.Size = New System.Drawing.Size(75, 23)
    Me.cmdImporta.TabIndex = 30
    Me.cmdImporta.Text = "&Importa"
    Me.cmdImporta.VisualStyle = Janus.Windows.UI.VisualStyle.Office2007
    '
    'OpenFileDialogCSV
    '
    Me.OpenFileDialogCSV.Filter = "Testo delimitato (*.csv)|*.csv"
    '
    'SaveFileDialogCSV
    '
    Me.SaveFileDialogCSV.Filter = "Testo delimitato (*.csv)|*.csv"
    '
    'UiGroupBox2
    '
    Me.UiGroupBox2.Controls.Add(Me.Label3)
    Me.UiGroupBox2.Location = New System.Drawing.Point(12, 174)
    Me.UiGroupBox2.Name = "UiGroupBox2"
    Me.UiGroupBox2.Size = New System.Drawing.Size(511, 52)
    Me.UiGroupBox2.TabIndex = 33
    Me.UiGroupBox2.Text = "N.B."
    Me.UiGroupBox2.VisualStyle = Janus.Windows.UI.Dock.PanelVisualStyle.Office2007
    '
    'Label3
    '
    Me.Label3.Location = New System.Drawing.Point(15, 16)
    Me.Label3.Name = "Label3"
    Me.Label3.Size = New System.Drawing.Size(488, 32)
    Me.Label3.TabIndex = 0
    Me.Label3.Text = "I file da importare devono essere con estensione .CSV e i campi devono essere deli" & _
        "mitati dal punto e virgola (;), devono poi rispettare il numero di campi previst" & _
        "o da ogni modello. "
    '
    'chkIntestazioneSuPrimaRigaCSV
    '
    Me.chkIntestazioneSuPrimaRigaCSV.Checked = True
    Me.chkIntestazioneSuPrimaRigaCSV.CheckState = System.Windows.Forms.CheckState.Checked
    Me.chkIntestazioneSuPrimaRigaCSV.Location = New System.Drawing.Point(248, 232)
    Me.chkIntestazioneSuPrimaRigaCSV.Name = "chkIntestazioneSuPrimaRigaCSV"
    Me.chkIntestazioneSuPrimaRigaCSV.Size = New System.Drawing.Size(196, 23)
    Me.chkIntestazioneSuPrimaRigaCSV.TabIndex = 34
    Me.chkIntestazioneSuPrimaRigaCSV.Text = "Escludi prima riga (Titoli dei campi)"
    Me.chkIntestazioneSuPrimaRigaCSV.VisualStyle = Janus.Windows.UI.VisualStyle.Office2007
    '
    'UiStatusBar1
    '
    Me.UiStatusBar1.Location = New System.Drawing.Point(0, 262)
    Me.UiStatusBar1.Name = "UiStatusBar1"
    UiStatusBarPanel1.AutoSize = System.Windows.Forms.StatusBarPanelAutoSize.Spring
    UiStatusBarPanel1.BorderColor = System.Drawing.Color.Empty
    UiStatusBarPanel1.Key = ""
    UiStatusBarPanel1.ProgressBarValue = 0
    UiStatusBarPanel1.Width = 527
    UiStatusBarPanel2.BorderColor = System.Drawing.Color.Empty
    UiStatusBarPanel2.Key = ""
    UiStatusBarPanel2.PanelType = Janus.Windows.UI.StatusBar.StatusBarPanelType.ProgressBar
    UiStatusBarPanel2.ProgressBarValue = 0
    UiStatusBarPanel2.Visible = False
    Me.UiStatusBar1.Panels.AddRange(New Janus.Windows.UI.StatusBar.UIStatusBarPanel() {UiStatusBarPanel1, UiStatusBarPanel2})
    Me.UiStatusBar1.Size = New System.Drawing.Size(533, 23)
    Me.UiStatusBar1.TabIndex = 35
    Me.UiStatusBar1.VisualStyle = Janus.Windows.UI.VisualStyle.Office2007
    '
    'frmImportaCSV
    '
    Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
    Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
    Me.BackColor = System.Drawing.Color.White
    Me.ClientSize = New System.Drawing.Size(533, 285)
    Me.Controls.Add(Me.UiStatusBar1)
    Me.Controls.Add(Me.chkIntestazioneSuPrimaRigaCSV)
    Me.Controls.Add(Me.UiGroupBox2)
    Me.Controls.Add(Me.cmdGeneraFileEsempio)
    Me.Controls.Add(Me.cmdEsci)
    Me.Controls.Add(Me.cmdImporta)
    Me.Controls.Add(Me.UiGroupBox1)
    Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
    Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
    Me.MaximizeBox = False
    Me.MinimizeBox = False
    Me.Name = "frmImportaCSV"
    Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Hide
    Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
    Me.Text = "Import elenchi modelli da file .CSV"
    CType(Me.UiGroupBox1, System.ComponentModel.ISupportInitialize).EndInit()
    Me.UiGroupBox1.ResumeLayout(False)
    Me.UiGroupBox1.PerformLayout()
    CType(Me.UiGroupBox2, System.ComponentModel.ISupportInitialize).EndInit()
    Me.UiGroupBox2.ResumeLayout(False)
    Me.ResumeLayout(False)

  End Sub
  Friend WithEvents UiGroupBox1 As Janus.Windows.EditControls.UIGroupBox
  Friend WithEvents optModello4 As Janus.Windows.EditControls.UIRadioButton
  Friend WithEvents optModello3 As Janus.Windows.EditControls.UIRadioButton
  Friend WithEvents UiRadioButton1 As Janus.Windows.EditControls.UIRadioButton
  Friend WithEvents optModello1 As Janus.Windows.EditControls.UIRadioButton
  Friend WithEvents Label1 As System.Windows.Forms.Label
  Friend WithEvents optModello8 As Janus.Windows.EditControls.UIRadioButton
  Friend WithEvents optModello7 As Janus.Windows.EditControls.UIRadioButton
  Friend WithEvents optModello6 As Janus.Windows.EditControls.UIRadioButton
  Friend WithEvents optModello2 As Janus.Windows.EditControls.UIRadioButton
  Friend WithEvents optModello5 As Janus.Windows.EditControls.UIRadioButton
  Friend WithEvents UiRadioButton4 As Janus.Windows.EditControls.UIRadioButton
  Friend WithEvents Label2 As System.Windows.Forms.Label
  Friend WithEvents cmdGeneraFileEsempio As Janus.Windows.EditControls.UIButton
  Friend WithEvents cmdEsci As Janus.Windows.EditControls.UIButton
  Friend WithEvents cmdImporta As Janus.Windows.EditControls.UIButton
  Friend WithEvents OpenFileDialogCSV As System.Windows.Forms.OpenFileDialog
  Friend WithEvents SaveFileDialogCSV As System.Windows.Forms.SaveFileDialog
  Friend WithEvents UiGroupBox2 As Janus.Windows.EditControls.UIGroupBox
  Friend WithEvents Label3 As System.Windows.Forms.Label
  Friend WithEvents chkIntestazioneSuPrimaRigaCSV As Janus.Windows.EditControls.UICheckBox
  Friend WithEvents UiStatusBar1 As Janus.Windows.UI.StatusBar.UIStatusBar
End Class
