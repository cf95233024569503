''' <summary>
''' A dialog for entering or editing one row of a quadro. It trades values with the caller through
''' the shared Dato array and the DatoImportoVecchio / DatoImportoNuovo amounts. Rigo is called
''' before the form is shown and, in edit mode, loads Dato into the controls. Every save path (OK,
''' or Cancel answered Yes) runs ControllaDati first and then Salva, which writes the controls back
''' to Dato, stores the name through SalvaCliFor and sets DialogResult to OK. The lookup buttons
''' fill fields from frmRicerca through RisultatoRicerca, and leaving the state or VAT field refills
''' the name from ANA_CLI_FOR.
''' </summary>
Public Class frmINTRA1Quater

    ''' <summary>
    ''' Edit mode passed to Rigo; Rigo clears it again when CliFor or Ft is True.
    ''' </summary>
    Dim Modifica As Boolean = False

    ''' <summary>
    ''' Both amounts are zeroed first, so an insert leaves DatoImportoVecchio at 0. Editing a row
    ''' whose Dato(4) is "1500,00" sets it to 1500, and Salva later sets DatoImportoNuovo from the
    ''' saved text.
    ''' </summary>
    Public Sub Rigo(ByVal bModifica As Boolean, ByVal CliFor As Boolean, ByVal Ft As Boolean)

        Modifica = bModifica
        DatoImportoVecchio = 0
        DatoImportoNuovo = 0

        ' controlla se la struttura chiamante è in inserimento o in modifica
        If Modifica = True Then

            'Acquirente 
            txtDato2.Text = Dato(2)
            txtDato3.Text = Dato(3)

            ' se sono nel quadro 1B-Acquisti la colonna è disattivata 
            If CliFor = False Then

                txtDato4.Text = Dato(4)
                If IsNumeric(Dato(4)) Then
                    DatoImportoVecchio = CDbl(Dato(4))
                End If
                txtDato5.Text = Dato(5)
                ' Dato(6) must be text that CDate accepts; Salva stores it as dd/MM/yy.
                dtpDato6.Value = CDate(Dato(6))
                txtDato7.Text = Dato(7)
                cmbDato8.Text = Dato(8)
                cmbDato9.Text = Dato(9)
                txtDato10.Text = Dato(10)
            Else

                Modifica = False

            End If

            ' Ft loads number and date even when CliFor is True, so it can be combined with either
            ' branch above.
            If Ft = True Then

                txtDato5.Text = Dato(5)
                dtpDato6.Value = CDate(Dato(6))
                Modifica = False

            End If

            ' Fills the name for the loaded state and VAT code and warns if the VAT code format
            ' fails.
            Denominazione_CLIFOR()

        End If

    End Sub
    ''' <summary>
    ''' The form closes only when validation passes; otherwise it stays open with focus on the field
    ''' that failed.
    ''' </summary>
    Private Sub cmdOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOK.Click

        If ControllaDati() = True Then

            Salva()
            Me.Close()
            Me.Dispose()
        End If

    End Sub
    ''' <summary>
    ''' Copies every control into Dato(1)..Dato(10) whatever mode Rigo was called in, so fields 4 to
    ''' 10 are written even when Rigo did not load them.
    ''' </summary>
    Private Sub Salva()

        ' quadro di rigo
        Dato(1) = "1"

        'Acquirente
        Dato(2) = txtDato2.Text
        Dato(3) = txtDato3.Text
        Dato(4) = txtDato4.Text
        ' A non-numeric amount leaves DatoImportoNuovo at the value Rigo set (0 for a fresh call).
        If IsNumeric(Dato(4)) Then
            DatoImportoNuovo = CDbl(Dato(4))
        End If
        Dato(5) = txtDato5.Text
        ' The date is stored with a two-digit year, the format Rigo reads back with CDate.
        Dato(6) = Format(dtpDato6.Value, "dd/MM/yy")
        Dato(7) = txtDato7.Text
        Dato(8) = cmbDato8.Text
        Dato(9) = cmbDato9.Text
        Dato(10) = txtDato10.Text

        ' --------------------------------------------------------------------------------
        ' rende permanenti denominazione, stato e codice iva nella tabella ANA_CLI_FOR
        SalvaCliFor(Dato(2), Dato(3), txtDenominazione.Text)
        ' --------------------------------------------------------------------------------

        Me.DialogResult = DialogResult.OK

    End Sub
    ''' <summary>
    ''' One handler for four buttons, chosen by the button's Name, so renaming a button silently
    ''' drops its case. Each case opens frmRicerca on a table and treats an empty RisultatoRicerca
    ''' as nothing chosen, returning focus to the field.
    ''' </summary>
    Private Sub cmdHelp_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdHelp2.Click, cmdHelp3.Click, _
                                                                                           cmdHelp7.Click, cmdHelp10.Click

        Select Case CType(sender, Button).Name

            Case "cmdHelp2" ' stato

                frmRicerca.CostruisciRicerca("STATO", "")
                frmRicerca.ShowDialog()
                If RisultatoRicerca <> "" Then
                    txtDato2.Text = RisultatoRicerca
                    txtDato3.Focus()
                Else
                    txtDato2.Focus()
                End If

            Case "cmdHelp3" ' codice fornitore

                ' This search returns two values: the state in RisultatoRicerca and the VAT code
                ' in RisultatoRicerca1.
                frmRicerca.CostruisciRicerca("ANA_CLI_FOR", "")
                frmRicerca.ShowDialog()

                If RisultatoRicerca <> "" Then
                    txtDato2.Text = RisultatoRicerca
                    txtDato3.Text = RisultatoRicerca1
                    ' Called directly because setting Text from code does not raise the LostFocus
                    ' that normally triggers the name lookup.
                    Denominazione_CLIFOR()
                    txtDato4.Focus()
                Else
                    txtDato3.Focus()
                End If

            Case "cmdHelp7" ' codice servizio

                frmRicerca.CostruisciRicerca("CODICE_SERVIZIO", "")
                frmRicerca.ShowDialog()

                If RisultatoRicerca <> "" Then
                    txtDato7.Text = RisultatoRicerca
                    cmbDato8.Focus()
                Else
                    txtDato7.Focus()
                End If

            Case "cmdHelp10" ' stato pagamento

                frmRicerca.CostruisciRicerca("PAESI_INTERNAZIONALI", "")
                frmRicerca.ShowDialog()

                ' Focus stays on txtDato10 whether or not a country was picked.
                If RisultatoRicerca <> "" Then
                    txtDato10.Text = RisultatoRicerca
                    txtDato10.Focus()
                Else
                    txtDato10.Focus()
                End If

        End Select


    End Sub
    ''' <summary>
    ''' The checks run in screen order and stop at the first failure, which shows a message, focuses
    ''' the field and returns False. Any runtime error, such as CDbl on non-numeric amount text or a
    ''' database error, is passed to GestioneERRORE and also returns False.
    ''' </summary>
    Private Function ControllaDati() As Boolean

        On Error GoTo Errore

        Dim SqlStr As String
        Dim Rec As New ADODB.Recordset
        Dim Trovato As Boolean = False
        ' Starts True; each failing check sets False and exits, so only a run through every check
        ' returns True.
        ControllaDati = True

        ' controlla i dati di testata

        ' Acquirente -  stato
        If Trim(txtDato2.Text) = "" Then

            MsgBox("Campo 'Stato' obbligatorio.", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "Controllo")
            txtDato2.Focus()
            ControllaDati = False
            Exit Function

        Else

            ' The typed value passes through FmtSQLPar before being concatenated into the query
            ' text.
            SqlStr = "SELECT CODICE FROM STATO WHERE CODICE='" & FmtSQLPar(txtDato2.Text) & "'"
            Rec.Open(SqlStr, Base, ADODB.CursorTypeEnum.adOpenDynamic, ADODB.LockTypeEnum.adLockOptimistic)
            ' EOF right after opening means no row matched the code.
            If Rec.EOF Then
                MsgBox("Campo 'Stato' inesistente in archivio.", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "Controllo")
                Rec.Close()
                txtDato2.Focus()
                ControllaDati = False
                Exit Function
            End If
            Rec.Close()

        End If

        ' Acquirente -  codice iva
        If Trim(txtDato3.Text) = "" Then

            MsgBox("Campo 'Codice IVA' obbligatorio.", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "Controllo")
            txtDato3.Focus()
            ControllaDati = False
            Exit Function

        Else

            ' A bad VAT format is not fatal. The Yes/No prompt defaults to No, and only No stops
            ' the save.
            If ControlloCodiceIVAEuropeo(txtDato2.Text, txtDato3.Text) = False Then
                If MsgBox("Codice IVA formalmente errato. Continuare?", MsgBoxStyle.Exclamation + MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2, "Controllo Partita IVA Europeo") = MsgBoxResult.No Then
                    txtDato3.Focus()
                    ControllaDati = False
                    Exit Function
                End If
            End If

        End If

        ' Ammontare delle operazioni in euro
        If CDbl(txtDato4.Text) = 0 Then

            MsgBox("Campo 'Ammontare delle operazioni in euro' obbligatorio.", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "Controllo")
            txtDato4.Focus()
            ControllaDati = False
            Exit Function

        End If

        ' Numero.
        If Trim(txtDato5.Text) = "" Then

            MsgBox("Campo 'Numero.' obbligatorio.", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "Controllo")
            txtDato5.Focus()
            ControllaDati = False
            Exit Function

        End If

        ' Codice servizio
        If Trim(txtDato7.Text) = "" Then

            MsgBox("Campo 'Codice servizio' obbligatorio.", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "Controllo")
            txtDato7.Focus()
            ControllaDati = False
            Exit Function

        Else

            SqlStr = "SELECT CODICE FROM CODICE_SERVIZIO WHERE CODICE='" & FmtSQLPar(txtDato7.Text) & "'"
            Rec.Open(SqlStr, Base, ADODB.CursorTypeEnum.adOpenDynamic, ADODB.LockTypeEnum.adLockOptimistic)
            If Rec.EOF Then
                MsgBox("Campo 'Codice servizio' inesistente in archivio.", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "Controllo")
                Rec.Close()
                txtDato7.Focus()
                ControllaDati = False
                Exit Function
            End If
            Rec.Close()

        End If

        ' Modalità di erogazione
        Trovato = False
        ' The combo text must equal one of these strings exactly, so "I" alone or a different
        ' spacing fails.
        If cmbDato8.Text = "I - Istantanea" Then Trovato = True
        If cmbDato8.Text = "R - A più riprese" Then Trovato = True
        If Trovato = False Then

            MsgBox("Campo 'Modalità di erogazione' non valido.", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "Controllo")
            cmbDato8.Focus()
            ControllaDati = False
            Exit Function

        End If

        ' Modalità di incasso
        Trovato = False
        ' Same exact-match rule as for Modalità di erogazione, with three allowed values.
        If cmbDato9.Text = "A - Accredito" Then Trovato = True
        If cmbDato9.Text = "B - Bonifico" Then Trovato = True
        If cmbDato9.Text = "X - Altro" Then Trovato = True
        If Trovato = False Then

            MsgBox("Campo 'Modalità di incasso' non valido.", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "Controllo")
            cmbDato9.Focus()
            ControllaDati = False
            Exit Function

        End If

        ' stato di pagamento
        If Trim(txtDato10.Text) <> "" Then

            ' The payment country is optional and is checked against PAESI_INTERNAZIONALI only
            ' when filled in.
            SqlStr = "SELECT CODICE FROM PAESI_INTERNAZIONALI WHERE CODICE='" & FmtSQLPar(txtDato10.Text) & "'"
            Rec.Open(SqlStr, Base, ADODB.CursorTypeEnum.adOpenDynamic, ADODB.LockTypeEnum.adLockOptimistic)
            If Rec.EOF Then
                MsgBox("Campo 'Paese di pagamento' inesistente in archivio.", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "Controllo")
                Rec.Close()
                txtDato10.Focus()
                ControllaDati = False
                Exit Function
            End If
            Rec.Close()

        End If

        Exit Function

Errore:

        GestioneERRORE(Me.Text)
        ControllaDati = False

    End Function
    ''' <summary>
    ''' '.' is turned into ',' so either key types the decimal comma. '-' becomes Chr(0) so a typed
    ''' minus sign is not entered.
    ''' </summary>
    Private Sub txtDato_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtDato4.KeyPress

        If e.KeyChar = "." Then e.KeyChar = ","c
        If e.KeyChar = "-" Then e.KeyChar = Chr(0)

    End Sub
    Private Sub txtDato_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtDato4.LostFocus

        Select Case CType(sender, TextBox).Name

            Case "txtDato4" ' Ammontare delle operazioni in euro

                ' Rewrites the amount with ArrotondaImporto each time the field is left, before
                ' ControllaDati reads it with CDbl.
                txtDato4.Text = ArrotondaImporto(txtDato4.Text)

        End Select

    End Sub
    ''' <summary>
    ''' Three-way exit. No clears Dato(1), the row marker Salva would set to "1". Yes follows the
    ''' same validate-and-save path as OK. Cancel sets DialogResult to None so the form stays open.
    ''' </summary>
    Private Sub cmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancel.Click

        Select Case MsgBox("Salvare prima di uscire?", MsgBoxStyle.Question + MsgBoxStyle.YesNoCancel, Me.Text)

            Case MsgBoxResult.No
                Dato(1) = ""
                Me.Close()
                Me.Dispose()
                Me.DialogResult = DialogResult.Cancel

            Case MsgBoxResult.Yes
                If ControllaDati() = True Then
                    Salva()
                    Me.Close()
                    Me.Dispose()
                End If

            Case Else
                Me.DialogResult = DialogResult.None

        End Select

    End Sub
    ''' <summary>
    ''' Runs on leaving either code field, and also from Rigo and the supplier lookup. It does
    ''' nothing unless both state and VAT code are filled.
    ''' </summary>
    Private Sub Denominazione_CLIFOR() Handles txtDato3.LostFocus, txtDato2.LostFocus

        On Error GoTo Errore

        ' cerca eventuale denominazione del cliente

        Dim Rec As New ADODB.Recordset

        If Trim(txtDato2.Text) <> "" And Trim(txtDato3.Text) <> "" Then

            Rec.Open("SELECT DENOMINAZIONE FROM [ANA_CLI_FOR] WHERE CODICESTATO='" & FmtSQLPar(txtDato2.Text) & "' AND CODICEIVA='" & FmtSQLPar(txtDato3.Text) & "'", Base, ADODB.CursorTypeEnum.adOpenDynamic, ADODB.LockTypeEnum.adLockOptimistic)
            If (Rec.EOF = False) Then
                ' txtDenominazione is overwritten only when a matching row has a non-null name.
                ' Otherwise it keeps its current text, which Salva then passes to SalvaCliFor.
                If IsDBNull(Rec.Fields("DENOMINAZIONE").Value) = False Then txtDenominazione.Text = CStr(Rec.Fields("DENOMINAZIONE").Value)
            End If
            Rec.Close()


            ' controlla il codice iva 
            If ControlloCodiceIVAEuropeo(txtDato2.Text, txtDato3.Text) = False Then
                MsgBox("Codice IVA formalmente errato.", MsgBoxStyle.Exclamation, "Controllo Partita IVA Europeo")
            End If

        End If

        Exit Sub

Errore:

        GestioneERRORE(Me.Text)
        ' After reporting the error, execution continues at the statement after the one that
        ' failed, so the VAT check can still run after a failed query.
        Resume Next

    End Sub
    ''' <summary>
    ''' Checks state and VAT code through clsControlloVAT2013.ControlloVat. When the check fails, an
    ''' empty RestituisciErrorePIVA gives a plain "wrong code" message; otherwise that text is shown
    ''' as a critical message.
    ''' </summary>
    Private Sub cmdControlloVAT_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdControlloVAT.Click

        Dim ControlloVAT As New clsControlloVAT2013.ControlloVat
        Me.Cursor = Cursors.WaitCursor

        If Trim(txtDato2.Text) <> "" And Trim(txtDato3.Text) <> "" Then

            If ControlloVAT.ControlloPartitaIVA(txtDato2.Text, txtDato3.Text) = True Then
                MsgBox("Codice IVA Corretto.", MsgBoxStyle.Information, "Controllo Partita IVA Europeo")
            Else
                If Len(ControlloVAT.RestituisciErrorePIVA()) = 0 Then
                    MsgBox("Codice IVA errato.", MsgBoxStyle.Exclamation, "Controllo Partita IVA Europeo")
                Else
                    ' Cursor is restored before the critical message so it does not show a wait
                    ' cursor while the box is open.
                    Me.Cursor = Cursors.Default
                    MsgBox(ControlloVAT.RestituisciErrorePIVA(), MsgBoxStyle.Critical, "Controllo Partita IVA Europeo")
                End If
            End If

        Else

            MsgBox("Dati insufficienti per fare il controllo del codice iva.", MsgBoxStyle.Exclamation, "Controllo Partita IVA Europeo")
            If Trim(txtDato2.Text) = "" Then txtDato2.Focus()
            ' Runs after the state check, so when both fields are empty focus ends on the VAT
            ' code.
            If Trim(txtDato3.Text) = "" Then txtDato3.Focus()

        End If

        ' Restores the cursor on every path, including the ones that did not reset it earlier.
        Me.Cursor = Cursors.Default

    End Sub
End Class
