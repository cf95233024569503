' Edits one INTRA-1 TER row held in the shared Dato array. Rigo copies Dato into the fields before
' the window is shown. On OK, or on Yes when cancelling, ControllaDati runs first; if it passes,
' Salva writes the fields back into Dato and sets DialogResult to OK. DatoImportoVecchio and
' DatoImportoNuovo hold the signed amount before and after the edit, so the caller can compare
' them; Rigo resets both. Lookup buttons take codes from frmRicerca through RisultatoRicerca.
' Leaving the state or VAT field fills the buyer's name from ANA_CLI_FOR.
Imports ADODB

''' <summary>
''' Entry window for one INTRA-1 TER row (corrections to sales of earlier periods); values come in
''' and go out through the shared Dato array, index 1 to 11.
''' </summary>
Public Class frmINTRA1Ter

    ''' <summary>
    ''' The load handler reads this, so Rigo must be called before the window is shown. When it is
    ''' False, the load handler sets the year to "13".
    ''' </summary>
    Dim Modifica As Boolean = False

    ''' <summary>
    ''' Fills the fields from Dato when bModifica is True. CliFor True loads only state and VAT
    ''' code and clears Modifica.
    ''' </summary>
    Public Sub Rigo(ByVal bModifica As Boolean, ByVal CliFor As Boolean, ByVal Ft As Boolean)

        Modifica = bModifica
        ' Both amounts start at zero on every call. A new row therefore reports an old amount of
        ' 0, and a row closed without saving keeps a new amount of 0.
        DatoImportoVecchio = 0
        DatoImportoNuovo = 0

        If Modifica Then

            ' State and VAT code are loaded in both branches below, so a row prefilled from a
            ' buyer (CliFor True) arrives with only these two fields.
            txtDato5.Text = Dato(5)
            txtDato6.Text = Dato(6)

            If Not CliFor Then

                txtDato2.Text = Dato(2)
                txtDato3.Text = Dato(3)
                ' The grid holds the year as a number, so 9 is shown as the list entry "09".
                If IsNumeric(Dato(4)) Then cmbDato4.Text = Format(CInt(Dato(4)), "00")
                cmbDato7.Text = Dato(7)
                txtDato8.Text = Dato(8)
                ' The old amount is combined with its sign from Dato(7), and only when the stored
                ' amount is numeric; otherwise it stays 0.
                If IsNumeric(Dato(8)) Then DatoImportoVecchio = ImportoConSegno(Dato(8), Dato(7))
                txtDato9.Text = Dato(9)
                txtDato10.Text = Dato(10)
                txtDato11.Text = Dato(11)

            Else

                ' A buyer-prefilled row counts as a new row, so clearing Modifica lets the load
                ' handler set the default year.
                Modifica = False

            End If

            ' Looks up the buyer's name for the loaded state and VAT code, and warns when the VAT
            ' code fails the format check.
            Denominazione_CLIFOR()

        End If

    End Sub

    Private Sub cmdOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOK.Click

        ' While any check fails, nothing is written to Dato and the window stays open.
        If ControllaDati() Then
            Salva()
            Me.Close()
            Me.Dispose()
        End If

    End Sub

    Private Sub cmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancel.Click

        Select Case MsgBox("Salvare prima di uscire?", MsgBoxStyle.YesNoCancel + MsgBoxStyle.Question, Me.Text)

            Case MsgBoxResult.No

                ' An empty Dato(1) tells the caller that no row was saved; Salva sets it to "1".
                Dato(1) = ""

                Me.Close()
                Me.Dispose()
                Me.DialogResult = Windows.Forms.DialogResult.Cancel

            Case MsgBoxResult.Yes

                If ControllaDati() Then
                    Salva()
                    Me.Close()
                    Me.Dispose()
                End If

            Case Else

                ' Choosing Cancel in the message box keeps the window open with its fields
                ' unchanged.
                Me.DialogResult = Windows.Forms.DialogResult.None

        End Select

    End Sub

    Private Sub Salva()

        ' Marks the row as saved for the caller.
        Dato(1) = "1"
        Dato(2) = txtDato2.Text
        Dato(3) = txtDato3.Text
        Dato(4) = cmbDato4.Text
        Dato(5) = txtDato5.Text
        Dato(6) = txtDato6.Text
        Dato(7) = cmbDato7.Text
        Dato(8) = txtDato8.Text
        ' The new amount is signed the same way Rigo signs the old one, using the text just saved.
        If IsNumeric(Dato(8)) Then DatoImportoNuovo = ImportoConSegno(Dato(8), Dato(7))
        Dato(9) = txtDato9.Text
        Dato(10) = txtDato10.Text
        Dato(11) = txtDato11.Text

        ' Passes on the buyer's state and VAT code together with the name shown, so a name typed
        ' here is kept with them.
        SalvaCliFor(Dato(5), Dato(6), txtDenominazione.Text)

        Me.DialogResult = DialogResult.OK

    End Sub

    ''' <summary>
    ''' Each lookup button opens frmRicerca on its table. A chosen code goes into the field and
    ''' focus moves to the next field; an empty result returns focus to the same field.
    ''' </summary>
    Private Sub cmdHelp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdHelp5.Click, cmdHelp6.Click, cmdHelp9.Click, cmdHelp10.Click

        Select Case CType(sender, Button).Name

            Case "cmdHelp5"

                frmRicerca.CostruisciRicerca("STATO", "")
                frmRicerca.ShowDialog()

                If RisultatoRicerca <> "" Then
                    txtDato5.Text = RisultatoRicerca
                    txtDato6.Focus()
                Else
                    txtDato5.Focus()
                End If

            ' The buyer lookup returns the state in RisultatoRicerca and the VAT code in
            ' RisultatoRicerca1.
            Case "cmdHelp6"

                frmRicerca.CostruisciRicerca("ANA_CLI_FOR", "")
                frmRicerca.ShowDialog()

                If RisultatoRicerca <> "" Then
                    txtDato5.Text = RisultatoRicerca
                    txtDato6.Text = RisultatoRicerca1
                    Denominazione_CLIFOR()
                    cmbDato7.Focus()
                Else
                    txtDato6.Focus()
                End If

            Case "cmdHelp9"

                frmRicerca.CostruisciRicerca("NATURA_TRANS", "")
                frmRicerca.ShowDialog()

                If RisultatoRicerca <> "" Then
                    txtDato9.Text = RisultatoRicerca
                    txtDato10.Focus()
                Else
                    txtDato9.Focus()
                End If

            Case "cmdHelp10"

                frmRicerca.CostruisciRicerca("NOMENCLATURA_COMBINATA", "")
                frmRicerca.ShowDialog()

                If RisultatoRicerca <> "" Then
                    txtDato10.Text = RisultatoRicerca
                    txtDato11.Focus()
                Else
                    txtDato10.Focus()
                End If

        End Select

    End Sub

    ''' <summary>
    ''' Stops at the first failure, with a message and focus on that field, and returns False.
    ''' </summary>
    Private Function ControllaDati() As Boolean

        On Error GoTo ErrCntrll

        Dim rec As New ADODB.Recordset
        Dim bTrovato As Boolean = False

        ' Starts as True. Every failed check sets False and leaves at once, so no later check runs
        ' after the first failure.
        ControllaDati = True

        ' The corrected period is a month (1 to 12) or a quarter (1 to 4); the other one is 0.
        If Not IsNumeric(txtDato2.Text) OrElse CInt(txtDato2.Text) < 0 OrElse CInt(txtDato2.Text) > 12 Then
            MsgBox("Campo 'Mese' non valido.", MsgBoxStyle.Exclamation, "Controllo")
            txtDato2.Focus()
            ControllaDati = False
            Exit Function
        End If

        If Not IsNumeric(txtDato3.Text) OrElse CInt(txtDato3.Text) < 0 OrElse CInt(txtDato3.Text) > 4 Then
            MsgBox("Campo 'Trimestre' non valido.", MsgBoxStyle.Exclamation, "Controllo")
            txtDato3.Focus()
            ControllaDati = False
            Exit Function
        End If

        ' Example: month 3 with quarter 0 passes, and month 0 with quarter 0 is rejected. This
        ' check does not refuse both being non-zero.
        If CInt(txtDato2.Text) = 0 And CInt(txtDato3.Text) = 0 Then
            MsgBox("Campo 'Mese' o 'Trimestre' obbligatorio.", MsgBoxStyle.Exclamation, "Controllo")
            txtDato2.Focus()
            ControllaDati = False
            Exit Function
        End If

        ' These values must match the cmbDato4 items in the designer.
        If cmbDato4.Text = "09" Then bTrovato = True
        If cmbDato4.Text = "10" Then bTrovato = True
        If cmbDato4.Text = "11" Then bTrovato = True
        If cmbDato4.Text = "12" Then bTrovato = True
        If cmbDato4.Text = "13" Then bTrovato = True
        If bTrovato = False Then
            MsgBox("Campo 'Anno' non valido.", MsgBoxStyle.Exclamation, "Controllo")
            cmbDato4.Focus()
            ControllaDati = False
            Exit Function
        End If

        If Trim(txtDato5.Text) = "" Then
            MsgBox("Campo 'Stato' obbligatorio.", MsgBoxStyle.Exclamation, "Controllo")
            txtDato5.Focus()
            ControllaDati = False
            Exit Function
        End If

        ' The state must exist in STATO. The text goes through FmtSQLPar before it is placed
        ' inside the quoted literal.
        rec.Open("SELECT CODICE FROM STATO WHERE CODICE='" & FmtSQLPar(txtDato5.Text) & "'", Base, CursorTypeEnum.adOpenForwardOnly, LockTypeEnum.adLockReadOnly)

        If rec.EOF Then
            MsgBox("Campo 'Stato' inesistente in archivio.", MsgBoxStyle.Exclamation, "Controllo")
            rec.Close()
            txtDato5.Focus()
            ControllaDati = False
            Exit Function
        End If

        rec.Close()

        If Trim(txtDato6.Text) = "" Then
            MsgBox("Campo 'Codice IVA' obbligatorio.", MsgBoxStyle.Exclamation, "Controllo")
            txtDato6.Focus()
            ControllaDati = False
            Exit Function
        End If

        ' A VAT code that fails the format check only raises a warning. Yes continues; No, the
        ' default button, stops with focus on the code.
        If Not ControlloCodiceIVAEuropeo(txtDato5.Text, Trim(txtDato6.Text)) Then
            If MsgBox("Codice IVA formalmente errato. Continuare?", MsgBoxStyle.Question + MsgBoxStyle.YesNo + MsgBoxStyle.Critical + MsgBoxStyle.DefaultButton2, "Controllo Partita IVA Europeo") = MsgBoxResult.No Then
                txtDato6.Focus()
                ControllaDati = False
                Exit Function
            End If
        End If

        If cmbDato7.Text <> "+" And cmbDato7.Text <> "-" Then
            MsgBox("Campo 'Segno' non valido.", MsgBoxStyle.Exclamation, "Controllo")
            cmbDato7.Focus()
            ControllaDati = False
            Exit Function
        End If

        ' The text is converted for the comparison with 0. A zero amount is refused, and text that
        ' cannot be converted raises an error handled at ErrCntrll, which returns False.
        If txtDato8.Text = 0 Then
            MsgBox("Campo 'Ammontare delle operazioni in euro' obbligatorio.", MsgBoxStyle.Exclamation, "Controllo")
            txtDato8.Focus()
            ControllaDati = False
            Exit Function
        End If

        ' Nature and nomenclature are optional, but a filled value must exist in its table.
        If Trim(txtDato9.Text) <> "" Then

            rec.Open("SELECT CODICE FROM NATURA_TRANS WHERE CODICE='" & FmtSQLPar(txtDato9.Text) & "'", Base, CursorTypeEnum.adOpenForwardOnly, LockTypeEnum.adLockReadOnly)

            If rec.EOF Then
                MsgBox("Campo 'Natura Trans.' inesistente in archivio.", MsgBoxStyle.Exclamation, "Controllo")
                rec.Close()
                txtDato9.Focus()
                ControllaDati = False
                Exit Function
            End If

            rec.Close()

        End If

        If Trim(txtDato10.Text) <> "" Then

            rec.Open("SELECT CODICE FROM NOMENCLATURA_COMBINATA WHERE CODICE='" & FmtSQLPar(txtDato10.Text) & "'", Base, CursorTypeEnum.adOpenForwardOnly, LockTypeEnum.adLockReadOnly)

            If rec.EOF Then
                MsgBox("Campo 'Nomenclatura combinata' inesistente in archivio.", MsgBoxStyle.Exclamation, "Controllo")
                rec.Close()
                txtDato10.Focus()
                ControllaDati = False
                Exit Function
            End If

            rec.Close()

        End If

        Exit Function

ErrCntrll:

        ' Any runtime error during the checks, such as a failed query, is reported and counts as a
        ' failed validation.
        Call GestioneERRORE(Me.Text)

        ControllaDati = False

    End Function

    ''' <summary>
    ''' Month and quarter take digits only.
    ''' </summary>
    Private Sub txtPeriodo_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtDato2.KeyPress, txtDato3.KeyPress
        ' Chr(8) is Backspace; it stays allowed so digits can still be deleted.
        If e.KeyChar <> Chr(8) And (e.KeyChar < "0" Or e.KeyChar > "9") Then e.Handled = True
    End Sub

    Private Sub txtDato_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtDato8.KeyPress, txtDato11.KeyPress

        ' Turns a typed dot into the decimal comma, and suppresses the minus sign: the sign of the
        ' correction has its own field.
        If e.KeyChar = "." Then e.KeyChar = ","
        If e.KeyChar = "-" Then e.KeyChar = Chr(0)

    End Sub

    ''' <summary>
    ''' Each amount is rewritten through ArrotondaImporto as soon as it loses focus, so the text
    ''' saved is the rewritten one.
    ''' </summary>
    Private Sub txtDato_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtDato8.LostFocus, txtDato11.LostFocus

        Dim txt As TextBox = CType(sender, TextBox)

        txt.Text = ArrotondaImporto(txt.Text)

    End Sub

    Private Sub frmINTRA1Ter_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' New rows start with the year "13".
        If Modifica = False Then
            cmbDato4.Text = "13"
        End If
    End Sub

    ''' <summary>
    ''' Runs when the state or VAT field loses focus, and is also called from Rigo and the buyer
    ''' lookup. The name is replaced only when a row with a non-null name is found; otherwise the
    ''' current name stays.
    ''' </summary>
    Private Sub Denominazione_CLIFOR() Handles txtDato5.LostFocus, txtDato6.LostFocus
        On Error GoTo ErrorHand

        Dim rec As New ADODB.Recordset

        If Trim(txtDato5.Text) <> "" And Trim(txtDato6.Text) <> "" Then

            rec.Open("SELECT DENOMINAZIONE FROM [ANA_CLI_FOR] WHERE CODICESTATO='" & FmtSQLPar(txtDato5.Text) & "' AND CODICEIVA='" & FmtSQLPar(txtDato6.Text) & "'", Base, CursorTypeEnum.adOpenForwardOnly, LockTypeEnum.adLockReadOnly)

            If Not rec.EOF Then
                If Not IsDBNull(rec.Fields("DENOMINAZIONE").Value) Then
                    txtDenominazione.Text = rec.Fields("DENOMINAZIONE").Value
                End If
            End If

            rec.Close()

            ' The format warning here blocks nothing; ControllaDati asks again on save.
            If Not ControlloCodiceIVAEuropeo(txtDato5.Text, Trim(txtDato6.Text)) Then
                MsgBox("Codice IVA formalmente errato.", MsgBoxStyle.Exclamation, "Controllo Partita IVA Europeo")
            End If

        End If

        Exit Sub

ErrorHand:
        GestioneERRORE(Me.Text)
        ' Resume Next carries on after the failing statement, so the error is reported without
        ' leaving the window.
        Resume Next
    End Sub

    ''' <summary>
    ''' Checks the VAT code on demand through clsControlloVAT2013, separately from the format check
    ''' done by ControlloCodiceIVAEuropeo.
    ''' </summary>
    Private Sub cmdControlloVAT_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdControlloVAT.Click

        Dim ControlloVAT As New clsControlloVAT2013.ControlloVat
        Me.Cursor = Cursors.WaitCursor

        If Trim(txtDato5.Text) <> "" And Trim(txtDato6.Text) <> "" Then

            If ControlloVAT.ControlloPartitaIVA(txtDato5.Text, txtDato6.Text) = True Then
                MsgBox("Codice IVA Corretto.", MsgBoxStyle.Information, "Controllo Partita IVA Europeo")
            Else
                ' An empty error text means the code was simply judged wrong; otherwise the
                ' returned error text is shown.
                If Len(ControlloVAT.RestituisciErrorePIVA()) = 0 Then
                    MsgBox("Codice IVA errato.", MsgBoxStyle.Exclamation, "Controllo Partita IVA Europeo")
                Else
                    ' The wait cursor is cleared before the critical message, so it does not stay
                    ' up while the box is open.
                    Me.Cursor = Cursors.Default
                    MsgBox(ControlloVAT.RestituisciErrorePIVA(), MsgBoxStyle.Critical, "Controllo Partita IVA Europeo")
                End If
            End If

        Else

            MsgBox("Dati insufficienti per fare il controllo del codice iva.", MsgBoxStyle.Exclamation, "Controllo Partita IVA Europeo")
            ' Focus goes to the VAT field first and then to the state, so when both are empty the
            ' state field ends up focused.
            If Trim(txtDato6.Text) = "" Then txtDato6.Focus()
            If Trim(txtDato5.Text) = "" Then txtDato5.Focus()

        End If

        Me.Cursor = Cursors.Default

    End Sub

End Class
