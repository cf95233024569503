' A Windows Forms dialog that edits one row held in the shared Dato array. Rigo copies the row
' into the text boxes before the form is shown, and Salva writes them back, marking the row saved
' with Dato(1) = "1". The compilation type combo drives AbilitaCampi, which enables the fields
' that type needs. ControllaDati then checks only the enabled fields, looking up codes through
' ADODB queries on the Base connection. The lookup buttons open frmRicerca and read its result
' from the RisultatoRicerca globals. The VAT number is checked for form on focus loss and during
' validation, and on demand through clsControlloVAT2013.
Imports ADODB

Public Class frmINTRA1Bis

    ''' <summary>
    ''' Load reads this flag to decide whether to fill the combo itself. Rigo sets it from its
    ''' argument and clears it again for a CliFor row.
    ''' </summary>
    Dim Modifica As Boolean = False


    ''' <summary>
    ''' Prepares the dialog for an existing row. With bModifica False nothing is loaded, and the
    ''' Load handler sets up the combo. The two amount globals are reset first, so an amount that
    ''' isn't numeric leaves its side at 0. Example: editing a row with Dato(4) = "1500" and saving
    ''' "1200" ends with DatoImportoVecchio = 1500 and DatoImportoNuovo = 1200.
    ''' </summary>
    Public Sub Rigo(ByVal bModifica As Boolean, ByVal CliFor As Boolean, ByVal Ft As Boolean)

        Modifica = bModifica

        DatoImportoVecchio = 0
        DatoImportoNuovo = 0

        If Modifica Then

            txtDato2.Text = Dato(2)
            txtDato3.Text = Dato(3)

            ' A CliFor row brings only the state and VAT code. Clearing Modifica makes Load treat
            ' it as a new row, but the combo is already filled below, so Load's item-count test
            ' keeps the list from being added twice.
            If Not CliFor Then

                txtDato4.Text = Dato(4)
                ' Only a numeric amount is recorded as the old value. Otherwise it stays at the 0
                ' set above.
                If IsNumeric(Dato(4)) Then DatoImportoVecchio = Dato(4)
                txtDato5.Text = Dato(5)
                txtDato6.Text = Dato(6)
                txtDato7.Text = Dato(7)
                txtDato8.Text = Dato(8)
                txtDato9.Text = Dato(9)
                txtDato10.Text = Dato(10)
                txtDato11.Text = Dato(11)
                txtDato12.Text = Dato(12)
                txtDato13.Text = Dato(13)
            Else
                Modifica = False
            End If

            ' The list order and wording must match the Case labels in AbilitaCampi and the
            ' strings compared in ControllaDati, because both match the combo text literally.
            cmbTipoCompilazione.Items.AddRange(New Object() {"Nessun controllo", "Trimestrale", "Mensile per opzione", "Mensile minore 20 milioni di euro", "Mensile maggiore 20 milioni di euro", "Mensile solo dati statistici minore 20 milioni di euro", "Mensile solo dati statistici maggiore 20 milioni di euro"})
            ' A row with no stored type takes the type currently chosen on frmModello. When the
            ' text matches a list item the selection changes, which raises SelectedIndexChanged
            ' and so runs AbilitaCampi.
            If (Dato(14) <> "") Then
                cmbTipoCompilazione.Text = Dato(14)
            Else
                cmbTipoCompilazione.Text = frmModello.cmbTipoCompilazione.Text
            End If

            ' Fills the name from the customer/supplier archive and warns at once if the VAT
            ' number is malformed.
            Denominazione_CLIFOR()


        End If


    End Sub

    ''' <summary>
    ''' The form closes only after every check in ControllaDati passes. Otherwise the dialog stays
    ''' open with focus on the offending field.
    ''' </summary>
    Private Sub cmdOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOK.Click

        If ControllaDati() Then
            Call Salva()
            Me.Close()
            Me.Dispose()
        End If

    End Sub

    Private Sub cmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancel.Click

        ' Yes saves as OK does, No discards, and Cancel keeps the dialog open.
        Select Case MsgBox("Salvare prima di uscire?", MsgBoxStyle.YesNoCancel + MsgBoxStyle.Question, Me.Text)

            Case MsgBoxResult.No

                ' Clearing the saved marker tells the caller that this row was not saved. Salva
                ' sets it to "1".
                Dato(1) = ""

                Me.Close()
                Me.Dispose()
                Me.DialogResult = Windows.Forms.DialogResult.Cancel

            Case MsgBoxResult.Yes

                If ControllaDati() Then
                    Call Salva()
                    Me.Close()
                    Me.Dispose()
                End If

            ' Setting DialogResult to None keeps a modal dialog open even if this button has a
            ' DialogResult of its own.
            Case Else

                Me.DialogResult = Windows.Forms.DialogResult.None

        End Select

    End Sub

    ''' <summary>
    ''' Copies every control back into its Dato slot, index for index with Rigo, and adds the
    ''' compilation type in slot 14.
    ''' </summary>
    Private Sub Salva()

        Dato(1) = "1"
        Dato(2) = txtDato2.Text
        Dato(3) = txtDato3.Text
        Dato(4) = txtDato4.Text
        ' A non-numeric amount leaves DatoImportoNuovo at the 0 set by Rigo.
        If IsNumeric(Dato(4)) Then DatoImportoNuovo = Dato(4)
        Dato(5) = txtDato5.Text
        Dato(6) = txtDato6.Text
        Dato(7) = txtDato7.Text
        Dato(8) = txtDato8.Text
        Dato(9) = txtDato9.Text
        Dato(10) = txtDato10.Text
        Dato(11) = txtDato11.Text
        Dato(12) = txtDato12.Text
        Dato(13) = txtDato13.Text
        Dato(14) = cmbTipoCompilazione.Text

        ' Passes the state, VAT code and displayed name to SalvaCliFor, so any name typed here
        ' goes through it with the row.
        Call SalvaCliFor(Dato(2), Dato(3), txtDenominazione.Text)

        ' Setting DialogResult on a modal form closes it and returns OK to the caller of
        ' ShowDialog.
        Me.DialogResult = Windows.Forms.DialogResult.OK

    End Sub

    ''' <summary>
    ''' One handler serves all the lookup buttons and tells them apart by control name. Each case
    ''' runs frmRicerca on one table. An empty RisultatoRicerca means nothing was chosen: focus then
    ''' stays on the field, while a pick fills it and moves focus to the next field.
    ''' </summary>
    Private Sub cmdHelp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdHelp2.Click, cmdHelp3.Click, cmdHelp5.Click, cmdHelp6.Click, cmdHelp10.Click, cmdHelp11.Click, cmdHelp12.Click, cmdHelp13.Click

        Select Case CType(sender, Button).Name
            Case Is = "cmdHelp2"

                frmRicerca.CostruisciRicerca("STATO", "")
                frmRicerca.ShowDialog()

                If RisultatoRicerca <> "" Then

                    txtDato2.Text = RisultatoRicerca
                    txtDato3.Focus()

                Else

                    txtDato2.Focus()

                End If

            Case Is = "cmdHelp3"

                ' The archive lookup returns two values, the state in RisultatoRicerca and the VAT
                ' code in RisultatoRicerca1. Both fields are filled, and then the name is fetched
                ' from them.
                frmRicerca.CostruisciRicerca("ANA_CLI_FOR", "")
                frmRicerca.ShowDialog()

                If RisultatoRicerca <> "" Then

                    txtDato2.Text = RisultatoRicerca
                    txtDato3.Text = RisultatoRicerca1
                    Call Denominazione_CLIFOR()
                    txtDato4.Focus()

                Else

                    txtDato3.Focus()

                End If

            Case Is = "cmdHelp5"

                frmRicerca.CostruisciRicerca("NATURA_TRANS", "")
                frmRicerca.ShowDialog()

                If RisultatoRicerca <> "" Then

                    txtDato5.Text = RisultatoRicerca
                    txtDato6.Focus()

                Else

                    txtDato5.Focus()

                End If

            Case Is = "cmdHelp6"

                frmRicerca.CostruisciRicerca("NOMENCLATURA_COMBINATA", "")
                frmRicerca.ShowDialog()

                If RisultatoRicerca <> "" Then

                    txtDato6.Text = RisultatoRicerca
                    txtDato7.Focus()

                Else

                    txtDato6.Focus()

                End If

            Case Is = "cmdHelp10"

                frmRicerca.CostruisciRicerca("COND_CONS", "")
                frmRicerca.ShowDialog()

                If RisultatoRicerca <> "" Then

                    txtDato10.Text = RisultatoRicerca
                    txtDato11.Focus()

                Else

                    txtDato10.Focus()

                End If

            Case Is = "cmdHelp11"

                frmRicerca.CostruisciRicerca("MODO_TRASP", "")
                frmRicerca.ShowDialog()

                If RisultatoRicerca <> "" Then

                    txtDato11.Text = RisultatoRicerca
                    txtDato12.Focus()

                Else

                    txtDato11.Focus()

                End If

            Case Is = "cmdHelp12"

                ' The destination country uses the same STATO table as the state field.
                frmRicerca.CostruisciRicerca("STATO", "")
                frmRicerca.ShowDialog()

                If RisultatoRicerca <> "" Then

                    txtDato12.Text = RisultatoRicerca
                    txtDato13.Focus()

                Else

                    txtDato12.Focus()

                End If

            Case Is = "cmdHelp13"

                frmRicerca.CostruisciRicerca("PROVINCE", "")
                frmRicerca.ShowDialog()

                If RisultatoRicerca <> "" Then

                    txtDato13.Text = RisultatoRicerca

                End If

                ' This is the last lookup field, so focus stays here whether or not a value was
                ' picked.
                txtDato13.Focus()

        End Select

    End Sub

    ''' <summary>
    ''' Runs the checks in field order and stops at the first failure. It shows a message, focuses
    ''' that field and returns False. Fields that AbilitaCampi disabled are skipped, except the
    ''' country and province checks near the end, which don't test Enabled. A code is valid only if
    ''' a SELECT on its lookup table returns a row, so EOF means the code is missing.
    ''' </summary>
    Private Function ControllaDati() As Boolean

        ' Any runtime error is reported through GestioneERRORE and rejects the row.
        On Error GoTo ErrCntrll

        ' One Recordset is reused for every lookup. Each path closes it before the next Open,
        ' because ADO refuses to open an object that is already open.
        Dim rec As New ADODB.Recordset

        ControllaDati = True

        If txtDato2.Enabled Then

            If Trim(txtDato2.Text) = "" Then

                MsgBox("Campo 'Stato' obbligatorio.", MsgBoxStyle.Exclamation, "Controllo")
                txtDato2.Focus()
                ControllaDati = False
                Exit Function

            Else

                ' FmtSQLPar prepares the typed text before it is placed inside the quoted SQL
                ' literal.
                rec.Open("SELECT CODICE FROM STATO WHERE CODICE='" & FmtSQLPar(txtDato2.Text) & "'", Base, CursorTypeEnum.adOpenDynamic, LockTypeEnum.adLockOptimistic)

                If rec.EOF Then

                    MsgBox("Campo 'Stato' inesistente in archivio.", MsgBoxStyle.Exclamation, "Controllo")
                    rec.Close()
                    txtDato2.Focus()
                    ControllaDati = False
                    Exit Function

                End If

                rec.Close()

            End If

        End If

        If txtDato3.Enabled Then

            If Trim(txtDato3.Text) = "" Then

                MsgBox("Campo 'Codice IVA' obbligatorio.", MsgBoxStyle.Exclamation, "Controllo")
                txtDato3.Focus()
                ControllaDati = False
                Exit Function

            End If

        End If

        If txtDato2.Enabled And txtDato3.Enabled Then


            ' A malformed VAT number is only a warning here. DefaultButton2 makes No the default,
            ' so pressing Enter rejects the row and returns focus to the VAT code.
            If Not ControlloCodiceIVAEuropeo(txtDato2.Text, Trim(txtDato3.Text)) Then

                If MsgBox("Codice IVA formalmente errato. Continuare?", MsgBoxStyle.Question + MsgBoxStyle.YesNo + MsgBoxStyle.Critical + MsgBoxStyle.DefaultButton2, "Controllo Partita IVA Europeo") = MsgBoxResult.No Then
                    txtDato3.Focus()
                    ControllaDati = False
                    Exit Function
                End If


            End If
        End If

        If txtDato4.Enabled Then

            ' The text is compared with the number 0. "0" fails the check, and text that can't be
            ' converted to a number raises an error, which ErrCntrll turns into a rejection.
            If txtDato4.Text = 0 Then

                MsgBox("Campo 'Ammontare delle operazioni in euro' obbligatorio.", MsgBoxStyle.Exclamation, "Controllo")
                txtDato4.Focus()
                ControllaDati = False
                Exit Function

            End If

        End If

        If txtDato5.Enabled Then
            ' Natura Trans. is mandatory only in the two statistics-only types. In the other types
            ' it may be blank, but any value given must still exist in NATURA_TRANS.
            If (cmbTipoCompilazione.Text = "Mensile solo dati statistici minore 20 milioni di euro") Then
                If Trim(txtDato5.Text) = "" Then
                    MsgBox("Campo 'Natura Trans.' obbligatorio.", MsgBoxStyle.Exclamation, "Controllo")
                    txtDato5.Focus()
                    ControllaDati = False
                    Exit Function
                End If
            End If

            If (cmbTipoCompilazione.Text = "Mensile solo dati statistici maggiore 20 milioni di euro") Then
                If Trim(txtDato5.Text) = "" Then
                    MsgBox("Campo 'Natura Trans.' obbligatorio.", MsgBoxStyle.Exclamation, "Controllo")
                    txtDato5.Focus()
                    ControllaDati = False
                    Exit Function
                End If
            End If

            If Trim(txtDato5.Text) <> "" Then

                rec.Open("SELECT CODICE FROM NATURA_TRANS WHERE CODICE='" & FmtSQLPar(txtDato5.Text) & "'", Base, CursorTypeEnum.adOpenDynamic, LockTypeEnum.adLockOptimistic)

                If rec.EOF Then

                    MsgBox("Campo 'Natura Trans.' inesistente in archivio.", MsgBoxStyle.Exclamation, "Controllo")
                    rec.Close()
                    txtDato5.Focus()
                    ControllaDati = False
                    Exit Function

                End If

                rec.Close()

            End If

        End If

        ' Nomenclatura combinata follows the same rule as Natura Trans.: mandatory in both
        ' statistics-only types, and checked against its table whenever filled.
        If txtDato6.Enabled Then
            If (cmbTipoCompilazione.Text = "Mensile solo dati statistici minore 20 milioni di euro") Then
                If Trim(txtDato6.Text) = "" Then
                    MsgBox("Campo 'Nomenclatura combinata' obbligatorio.", MsgBoxStyle.Exclamation, "Controllo")
                    txtDato6.Focus()
                    ControllaDati = False
                    Exit Function
                End If
            End If

            If (cmbTipoCompilazione.Text = "Mensile solo dati statistici maggiore 20 milioni di euro") Then
                If Trim(txtDato6.Text) = "" Then
                    MsgBox("Campo 'Nomenclatura combinata' obbligatorio.", MsgBoxStyle.Exclamation, "Controllo")
                    txtDato6.Focus()
                    ControllaDati = False
                    Exit Function
                End If
            End If

            If Trim(txtDato6.Text) <> "" Then

                rec.Open("SELECT CODICE FROM NOMENCLATURA_COMBINATA WHERE CODICE='" & FmtSQLPar(txtDato6.Text) & "'", Base, CursorTypeEnum.adOpenDynamic, LockTypeEnum.adLockOptimistic)

                If rec.EOF Then

                    MsgBox("Campo 'Nomenclatura combinata' inesistente in archivio.", MsgBoxStyle.Exclamation, "Controllo")
                    rec.Close()
                    txtDato6.Focus()
                    ControllaDati = False
                    Exit Function

                End If

                rec.Close()

            End If

        End If

        ' Cond. Cons. is mandatory only for the larger statistics-only type.
        If txtDato10.Enabled Then
            If (cmbTipoCompilazione.Text = "Mensile solo dati statistici maggiore 20 milioni di euro") Then
                If Trim(txtDato10.Text) = "" Then
                    MsgBox("Campo 'Cond. Cons.' obbligatorio.", MsgBoxStyle.Exclamation, "Controllo")
                    txtDato10.Focus()
                    ControllaDati = False
                    Exit Function
                End If
            End If

            If Trim(txtDato10.Text) <> "" Then

                ' This lookup matches the typed value against the CODICEA column, not CODICE.
                rec.Open("SELECT CODICE FROM COND_CONS WHERE CODICEA='" & FmtSQLPar(txtDato10.Text) & "'", Base, CursorTypeEnum.adOpenDynamic, LockTypeEnum.adLockOptimistic)

                If rec.EOF Then

                    MsgBox("Campo 'Cond. Cons.' inesistente in archivio.", MsgBoxStyle.Exclamation, "Controllo")
                    rec.Close()
                    txtDato10.Focus()
                    ControllaDati = False
                    Exit Function

                End If

                rec.Close()

            End If

        End If

        If txtDato11.Enabled Then
            If (cmbTipoCompilazione.Text = "Mensile solo dati statistici maggiore 20 milioni di euro") Then
                ' "0" counts as no transport mode. It fails the mandatory check, and the lookup
                ' below is skipped for it.
                If Trim(txtDato11.Text) = "" Or Trim(txtDato11.Text) = "0" Then
                    MsgBox("Campo 'Modo Trasp.' obbligatorio.", MsgBoxStyle.Exclamation, "Controllo")
                    txtDato11.Focus()
                    ControllaDati = False
                    Exit Function
                End If
            End If

            If Trim(txtDato11.Text) <> "0" Then

                rec.Open("SELECT CODICE FROM MODO_TRASP WHERE CODICE='" & FmtSQLPar(txtDato11.Text) & "'", Base, CursorTypeEnum.adOpenDynamic, LockTypeEnum.adLockOptimistic)

                If rec.EOF Then

                    MsgBox("Campo 'Modo Trasp.' inesistente in archivio.", MsgBoxStyle.Exclamation, "Controllo")
                    rec.Close()
                    txtDato11.Focus()
                    ControllaDati = False
                    Exit Function

                End If

                rec.Close()

            End If

        End If

        ' Paese di destinazione is mandatory in both statistics-only types. Because this block
        ' doesn't test Enabled, a value left in the field while it is disabled is still looked up.
        If (cmbTipoCompilazione.Text = "Mensile solo dati statistici minore 20 milioni di euro") Then
            If Trim(txtDato12.Text) = "" Then
                MsgBox("Campo 'Paese di destinazione' obbligatorio.", MsgBoxStyle.Exclamation, "Controllo")
                txtDato12.Focus()
                ControllaDati = False
                Exit Function
            End If
        End If

        If (cmbTipoCompilazione.Text = "Mensile solo dati statistici maggiore 20 milioni di euro") Then
            If Trim(txtDato12.Text) = "" Then
                MsgBox("Campo 'Paese di destinazione' obbligatorio.", MsgBoxStyle.Exclamation, "Controllo")
                txtDato12.Focus()
                ControllaDati = False
                Exit Function
            End If
        End If

        If Trim(txtDato12.Text) <> "" Then

            rec.Open("SELECT CODICE FROM STATO WHERE CODICE='" & FmtSQLPar(txtDato12.Text) & "'", Base, CursorTypeEnum.adOpenDynamic, LockTypeEnum.adLockOptimistic)

            If rec.EOF Then

                MsgBox("Campo 'Paese di destinazione' inesistente in archivio.", MsgBoxStyle.Exclamation, "Controllo")
                rec.Close()
                txtDato12.Focus()
                ControllaDati = False
                Exit Function

            End If

            rec.Close()

        End If

        ' Provincia di origine follows the same rule as the destination country, including the
        ' lookup of a value left in a disabled field.
        If (cmbTipoCompilazione.Text = "Mensile solo dati statistici minore 20 milioni di euro") Then
            If Trim(txtDato13.Text) = "" Then
                MsgBox("Campo 'Provincia di origine' obbligatorio.", MsgBoxStyle.Exclamation, "Controllo")
                txtDato13.Focus()
                ControllaDati = False
                Exit Function
            End If
        End If

        If (cmbTipoCompilazione.Text = "Mensile solo dati statistici maggiore 20 milioni di euro") Then
            If Trim(txtDato13.Text) = "" Then
                MsgBox("Campo 'Provincia di origine' obbligatorio.", MsgBoxStyle.Exclamation, "Controllo")
                txtDato13.Focus()
                ControllaDati = False
                Exit Function
            End If
        End If

        If Trim(txtDato13.Text) <> "" Then

            rec.Open("SELECT CODICE FROM PROVINCE WHERE CODICE='" & FmtSQLPar(txtDato13.Text) & "'", Base, CursorTypeEnum.adOpenDynamic, LockTypeEnum.adLockOptimistic)

            If rec.EOF Then

                MsgBox("Campo 'Provincia di origine' inesistente in archivio.", MsgBoxStyle.Exclamation, "Controllo")
                rec.Close()
                txtDato13.Focus()
                ControllaDati = False
                Exit Function

            End If

            rec.Close()

        End If

        ' Reaching here means every check passed, and the True set at the start is returned.
        Exit Function

' Any runtime error in the checks, including a failed query or a failed number conversion, ends up
' here. The error is reported and the row is rejected.
ErrCntrll:

        Call GestioneERRORE(Me.Text)

        ControllaDati = False

    End Function

    ''' <summary>
    ''' Shared key filter for the numeric fields. A typed point becomes a comma, the decimal
    ''' separator these fields use, and a minus sign is replaced with a null character so it doesn't
    ''' reach the box.
    ''' </summary>
    Private Sub txtDato_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtDato4.KeyPress, txtDato7.KeyPress, txtDato8.KeyPress, txtDato9.KeyPress, txtDato11.KeyPress

        If e.KeyChar = "." Then e.KeyChar = ","
        If e.KeyChar = "-" Then e.KeyChar = Chr(0)

    End Sub

    ''' <summary>
    ''' On leaving a numeric field, its text is replaced by ArrotondaImporto's result, so the stored
    ''' and validated values are the rounded ones.
    ''' </summary>
    Private Sub txtDato_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles _
                   txtDato4.LostFocus, txtDato7.LostFocus, txtDato8.LostFocus, _
                   txtDato9.LostFocus, txtDato11.LostFocus

        Select Case CType(sender, TextBox).Name

            Case Is = "txtDato4"
                txtDato4.Text = ArrotondaImporto(txtDato4.Text)
            Case Is = "txtDato7"
                txtDato7.Text = ArrotondaImporto(txtDato7.Text)
            Case Is = "txtDato8"
                txtDato8.Text = ArrotondaImporto(txtDato8.Text)
            Case Is = "txtDato9"
                txtDato9.Text = ArrotondaImporto(txtDato9.Text)
            Case Is = "txtDato11"
                txtDato11.Text = ArrotondaImporto(txtDato11.Text)

        End Select

    End Sub

    ''' <summary>
    ''' Runs whenever the state or VAT field loses focus, and is also called from Rigo and the
    ''' archive lookup. It does nothing until both fields hold text. When no archive row matches, or
    ''' the name is null, the text already in txtDenominazione is kept.
    ''' </summary>
    Private Sub Denominazione_CLIFOR() Handles txtDato2.LostFocus, txtDato3.LostFocus
        On Error GoTo ErrorHand

        Dim rec As New ADODB.Recordset


        If Not Trim(txtDato2.Text) = "" And Not Trim(txtDato3.Text) = "" Then

            ' The customer/supplier is found by the pair of state code and VAT code, so both must
            ' match one archive row.
            rec.Open("SELECT DENOMINAZIONE FROM [ANA_CLI_FOR] WHERE CODICESTATO='" & FmtSQLPar(txtDato2.Text) & "' AND CODICEIVA='" & FmtSQLPar(txtDato3.Text) & "'", Base, CursorTypeEnum.adOpenDynamic, LockTypeEnum.adLockOptimistic)

            If Not rec.EOF Then
                If Not IsDBNull(rec.Fields("DENOMINAZIONE").Value) Then
                    txtDenominazione.Text = rec.Fields("DENOMINAZIONE").Value
                End If
            End If

            rec.Close()

            ' This is a warning only. ControllaDati repeats the check when saving, where the user
            ' can still refuse the row.
            If Not ControlloCodiceIVAEuropeo(txtDato2.Text, Trim(txtDato3.Text)) Then
                MsgBox("Codice IVA formalmente errato.", MsgBoxStyle.Exclamation, "Controllo Partita IVA Europeo")
            End If

        End If

        Exit Sub

' Resume Next reports the error and carries on with the statement after the one that failed, so a
' lookup failure doesn't block leaving the field.
ErrorHand:
        GestioneERRORE(Me.Text)
        Resume Next
    End Sub

    ''' <summary>
    ''' On-demand VAT check through the external ControlloVat class, shown as a message only. It
    ''' changes no field and doesn't affect saving.
    ''' </summary>
    Private Sub cmdControlloVAT_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdControlloVAT.Click

        Dim oClsVAT As New clsControlloVAT2013.ControlloVat

        Me.Cursor = Cursors.WaitCursor

        If Not Trim(txtDato2.Text) = "" And Not Trim(txtDato3.Text) = "" Then


            ' A False result is explained by RestituisciErrorePIVA. An empty text means a plain
            ' negative answer, and any other text is shown as returned.
            If oClsVAT.ControlloPartitaIVA(txtDato2.Text, txtDato3.Text) = True Then

                MsgBox("Codice IVA Corretto.", MsgBoxStyle.Information, "Controllo Partita IVA Europeo")

            Else

                If Len(oClsVAT.RestituisciErrorePIVA) = 0 Then

                    MsgBox("Codice IVA errato.", MsgBoxStyle.Exclamation, "Controllo Partita IVA Europeo")

                Else

                    ' The wait cursor is reset before the critical message, so the user doesn't
                    ' see it while reading the error.
                    Me.Cursor = Cursors.Default

                    MsgBox(oClsVAT.RestituisciErrorePIVA, MsgBoxStyle.Critical, "Controllo Partita IVA Europeo")

                End If

            End If

        Else

            MsgBox("Dati insufficienti per fare il controllo del codice iva.", MsgBoxStyle.Exclamation, "Controllo Partita IVA Europeo")
            ' When both fields are empty, the second Focus call wins, so focus lands on the state
            ' field first.
            If Trim(txtDato3.Text) = "" Then txtDato3.Focus()
            If Trim(txtDato2.Text) = "" Then txtDato2.Focus()

        End If

        ' Runs on every path, so the wait cursor never stays on after the check.
        Me.Cursor = Cursors.Default

    End Sub

    ''' <summary>
    ''' New rows get the compilation type list here and default to the main form's choice, unless
    ''' Rigo has already filled the list. Rigo must run before the form is shown, because Modifica is
    ''' read at load time.
    ''' </summary>
    Private Sub frmINTRA1Bis_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        If Not (Modifica) And cmbTipoCompilazione.Items.Count = 0 Then
            cmbTipoCompilazione.Items.AddRange(New Object() {"Nessun controllo", "Trimestrale", "Mensile per opzione", "Mensile minore 20 milioni di euro", "Mensile maggiore 20 milioni di euro", "Mensile solo dati statistici minore 20 milioni di euro", "Mensile solo dati statistici maggiore 20 milioni di euro"})
            cmbTipoCompilazione.Text = frmModello.cmbTipoCompilazione.Text
        End If
    End Sub
    ''' <summary>
    ''' Enables the fields each compilation type uses, and ControllaDati validates only enabled
    ''' fields. Trimestrale and the three monthly types that aren't statistics-only share one
    ''' layout: state, VAT code, name, amount, Natura Trans. and Nomenclatura are on, and the
    ''' statistical fields 7 to 13 are off. A combo text matching no Case leaves the current state
    ''' unchanged.
    ''' </summary>
    Private Sub AbilitaCampi()
        Select Case cmbTipoCompilazione.Text

            Case "Nessun controllo"
                txtDato2.Enabled = True
                cmdHelp2.Enabled = True
                txtDato3.Enabled = True
                cmdHelp3.Enabled = True
                txtDenominazione.Enabled = True
                txtDato4.Enabled = True
                txtDato5.Enabled = True
                cmdHelp5.Enabled = True
                txtDato6.Enabled = True
                cmdHelp6.Enabled = True
                txtDato7.Enabled = True
                txtDato8.Enabled = True
                txtDato9.Enabled = True
                txtDato10.Enabled = True
                cmdHelp10.Enabled = True
                txtDato11.Enabled = True
                cmdHelp11.Enabled = True
                txtDato12.Enabled = True
                cmdHelp12.Enabled = True
                txtDato13.Enabled = True
                cmdHelp13.Enabled = True

            Case "Trimestrale"

                txtDato2.Enabled = True
                cmdHelp2.Enabled = True
                txtDato3.Enabled = True
                cmdHelp3.Enabled = True
                txtDenominazione.Enabled = True
                txtDato4.Enabled = True
                txtDato5.Enabled = True
                cmdHelp5.Enabled = True
                txtDato6.Enabled = True
                cmdHelp6.Enabled = True
                txtDato7.Enabled = False
                txtDato8.Enabled = False
                txtDato9.Enabled = False
                txtDato10.Enabled = False
                cmdHelp10.Enabled = False
                txtDato11.Enabled = False
                cmdHelp11.Enabled = False
                txtDato12.Enabled = False
                cmdHelp12.Enabled = False
                txtDato13.Enabled = False
                cmdHelp13.Enabled = False

            Case "Mensile per opzione"
                txtDato2.Enabled = True
                cmdHelp2.Enabled = True
                txtDato3.Enabled = True
                cmdHelp3.Enabled = True
                txtDenominazione.Enabled = True
                txtDato4.Enabled = True
                txtDato5.Enabled = True
                cmdHelp5.Enabled = True
                txtDato6.Enabled = True
                cmdHelp6.Enabled = True
                txtDato7.Enabled = False
                txtDato8.Enabled = False
                txtDato9.Enabled = False
                txtDato10.Enabled = False
                cmdHelp10.Enabled = False
                txtDato11.Enabled = False
                cmdHelp11.Enabled = False
                txtDato12.Enabled = False
                cmdHelp12.Enabled = False
                txtDato13.Enabled = False
                cmdHelp13.Enabled = False

            Case "Mensile minore 20 milioni di euro"
                txtDato2.Enabled = True
                cmdHelp2.Enabled = True
                txtDato3.Enabled = True
                cmdHelp3.Enabled = True
                txtDenominazione.Enabled = True
                txtDato4.Enabled = True
                txtDato5.Enabled = True
                cmdHelp5.Enabled = True
                txtDato6.Enabled = True
                cmdHelp6.Enabled = True
                txtDato7.Enabled = False
                txtDato8.Enabled = False
                txtDato9.Enabled = False
                txtDato10.Enabled = False
                cmdHelp10.Enabled = False
                txtDato11.Enabled = False
                cmdHelp11.Enabled = False
                txtDato12.Enabled = False
                cmdHelp12.Enabled = False
                txtDato13.Enabled = False
                cmdHelp13.Enabled = False

            Case "Mensile maggiore 20 milioni di euro"
                txtDato2.Enabled = True
                cmdHelp2.Enabled = True
                txtDato3.Enabled = True
                cmdHelp3.Enabled = True
                txtDenominazione.Enabled = True
                txtDato4.Enabled = True
                txtDato5.Enabled = True
                cmdHelp5.Enabled = True
                txtDato6.Enabled = True
                cmdHelp6.Enabled = True
                txtDato7.Enabled = False
                txtDato8.Enabled = False
                txtDato9.Enabled = False
                txtDato10.Enabled = False
                cmdHelp10.Enabled = False
                txtDato11.Enabled = False
                cmdHelp11.Enabled = False
                txtDato12.Enabled = False
                cmdHelp12.Enabled = False
                txtDato13.Enabled = False
                cmdHelp13.Enabled = False


            ' The statistics-only types switch off the state, VAT code and amount. This type also
            ' leaves Cond. Cons. and Modo Trasp. off, matching the checks in ControllaDati that
            ' require them only for the larger type.
            Case "Mensile solo dati statistici minore 20 milioni di euro"

                txtDato2.Enabled = False
                cmdHelp2.Enabled = False
                txtDato3.Enabled = False
                cmdHelp3.Enabled = False
                txtDenominazione.Enabled = True
                txtDato4.Enabled = False
                txtDato5.Enabled = True
                cmdHelp5.Enabled = True
                txtDato6.Enabled = True
                cmdHelp6.Enabled = True
                txtDato7.Enabled = True
                txtDato8.Enabled = True
                txtDato9.Enabled = True
                txtDato10.Enabled = False
                cmdHelp10.Enabled = False
                txtDato11.Enabled = False
                cmdHelp11.Enabled = False
                txtDato12.Enabled = True
                cmdHelp12.Enabled = True
                txtDato13.Enabled = True
                cmdHelp13.Enabled = True

            ' The larger statistics-only type enables every statistical field but disables the
            ' name.
            Case "Mensile solo dati statistici maggiore 20 milioni di euro"

                txtDato2.Enabled = False
                cmdHelp2.Enabled = False
                txtDato3.Enabled = False
                cmdHelp3.Enabled = False
                txtDenominazione.Enabled = False
                txtDato4.Enabled = False
                txtDato5.Enabled = True
                cmdHelp5.Enabled = True
                txtDato6.Enabled = True
                cmdHelp6.Enabled = True
                txtDato7.Enabled = True
                txtDato8.Enabled = True
                txtDato9.Enabled = True
                txtDato10.Enabled = True
                cmdHelp10.Enabled = True
                txtDato11.Enabled = True
                cmdHelp11.Enabled = True
                txtDato12.Enabled = True
                cmdHelp12.Enabled = True
                txtDato13.Enabled = True
                cmdHelp13.Enabled = True

        End Select

    End Sub


    ''' <summary>
    ''' Re-applies the field layout whenever the user or code changes the selected type, including
    ''' the text set in Rigo and Load.
    ''' </summary>
    Private Sub cmbTipoCompilazione_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbTipoCompilazione.SelectedIndexChanged
        AbilitaCampi()
    End Sub
End Class
