<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmINTRA1Quater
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
    'Non modificarla nella routine di modifica del codice.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmINTRA1Quater))
        Me.txtDato3 = New System.Windows.Forms.TextBox()
        Me.txtDato4 = New System.Windows.Forms.TextBox()
        Me.txtDato2 = New System.Windows.Forms.TextBox()
        Me.cmdHelp2 = New System.Windows.Forms.Button()
        Me.cmdOK = New Janus.Windows.EditControls.UIButton()
        Me.cmdCancel = New Janus.Windows.EditControls.UIButton()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.txtDato5 = New System.Windows.Forms.TextBox()
        Me.cmdHelp7 = New System.Windows.Forms.Button()
        Me.txtDato7 = New System.Windows.Forms.TextBox()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.cmbDato8 = New System.Windows.Forms.ComboBox()
        Me.cmbDato9 = New System.Windows.Forms.ComboBox()
        Me.cmdHelp10 = New System.Windows.Forms.Button()
        Me.txtDato10 = New System.Windows.Forms.TextBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.txtDenominazione = New System.Windows.Forms.TextBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.cmdHelp3 = New System.Windows.Forms.Button()
        Me.cmdControlloVAT = New Janus.Windows.EditControls.UIButton()
        Me.dtpDato6 = New Janus.Windows.CalendarCombo.CalendarCombo()
        Me.SuspendLayout()
        '
        'txtDato3
        '
        Me.txtDato3.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtDato3.Location = New System.Drawing.Point(189, 32)
        Me.txtDato3.MaxLength = 12
        Me.txtDato3.Name = "txtDato3"
        Me.txtDato3.Size = New System.Drawing.Size(92, 20)
        Me.txtDato3.TabIndex = 4
        Me.txtDato3.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtDato4
        '
        Me.txtDato4.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtDato4.Location = New System.Drawing.Point(189, 84)
        Me.txtDato4.MaxLength = 13
        Me.txtDato4.Name = "txtDato4"
        Me.txtDato4.Size = New System.Drawing.Size(98, 20)
        Me.txtDato4.TabIndex = 9
        Me.txtDato4.Text = "0"
        Me.txtDato4.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtDato2
        '
        Me.txtDato2.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtDato2.Location = New System.Drawing.Point(189, 6)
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
        Me.cmdHelp2.Location = New System.Drawing.Point(228, 6)
        Me.cmdHelp2.Name = "cmdHelp2"
        Me.cmdHelp2.Size = New System.Drawing.Size(20, 20)
        Me.cmdHelp2.TabIndex = 2
        Me.cmdHelp2.UseVisualStyleBackColor = False
        '
        'cmdOK
        '
        Me.cmdOK.Location = New System.Drawing.Point(13, 269)
        Me.cmdOK.Name = "cmdOK"
        Me.cmdOK.Size = New System.Drawing.Size(91, 21)
        Me.cmdOK.TabIndex = 24
        Me.cmdOK.Text = "&Ok"
        Me.cmdOK.VisualStyle = Janus.Windows.UI.VisualStyle.Office2003
        '
        'cmdCancel
        '
        Me.cmdCancel.Location = New System.Drawing.Point(110, 269)
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.Size = New System.Drawing.Size(91, 21)
        Me.cmdCancel.TabIndex = 25
        Me.cmdCancel.Text = "&Annulla"
        Me.cmdCancel.VisualStyle = Janus.Windows.UI.VisualStyle.Office2003
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.BackColor = System.Drawing.Color.White
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(12, 113)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(135, 13)
        Me.Label5.TabIndex = 10
        Me.Label5.Text = "Riferimenti fattura - Numero"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.BackColor = System.Drawing.Color.White
        Me.Label14.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.Location = New System.Drawing.Point(12, 139)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(121, 13)
        Me.Label14.TabIndex = 12
        Me.Label14.Text = "Riferimenti fattura - Data"
        Me.Label14.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtDato5
        '
        Me.txtDato5.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtDato5.Location = New System.Drawing.Point(189, 110)
        Me.txtDato5.MaxLength = 15
        Me.txtDato5.Name = "txtDato5"
        Me.txtDato5.Size = New System.Drawing.Size(92, 20)
        Me.txtDato5.TabIndex = 11
        Me.txtDato5.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'cmdHelp7
        '
        Me.cmdHelp7.BackColor = System.Drawing.SystemColors.Control
        Me.cmdHelp7.Image = CType(resources.GetObject("cmdHelp7.Image"), System.Drawing.Image)
        Me.cmdHelp7.Location = New System.Drawing.Point(264, 162)
        Me.cmdHelp7.Name = "cmdHelp7"
        Me.cmdHelp7.Size = New System.Drawing.Size(20, 20)
        Me.cmdHelp7.TabIndex = 16
        Me.cmdHelp7.UseVisualStyleBackColor = False
        '
        'txtDato7
        '
        Me.txtDato7.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtDato7.Location = New System.Drawing.Point(189, 162)
        Me.txtDato7.MaxLength = 6
        Me.txtDato7.Name = "txtDato7"
        Me.txtDato7.Size = New System.Drawing.Size(69, 20)
        Me.txtDato7.TabIndex = 15
        Me.txtDato7.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.BackColor = System.Drawing.Color.White
        Me.Label15.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.Location = New System.Drawing.Point(12, 167)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(78, 13)
        Me.Label15.TabIndex = 14
        Me.Label15.Text = "Codice servizio"
        Me.Label15.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.BackColor = System.Drawing.Color.White
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Location = New System.Drawing.Point(12, 192)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(115, 13)
        Me.Label7.TabIndex = 17
        Me.Label7.Text = "Modalità di erogazione"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.BackColor = System.Drawing.Color.White
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.Location = New System.Drawing.Point(12, 219)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(97, 13)
        Me.Label8.TabIndex = 19
        Me.Label8.Text = "Modalità di incasso"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.BackColor = System.Drawing.Color.White
        Me.Label9.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.Location = New System.Drawing.Point(11, 246)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(104, 13)
        Me.Label9.TabIndex = 21
        Me.Label9.Text = "Paese di pagamento"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'cmbDato8
        '
        Me.cmbDato8.FormattingEnabled = True
        Me.cmbDato8.Items.AddRange(New Object() {"I - Istantanea", "R - A più riprese"})
        Me.cmbDato8.Location = New System.Drawing.Point(189, 189)
        Me.cmbDato8.Name = "cmbDato8"
        Me.cmbDato8.Size = New System.Drawing.Size(118, 21)
        Me.cmbDato8.TabIndex = 18
        '
        'cmbDato9
        '
        Me.cmbDato9.FormattingEnabled = True
        Me.cmbDato9.Items.AddRange(New Object() {"A - Accredito", "B - Bonifico", "X - Altro"})
        Me.cmbDato9.Location = New System.Drawing.Point(189, 216)
        Me.cmbDato9.Name = "cmbDato9"
        Me.cmbDato9.Size = New System.Drawing.Size(118, 21)
        Me.cmbDato9.TabIndex = 20
        '
        'cmdHelp10
        '
        Me.cmdHelp10.BackColor = System.Drawing.SystemColors.Control
        Me.cmdHelp10.Image = CType(resources.GetObject("cmdHelp10.Image"), System.Drawing.Image)
        Me.cmdHelp10.Location = New System.Drawing.Point(238, 243)
        Me.cmdHelp10.Name = "cmdHelp10"
        Me.cmdHelp10.Size = New System.Drawing.Size(20, 20)
        Me.cmdHelp10.TabIndex = 23
        Me.cmdHelp10.UseVisualStyleBackColor = False
        '
        'txtDato10
        '
        Me.txtDato10.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtDato10.Location = New System.Drawing.Point(189, 243)
        Me.txtDato10.MaxLength = 2
        Me.txtDato10.Name = "txtDato10"
        Me.txtDato10.Size = New System.Drawing.Size(43, 20)
        Me.txtDato10.TabIndex = 22
        Me.txtDato10.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.BackColor = System.Drawing.Color.White
        Me.Label10.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.Location = New System.Drawing.Point(12, 61)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(134, 13)
        Me.Label10.TabIndex = 6
        Me.Label10.Text = "Denominazione (opzionale)"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtDenominazione
        '
        Me.txtDenominazione.BackColor = System.Drawing.SystemColors.Window
        Me.txtDenominazione.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtDenominazione.Location = New System.Drawing.Point(189, 58)
        Me.txtDenominazione.MaxLength = 50
        Me.txtDenominazione.Name = "txtDenominazione"
        Me.txtDenominazione.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtDenominazione.Size = New System.Drawing.Size(275, 20)
        Me.txtDenominazione.TabIndex = 7
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.BackColor = System.Drawing.Color.White
        Me.Label11.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.Location = New System.Drawing.Point(12, 35)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(120, 13)
        Me.Label11.TabIndex = 3
        Me.Label11.Text = "Acquirente - Codice IVA"
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.BackColor = System.Drawing.Color.White
        Me.Label12.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.Location = New System.Drawing.Point(12, 9)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(92, 13)
        Me.Label12.TabIndex = 0
        Me.Label12.Text = "Acquirente - Stato"
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.BackColor = System.Drawing.Color.White
        Me.Label13.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.Location = New System.Drawing.Point(12, 87)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(171, 13)
        Me.Label13.TabIndex = 8
        Me.Label13.Text = "Ammontare delle operazioni in euro"
        Me.Label13.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cmdHelp3
        '
        Me.cmdHelp3.BackColor = System.Drawing.SystemColors.Control
        Me.cmdHelp3.Image = CType(resources.GetObject("cmdHelp3.Image"), System.Drawing.Image)
        Me.cmdHelp3.Location = New System.Drawing.Point(287, 32)
        Me.cmdHelp3.Name = "cmdHelp3"
        Me.cmdHelp3.Size = New System.Drawing.Size(20, 20)
        Me.cmdHelp3.TabIndex = 5
        Me.cmdHelp3.UseVisualStyleBackColor = False
        '
        'cmdControlloVAT
        '
        Me.cmdControlloVAT.Image = CType(resources.GetObject("cmdControlloVAT.Image"), System.Drawing.Image)
        Me.cmdControlloVAT.Location = New System.Drawing.Point(329, 32)
        Me.cmdControlloVAT.Name = "cmdControlloVAT"
        Me.cmdControlloVAT.Size = New System.Drawing.Size(135, 20)
        Me.cmdControlloVAT.TabIndex = 37
        Me.cmdControlloVAT.Text = "&Controllo Codice IVA"
        Me.cmdControlloVAT.VisualStyle = Janus.Windows.UI.VisualStyle.Office2003
        '
        'dtpDato6
        '
        Me.dtpDato6.CustomFormat = "dd/MM/yy"
        Me.dtpDato6.DateFormat = Janus.Windows.CalendarCombo.DateFormat.Custom
        Me.dtpDato6.DropDownCalendar.Name = ""
        Me.dtpDato6.DropDownCalendar.VisualStyle = Janus.Windows.CalendarCombo.VisualStyle.Office2007
        Me.dtpDato6.Location = New System.Drawing.Point(189, 135)
        Me.dtpDato6.Name = "dtpDato6"
        Me.dtpDato6.Size = New System.Drawing.Size(92, 20)
        Me.dtpDato6.TabIndex = 13
        Me.dtpDato6.Value = New Date(2013, 1, 1, 0, 0, 0, 0)
        '
        'frmINTRA1Quater
        '
        Me.AcceptButton = Me.cmdOK
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(478, 302)
        Me.ControlBox = False
        Me.Controls.Add(Me.dtpDato6)
        Me.Controls.Add(Me.cmdControlloVAT)
        Me.Controls.Add(Me.cmdHelp3)
        Me.Controls.Add(Me.Label13)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.txtDenominazione)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.Label12)
        Me.Controls.Add(Me.cmdHelp10)
        Me.Controls.Add(Me.cmdHelp7)
        Me.Controls.Add(Me.txtDato10)
        Me.Controls.Add(Me.cmbDato9)
        Me.Controls.Add(Me.cmbDato8)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.txtDato7)
        Me.Controls.Add(Me.Label15)
        Me.Controls.Add(Me.txtDato5)
        Me.Controls.Add(Me.Label14)
        Me.Controls.Add(Me.cmdCancel)
        Me.Controls.Add(Me.cmdOK)
        Me.Controls.Add(Me.cmdHelp2)
        Me.Controls.Add(Me.txtDato2)
        Me.Controls.Add(Me.txtDato3)
        Me.Controls.Add(Me.txtDato4)
        Me.Controls.Add(Me.Label5)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmINTRA1Quater"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Mod. INTRA-1 QUATER"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents txtDato3 As System.Windows.Forms.TextBox
    Friend WithEvents txtDato4 As System.Windows.Forms.TextBox
    Friend WithEvents txtDato2 As System.Windows.Forms.TextBox
    Friend WithEvents cmdHelp2 As System.Windows.Forms.Button
    Friend WithEvents cmdOK As Janus.Windows.EditControls.UIButton
    Friend WithEvents cmdCancel As Janus.Windows.EditControls.UIButton
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents txtDato5 As System.Windows.Forms.TextBox
    Friend WithEvents cmdHelp7 As System.Windows.Forms.Button
    Friend WithEvents txtDato7 As System.Windows.Forms.TextBox
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents cmbDato8 As System.Windows.Forms.ComboBox
    Friend WithEvents cmbDato9 As System.Windows.Forms.ComboBox
    Friend WithEvents cmdHelp10 As System.Windows.Forms.Button
    Friend WithEvents txtDato10 As System.Windows.Forms.TextBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents txtDenominazione As System.Windows.Forms.TextBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents cmdHelp3 As System.Windows.Forms.Button
    Friend WithEvents cmdControlloVAT As Janus.Windows.EditControls.UIButton
    Friend WithEvents dtpDato6 As Janus.Windows.CalendarCombo.CalendarCombo
End Class
