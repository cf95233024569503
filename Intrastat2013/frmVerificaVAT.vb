' Checks the VAT codes in one of four list grids on frmModello and collects the failures in a grid
' of wrong codes with a reason and the matching company name. ControlloVAT must run first: it
' stores the list selector and builds the group caption. The first Activated event then starts
' LanciaControlloVAT. That method reads each row, applies a formal check and then the
' clsControlloVAT2013 check, and passes each failure to AggiungiRiga. The result goes to the
' matching summary label on frmModello, while cPIVAErrate carries the error count between runs.
Imports clsControlloVAT2013
Public Class frmVerificaVAT
    ''' <summary>
    ''' List selector "1" to "4", set by ControlloVAT and read again by LanciaControlloVAT to choose
    ''' the source grid and the summary label.
    ''' </summary>
    Dim cLista As String
    ''' <summary>
    ''' Running count of rejected codes; only cmdRicontrolla resets it, so it must be zeroed before
    ''' any rerun or the summary totals would add up across runs.
    ''' </summary>
    Dim cPIVAErrate As Long = 0
    ''' <summary>
    ''' Guards against the check running again each time the form is reactivated.
    ''' </summary>
    Dim FrmGiàAttiva As Boolean = False
    Public Sub ControlloVAT(ByVal Lista As String, ByVal Modello As String, ByVal Periodicità As String, ByVal Periodo As String, ByVal RSAzienda As String)
        cLista = Lista
        Me.grpModello.Text = RSAzienda + " " + Modello
        ' Values other than "1" to "4" leave the caption as company plus model, with no suffix,
        ' period type or period.
        Select Case cLista
            Case "1"
                Me.grpModello.Text = Me.grpModello.Text + " " + "Bis" + " " + Periodicità + " " + Periodo
            Case "2"
                Me.grpModello.Text = Me.grpModello.Text + " " + "Ter" + " " + Periodicità + " " + Periodo
            Case "3"
                Me.grpModello.Text = Me.grpModello.Text + " " + "Quater" + " " + Periodicità + " " + Periodo
            Case "4"
                Me.grpModello.Text = Me.grpModello.Text + " " + "Quinquies" + " " + Periodicità + " " + Periodo
        End Select
    End Sub
    Private Sub LanciaControlloVAT()
        Dim cCodiceIVA As String
        Dim cMotivazione As String
        Dim clsControllo As New clsControlloVAT2013.ControlloVat
        Dim NProgressivoRiga As Long
        Dim rptcLista As Janus.Windows.GridEX.GridEX
        Dim cStato As String = ""
        ' Once set, remaining rows that pass the formal check are no longer sent to the
        ' clsControllo check for the rest of this run.
        Dim StopTentativi As Boolean = False

        ' Default for a selector outside "1" to "4", including one that ControlloVAT never set.
        rptcLista = frmModello.rptcListaBis
        cCodiceIVA = ""
        cMotivazione = ""

        ' The form stays disabled while the loop runs, so the buttons can't start a second run
        ' while DoEvents is processing messages.
        Me.Enabled = False

        Cursor.Current = System.Windows.Forms.Cursors.WaitCursor
        Select Case cLista
            Case "1"
                rptcLista = frmModello.rptcListaBis
            Case "2"
                rptcLista = frmModello.rptcListaTer
            Case "3"
                rptcLista = frmModello.rptcListaQuater
            Case "4"
                rptcLista = frmModello.rptcListaQuinquies
        End Select

        If rptcLista.RowCount > 0 Then
            UiStatusBar1.Panels(0).Visible = True
            ' The maximum is one above the row count, so with 10 rows the bar stops at 10 of 11
            ' before it is reset and hidden.
            UiStatusBar1.Panels(0).ProgressBarMaxValue = rptcLista.RowCount + 1
            UiStatusBar1.Panels(0).ProgressBarMinValue = 0
            UiStatusBar1.Panels(0).ProgressBarValue = 0
            For RecordLista = 0 To rptcLista.RowCount - 1
                NProgressivoRiga = 0
                cStato = ""
                cCodiceIVA = ""
                cMotivazione = ""
                rptcLista.Row = RecordLista
                ' The row is read through SelectedItems(0) after setting Row, so this relies on
                ' the current row being the first selected item.
                Dim drwRigaCorrente As Janus.Windows.GridEX.GridEXRow = rptcLista.SelectedItems(0).GetRow
                ' The column layout differs per list: state and code are at cells 1 and 2 for Bis
                ' and Quater, 4 and 5 for Ter, and 5 and 6 for Quinquies, with the progressive
                ' number always at cell 0.
                Select Case rptcLista.Name
                    Case "rptcListaBis", "rptcListaQuater"
                        NProgressivoRiga = drwRigaCorrente.Cells(0).Value
                        cStato = drwRigaCorrente.Cells(1).Value
                        cCodiceIVA = drwRigaCorrente.Cells(2).Value
                        cMotivazione = ""
                    Case "rptcListaTer"
                        NProgressivoRiga = drwRigaCorrente.Cells(0).Value
                        cStato = drwRigaCorrente.Cells(4).Value
                        cCodiceIVA = drwRigaCorrente.Cells(5).Value
                        cMotivazione = ""
                    Case "rptcListaQuinquies"
                        NProgressivoRiga = drwRigaCorrente.Cells(0).Value
                        cStato = drwRigaCorrente.Cells(5).Value
                        cCodiceIVA = drwRigaCorrente.Cells(6).Value
                        cMotivazione = ""
                End Select

                ' 1.  Caso con controllo formale (solo lunghezza ecc..)
                If ControlloCodiceIVAEuropeo(cStato, cCodiceIVA) = False Then
                    ' A code that fails the formal check is recorded without calling clsControllo.
                    cMotivazione = "Codice IVA formalmente errato."
                    'Aggiungo un record
                    cPIVAErrate = cPIVAErrate + 1
                    AggiungiRiga(NProgressivoRiga, cStato, cCodiceIVA, cMotivazione)

                ElseIf StopTentativi = False Then

                    ' Codes that pass this check add nothing, so the wrong-codes grid only ever
                    ' holds failures.
                    If clsControllo.ControlloPartitaIVA(cStato, cCodiceIVA) = False Then

                        ' An empty error text from clsControllo gets a generic reason; otherwise
                        ' its own text is shown.
                        If Len(clsControllo.RestituisciErrorePIVA) = 0 Then
                            cMotivazione = "Codice IVA errato."
                        Else
                            cMotivazione = clsControllo.RestituisciErrorePIVA
                            ' Only these three exact messages stop further checks. The row that
                            ' returned one is still recorded with its own message, as the code
                            ' below shows.
                            If cMotivazione = "Servizio non disponibile, riprovare più tardi" Then
                                StopTentativi = True
                            End If
                            If cMotivazione = "Timeout scaduto, riprovare più tardi" Then
                                StopTentativi = True
                            End If
                            If cMotivazione = "Server occupato, riprovare più tardi" Then
                                StopTentativi = True
                            End If

                        End If
                        'Aggiungo un record
                        cPIVAErrate = cPIVAErrate + 1
                        AggiungiRiga(NProgressivoRiga, cStato, cCodiceIVA, cMotivazione)
                    End If
                Else
                    ' Once checks have stopped, each remaining row that passed the formal check is
                    ' counted as wrong with this reason.
                    cMotivazione = "Servizio non disponibile, riprovare più tardi"
                    cPIVAErrate = cPIVAErrate + 1
                    AggiungiRiga(NProgressivoRiga, cStato, cCodiceIVA, cMotivazione)
                End If

                UiStatusBar1.Panels(0).ProgressBarValue = UiStatusBar1.Panels(0).ProgressBarValue + 1
                ' Lets the progress bar and the grid repaint during the loop.
                Application.DoEvents()
            Next
            Select Case cLista
                Case "1"
                    ' Example: 10 rows with 3 rejected gives "Codici iva controllati: 10 Errati: 3
                    ' Corretti: 7", with a red background because errors were found.
                    frmModello.lblControlloPIVA1.Text = "Codici iva controllati: " & rptcLista.RowCount & " Errati: " & cPIVAErrate & " Corretti: " & rptcLista.RowCount - cPIVAErrate
                    If cPIVAErrate > 0 Then
                        frmModello.lblControlloPIVA1.BackColor = Color.Red
                    Else
                        frmModello.lblControlloPIVA1.BackColor = Color.Green
                    End If
                Case "2"
                    frmModello.lblControlloPIVA2.Text = "Codici iva controllati: " & rptcLista.RowCount & " Errati: " & cPIVAErrate & " Corretti: " & rptcLista.RowCount - cPIVAErrate
                    If cPIVAErrate > 0 Then
                        frmModello.lblControlloPIVA2.BackColor = Color.Red
                    Else
                        frmModello.lblControlloPIVA2.BackColor = Color.Green
                    End If
                Case "3"
                    frmModello.lblControlloPIVA3.Text = "Codici iva controllati: " & rptcLista.RowCount & " Errati: " & cPIVAErrate & " Corretti: " & rptcLista.RowCount - cPIVAErrate
                    If cPIVAErrate > 0 Then
                        frmModello.lblControlloPIVA3.BackColor = Color.Red
                    Else
                        frmModello.lblControlloPIVA3.BackColor = Color.Green
                    End If
                Case "4"
                    frmModello.lblControlloPIVA4.Text = "Codici iva controllati: " & rptcLista.RowCount & " Errati: " & cPIVAErrate & " Corretti: " & rptcLista.RowCount - cPIVAErrate
                    If cPIVAErrate > 0 Then
                        frmModello.lblControlloPIVA4.BackColor = Color.Red
                    Else
                        frmModello.lblControlloPIVA4.BackColor = Color.Green
                    End If
            End Select
            UiStatusBar1.Panels(0).ProgressBarValue = 0
            UiStatusBar1.Panels(0).Visible = False
        End If
        Me.Enabled = True
        Cursor.Current = System.Windows.Forms.Cursors.Default
    End Sub
    Public Sub AggiungiRiga(ByVal ProgressivoErrato As Long, ByVal StatoErrato As String, ByVal CodiceIVAErrato As String, ByVal Motivazione As String)
        ' Any error is passed to GestioneERRORE and execution resumes after the failing statement.
        ' A failed lookup therefore still lets the later steps, including adding the grid row, be
        ' attempted.
        On Error GoTo L0
        Dim Ditta As String
        Dim RsAppo As New ADODB.Recordset

        Ditta = ""

        ' The name lookup runs only when both the state and the code are non-blank; otherwise the
        ' company column stays empty.
        If Trim(StatoErrato) <> "" And Trim(CodiceIVAErrato) <> "" Then
            ' Single quotes are doubled so that values containing them keep the SQL literal
            ' intact; only the first matching record's non-null name is used.
            RsAppo.Open("SELECT DENOMINAZIONE FROM [ANA_CLI_FOR] WHERE CODICESTATO='" + Replace(StatoErrato, "'", "''") + "' AND CODICEIVA='" + Replace(CodiceIVAErrato, "'", "''") + "'", Base, ADODB.CursorTypeEnum.adOpenForwardOnly, ADODB.LockTypeEnum.adLockReadOnly)
            If RsAppo.EOF = False Then
                If IsDBNull(RsAppo("DENOMINAZIONE").Value) = False Then
                    Ditta = RsAppo("DENOMINAZIONE").Value
                End If
            End If
            RsAppo.Close()
        End If

        ' The column order here (progressive, state, code, company, reason) must match the layout
        ' of the wrong-codes grid.
        Dim row As Janus.Windows.GridEX.GridEXRow = rptcListaCodiciIVAErrati.AddItem(rptcListaCodiciIVAErrati.RootTable)

        row.BeginEdit()
        row.Cells(0).Value = ProgressivoErrato
        row.Cells(1).Value = StatoErrato
        row.Cells(2).Value = CodiceIVAErrato
        row.Cells(3).Value = Ditta
        row.Cells(4).Value = Motivazione
        row.EndEdit()
        Exit Sub
L0:
        GestioneERRORE(Me.Text)
        Resume Next
    End Sub

    Private Sub frmVerificaVAT_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        If FrmGiàAttiva = False Then
            FrmGiàAttiva = True
            ' The check starts from Activated so the form is already shown while the progress bar
            ' moves.
            LanciaControlloVAT()
        End If
    End Sub

    Private Sub cmdEsci_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdEsci.Click
        Me.Close()
    End Sub

    Private Sub frmVerificaVAT_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        ' The form is disposed as soon as it closes, so a closed instance can't be shown again.
        Me.Dispose()
    End Sub

    Private Sub cmdStampa_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdStampa.Click
        Dim frmStampa As frmPrintPreview

        ' The page is set to landscape, with the list caption centred in the header and today's
        ' short date in the footer.
        printDocumentCIERR.DocumentName = Me.Text
        printDocumentCIERR.DefaultPageSettings.Landscape = True
        printDocumentCIERR.PageHeaderCenter = Me.grpModello.Text
        printDocumentCIERR.PageFooterCenter = FormatDateTime(Now, DateFormat.ShortDate)

        frmStampa = New frmPrintPreview

        ' The preview is opened for frmModello, and this form then closes.
        frmStampa.Show(printDocumentCIERR, frmModello, Me.Text)

        Me.Close()
    End Sub

    Private Sub cmdRicontrolla_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdRicontrolla.Click
        ' Both the grid and the counter are cleared so the rerun reports only its own results.
        ' StopTentativi is local to the run, so the clsControllo check is tried again for every
        ' row.
        Me.rptcListaCodiciIVAErrati.ClearItems()
        cPIVAErrate = 0
        LanciaControlloVAT()
    End Sub
End Class
