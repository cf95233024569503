' Shows a pick list from one of several lookup tables and passes the chosen row back through the
' shared variables RisultatoRicerca to RisultatoRicerca3 and InserisciNuovo. The caller runs
' CostruisciRicerca with a table key; it rebuilds the grid's columns, fills the grid through Base
' and stores the key in TabellaRicerca. That key then decides which cells Ok and double-click copy
' out. Typing in txtFiltro narrows the rows through the hidden fulltext column. Ok, double-click,
' Cancel and Nuovo all end by closing and disposing the form, so a pick ends the life of that
' instance.
Imports ADODB
Imports System.Data.OleDb
Imports Janus.Data
Public Class frmRicerca
    ''' <summary>
    ''' This holds the table name from the last CostruisciRicerca call. It decides which cells Ok
    ''' and double-click copy out.
    ''' </summary>
    Dim TabellaRicerca As String

    Private Sub txtFiltro_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtFiltro.TextChanged
        ' Filtering goes through the hidden "fulltext" column with BeginsWith, so typing matches
        ' only the start of that joined string. For a row "AT" / "Austria" the text is "AT
        ' Austria": typing "AT" keeps it, "Aust" does not. Every branch of CostruisciRicerca adds
        ' a column named "fulltext" so this lookup finds it.
        rptcListaCerca.RootTable.FilterCondition = New Janus.Windows.GridEX.GridEXFilterCondition(rptcListaCerca.RootTable.Columns("fulltext"), Janus.Windows.GridEX.ConditionOperator.BeginsWith, txtFiltro.Text)
    End Sub

    ''' <summary>
    ''' Rebuilds the grid for the key cTabellaRicerca. Each branch clears the columns, adds the
    ''' visible ones plus the hidden fulltext column, reads the table through Base and makes the
    ''' first row current. Most branches copy each record into aRighe and add it with AddItem in
    ''' column order; NOMENCLATURA_COMBINATA binds a DataSet instead. Only the Modelli branch reads
    ''' cParametro, where it filters TIPO. The result handlers depend on the key stored here.
    ''' </summary>
    Public Sub CostruisciRicerca(ByVal cTabellaRicerca As String, Optional ByVal cParametro As String = "")
        ' aRighe holds one record's values. Six slots fit the widest layout, the Modelli branch,
        ' which fills indexes 0 to 5.
        Dim rsRicerca As New Recordset, aRighe(5) As String
        Dim ldtsTabella As DataSet
        TabellaRicerca = cTabellaRicerca
        ' Both flags are reset on every call. Only the Modelli branch shows cmdNuovo again, and
        ' only cmdNuovo_Click sets InserisciNuovo to True.
        cmdNuovo.Visible = False
        InserisciNuovo = False

        ' There is no Case Else. An unknown key keeps the previous columns, rows and title, but
        ' TabellaRicerca already holds the new key, so Ok and double-click fall to their final
        ' Else and return cell 0.
        Select Case TabellaRicerca
            Case "NOMENCLATURA_COMBINATA"
                ldtsTabella = New System.Data.DataSet()

                Me.Text = "Tabella Nomenclature combinate"

                ' Clearing the columns first drops any layout left by an earlier call on the same
                ' form.
                rptcListaCerca.RootTable.Columns.Clear()

                rptcListaCerca.BoundMode = Janus.Windows.GridEX.BoundMode.UnBound

                rptcListaCerca.RootTable.HeaderLines = 1

                rptcListaCerca.RootTable.Columns.Add("Codice")
                rptcListaCerca.RootTable.Columns(0).Width = 30
                rptcListaCerca.RootTable.Columns(0).SortIndicator = Janus.Windows.GridEX.SortIndicator.Ascending
                rptcListaCerca.RootTable.Columns(0).AllowSort = False

                rptcListaCerca.RootTable.Columns.Add("Descrizione")
                rptcListaCerca.RootTable.Columns(1).SortIndicator = Janus.Windows.GridEX.SortIndicator.Ascending
                rptcListaCerca.RootTable.Columns(1).AllowSort = False


                rptcListaCerca.RootTable.Columns.Add("fulltext")
                rptcListaCerca.RootTable.Columns("fulltext").Visible = False

                ' Only this branch and Modelli switch to the wait cursor, yet every branch resets
                ' the cursor to Default at its end.
                Cursor.Current = Cursors.WaitCursor
                ' RiempiDataTable (basModulo) copies the recordset into a table of the dataset
                rsRicerca.Open("SELECT CODICE, DESCRIZIONE, FULLTEXT FROM NOMENCLATURA_COMBINATA ORDER BY ID", Base, CursorTypeEnum.adOpenKeyset, LockTypeEnum.adLockReadOnly)

                ' The table name given to RiempiDataTable must match the data member passed to SetDataBinding
                ' below.
                RiempiDataTable(rsRicerca, ldtsTabella, "NOMENCLATURA_COMBINATA")

                rptcListaCerca.SetDataBinding(ldtsTabella, "NOMENCLATURA_COMBINATA")

                ' Errors raised while closing the recordset are swallowed, so the method still
                ' goes on to position the first row of the bound grid.
                Try
                    rsRicerca.Close()
                Catch err As Exception
                End Try
                rsRicerca = Nothing

                ' The RowCount test skips positioning when the query returned no rows, which
                ' leaves an empty grid.
                If rptcListaCerca.RowCount > 0 Then
                    rptcListaCerca.Row = 0  'posiziono sulla prima linea
                End If
                Cursor.Current = Cursors.Default
                Enabled = True

            Case "PAESI_INTERNAZIONALI"
                Me.Text = "Tabella Stati UE"
                rptcListaCerca.BoundMode = Janus.Windows.GridEX.BoundMode.Bound
                rptcListaCerca.RootTable.Columns.Clear()

                rptcListaCerca.RootTable.HeaderLines = 1
                rptcListaCerca.RootTable.Columns.Add("Codice")
                rptcListaCerca.RootTable.Columns(0).Width = 30


                rptcListaCerca.RootTable.Columns.Add("Descrizione")

                rptcListaCerca.RootTable.Columns.Add("fulltext")
                rptcListaCerca.RootTable.Columns("fulltext").Visible = False


                ' ClearItems removes rows left by an earlier call before the new ones are added.
                rptcListaCerca.ClearItems()
                ' Only CODICE and DESCRIZIONE are read from the returned fields, and rows arrive
                ' in code order.
                rsRicerca.Open("SELECT * FROM [PAESI_INTERNAZIONALI] ORDER BY CODICE", Base, CursorTypeEnum.adOpenKeyset, LockTypeEnum.adLockReadOnly)
                Do While Not rsRicerca.EOF
                    ' A NULL field becomes an empty string, so neither AddItem nor the fulltext
                    ' concatenation sees DBNull.
                    If Not IsDBNull(rsRicerca.Fields("CODICE").Value) Then
                        aRighe(0) = rsRicerca.Fields("CODICE").Value
                    Else
                        aRighe(0) = ""
                    End If


                    If Not IsDBNull(rsRicerca.Fields("DESCRIZIONE").Value) Then
                        aRighe(1) = rsRicerca.Fields("DESCRIZIONE").Value
                    Else
                        aRighe(1) = ""
                    End If

                    ' Values go in the order the columns were added: code, description, then
                    ' fulltext. A row with CODICE "AT" and a NULL description is added as "AT", ""
                    ' and "AT " with a trailing space.
                    rptcListaCerca.AddItem(aRighe(0), aRighe(1), aRighe(0) & " " & aRighe(1))

                    rsRicerca.MoveNext()
                Loop
                rsRicerca.Close()
                If rptcListaCerca.RowCount > 0 Then
                    rptcListaCerca.Row = 0  'posiziono sulla prima linea
                End If
                Cursor.Current = Cursors.Default
                Enabled = True
            ' Same layout and title as PAESI_INTERNAZIONALI, but the rows come from the STATO
            ' table, so the two keys differ only in their source.
            Case "STATO"
                Me.Text = "Tabella Stati UE"
                rptcListaCerca.BoundMode = Janus.Windows.GridEX.BoundMode.Bound
                rptcListaCerca.RootTable.Columns.Clear()

                rptcListaCerca.RootTable.HeaderLines = 1
                rptcListaCerca.RootTable.Columns.Add("Codice")
                rptcListaCerca.RootTable.Columns(0).Width = 30


                rptcListaCerca.RootTable.Columns.Add("Descrizione")

                rptcListaCerca.RootTable.Columns.Add("fulltext")
                rptcListaCerca.RootTable.Columns("fulltext").Visible = False


                rptcListaCerca.ClearItems()
                rsRicerca.Open("SELECT * FROM [STATO] ORDER BY CODICE", Base, CursorTypeEnum.adOpenKeyset, LockTypeEnum.adLockReadOnly)
                Do While Not rsRicerca.EOF
                    If Not IsDBNull(rsRicerca.Fields("CODICE").Value) Then
                        aRighe(0) = rsRicerca.Fields("CODICE").Value
                    Else
                        aRighe(0) = ""
                    End If


                    If Not IsDBNull(rsRicerca.Fields("DESCRIZIONE").Value) Then
                        aRighe(1) = rsRicerca.Fields("DESCRIZIONE").Value
                    Else
                        aRighe(1) = ""
                    End If

                    rptcListaCerca.AddItem(aRighe(0), aRighe(1), aRighe(0) & " " & aRighe(1))

                    rsRicerca.MoveNext()
                Loop
                rsRicerca.Close()
                If rptcListaCerca.RowCount > 0 Then
                    rptcListaCerca.Row = 0  'posiziono sulla prima linea
                End If
                Cursor.Current = Cursors.Default
                Enabled = True
            ' PROVINCE, SEZIONI_DOGANALI, MODO_TRASP, NATURA_TRANS and CODICE_SERVIZIO below
            ' repeat this two-column pattern; only the title and table name change.
            Case "PROVINCE"
                Me.Text = "Tabella Province Italiane"
                rptcListaCerca.BoundMode = Janus.Windows.GridEX.BoundMode.Bound

                rptcListaCerca.RootTable.Columns.Clear()
                rptcListaCerca.RootTable.HeaderLines = 1
                rptcListaCerca.RootTable.Columns.Add("Codice")
                rptcListaCerca.RootTable.Columns(0).Width = 30


                rptcListaCerca.RootTable.Columns.Add("Descrizione")

                rptcListaCerca.RootTable.Columns.Add("fulltext")
                rptcListaCerca.RootTable.Columns("fulltext").Visible = False


                rptcListaCerca.ClearItems()
                rsRicerca.Open("SELECT * FROM [PROVINCE] ORDER BY CODICE", Base, CursorTypeEnum.adOpenKeyset, LockTypeEnum.adLockReadOnly)
                Do While Not rsRicerca.EOF
                    If Not IsDBNull(rsRicerca.Fields("CODICE").Value) Then
                        aRighe(0) = rsRicerca.Fields("CODICE").Value
                    Else
                        aRighe(0) = ""
                    End If


                    If Not IsDBNull(rsRicerca.Fields("DESCRIZIONE").Value) Then
                        aRighe(1) = rsRicerca.Fields("DESCRIZIONE").Value
                    Else
                        aRighe(1) = ""
                    End If

                    rptcListaCerca.AddItem(aRighe(0), aRighe(1), aRighe(0) & " " & aRighe(1))

                    rsRicerca.MoveNext()
                Loop
                rsRicerca.Close()
                If rptcListaCerca.RowCount > 0 Then
                    rptcListaCerca.Row = 0  'posiziono sulla prima linea
                End If
                Cursor.Current = Cursors.Default
                Enabled = True
            Case "SEZIONI_DOGANALI"
                Me.Text = "Sezioni doganali"
                rptcListaCerca.BoundMode = Janus.Windows.GridEX.BoundMode.Bound

                rptcListaCerca.RootTable.Columns.Clear()

                rptcListaCerca.RootTable.HeaderLines = 1
                rptcListaCerca.RootTable.Columns.Add("Codice")
                rptcListaCerca.RootTable.Columns(0).Width = 30


                rptcListaCerca.RootTable.Columns.Add("Descrizione")

                rptcListaCerca.RootTable.Columns.Add("fulltext")
                rptcListaCerca.RootTable.Columns("fulltext").Visible = False


                rptcListaCerca.ClearItems()
                ' As with the other code tables, Ok and double-click return only cell 0, the
                ' CODICE value.
                rsRicerca.Open("SELECT * FROM [SEZIONI_DOGANALI] ORDER BY CODICE", Base, CursorTypeEnum.adOpenKeyset, LockTypeEnum.adLockReadOnly)
                Do While Not rsRicerca.EOF
                    If Not IsDBNull(rsRicerca.Fields("CODICE").Value) Then
                        aRighe(0) = rsRicerca.Fields("CODICE").Value
                    Else
                        aRighe(0) = ""
                    End If


                    If Not IsDBNull(rsRicerca.Fields("DESCRIZIONE").Value) Then
                        aRighe(1) = rsRicerca.Fields("DESCRIZIONE").Value
                    Else
                        aRighe(1) = ""
                    End If

                    rptcListaCerca.AddItem(aRighe(0), aRighe(1), aRighe(0) & " " & aRighe(1))

                    rsRicerca.MoveNext()
                Loop
                rsRicerca.Close()
                If rptcListaCerca.RowCount > 0 Then
                    rptcListaCerca.Row = 0  'posiziono sulla prima linea
                End If
                Cursor.Current = Cursors.Default
                Enabled = True
            Case "MODO_TRASP"
                Me.Text = "Tabella Modo di trasporto"
                rptcListaCerca.BoundMode = Janus.Windows.GridEX.BoundMode.Bound

                rptcListaCerca.RootTable.Columns.Clear()

                rptcListaCerca.RootTable.HeaderLines = 1
                rptcListaCerca.RootTable.Columns.Add("Codice")
                rptcListaCerca.RootTable.Columns(0).Width = 30


                rptcListaCerca.RootTable.Columns.Add("Descrizione")
                rptcListaCerca.RootTable.Columns.Add("fulltext")
                rptcListaCerca.RootTable.Columns("fulltext").Visible = False

                rptcListaCerca.ClearItems()
                rsRicerca.Open("SELECT * FROM [MODO_TRASP] ORDER BY CODICE", Base, CursorTypeEnum.adOpenKeyset, LockTypeEnum.adLockReadOnly)
                Do While Not rsRicerca.EOF
                    If Not IsDBNull(rsRicerca.Fields("CODICE").Value) Then
                        aRighe(0) = rsRicerca.Fields("CODICE").Value
                    Else
                        aRighe(0) = ""
                    End If


                    If Not IsDBNull(rsRicerca.Fields("DESCRIZIONE").Value) Then
                        aRighe(1) = rsRicerca.Fields("DESCRIZIONE").Value
                    Else
                        aRighe(1) = ""
                    End If

                    rptcListaCerca.AddItem(aRighe(0), aRighe(1), aRighe(0) & " " & aRighe(1))

                    rsRicerca.MoveNext()
                Loop
                rsRicerca.Close()
                If rptcListaCerca.RowCount > 0 Then
                    rptcListaCerca.Row = 0  'posiziono sulla prima linea
                End If
                Cursor.Current = Cursors.Default
                Enabled = True

            Case "COND_CONS"
                Me.Text = "Tabella Condizioni di consegna"
                rptcListaCerca.BoundMode = Janus.Windows.GridEX.BoundMode.Bound

                rptcListaCerca.RootTable.Columns.Clear()

                rptcListaCerca.RootTable.HeaderLines = 1
                ' Column 0 shows CODICEA and column 2 shows CODICE, so the value returned for this
                ' key (cell 0) is CODICEA, not CODICE.
                rptcListaCerca.RootTable.Columns.Add("Codice (A)")
                rptcListaCerca.RootTable.Columns(0).Width = 30


                rptcListaCerca.RootTable.Columns.Add("Descrizione")

                rptcListaCerca.RootTable.Columns.Add("Codide")
                rptcListaCerca.RootTable.Columns(2).Width = 15
                rptcListaCerca.RootTable.Columns.Add("fulltext")
                rptcListaCerca.RootTable.Columns("fulltext").Visible = False


                rptcListaCerca.ClearItems()
                ' Rows are ordered by CODICE, the third column, not by the CODICEA shown first.
                rsRicerca.Open("SELECT * FROM [COND_CONS] ORDER BY CODICE", Base, CursorTypeEnum.adOpenKeyset, LockTypeEnum.adLockReadOnly)
                Do While Not rsRicerca.EOF
                    If Not IsDBNull(rsRicerca.Fields("CODICEA").Value) Then
                        aRighe(0) = rsRicerca.Fields("CODICEA").Value
                    Else
                        aRighe(0) = ""
                    End If


                    If Not IsDBNull(rsRicerca.Fields("DESCRIZIONE").Value) Then
                        aRighe(1) = rsRicerca.Fields("DESCRIZIONE").Value
                    Else
                        aRighe(1) = ""
                    End If

                    If Not IsDBNull(rsRicerca.Fields("CODICE").Value) Then
                        aRighe(2) = rsRicerca.Fields("CODICE").Value
                    Else
                        aRighe(2) = ""
                    End If

                    ' fulltext joins all three values, so the filter matches from CODICEA onward.
                    ' CODICEA "X1", description "Desc" and CODICE "7" give "X1 Desc 7": typing "X1
                    ' D" keeps the row, typing "7" does not.
                    rptcListaCerca.AddItem(aRighe(0), aRighe(1), aRighe(2), aRighe(0) & " " & aRighe(1) & " " & aRighe(2))

                    rsRicerca.MoveNext()
                Loop
                rsRicerca.Close()
                rsRicerca = Nothing
                If rptcListaCerca.RowCount > 0 Then
                    rptcListaCerca.Row = 0  'posiziono sulla prima linea
                End If
                Cursor.Current = Cursors.Default
                Enabled = True

            Case "NATURA_TRANS"

                Me.Text = "Tabella Natura della tranzazione"
                rptcListaCerca.BoundMode = Janus.Windows.GridEX.BoundMode.Bound

                rptcListaCerca.RootTable.Columns.Clear()

                rptcListaCerca.RootTable.HeaderLines = 1
                rptcListaCerca.RootTable.Columns.Add("Codice")
                rptcListaCerca.RootTable.Columns(0).Width = 30


                rptcListaCerca.RootTable.Columns.Add("Descrizione")

                rptcListaCerca.RootTable.Columns.Add("fulltext")
                rptcListaCerca.RootTable.Columns("fulltext").Visible = False


                rptcListaCerca.ClearItems()
                rsRicerca.Open("SELECT * FROM [NATURA_TRANS] ORDER BY CODICE", Base, CursorTypeEnum.adOpenKeyset, LockTypeEnum.adLockReadOnly)
                Do While Not rsRicerca.EOF
                    If Not IsDBNull(rsRicerca.Fields("CODICE").Value) Then
                        aRighe(0) = rsRicerca.Fields("CODICE").Value
                    Else
                        aRighe(0) = ""
                    End If


                    If Not IsDBNull(rsRicerca.Fields("DESCRIZIONE").Value) Then
                        aRighe(1) = rsRicerca.Fields("DESCRIZIONE").Value
                    Else
                        aRighe(1) = ""
                    End If

                    rptcListaCerca.AddItem(aRighe(0), aRighe(1), aRighe(0) & " " & aRighe(1))

                    rsRicerca.MoveNext()
                Loop
                rsRicerca.Close()
                ' Setting rsRicerca to Nothing after Close drops the reference here. From
                ' COND_CONS on, every branch does this.
                rsRicerca = Nothing
                If rptcListaCerca.RowCount > 0 Then
                    rptcListaCerca.Row = 0  'posiziono sulla prima linea
                End If
                Cursor.Current = Cursors.Default
                Enabled = True
            Case "CODICE_SERVIZIO"
                Me.Text = "Tabella Codici servizio"
                rptcListaCerca.BoundMode = Janus.Windows.GridEX.BoundMode.Bound

                rptcListaCerca.RootTable.Columns.Clear()

                rptcListaCerca.RootTable.HeaderLines = 1
                rptcListaCerca.RootTable.Columns.Add("Codice")
                rptcListaCerca.RootTable.Columns(0).Width = 30


                rptcListaCerca.RootTable.Columns.Add("Descrizione")

                rptcListaCerca.RootTable.Columns.Add("fulltext")
                rptcListaCerca.RootTable.Columns("fulltext").Visible = False


                rptcListaCerca.ClearItems()
                rsRicerca.Open("SELECT * FROM [CODICE_SERVIZIO] ORDER BY CODICE", Base, CursorTypeEnum.adOpenKeyset, LockTypeEnum.adLockReadOnly)
                Do While Not rsRicerca.EOF
                    If Not IsDBNull(rsRicerca.Fields("CODICE").Value) Then
                        aRighe(0) = rsRicerca.Fields("CODICE").Value
                    Else
                        aRighe(0) = ""
                    End If


                    If Not IsDBNull(rsRicerca.Fields("DESCRIZIONE").Value) Then
                        aRighe(1) = rsRicerca.Fields("DESCRIZIONE").Value
                    Else
                        aRighe(1) = ""
                    End If

                    rptcListaCerca.AddItem(aRighe(0), aRighe(1), aRighe(0) & " " & aRighe(1))

                    rsRicerca.MoveNext()
                Loop
                rsRicerca.Close()
                rsRicerca = Nothing
                If rptcListaCerca.RowCount > 0 Then
                    rptcListaCerca.Row = 0  'posiziono sulla prima linea
                End If
                Cursor.Current = Cursors.Default
                Enabled = True
            ' Cells 0 and 1, the state code and the VAT code, are what Ok and double-click return
            ' for this key. The name in cell 2 is only displayed.
            Case "ANA_CLI_FOR"
                Me.Text = "Anagrafiche"
                rptcListaCerca.BoundMode = Janus.Windows.GridEX.BoundMode.Bound

                rptcListaCerca.RootTable.Columns.Clear()

                rptcListaCerca.RootTable.HeaderLines = 1
                rptcListaCerca.RootTable.Columns.Add("Codice Stato")
                rptcListaCerca.RootTable.Columns(0).Width = 30
                rptcListaCerca.RootTable.Columns.Add("Codice IVA")
                rptcListaCerca.RootTable.Columns.Add("Denominazione")
                rptcListaCerca.RootTable.Columns.Add("fulltext")
                rptcListaCerca.RootTable.Columns("fulltext").Visible = False

                rptcListaCerca.ClearItems()
                ' Rows are sorted by name, but the filter matches from the state code, which is
                ' the first part of fulltext.
                rsRicerca.Open("SELECT * FROM [ANA_CLI_FOR] ORDER BY DENOMINAZIONE", Base, CursorTypeEnum.adOpenKeyset, LockTypeEnum.adLockReadOnly)
                Do While Not rsRicerca.EOF
                    If Not IsDBNull(rsRicerca.Fields("CODICESTATO").Value) Then
                        aRighe(0) = rsRicerca.Fields("CODICESTATO").Value
                    Else
                        aRighe(0) = ""
                    End If

                    If Not IsDBNull(rsRicerca.Fields("CODICEIVA").Value) Then
                        aRighe(1) = rsRicerca.Fields("CODICEIVA").Value
                    Else
                        aRighe(1) = ""
                    End If

                    If Not IsDBNull(rsRicerca.Fields("DENOMINAZIONE").Value) Then
                        aRighe(2) = rsRicerca.Fields("DENOMINAZIONE").Value
                    Else
                        aRighe(2) = ""
                    End If


                    ' State "DE", VAT "123" and name "Alfa" give the fulltext "DE 123 Alfa".
                    ' Typing "DE 1" keeps the row, but typing "Alfa" hides it.
                    rptcListaCerca.AddItem(aRighe(0), aRighe(1), aRighe(2), aRighe(0) & " " & aRighe(1) & " " & aRighe(2))

                    rsRicerca.MoveNext()
                Loop
                rsRicerca.Close()
                rsRicerca = Nothing
                If rptcListaCerca.RowCount > 0 Then
                    rptcListaCerca.Row = 0  'posiziono sulla prima linea
                End If
                Cursor.Current = Cursors.Default
                Enabled = True
            ' Reads delegate VAT numbers and names from Anagrafiche instead of a code table. Ok
            ' and double-click return only the VAT number in cell 0.
            Case "Delegato"
                Me.Text = "Delegato"
                rptcListaCerca.BoundMode = Janus.Windows.GridEX.BoundMode.Bound

                rptcListaCerca.RootTable.Columns.Clear()

                rptcListaCerca.RootTable.HeaderLines = 1
                rptcListaCerca.RootTable.Columns.Add("P.IVA Delegato")
                rptcListaCerca.RootTable.Columns(0).Width = 30

                rptcListaCerca.RootTable.Columns.Add("Denominazione")
                rptcListaCerca.RootTable.Columns.Add("fulltext")
                rptcListaCerca.RootTable.Columns("fulltext").Visible = False

                rptcListaCerca.ClearItems()
                ' GROUP BY on both fields returns each distinct pair of delegate VAT number and
                ' name once. The WHERE drops empty VAT numbers, and rows with a NULL VAT number
                ' fail the <> comparison as well.
                rsRicerca.Open("SELECT DelegatoPartitaIVA, DelegatoRagioneSociale FROM [Anagrafiche] WHERE DelegatoPartitaIVA<>'' GROUP BY DelegatoPartitaIVA, DelegatoRagioneSociale", Base, CursorTypeEnum.adOpenKeyset, LockTypeEnum.adLockReadOnly)
                Do While Not rsRicerca.EOF
                    If Not IsDBNull(rsRicerca.Fields("DelegatoPartitaIVA").Value) Then
                        aRighe(0) = rsRicerca.Fields("DelegatoPartitaIVA").Value
                    Else
                        aRighe(0) = ""
                    End If

                    If Not IsDBNull(rsRicerca.Fields("DelegatoRagioneSociale").Value) Then
                        aRighe(1) = rsRicerca.Fields("DelegatoRagioneSociale").Value
                    Else
                        aRighe(1) = ""
                    End If

                    rptcListaCerca.AddItem(aRighe(0), aRighe(1), aRighe(0) & " " & aRighe(1))

                    rsRicerca.MoveNext()
                Loop
                rsRicerca.Close()
                rsRicerca = Nothing
                If rptcListaCerca.RowCount > 0 Then
                    rptcListaCerca.Row = 0  'posiziono sulla prima linea
                End If
                Cursor.Current = Cursors.Default
                Enabled = True
            Case "Modelli"
                ' This is the only branch that shows cmdNuovo, so only here can the user leave
                ' through cmdNuovo_Click instead of picking a row.
                cmdNuovo.Visible = True
                Me.Text = "Modelli esistenti per l'azienda"
                rptcListaCerca.BoundMode = Janus.Windows.GridEX.BoundMode.Bound

                rptcListaCerca.RootTable.Columns.Clear()

                rptcListaCerca.RootTable.HeaderLines = 1
                ' ID and TM are hidden but remain cells 0 and 1, which Ok and double-click copy
                ' into RisultatoRicerca and RisultatoRicerca1.
                rptcListaCerca.RootTable.Columns.Add("ID")
                rptcListaCerca.RootTable.Columns("ID").Visible = False
                rptcListaCerca.RootTable.Columns.Add("TM")
                rptcListaCerca.RootTable.Columns("TM").Visible = False
                rptcListaCerca.RootTable.Columns.Add("Tipo Modello")
                rptcListaCerca.RootTable.Columns.Add("Anno")
                rptcListaCerca.RootTable.Columns.Add("Periodicità")
                rptcListaCerca.RootTable.Columns.Add("Periodo")
                rptcListaCerca.RootTable.Columns.Add("fulltext")
                rptcListaCerca.RootTable.Columns("fulltext").Visible = False

                rptcListaCerca.ClearItems()
                Cursor.Current = Cursors.WaitCursor
                ' Doubling single quotes keeps CodAnaAzienda and cParametro inside their SQL
                ' string literals; a value O'X is sent as 'O''X'. Within the TIPO chosen by
                ' cParametro, higher ANNO and then higher PERIODO come first.
                rsRicerca.Open("SELECT * FROM [M_INTRA_FRONTESPIZIO] WHERE CodiceAna='" & Replace(CodAnaAzienda, "'", "''") & "' AND TIPO='" & Replace(cParametro, "'", "''") & "' ORDER BY TIPO, ANNO DESC, PERIODO DESC, PERIODICITA", Base, CursorTypeEnum.adOpenKeyset, LockTypeEnum.adLockReadOnly)
                Do While Not rsRicerca.EOF
                    If Not IsDBNull(rsRicerca.Fields("ID").Value) Then
                        aRighe(0) = rsRicerca.Fields("ID").Value
                    Else
                        ' A NULL ID becomes "0" instead of an empty string.
                        aRighe(0) = "0"
                    End If

                    If Not IsDBNull(rsRicerca.Fields("TIPO").Value) Then
                        aRighe(1) = rsRicerca.Fields("TIPO").Value
                    Else
                        aRighe(1) = ""
                    End If
                    ' TIPO "C" gets the label Mod. INTRA 1 and "A" gets Mod. INTRA 2. Any other
                    ' TIPO gets an empty label, so its fulltext starts with a space.
                    If aRighe(1) = "C" Then
                        aRighe(2) = "Mod. INTRA 1"
                    ElseIf aRighe(1) = "A" Then
                        aRighe(2) = "Mod. INTRA 2"
                    Else
                        aRighe(2) = ""
                    End If

                    If Not IsDBNull(rsRicerca.Fields("ANNO").Value) Then
                        ' The year text is "20" followed by ANNO, so ANNO 13 shows as "2013". A
                        ' NULL ANNO also shows as "2013".
                        aRighe(3) = "20" & rsRicerca.Fields("ANNO").Value
                    Else
                        aRighe(3) = "2013"
                    End If

                    ' A NULL PERIODICITA counts as "M". Only "M" shows as Mensile; every other
                    ' value shows as Trimestrale.
                    If Not IsDBNull(rsRicerca.Fields("PERIODICITA").Value) Then
                        aRighe(4) = rsRicerca.Fields("PERIODICITA").Value
                    Else
                        aRighe(4) = "M"
                    End If
                    If aRighe(4) = "M" Then
                        aRighe(4) = "Mensile"
                    Else
                        aRighe(4) = "Trimestrale"
                    End If

                    If Not IsDBNull(rsRicerca.Fields("PERIODO").Value) Then
                        aRighe(5) = rsRicerca.Fields("PERIODO").Value
                    Else
                        aRighe(5) = ""
                    End If


                    ' fulltext starts with the model label, then year, periodicity and period, for
                    ' example "Mod. INTRA 1 2013 Mensile 5". Typing "Mod. INTRA 1 2013" therefore
                    ' narrows to that year. ID and TIPO are not part of fulltext.
                    rptcListaCerca.AddItem(aRighe(0), aRighe(1), aRighe(2), aRighe(3), aRighe(4), aRighe(5), aRighe(2) & " " & aRighe(3) & " " & aRighe(4) & " " & aRighe(5))

                    rsRicerca.MoveNext()
                Loop
                rsRicerca.Close()
                rsRicerca = Nothing
                If rptcListaCerca.RowCount > 0 Then
                    rptcListaCerca.Row = 0  'posiziono sulla prima linea
                End If
                Cursor.Current = Cursors.Default
                Enabled = True


        End Select
    End Sub

    ''' <summary>
    ''' Double-click returns the clicked row (e.Row), not the selection, using the same per-key cell
    ''' rules as cmdOk_Click, then closes the form.
    ''' </summary>
    Private Sub rptcLista_RowDoubleClick(ByVal sender As Object, ByVal e As Janus.Windows.GridEX.RowActionEventArgs) Handles rptcListaCerca.RowDoubleClick
        With rptcListaCerca
            If .RowCount = 0 Then Exit Sub

            ' ANA_CLI_FOR sets two result variables and Modelli sets four. Every other key sets
            ' only RisultatoRicerca, so RisultatoRicerca1 to RisultatoRicerca3 keep their earlier
            ' values.
            If TabellaRicerca = "ANA_CLI_FOR" Then
                RisultatoRicerca = e.Row.Cells(0).Value
                RisultatoRicerca1 = e.Row.Cells(1).Value
            ElseIf TabellaRicerca = "Modelli" Then
                ' For Modelli, cells 0 to 3 are ID, TIPO, the model label and the year text built
                ' in CostruisciRicerca.
                RisultatoRicerca = e.Row.Cells(0).Value
                RisultatoRicerca1 = e.Row.Cells(1).Value
                RisultatoRicerca2 = e.Row.Cells(2).Value
                RisultatoRicerca3 = e.Row.Cells(3).Value
            ElseIf TabellaRicerca = "NOMENCLATURA_COMBINATA" Then
                ' OrElse stops a NULL cell before CStr runs. A code is accepted only if its first
                ' 8 characters, once trimmed, are still 8 long; otherwise the handler exits and
                ' the form stays open. "84713000" passes. "8471 30 00" gives "8471 30 ", which
                ' trims to 7 characters and fails. "847130001234" returns "84713000".
                If IsDBNull(e.Row.Cells(0).Value) OrElse Len(Trim(Microsoft.VisualBasic.Left(CStr(e.Row.Cells(0).Value), 8))) <> 8 Then
                    Exit Sub
                End If
                RisultatoRicerca = Trim(Microsoft.VisualBasic.Left(CStr(e.Row.Cells(0).Value), 8))
            Else
                RisultatoRicerca = e.Row.Cells(0).Value
            End If
            ' Dispose follows Close, so this instance cannot be shown again; the choice survives
            ' only in the result variables.
            Close()
            Dispose()
        End With
    End Sub

    ''' <summary>
    ''' Load clears RisultatoRicerca and RisultatoRicerca1, so closing the window with its own close
    ''' box leaves them empty. RisultatoRicerca2 and RisultatoRicerca3 are not reset here.
    ''' </summary>
    Private Sub frmRicerca_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

        RisultatoRicerca = ""
        RisultatoRicerca1 = ""
    End Sub

    Private Sub cmdOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOk.Click
        With rptcListaCerca
            If .RowCount = 0 Then Exit Sub


            ' Under On Error Resume Next a failing line is skipped. If nothing is selected,
            ' SelectedItems(0) fails, rowCurrent stays Nothing and the check below exits. A
            ' failing cell read is skipped as well, and the form still closes.
            On Error Resume Next
            Dim rowCurrent As Janus.Windows.GridEX.GridEXRow
            ' Ok takes the first selected item, not the row under the mouse.
            rowCurrent = .SelectedItems(0).GetRow
            If rowCurrent Is Nothing Then Exit Sub

            If TabellaRicerca = "ANA_CLI_FOR" Then
                RisultatoRicerca = rowCurrent.Cells(0).Value
                RisultatoRicerca1 = rowCurrent.Cells(1).Value
            ElseIf TabellaRicerca = "Modelli" Then
                RisultatoRicerca = rowCurrent.Cells(0).Value
                RisultatoRicerca1 = rowCurrent.Cells(1).Value
                RisultatoRicerca2 = rowCurrent.Cells(2).Value
                RisultatoRicerca3 = rowCurrent.Cells(3).Value
            ElseIf TabellaRicerca = "NOMENCLATURA_COMBINATA" Then

                ' Same 8-character rule as on double-click. A NULL cell or a trimmed prefix
                ' shorter than 8 exits without closing, so the user can pick another row.
                If Not IsDBNull(rowCurrent.Cells(0).Value) Then
                    If Len(Trim(Microsoft.VisualBasic.Left(CStr(rowCurrent.Cells(0).Value), 8))) = 8 Then
                        RisultatoRicerca = Trim(Microsoft.VisualBasic.Left(CStr(rowCurrent.Cells(0).Value), 8))
                    Else
                        Exit Sub
                    End If
                Else
                    Exit Sub
                End If
            Else
                ' Every other key, including an unknown one, returns only cell 0.
                RisultatoRicerca = rowCurrent.Cells(0).Value
            End If
            Close()
            Dispose()
        End With
    End Sub

    Private Sub cmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
        ' Cancel clears only RisultatoRicerca. InserisciNuovo keeps the False set by
        ' CostruisciRicerca.
        RisultatoRicerca = ""
        Close()
        Dispose()
    End Sub

    ''' <summary>
    ''' This is the only place InserisciNuovo becomes True. RisultatoRicerca is cleared so that no
    ''' row is reported with it.
    ''' </summary>
    Private Sub cmdNuovo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdNuovo.Click
        InserisciNuovo = True
        RisultatoRicerca = ""
        Close()
        Dispose()
    End Sub

    Private Sub rptcListaCerca_FormattingRow(ByVal sender As System.Object, ByVal e As Janus.Windows.GridEX.RowLoadEventArgs) Handles rptcListaCerca.FormattingRow

    End Sub
End Class
