<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmINTRA2Quinquies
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmINTRA2Quinquies))
        Me.cmdOK = New Janus.Windows.EditControls.UIButton
        Me.cmdCancel = New Janus.Windows.EditControls.UIButton
        Me.cmdHelp12 = New System.Windows.Forms.Button
        Me.txtDato15 = New System.Windows.Forms.TextBox
        Me.cmbDato14 = New System.Windows.Forms.ComboBox
        Me.cmbDato13 = New System.Windows.Forms.ComboBox
        Me.txtDato12 = New System.Windows.Forms.TextBox
        Me.txtDato10 = New System.Windows.Forms.TextBox
        Me.cmdHelp6 = New System.Windows.Forms.Button
        Me.txtDato6 = New System.Windows.Forms.TextBox
        Me.txtDato7 = New System.Windows.Forms.TextBox
        Me.txtDato8 = New System.Windows.Forms.TextBox
        Me.cmdHelp15 = New System.Windows.Forms.Button
        Me.cmbDato3 = New System.Windows.Forms.ComboBox
        Me.txtDato2 = New System.Windows.Forms.TextBox
        Me.txtDato4 = New System.Windows.Forms.TextBox
        Me.txtDato5 = New System.Windows.Forms.TextBox
        Me.txtDato9 = New System.Windows.Forms.TextBox
        Me.Label18 = New System.Windows.Forms.Label
        Me.Label19 = New System.Windows.Forms.Label
        Me.Label20 = New System.Windows.Forms.Label
        Me.Label21 = New System.Windows.Forms.Label
        Me.Label22 = New System.Windows.Forms.Label
        Me.Label23 = New System.Windows.Forms.Label
        Me.Label24 = New System.Windows.Forms.Label
        Me.Label25 = New System.Windows.Forms.Label
        Me.Label26 = New System.Windows.Forms.Label
        Me.Label27 = New System.Windows.Forms.Label
        Me.Label28 = New System.Windows.Forms.Label
        Me.Label29 = New System.Windows.Forms.Label
        Me.Label30 = New System.Windows.Forms.Label
        Me.Label31 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.cmdHelp7 = New System.Windows.Forms.Button
        Me.txtDenominazione = New System.Windows.Forms.TextBox
        Me.cmdControlloVAT = New Janus.Windows.EditControls.UIButton
        Me.dtpDato11 = New Janus.Windows.CalendarCombo.CalendarCombo
        Me.cmdHelp2 = New System.Windows.Forms.Button
        Me.SuspendLayout()
        '
        'cmdOK
        '
        Me.cmdOK.Location = New System.Drawing.Point(12, 408)
        Me.cmdOK.Name = "cmdOK"
        Me.cmdOK.Size = New System.Drawing.Size(91, 21)
        Me.cmdOK.TabIndex = 34
        Me.cmdOK.Text = "&Ok"
        Me.cmdOK.VisualStyle = Janus.Windows.UI.VisualStyle.Office2007
        '
        'cmdCancel
        '
        Me.cmdCancel.Location = New System.Drawing.Point(109, 408)
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.Size = New System.Drawing.Size(91, 21)
        Me.cmdCancel.TabIndex = 35
        Me.cmdCancel.Text = "&Annulla"
        Me.cmdCancel.VisualStyle = Janus.Windows.UI.VisualStyle.Office2007
        '
        'cmdHelp12
        '
        Me.cmdHelp12.BackColor = System.Drawing.SystemColors.Control
        Me.cmdHelp12.Image = CType(resources.GetObject("cmdHelp12.Image"), System.Drawing.Image)
        Me.cmdHelp12.Location = New System.Drawing.Point(336, 291)
        Me.cmdHelp12.Name = "cmdHelp12"
        Me.cmdHelp12.Size = New System.Drawing.Size(20, 20)
        Me.cmdHelp12.TabIndex = 26
        Me.cmdHelp12.UseVisualStyleBackColor = False
        '
        'txtDato15
        '
        Me.txtDato15.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtDato15.Location = New System.Drawing.Point(261, 372)
        Me.txtDato15.MaxLength = 2
        Me.txtDato15.Name = "txtDato15"
        Me.txtDato15.Size = New System.Drawing.Size(43, 20)
        Me.txtDato15.TabIndex = 32
        Me.txtDato15.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'cmbDato14
        '
        Me.cmbDato14.FormattingEnabled = True
        Me.cmbDato14.Items.AddRange(New Object() {"A - Accredito", "B - Bonifico", "X - Altro"})
        Me.cmbDato14.Location = New System.Drawing.Point(261, 345)
        Me.cmbDato14.Name = "cmbDato14"
        Me.cmbDato14.Size = New System.Drawing.Size(118, 21)
        Me.cmbDato14.TabIndex = 30
        '
        'cmbDato13
        '
        Me.cmbDato13.FormattingEnabled = True
        Me.cmbDato13.Items.AddRange(New Object() {"I - Istantanea", "R - A più riprese"})
        Me.cmbDato13.Location = New System.Drawing.Point(261, 318)
        Me.cmbDato13.Name = "cmbDato13"
        Me.cmbDato13.Size = New System.Drawing.Size(118, 21)
        Me.cmbDato13.TabIndex = 28
        '
        'txtDato12
        '
        Me.txtDato12.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtDato12.Location = New System.Drawing.Point(261, 292)
        Me.txtDato12.MaxLength = 6
        Me.txtDato12.Name = "txtDato12"
        Me.txtDato12.Size = New System.Drawing.Size(69, 20)
        Me.txtDato12.TabIndex = 25
        Me.txtDato12.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtDato10
        '
        Me.txtDato10.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtDato10.Location = New System.Drawing.Point(261, 240)
        Me.txtDato10.MaxLength = 15
        Me.txtDato10.Name = "txtDato10"
        Me.txtDato10.Size = New System.Drawing.Size(92, 20)
        Me.txtDato10.TabIndex = 21
        Me.txtDato10.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'cmdHelp6
        '
        Me.cmdHelp6.BackColor = System.Drawing.SystemColors.Control
        Me.cmdHelp6.Image = CType(resources.GetObject("cmdHelp6.Image"), System.Drawing.Image)
        Me.cmdHelp6.Location = New System.Drawing.Point(301, 110)
        Me.cmdHelp6.Name = "cmdHelp6"
        Me.cmdHelp6.Size = New System.Drawing.Size(20, 20)
        Me.cmdHelp6.TabIndex = 10
        Me.cmdHelp6.UseVisualStyleBackColor = False
        '
        'txtDato6
        '
        Me.txtDato6.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtDato6.Location = New System.Drawing.Point(261, 110)
        Me.txtDato6.MaxLength = 2
        Me.txtDato6.Name = "txtDato6"
        Me.txtDato6.Size = New System.Drawing.Size(34, 20)
        Me.txtDato6.TabIndex = 9
        Me.txtDato6.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtDato7
        '
        Me.txtDato7.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtDato7.Location = New System.Drawing.Point(261, 136)
        Me.txtDato7.MaxLength = 12
        Me.txtDato7.Name = "txtDato7"
        Me.txtDato7.Size = New System.Drawing.Size(92, 20)
        Me.txtDato7.TabIndex = 12
        Me.txtDato7.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtDato8
        '
        Me.txtDato8.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtDato8.Location = New System.Drawing.Point(261, 189)
        Me.txtDato8.MaxLength = 13
        Me.txtDato8.Name = "txtDato8"
        Me.txtDato8.Size = New System.Drawing.Size(98, 20)
        Me.txtDato8.TabIndex = 17
        Me.txtDato8.Text = "0"
        Me.txtDato8.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'cmdHelp15
        '
        Me.cmdHelp15.BackColor = System.Drawing.SystemColors.Control
        Me.cmdHelp15.Image = CType(resources.GetObject("cmdHelp15.Image"), System.Drawing.Image)
        Me.cmdHelp15.Location = New System.Drawing.Point(310, 371)
        Me.cmdHelp15.Name = "cmdHelp15"
        Me.cmdHelp15.Size = New System.Drawing.Size(20, 20)
        Me.cmdHelp15.TabIndex = 33
        Me.cmdHelp15.UseVisualStyleBackColor = False
        '
        'cmbDato3
        '
        Me.cmbDato3.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbDato3.FormattingEnabled = True
        Me.cmbDato3.Items.AddRange(New Object() {"09", "10", "11", "12", "13"})
        Me.cmbDato3.Location = New System.Drawing.Point(261, 31)
        Me.cmbDato3.MaxLength = 2
        Me.cmbDato3.Name = "cmbDato3"
        Me.cmbDato3.Size = New System.Drawing.Size(59, 21)
        Me.cmbDato3.TabIndex = 3
        '
        'txtDato2
        '
        Me.txtDato2.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtDato2.Location = New System.Drawing.Point(261, 6)
        Me.txtDato2.MaxLength = 6
        Me.txtDato2.Name = "txtDato2"
        Me.txtDato2.Size = New System.Drawing.Size(53, 20)
        Me.txtDato2.TabIndex = 1
        Me.txtDato2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtDato4
        '
        Me.txtDato4.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtDato4.Location = New System.Drawing.Point(261, 58)
        Me.txtDato4.MaxLength = 6
        Me.txtDato4.Name = "txtDato4"
        Me.txtDato4.Size = New System.Drawing.Size(82, 20)
        Me.txtDato4.TabIndex = 5
        Me.txtDato4.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtDato5
        '
        Me.txtDato5.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtDato5.Location = New System.Drawing.Point(261, 84)
        Me.txtDato5.MaxLength = 5
        Me.txtDato5.Name = "txtDato5"
        Me.txtDato5.Size = New System.Drawing.Size(53, 20)
        Me.txtDato5.TabIndex = 7
        Me.txtDato5.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtDato9
        '
        Me.txtDato9.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtDato9.Location = New System.Drawing.Point(261, 214)
        Me.txtDato9.MaxLength = 13
        Me.txtDato9.Name = "txtDato9"
        Me.txtDato9.Size = New System.Drawing.Size(98, 20)
        Me.txtDato9.TabIndex = 19
        Me.txtDato9.Text = "0"
        Me.txtDato9.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.BackColor = System.Drawing.Color.White
        Me.Label18.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label18.Location = New System.Drawing.Point(11, 375)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(104, 13)
        Me.Label18.TabIndex = 31
        Me.Label18.Text = "Paese di pagamento"
        Me.Label18.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.BackColor = System.Drawing.Color.White
        Me.Label19.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label19.Location = New System.Drawing.Point(11, 348)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(97, 13)
        Me.Label19.TabIndex = 29
        Me.Label19.Text = "Modalità di incasso"
        Me.Label19.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.BackColor = System.Drawing.Color.White
        Me.Label20.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label20.Location = New System.Drawing.Point(11, 321)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(113, 13)
        Me.Label20.TabIndex = 27
        Me.Label20.Text = "Modalità di erogazione"
        Me.Label20.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.BackColor = System.Drawing.Color.White
        Me.Label21.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label21.Location = New System.Drawing.Point(11, 295)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(78, 13)
        Me.Label21.TabIndex = 24
        Me.Label21.Text = "Codice servizio"
        Me.Label21.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.BackColor = System.Drawing.Color.White
        Me.Label22.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label22.Location = New System.Drawing.Point(11, 269)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(121, 13)
        Me.Label22.TabIndex = 22
        Me.Label22.Text = "Riferimenti fattura - Data"
        Me.Label22.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.BackColor = System.Drawing.Color.White
        Me.Label23.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label23.Location = New System.Drawing.Point(11, 243)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(135, 13)
        Me.Label23.TabIndex = 20
        Me.Label23.Text = "Riferimenti fattura - Numero"
        Me.Label23.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.BackColor = System.Drawing.Color.White
        Me.Label24.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label24.Location = New System.Drawing.Point(12, 192)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(171, 13)
        Me.Label24.TabIndex = 16
        Me.Label24.Text = "Ammontare delle operazioni in euro"
        Me.Label24.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.BackColor = System.Drawing.Color.White
        Me.Label25.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label25.Location = New System.Drawing.Point(12, 166)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(134, 13)
        Me.Label25.TabIndex = 14
        Me.Label25.Text = "Denominazione (opzionale)"
        Me.Label25.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.BackColor = System.Drawing.Color.White
        Me.Label26.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label26.Location = New System.Drawing.Point(12, 141)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(110, 13)
        Me.Label26.TabIndex = 11
        Me.Label26.Text = "Fornitore - Codice IVA"
        Me.Label26.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label27
        '
        Me.Label27.AutoSize = True
        Me.Label27.BackColor = System.Drawing.Color.White
        Me.Label27.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label27.Location = New System.Drawing.Point(12, 114)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(82, 13)
        Me.Label27.TabIndex = 8
        Me.Label27.Text = "Fornitore - Stato"
        Me.Label27.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label28
        '
        Me.Label28.AutoSize = True
        Me.Label28.BackColor = System.Drawing.Color.White
        Me.Label28.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label28.Location = New System.Drawing.Point(12, 88)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(183, 13)
        Me.Label28.TabIndex = 6
        Me.Label28.Text = "Sezione 3 da rettificare - Progr. sez. 3"
        Me.Label28.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label29
        '
        Me.Label29.AutoSize = True
        Me.Label29.BackColor = System.Drawing.Color.White
        Me.Label29.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label29.Location = New System.Drawing.Point(12, 62)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(236, 13)
        Me.Label29.TabIndex = 4
        Me.Label29.Text = "Sezione 3 da rettificare - Protocollo dichiarazione"
        Me.Label29.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label30
        '
        Me.Label30.AutoSize = True
        Me.Label30.BackColor = System.Drawing.Color.White
        Me.Label30.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label30.Location = New System.Drawing.Point(12, 9)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(209, 13)
        Me.Label30.TabIndex = 0
        Me.Label30.Text = "Sezione 3 da rettificare - Sezione doganale"
        Me.Label30.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label31
        '
        Me.Label31.AutoSize = True
        Me.Label31.BackColor = System.Drawing.Color.White
        Me.Label31.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label31.Location = New System.Drawing.Point(12, 35)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(149, 13)
        Me.Label31.TabIndex = 2
        Me.Label31.Text = "Sezione 3 da rettificare - Anno"
        Me.Label31.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.White
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(12, 217)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(179, 13)
        Me.Label1.TabIndex = 18
        Me.Label1.Text = "Ammontare delle operazioni in valuta"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cmdHelp7
        '
        Me.cmdHelp7.BackColor = System.Drawing.SystemColors.Control
        Me.cmdHelp7.Image = CType(resources.GetObject("cmdHelp7.Image"), System.Drawing.Image)
        Me.cmdHelp7.Location = New System.Drawing.Point(359, 136)
        Me.cmdHelp7.Name = "cmdHelp7"
        Me.cmdHelp7.Size = New System.Drawing.Size(20, 20)
        Me.cmdHelp7.TabIndex = 13
        Me.cmdHelp7.UseVisualStyleBackColor = False
        '
        'txtDenominazione
        '
        Me.txtDenominazione.BackColor = System.Drawing.SystemColors.Window
        Me.txtDenominazione.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtDenominazione.Location = New System.Drawing.Point(261, 163)
        Me.txtDenominazione.MaxLength = 50
        Me.txtDenominazione.Name = "txtDenominazione"
        Me.txtDenominazione.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtDenominazione.Size = New System.Drawing.Size(275, 20)
        Me.txtDenominazione.TabIndex = 15
        '
        'cmdControlloVAT
        '
        Me.cmdControlloVAT.Image = CType(resources.GetObject("cmdControlloVAT.Image"), System.Drawing.Image)
        Me.cmdControlloVAT.Location = New System.Drawing.Point(399, 136)
        Me.cmdControlloVAT.Name = "cmdControlloVAT"
        Me.cmdControlloVAT.Size = New System.Drawing.Size(135, 20)
        Me.cmdControlloVAT.TabIndex = 37
        Me.cmdControlloVAT.Text = "&Controllo Codice IVA"
        Me.cmdControlloVAT.VisualStyle = Janus.Windows.UI.VisualStyle.Office2007
        '
        'dtpDato11
        '
        Me.dtpDato11.CustomFormat = "dd/MM/yy"
        Me.dtpDato11.DateFormat = Janus.Windows.CalendarCombo.DateFormat.Custom
        Me.dtpDato11.DropDownCalendar.VisualStyle = Janus.Windows.CalendarCombo.VisualStyle.Office2007
        Me.dtpDato11.Location = New System.Drawing.Point(261, 266)
        Me.dtpDato11.Name = "dtpDato11"
        Me.dtpDato11.Size = New System.Drawing.Size(92, 20)
        Me.dtpDato11.TabIndex = 23
        Me.dtpDato11.Value = New Date(2013, 1, 1, 0, 0, 0, 0)
        '
        'cmdHelp2
        '
        Me.cmdHelp2.BackColor = System.Drawing.SystemColors.Control
        Me.cmdHelp2.Image = CType(resources.GetObject("cmdHelp2.Image"), System.Drawing.Image)
        Me.cmdHelp2.Location = New System.Drawing.Point(320, 6)
        Me.cmdHelp2.Name = "cmdHelp2"
        Me.cmdHelp2.Size = New System.Drawing.Size(20, 20)
        Me.cmdHelp2.TabIndex = 39
        Me.cmdHelp2.UseVisualStyleBackColor = False
        '
        'frmINTRA2Quinquies
        '
        Me.AcceptButton = Me.cmdOK
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(546, 440)
        Me.ControlBox = False
        Me.Controls.Add(Me.cmdHelp2)
        Me.Controls.Add(Me.dtpDato11)
        Me.Controls.Add(Me.cmdControlloVAT)
        Me.Controls.Add(Me.cmdHelp7)
        Me.Controls.Add(Me.txtDenominazione)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Label18)
        Me.Controls.Add(Me.Label19)
        Me.Controls.Add(Me.Label20)
        Me.Controls.Add(Me.Label21)
        Me.Controls.Add(Me.Label22)
        Me.Controls.Add(Me.Label23)
        Me.Controls.Add(Me.Label24)
        Me.Controls.Add(Me.Label25)
        Me.Controls.Add(Me.Label26)
        Me.Controls.Add(Me.Label27)
        Me.Controls.Add(Me.Label28)
        Me.Controls.Add(Me.Label29)
        Me.Controls.Add(Me.Label30)
        Me.Controls.Add(Me.Label31)
        Me.Controls.Add(Me.txtDato9)
        Me.Controls.Add(Me.txtDato5)
        Me.Controls.Add(Me.txtDato4)
        Me.Controls.Add(Me.txtDato2)
        Me.Controls.Add(Me.cmbDato3)
        Me.Controls.Add(Me.cmdHelp15)
        Me.Controls.Add(Me.cmdHelp12)
        Me.Controls.Add(Me.txtDato15)
        Me.Controls.Add(Me.cmbDato14)
        Me.Controls.Add(Me.cmbDato13)
        Me.Controls.Add(Me.txtDato12)
        Me.Controls.Add(Me.txtDato10)
        Me.Controls.Add(Me.cmdHelp6)
        Me.Controls.Add(Me.txtDato6)
        Me.Controls.Add(Me.txtDato7)
        Me.Controls.Add(Me.txtDato8)
        Me.Controls.Add(Me.cmdCancel)
        Me.Controls.Add(Me.cmdOK)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmINTRA2Quinquies"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Mod. INTRA-2 QUINQUIES"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents cmdOK As Janus.Windows.EditControls.UIButton
    Friend WithEvents cmdCancel As Janus.Windows.EditControls.UIButton
    Friend WithEvents cmdHelp12 As System.Windows.Forms.Button
    Friend WithEvents txtDato15 As System.Windows.Forms.TextBox
    Friend WithEvents cmbDato14 As System.Windows.Forms.ComboBox
    Friend WithEvents cmbDato13 As System.Windows.Forms.ComboBox
    Friend WithEvents txtDato12 As System.Windows.Forms.TextBox
    Friend WithEvents txtDato10 As System.Windows.Forms.TextBox
    Friend WithEvents cmdHelp6 As System.Windows.Forms.Button
    Friend WithEvents txtDato6 As System.Windows.Forms.TextBox
    Friend WithEvents txtDato7 As System.Windows.Forms.TextBox
    Friend WithEvents txtDato8 As System.Windows.Forms.TextBox
    Friend WithEvents cmdHelp15 As System.Windows.Forms.Button
    Friend WithEvents cmbDato3 As System.Windows.Forms.ComboBox
    Friend WithEvents txtDato2 As System.Windows.Forms.TextBox
    Friend WithEvents txtDato4 As System.Windows.Forms.TextBox
    Friend WithEvents txtDato5 As System.Windows.Forms.TextBox
    Friend WithEvents txtDato9 As System.Windows.Forms.TextBox
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents Label26 As System.Windows.Forms.Label
    Friend WithEvents Label27 As System.Windows.Forms.Label
    Friend WithEvents Label28 As System.Windows.Forms.Label
    Friend WithEvents Label29 As System.Windows.Forms.Label
    Friend WithEvents Label30 As System.Windows.Forms.Label
    Friend WithEvents Label31 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents cmdHelp7 As System.Windows.Forms.Button
    Friend WithEvents txtDenominazione As System.Windows.Forms.TextBox
    Friend WithEvents cmdControlloVAT As Janus.Windows.EditControls.UIButton
    Friend WithEvents dtpDato11 As Janus.Windows.CalendarCombo.CalendarCombo
    Friend WithEvents cmdHelp2 As System.Windows.Forms.Button
End Class
