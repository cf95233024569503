' Keeps the four list grids of the INTRA model form (Bis, Ter, Quater, Quinquies) in step with
' their datasets, the editing dialogs and the summary labels. Row values travel through the shared
' array basModulo.Dato. RiempiDati copies the selected grid row into it and the matching dialog
' edits it, then AggiungiRiga writes it back to the same row or into a new DataRow. TipoModello
' "C" selects the INTRA-1 tables and dialogs, and any other value selects INTRA-2. Every insert,
' edit or delete ends in CalcolaTotali, which keeps a running amount in a label and shows row
' counts on the labels and tab titles.
Imports Janus.Windows.GridEX

Partial Public Class frmModello
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Opens the edit dialog for a double-clicked row. The order is fill Dato from the row, show
    ''' the dialog, and then, only on confirmation, write Dato back into the selected row.
    ''' </summary>
    Private Sub rptcLista_RowDoubleClick(ByVal sender As Object, ByVal e As Janus.Windows.GridEX.RowActionEventArgs) Handles rptcListaQuinquies.RowDoubleClick, rptcListaBis.RowDoubleClick, rptcListaTer.RowDoubleClick, rptcListaQuater.RowDoubleClick
        With CType(sender, GridEX)
            ' With no rows there is no selected item, and RiempiDati reads SelectedItems(0), so
            ' the handler stops here.
            If .RowCount = 0 Then Exit Sub
            'Riempio i dati della griglia per la modifica
            RiempiDati(CType(sender, GridEX))

            ' The sender's control name picks the quadro. Within each case, TipoModello "C" opens
            ' the INTRA-1 dialog and any other value opens the INTRA-2 one.
            Select Case .Name
                Case "rptcListaBis"
                    If TipoModello = "C" Then
                        ' Rigo is called with the same arguments for every dialog before
                        ' ShowDialog. Cancel exits before AggiungiRiga, so neither the grid nor
                        ' the totals change.
                        frmINTRA1Bis.Rigo(True, False, False)
                        If frmINTRA1Bis.ShowDialog() = DialogResult.Cancel Then Exit Sub
                    Else
                        frmINTRA2Bis.Rigo(True, False, False)
                        If frmINTRA2Bis.ShowDialog() = DialogResult.Cancel Then Exit Sub
                    End If
                Case "rptcListaTer"
                    If TipoModello = "C" Then
                        frmINTRA1Ter.Rigo(True, False, False)
                        If frmINTRA1Ter.ShowDialog() = DialogResult.Cancel Then Exit Sub
                    Else
                        frmINTRA2Ter.Rigo(True, False, False)
                        If frmINTRA2Ter.ShowDialog() = DialogResult.Cancel Then Exit Sub
                    End If
                Case "rptcListaQuater"
                    If TipoModello = "C" Then
                        frmINTRA1Quater.Rigo(True, False, False)
                        If frmINTRA1Quater.ShowDialog() = DialogResult.Cancel Then Exit Sub
                    Else
                        frmINTRA2Quater.Rigo(True, False, False)
                        If frmINTRA2Quater.ShowDialog() = DialogResult.Cancel Then Exit Sub
                    End If
                Case "rptcListaQuinquies"
                    If TipoModello = "C" Then
                        frmINTRA1Quinquies.Rigo(True, False, False)
                        If frmINTRA1Quinquies.ShowDialog() = DialogResult.Cancel Then Exit Sub
                    Else
                        frmINTRA2Quinquies.Rigo(True, False, False)
                        If frmINTRA2Quinquies.ShowDialog() = DialogResult.Cancel Then Exit Sub
                    End If

            End Select

            ' Runs only when the dialog was confirmed, as the Modifica command does, and rewrites
            ' the selected row from basModulo.Dato as the dialog left it.
            AggiungiRiga(CType(sender, GridEX), True, basModulo.Dato(2), basModulo.Dato(3), basModulo.Dato(4), basModulo.Dato(5), basModulo.Dato(6), basModulo.Dato(7), basModulo.Dato(8), basModulo.Dato(9), basModulo.Dato(10), basModulo.Dato(11), basModulo.Dato(12), basModulo.Dato(13), basModulo.Dato(14), basModulo.Dato(15))

        End With

    End Sub

    ''' <summary>
    ''' Inserts a new row (aModifica False) or rewrites the selected row (aModifica True) from
    ''' basModulo.Dato, then updates the totals unless InsRigoDaImportazione is set. Values are read
    ''' from basModulo.Dato by fixed index, and the layout differs per table as shown in each case.
    ''' </summary>
    Public Sub AggiungiRiga(ByVal Griglia As GridEX, ByVal aModifica As Boolean, ByVal ParamArray gDato() As String)

        Dim mRow As DataRow
        Dim aCol As Integer
        Dim NomeTabella As String
        ' Used only in the modify branch, where it holds the row's existing progressive number.
        Dim Progressivo As Integer = 0

        NomeTabella = ""
        ' Insert path. Each case adds a DataRow to the grid's dataset table and fills it, and a
        ' grid name that matches no case adds nothing.
        If Not aModifica Then
            ' INTRA-1 tables (M_INTRA_1_*), with no currency-amount column.
            If TipoModello = "C" Then
                Select Case Griglia.Name
                    Case "rptcListaBis"
                        NomeTabella = "M_INTRA_1_BIS"
                        mRow = dsBis.Tables(NomeTabella).NewRow
                        ' The row joins the table before its fields are set. BeginEdit/EndEdit
                        ' then apply the assignments as a single edit.
                        dsBis.Tables(NomeTabella).Rows.Add(mRow)

                        With mRow
                            .BeginEdit()
                            ' The progressive number is the grid's row count plus one, read before
                            ' the Refetch below. For example, a grid reporting 3 rows gives 4.
                            .Item("C01PROGRESSIVO") = Griglia.RowCount + 1
                            .Item("C02STATO") = basModulo.Dato(2)
                            .Item("C03CODICEIVA") = basModulo.Dato(3)
                            ' CDbl, CLng and CInt throw on empty or non-numeric text, so the
                            ' dialog must leave numeric fields filled. CLng and CInt round to the
                            ' nearest integer with ties to even, so 2.5 becomes 2 and 3.5 becomes
                            ' 4.
                            .Item("C04AMMONTAREEURO") = CDbl(basModulo.Dato(4))
                            .Item("C05NATURATRANS") = basModulo.Dato(5)
                            .Item("C06NOMENCLATURA") = basModulo.Dato(6)
                            .Item("C07MASSANETTA") = CLng(basModulo.Dato(7))
                            .Item("C08UNITASUPPLEMENTARI") = CLng(basModulo.Dato(8))
                            .Item("C09VALSTATEURO") = CDbl(basModulo.Dato(9))
                            .Item("C10CONCONS") = basModulo.Dato(10)
                            .Item("C11MODOTRASP") = CInt(basModulo.Dato(11))
                            .Item("C12PAESEDEST") = basModulo.Dato(12)
                            .Item("C13PROVORIG") = basModulo.Dato(13)
                            .Item("TipoCompilazione") = basModulo.Dato(14)
                            .EndEdit()
                        End With

                        ' Refetch reloads the grid from its data source, so the added row becomes
                        ' visible.
                        Me.rptcListaBis.Refetch()

                    Case "rptcListaTer"
                        NomeTabella = "M_INTRA_1_TER"
                        mRow = dsTer.Tables(NomeTabella).NewRow
                        dsTer.Tables(NomeTabella).Rows.Add(mRow)
                        With mRow
                            .BeginEdit()
                            .Item("C01PROGRESSIVO") = Griglia.RowCount + 1
                            ' Month, quarter and year are stored as integers, so each of these
                            ' Dato entries must hold a whole number.
                            .Item("C02MESE") = CInt(basModulo.Dato(2))
                            .Item("C03TRIMESTRE") = CInt(basModulo.Dato(3))
                            .Item("C04ANNO") = CInt(basModulo.Dato(4))
                            .Item("C05STATO") = basModulo.Dato(5)
                            .Item("C06CODICEIVA") = basModulo.Dato(6)
                            ' The sign is stored as text. EliminaRiga compares it with "-" to
                            ' decide whether the amount counts negatively.
                            .Item("C07SEGNO") = basModulo.Dato(7)
                            .Item("C08AMMONTAREEURO") = CDbl(basModulo.Dato(8))
                            .Item("C09NATURATRANS") = basModulo.Dato(9)
                            .Item("C10NOMENCLATURA") = basModulo.Dato(10)
                            .Item("C11VALSTATEURO") = CDbl(basModulo.Dato(11))
                            .EndEdit()
                        End With

                        Me.rptcListaTer.Refetch()

                    Case "rptcListaQuater"
                        NomeTabella = "M_INTRA_1_QUATER"
                        mRow = dsQuater.Tables(NomeTabella).NewRow
                        dsQuater.Tables(NomeTabella).Rows.Add(mRow)

                        With mRow
                            .BeginEdit()
                            .Item("C01PROGRESSIVO") = Griglia.RowCount + 1
                            .Item("C02STATO") = basModulo.Dato(2)
                            .Item("C03CODICEIVA") = basModulo.Dato(3)
                            .Item("C04AMMONTAREEURO") = CDbl(basModulo.Dato(4))
                            .Item("C05NUMEROFT") = basModulo.Dato(5)
                            .Item("C06DATAFT") = basModulo.Dato(6)
                            .Item("C07CODICESERVIZIO") = basModulo.Dato(7)
                            .Item("C08MODEROGAZIONE") = basModulo.Dato(8)
                            .Item("C09MODINCASSO") = basModulo.Dato(9)
                            .Item("C10PAESEPAG") = basModulo.Dato(10)
                            .EndEdit()
                        End With

                        Me.rptcListaQuater.Refetch()

                    Case "rptcListaQuinquies"
                        NomeTabella = "M_INTRA_1_QUINQUIES"
                        mRow = dsQuinquies.Tables(NomeTabella).NewRow
                        dsQuinquies.Tables(NomeTabella).Rows.Add(mRow)

                        With mRow
                            .BeginEdit()
                            .Item("C01PROGRESSIVO") = Griglia.RowCount + 1
                            ' Quinquies rows start with customs-section data (year, protocol,
                            ' progressive) before the fields they share with Quater, so the shared
                            ' fields sit four indexes later here than in Quater: STATO is Dato(6)
                            ' here against Dato(2) in Quater.
                            .Item("C02SEZDOGANALE") = basModulo.Dato(2)
                            .Item("C03ANNO") = CInt(basModulo.Dato(3))
                            .Item("C04PROTOCOLLO") = CLng(basModulo.Dato(4))
                            .Item("C05PROGSEZ3") = CLng(basModulo.Dato(5))
                            .Item("C06STATO") = basModulo.Dato(6)
                            .Item("C07CODICEIVA") = basModulo.Dato(7)
                            .Item("C08AMMONTAREEURO") = CDbl(basModulo.Dato(8))
                            .Item("C09NUMEROFT") = basModulo.Dato(9)
                            .Item("C10DATAFT") = basModulo.Dato(10)
                            .Item("C11CODICESERVIZIO") = basModulo.Dato(11)
                            .Item("C12MODEROGAZIONE") = basModulo.Dato(12)
                            .Item("C13MODINCASSO") = basModulo.Dato(13)
                            .Item("C14PAESEPAG") = basModulo.Dato(14)
                            .EndEdit()
                        End With

                        Me.rptcListaQuinquies.Refetch()

                End Select

            Else
                ' INTRA-2 tables add an AMMONTAREVALUTA column after the euro amount, which shifts
                ' every later Dato index by one. In Bis, for example, NATURATRANS is Dato(5) for
                ' INTRA-1 and Dato(6) here.
                Select Case Griglia.Name
                    Case "rptcListaBis"
                        NomeTabella = "M_INTRA_2_BIS"
                        mRow = dsBis.Tables(NomeTabella).NewRow
                        dsBis.Tables(NomeTabella).Rows.Add(mRow)

                        With mRow
                            .BeginEdit()
                            .Item("C01PROGRESSIVO") = Griglia.RowCount + 1
                            .Item("C02STATO") = basModulo.Dato(2)
                            .Item("C03CODICEIVA") = basModulo.Dato(3)
                            .Item("C04AMMONTAREEURO") = CDbl(basModulo.Dato(4))
                            .Item("C05AMMONTAREVALUTA") = CDbl(basModulo.Dato(5))
                            .Item("C06NATURATRANS") = basModulo.Dato(6)
                            .Item("C07NOMENCLATURA") = basModulo.Dato(7)
                            .Item("C08MASSANETTA") = CLng(basModulo.Dato(8))
                            .Item("C09UNITASUPPLEMENTARI") = CLng(basModulo.Dato(9))
                            .Item("C10VALSTATEURO") = CDbl(basModulo.Dato(10))
                            .Item("C11CONCONS") = basModulo.Dato(11)
                            .Item("C12MODOTRASP") = CInt(basModulo.Dato(12))
                            .Item("C13PAESEPROV") = basModulo.Dato(13)
                            .Item("C14PROVORIG") = basModulo.Dato(14)
                            .Item("C15PROVDEST") = basModulo.Dato(15)
                            ' Because of the extra column, TipoCompilazione is read from Dato(16)
                            ' for INTRA-2 Bis, against Dato(14) for INTRA-1 Bis.
                            .Item("TipoCompilazione") = basModulo.Dato(16)
                            .EndEdit()
                        End With

                        Me.rptcListaBis.Refetch()

                    Case "rptcListaTer"
                        NomeTabella = "M_INTRA_2_TER"
                        mRow = dsTer.Tables(NomeTabella).NewRow
                        dsTer.Tables(NomeTabella).Rows.Add(mRow)

                        With mRow
                            .BeginEdit()
                            .Item("C01PROGRESSIVO") = Griglia.RowCount + 1
                            .Item("C02MESE") = CInt(basModulo.Dato(2))
                            .Item("C03TRIMESTRE") = CInt(basModulo.Dato(3))
                            .Item("C04ANNO") = CInt(basModulo.Dato(4))
                            .Item("C05STATO") = basModulo.Dato(5)
                            .Item("C06CODICEIVA") = basModulo.Dato(6)
                            .Item("C07SEGNO") = basModulo.Dato(7)
                            .Item("C08AMMONTAREEURO") = CDbl(basModulo.Dato(8))
                            ' The currency amount uses the slot that holds NATURATRANS in the
                            ' INTRA-1 Ter layout, so the following fields move up by one.
                            .Item("C09AMMONTAREVALUTA") = CDbl(basModulo.Dato(9))
                            .Item("C10NATURATRANS") = basModulo.Dato(10)
                            .Item("C11NOMENCLATURA") = basModulo.Dato(11)
                            .Item("C12VALSTATEURO") = CDbl(basModulo.Dato(12))
                            .EndEdit()
                        End With

                        Me.rptcListaTer.Refetch()

                    Case "rptcListaQuater"
                        NomeTabella = "M_INTRA_2_QUATER"
                        mRow = dsQuater.Tables(NomeTabella).NewRow
                        dsQuater.Tables(NomeTabella).Rows.Add(mRow)

                        With mRow
                            .BeginEdit()
                            .Item("C01PROGRESSIVO") = Griglia.RowCount + 1
                            .Item("C02STATO") = basModulo.Dato(2)
                            .Item("C03CODICEIVA") = basModulo.Dato(3)
                            .Item("C04AMMONTAREEURO") = CDbl(basModulo.Dato(4))
                            ' Stored as it comes from Dato, without numeric conversion.
                            .Item("C05AMMONTAREVALUTA") = basModulo.Dato(5)
                            .Item("C06NUMEROFT") = basModulo.Dato(6)
                            .Item("C07DATAFT") = basModulo.Dato(7)
                            .Item("C08CODICESERVIZIO") = basModulo.Dato(8)
                            .Item("C09MODEROGAZIONE") = basModulo.Dato(9)
                            .Item("C10MODINCASSO") = basModulo.Dato(10)
                            .Item("C11PAESEPAG") = basModulo.Dato(11)
                            .EndEdit()
                        End With

                        Me.rptcListaQuater.Refetch()

                    Case "rptcListaQuinquies"
                        NomeTabella = "M_INTRA_2_QUINQUIES"
                        mRow = dsQuinquies.Tables(NomeTabella).NewRow
                        dsQuinquies.Tables(NomeTabella).Rows.Add(mRow)

                        With mRow
                            .BeginEdit()
                            ' Same progressive rule as every insert: grid row count plus one.
                            .Item("C01PROGRESSIVO") = Griglia.RowCount + 1
                            .Item("C02SEZDOGANALE") = basModulo.Dato(2)
                            .Item("C03ANNO") = CInt(basModulo.Dato(3))
                            .Item("C04PROTOCOLLO") = CLng(basModulo.Dato(4))
                            .Item("C05PROGSEZ3") = CLng(basModulo.Dato(5))
                            .Item("C06STATO") = basModulo.Dato(6)
                            .Item("C07CODICEIVA") = basModulo.Dato(7)
                            .Item("C08AMMONTAREEURO") = CDbl(basModulo.Dato(8))
                            .Item("C09AMMONTAREVALUTA") = CDbl(basModulo.Dato(9))
                            .Item("C10NUMEROFT") = basModulo.Dato(10)
                            .Item("C11DATAFT") = basModulo.Dato(11)
                            .Item("C12CODICESERVIZIO") = basModulo.Dato(12)
                            .Item("C13MODEROGAZIONE") = basModulo.Dato(13)
                            .Item("C14MODINCASSO") = basModulo.Dato(14)
                            .Item("C15PAESEPAG") = basModulo.Dato(15)
                            .EndEdit()
                        End With

                        Me.rptcListaQuinquies.Refetch()

                End Select

            End If

        Else
            ' APERTURA IN MODIFICA
            Dim grRiga As Janus.Windows.GridEX.GridEXRow = Griglia.SelectedItems(0).GetRow
            ' Modify path. The progressive number in cell 0 is kept, and CInt needs that cell's
            ' text to be numeric.
            Progressivo = CInt(grRiga.Cells(0).Text)
            grRiga.BeginEdit()

            ' Cell 0 is written back with its own value, so editing never renumbers a row.
            grRiga.Cells(0).Value = CStr(Progressivo)
            ' This reverses RiempiDati: Dato(k) goes to cell k-1. With 11 columns, cells 1 to 10
            ' receive Dato(2) to Dato(11) and cell 0 is left alone.
            For aCol = 2 To Griglia.RootTable.Columns.Count
                grRiga.Cells(aCol - 1).Value = basModulo.Dato(aCol)
            Next
            grRiga.EndEdit()
        End If
        ' The totals move by whatever DatoImportoVecchio and DatoImportoNuovo hold at this point,
        ' each rounded to a whole number by CLng. Rows inserted while InsRigoDaImportazione is set
        ' do not update the labels.
        If Not InsRigoDaImportazione Then
            'Calcola totali
            Call CalcolaTotali(Griglia, CLng(DatoImportoVecchio), CLng(DatoImportoNuovo), False)
        End If

    End Sub

    ''' <summary>
    ''' Removes the selected row. It first records the row's signed amount as the old value and zero
    ''' as the new one, so that CalcolaTotali subtracts the row from the running total.
    ''' </summary>
    Private Sub EliminaRiga(ByVal Griglia As GridEX)

        Dim r As Janus.Windows.GridEX.GridEXRow = Griglia.SelectedItems(0).GetRow

        Select Case Griglia.Name
            Case "rptcListaBis"
                ' With the Dato(k) to cell k-1 layout used by AggiungiRiga, cell 3 holds Dato(4),
                ' the euro amount in Bis and Quater.
                DatoImportoVecchio = r.Cells(3).Value
                DatoImportoNuovo = 0

            Case "rptcListaTer"
                ' In Ter, cell 6 holds the sign and cell 7 the euro amount. For a row with sign
                ' "-" and amount 150, the old value becomes -150, and the total changes by 0 -
                ' (-150), rising by 150.
                If r.Cells(6).Value = "-" Then
                    DatoImportoVecchio = r.Cells(7).Value * -1
                    DatoImportoNuovo = 0
                Else
                    DatoImportoVecchio = r.Cells(7).Value
                    DatoImportoNuovo = 0
                End If

            Case "rptcListaQuater"
                DatoImportoVecchio = r.Cells(3).Value
                DatoImportoNuovo = 0

            Case "rptcListaQuinquies"
                ' In Quinquies the euro amount is Dato(8), so it sits in cell 7.
                DatoImportoVecchio = r.Cells(7).Value
                DatoImportoNuovo = 0

        End Select
        ' Deleting before CalcolaTotali means the row count it shows is taken after the removal.
        r.Delete()

        Call CalcolaTotali(Griglia, CLng(DatoImportoVecchio), CLng(DatoImportoNuovo), False)

    End Sub

    ''' <summary>
    ''' Empties a whole grid one row at a time. It then resets that grid's amount label to "0" and
    ''' recounts, rather than subtracting each row.
    ''' </summary>
    Private Sub EliminaQuadro(ByVal Griglia As GridEX)

        Me.Cursor = Cursors.WaitCursor
        ' The form is disabled and the wait cursor shown while the loop runs, and both are
        ' restored at the end.
        Me.Enabled = False

        If Griglia.RowCount > 0 Then
            ' Each pass selects row 0, deletes it and refetches the grid, so the loop ends once
            ' the grid reports no rows.
            Do While Griglia.RowCount > 0
                Griglia.Row = 0
                Dim r As Janus.Windows.GridEX.GridEXRow = Griglia.SelectedItems(0).GetRow
                r.Delete()
                Griglia.Refetch()
            Loop

            ' DaCancellazioneQuadro True makes CalcolaTotali write "0" instead of applying the
            ' amounts, so the zero arguments are not used for the total.
            Call CalcolaTotali(Griglia, 0, 0, True)

        End If

        Me.Cursor = Cursors.Default
        Me.Enabled = True

    End Sub

#Region " SVUOTA DATI PER I CAMPI "
    ''' <summary>
    ''' Sets every element of basModulo.Dato, from its lower to its upper bound, to an empty string,
    ''' so that values from a previous row cannot remain in slots the next fill does not reach.
    ''' </summary>
    Private Sub SvuotaDati()

        Dim I As Integer
        For I = LBound(basModulo.Dato) To UBound(basModulo.Dato)
            basModulo.Dato(I) = ""
        Next I

    End Sub
#End Region

    ''' <summary>
    ''' Clears Dato, then copies the selected row into it with cell k-1 going to Dato(k). Dato(0)
    ''' and Dato(1) stay empty and cell 0, the progressive number, is not copied.
    ''' </summary>
    Private Sub RiempiDati(ByVal Griglia As GridEX)

        Dim iCol As Integer

        SvuotaDati()
        Dim GrR As GridEXRow = Griglia.SelectedItems(0).GetRow

        ' For example, with 11 columns, cells 1 to 10 fill Dato(2) to Dato(11). CStr needs each
        ' cell to hold a value, and a DBNull cell makes it throw.
        For iCol = 2 To Griglia.RootTable.Columns.Count
            basModulo.Dato(iCol) = CStr(GrR.Cells(iCol - 1).Value)
        Next

    End Sub

    ''' <summary>
    ''' Same clear-then-copy mapping as RiempiDati: cell k-1 goes to Dato(k).
    ''' </summary>
    Private Sub RiempiDatiFT(ByVal Griglia As GridEX)

        Dim iCol As Integer

        SvuotaDati()

        Dim GrR As GridEXRow = Griglia.SelectedItems(0).GetRow

        For iCol = 2 To Griglia.RootTable.Columns.Count
            basModulo.Dato(iCol) = CStr(GrR.Cells(iCol - 1).Value)
        Next

    End Sub

    ''' <summary>
    ''' Same clear-then-copy mapping as RiempiDati: cell k-1 goes to Dato(k).
    ''' </summary>
    Private Sub RiempiDatiFor(ByVal Griglia As GridEX)

        Dim iCol As Integer

        SvuotaDati()

        Dim GrR As GridEXRow = Griglia.SelectedItems(0).GetRow

        For iCol = 2 To Griglia.RootTable.Columns.Count
            basModulo.Dato(iCol) = CStr(GrR.Cells(iCol - 1).Value)
        Next

    End Sub

    ''' <summary>
    ''' Refreshes one quadro's row-count label, amount label and tab title. The amount label's own
    ''' text is the running total: it is parsed back with CLng on each call, adjusted, and passed
    ''' through ArrotondaImporto.
    ''' </summary>
    Public Sub CalcolaTotali(ByVal Griglia As GridEX, ByVal ImportoVecchio As Long, ByVal ImportoNuovo As Long, Optional ByVal DaCancellazioneQuadro As Boolean = False)

        Select Case Griglia.Name
            Case "rptcListaBis"
                ' The count always comes from the grid itself, so it is correct whichever path
                ' called this.
                lblBisNR.Text = CStr(Griglia.RowCount)
                If DaCancellazioneQuadro = True Then
                    lblBisAmmontare.Text = "0"
                Else
                    ' New total = old label + new amount - old amount. For example, label 1000,
                    ' old 200 and new 350 give 1150, while a deletion with old 200 and new 0 gives
                    ' 800.
                    lblBisAmmontare.Text = ArrotondaImporto(CStr((CLng(lblBisAmmontare.Text) + ImportoNuovo) - ImportoVecchio))
                End If
                ' Tab page 1 belongs to Bis. The title shows the row count in parentheses only
                ' when the grid has rows, and the model number follows TipoModello.
                If TipoModello = "C" Then
                    If Griglia.RowCount <> 0 Then
                        tabModello.TabPages(1).Text = "Mod. INTRA-1 Bis (" & Griglia.RowCount & ")"
                    Else
                        tabModello.TabPages(1).Text = "Mod. INTRA-1 Bis"
                    End If
                Else
                    If Griglia.RowCount <> 0 Then
                        tabModello.TabPages(1).Text = "Mod. INTRA-2 Bis (" & Griglia.RowCount & ")"
                    Else
                        tabModello.TabPages(1).Text = "Mod. INTRA-2 Bis"
                    End If
                End If

            Case "rptcListaTer"
                ' Ter uses tab page 2 and its own pair of labels.
                lblTerNR.Text = CStr(Griglia.RowCount)
                If DaCancellazioneQuadro = True Then
                    lblTerAmmontare.Text = "0"
                Else
                    lblTerAmmontare.Text = ArrotondaImporto(CStr((CLng(lblTerAmmontare.Text) + ImportoNuovo) - ImportoVecchio))
                End If
                If TipoModello = "C" Then
                    If Griglia.RowCount <> 0 Then
                        tabModello.TabPages(2).Text = "Mod. INTRA-1 Ter (" & Griglia.RowCount & ")"
                    Else
                        tabModello.TabPages(2).Text = "Mod. INTRA-1 Ter"
                    End If
                Else
                    If Griglia.RowCount <> 0 Then
                        tabModello.TabPages(2).Text = "Mod. INTRA-2 Ter (" & Griglia.RowCount & ")"
                    Else
                        tabModello.TabPages(2).Text = "Mod. INTRA-2 Ter"
                    End If
                End If

            Case "rptcListaQuater"
                ' Quater uses tab page 3.
                lblQuaterNR.Text = CStr(Griglia.RowCount)
                If DaCancellazioneQuadro = True Then
                    lblQuaterAmmontare.Text = "0"
                Else
                    lblQuaterAmmontare.Text = ArrotondaImporto(CStr((CLng(lblQuaterAmmontare.Text) + ImportoNuovo) - ImportoVecchio))
                End If
                If TipoModello = "C" Then
                    If Griglia.RowCount <> 0 Then
                        tabModello.TabPages(3).Text = "Mod. INTRA-1 Quater (" & Griglia.RowCount & ")"
                    Else
                        tabModello.TabPages(3).Text = "Mod. INTRA-1 Quater"
                    End If
                Else
                    If Griglia.RowCount <> 0 Then
                        tabModello.TabPages(3).Text = "Mod. INTRA-2 Quater (" & Griglia.RowCount & ")"
                    Else
                        tabModello.TabPages(3).Text = "Mod. INTRA-2 Quater"
                    End If
                End If

            Case "rptcListaQuinquies"
                ' Quinquies uses tab page 4.
                lblQuinquiesNR.Text = CStr(Griglia.RowCount)
                If DaCancellazioneQuadro = True Then
                    lblQuinquiesAmmontare.Text = "0"
                Else
                    lblQuinquiesAmmontare.Text = ArrotondaImporto(CStr((CLng(lblQuinquiesAmmontare.Text) + ImportoNuovo) - ImportoVecchio))
                End If
                If TipoModello = "C" Then
                    If Griglia.RowCount <> 0 Then
                        tabModello.TabPages(4).Text = "Mod. INTRA-1 Quinquies (" & Griglia.RowCount & ")"
                    Else
                        tabModello.TabPages(4).Text = "Mod. INTRA-1 Quinquies"
                    End If
                Else
                    If Griglia.RowCount <> 0 Then
                        tabModello.TabPages(4).Text = "Mod. INTRA-2 Quinquies (" & Griglia.RowCount & ")"
                    Else
                        tabModello.TabPages(4).Text = "Mod. INTRA-2 Quinquies"
                    End If
                End If

        End Select
    End Sub

    ''' <summary>
    ''' Sets the row-editing commands of uiCommandManagerStandard from Righe, so that insert,
    ''' modify, delete, quadro deletion and the IVA code check are all switched on or off together.
    ''' </summary>
    Private Sub AbilitaControlli(ByVal Frontespizio As Janus.Windows.UI.InheritableBoolean, ByVal Righe As Janus.Windows.UI.InheritableBoolean)

        ' All six commands take the same state.
        uiCommandManagerStandard.Commands("cmdInserisci").Enabled = Righe
        uiCommandManagerStandard.Commands("cmdModifica").Enabled = Righe
        uiCommandManagerStandard.Commands("cmdInserisciCliFor").Enabled = Righe
        uiCommandManagerStandard.Commands("cmdElimina").Enabled = Righe
        uiCommandManagerStandard.Commands("Controllo Codici IVA").Enabled = Righe
        uiCommandManagerStandard.Commands("cmdEliminaQuadro").Enabled = Righe

    End Sub

End Class
