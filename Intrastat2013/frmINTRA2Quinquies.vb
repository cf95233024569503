' Edits one row held in the shared basModulo.Dato array. Rigo copies the array into the form's
' controls, ControllaDati checks the fields against lookup tables in basModulo.Base, and Salva
' writes the controls back into Dato, sets Dato(1) to "1" and stores the counterpart name through
' basModulo.SalvaCliFor. Rigo has to run before the form loads, because the Load handler reads the
' Modifica flag that Rigo sets to decide whether to default the year. The lookup buttons open
' frmRicerca and read its answer from basModulo.RisultatoRicerca. DatoImportoVecchio and
' DatoImportoNuovo hold the amount in Dato(8) before and after editing, and both are left for the
' caller to read.
Imports ADODB
Imports clsControlloVAT2013


Public Class frmINTRA2Quinquies

''' <summary>
''' True only while Rigo has loaded a full row for editing; Load then keeps the loaded year instead
''' of the default.
''' </summary>
Dim Modifica As Boolean = False

    ''' <summary>
    ''' With bModifica False, no Dato value reaches the controls. With True, fields 6 and 7 are
    ''' always loaded. If CliFor is True, only those two are loaded and Modifica is cleared, so Load
    ''' still defaults the year. If Ft is True, fields 10 and 11 are loaded again and Modifica is
    ''' cleared as well.
    ''' </summary>
    Public Sub Rigo(ByVal bModifica As Boolean, ByVal CliFor As Boolean, ByVal Ft As Boolean)
        Modifica = bModifica
        ' Both amounts are reset, so values from the previous row never carry over. A row whose
        ' Dato(8) is not numeric keeps DatoImportoVecchio at 0.
        basModulo.DatoImportoVecchio = 0
        basModulo.DatoImportoNuovo = 0
        If Modifica Then
            txtDato6.Text = basModulo.Dato(6)
            txtDato7.Text = basModulo.Dato(7)
            If Not CliFor Then
                txtDato2.Text = basModulo.Dato(2)
                ' Only a numeric year is reformatted to two digits, for example "9" becomes "09",
                ' which matches the values ControllaDati accepts. Non-numeric text leaves the
                ' combo unchanged.
                If IsNumeric(basModulo.Dato(3)) Then cmbDato3.Text = Format(CInt(basModulo.Dato(3)), "00")
                txtDato4.Text = basModulo.Dato(4)
                txtDato5.Text = basModulo.Dato(5)
                txtDato8.Text = basModulo.Dato(8)
                If IsNumeric(basModulo.Dato(8)) Then
                    basModulo.DatoImportoVecchio = CDbl(basModulo.Dato(8))
                End If
                txtDato9.Text = basModulo.Dato(9)
                txtDato10.Text = basModulo.Dato(10)
                If IsDate(basModulo.Dato(11)) Then
                    dtpDato11.Value = CDate(basModulo.Dato(11))
                Else
                    ' An empty or unparsable Dato(11) sets the picker to 1 January 2013.
                    dtpDato11.Value = CDate("01/01/2013")
                End If
                txtDato12.Text = basModulo.Dato(12)
                cmbDato13.Text = basModulo.Dato(13)
                cmbDato14.Text = basModulo.Dato(14)
                txtDato15.Text = basModulo.Dato(15)
            Else
                Modifica = False
            End If
            If Ft Then
                txtDato10.Text = basModulo.Dato(10)
                If IsDate(basModulo.Dato(11)) Then
                    dtpDato11.Value = CDate(basModulo.Dato(11))
                Else
                    dtpDato11.Value = CDate("01/01/2013")
                End If

                Modifica = False
            End If
            ' Fills txtDenominazione from ANA_CLI_FOR and may show the malformed VAT code warning
            ' while the row loads.
            Denominazione_CLIFOR()
        End If
    End Sub

    ''' <summary>
    ''' Salva runs only after validation passes. Otherwise the dialog stays open with focus on the
    ''' first failing field.
    ''' </summary>
    Private Sub cmdOK_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdOK.Click
        If ControllaDati() Then
            Salva()
            Me.Close()
            Me.Dispose()
        End If
    End Sub

    Private Sub cmdCancel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdCancel.Click

        Select Case MsgBox("Salvare prima di uscire?", MsgBoxStyle.Question + MsgBoxStyle.YesNoCancel + MsgBoxStyle.DefaultButton1, Me.Text)
            Case MsgBoxResult.No
                ' Clearing Dato(1) marks the row as not saved, the opposite of the "1" that Salva
                ' writes.
                basModulo.Dato(1) = ""
                Me.Close()
                Me.Dispose()
                Me.DialogResult = Windows.Forms.DialogResult.Cancel
            Case MsgBoxResult.Yes
                ' Yes saves only if validation passes; on a failed check the dialog stays open.
                If ControllaDati() Then
                    Salva()
                    Me.Close()
                    Me.Dispose()
                End If
            Case Else
                ' Answering Cancel keeps the dialog open for editing, and Dato(1) is left
                ' unchanged.
                Me.DialogResult = Windows.Forms.DialogResult.None
        End Select
    End Sub

    ''' <summary>
    ''' Copies each control into Dato(2) to Dato(15) and marks the row with Dato(1) = "1".
    ''' </summary>
    Private Sub Salva()

        basModulo.Dato(1) = "1"
        basModulo.Dato(2) = txtDato2.Text
        basModulo.Dato(3) = cmbDato3.Text
        basModulo.Dato(4) = txtDato4.Text
        basModulo.Dato(5) = txtDato5.Text
        basModulo.Dato(6) = txtDato6.Text
        basModulo.Dato(7) = txtDato7.Text
        basModulo.Dato(8) = txtDato8.Text
        ' DatoImportoNuovo changes only for numeric text; otherwise it keeps the 0 that Rigo set.
        If IsNumeric(basModulo.Dato(8)) Then
            basModulo.DatoImportoNuovo = CDbl(basModulo.Dato(8))
        End If
        basModulo.Dato(9) = txtDato9.Text
        basModulo.Dato(10) = txtDato10.Text
        ' The date is stored only when both fields 6 and 7 are filled, as "dd/MM/yy", so 5 March
        ' 2013 becomes "05/03/13". Otherwise an empty string is stored, which Rigo later turns
        ' into 1 January 2013.
        If Trim(basModulo.Dato(6)) <> "" And Trim(basModulo.Dato(7)) <> "" Then
            basModulo.Dato(11) = Format(dtpDato11.Value, "dd/MM/yy")
        Else
            basModulo.Dato(11) = ""
        End If
        basModulo.Dato(12) = txtDato12.Text
        basModulo.Dato(13) = cmbDato13.Text
        basModulo.Dato(14) = cmbDato14.Text
        basModulo.Dato(15) = txtDato15.Text
        ' The name typed or looked up is saved under the code pair in fields 6 and 7.
        basModulo.SalvaCliFor(basModulo.Dato(6), basModulo.Dato(7), txtDenominazione.Text)
        DialogResult = Windows.Forms.DialogResult.OK

    End Sub

    Private Sub cmdHelp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdHelp12.Click, cmdHelp15.Click, cmdHelp6.Click, cmdHelp2.Click, cmdHelp7.Click
        ' Each button opens frmRicerca on one table. A non-empty RisultatoRicerca fills the
        ' matching field and moves focus on; an empty result puts focus back on the field.
        Select Case CType(sender, Button).Name
            Case "cmdHelp2"
                frmRicerca.CostruisciRicerca("SEZIONI_DOGANALI", "")
                frmRicerca.ShowDialog()
                If basModulo.RisultatoRicerca <> "" Then
                    txtDato2.Text = basModulo.RisultatoRicerca
                    cmbDato3.Focus()
                Else
                    txtDato2.Focus()
                End If
            Case "cmdHelp6"
                frmRicerca.CostruisciRicerca("STATO", "")
                frmRicerca.ShowDialog()
                If basModulo.RisultatoRicerca <> "" Then
                    txtDato6.Text = basModulo.RisultatoRicerca
                    txtDato7.Focus()
                Else
                    txtDato6.Focus()
                End If
            Case "cmdHelp7"
                ' This search returns two values: RisultatoRicerca fills field 6,
                ' RisultatoRicerca1 fills field 7, and the name is then refreshed.
                frmRicerca.CostruisciRicerca("ANA_CLI_FOR", "")
                frmRicerca.ShowDialog()
                If basModulo.RisultatoRicerca <> "" Then
                    txtDato6.Text = basModulo.RisultatoRicerca
                    txtDato7.Text = basModulo.RisultatoRicerca1
                    Denominazione_CLIFOR()
                    txtDato8.Focus()
                Else
                    txtDato7.Focus()
                End If
            Case "cmdHelp12"
                frmRicerca.CostruisciRicerca("CODICE_SERVIZIO", "")
                frmRicerca.ShowDialog()
                If basModulo.RisultatoRicerca <> "" Then
                    txtDato12.Text = basModulo.RisultatoRicerca
                    cmbDato13.Focus()
                Else
                    txtDato12.Focus()
                End If
            Case "cmdHelp15"
                frmRicerca.CostruisciRicerca("PAESI_INTERNAZIONALI", "")
                frmRicerca.ShowDialog()
                If basModulo.RisultatoRicerca <> "" Then
                    txtDato15.Text = basModulo.RisultatoRicerca
                    txtDato15.Focus()
                Else
                    txtDato15.Focus()
                End If
        End Select
    End Sub

    ''' <summary>
    ''' Checks run in field order and stop at the first failure, which shows a message, focuses the
    ''' field and returns False. Fields 2 to 5 are always checked; fields 9 to 15 only when both 6
    ''' and 7 are filled.
    ''' </summary>
    Private Function ControllaDati() As Boolean

        ' Any runtime error is passed to GestioneERRORE and rejects the row.
        On Error GoTo PROC_ERR

        Dim rsVerificaDati As New Recordset
        Dim bTrovato As Boolean = False

        ControllaDati = True

        If Trim(txtDato2.Text) = "" Then
            MsgBox("Campo 'Sezione doganale' obbligatorio.", vbExclamation, "Controllo")
            txtDato2.Focus()
            ControllaDati = False
            Exit Function
        End If
        ' The code is passed through FmtSQLPar before being embedded in the query; EOF means no
        ' matching code exists.
        rsVerificaDati.Open("SELECT CODICE FROM SEZIONI_DOGANALI WHERE CODICE='" & basModulo.FmtSQLPar(txtDato2.Text) & "'", basModulo.Base, CursorTypeEnum.adOpenForwardOnly, ADODB.LockTypeEnum.adLockReadOnly)
        If rsVerificaDati.EOF Then
            MsgBox("Campo 'Sezione doganale' inesistente in archivio.", vbExclamation, "Controllo")
            rsVerificaDati.Close()
            txtDato2.Focus()
            ControllaDati = False
            Exit Function
        End If
        rsVerificaDati.Close()

        bTrovato = False
        ' The year must be one of the five literal values "09" to "13"; Load proposes "10" for new
        ' rows.
        If cmbDato3.Text = "09" Then bTrovato = True
        If cmbDato3.Text = "10" Then bTrovato = True
        If cmbDato3.Text = "11" Then bTrovato = True
        If cmbDato3.Text = "12" Then bTrovato = True
        If cmbDato3.Text = "13" Then bTrovato = True
        If bTrovato = False Then
            MsgBox("Campo 'Anno' non valido.", vbExclamation, "Controllo")
            cmbDato3.Focus()
            ControllaDati = False
            Exit Function
        End If

        If Trim(txtDato4.Text) = "" Then
            MsgBox("Campo 'Protocolo dichiarazione' obbligatorio.", vbExclamation, "Controllo")
            txtDato4.Focus()
            ControllaDati = False
            Exit Function
        End If
        If Trim(txtDato5.Text) = "" Then
            MsgBox("Campo 'Prog. sez. 3' obbligatorio.", vbExclamation, "Controllo")
            txtDato5.Focus()
            ControllaDati = False
            Exit Function
        End If

        If Trim(txtDato6.Text) <> "" And Trim(txtDato7.Text) <> "" Then
            ' The format check runs only while both fields are enabled, and answering Yes accepts
            ' a malformed code.
            If txtDato6.Enabled And txtDato7.Enabled Then
                If Not ControlloCodiceIVAEuropeo(txtDato6.Text, txtDato7.Text) Then
                    If MsgBox("Codice IVA formalmente errato. Continuare?", MsgBoxStyle.DefaultButton2 + MsgBoxStyle.YesNo + MsgBoxStyle.Question + MsgBoxStyle.Critical, "Controllo Partita IVA Europeo") = MsgBoxResult.No Then
                        txtDato7.Focus()
                        ControllaDati = False
                        Exit Function
                    End If
                End If
            End If

            ' Field 9 is required only when the country code in field 6 has enabled it and field 8
            ' is non-zero.
            If txtDato9.Enabled Then
                ' CDbl on empty or non-numeric text raises an error, which jumps to PROC_ERR and
                ' rejects the row.
                If CDbl(txtDato8.Text) <> 0 Then
                    If CDbl(txtDato9.Text) = 0 Then
                        MsgBox("Campo 'Ammontare delle operazioni in valuta' obbligatorio.", vbExclamation, "Controllo")
                        txtDato9.Focus()
                        ControllaDati = False
                        Exit Function
                    End If
                End If
            End If

            If Trim(txtDato10.Text) = "" Then
                MsgBox("Campo 'Numero.' obbligatorio.", vbExclamation, "Controllo")
                txtDato10.Focus()
                ControllaDati = False
                Exit Function
            End If
            If Trim(txtDato12.Text) = "" Then
                MsgBox("Campo 'Codice servizio' obbligatorio.", vbExclamation, "Controllo")
                txtDato12.Focus()
                ControllaDati = False
                Exit Function
            End If
            rsVerificaDati.Open("SELECT CODICE FROM CODICE_SERVIZIO WHERE CODICE='" & basModulo.FmtSQLPar(txtDato12.Text) & "'", basModulo.Base, CursorTypeEnum.adOpenForwardOnly, ADODB.LockTypeEnum.adLockReadOnly)
            If rsVerificaDati.EOF Then
                MsgBox("Campo 'Codice servizio' inesistente in archivio.", vbExclamation, "Controllo")
                rsVerificaDati.Close()
                txtDato12.Focus()
                ControllaDati = False
                Exit Function
            End If
            rsVerificaDati.Close()

            bTrovato = False
            ' The combo text must match one of these strings exactly.
            If cmbDato13.Text = "I - Istantanea" Then bTrovato = True
            If cmbDato13.Text = "R - A più riprese" Then bTrovato = True
            If bTrovato = False Then
                MsgBox("Campo 'Modalità di erogazione' non valido.", vbExclamation, "Controllo")
                cmbDato13.Focus()
                ControllaDati = False
                Exit Function
            End If

            bTrovato = False
            If cmbDato14.Text = "A - Accredito" Then bTrovato = True
            If cmbDato14.Text = "B - Bonifico" Then bTrovato = True
            If cmbDato14.Text = "X - Altro" Then bTrovato = True
            If bTrovato = False Then
                MsgBox("Campo 'Modalità di incasso' non valido.", vbExclamation, "Controllo")
                cmbDato14.Focus()
                ControllaDati = False
                Exit Function
            End If

            ' The payment country is optional and is looked up only when filled.
            If Trim(txtDato15.Text) <> "" Then
                rsVerificaDati.Open("SELECT CODICE FROM PAESI_INTERNAZIONALI WHERE CODICE='" & basModulo.FmtSQLPar(txtDato15.Text) & "'", basModulo.Base, CursorTypeEnum.adOpenForwardOnly, ADODB.LockTypeEnum.adLockReadOnly)
                If rsVerificaDati.EOF Then
                    MsgBox("Campo 'Paese di pagamento' inesistente in archivio.", vbExclamation, "Controllo")
                    rsVerificaDati.Close()
                    txtDato15.Focus()
                    ControllaDati = False
                    Exit Function
                End If
                rsVerificaDati.Close()
            End If
        End If
        ' Reaching here keeps the True set at the start.
        Exit Function

PROC_ERR:
        GestioneERRORE(Me.Text)
        ControllaDati = False
    End Function

    Private Sub txtDato_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtDato8.KeyPress, txtDato9.KeyPress
        ' A typed point becomes a comma, and a minus sign is replaced with a null character.
        If e.KeyChar = "." Then e.KeyChar = ","c
        If e.KeyChar = "-" Then e.KeyChar = vbNullChar
    End Sub

    Private Sub txtDato4_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtDato4.KeyPress
        Dim KeyAscii As Short
        ' Only backspace (8) and the digits 0 to 9 (48 to 57) are accepted. Any other key becomes
        ' 0 and is marked handled, so it is not inserted.
        KeyAscii = Asc(e.KeyChar)
        ' controllo che l'utente abbia premuto backspace oppure un numero
        If KeyAscii <> 8 AndAlso ((KeyAscii < 48) Or (KeyAscii > 57)) Then
            ' cancello il valore di Keycode
            KeyAscii = 0
        End If
        e.KeyChar = Chr(KeyAscii)
        If KeyAscii = 0 Then e.Handled = True
    End Sub

    Private Sub txtDato_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtDato8.LostFocus, txtDato9.LostFocus
        Select Case CType(sender, TextBox).Name
            Case "txtDato8"
                ' The amount is passed through ArrotondaImporto each time the field loses focus.
                txtDato8.Text = basModulo.ArrotondaImporto(txtDato8.Text)
            Case "txtDato9"
                txtDato9.Text = basModulo.ArrotondaImporto(txtDato9.Text)
        End Select
    End Sub

    Private Sub frmINTRA2Quinquies_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' New rows start with year "10"; rows loaded for editing keep their own year.
        If Modifica = False Then
            cmbDato3.Text = "10"
        End If
    End Sub


    ''' <summary>
    ''' Runs when field 6 or 7 loses focus, and is also called from Rigo and the ANA_CLI_FOR search.
    ''' Nothing happens unless both fields are filled.
    ''' </summary>
    Private Sub Denominazione_CLIFOR() Handles txtDato6.LostFocus, txtDato7.LostFocus
        On Error GoTo PROC_ERR

        Dim rsTemp As New Recordset

        If Trim(txtDato6.Text) <> "" And Trim(txtDato7.Text) <> "" Then
            rsTemp.Open("SELECT DENOMINAZIONE FROM [ANA_CLI_FOR] WHERE CODICESTATO='" & basModulo.FmtSQLPar(txtDato6.Text) & "' AND CODICEIVA='" & basModulo.FmtSQLPar(txtDato7.Text) & "'", basModulo.Base, CursorTypeEnum.adOpenForwardOnly, ADODB.LockTypeEnum.adLockReadOnly)
            ' When no row or a null name is found, txtDenominazione keeps its previous text.
            If Not rsTemp.EOF Then
                If Not IsDBNull(rsTemp.Fields("DENOMINAZIONE").Value) Then
                    txtDenominazione.Text = CStr(rsTemp.Fields("DENOMINAZIONE").Value)
                End If
            End If
            rsTemp.Close()

            ' This warning does not block anything; ControllaDati asks again when saving.
            If Not ControlloCodiceIVAEuropeo(txtDato6.Text, txtDato7.Text) Then
                MsgBox("Codice IVA formalmente errato.", vbExclamation, "Controllo Partita IVA Europeo")

            End If
        End If
        Exit Sub

PROC_ERR:
        GestioneERRORE(Me.Text)
        ' Resume Next reports the error through GestioneERRORE and continues with the following
        ' statement.
        Resume Next
    End Sub

    Private Sub cmdControlloVAT_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdControlloVAT.Click
        Dim VAT As New ControlloVat
        Me.Cursor = Cursors.WaitCursor
        If Trim(txtDato6.Text) <> "" And Trim(txtDato7.Text) <> "" Then
            ' A failed check shows the text from RestituisciErrorePIVA when it has any, and
            ' otherwise a generic message.
            If VAT.ControlloPartitaIVA(txtDato6.Text, txtDato7.Text) Then
                MsgBox("Codice IVA Corretto.", vbInformation, "Controllo Partita IVA Europeo")
            Else
                If Len(VAT.RestituisciErrorePIVA()) = 0 Then
                    MsgBox("Codice IVA errato.", vbExclamation, "Controllo Partita IVA Europeo")
                Else
                    Me.Cursor = Cursors.Default
                    MsgBox(VAT.RestituisciErrorePIVA(), MsgBoxStyle.Critical, "Controllo Partita IVA Europeo")
                End If
            End If
        Else
            MsgBox("Dati insufficienti per fare il controllo del codice iva.", vbExclamation, "Controllo Partita IVA Europeo")
            ' When both fields are empty, focus ends on txtDato7 because it is set last.
            If Trim(txtDato6.Text) = "" Then
                txtDato6.Focus()
            End If
            If Trim(txtDato7.Text) = "" Then
                txtDato7.Focus()
            End If
        End If
        Me.Cursor = Cursors.Default
    End Sub

    Private Sub txtDato6_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtDato6.TextChanged
        ' Re-evaluated on every change. The whole text must match exactly, with no trimming, so "
        ' BG" leaves field 9 disabled.
        txtDato9.Enabled = AbilitaCampoImportoInValuta(txtDato6.Text)
    End Sub

    Private Function AbilitaCampoImportoInValuta(ByVal CodiceStato As String) As Boolean
        AbilitaCampoImportoInValuta = False
        Select Case CodiceStato
            ' Returns True only for these twelve codes.
            Case "BG", "CZ", "DK", "EE", "GB", "HU", "HR", "LT", "LV", "PL", "RO", "SE"
                AbilitaCampoImportoInValuta = True
            Case Else
                AbilitaCampoImportoInValuta = False
        End Select
    End Function

    Private Sub txtDato8_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtDato8.TextChanged

    End Sub
End Class
