''' <summary>
''' A dialog for entering or editing one row of service data: member state and VAT code, amounts in
''' euro and in currency, number, date, service code, supply and payment modes and country of
''' payment. The caller loads basModulo.Dato and calls Rigo before showing the form. A confirmed
''' save runs ControllaDati, which checks the fields and looks codes up in the database. Salva then
''' writes them back into Dato, sets Dato(1) to "1" and returns DialogResult.OK. Leaving without
''' saving clears Dato(1). The lookup buttons go through frmRicerca and basModulo.RisultatoRicerca,
''' and the state code decides whether the currency amount is editable.
''' </summary>
Public Class frmINTRA2Quater

#Region " Codice generato da Progettazione Windows Form "

    Public Sub New()
        MyBase.New()

        'Chiamata richiesta da Progettazione Windows Form.
        InitializeComponent()
    End Sub

#End Region

    Private Modifica As Boolean = False
    ''' <summary>
    ''' Loads the controls from basModulo.Dato only when bModifica is True. If CliFor is True, only
    ''' the state and VAT code are loaded. If Ft is True, the number and date are also loaded.
    ''' </summary>
    Public Sub Rigo(ByVal bModifica As Boolean, ByVal CliFor As Boolean, ByVal Ft As Boolean)

        Modifica = bModifica

        ' Both amounts start at 0, so the caller sees 0 as the old amount for a new row. It also
        ' sees 0 as the new amount until Salva stores one.
        basModulo.DatoImportoVecchio = 0
        basModulo.DatoImportoNuovo = 0

        If Modifica = True Then

            txtDato2.Text = basModulo.Dato(2)
            txtDato3.Text = basModulo.Dato(3)

            If CliFor = False Then

                txtDato4.Text = basModulo.Dato(4)
                ' The IsNumeric guard leaves the old amount at 0 for non-numeric text instead of
                ' raising a conversion error.
                If IsNumeric(basModulo.Dato(4)) Then basModulo.DatoImportoVecchio = basModulo.Dato(4)
                txtDato5.Text = basModulo.Dato(5)
                txtDato6.Text = basModulo.Dato(6)
                ' Dato(7) is converted implicitly to a Date. Salva writes it back as
                ' day/month/two-digit-year text, so a round trip depends on that text parsing
                ' again here.
                dtpDato7.Value = basModulo.Dato(7)
                txtDato8.Text = basModulo.Dato(8)
                cmbDato9.Text = basModulo.Dato(9)
                cmbDato10.Text = basModulo.Dato(10)
                txtDato11.Text = basModulo.Dato(11)

            Else

                Modifica = False

            End If

            If Ft = True Then

                txtDato6.Text = basModulo.Dato(6)
                dtpDato7.Value = basModulo.Dato(7)

                Modifica = False

            End If

            ' Fills the denomination for the loaded state and VAT pair and warns if the code's
            ' format is invalid.
            Call Denominazione_CLIFOR()

        End If

    End Sub

    Private Sub cmdOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOK.Click

        ' The dialog closes only when validation passes. Otherwise focus stays on the first field
        ' that failed.
        If ControllaDati() = True Then

            Call Salva()

            Me.Close()
            Me.Dispose()

        End If

    End Sub

    Private Sub cmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancel.Click

        Select Case MsgBox("Salvare prima di uscire?", MsgBoxStyle.YesNoCancel + MsgBoxStyle.Question, Me.Text)

            Case MsgBoxResult.No

                ' Clearing Dato(1) tells the caller that no row was saved, because Salva sets it
                ' to "1".
                basModulo.Dato(1) = ""

                Me.Close()
                Me.Dispose()

                Me.DialogResult = DialogResult.Cancel

            Case MsgBoxResult.Yes

                ' Saving from the prompt goes through the same validation as OK. On failure the
                ' dialog stays open on the offending field.
                If ControllaDati() = True Then

                    Call Salva()

                    Me.Close()
                    Me.Dispose()

                End If

            Case Else

                ' Cancel in the message box keeps the dialog open for editing, leaving Dato
                ' untouched.
                Me.DialogResult = DialogResult.None

        End Select

    End Sub

    ''' <summary>
    ''' Copies each control back into the Dato slot that Rigo read it from. The date is stored as
    ''' text with a two-digit year.
    ''' </summary>
    Private Sub Salva()

        basModulo.Dato(1) = "1"
        basModulo.Dato(2) = txtDato2.Text
        basModulo.Dato(3) = txtDato3.Text
        basModulo.Dato(4) = txtDato4.Text
        ' A non-numeric amount leaves DatoImportoNuovo at the 0 set by Rigo.
        If IsNumeric(basModulo.Dato(4)) Then basModulo.DatoImportoNuovo = basModulo.Dato(4)
        basModulo.Dato(5) = txtDato5.Text
        basModulo.Dato(6) = txtDato6.Text
        basModulo.Dato(7) = Format(dtpDato7.Value, "dd/MM/yy")
        basModulo.Dato(8) = txtDato8.Text
        basModulo.Dato(9) = cmbDato9.Text
        basModulo.Dato(10) = cmbDato10.Text
        basModulo.Dato(11) = txtDato11.Text

        ' Stores the state, VAT code and the shown denomination through SalvaCliFor.
        basModulo.SalvaCliFor(basModulo.Dato(2), basModulo.Dato(3), txtDenominazione.Text)

        Me.DialogResult = DialogResult.OK

    End Sub

    ''' <summary>
    ''' One handler serves four lookup buttons and tells them apart by button Name. Each opens
    ''' frmRicerca on one table. A non-empty RisultatoRicerca is copied into the field and focus
    ''' moves on. An empty result returns focus to the field.
    ''' </summary>
    Private Sub cmdHelp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdHelp2.Click, cmdHelp11.Click, _
                                                                                                    cmdHelp8.Click, cmdHelp3.Click

        Select Case CType(sender, Button).Name

            Case "cmdHelp2"

                frmRicerca.CostruisciRicerca("STATO", "")
                frmRicerca.ShowDialog()

                If Not basModulo.RisultatoRicerca = "" Then

                    txtDato2.Text = basModulo.RisultatoRicerca
                    txtDato3.Focus()

                Else

                    txtDato2.Focus()

                End If

            Case "cmdHelp3"

                frmRicerca.CostruisciRicerca("ANA_CLI_FOR", "")
                frmRicerca.ShowDialog()

                If Not basModulo.RisultatoRicerca = "" Then

                    ' The customer/supplier lookup returns two values: RisultatoRicerca becomes
                    ' the state code and RisultatoRicerca1 the VAT code. Setting txtDato2 also
                    ' fires its TextChanged handler, which re-evaluates the currency amount field.
                    txtDato2.Text = basModulo.RisultatoRicerca
                    txtDato3.Text = basModulo.RisultatoRicerca1
                    Call Denominazione_CLIFOR()
                    txtDato4.Focus()

                Else

                    txtDato3.Focus()

                End If


            Case "cmdHelp8"

                frmRicerca.CostruisciRicerca("CODICE_SERVIZIO", "")
                frmRicerca.ShowDialog()

                If Not basModulo.RisultatoRicerca = "" Then

                    txtDato8.Text = basModulo.RisultatoRicerca
                    cmbDato9.Focus()

                Else

                    txtDato8.Focus()

                End If

            Case "cmdHelp11"

                frmRicerca.CostruisciRicerca("PAESI_INTERNAZIONALI", "")
                frmRicerca.ShowDialog()

                If Not basModulo.RisultatoRicerca = "" Then

                    txtDato11.Text = basModulo.RisultatoRicerca
                    txtDato11.Focus()

                Else

                    txtDato11.Focus()

                End If
        End Select

    End Sub

    ''' <summary>
    ''' Checks the fields in order and stops at the first failure, showing a message and focusing
    ''' that field. It returns True only when every check passes. Each code lookup opens a
    ''' forward-only, read-only recordset on Base and treats EOF as "not in archive".
    ''' </summary>
    Private Function ControllaDati() As Boolean
        On Error GoTo vbErrorHandler

        Dim rec As New ADODB.Recordset
        Dim blnOK As Boolean = False

        ControllaDati = True

        If Trim(txtDato2.Text) = "" Then

            MsgBox("Campo 'Stato' obbligatorio.", MsgBoxStyle.Exclamation, "Controllo")
            txtDato2.Focus()

            ControllaDati = False

            Exit Function

        End If

        ' Quotes are doubled so the code fits inside the SQL literal.
        rec.Open("SELECT CODICE FROM STATO WHERE CODICE='" & Replace(txtDato2.Text, "'", "''") & "'", Base, ADODB.CursorTypeEnum.adOpenForwardOnly, ADODB.LockTypeEnum.adLockReadOnly)

        If rec.EOF = True Then
            MsgBox("Campo 'Stato' inesistente in archivio.", MsgBoxStyle.Exclamation, "Controllo")
            rec.Close()
            txtDato2.Focus()
            ControllaDati = False
            Exit Function
        Else
            rec.Close()
        End If

        If Trim(txtDato3.Text) = "" Then

            MsgBox("Campo 'Codice IVA' obbligatorio.", MsgBoxStyle.Exclamation, "Controllo")
            txtDato3.Focus()

            ControllaDati = False

            Exit Function

        End If

        ' A badly formatted VAT code is only a warning, and answering Yes accepts it. The default
        ' button is No, so pressing Enter rejects it.
        If Not basModulo.ControlloCodiceIVAEuropeo(txtDato2.Text, txtDato3.Text) Then
            If MsgBox("Codice IVA formalmente errato. Continuare?", MsgBoxStyle.Exclamation + MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2, "Controllo Partita IVA Europeo") = MsgBoxResult.No Then
                txtDato3.Focus()
                ControllaDati = False
                Exit Function
            End If
        End If

        ' The text is compared numerically, so an amount of zero is rejected. Text that cannot be
        ' converted to a number raises an error, and vbErrorHandler rejects the row.
        If txtDato4.Text = 0 Then

            MsgBox("Campo 'Ammontare delle operazioni in euro' obbligatorio.", MsgBoxStyle.Exclamation, "Controllo")
            txtDato4.Focus()

            ControllaDati = False

            Exit Function

        End If

        ' The currency amount is required only while the field is enabled, which depends on the
        ' state code through AbilitaCampoImportoInValuta.
        If txtDato5.Enabled = True Then

            If Not txtDato4.Text = 0 Then
                If txtDato5.Text = 0 Then

                    MsgBox("Campo 'Ammontare delle operazioni in valuta' obbligatorio.", MsgBoxStyle.Exclamation, "Controllo")
                    txtDato5.Focus()

                    ControllaDati = False

                    Exit Function

                End If
            End If
        End If

        If Trim(txtDato6.Text) = "" Then

            MsgBox("Campo 'Numero.' obbligatorio.", MsgBoxStyle.Exclamation, "Controllo")
            txtDato6.Focus()

            ControllaDati = False

            Exit Function

        End If

        If Trim(txtDato8.Text) = "" Then

            MsgBox("Campo 'Codice servizio' obbligatorio.", MsgBoxStyle.Exclamation, "Controllo")
            txtDato8.Focus()

            ControllaDati = False

            Exit Function

        End If

        rec.Open("SELECT CODICE FROM CODICE_SERVIZIO WHERE CODICE='" & Replace(txtDato8.Text, "'", "''") & "'", Base, ADODB.CursorTypeEnum.adOpenForwardOnly, ADODB.LockTypeEnum.adLockReadOnly)

        If rec.EOF = True Then
            MsgBox("Campo 'Codice servizio' inesistente in archivio.", MsgBoxStyle.Exclamation, "Controllo")
            rec.Close()
            txtDato8.Focus()
            ControllaDati = False
            Exit Function
        Else
            rec.Close()
        End If

        blnOK = False

        ' The supply mode must equal one of these two combo strings exactly, so typed variants
        ' fail.
        If cmbDato9.Text = "I - Istantanea" Then blnOK = True
        If cmbDato9.Text = "R - A più riprese" Then blnOK = True

        If blnOK = False Then

            MsgBox("Campo 'Modalità di erogazione' non valido.", MsgBoxStyle.Exclamation, "Controllo")
            cmbDato9.Focus()

            ControllaDati = False

            Exit Function

        End If

        blnOK = False

        ' The payment mode is accepted only as one of these three exact strings.
        If cmbDato10.Text = "A - Accredito" Then blnOK = True
        If cmbDato10.Text = "B - Bonifico" Then blnOK = True
        If cmbDato10.Text = "X - Altro" Then blnOK = True


        If blnOK = False Then

            MsgBox("Campo 'Modalità di incasso' non valido.", MsgBoxStyle.Exclamation, "Controllo")
            cmbDato10.Focus()

            ControllaDati = False

            Exit Function

        End If

        ' The country of payment is optional and is looked up only when it is not blank.
        If Not Trim(txtDato11.Text) = "" Then

            rec.Open("SELECT CODICE FROM PAESI_INTERNAZIONALI WHERE CODICE='" & Replace(txtDato11.Text, "'", "''") & "'", Base, ADODB.CursorTypeEnum.adOpenForwardOnly, ADODB.LockTypeEnum.adLockReadOnly)

            If rec.EOF = True Then
                MsgBox("Campo 'Paese di pagamento' inesistente in archivio.", MsgBoxStyle.Exclamation, "Controllo")
                rec.Close()
                txtDato11.Focus()
                ControllaDati = False
                Exit Function
            Else
                rec.Close()
            End If

        End If

        Exit Function
' Reached by any runtime error in the checks above, including a failed recordset open.
vbErrorHandler:
        Call GestioneERRORE(Me.Text)
        ' An error reported by GestioneERRORE rejects the row.
        ControllaDati = False

    End Function

    ''' <summary>
    ''' In both amount fields a typed period becomes a comma. A minus sign is replaced with Chr(0),
    ''' so negative amounts cannot be typed.
    ''' </summary>
    Private Sub txtDato_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtDato4.KeyPress, txtDato5.KeyPress

        If e.KeyChar = "." Then

            e.KeyChar = ","

        End If

        If e.KeyChar = "-" Then

            e.KeyChar = Chr(0)

        End If

    End Sub

    ''' <summary>
    ''' Leaving either amount field replaces its text with the value returned by ArrotondaImporto.
    ''' </summary>
    Private Sub txtDato_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtDato4.LostFocus, txtDato5.LostFocus

        Select Case CType(sender, TextBox).Name

            Case "txtDato4"

                txtDato4.Text = basModulo.ArrotondaImporto(txtDato4.Text)

            Case "txtDato5"

                txtDato5.Text = basModulo.ArrotondaImporto(txtDato5.Text)


        End Select

    End Sub

    ''' <summary>
    ''' Runs when the state or VAT code field loses focus, and is also called from Rigo and the
    ''' customer lookup. It does nothing unless both fields are filled. If no row or a null
    ''' DENOMINAZIONE comes back, the previous denomination text is kept.
    ''' </summary>
    Private Sub Denominazione_CLIFOR() Handles txtDato2.LostFocus, txtDato3.LostFocus

        On Error GoTo vbErrorHandler

        Dim rec As New ADODB.Recordset

        If Not Trim(txtDato2.Text) = "" And Not Trim(txtDato3.Text) = "" Then

            rec.Open("SELECT DENOMINAZIONE FROM [ANA_CLI_FOR] WHERE CODICESTATO='" & FmtSQLPar(txtDato2.Text) _
                       & "' AND CODICEIVA='" & FmtSQLPar(txtDato3.Text) & "'", Base, ADODB.CursorTypeEnum.adOpenForwardOnly, ADODB.LockTypeEnum.adLockReadOnly)

            If rec.EOF = False Then

                If Not IsDBNull(rec.Fields("DENOMINAZIONE").Value) Then

                    txtDenominazione.Text = rec.Fields("DENOMINAZIONE").Value

                End If

            End If

            rec.Close()

            ' Warns about format only. Unlike ControllaDati, it never blocks the user.
            If Not basModulo.ControlloCodiceIVAEuropeo(txtDato2.Text, txtDato3.Text) Then
                MsgBox("Codice IVA formalmente errato.", MsgBoxStyle.Exclamation, "Controllo Partita IVA Europeo")
            End If

        End If

        Exit Sub
vbErrorHandler:
        Call GestioneERRORE(Me.Text)
        ' Resume Next continues with the statement after the one that failed. Each error is
        ' reported through GestioneERRORE instead of aborting the remaining steps.
        Resume Next

    End Sub

    ''' <summary>
    ''' Checks the state and VAT code pair through clsControlloVAT2013.ControlloVat, showing a wait
    ''' cursor while it works. It needs both fields to be filled.
    ''' </summary>
    Private Sub cmdControlloVAT_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdControlloVAT.Click

        Dim objControlloVAT As New clsControlloVAT2013.ControlloVat

        Me.Cursor = Cursors.WaitCursor

        If Not Trim(txtDato2.Text) = "" And Not Trim(txtDato3.Text) = "" Then

            If objControlloVAT.ControlloPartitaIVA(txtDato2.Text, txtDato3.Text) Then

                MsgBox("Codice IVA Corretto.", MsgBoxStyle.Information, "Controllo Partita IVA Europeo")

            Else
                ' A non-empty error text from the checker is shown as a critical message. An empty
                ' text means the code was simply judged wrong.
                If Not Len(objControlloVAT.RestituisciErrorePIVA()) = 0 Then

                    ' The cursor is restored before this message box so it does not stay a wait
                    ' cursor while the box is open.
                    Me.Cursor = Cursors.Default

                    MsgBox(objControlloVAT.RestituisciErrorePIVA(), MsgBoxStyle.Critical, "Controllo Partita IVA Europeo")

                Else

                    MsgBox("Codice IVA errato.", MsgBoxStyle.Exclamation, "Controllo Partita IVA Europeo")

                End If
            End If
        Else

            MsgBox("Dati insufficienti per fare il controllo del codice iva.", MsgBoxStyle.Exclamation, "Controllo Partita IVA Europeo")
            ' When both fields are blank, focus ends on the VAT code field because that Focus call
            ' runs last.
            If Trim(txtDato2.Text) = "" Then txtDato2.Focus()
            If Trim(txtDato3.Text) = "" Then txtDato3.Focus()

        End If

        Me.Cursor = Cursors.Default

    End Sub

    Private Sub txtDato2_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtDato2.TextChanged

        ' Re-evaluated on every change, including text set by Rigo and by the lookups.
        txtDato5.Enabled = AbilitaCampoImportoInValuta(txtDato2.Text)
    End Sub

    ''' <summary>
    ''' Returns True only when the state code matches one of the listed codes; for example "PL"
    ''' enables the currency amount and "FR" disables it.
    ''' </summary>
    Private Function AbilitaCampoImportoInValuta(ByVal CodiceStato As String) As Boolean

        AbilitaCampoImportoInValuta = False

        Select Case CodiceStato

            Case "BG", "CZ", "DK", "EE", "GB", "HU", "HR", "LT", "LV", "PL", "RO", "SE"

                AbilitaCampoImportoInValuta = True

            Case Else

                AbilitaCampoImportoInValuta = False

        End Select

    End Function

End Class
