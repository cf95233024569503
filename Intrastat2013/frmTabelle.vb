''' <summary>
''' Maintains one lookup table, chosen by the caller, through a grid that lists its rows and three
''' text boxes that edit one row at a time. RichiamaTabelle must be called before the form loads,
''' because Load reads the table name, field count and code length it stores to size the boxes and
''' build the grid. A row reaches the boxes by a grid double-click or by typing a code, which
''' triggers a lookup that fills the other boxes. Salva then inserts or updates the row by key,
''' after which RiempiLista reloads the grid and SvuotaCampi and AbilitaControlli(False) reset the
''' editor. ANA_CLI_FOR is handled separately throughout: its key is the pair CODICESTATO and
''' CODICEIVA in txtDato0 and txtDato2, while other tables key on CODICE alone and use txtDato2 for
''' CODICEA only when they have three fields.
''' </summary>
Public Class frmTabelle
    '-------------------------
    'Passaggio di parametri
    '-------------------------
    Private Tabella As String
    ''' <summary>
    ''' Only the value 3 changes behaviour: it shows txtDato2, adds the third grid column, and reads
    ''' and writes CODICEA. Any other count is treated as a two-field table.
    ''' </summary>
    Private NCampi As Integer
    ''' <summary>
    ''' Becomes txtDato0.MaxLength on load. It is ignored for ANA_CLI_FOR, whose code box is forced
    ''' to 2 characters.
    ''' </summary>
    Private LunghezzaCodice As Integer
    ''' <summary>
    ''' Only stores the three values, so it must run before the form is shown for Load to size the
    ''' boxes. A later call still changes which table the next reload, save, delete or lookup uses.
    ''' </summary>
    Public Sub RichiamaTabelle(ByVal rtTabella As String, ByVal rtNCampi As Integer, ByVal rtLunghezzaCodice As Integer)
        Me.Tabella = rtTabella
        Me.NCampi = rtNCampi
        Me.LunghezzaCodice = rtLunghezzaCodice
    End Sub

    Private Sub frmTabelle_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' An enabled cmdSalva doubles as the "unsaved changes" flag. AbilitaControlli sets it, and
        ' only keys typed into txtDato0, txtDato1 or txtDato2 turn it on. Answering No lets the form
        ' close without saving.
        Select Case uiCommandManagerStandard.Commands("cmdSalva").IsEnabled
            '''''''''''''''''''''''''''''''''''''''''''''''''''''' ComandoSalva Abilitato
            Case True
                '--------------------------------------------------
                Select Case MsgBox("Salvo le modifiche?", MsgBoxStyle.Question Or MsgBoxStyle.YesNoCancel, Me.Text)
                    '''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''' Richiesta salvataggio
                    Case MsgBoxResult.Yes
                        ' Cancelling before saving keeps the form open whether Salva succeeds or
                        ' stops in ControllaDati, so the user sees the outcome and has to close
                        ' again.
                        e.Cancel = True
                        Salva()
                        '''''''''''''''''''''''''''''''''''''''''''''''''''''''''''' Annulla uscita
                    Case MsgBoxResult.Cancel
                        ' Cancel keeps the form open with the unsaved values still in the boxes.
                        e.Cancel = True
                End Select
        End Select
    End Sub
    ''' <summary>
    ''' Order matters here: the field-count and code-length settings run first, the ANA_CLI_FOR
    ''' block then overrides them, and only once the boxes are configured is the grid filled, the
    ''' boxes cleared and Save disabled.
    ''' </summary>
    Private Sub frmTabelle_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        '---------------
        rptcListaTabella.BuiltInTexts(Janus.Windows.GridEX.GridEXBuiltInText.GroupByBoxInfoText) = "Trascina qui la colonna per raggurppare"
        rptcListaTabella.BuiltInTexts(Janus.Windows.GridEX.GridEXBuiltInText.NoDataInfoText) = "Nessun dato da visualizzare"
        '------------------------------------------------------------
        '   Controlla il numero di campi della tabella
        '------------------------------------------------------------
        Select Case Me.NCampi
            ' A three-field table gets the extra box for CODICEA. ANA_CLI_FOR shows the box again
            ' below regardless of NCampi.
            Case 3
                Me.txtDato2.Visible = True
            Case Else
                Me.txtDato2.Visible = False
        End Select
        '----------------------------------------------------------------------------------------------------------------------
        '   Controlla la lunghezza massima del campo codice in funzione della tabella
        '----------------------------------------------------------------------------------------------------------------------
        Me.txtDato0.MaxLength = Me.LunghezzaCodice
        '----------------------------------------
        '   Controlla la tabella Anagrafiche
        '----------------------------------------
        If Me.Tabella = "ANA_CLI_FOR" Then
            ' For ANA_CLI_FOR the boxes are repurposed: txtDato0 holds the state code (2
            ' characters), txtDato2 the VAT code (12) and txtDato1 the name (50).
            Me.txtDato2.Visible = True
            Me.txtDato0.MaxLength = 2
            Me.txtDato2.MaxLength = 12
            Me.txtDato1.MaxLength = 50
        End If
        Call RiempiLista()
        ' Clearing txtDato0 and txtDato2 raises TextChanged, which runs the lookup handler on the
        ' empty values. For ANA_CLI_FOR the handler's non-empty test skips the query.
        Call SvuotaCampi()
        ' Text set from code raises TextChanged but not KeyPress, so filling or clearing the boxes
        ' never re-enables Save. This call starts the form idle, with Save off and Delete on.
        Call AbilitaControlli(False)
        '------------------------------------------------------------

        Exit Sub
    End Sub
    ''' <summary>
    ''' Dispatches on the command key coming from either the menu bar or the button bar. The
    ''' cmdSalva state checked below is the one AbilitaControlli keeps on uiCommandManagerStandard.
    ''' </summary>
    Private Sub uiCommandManagerStandard_CommandClick(ByVal sender As Object, ByVal e As Janus.Windows.UI.CommandBars.CommandEventArgs) Handles UiCommandBarMenu.CommandClick, UiCommandBarBottoni.CommandClick

        Select Case e.Command.Key
            '-----------------------------------------------------------
            Case "cmdSalva"
                '~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~
                Call Salva()
                '~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~
                '-----------------------------------------------------------
            Case "cmdAnnulla"
                '~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~
                Select Case uiCommandManagerStandard.Commands("cmdSalva").IsEnabled
                    '''''''''''''''''''''''''''''''''''''''''''''''''''''''' ComandoSalva Abilitato
                    Case True
                        '------------------------------------------------------
                        Select Case MsgBox("Salvo le modifiche?", MsgBoxStyle.Question Or MsgBoxStyle.YesNo Or MsgBoxStyle.DefaultButton2, Me.Text)
                            '''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''' Richiesta salvataggio
                            Case MsgBoxResult.Yes
                                ' Yes goes through Salva, which clears and resets the editor only
                                ' when ControllaDati passes. Otherwise the typed values remain and
                                ' editing continues.
                                Call Salva()
                                '''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''' Uscita senza salvataggio
                            Case MsgBoxResult.No
                                ' No discards the edits. Unlike closing, there is no Cancel choice
                                ' here, and No is the default button.
                                Call SvuotaCampi()
                                Call AbilitaControlli(False)
                                '''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
                        End Select
                        '''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
                        ' Comando Salva Disabilitato
                        '''''''''''''''''''''''''''''''
                    Case False
                        '------------------------------------------------
                        Call SvuotaCampi()
                        ' With nothing pending, Annulla just empties the boxes and puts the
                        ' commands back in the idle state.
                        Call AbilitaControlli(False)
                        '~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~
                End Select

                '-----------------------------------------------------------
            Case "cmdElimina"
                '~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~
                If Trim(txtDato0.Text) <> "" Then
                    ' Delete asks only when the code box is non-blank after Trim, and No is the
                    ' default answer. For ANA_CLI_FOR the VAT code in txtDato2 is also part of the
                    ' match, so both key boxes together pick the row.
                    Select Case MsgBox("Confermi eliminazione?", MsgBoxStyle.Question Or MsgBoxStyle.YesNo Or MsgBoxStyle.DefaultButton2, Me.Text)
                        '''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''' Richiesta eliminazione
                        Case MsgBoxResult.Yes
                            '----------------------------------------------------------------------------------------
                            '   Elimina record anagrafica
                            '----------------------------------------------------------------------------------------
                            If Me.Tabella = "ANA_CLI_FOR" Then
                                ' Quotes are doubled before the typed values are embedded, so a
                                ' code containing an apostrophe still forms a valid SQL string
                                ' literal; for example, O'BRIEN is sent as 'O''BRIEN'.
                                Base.Execute("DELETE * FROM [ANA_CLI_FOR] WHERE CODICESTATO='" & Replace(txtDato0.Text, "'", "''") & "' AND CODICEIVA='" & Replace(txtDato2.Text, "'", "''") & "'")
                            Else
                                Base.Execute("DELETE * FROM [" & Me.Tabella & "] WHERE CODICE='" & Replace(txtDato0.Text, "'", "''") & "'")
                            End If
                            ' Reloading the grid removes the deleted row from view, and the editor
                            ' then returns to its idle state.
                            Call RiempiLista()
                            Call SvuotaCampi()
                            Call AbilitaControlli(False)
                    End Select
                End If
                '~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~
                '-----------------------------------------------------------
            Case "cmdStampa"
                '~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~
                printDocument.DocumentName = Me.Text
                ' The print document uses the form caption as its name and centred page header,
                ' and today's date in short format as its centred footer.
                printDocument.PageHeaderCenter = Me.Text
                printDocument.PageFooterCenter = FormatDateTime(Now, DateFormat.ShortDate)

                Dim frmStampa As New frmPrintPreview()

                frmStampa.Show(printDocument, Me, Me.Text)
                '~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~
                '-----------------------------------------------------------
            Case "cmdUscita"
                '~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~
                Me.Close()
                '~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~
                '-----------------------------------------------------------
        End Select
        '--------------------------------------
        Exit Sub
        '--------------------------------------
    End Sub
    ''' <summary>
    ''' Rebuilds the grid from scratch: columns are cleared and re-added to match the table's shape,
    ''' then each record is read into vMat and added as an item. Each item also carries a hidden
    ''' fulltext column that joins the visible values with spaces; for example, IT, 01234 and ACME
    ''' give "IT 01234 ACME".
    ''' </summary>
    Private Sub RiempiLista()
        On Error GoTo Errori
        '******************************************************
        Dim vRs As New ADODB.Recordset
        ' vMat(2) has indices 0 to 2, one per possible visible column. Each used slot is set for
        ' every record, to the field value or to an empty string on a database Null, so no value
        ' carries over from the previous record.
        Dim vMat(2) As String

        ' Disabling the form and showing the wait cursor blocks input during the load. Both are
        ' restored at the end of the method.
        Me.Enabled = False
        System.Windows.Forms.Cursor.Current = Cursors.WaitCursor
        '
        rptcListaTabella.RootTable.Columns.Clear()
        rptcListaTabella.RootTable.HeaderLines = 1
        '-------------------------------------------------------------------------------------------------------
        '   Controlla la tabella Anagrafiche
        '-------------------------------------------------------------------------------------------------------
        If Me.Tabella = "ANA_CLI_FOR" Then
            rptcListaTabella.RootTable.Columns.Add("Stato")
            ' Each width is set by index right after its Add, so the Add order decides which width
            ' goes to which column.
            rptcListaTabella.RootTable.Columns(0).Width = 30
            rptcListaTabella.RootTable.Columns.Add("Codice IVA")
            rptcListaTabella.RootTable.Columns(1).Width = 100
            rptcListaTabella.RootTable.Columns.Add("Denominazione")
            rptcListaTabella.RootTable.Columns(2).Width = 200
            rptcListaTabella.RootTable.Columns.Add("fulltext")
            rptcListaTabella.RootTable.Columns("fulltext").Visible = False
            ' Clearing items after the columns are defined drops the rows from the previous load.
            rptcListaTabella.ClearItems()
            ' Read-only is enough for listing. Salva opens with an optimistic lock because it writes.
            vRs.Open("SELECT * FROM [ANA_CLI_FOR] ORDER BY CODICESTATO, CODICEIVA", Base, ADODB.CursorTypeEnum.adOpenKeyset, ADODB.LockTypeEnum.adLockReadOnly)
            '-----------------------------------------------------------------------------------------------------
            Do While vRs.EOF = False
                If IsDBNull(vRs("CODICESTATO").Value) = False Then
                    vMat(0) = vRs("CODICESTATO").Value
                Else
                    vMat(0) = ""
                End If
                If IsDBNull(vRs("CODICEIVA").Value) = False Then
                    vMat(1) = vRs("CODICEIVA").Value
                Else
                    vMat(1) = ""
                End If
                If IsDBNull(vRs("DENOMINAZIONE").Value) = False Then
                    vMat(2) = vRs("DENOMINAZIONE").Value
                Else
                    vMat(2) = ""
                End If
                '------------------------------------------------------
                rptcListaTabella.AddItem(New Object() {vMat(0), vMat(1), vMat(2), vMat(0) & " " & vMat(1) & " " & vMat(2)})
                '------------------------------------------------------
                vRs.MoveNext()
            Loop
            vRs.Close()
            vRs = Nothing
            '------------------------------------------------------
        Else
            rptcListaTabella.RootTable.Columns.Add("Codice")
            rptcListaTabella.RootTable.Columns(0).Width = 30
            rptcListaTabella.RootTable.Columns.Add("Descrizione")
            rptcListaTabella.RootTable.Columns(1).Width = 100
            ' The CODICEA column exists only for three-field tables, so the item arrays below
            ' carry four values or three to match the column count.
            If Me.NCampi = 3 Then
                rptcListaTabella.RootTable.Columns.Add("Codide (A)")
                rptcListaTabella.RootTable.Columns(2).Width = 15
            End If
            rptcListaTabella.RootTable.Columns.Add("fulltext")
            rptcListaTabella.RootTable.Columns("fulltext").Visible = False
            rptcListaTabella.ClearItems()
            vRs.Open("SELECT * FROM [" & Me.Tabella & "] ORDER BY CODICE", Base, ADODB.CursorTypeEnum.adOpenKeyset, ADODB.LockTypeEnum.adLockReadOnly)
            '-----------------------------------------------------------------------------------------------------
            Do While vRs.EOF = False
                '------------------------------------------------------------------------------------
                'Codice tabella
                '------------------------------------------------------------------------------------
                If IsDBNull(vRs("CODICE").Value) = False Then
                    vMat(0) = vRs("CODICE").Value
                Else
                    vMat(0) = ""
                End If
                '----------------------------------------------------------------------------------
                'Descrizione tabella
                '-----------------------------------------------------------------------------------
                If IsDBNull(vRs("DESCRIZIONE").Value) = False Then
                    vMat(1) = vRs("DESCRIZIONE").Value
                Else
                    vMat(1) = ""
                End If
                '------------------------------------------------------------------------------------
                'Codice Alfa-numerico
                '------------------------------------------------------------------------------------
                If Me.NCampi = 3 Then
                    If IsDBNull(vRs("CODICEA").Value) = False Then
                        vMat(2) = vRs("CODICEA").Value
                    Else
                        vMat(2) = ""
                        '----------------------------------------------------------------------------------
                    End If
                    rptcListaTabella.AddItem(New Object() {vMat(0), vMat(1), vMat(2), vMat(0) & " " & vMat(1) & " " & vMat(2)})
                    '----------------------------------------------------------------------------------
                Else
                    ' In a two-field row the third value lands in the hidden fulltext column.
                    rptcListaTabella.AddItem(New Object() {vMat(0), vMat(1), vMat(0) & " " & vMat(1)})
                End If
                '------------------------------------------------------
                vRs.MoveNext()
            Loop
            vRs.Close()
            vRs = Nothing
            '------------------------------------------------------
        End If
        ' Selects the first row after the reload.
        rptcListaTabella.Row = 0
        '
        System.Windows.Forms.Cursor.Current = Cursors.Default
        Me.Enabled = True
        '
        '******************************************************
        '   CODICE PER GESTIRE IL RIPRISTINO IN CASO DI ERRORE
        '******************************************************
        '*******************************************************
        Exit Sub
        '
Errori:
        ' Resume Next carries on with the statement after the one that failed instead of leaving
        ' the method.
        GestioneERRORE(Me.Text)
        Resume Next
        '
    End Sub
    ''' <summary>
    ''' Upserts the row keyed by the boxes. It opens the same WHERE used for lookups with an
    ''' optimistic lock, calls AddNew only when nothing matches, then writes the fields and commits
    ''' with Update. Because the key comes from the boxes, editing a code saves a new row and leaves
    ''' the row under the old code in place.
    ''' </summary>
    Private Sub Salva()
        On Error GoTo Errori
        '******************************************************
        Dim vRs As New ADODB.Recordset
        '-----------------------------------------------------------------------------------------------------
        '   Controlla dati in input
        '-----------------------------------------------------------------------------------------------------
        If Me.ControllaDati Then
            '-------------------------------------------------------------------------------------------------------
            '   Controlla la tabella Anagrafiche
            '-------------------------------------------------------------------------------------------------------
            If Me.Tabella = "ANA_CLI_FOR" Then
                vRs.Open("SELECT * FROM [ANA_CLI_FOR] WHERE CODICESTATO='" & Replace(txtDato0.Text, "'", "''") & "' AND CODICEIVA='" & Replace(txtDato2.Text, "'", "''") & "'", Base, ADODB.CursorTypeEnum.adOpenKeyset, ADODB.LockTypeEnum.adLockOptimistic)
                ' If the key already exists, the first matching row is updated; otherwise a new
                ' row is appended.
                If vRs.EOF Then vRs.AddNew()
                vRs("CODICESTATO").Value = txtDato0.Text
                vRs("CODICEIVA").Value = txtDato2.Text
                vRs("DENOMINAZIONE").Value = txtDato1.Text
                vRs.Update()
                vRs.Close()
            Else
                vRs.Open("SELECT * FROM [" & Me.Tabella & "] WHERE CODICE='" & Replace(txtDato0.Text, "'", "''") & "'", Base, ADODB.CursorTypeEnum.adOpenKeyset, ADODB.LockTypeEnum.adLockOptimistic)
                If vRs.EOF Then vRs.AddNew()
                vRs("CODICE").Value = txtDato0.Text
                vRs("DESCRIZIONE").Value = txtDato1.Text
                ' CODICEA is written only for three-field tables; two-field tables leave it
                ' untouched.
                If Me.NCampi = 3 Then
                    vRs("CODICEA").Value = txtDato2.Text
                End If
                vRs.Update()
                vRs.Close()
            End If
            '---------------------------------------
            '   Ricarica lista Tabella
            '---------------------------------------
            Call RiempiLista()
            '---------------------------------------
            '   Ripulisco i campi
            '---------------------------------------
            Call SvuotaCampi()
            ' This reset runs only after a valid save. It is what disables Save again, so the
            ' close and cancel prompts then treat the form as having no pending edits.
            Call AbilitaControlli(False)
            '---------------------------------------
        End If
        '
        '******************************************************
        '*******************************************************
        Exit Sub
' After a failed Update the typed values stay in the boxes and Save stays enabled.
Errori:
        GestioneERRORE(Me.Text)
        '
    End Sub
    ''' <summary>
    ''' Validates in order and stops at the first failure: the code box first, then the VAT box for
    ''' ANA_CLI_FOR. Each failure shows a message and moves focus to the box at fault. Blank means
    ''' empty after Trim, so a code made only of spaces is rejected. The description in txtDato1 is
    ''' never required.
    ''' </summary>
    Private Function ControllaDati() As Boolean
        '---------------------------------------------------------
        '   Varibile che controlla esito della funzione
        '---------------------------------------------------------
        Dim vValido As Boolean = True
        '----------------------------------------------------------------------
        '   Controllo che il campo Codice sia valorizzato
        '----------------------------------------------------------------------
        If Trim(txtDato0.Text) = "" Then
            MsgBox("Campo Codice obbligatorio.", MsgBoxStyle.Exclamation, "Controllo")
            vValido = False
            txtDato0.Focus()
            '------------------------------------------------------------------
            '   Controllo Anagrafica
            '------------------------------------------------------------------
        ElseIf Me.Tabella = "ANA_CLI_FOR" Then
            If Trim(txtDato2.Text) = "" Then
                MsgBox("Campo Codice IVA obbligatorio.", MsgBoxStyle.Exclamation, "Controllo")
                vValido = False
                txtDato2.Focus()
            End If
        End If
        '----------------------------------------------
        ControllaDati = vValido
    End Function
    ''' <summary>
    ''' Copies the clicked row into the boxes by column index, so it depends on RiempiLista's column
    ''' order. For ANA_CLI_FOR, column 1 is the VAT code and goes to txtDato2, and column 2 is the
    ''' name and goes to txtDato1. The assignments raise TextChanged, but not KeyPress, so Save
    ''' stays disabled until the user types.
    ''' </summary>
    Private Sub rptcLista_RowDoubleClick(ByVal sender As Object, ByVal e As Janus.Windows.GridEX.RowActionEventArgs) Handles rptcListaTabella.RowDoubleClick
        '-------------------------------------------------------------------------------------------------------
        '   Controlla la tabella Anagrafiche
        '-------------------------------------------------------------------------------------------------------
        If Me.Tabella = "ANA_CLI_FOR" Then
            txtDato0.Text = e.Row.Cells(0).Value
            txtDato1.Text = e.Row.Cells(2).Value
            txtDato2.Text = e.Row.Cells(1).Value
        Else
            txtDato0.Text = e.Row.Cells(0).Value
            txtDato1.Text = e.Row.Cells(1).Value
            If Me.NCampi = 3 Then
                txtDato2.Text = e.Row.Cells(2).Value
            End If
        End If
    End Sub
    ''' <summary>
    ''' Switches between two states: editing, with Save on and Delete off, and idle, with Save off
    ''' and Delete on. Cancel and Exit stay enabled in both. Turning Delete off while editing means
    ''' a delete cannot run while there are unsaved keystrokes.
    ''' </summary>
    Private Sub AbilitaControlli(ByVal Modifica As Boolean)
        If Modifica = True Then
            Me.uiCommandManagerStandard.Commands("cmdSalva").IsEnabled = True
            Me.uiCommandManagerStandard.Commands("cmdAnnulla").IsEnabled = True
            Me.uiCommandManagerStandard.Commands("cmdElimina").IsEnabled = False
            Me.uiCommandManagerStandard.Commands("cmdUscita").IsEnabled = True
        Else
            Me.uiCommandManagerStandard.Commands("cmdSalva").IsEnabled = False
            Me.uiCommandManagerStandard.Commands("cmdAnnulla").IsEnabled = True
            Me.uiCommandManagerStandard.Commands("cmdElimina").IsEnabled = True
            Me.uiCommandManagerStandard.Commands("cmdUscita").IsEnabled = True
        End If
        Exit Sub
    End Sub
    Private Sub txtDato_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtDato0.KeyPress, txtDato1.KeyPress, txtDato2.KeyPress
        ' KeyPress fires for keys typed by the user, not for text set from code, so only real
        ' typing moves the form into the editing state.
        Call AbilitaControlli(True)
    End Sub
    '---------------------------------------------------------------------
    '   Applica la ricerca automatica al campo Codice
    '---------------------------------------------------------------------
    Private Sub txtDato_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtDato0.TextChanged, txtDato2.TextChanged
        ' Runs on every text change of txtDato0 or txtDato2, whether typed or set from code, and
        ' queries the database each time. For ANA_CLI_FOR it waits until both key boxes are
        ' non-empty, then fills the name if that pair exists. Other tables react only to txtDato0,
        ' filling the description and, for three-field tables, CODICEA. When no row matches, the
        ' boxes keep their current text.
        On Error GoTo Errori
        '***********************************************************
        Dim vRs As New ADODB.Recordset
        '---------------------------------------------------------------------------------------------------
        '   Cerca se il codice esiste gia
        '-------------------------------------------------------------------------------------------------------
        If Me.Tabella = "ANA_CLI_FOR" Then
            If txtDato0.Text <> "" And txtDato2.Text <> "" Then
                vRs.Open("SELECT * FROM [ANA_CLI_FOR] WHERE CODICESTATO='" & Replace(txtDato0.Text, "'", "''") & "' AND CODICEIVA='" & Replace(txtDato2.Text, "'", "''") & "'", Base, ADODB.CursorTypeEnum.adOpenKeyset, ADODB.LockTypeEnum.adLockReadOnly)
                If vRs.EOF = False Then
                    If IsDBNull(vRs("DENOMINAZIONE").Value) = False Then
                        txtDato1.Text = vRs("DENOMINAZIONE").Value
                    Else
                        txtDato1.Text = ""
                    End If
                End If
                vRs.Close()
                vRs = Nothing
            End If
            ' Leaving here stops ANA_CLI_FOR from ever reaching the CODICE lookup below.
            Exit Sub
            '-------------------------------------------------------------------------------------------------------
        End If
        '---------------------------------------------------
        'Verifico la presenza del codice tabella nel campo Codice tabella
        '---------------------------------------------------
        If CType(sender, System.Windows.Forms.TextBox).Name = "txtDato0" Then
            ' Changes to txtDato2 on other tables do nothing, so the CODICEA assignment below does
            ' not set off another lookup.
            vRs.Open("SELECT * FROM [" & Me.Tabella & "] WHERE CODICE='" & Replace(txtDato0.Text, "'", "''") & "'", Base, ADODB.CursorTypeEnum.adOpenKeyset, ADODB.LockTypeEnum.adLockReadOnly)
            If vRs.EOF = False Then
                If IsDBNull(vRs("DESCRIZIONE").Value) = False Then
                    txtDato1.Text = vRs("DESCRIZIONE").Value
                Else
                    txtDato1.Text = ""
                End If
                '------------------------------------------------------------------------------------
                'Lettura del Codice Alfa (A)
                '------------------------------------------------------------------------------------
                If Me.NCampi = 3 Then
                    If IsDBNull(vRs("CODICEA").Value) = False Then
                        txtDato2.Text = vRs("CODICEA").Value
                    Else
                        txtDato2.Text = ""
                    End If
                End If
            End If
            ' The recordset is closed whether or not a row matched. Each text change opens a new
            ' one.
            vRs.Close()
            vRs = Nothing
        End If
        '
        ' ******************************************************
        '   CODICE PER GESTIRE IL RIPRISTINO IN CASO DI ERRORE
        ' ******************************************************
        Exit Sub
Errori:
        ' Resume Next continues after the failing statement, so a failed lookup leaves the boxes
        ' as they were and typing can go on.
        GestioneERRORE(Me.Text)
        Resume Next
        '
    End Sub
    Private Sub SvuotaCampi()
        ' Clearing the boxes raises TextChanged on txtDato0 and txtDato2, so each call also runs
        ' the lookup handler on the empty values. The command states are left for the caller to
        ' set.
        txtDato0.Text = ""
        txtDato1.Text = ""
        txtDato2.Text = ""
    End Sub
End Class
