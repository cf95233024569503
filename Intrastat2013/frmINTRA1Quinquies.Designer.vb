<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmINTRA1Quinquies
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
    'Non modificarla nell'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmINTRA1Quinquies))
        Me.cmdOK = New Janus.Windows.EditControls.UIButton()
        Me.cmdCancel = New Janus.Windows.EditControls.UIButton()
        Me.cmdHelp11 = New System.Windows.Forms.Button()
        Me.txtDato14 = New System.Windows.Forms.TextBox()
        Me.cmbDato13 = New System.Windows.Forms.ComboBox()
        Me.cmbDato12 = New System.Windows.Forms.ComboBox()
        Me.txtDato11 = New System.Windows.Forms.TextBox()
        Me.txtDato9 = New System.Windows.Forms.TextBox()
        Me.cmdHelp6 = New System.Windows.Forms.Button()
        Me.txtDato6 = New System.Windows.Forms.TextBox()
        Me.txtDato7 = New System.Windows.Forms.TextBox()
        Me.txtDato8 = New System.Windows.Forms.TextBox()
        Me.cmdHelp14 = New System.Windows.Forms.Button()
        Me.cmbDato3 = New System.Windows.Forms.ComboBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.txtDato2 = New System.Windows.Forms.TextBox()
        Me.txtDato4 = New System.Windows.Forms.TextBox()
        Me.txtDato5 = New System.Windows.Forms.TextBox()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.cmdHelp7 = New System.Windows.Forms.Button()
        Me.txtDenominazione = New System.Windows.Forms.TextBox()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.cmdControlloVAT = New Janus.Windows.EditControls.UIButton()
        Me.dtpDato10 = New Janus.Windows.CalendarCombo.CalendarCombo()
        Me.cmdHelp2 = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'cmdOK
        '
        Me.cmdOK.Location = New System.Drawing.Point(12, 375)
        Me.cmdOK.Name = "cmdOK"
        Me.cmdOK.Size = New System.Drawing.Size(91, 21)
        Me.cmdOK.TabIndex = 32
        Me.cmdOK.Text = "&Ok"
        Me.cmdOK.VisualStyle = Janus.Windows.UI.VisualStyle.Office2007
        '
        'cmdCancel
        '
        Me.cmdCancel.Location = New System.Drawing.Point(109, 375)
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.Size = New System.Drawing.Size(91, 21)
        Me.cmdCancel.TabIndex = 33
        Me.cmdCancel.Text = "&Annulla"
        Me.cmdCancel.VisualStyle = Janus.Windows.UI.VisualStyle.Office2007
        '
        'cmdHelp11
        '
        Me.cmdHelp11.BackColor = System.Drawing.SystemColors.Control
        Me.cmdHelp11.Image = CType(resources.GetObject("cmdHelp11.Image"), System.Drawing.Image)
        Me.cmdHelp11.Location = New System.Drawing.Point(329, 267)
        Me.cmdHelp11.Name = "cmdHelp11"
        Me.cmdHelp11.Size = New System.Drawing.Size(20, 20)
        Me.cmdHelp11.TabIndex = 24
        Me.cmdHelp11.UseVisualStyleBackColor = False
        '
        'txtDato14
        '
        Me.txtDato14.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtDato14.Location = New System.Drawing.Point(254, 347)
        Me.txtDato14.MaxLength = 2
        Me.txtDato14.Name = "txtDato14"
        Me.txtDato14.Size = New System.Drawing.Size(43, 20)
        Me.txtDato14.TabIndex = 30
        Me.txtDato14.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'cmbDato13
        '
        Me.cmbDato13.FormattingEnabled = True
        Me.cmbDato13.Items.AddRange(New Object() {"A - Accredito", "B - Bonifico", "X - Altro"})
        Me.cmbDato13.Location = New System.Drawing.Point(254, 320)
        Me.cmbDato13.Name = "cmbDato13"
        Me.cmbDato13.Size = New System.Drawing.Size(118, 21)
        Me.cmbDato13.TabIndex = 28
        '
        'cmbDato12
        '
        Me.cmbDato12.FormattingEnabled = True
        Me.cmbDato12.Items.AddRange(New Object() {"I - Istantanea", "R - A più riprese"})
        Me.cmbDato12.Location = New System.Drawing.Point(254, 293)
        Me.cmbDato12.Name = "cmbDato12"
        Me.cmbDato12.Size = New System.Drawing.Size(118, 21)
        Me.cmbDato12.TabIndex = 26
        '
        'txtDato11
        '
        Me.txtDato11.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtDato11.Location = New System.Drawing.Point(254, 267)
        Me.txtDato11.MaxLength = 6
        Me.txtDato11.Name = "txtDato11"
        Me.txtDato11.Size = New System.Drawing.Size(69, 20)
        Me.txtDato11.TabIndex = 23
        Me.txtDato11.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtDato9
        '
        Me.txtDato9.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtDato9.Location = New System.Drawing.Point(254, 215)
        Me.txtDato9.MaxLength = 15
        Me.txtDato9.Name = "txtDato9"
        Me.txtDato9.Size = New System.Drawing.Size(92, 20)
        Me.txtDato9.TabIndex = 19
        Me.txtDato9.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'cmdHelp6
        '
        Me.cmdHelp6.BackColor = System.Drawing.SystemColors.Control
        Me.cmdHelp6.Image = CType(resources.GetObject("cmdHelp6.Image"), System.Drawing.Image)
        Me.cmdHelp6.Location = New System.Drawing.Point(294, 111)
        Me.cmdHelp6.Name = "cmdHelp6"
        Me.cmdHelp6.Size = New System.Drawing.Size(20, 20)
        Me.cmdHelp6.TabIndex = 10
        Me.cmdHelp6.UseVisualStyleBackColor = False
        '
        'txtDato6
        '
        Me.txtDato6.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtDato6.Location = New System.Drawing.Point(254, 111)
        Me.txtDato6.MaxLength = 2
        Me.txtDato6.Name = "txtDato6"
        Me.txtDato6.Size = New System.Drawing.Size(34, 20)
        Me.txtDato6.TabIndex = 9
        Me.txtDato6.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtDato7
        '
        Me.txtDato7.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtDato7.Location = New System.Drawing.Point(254, 137)
        Me.txtDato7.MaxLength = 12
        Me.txtDato7.Name = "txtDato7"
        Me.txtDato7.Size = New System.Drawing.Size(92, 20)
        Me.txtDato7.TabIndex = 12
        Me.txtDato7.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtDato8
        '
        Me.txtDato8.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtDato8.Location = New System.Drawing.Point(254, 189)
        Me.txtDato8.MaxLength = 13
        Me.txtDato8.Name = "txtDato8"
        Me.txtDato8.Size = New System.Drawing.Size(98, 20)
        Me.txtDato8.TabIndex = 17
        Me.txtDato8.Text = "0"
        Me.txtDato8.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'cmdHelp14
        '
        Me.cmdHelp14.BackColor = System.Drawing.SystemColors.Control
        Me.cmdHelp14.Image = CType(resources.GetObject("cmdHelp14.Image"), System.Drawing.Image)
        Me.cmdHelp14.Location = New System.Drawing.Point(303, 347)
        Me.cmdHelp14.Name = "cmdHelp14"
        Me.cmdHelp14.Size = New System.Drawing.Size(20, 20)
        Me.cmdHelp14.TabIndex = 31
        Me.cmdHelp14.UseVisualStyleBackColor = False
        '
        'cmbDato3
        '
        Me.cmbDato3.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbDato3.FormattingEnabled = True
        Me.cmbDato3.Items.AddRange(New Object() {"09", "10", "11", "12", "13"})
        Me.cmbDato3.Location = New System.Drawing.Point(254, 32)
        Me.cmbDato3.MaxLength = 2
        Me.cmbDato3.Name = "cmbDato3"
        Me.cmbDato3.Size = New System.Drawing.Size(59, 21)
        Me.cmbDato3.TabIndex = 3
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.BackColor = System.Drawing.Color.White
        Me.Label11.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.Location = New System.Drawing.Point(12, 35)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(149, 13)
        Me.Label11.TabIndex = 2
        Me.Label11.Text = "Sezione 3 da rettificare - Anno"
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.BackColor = System.Drawing.Color.White
        Me.Label10.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.Location = New System.Drawing.Point(12, 9)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(209, 13)
        Me.Label10.TabIndex = 0
        Me.Label10.Text = "Sezione 3 da rettificare - Sezione doganale"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.BackColor = System.Drawing.Color.White
        Me.Label12.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.Location = New System.Drawing.Point(12, 62)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(236, 13)
        Me.Label12.TabIndex = 4
        Me.Label12.Text = "Sezione 3 da rettificare - Protocollo dichiarazione"
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.BackColor = System.Drawing.Color.White
        Me.Label13.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.Location = New System.Drawing.Point(12, 88)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(183, 13)
        Me.Label13.TabIndex = 6
        Me.Label13.Text = "Sezione 3 da rettificare - Progr. sez. 3"
        Me.Label13.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtDato2
        '
        Me.txtDato2.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtDato2.Location = New System.Drawing.Point(254, 6)
        Me.txtDato2.MaxLength = 6
        Me.txtDato2.Name = "txtDato2"
        Me.txtDato2.Size = New System.Drawing.Size(53, 20)
        Me.txtDato2.TabIndex = 1
        Me.txtDato2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtDato4
        '
        Me.txtDato4.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtDato4.Location = New System.Drawing.Point(254, 59)
        Me.txtDato4.MaxLength = 6
        Me.txtDato4.Name = "txtDato4"
        Me.txtDato4.Size = New System.Drawing.Size(82, 20)
        Me.txtDato4.TabIndex = 5
        Me.txtDato4.Text = "0"
        Me.txtDato4.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtDato5
        '
        Me.txtDato5.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtDato5.Location = New System.Drawing.Point(254, 85)
        Me.txtDato5.MaxLength = 5
        Me.txtDato5.Name = "txtDato5"
        Me.txtDato5.Size = New System.Drawing.Size(53, 20)
        Me.txtDato5.TabIndex = 7
        Me.txtDato5.Text = "0"
        Me.txtDato5.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.BackColor = System.Drawing.Color.White
        Me.Label16.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label16.Location = New System.Drawing.Point(12, 166)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(134, 13)
        Me.Label16.TabIndex = 14
        Me.Label16.Text = "Denominazione (opzionale)"
        Me.Label16.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cmdHelp7
        '
        Me.cmdHelp7.BackColor = System.Drawing.SystemColors.Control
        Me.cmdHelp7.Image = CType(resources.GetObject("cmdHelp7.Image"), System.Drawing.Image)
        Me.cmdHelp7.Location = New System.Drawing.Point(352, 137)
        Me.cmdHelp7.Name = "cmdHelp7"
        Me.cmdHelp7.Size = New System.Drawing.Size(20, 20)
        Me.cmdHelp7.TabIndex = 13
        Me.cmdHelp7.UseVisualStyleBackColor = False
        '
        'txtDenominazione
        '
        Me.txtDenominazione.BackColor = System.Drawing.SystemColors.Window
        Me.txtDenominazione.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtDenominazione.Location = New System.Drawing.Point(254, 163)
        Me.txtDenominazione.MaxLength = 50
        Me.txtDenominazione.Name = "txtDenominazione"
        Me.txtDenominazione.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtDenominazione.Size = New System.Drawing.Size(275, 20)
        Me.txtDenominazione.TabIndex = 15
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.BackColor = System.Drawing.Color.White
        Me.Label17.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label17.Location = New System.Drawing.Point(12, 141)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(120, 13)
        Me.Label17.TabIndex = 11
        Me.Label17.Text = "Acquirente - Codice IVA"
        Me.Label17.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.BackColor = System.Drawing.Color.White
        Me.Label18.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label18.Location = New System.Drawing.Point(12, 114)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(92, 13)
        Me.Label18.TabIndex = 8
        Me.Label18.Text = "Acquirente - Stato"
        Me.Label18.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.White
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(12, 192)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(171, 13)
        Me.Label1.TabIndex = 16
        Me.Label1.Text = "Ammontare delle operazioni in euro"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.Color.White
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(12, 244)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(121, 13)
        Me.Label2.TabIndex = 20
        Me.Label2.Text = "Riferimenti fattura - Data"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.Color.White
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(12, 218)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(135, 13)
        Me.Label3.TabIndex = 18
        Me.Label3.Text = "Riferimenti fattura - Numero"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.BackColor = System.Drawing.Color.White
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(12, 270)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(78, 13)
        Me.Label4.TabIndex = 22
        Me.Label4.Text = "Codice servizio"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.BackColor = System.Drawing.Color.White
        Me.Label9.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.Location = New System.Drawing.Point(12, 350)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(104, 13)
        Me.Label9.TabIndex = 29
        Me.Label9.Text = "Paese di pagamento"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.BackColor = System.Drawing.Color.White
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.Location = New System.Drawing.Point(12, 323)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(97, 13)
        Me.Label8.TabIndex = 27
        Me.Label8.Text = "Modalità di incasso"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.BackColor = System.Drawing.Color.White
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Location = New System.Drawing.Point(12, 296)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(113, 13)
        Me.Label7.TabIndex = 25
        Me.Label7.Text = "Modalità di erogazione"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cmdControlloVAT
        '
        Me.cmdControlloVAT.Image = CType(resources.GetObject("cmdControlloVAT.Image"), System.Drawing.Image)
        Me.cmdControlloVAT.Location = New System.Drawing.Point(394, 137)
        Me.cmdControlloVAT.Name = "cmdControlloVAT"
        Me.cmdControlloVAT.Size = New System.Drawing.Size(135, 20)
        Me.cmdControlloVAT.TabIndex = 37
        Me.cmdControlloVAT.Text = "&Controllo Codice IVA"
        Me.cmdControlloVAT.VisualStyle = Janus.Windows.UI.VisualStyle.Office2007
        '
        'dtpDato10
        '
        Me.dtpDato10.CustomFormat = "dd/MM/yy"
        Me.dtpDato10.DateFormat = Janus.Windows.CalendarCombo.DateFormat.Custom
        Me.dtpDato10.DropDownCalendar.VisualStyle = Janus.Windows.CalendarCombo.VisualStyle.Office2007
        Me.dtpDato10.Location = New System.Drawing.Point(254, 241)
        Me.dtpDato10.Name = "dtpDato10"
        Me.dtpDato10.Size = New System.Drawing.Size(92, 20)
        Me.dtpDato10.TabIndex = 21
        Me.dtpDato10.Value = New Date(2013, 1, 1, 0, 0, 0, 0)
        '
        'cmdHelp2
        '
        Me.cmdHelp2.BackColor = System.Drawing.SystemColors.Control
        Me.cmdHelp2.Image = CType(resources.GetObject("cmdHelp2.Image"), System.Drawing.Image)
        Me.cmdHelp2.Location = New System.Drawing.Point(313, 6)
        Me.cmdHelp2.Name = "cmdHelp2"
        Me.cmdHelp2.Size = New System.Drawing.Size(20, 20)
        Me.cmdHelp2.TabIndex = 38
        Me.cmdHelp2.UseVisualStyleBackColor = False
        '
        'frmINTRA1Quinquies
        '
        Me.AcceptButton = Me.cmdOK
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(536, 409)
        Me.ControlBox = False
        Me.Controls.Add(Me.cmdHelp2)
        Me.Controls.Add(Me.dtpDato10)
        Me.Controls.Add(Me.cmdControlloVAT)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Label16)
        Me.Controls.Add(Me.cmdHelp7)
        Me.Controls.Add(Me.txtDenominazione)
        Me.Controls.Add(Me.Label17)
        Me.Controls.Add(Me.Label18)
        Me.Controls.Add(Me.txtDato5)
        Me.Controls.Add(Me.txtDato4)
        Me.Controls.Add(Me.txtDato2)
        Me.Controls.Add(Me.Label13)
        Me.Controls.Add(Me.Label12)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.cmbDato3)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.cmdHelp14)
        Me.Controls.Add(Me.cmdHelp11)
        Me.Controls.Add(Me.txtDato14)
        Me.Controls.Add(Me.cmbDato13)
        Me.Controls.Add(Me.cmbDato12)
        Me.Controls.Add(Me.txtDato11)
        Me.Controls.Add(Me.txtDato9)
        Me.Controls.Add(Me.cmdHelp6)
        Me.Controls.Add(Me.txtDato6)
        Me.Controls.Add(Me.txtDato7)
        Me.Controls.Add(Me.txtDato8)
        Me.Controls.Add(Me.cmdCancel)
        Me.Controls.Add(Me.cmdOK)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmINTRA1Quinquies"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Mod. INTRA-1 QUINQUIES"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents cmdOK As Janus.Windows.EditControls.UIButton
    Friend WithEvents cmdCancel As Janus.Windows.EditControls.UIButton
    Friend WithEvents cmdHelp11 As System.Windows.Forms.Button
    Friend WithEvents txtDato14 As System.Windows.Forms.TextBox
    Friend WithEvents cmbDato13 As System.Windows.Forms.ComboBox
    Friend WithEvents cmbDato12 As System.Windows.Forms.ComboBox
    Friend WithEvents txtDato11 As System.Windows.Forms.TextBox
    Friend WithEvents txtDato9 As System.Windows.Forms.TextBox
    Friend WithEvents cmdHelp6 As System.Windows.Forms.Button
    Friend WithEvents txtDato6 As System.Windows.Forms.TextBox
    Friend WithEvents txtDato7 As System.Windows.Forms.TextBox
    Friend WithEvents txtDato8 As System.Windows.Forms.TextBox
    Friend WithEvents cmdHelp14 As System.Windows.Forms.Button
    Friend WithEvents cmbDato3 As System.Windows.Forms.ComboBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents txtDato2 As System.Windows.Forms.TextBox
    Friend WithEvents txtDato4 As System.Windows.Forms.TextBox
    Friend WithEvents txtDato5 As System.Windows.Forms.TextBox
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents cmdHelp7 As System.Windows.Forms.Button
    Friend WithEvents txtDenominazione As System.Windows.Forms.TextBox
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents cmdControlloVAT As Janus.Windows.EditControls.UIButton
    Friend WithEvents dtpDato10 As Janus.Windows.CalendarCombo.CalendarCombo
    Friend WithEvents cmdHelp2 As System.Windows.Forms.Button
End Class
