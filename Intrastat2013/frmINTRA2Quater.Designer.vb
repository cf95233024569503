<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmINTRA2Quater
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmINTRA2Quater))
        Me.txtDato3 = New System.Windows.Forms.TextBox
        Me.txtDato4 = New System.Windows.Forms.TextBox
        Me.txtDato2 = New System.Windows.Forms.TextBox
        Me.cmdHelp2 = New System.Windows.Forms.Button
        Me.cmdOK = New Janus.Windows.EditControls.UIButton
        Me.cmdCancel = New Janus.Windows.EditControls.UIButton
        Me.txtDato6 = New System.Windows.Forms.TextBox
        Me.cmdHelp8 = New System.Windows.Forms.Button
        Me.txtDato8 = New System.Windows.Forms.TextBox
        Me.cmbDato9 = New System.Windows.Forms.ComboBox
        Me.cmbDato10 = New System.Windows.Forms.ComboBox
        Me.cmdHelp11 = New System.Windows.Forms.Button
        Me.txtDato11 = New System.Windows.Forms.TextBox
        Me.txtDato5 = New System.Windows.Forms.TextBox
        Me.Label11 = New System.Windows.Forms.Label
        Me.Label16 = New System.Windows.Forms.Label
        Me.Label25 = New System.Windows.Forms.Label
        Me.Label26 = New System.Windows.Forms.Label
        Me.Label27 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.txtDenominazione = New System.Windows.Forms.TextBox
        Me.cmdHelp3 = New System.Windows.Forms.Button
        Me.cmdControlloVAT = New Janus.Windows.EditControls.UIButton
        Me.dtpDato7 = New Janus.Windows.CalendarCombo.CalendarCombo
        Me.SuspendLayout()
        '
        'txtDato3
        '
        Me.txtDato3.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtDato3.Location = New System.Drawing.Point(203, 30)
        Me.txtDato3.MaxLength = 12
        Me.txtDato3.Name = "txtDato3"
        Me.txtDato3.Size = New System.Drawing.Size(92, 20)
        Me.txtDato3.TabIndex = 4
        Me.txtDato3.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtDato4
        '
        Me.txtDato4.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtDato4.Location = New System.Drawing.Point(203, 82)
        Me.txtDato4.MaxLength = 13
        Me.txtDato4.Name = "txtDato4"
        Me.txtDato4.Size = New System.Drawing.Size(98, 20)
        Me.txtDato4.TabIndex = 8
        Me.txtDato4.Text = "0"
        Me.txtDato4.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtDato2
        '
        Me.txtDato2.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtDato2.Location = New System.Drawing.Point(203, 6)
        Me.txtDato2.MaxLength = 2
        Me.txtDato2.Name = "txtDato2"
        Me.txtDato2.Size = New System.Drawing.Size(33, 20)
        Me.txtDato2.TabIndex = 1
        Me.txtDato2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'cmdHelp2
        '
        Me.cmdHelp2.BackColor = System.Drawing.SystemColors.Control
        Me.cmdHelp2.Image = CType(resources.GetObject("cmdHelp2.Image"), System.Drawing.Image)
        Me.cmdHelp2.Location = New System.Drawing.Point(242, 6)
        Me.cmdHelp2.Name = "cmdHelp2"
        Me.cmdHelp2.Size = New System.Drawing.Size(20, 20)
        Me.cmdHelp2.TabIndex = 2
        Me.cmdHelp2.UseVisualStyleBackColor = False
        '
        'cmdOK
        '
        Me.cmdOK.Location = New System.Drawing.Point(12, 300)
        Me.cmdOK.Name = "cmdOK"
        Me.cmdOK.Size = New System.Drawing.Size(91, 21)
        Me.cmdOK.TabIndex = 25
        Me.cmdOK.Text = "&Ok"
        Me.cmdOK.VisualStyle = Janus.Windows.UI.VisualStyle.Office2003
        '
        'cmdCancel
        '
        Me.cmdCancel.Location = New System.Drawing.Point(109, 300)
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.Size = New System.Drawing.Size(91, 21)
        Me.cmdCancel.TabIndex = 26
        Me.cmdCancel.Text = "&Annulla"
        Me.cmdCancel.VisualStyle = Janus.Windows.UI.VisualStyle.Office2003
        '
        'txtDato6
        '
        Me.txtDato6.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtDato6.Location = New System.Drawing.Point(203, 134)
        Me.txtDato6.MaxLength = 15
        Me.txtDato6.Name = "txtDato6"
        Me.txtDato6.Size = New System.Drawing.Size(92, 20)
        Me.txtDato6.TabIndex = 12
        Me.txtDato6.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'cmdHelp8
        '
        Me.cmdHelp8.BackColor = System.Drawing.SystemColors.Control
        Me.cmdHelp8.Image = CType(resources.GetObject("cmdHelp8.Image"), System.Drawing.Image)
        Me.cmdHelp8.Location = New System.Drawing.Point(278, 186)
        Me.cmdHelp8.Name = "cmdHelp8"
        Me.cmdHelp8.Size = New System.Drawing.Size(20, 20)
        Me.cmdHelp8.TabIndex = 17
        Me.cmdHelp8.UseVisualStyleBackColor = False
        '
        'txtDato8
        '
        Me.txtDato8.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtDato8.Location = New System.Drawing.Point(203, 186)
        Me.txtDato8.MaxLength = 6
        Me.txtDato8.Name = "txtDato8"
        Me.txtDato8.Size = New System.Drawing.Size(69, 20)
        Me.txtDato8.TabIndex = 16
        Me.txtDato8.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'cmbDato9
        '
        Me.cmbDato9.FormattingEnabled = True
        Me.cmbDato9.Items.AddRange(New Object() {"I - Istantanea", "R - A più riprese"})
        Me.cmbDato9.Location = New System.Drawing.Point(203, 213)
        Me.cmbDato9.Name = "cmbDato9"
        Me.cmbDato9.Size = New System.Drawing.Size(118, 21)
        Me.cmbDato9.TabIndex = 19
        '
        'cmbDato10
        '
        Me.cmbDato10.FormattingEnabled = True
        Me.cmbDato10.Items.AddRange(New Object() {"A - Accredito", "B - Bonifico", "X - Altro"})
        Me.cmbDato10.Location = New System.Drawing.Point(203, 240)
        Me.cmbDato10.Name = "cmbDato10"
        Me.cmbDato10.Size = New System.Drawing.Size(118, 21)
        Me.cmbDato10.TabIndex = 21
        '
        'cmdHelp11
        '
        Me.cmdHelp11.BackColor = System.Drawing.SystemColors.Control
        Me.cmdHelp11.Image = CType(resources.GetObject("cmdHelp11.Image"), System.Drawing.Image)
        Me.cmdHelp11.Location = New System.Drawing.Point(252, 267)
        Me.cmdHelp11.Name = "cmdHelp11"
        Me.cmdHelp11.Size = New System.Drawing.Size(20, 20)
        Me.cmdHelp11.TabIndex = 24
        Me.cmdHelp11.UseVisualStyleBackColor = False
        '
        'txtDato11
        '
        Me.txtDato11.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtDato11.Location = New System.Drawing.Point(203, 267)
        Me.txtDato11.MaxLength = 2
        Me.txtDato11.Name = "txtDato11"
        Me.txtDato11.Size = New System.Drawing.Size(43, 20)
        Me.txtDato11.TabIndex = 23
        Me.txtDato11.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtDato5
        '
        Me.txtDato5.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtDato5.Location = New System.Drawing.Point(203, 108)
        Me.txtDato5.MaxLength = 13
        Me.txtDato5.Name = "txtDato5"
        Me.txtDato5.Size = New System.Drawing.Size(98, 20)
        Me.txtDato5.TabIndex = 10
        Me.txtDato5.Text = "0"
        Me.txtDato5.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.BackColor = System.Drawing.Color.White
        Me.Label11.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.Location = New System.Drawing.Point(12, 111)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(179, 13)
        Me.Label11.TabIndex = 9
        Me.Label11.Text = "Ammontare delle operazioni in valuta"
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.BackColor = System.Drawing.Color.White
        Me.Label16.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label16.Location = New System.Drawing.Point(12, 59)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(134, 13)
        Me.Label16.TabIndex = 5
        Me.Label16.Text = "Denominazione (opzionale)"
        Me.Label16.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.BackColor = System.Drawing.Color.White
        Me.Label25.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label25.Location = New System.Drawing.Point(12, 85)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(171, 13)
        Me.Label25.TabIndex = 7
        Me.Label25.Text = "Ammontare delle operazioni in euro"
        Me.Label25.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.BackColor = System.Drawing.Color.White
        Me.Label26.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label26.Location = New System.Drawing.Point(12, 33)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(110, 13)
        Me.Label26.TabIndex = 3
        Me.Label26.Text = "Fornitore - Codice IVA"
        Me.Label26.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label27
        '
        Me.Label27.AutoSize = True
        Me.Label27.BackColor = System.Drawing.Color.White
        Me.Label27.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label27.Location = New System.Drawing.Point(12, 9)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(82, 13)
        Me.Label27.TabIndex = 0
        Me.Label27.Text = "Fornitore - Stato"
        Me.Label27.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.White
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(12, 163)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(121, 13)
        Me.Label1.TabIndex = 13
        Me.Label1.Text = "Riferimenti fattura - Data"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.Color.White
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(12, 137)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(135, 13)
        Me.Label2.TabIndex = 11
        Me.Label2.Text = "Riferimenti fattura - Numero"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.Color.White
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(11, 268)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(104, 13)
        Me.Label3.TabIndex = 22
        Me.Label3.Text = "Paese di pagamento"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.BackColor = System.Drawing.Color.White
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(12, 241)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(97, 13)
        Me.Label4.TabIndex = 20
        Me.Label4.Text = "Modalità di incasso"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.BackColor = System.Drawing.Color.White
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(12, 214)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(115, 13)
        Me.Label5.TabIndex = 18
        Me.Label5.Text = "Modalità di erogazione"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.BackColor = System.Drawing.Color.White
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(12, 189)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(78, 13)
        Me.Label6.TabIndex = 15
        Me.Label6.Text = "Codice servizio"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtDenominazione
        '
        Me.txtDenominazione.BackColor = System.Drawing.SystemColors.Window
        Me.txtDenominazione.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtDenominazione.Location = New System.Drawing.Point(203, 56)
        Me.txtDenominazione.MaxLength = 50
        Me.txtDenominazione.Name = "txtDenominazione"
        Me.txtDenominazione.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtDenominazione.Size = New System.Drawing.Size(275, 20)
        Me.txtDenominazione.TabIndex = 6
        '
        'cmdHelp3
        '
        Me.cmdHelp3.BackColor = System.Drawing.SystemColors.Control
        Me.cmdHelp3.Image = CType(resources.GetObject("cmdHelp3.Image"), System.Drawing.Image)
        Me.cmdHelp3.Location = New System.Drawing.Point(301, 30)
        Me.cmdHelp3.Name = "cmdHelp3"
        Me.cmdHelp3.Size = New System.Drawing.Size(20, 20)
        Me.cmdHelp3.TabIndex = 27
        Me.cmdHelp3.UseVisualStyleBackColor = False
        '
        'cmdControlloVAT
        '
        Me.cmdControlloVAT.Image = CType(resources.GetObject("cmdControlloVAT.Image"), System.Drawing.Image)
        Me.cmdControlloVAT.Location = New System.Drawing.Point(343, 30)
        Me.cmdControlloVAT.Name = "cmdControlloVAT"
        Me.cmdControlloVAT.Size = New System.Drawing.Size(135, 20)
        Me.cmdControlloVAT.TabIndex = 37
        Me.cmdControlloVAT.Text = "&Controllo Codice IVA"
        Me.cmdControlloVAT.VisualStyle = Janus.Windows.UI.VisualStyle.Office2003
        '
        'dtpDato7
        '
        Me.dtpDato7.CustomFormat = "dd/MM/yy"
        Me.dtpDato7.DateFormat = Janus.Windows.CalendarCombo.DateFormat.Custom
        Me.dtpDato7.DropDownCalendar.Name = ""
        Me.dtpDato7.DropDownCalendar.VisualStyle = Janus.Windows.CalendarCombo.VisualStyle.Office2003
        Me.dtpDato7.Location = New System.Drawing.Point(203, 160)
        Me.dtpDato7.Name = "dtpDato7"
        Me.dtpDato7.Size = New System.Drawing.Size(92, 20)
        Me.dtpDato7.TabIndex = 14
        Me.dtpDato7.Value = New Date(2013, 1, 1, 0, 0, 0, 0)
        '
        'frmINTRA2Quater
        '
        Me.AcceptButton = Me.cmdOK
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(486, 333)
        Me.ControlBox = False
        Me.Controls.Add(Me.dtpDato7)
        Me.Controls.Add(Me.cmdControlloVAT)
        Me.Controls.Add(Me.cmdHelp3)
        Me.Controls.Add(Me.txtDenominazione)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.Label16)
        Me.Controls.Add(Me.Label25)
        Me.Controls.Add(Me.Label26)
        Me.Controls.Add(Me.Label27)
        Me.Controls.Add(Me.txtDato5)
        Me.Controls.Add(Me.cmdHelp11)
        Me.Controls.Add(Me.cmdHelp8)
        Me.Controls.Add(Me.txtDato11)
        Me.Controls.Add(Me.cmbDato10)
        Me.Controls.Add(Me.cmbDato9)
        Me.Controls.Add(Me.txtDato8)
        Me.Controls.Add(Me.txtDato6)
        Me.Controls.Add(Me.cmdCancel)
        Me.Controls.Add(Me.cmdOK)
        Me.Controls.Add(Me.cmdHelp2)
        Me.Controls.Add(Me.txtDato2)
        Me.Controls.Add(Me.txtDato3)
        Me.Controls.Add(Me.txtDato4)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmINTRA2Quater"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Mod. INTRA-2 QUATER"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents txtDato3 As System.Windows.Forms.TextBox
    Friend WithEvents txtDato4 As System.Windows.Forms.TextBox
    Friend WithEvents txtDato2 As System.Windows.Forms.TextBox
    Friend WithEvents cmdHelp2 As System.Windows.Forms.Button
    Friend WithEvents cmdOK As Janus.Windows.EditControls.UIButton
    Friend WithEvents cmdCancel As Janus.Windows.EditControls.UIButton
    Friend WithEvents txtDato6 As System.Windows.Forms.TextBox
    Friend WithEvents cmdHelp8 As System.Windows.Forms.Button
    Friend WithEvents txtDato8 As System.Windows.Forms.TextBox
    Friend WithEvents cmbDato9 As System.Windows.Forms.ComboBox
    Friend WithEvents cmbDato10 As System.Windows.Forms.ComboBox
    Friend WithEvents cmdHelp11 As System.Windows.Forms.Button
    Friend WithEvents txtDato11 As System.Windows.Forms.TextBox
    Friend WithEvents txtDato5 As System.Windows.Forms.TextBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents Label26 As System.Windows.Forms.Label
    Friend WithEvents Label27 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents txtDenominazione As System.Windows.Forms.TextBox
    Friend WithEvents cmdHelp3 As System.Windows.Forms.Button
    Friend WithEvents cmdControlloVAT As Janus.Windows.EditControls.UIButton
    Friend WithEvents dtpDato7 As Janus.Windows.CalendarCombo.CalendarCombo
End Class
