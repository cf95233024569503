''' <summary>
''' Edits one row held in the shared Dato array, entries 1 to 14, through a dialog that the caller
''' reads back from Dato. Rigo copies Dato into the controls before the form is shown, and Load
''' gives new rows a default year. OK, or Yes when cancelling, runs ControllaDati, which checks
''' required fields and looks codes up in database tables through the shared Base connection. Salva
''' then copies the controls back into Dato, marks Dato(1) with "1", records the new amount in
''' DatoImportoNuovo and sets DialogResult to OK. Answering No clears Dato(1) instead. The search
''' buttons fill fields from frmRicerca through the shared RisultatoRicerca values, and a state plus
''' VAT code fills the name from ANA_CLI_FOR.
''' </summary>
Public Class frmINTRA1Quinquies

    ''' <summary>
    ''' True only while an existing row is being edited; Load reads it to decide whether to
    ''' overwrite the year with its default.
    ''' </summary>
    Private Modifica As Boolean = False

    ''' <summary>
    ''' When bModifica is False nothing is copied and the controls keep their designer values.
    ''' CliFor True loads only state and VAT code (entries 6 and 7) and switches Modifica off. Ft
    ''' True also loads number and date and switches Modifica off too. The name lookup then runs
    ''' from the loaded state and code.
    ''' </summary>
    Public Sub Rigo(ByVal bModifica As Boolean, ByVal CliFor As Boolean, ByVal Ft As Boolean)

        Modifica = bModifica
        ' Both amounts start at 0 for every call, so a row that is new, or whose amount is not
        ' numeric, leaves them at 0.
        DatoImportoVecchio = 0
        DatoImportoNuovo = 0

        If Modifica Then
            txtDato6.Text = Dato(6)
            txtDato7.Text = Dato(7)
            If CliFor = False Then
                txtDato2.Text = Dato(2)
                ' Pads the stored year to two digits, e.g. "9" becomes "09", so it matches the
                ' combo texts that ControllaDati accepts.
                If IsNumeric(Dato(3)) Then cmbDato3.Text = Format(CInt(Dato(3)), "00")
                txtDato4.Text = Dato(4)
                txtDato5.Text = Dato(5)
                txtDato8.Text = Dato(8)
                ' Keeps the amount the row had before editing, to sit beside DatoImportoNuovo set
                ' by Salva.
                If IsNumeric(Dato(8)) Then DatoImportoVecchio = Dato(8)
                txtDato9.Text = Dato(9)
                If IsDate(Dato(10)) Then
                    dtpDato10.Value = Dato(10)
                Else
                    ' A stored date that is not valid falls back to a fixed date, because the
                    ' picker cannot hold an empty value.
                    dtpDato10.Value = "01/01/2013"
                End If
                txtDato11.Text = Dato(11)
                cmbDato12.Text = Dato(12)
                cmbDato13.Text = Dato(13)
                txtDato14.Text = Dato(14)

            Else
                Modifica = False
            End If

            ' Checked independently of CliFor, so with both flags True the number and date are
            ' added to the state and code.
            If Ft = True Then
                txtDato9.Text = Dato(9)
                If IsDate(Dato(10)) Then
                    dtpDato10.Value = Dato(10)
                Else
                    dtpDato10.Value = "01/01/2013"
                End If
                Modifica = False
            End If

            'richiamo la funzione per ricavarmi il campo denominazione dall'anagrafica clifor (senza ricercare perchè ho tutto i dati necessari alla ricerca
            'sul file record
            Call Denominazione_CLIFOR()

        End If
    End Sub

    Private Sub cmdOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOK.Click
        'controllo i dati prima di darli in out
        If ControllaDati() = False Then
            'errore riscontrato
        Else
            'tutto OK
            Call Salva()
            Me.Close()
            Me.Dispose()
        End If
    End Sub

    Private Sub cmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
        ' No discards the edits and clears Dato(1), the saved flag that Salva sets to "1"; Yes
        ' follows the same path as OK.
        Select Case MsgBox("Salvare prima di uscire?", MsgBoxStyle.YesNoCancel + MsgBoxStyle.Question, Me.Text)
            Case Microsoft.VisualBasic.MsgBoxResult.No
                Dato(1) = ""
                Me.Close()
                Me.Dispose()
                Me.DialogResult = Windows.Forms.DialogResult.Cancel
            Case Microsoft.VisualBasic.MsgBoxResult.Yes
                If ControllaDati() = False Then
                    'errore riscontrato
                Else
                    'tutto OK
                    Call Salva()
                    Me.Close()
                    Me.Dispose()
                End If
            ' Cancel in the message box leaves Dato untouched and keeps the dialog open.
            Case Else
                Me.DialogResult = Windows.Forms.DialogResult.None
        End Select
    End Sub

    Private Sub Salva()

        ' "1" in Dato(1) marks the row as saved; cmdCancel_Click clears it when the user discards.
        Dato(1) = "1"
        Dato(2) = txtDato2.Text
        Dato(3) = cmbDato3.Text
        Dato(4) = txtDato4.Text
        Dato(5) = txtDato5.Text
        Dato(6) = txtDato6.Text
        Dato(7) = txtDato7.Text
        Dato(8) = txtDato8.Text
        If IsNumeric(Dato(8)) Then DatoImportoNuovo = Dato(8)
        Dato(9) = txtDato9.Text

        ' The date is only stored when both state and VAT code are filled, the same condition
        ' under which ControllaDati checks the number and later fields; otherwise it is saved
        ' empty. The format yields a two-digit day, month and year separated by slashes.
        If Trim(Dato(6)) <> "" And Trim(Dato(7)) <> "" Then
            Dato(10) = Format(dtpDato10.Value, "dd/MM/yy")
        Else
            Dato(10) = ""
        End If

        Dato(11) = txtDato11.Text
        Dato(12) = cmbDato12.Text
        Dato(13) = cmbDato13.Text
        Dato(14) = txtDato14.Text

        SalvaCliFor(Dato(6), Dato(7), txtDenominazione.Text)

        ' Set before the caller's Close, so a dialog opened with ShowDialog returns OK after a
        ' successful save.
        Me.DialogResult = Windows.Forms.DialogResult.OK
    End Sub

    Private Sub cmdHelp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdHelp14.Click, cmdHelp2.Click, cmdHelp6.Click, cmdHelp7.Click, cmdHelp11.Click
        ' Dispatch is by control name, so renaming a help button stops its case from matching
        ' without any error.
        Select Case CType(sender, Button).Name
            Case "cmdHelp2"

                Call frmRicerca.CostruisciRicerca("SEZIONI_DOGANALI", "")
                frmRicerca.ShowDialog()
                ' An empty result means the search closed without a choice; focus goes back to the
                ' field so it can be typed by hand.
                If RisultatoRicerca <> "" Then
                    txtDato2.Text = RisultatoRicerca
                    cmbDato3.Focus()
                Else
                    txtDato2.Focus()
                End If

            Case "cmdHelp6"

                Call frmRicerca.CostruisciRicerca("STATO", "")
                frmRicerca.ShowDialog()
                If RisultatoRicerca <> "" Then
                    txtDato6.Text = RisultatoRicerca
                    txtDato7.Focus()
                Else
                    txtDato6.Focus()
                End If

            Case "cmdHelp7"

                Call frmRicerca.CostruisciRicerca("ANA_CLI_FOR", "")
                frmRicerca.ShowDialog()
                If RisultatoRicerca <> "" Then
                    ' The customer/supplier search returns two values, the state code in
                    ' RisultatoRicerca and the VAT code in RisultatoRicerca1.
                    txtDato6.Text = RisultatoRicerca
                    txtDato7.Text = RisultatoRicerca1
                    'lancio la ricerca per suggerimento denominazione
                    Call Denominazione_CLIFOR()
                    txtDato8.Focus()
                Else
                    txtDato7.Focus()
                End If

            Case "cmdHelp11"

                Call frmRicerca.CostruisciRicerca("CODICE_SERVIZIO", "")
                frmRicerca.ShowDialog()
                If RisultatoRicerca <> "" Then
                    txtDato11.Text = RisultatoRicerca
                    cmbDato12.Focus()
                Else
                    txtDato11.Focus()
                End If

            Case "cmdHelp14"

                Call frmRicerca.CostruisciRicerca("PAESI_INTERNAZIONALI", "")
                frmRicerca.ShowDialog()
                If RisultatoRicerca <> "" Then
                    txtDato14.Text = RisultatoRicerca
                    ' Both branches focus the same field, since it is the last one on the form.
                    txtDato14.Focus()
                Else
                    txtDato14.Focus()
                End If

        End Select
    End Sub

    Private Function ControllaDati() As Boolean
        ' The result starts as True. Reaching Exit Function counts as valid. An explicit Return
        ' False, or an error reported by GestioneERRORE, rejects.
        On Error GoTo Errore_Gestione
        ' One recordset is reused for each lookup, so every Open is followed by a Close on both
        ' the found and the not-found branch before it can be opened again.
        Dim Riscontro As New ADODB.Recordset
        Dim Trovato As Boolean = False
        ControllaDati = True

        'Campo 12 Sezione doganale
        'controllo della presenza del campo nell'anagrafica
        If Trim(txtDato2.Text) = "" Then
            MsgBox("Campo 'Sezione doganale' obbligatorio.", MsgBoxStyle.Exclamation, "Controllo")
            txtDato2.Focus()
            Return False
        Else
            'controllo nell'anagrafica se presente il CODICE
            Riscontro.Open("SELECT CODICE FROM SEZIONI_DOGANALI WHERE CODICE='" & Replace(txtDato2.Text, "'", "''") & "'", Base, ADODB.CursorTypeEnum.adOpenDynamic, ADODB.LockTypeEnum.adLockOptimistic)
            If Riscontro.EOF Then
                MsgBox("Campo 'Sezione doganale' inesistente in archivio.", MsgBoxStyle.Exclamation, "Controllo")
                Riscontro.Close()
                txtDato2.Focus()
                Return False
            Else
                Riscontro.Close()
            End If
            Trovato = False
        End If

        ' Only the years "09" to "13" are accepted; Trovato was reset just before, so any other
        ' text fails.
        If cmbDato3.Text = "09" Then Trovato = True
        If cmbDato3.Text = "10" Then Trovato = True
        If cmbDato3.Text = "11" Then Trovato = True
        If cmbDato3.Text = "12" Then Trovato = True
        If cmbDato3.Text = "13" Then Trovato = True

        If Trovato = False Then
            MsgBox("Campo 'Anno' non valido.", MsgBoxStyle.Exclamation, "Controllo")
            cmbDato3.Focus()
            Return False
        End If

        'Campo 13 protocollo-progressivo rettificato
        'Protocollo Dikiarazione
        If Trim(txtDato4.Text) = "" Then
            MsgBox("Campo 'Protocollo dichiarazione' obbligatorio.", MsgBoxStyle.Exclamation, "Controllo")
            txtDato4.Focus()
            Return False
        End If

        'Progressivo sezione 3
        If Trim(txtDato5.Text) = "" Then
            MsgBox("Campo 'Prog. sez. 3' obbligatorio.", MsgBoxStyle.Exclamation, "Controllo")
            txtDato5.Focus()
            Return False
        End If

        ' When either the state or the VAT code is blank, every check below is skipped and the row
        ' passes after protocol and progressive.
        If Trim(txtDato6.Text) <> "" And Trim(txtDato7.Text) <> "" Then
            'Campo 14 sezione 2 Acquirente codice IVA
            'controllo formale del campo PAESE
            If Trim(txtDato7.Text) <> "" Then
                If ControlloCodiceIVAEuropeo(txtDato6.Text, txtDato7.Text) = False Then
                    ' A formally wrong VAT code is only a warning; the user can continue, and No
                    ' is the default button.
                    If MsgBox("Codice IVA formalmente errato. Continuare?", MsgBoxStyle.YesNo Or MsgBoxStyle.Exclamation Or MsgBoxStyle.Question Or MsgBoxStyle.DefaultButton2, "Controllo Partita IVA Europeo") = MsgBoxResult.No Then
                        txtDato7.Focus()
                        Return False
                    End If
                End If
            End If
            'Campo 15 Sezione 2 Ammontare delle operazioni in euro
            If txtDato8.Text = 0 Then
                MsgBox("Campo 'Ammontare delle operazioni in euro' obbligatorio.", MsgBoxStyle.Exclamation, "Controllo")
                txtDato8.Focus()
                Return False
            End If

            'Fatture num DATA
            'controllo della presenza del campo nell'anagrafica
            If Trim(txtDato9.Text) = "" Then
                MsgBox("Campo 'Numero.' obbligatorio.", MsgBoxStyle.Exclamation, "Controllo")
                txtDato9.Focus()
                Return False
            End If

            'Definizione dell'artico campo 4.14 e 5.4
            'controllo della presenza del campo nell'anagrafica
            If Trim(txtDato11.Text) = "" Then
                MsgBox("Campo 'Codice servizio' obbligatorio.", MsgBoxStyle.Exclamation, "Controllo")
                txtDato11.Focus()
                Return False
            End If
            If Trim(txtDato11.Text) <> "" Then
                Riscontro.Open("SELECT CODICE FROM CODICE_SERVIZIO WHERE CODICE='" & Replace(txtDato11.Text, "'", "''") & "'", Base, ADODB.CursorTypeEnum.adOpenDynamic, ADODB.LockTypeEnum.adLockOptimistic)
                If Riscontro.EOF Then
                    MsgBox("Campo 'Codice servizio' inesistente in archivio.", MsgBoxStyle.Exclamation, "Controllo")
                    Riscontro.Close()
                    txtDato11.Focus()
                    Return False
                Else
                    Riscontro.Close()
                End If
                Trovato = False
            End If

            'Modalità di erogazione del servizio Campo 16	 Sezione 4
            If cmbDato12.Text = "I - Istantanea" Then Trovato = True
            If cmbDato12.Text = "R - A più riprese" Then Trovato = True
            If Trovato = False Then
                MsgBox("Campo 'Modalità di erogazione' non valido.", MsgBoxStyle.Exclamation, "Controllo")
                cmbDato12.Focus()
                Return False
            End If
            Trovato = False

            'Modalità di incasso Campo 17  Sezione 4
            If cmbDato13.Text = "A - Accredito" Then Trovato = True
            If cmbDato13.Text = "B - Bonifico" Then Trovato = True
            If cmbDato13.Text = "X - Altro" Then Trovato = True
            If Trovato = False Then
                MsgBox("Campo 'Modalità di incasso' non valido.", MsgBoxStyle.Exclamation, "Controllo")
                cmbDato13.Focus()
                Return False
            End If

            'Paese del pagamento Campo 17  Sezione 4
            If Trim(txtDato14.Text) <> "" Then
                Riscontro.Open("SELECT CODICE FROM PAESI_INTERNAZIONALI WHERE CODICE='" & Replace(txtDato14.Text, "'", "''") & "'", Base, ADODB.CursorTypeEnum.adOpenDynamic, ADODB.LockTypeEnum.adLockOptimistic)
                If Riscontro.EOF Then
                    MsgBox("Campo 'Paese di pagamento' inesistente in archivio.", MsgBoxStyle.Exclamation, "Controllo")
                    Riscontro.Close()
                    txtDato14.Focus()
                    Return False
                Else
                    Riscontro.Close()
                End If
            End If

        End If
        Exit Function
' Any runtime error is reported and the row is rejected, so Salva never runs after a failed check.
Errore_Gestione:
        GestioneERRORE(Me.Text)
        ControllaDati = False
    End Function

    Private Sub txtDato_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtDato2.KeyPress, txtDato4.KeyPress, txtDato5.KeyPress, txtDato8.KeyPress
        ' Turns the dot into a comma as decimal separator and blocks the minus sign by replacing
        ' it with the null character, so negative amounts cannot be typed.
        If e.KeyChar = "." Then
            e.KeyChar = ","
        End If
        If e.KeyChar = "-" Then
            e.KeyChar = Chr(0)
        End If
    End Sub

    Private Sub txtDato_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtDato2.LostFocus, txtDato4.LostFocus, txtDato5.LostFocus, txtDato8.LostFocus

        Select Case CType(sender, TextBox).Name

            Case "txtDato8"
                ' Rounds the amount when the field is left, so the value later saved by Salva is
                ' the rounded text.
                txtDato8.Text = ArrotondaImporto(txtDato8.Text)

        End Select
    End Sub

    Private Sub frmINTRA1Quinquies_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        If Modifica = False Then
            ' New rows default to the latest year in the accepted range "09" to "13". If Rigo ran
            ' before the form loaded with CliFor or Ft True, Modifica is False and this default
            ' also applies.
            cmbDato3.Text = "13"
        End If
    End Sub

    ''' <summary>
    ''' Runs when either state or VAT code loses focus, and is also called from Rigo and after the
    ''' customer/supplier search. With both fields filled it copies the matching name from
    ''' ANA_CLI_FOR; when no row matches or the name is null, the name already shown stays. The
    ''' format warning here does not block anything.
    ''' </summary>
    Private Sub Denominazione_CLIFOR() Handles txtDato6.LostFocus, txtDato7.LostFocus

        On Error GoTo Errore_Gestione
        Dim Riscontro As New ADODB.Recordset

        If Trim(txtDato6.Text) <> "" And Trim(txtDato7.Text) <> "" Then
            'Codice stato
            Riscontro.Open("SELECT DENOMINAZIONE FROM [ANA_CLI_FOR] WHERE CODICESTATO='" & FmtSQLPar(txtDato6.Text) & "' AND CODICEIVA='" & FmtSQLPar(txtDato7.Text) & "'", Base, ADODB.CursorTypeEnum.adOpenDynamic, ADODB.LockTypeEnum.adLockOptimistic)
            If Not Riscontro.EOF Then
                If Not IsDBNull(Riscontro.Fields("DENOMINAZIONE").Value) Then
                    txtDenominazione.Text = Riscontro.Fields("DENOMINAZIONE").Value
                End If
            End If
            Riscontro.Close()
            If ControlloCodiceIVAEuropeo(txtDato6.Text, txtDato7.Text) = False Then
                MsgBox("Codice IVA formalmente errato.", MsgBoxStyle.Exclamation, "Controllo Partita IVA Europeo")
            End If
        End If
        Exit Sub
Errore_Gestione:
        GestioneERRORE(Me.Text)
        ' After reporting an error, execution resumes at the next statement, so a failed query
        ' still lets the remaining steps run.
        Resume Next
    End Sub

    Private Sub cmdControlloVAT_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdControlloVAT.Click

        ' Sends state and VAT code to the ControlloVat class; a False result is shown with the
        ' class's own error text when it returns one, or a generic message otherwise.
        Dim VatCheck As New clsControlloVAT2013.ControlloVat

        Cursor = Cursors.WaitCursor

        If Trim(txtDato6.Text) <> "" And Trim(txtDato7.Text) <> "" Then
            If VatCheck.ControlloPartitaIVA(txtDato6.Text, txtDato7.Text) = True Then
                MsgBox("Codice IVA Corretto.", MsgBoxStyle.Information, "Controllo Partita IVA Europeo")
            Else
                If Len(VatCheck.RestituisciErrorePIVA) = 0 Then
                    MsgBox("Codice IVA errato.", MsgBoxStyle.Exclamation, "Controllo Partita IVA Europeo")
                Else
                    ' The cursor is restored before the detailed error is shown, so it does not
                    ' stay as a wait cursor while the message is open.
                    Cursor = Cursors.Default
                    MsgBox(VatCheck.RestituisciErrorePIVA, MsgBoxStyle.Critical, "Controllo Partita IVA Europeo")
                End If
            End If
        Else
            MsgBox("Dati insufficienti per fare il controllo del codice iva.", MsgBoxStyle.Exclamation, "Controllo Partita IVA Europeo")
            ' If both fields are empty, focus ends on the VAT code.
            If Trim(txtDato6.Text) = "" Then
                txtDato6.Focus()
            End If
            If Trim(txtDato7.Text) = "" Then
                txtDato7.Focus()
            End If
        End If

        Cursor = Cursors.Default
    End Sub

    Private Sub txtDato8_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtDato8.TextChanged

    End Sub

End Class
