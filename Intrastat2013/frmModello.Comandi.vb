' Turns the command bar, menu and row context menu clicks of the model form into actions, and
' keeps the period controls in step with the chosen periodicity. Tabs 1 to 4 map to the BIS, TER,
' QUATER and QUINQUIES grids. TipoModello "C" selects the INTRA-1 detail dialogs and any other
' value the INTRA-2 ones. Inserting and editing share the Dato array: SvuotaDati or RiempiDati run
' first, the detail dialog is shown modally, and then Dato(2) to Dato(15) go to AggiungiRiga for
' the grid of the active tab.
Imports System.Data.OleDb
Imports System.IO
Imports Janus.Windows.GridEX
Imports Janus.Windows.EditControls
Imports System.String
Imports System.Math
Imports Janus.Windows.UI.CommandBars
Imports Janus.Windows.UI.Tab
Imports Janus.Windows.CalendarCombo
Imports ADODB

Partial Public Class frmModello
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' One handler serves all three command bars and dispatches on Command.Key. Some keys are
    ''' identifiers such as "cmdSalva", while others are caption text such as "Informazioni Su...",
    ''' so renaming a command's key breaks its case here.
    ''' </summary>
    Private Sub uiCommandManagerStandard_CommandClick(ByVal sender As Object, ByVal e As Janus.Windows.UI.CommandBars.CommandEventArgs) Handles UiCommandBarMenu.CommandClick, UiCommandBarBottoni.CommandClick, UiContextMenuRighi.CommandClick
        Select Case e.Command.Key
            Case "cmdCambiaModello"
                ' The flag is set before Close so that code reading it while the form closes sees
                ' the choice. cmdInviaFile works the same way with InviaFile.
                ControllaUscita = True
                Me.Close()
            Case "cmdInviaFile"
                InviaFile = True
                Me.Close()
            Case "cmdSalva"
                Salva()
            Case "cmdStampa"
                ' Printing always saves first, so the print step reads stored data. In the demo
                ' version the save still happens, but nothing is printed.
                Salva()
                If VersioneDemo() = True Then
                    Exit Sub
                End If

                ' The form is disabled and the wait cursor shown for the whole print. Both
                ' outcomes of IniziaStampa reach the lines that restore the cursor and re-enable
                ' the form.
                Me.Enabled = False
                System.Windows.Forms.Cursor.Current = Cursors.WaitCursor

                Dim PathModelli As String
                ' The templates folder is "Modelli", placed beside the path held in CartellaDtb.
                ' For example, "C:\Dati\intra.mdb" gives "C:\Dati\Modelli".
                PathModelli = Path.GetDirectoryName(CartellaDtb) & "\Modelli"
                Dim objModello As New DllModelli2013.clsCreaModelli

                ' The model to print is identified by the ID shown in lblID. A False result means
                ' the templates were not found, and only an error box is shown.
                If objModello.IniziaStampa(PathModelli, Me.lblID.Text, ConnessioneVista) = True Then

                    Me.Refresh()
                    ' The wait cursor is set again after the refresh, just before the final print
                    ' call.
                    System.Windows.Forms.Cursor.Current = Cursors.WaitCursor
                    objModello.StampaDefinitivamente("")
                    Me.Refresh()

                Else
                    MsgBox("Modelli non trovati", MsgBoxStyle.Critical, "Controllo:")
                End If

                objModello = Nothing

                System.Windows.Forms.Cursor.Current = Cursors.Default
                Me.Enabled = True
            Case "cmdEliminaModello"
                ' An empty ID means the model has no stored record. The Else branch therefore only
                ' asks for confirmation and returns to the management form, without touching the
                ' database.
                If Me.lblID.Text <> "" Then
                    If MsgBox("Confermi eliminazione modello corrente?", MsgBoxStyle.Question + MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2, Me.Text) = vbYes Then
                        ' Val reads the leading number of the label, so "15" gives 15 and
                        ' non-numeric text gives 0.
                        Dim IdModello As Long = CLng(Val(lblID.Text))
                        Dim Rec As New ADODB.Recordset
                        ' The header row is read only to test DataFile. A non-null value marks the
                        ' model as already sent and triggers a second confirmation, and answering
                        ' No closes the recordset and leaves everything intact.
                        Rec.Open("SELECT * FROM [M_INTRA_FRONTESPIZIO] WHERE ID=" & IdModello & "", Base, CursorTypeEnum.adOpenKeyset, LockTypeEnum.adLockReadOnly)
                        If Rec.EOF = False Then
                            If IsDBNull(Rec.Fields("DataFile").Value) = False Then
                                If MsgBox("Attenzione! Il modello risulta già inviato, confermi eliminazione modello corrente?", MsgBoxStyle.Question + MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2, Me.Text) = vbNo Then
                                    Rec.Close()
                                    Exit Sub
                                End If
                            End If
                        End If
                        Rec.Close()
                        ' Rows with this ID are removed from the eight detail tables, INTRA-1 and
                        ' INTRA-2 alike, whatever the model type. The header table goes last.
                        Base.Execute("DELETE * FROM M_INTRA_1_QUINQUIES WHERE ID=" & IdModello & "")
                        Base.Execute("DELETE * FROM M_INTRA_1_QUATER WHERE ID=" & IdModello & "")
                        Base.Execute("DELETE * FROM M_INTRA_1_TER WHERE ID=" & IdModello & "")
                        Base.Execute("DELETE * FROM M_INTRA_1_BIS WHERE ID=" & IdModello & "")
                        Base.Execute("DELETE * FROM M_INTRA_2_QUINQUIES WHERE ID=" & IdModello & "")
                        Base.Execute("DELETE * FROM M_INTRA_2_QUATER WHERE ID=" & IdModello & "")
                        Base.Execute("DELETE * FROM M_INTRA_2_TER WHERE ID=" & IdModello & "")
                        Base.Execute("DELETE * FROM M_INTRA_2_BIS WHERE ID=" & IdModello & "")
                        Base.Execute("DELETE * FROM M_INTRA_FRONTESPIZIO WHERE ID=" & IdModello & "")
                        ' ControllaUscita is cleared before closing, unlike the change-model path.
                        ' The management form is shown, then this form is closed and disposed.
                        ControllaUscita = False
                        frmGestioneModello.Show()
                        Me.Close()
                        Me.Dispose()
                    End If
                Else
                    If MsgBox("Confermi eliminazione modello corrente?", MsgBoxStyle.Question + MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2, Me.Text) = vbYes Then
                        frmGestioneModello.Show()
                        ControllaUscita = False
                        Me.Close()
                        Me.Dispose()
                    End If
                End If

            Case "cmdInserisci"
                ' The BIS grid is the default, so a selected tab outside 1 to 4 opens no dialog,
                ' yet the Dato(1) test still runs against the BIS grid.
                Dim rpt As Janus.Windows.GridEX.GridEX = rptcListaBis

                ' SvuotaDati runs before any dialog opens, so it comes before the dialog's work on
                ' Dato.
                SvuotaDati()

                Select Case Me.tabModello.SelectedIndex
                    Case 1

                        rpt = rptcListaBis

                        If Me.TipoModello = "C" Then
                            ' All three Rigo flags are False here. On the edit path the first flag
                            ' is True and the other two carry the insert-from-customer and
                            ' insert-from-invoice choices.
                            frmINTRA1Bis.Rigo(False, False, False)
                            frmINTRA1Bis.ShowDialog()
                        Else
                            frmINTRA2Bis.Rigo(False, False, False)
                            frmINTRA2Bis.ShowDialog()
                        End If

                    Case 2

                        rpt = rptcListaTer

                        If Me.TipoModello = "C" Then
                            frmINTRA1Ter.Rigo(False, False, False)
                            frmINTRA1Ter.ShowDialog()
                        Else
                            frmINTRA2Ter.Rigo(False, False, False)
                            frmINTRA2Ter.ShowDialog()
                        End If

                    Case 3

                        rpt = rptcListaQuater

                        If Me.TipoModello = "C" Then
                            frmINTRA1Quater.Rigo(False, False, False)
                            frmINTRA1Quater.ShowDialog()
                        Else
                            frmINTRA2Quater.Rigo(False, False, False)
                            frmINTRA2Quater.ShowDialog()
                        End If

                    Case 4

                        rpt = rptcListaQuinquies

                        If Me.TipoModello = "C" Then
                            frmINTRA1Quinquies.Rigo(False, False, False)
                            frmINTRA1Quinquies.ShowDialog()
                        Else
                            frmINTRA2Quinquies.Rigo(False, False, False)
                            frmINTRA2Quinquies.ShowDialog()
                        End If
                End Select

                ' The insert path ignores the dialog result. A row is added only when Dato(1) is
                ' "1", with Modifica False and the fourteen values Dato(2) to Dato(15).
                If Dato(1) = "1" Then
                    AggiungiRiga(rpt, False, Dato(2), Dato(3), Dato(4), Dato(5), Dato(6), Dato(7), Dato(8), Dato(9), Dato(10), Dato(11), Dato(12), Dato(13), Dato(14), Dato(15))
                End If

            ' The three keys share one path that differs only in flags. cmdModifica keeps Modifica
            ' True. cmdInserisciCliFor sets InsCliFor, and cmdInserisciFT sets both InsCliFor and
            ' InsFT. Both insert keys pass Modifica False to AggiungiRiga, so the dialog starts
            ' from the selected row but its result is added as a new row.
            Case "cmdModifica", "cmdInserisciCliFor", "cmdInserisciFT"
                Dim rpt As Janus.Windows.GridEX.GridEX = rptcListaBis
                Dim InsCliFor As Boolean = False
                Dim InsFT As Boolean = False
                Dim Modifica As Boolean = True

                If e.Command.Key = "cmdInserisciCliFor" Then
                    Modifica = False
                    InsCliFor = True
                End If

                If e.Command.Key = "cmdInserisciFT" Then
                    Modifica = False
                    InsCliFor = True
                    InsFT = True
                End If

                Select Case Me.tabModello.SelectedIndex
                    Case 1

                        rpt = rptcListaBis

                        ' An empty grid ends the command before any dialog opens.
                        If rpt.RowCount = 0 Then Exit Sub

                        ' If nothing is selected, SelectedItems(0) raises an error. Resume Next
                        ' swallows it, row stays Nothing and the command ends. On Error GoTo 0
                        ' then restores normal error handling for the rest of the method.
                        On Error Resume Next
                        Dim row As Janus.Windows.GridEX.GridEXRow = rpt.SelectedItems(0).GetRow
                        If row Is Nothing Then Exit Sub
                        On Error GoTo 0

                        ' RiempiDati receives the grid of the active tab before the dialog opens.
                        RiempiDati(rpt)

                        If Me.TipoModello = "C" Then
                            frmINTRA1Bis.Rigo(True, InsCliFor, InsFT)
                            ' Unlike the insert path, this path tests the dialog result. Cancel
                            ' leaves the grid untouched, and any other result passes Dato to
                            ' AggiungiRiga.
                            If frmINTRA1Bis.ShowDialog() = DialogResult.Cancel Then Exit Sub
                        Else
                            frmINTRA2Bis.Rigo(True, InsCliFor, InsFT)
                            If frmINTRA2Bis.ShowDialog() = DialogResult.Cancel Then Exit Sub
                        End If

                        AggiungiRiga(rpt, Modifica, Dato(2), Dato(3), Dato(4), Dato(5), Dato(6), Dato(7), Dato(8), Dato(9), Dato(10), Dato(11), Dato(12), Dato(13), Dato(14), Dato(15))

                    Case 2

                        rpt = rptcListaTer

                        If rpt.RowCount = 0 Then Exit Sub

                        On Error Resume Next
                        Dim row As Janus.Windows.GridEX.GridEXRow = rpt.SelectedItems(0).GetRow
                        If row Is Nothing Then Exit Sub
                        On Error GoTo 0

                        RiempiDati(rpt)

                        If Me.TipoModello = "C" Then
                            frmINTRA1Ter.Rigo(True, InsCliFor, InsFT)
                            If frmINTRA1Ter.ShowDialog() = DialogResult.Cancel Then Exit Sub
                        Else
                            frmINTRA2Ter.Rigo(True, InsCliFor, InsFT)
                            If frmINTRA2Ter.ShowDialog() = DialogResult.Cancel Then Exit Sub
                        End If

                        AggiungiRiga(rpt, Modifica, Dato(2), Dato(3), Dato(4), Dato(5), Dato(6), Dato(7), Dato(8), Dato(9), Dato(10), Dato(11), Dato(12), Dato(13), Dato(14), Dato(15))

                    Case 3

                        rpt = rptcListaQuater

                        If rpt.RowCount = 0 Then Exit Sub

                        On Error Resume Next
                        Dim row As Janus.Windows.GridEX.GridEXRow = rpt.SelectedItems(0).GetRow
                        If row Is Nothing Then Exit Sub
                        On Error GoTo 0

                        RiempiDati(rpt)

                        If Me.TipoModello = "C" Then
                            frmINTRA1Quater.Rigo(True, InsCliFor, InsFT)
                            If frmINTRA1Quater.ShowDialog() = DialogResult.Cancel Then Exit Sub
                        Else
                            frmINTRA2Quater.Rigo(True, InsCliFor, InsFT)
                            If frmINTRA2Quater.ShowDialog() = DialogResult.Cancel Then Exit Sub
                        End If

                        AggiungiRiga(rpt, Modifica, Dato(2), Dato(3), Dato(4), Dato(5), Dato(6), Dato(7), Dato(8), Dato(9), Dato(10), Dato(11), Dato(12), Dato(13), Dato(14), Dato(15))

                    Case 4

                        rpt = rptcListaQuinquies

                        If rpt.RowCount = 0 Then Exit Sub

                        On Error Resume Next
                        Dim row As Janus.Windows.GridEX.GridEXRow = rpt.SelectedItems(0).GetRow
                        If row Is Nothing Then Exit Sub
                        On Error GoTo 0

                        RiempiDati(rpt)

                        If Me.TipoModello = "C" Then
                            frmINTRA1Quinquies.Rigo(True, InsCliFor, InsFT)
                            If frmINTRA1Quinquies.ShowDialog() = DialogResult.Cancel Then Exit Sub
                        Else
                            frmINTRA2Quinquies.Rigo(True, InsCliFor, InsFT)
                            If frmINTRA2Quinquies.ShowDialog() = DialogResult.Cancel Then Exit Sub
                        End If

                        AggiungiRiga(rpt, Modifica, Dato(2), Dato(3), Dato(4), Dato(5), Dato(6), Dato(7), Dato(8), Dato(9), Dato(10), Dato(11), Dato(12), Dato(13), Dato(14), Dato(15))
                End Select

            Case "cmdElimina"
                ' As with insertion, the BIS grid is used when the tab index is outside 1 to 4.
                Dim rptX As Janus.Windows.GridEX.GridEX = rptcListaBis

                Select Case Me.tabModello.SelectedIndex
                    Case 1

                        rptX = rptcListaBis

                    Case 2

                        rptX = rptcListaTer

                    Case 3

                        rptX = rptcListaQuater

                    Case 4

                        rptX = rptcListaQuinquies
                End Select

                ' An empty grid makes the command a no-op, so EliminaRiga is only called when rows
                ' exist.
                If rptX.RowCount = 0 Then Exit Sub

                EliminaRiga(rptX)

            Case "cmdEliminaQuadro"
                ' QuadroTxt only names the section in the confirmation text.
                Dim QuadroTxt As String = "BIS"
                Dim rptX As Janus.Windows.GridEX.GridEX = rptcListaBis
                Select Case Me.tabModello.SelectedIndex
                    Case 1
                        rptX = rptcListaBis
                        QuadroTxt = "BIS"
                    Case 2
                        rptX = rptcListaTer
                        QuadroTxt = "TER"
                    Case 3
                        rptX = rptcListaQuater
                        QuadroTxt = "QUATER"
                    Case 4
                        rptX = rptcListaQuinquies
                        QuadroTxt = "QUINQUIES"
                End Select

                ' The prompt defaults to No. EliminaQuadro runs only when the grid has rows and
                ' the user answers Yes.
                If rptX.RowCount <> 0 Then
                    If MsgBox("Verranno cancellati tutti i righi del quadro " & QuadroTxt & ". Continuare?", MsgBoxStyle.Question + MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2, "Eliminazione quadro") = MsgBoxResult.Yes Then
                        EliminaQuadro(rptX)
                    End If
                End If
            Case "Importa Elenchi da File CSV"
                frmImportaCSV.ShowDialog()
            Case "STATO"
                ' The same frmTabelle instance is reused for every lookup table. Each case loads a
                ' table by name with two numeric arguments, then sets the window title and shows
                ' it modelessly.
                frmTabelle.RichiamaTabelle("STATO", 2, 2)
                frmTabelle.Text = "Tabella Stati UE"
                frmTabelle.Show()
            Case "Paesi internazionali"
                frmTabelle.RichiamaTabelle("PAESI_INTERNAZIONALI", 2, 2)
                frmTabelle.Text = "Tabella Paesi internazionali"
                frmTabelle.Show()
            Case "COND_CONS"
                frmTabelle.RichiamaTabelle("COND_CONS", 3, 3)
                frmTabelle.Text = "Tabella Condizioni di consegna"
                frmTabelle.Show()
            Case "MODO_TRASP"
                frmTabelle.RichiamaTabelle("MODO_TRASP", 2, 2)
                frmTabelle.Text = "Tabella Modo di trasporto"
                frmTabelle.Show()
            Case "NATURA_TRANS"
                frmTabelle.RichiamaTabelle("NATURA_TRANS", 2, 1)
                frmTabelle.Text = "Tabella Natura della tranzazione"
                frmTabelle.Show()
            Case "CODICE_SERVIZIO"
                frmTabelle.RichiamaTabelle("CODICE_SERVIZIO", 2, 6)
                frmTabelle.Text = "Tabella Codice Servizio"
                frmTabelle.Show()
            Case "SEZIONI_DOGANALI"
                frmTabelle.RichiamaTabelle("SEZIONI_DOGANALI", 2, 6)
                frmTabelle.Text = "Tabella Sezioni Doganali"
                frmTabelle.Show()
            Case "PROVINCE"
                frmTabelle.RichiamaTabelle("PROVINCE", 2, 2)
                frmTabelle.Text = "Tabella province italiane"
                frmTabelle.Show()
            Case "ANA_CLI_FOR"
                frmTabelle.RichiamaTabelle("ANA_CLI_FOR", 2, 2)
                frmTabelle.Text = "Tabella Anagrafiche"
                frmTabelle.Show()
            Case "Informazioni Su..."
                ' Each click creates a new About window owned by this form.
                Dim Help As New frmAbout
                Help.Show(Me)
            Case "Controlla Aggiornamenti"
                ' ControlloAggiornamentoSito is called here with False.
                ControlloAggiornamentoSito(False)
            Case "Controllo Codici IVA"
                ' The VAT check runs only on tabs 1 to 4, passing the tab index. The period text
                ' comes from the month control when monthly is checked, otherwise from the quarter
                ' control.
                Select Case Me.tabModello.SelectedIndex
                    Case 1, 2, 3, 4
                        Dim PeriodicitaTxt As String = ""
                        Dim PeriodoCorrenteTxt As String = ""
                        If Me.optPeriodo1.Checked = True Then
                            PeriodicitaTxt = "Mensile"
                            PeriodoCorrenteTxt = Me.udMese.Text
                        Else
                            PeriodicitaTxt = "Trimestrale"
                            PeriodoCorrenteTxt = Me.udTrimestre.Text
                        End If
                        frmVerificaVAT.ControlloVAT(Me.tabModello.SelectedIndex, Me.Text, PeriodicitaTxt, PeriodoCorrenteTxt, Me.lblRagioneSociale.Text)
                        frmVerificaVAT.ShowDialog()
                End Select
            Case "Verifica periodicità"
                ' A new summary window is created for each request and receives the company code
                ' before it is shown.
                Dim f As New frmRiepilogoTrimestri
                f.CodAnaAziendaDaCercare = CodAnaAzienda
                f.Show(Me)
        End Select
    End Sub

    ''' <summary>
    ''' Both period options share this handler, so it runs when either one's checked state changes.
    ''' The month control follows optPeriodo1, while the quarter control and the three quarter
    ''' options follow optPeriodo2.
    ''' </summary>
    Private Sub optPeriodo_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles optPeriodo2.CheckedChanged, optPeriodo1.CheckedChanged
        Me.udMese.Enabled = Me.optPeriodo1.Checked
        Me.udTrimestre.Enabled = Me.optPeriodo2.Checked
        Me.optTrim1.Enabled = Me.optPeriodo2.Checked
        Me.optTrim2.Enabled = Me.optPeriodo2.Checked
        Me.optTrim3.Enabled = Me.optPeriodo2.Checked
        ' The combo is filled only on the first call, when it is still empty, so later toggles do
        ' not duplicate its entries.
        If Me.cmbTipoCompilazione.Items.Count = 0 Then
            Me.cmbTipoCompilazione.Items.AddRange(New Object() {"Nessun controllo", "Trimestrale", "Mensile per opzione", "Mensile minore 20 milioni di euro", "Mensile maggiore 20 milioni di euro", "Mensile solo dati statistici minore 20 milioni di euro", "Mensile solo dati statistici maggiore 20 milioni di euro"})
        End If
        ' Every toggle resets the compilation type, overwriting any earlier choice. Monthly
        ' selects "Mensile minore 20 milioni di euro" and quarterly selects "Trimestrale".
        If Me.optPeriodo1.Checked = True Then
            Me.cmbTipoCompilazione.Text = "Mensile minore 20 milioni di euro"
        Else
            Me.cmbTipoCompilazione.Text = "Trimestrale"
        End If
    End Sub

End Class
