' Edits one INTRA-2 BIS row held in the shared Dato array. Rigo loads Dato before the window is
' shown, ControllaDati validates, and Salva writes the row back and sets DialogResult to OK. The
' compilation type in cmbTipoCompilazione decides which fields are editable, through AbilitaCampi
' and AbilitaGruppi, and which fields ControllaDati requires. Most checks skip disabled fields, so
' the enabling rules and the checks have to be changed together. The currency amount also depends
' on the state: AbilitaValuta runs again whenever the state text changes.
Imports ADODB

''' <summary>
''' Entry window for one INTRA-2 BIS row (purchases of goods); values come in and go out through
''' the shared Dato array, index 1 to 16.
''' </summary>
Public Class frmINTRA2Bis

    ''' <summary>
    ''' True while an existing row is being edited. The load handler reads it to decide whether to
    ''' take the compilation type from the main form.
    ''' </summary>
    Dim Modifica As Boolean = False


    ''' <summary>
    ''' Loads one row from the shared Dato array into the form when bModifica is True. With CliFor
    ''' True only the supplier's state and VAT code are loaded and the row is treated as new.
    ''' </summary>
    Public Sub Rigo(ByVal bModifica As Boolean, ByVal CliFor As Boolean, ByVal Ft As Boolean)

        Modifica = bModifica

        ' Reset on every call. A new row therefore reports an old amount of 0, and a row closed
        ' without saving keeps a new amount of 0.
        DatoImportoVecchio = 0
        DatoImportoNuovo = 0

        If Modifica Then

            ' State and VAT code are loaded before the CliFor test, so a supplier-prefilled row
            ' arrives with only these two fields.
            txtDato2.Text = Dato(2)
            txtDato3.Text = Dato(3)

            If Not CliFor Then

                txtDato4.Text = Dato(4)
                ' Keeps the amount as it was before editing, so the section total can be moved by
                ' the difference.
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
                txtDato14.Text = Dato(14)
                txtDato15.Text = Dato(15)

                ' Dato(16) holds the compilation type saved with the row. When it is empty, the
                ' main form's current choice is used.
                If (Dato(16) <> "") Then
                    cmbTipoCompilazione.Text = Dato(16)
                Else
                    cmbTipoCompilazione.Text = frmModello.cmbTipoCompilazione.Text
                End If
            Else
                ' A supplier-prefilled row counts as new, so the load handler takes the
                ' compilation type from frmModello.
                Modifica = False
            End If

            ' Fills in the supplier's name from ANA_CLI_FOR for the loaded state and VAT code.
            Denominazione_CLIFOR()

        End If

    End Sub

    Private Sub cmdOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOK.Click

        ' While any check fails, nothing is written back and the window stays open.
        If ControllaDati() Then
            Call Salva()
            Me.Close()
            Me.Dispose()
        End If

    End Sub

    Private Sub cmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancel.Click

        Select Case MsgBox("Salvare prima di uscire?", MsgBoxStyle.YesNoCancel + MsgBoxStyle.Question, Me.Text)

            Case MsgBoxResult.No

                ' An empty Dato(1) tells the caller that no row was saved.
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

            Case Else

                ' Choosing Cancel in the message box leaves the window open with its fields as
                ' they are.
                Me.DialogResult = Windows.Forms.DialogResult.None

        End Select

    End Sub

    ''' <summary>
    ''' Writes the form back into Dato. Dato(1) = "1" marks the row as saved.
    ''' </summary>
    Private Sub Salva()

        Dato(1) = "1"
        Dato(2) = txtDato2.Text
        Dato(3) = txtDato3.Text
        Dato(4) = txtDato4.Text
        ' The new amount is the Dato(4) text converted, the same way Rigo took the old one.
        ' Non-numeric text leaves it at the 0 set by Rigo.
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
        Dato(14) = txtDato14.Text
        Dato(15) = txtDato15.Text
        ' The compilation type is stored with the row, so Rigo can restore it the next time the
        ' row is edited.
        Dato(16) = cmbTipoCompilazione.Text

        ' Keeps the supplier's name together with its state and VAT code.
        Call SalvaCliFor(Dato(2), Dato(3), txtDenominazione.Text)

        Me.DialogResult = Windows.Forms.DialogResult.OK

    End Sub

    ''' <summary>
    ''' Each button opens frmRicerca on one code table and copies the chosen code into its field. A
    ''' chosen code moves focus to the next field; an empty result puts focus back on the same
    ''' field. Buttons 13 and 14 both use STATO, for two different country fields.
    ''' </summary>
    Private Sub cmdHelp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdHelp2.Click, cmdHelp3.Click, cmdHelp6.Click, cmdHelp7.Click, cmdHelp11.Click, cmdHelp12.Click, cmdHelp13.Click, cmdHelp14.Click, cmdHelp15.Click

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

            ' The supplier lookup returns the state in RisultatoRicerca and the VAT code in
            ' RisultatoRicerca1.
            Case Is = "cmdHelp3"

                frmRicerca.CostruisciRicerca("ANA_CLI_FOR", "")
                frmRicerca.ShowDialog()

                If RisultatoRicerca <> "" Then
                    ' Setting the state text fires txtDato2_TextChanged, so the currency field's
                    ' enabled state follows the chosen supplier's state.
                    txtDato2.Text = RisultatoRicerca
                    txtDato3.Text = RisultatoRicerca1
                    Call Denominazione_CLIFOR()
                    txtDato4.Focus()
                Else
                    txtDato3.Focus()
                End If

            Case Is = "cmdHelp6"

                frmRicerca.CostruisciRicerca("NATURA_TRANS", "")
                frmRicerca.ShowDialog()

                If RisultatoRicerca <> "" Then
                    txtDato6.Text = RisultatoRicerca
                    txtDato7.Focus()
                Else
                    txtDato6.Focus()
                End If

            Case Is = "cmdHelp7"

                frmRicerca.CostruisciRicerca("NOMENCLATURA_COMBINATA", "")
                frmRicerca.ShowDialog()

                If RisultatoRicerca <> "" Then
                    txtDato7.Text = RisultatoRicerca
                    txtDato8.Focus()
                Else
                    txtDato7.Focus()
                End If

            Case Is = "cmdHelp11"

                frmRicerca.CostruisciRicerca("COND_CONS", "")
                frmRicerca.ShowDialog()

                If RisultatoRicerca <> "" Then
                    txtDato11.Text = RisultatoRicerca
                    txtDato12.Focus()
                Else
                    txtDato11.Focus()
                End If

            Case Is = "cmdHelp12"

                frmRicerca.CostruisciRicerca("MODO_TRASP", "")
                frmRicerca.ShowDialog()

                If RisultatoRicerca <> "" Then
                    txtDato12.Text = RisultatoRicerca
                    txtDato13.Focus()
                Else
                    txtDato12.Focus()
                End If

            Case Is = "cmdHelp13"

                frmRicerca.CostruisciRicerca("STATO", "")
                frmRicerca.ShowDialog()

                If RisultatoRicerca <> "" Then
                    txtDato13.Text = RisultatoRicerca
                    txtDato14.Focus()
                Else
                    txtDato13.Focus()
                End If

            Case Is = "cmdHelp14"

                frmRicerca.CostruisciRicerca("STATO", "")
                frmRicerca.ShowDialog()

                If RisultatoRicerca <> "" Then
                    txtDato14.Text = RisultatoRicerca
                    txtDato15.Focus()
                Else
                    txtDato14.Focus()
                End If

            Case Is = "cmdHelp15"

                frmRicerca.CostruisciRicerca("PROVINCE", "")
                frmRicerca.ShowDialog()

                If RisultatoRicerca <> "" Then
                    txtDato15.Text = RisultatoRicerca
                End If

                ' The province is the last field, so focus stays on it whether or not a code was
                ' chosen.
                txtDato15.Focus()

        End Select

    End Sub

    Private Function ControllaDati() As Boolean

        On Error GoTo ErrCntrll

        Dim rec As New ADODB.Recordset
        Dim bStatistici As Boolean

        ' Starts as True. Each failed check sets False and exits, so only the first problem is
        ' reported.
        ControllaDati = True

        ' The two statistical-only types make the statistical fields required.
        bStatistici = (cmbTipoCompilazione.Text = "Mensile solo dati statistici minore 20 milioni di euro") Or _
                      (cmbTipoCompilazione.Text = "Mensile solo dati statistici maggiore 20 milioni di euro")

        ' Most checks below depend on Enabled, so fields that AbilitaGruppi disabled for the
        ' current compilation type are skipped.
        If txtDato2.Enabled Then

            If Trim(txtDato2.Text) = "" Then

                MsgBox("Campo 'Stato' obbligatorio.", MsgBoxStyle.Exclamation, "Controllo")
                txtDato2.Focus()
                ControllaDati = False
                Exit Function

            Else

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

        ' The format check needs both fields, so it runs only when both are enabled. It is a
        ' warning the user can pass with Yes; No, the default button, stops with focus on the VAT
        ' code.
        If txtDato2.Enabled And txtDato3.Enabled Then

            If Not ControlloCodiceIVAEuropeo(txtDato2.Text, Trim(txtDato3.Text)) Then

                If MsgBox("Codice IVA formalmente errato. Continuare?", MsgBoxStyle.Question + MsgBoxStyle.YesNo + MsgBoxStyle.Critical + MsgBoxStyle.DefaultButton2, "Controllo Partita IVA Europeo") = MsgBoxResult.No Then
                    txtDato3.Focus()
                    ControllaDati = False
                    Exit Function
                End If

            End If
        End If

        If txtDato4.Enabled Then

            ' The text is converted for the comparison with 0. A zero amount is refused, and text
            ' that cannot be converted raises an error handled at ErrCntrll, which returns False.
            If txtDato4.Text = 0 Then

                MsgBox("Campo 'Ammontare delle operazioni in euro' obbligatorio.", MsgBoxStyle.Exclamation, "Controllo")
                txtDato4.Focus()
                ControllaDati = False
                Exit Function

            End If

        End If

        ' The currency amount is enabled only for a state without the euro, and then it is
        ' required whenever the euro amount is not zero.
        If txtDato5.Enabled Then

            If Not txtDato4.Text = 0 Then
                ' Example: a euro amount of 1000 with a currency amount of 0 is refused.
                If txtDato5.Text = 0 Then

                    MsgBox("Campo 'Ammontare delle operazioni in valuta' obbligatorio.", MsgBoxStyle.Exclamation, "Controllo")
                    txtDato5.Focus()
                    ControllaDati = False
                    Exit Function

                End If
            End If

        End If

        ' Transaction nature is required only for the two statistical-only types. A filled value
        ' must exist in NATURA_TRANS.
        If txtDato6.Enabled Then
            If bStatistici Then
                If Trim(txtDato6.Text) = "" Then
                    MsgBox("Campo 'Natura Trans.' obbligatorio.", MsgBoxStyle.Exclamation, "Controllo")
                    txtDato6.Focus()
                    ControllaDati = False
                    Exit Function
                End If
            End If

            If Trim(txtDato6.Text) <> "" Then

                rec.Open("SELECT CODICE FROM NATURA_TRANS WHERE CODICE='" & FmtSQLPar(txtDato6.Text) & "'", Base, CursorTypeEnum.adOpenDynamic, LockTypeEnum.adLockOptimistic)

                If rec.EOF Then

                    MsgBox("Campo 'Natura Trans.' inesistente in archivio.", MsgBoxStyle.Exclamation, "Controllo")
                    rec.Close()
                    txtDato6.Focus()
                    ControllaDati = False
                    Exit Function

                End If

                rec.Close()

            End If

        End If

        If txtDato7.Enabled Then
            ' Same rule as the nature field: required for the two statistical-only types, and
            ' looked up in NOMENCLATURA_COMBINATA whenever it is filled.
            If bStatistici Then
                If Trim(txtDato7.Text) = "" Then
                    MsgBox("Campo 'Nomenclatura combinata' obbligatorio.", MsgBoxStyle.Exclamation, "Controllo")
                    txtDato7.Focus()
                    ControllaDati = False
                    Exit Function
                End If
            End If

            If Trim(txtDato7.Text) <> "" Then

                rec.Open("SELECT CODICE FROM NOMENCLATURA_COMBINATA WHERE CODICE='" & FmtSQLPar(txtDato7.Text) & "'", Base, CursorTypeEnum.adOpenDynamic, LockTypeEnum.adLockOptimistic)

                If rec.EOF Then

                    MsgBox("Campo 'Nomenclatura combinata' inesistente in archivio.", MsgBoxStyle.Exclamation, "Controllo")
                    rec.Close()
                    txtDato7.Focus()
                    ControllaDati = False
                    Exit Function

                End If

                rec.Close()

            End If

        End If

        ' Delivery terms are required only for the statistical-only type above 20 million. They
        ' are matched on the CODICEA column.
        If txtDato11.Enabled Then
            If (cmbTipoCompilazione.Text = "Mensile solo dati statistici maggiore 20 milioni di euro") Then
                If Trim(txtDato11.Text) = "" Then
                    MsgBox("Campo 'Cond. Cons.' obbligatorio.", MsgBoxStyle.Exclamation, "Controllo")
                    txtDato11.Focus()
                    ControllaDati = False
                    Exit Function
                End If
            End If

            If Trim(txtDato11.Text) <> "" Then

                rec.Open("SELECT CODICE FROM COND_CONS WHERE CODICEA='" & FmtSQLPar(txtDato11.Text) & "'", Base, CursorTypeEnum.adOpenDynamic, LockTypeEnum.adLockOptimistic)

                If rec.EOF Then

                    MsgBox("Campo 'Cond. Cons.' inesistente in archivio.", MsgBoxStyle.Exclamation, "Controllo")
                    rec.Close()
                    txtDato11.Focus()
                    ControllaDati = False
                    Exit Function

                End If

                rec.Close()

            End If

        End If

        If txtDato12.Enabled Then
            If (cmbTipoCompilazione.Text = "Mensile solo dati statistici maggiore 20 milioni di euro") Then
                ' For the type above 20 million, "0" counts as missing, just like empty text.
                If Trim(txtDato12.Text) = "" Or Trim(txtDato12.Text) = "0" Then
                    MsgBox("Campo 'Modo Trasp.' obbligatorio.", MsgBoxStyle.Exclamation, "Controllo")
                    txtDato12.Focus()
                    ControllaDati = False
                    Exit Function
                End If
            End If

            ' A value of "0" is taken as no transport mode and is not looked up in MODO_TRASP.
            If Trim(txtDato12.Text) <> "0" Then

                rec.Open("SELECT CODICE FROM MODO_TRASP WHERE CODICE='" & FmtSQLPar(txtDato12.Text) & "'", Base, CursorTypeEnum.adOpenDynamic, LockTypeEnum.adLockOptimistic)

                If rec.EOF Then

                    MsgBox("Campo 'Modo Trasp.' inesistente in archivio.", MsgBoxStyle.Exclamation, "Controllo")
                    rec.Close()
                    txtDato12.Focus()
                    ControllaDati = False
                    Exit Function

                End If

                rec.Close()

            End If

        End If

        ' Country of consignment, country of origin and province of destination are required for
        ' both statistical-only types, and a filled value must exist in STATO or PROVINCE.
        If bStatistici And Trim(txtDato13.Text) = "" Then
            MsgBox("Campo 'Paese di provenienza' obbligatorio.", MsgBoxStyle.Exclamation, "Controllo")
            txtDato13.Focus()
            ControllaDati = False
            Exit Function
        End If

        If Trim(txtDato13.Text) <> "" Then

            rec.Open("SELECT CODICE FROM STATO WHERE CODICE='" & FmtSQLPar(txtDato13.Text) & "'", Base, CursorTypeEnum.adOpenDynamic, LockTypeEnum.adLockOptimistic)

            If rec.EOF Then

                MsgBox("Campo 'Paese di provenienza' inesistente in archivio.", MsgBoxStyle.Exclamation, "Controllo")
                rec.Close()
                txtDato13.Focus()
                ControllaDati = False
                Exit Function

            End If

            rec.Close()

        End If

        If bStatistici And Trim(txtDato14.Text) = "" Then
            MsgBox("Campo 'Paese di origine' obbligatorio.", MsgBoxStyle.Exclamation, "Controllo")
            txtDato14.Focus()
            ControllaDati = False
            Exit Function
        End If

        If Trim(txtDato14.Text) <> "" Then

            rec.Open("SELECT CODICE FROM STATO WHERE CODICE='" & FmtSQLPar(txtDato14.Text) & "'", Base, CursorTypeEnum.adOpenDynamic, LockTypeEnum.adLockOptimistic)

            If rec.EOF Then

                MsgBox("Campo 'Paese di origine' inesistente in archivio.", MsgBoxStyle.Exclamation, "Controllo")
                rec.Close()
                txtDato14.Focus()
                ControllaDati = False
                Exit Function

            End If

            rec.Close()

        End If

        If bStatistici And Trim(txtDato15.Text) = "" Then
            MsgBox("Campo 'Provincia di destinazione' obbligatorio.", MsgBoxStyle.Exclamation, "Controllo")
            txtDato15.Focus()
            ControllaDati = False
            Exit Function
        End If

        If Trim(txtDato15.Text) <> "" Then

            rec.Open("SELECT CODICE FROM PROVINCE WHERE CODICE='" & FmtSQLPar(txtDato15.Text) & "'", Base, CursorTypeEnum.adOpenDynamic, LockTypeEnum.adLockOptimistic)

            If rec.EOF Then

                MsgBox("Campo 'Provincia di destinazione' inesistente in archivio.", MsgBoxStyle.Exclamation, "Controllo")
                rec.Close()
                txtDato15.Focus()
                ControllaDati = False
                Exit Function

            End If

            rec.Close()

        End If

        Exit Function

ErrCntrll:

        ' Any runtime error during the checks is reported and counts as a failed validation.
        Call GestioneERRORE(Me.Text)

        ControllaDati = False

    End Function

    ''' <summary>
    ''' Covers the amounts, mass, supplementary unit, statistical value and transport mode. A typed
    ''' dot becomes the decimal comma, and the minus sign is suppressed.
    ''' </summary>
    Private Sub txtDato_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtDato4.KeyPress, txtDato5.KeyPress, txtDato8.KeyPress, txtDato9.KeyPress, txtDato10.KeyPress, txtDato12.KeyPress

        If e.KeyChar = "." Then e.KeyChar = ","
        If e.KeyChar = "-" Then e.KeyChar = Chr(0)

    End Sub

    ''' <summary>
    ''' Each of these fields is rewritten through ArrotondaImporto when it loses focus, including
    ''' the transport mode field, so the saved text is the rewritten one.
    ''' </summary>
    Private Sub txtDato_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles _
                   txtDato4.LostFocus, txtDato5.LostFocus, txtDato8.LostFocus, _
                   txtDato9.LostFocus, txtDato10.LostFocus, txtDato12.LostFocus

        Dim txt As TextBox = CType(sender, TextBox)

        txt.Text = ArrotondaImporto(txt.Text)

    End Sub

    ''' <summary>
    ''' Runs when the state or VAT field loses focus, and is also called from Rigo and the supplier
    ''' lookup. The name is replaced only when a row with a non-null name is found; otherwise the
    ''' current name is kept. The format warning blocks nothing, because ControllaDati asks again on
    ''' save.
    ''' </summary>
    Private Sub Denominazione_CLIFOR() Handles txtDato2.LostFocus, txtDato3.LostFocus
        On Error GoTo ErrorHand

        Dim rec As New ADODB.Recordset

        If Not Trim(txtDato2.Text) = "" And Not Trim(txtDato3.Text) = "" Then

            rec.Open("SELECT DENOMINAZIONE FROM [ANA_CLI_FOR] WHERE CODICESTATO='" & FmtSQLPar(txtDato2.Text) & "' AND CODICEIVA='" & FmtSQLPar(txtDato3.Text) & "'", Base, CursorTypeEnum.adOpenDynamic, LockTypeEnum.adLockOptimistic)

            If Not rec.EOF Then
                If Not IsDBNull(rec.Fields("DENOMINAZIONE").Value) Then
                    txtDenominazione.Text = rec.Fields("DENOMINAZIONE").Value
                End If
            End If

            rec.Close()

            If Not ControlloCodiceIVAEuropeo(txtDato2.Text, Trim(txtDato3.Text)) Then
                MsgBox("Codice IVA formalmente errato.", MsgBoxStyle.Exclamation, "Controllo Partita IVA Europeo")
            End If

        End If

        Exit Sub

ErrorHand:
        GestioneERRORE(Me.Text)
        ' Resume Next continues after the failing statement, so the error is reported without
        ' leaving the window.
        Resume Next
    End Sub

    ''' <summary>
    ''' Checks the VAT code on demand through clsControlloVAT2013, separately from the format check
    ''' done by ControlloCodiceIVAEuropeo.
    ''' </summary>
    Private Sub cmdControlloVAT_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdControlloVAT.Click

        Dim oClsVAT As New clsControlloVAT2013.ControlloVat

        Me.Cursor = Cursors.WaitCursor

        If Not Trim(txtDato2.Text) = "" And Not Trim(txtDato3.Text) = "" Then

            If oClsVAT.ControlloPartitaIVA(txtDato2.Text, txtDato3.Text) = True Then

                MsgBox("Codice IVA Corretto.", MsgBoxStyle.Information, "Controllo Partita IVA Europeo")

            Else

                ' An empty error text means the code was judged wrong. Otherwise the returned text
                ' is shown, after the wait cursor is cleared.
                If Len(oClsVAT.RestituisciErrorePIVA) = 0 Then

                    MsgBox("Codice IVA errato.", MsgBoxStyle.Exclamation, "Controllo Partita IVA Europeo")

                Else

                    Me.Cursor = Cursors.Default

                    MsgBox(oClsVAT.RestituisciErrorePIVA, MsgBoxStyle.Critical, "Controllo Partita IVA Europeo")

                End If

            End If

        Else

            MsgBox("Dati insufficienti per fare il controllo del codice iva.", MsgBoxStyle.Exclamation, "Controllo Partita IVA Europeo")
            ' Focus goes to the state last, so the state field wins when both fields are empty.
            If Trim(txtDato3.Text) = "" Then txtDato3.Focus()
            If Trim(txtDato2.Text) = "" Then txtDato2.Focus()

        End If

        Me.Cursor = Cursors.Default

    End Sub

    ''' <summary>
    ''' New rows default to the main form's compilation type. Rigo must run before the form is
    ''' shown, because Modifica is read at load time.
    ''' </summary>
    Private Sub frmINTRA2Bis_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        If Not (Modifica) Then
            cmbTipoCompilazione.Text = frmModello.cmbTipoCompilazione.Text
        End If
    End Sub

    ''' <summary>
    ''' Sets which fields and lookup buttons are editable for each compilation type, as in the
    ''' INTRA-1 BIS dialog. Text matching no case changes nothing.
    ''' </summary>
    Private Sub AbilitaCampi()
        ' Runs only from SelectedIndexChanged. Example: "Mensile solo dati statistici minore 20
        ' milioni di euro" disables state, VAT code and amounts, keeps the name, enables the
        ' statistical fields, and disables delivery terms and transport mode.
        Select Case cmbTipoCompilazione.Text

            Case "Nessun controllo"
                ' With "Nessun controllo", every group is enabled.
                AbilitaGruppi(True, True, True, True)

            Case "Trimestrale", "Mensile per opzione", "Mensile minore 20 milioni di euro", "Mensile maggiore 20 milioni di euro"
                AbilitaGruppi(True, True, False, False)

            Case "Mensile solo dati statistici minore 20 milioni di euro"
                AbilitaGruppi(False, True, True, False)

            Case "Mensile solo dati statistici maggiore 20 milioni di euro"
                ' Only the statistical fields and delivery terms stay editable here, together with
                ' nature and nomenclature. For this type ControllaDati also requires delivery
                ' terms and transport mode.
                AbilitaGruppi(False, False, True, True)

        End Select

    End Sub

    ''' <summary>
    ''' bFornitore: state, VAT code and amounts; bDenominazione: the name; bStatistici: mass,
    ''' supplementary unit, statistical value, countries and province; bConsegna: delivery terms
    ''' and transport mode. Nature and nomenclature are always enabled.
    ''' </summary>
    Private Sub AbilitaGruppi(ByVal bFornitore As Boolean, ByVal bDenominazione As Boolean, ByVal bStatistici As Boolean, ByVal bConsegna As Boolean)
        txtDato2.Enabled = bFornitore
        cmdHelp2.Enabled = bFornitore
        txtDato3.Enabled = bFornitore
        cmdHelp3.Enabled = bFornitore
        txtDenominazione.Enabled = bDenominazione
        txtDato4.Enabled = bFornitore
        ' Must come after the txtDato4 line, because AbilitaValuta reads txtDato4.Enabled.
        AbilitaValuta()
        txtDato6.Enabled = True
        cmdHelp6.Enabled = True
        txtDato7.Enabled = True
        cmdHelp7.Enabled = True
        txtDato8.Enabled = bStatistici
        txtDato9.Enabled = bStatistici
        txtDato10.Enabled = bStatistici
        txtDato11.Enabled = bConsegna
        cmdHelp11.Enabled = bConsegna
        txtDato12.Enabled = bConsegna
        cmdHelp12.Enabled = bConsegna
        txtDato13.Enabled = bStatistici
        cmdHelp13.Enabled = bStatistici
        txtDato14.Enabled = bStatistici
        cmdHelp14.Enabled = bStatistici
        txtDato15.Enabled = bStatistici
        cmdHelp15.Enabled = bStatistici
    End Sub

    ''' <summary>
    ''' The currency amount is editable only with the euro amount, and only for a state that does
    ''' not use the euro.
    ''' </summary>
    Private Sub AbilitaValuta()
        ' Example: with the euro amount enabled and a state for which StatoConValutaEuro is False,
        ' the currency amount becomes editable. With the euro amount disabled, it stays disabled
        ' whatever the state.
        txtDato5.Enabled = txtDato4.Enabled And Not StatoConValutaEuro(txtDato2.Text)
    End Sub

    Private Sub txtDato2_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtDato2.TextChanged
        ' Runs again on every change to the state text, whether the text was typed or set by a
        ' lookup or by Rigo.
        AbilitaValuta()
    End Sub

    Private Sub cmbTipoCompilazione_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbTipoCompilazione.SelectedIndexChanged
        AbilitaCampi()
    End Sub
End Class
