' Saves the intrastat form being edited: one cover row in M_INTRA_FRONTESPIZIO plus four detail
' sections, each held in its own dataset (dsBis, dsTer, dsQuater, dsQuinquies). The cover row is
' written first because its ID becomes the key of every detail row. The form's type then chooses
' between the M_INTRA_1_* and the M_INTRA_2_* tables. Each section is fully replaced: the old rows
' for the ID are deleted and the dataset's surviving rows are inserted again. The form stays
' disabled while a progress bar and DoEvents keep the window responsive.
Imports ADODB
Partial Public Class frmModello
    Inherits System.Windows.Forms.Form

#Region " CODICE "

    ''' <summary>
    ''' Reads the period, flags and totals from the form's controls, and the company data from
    ''' Anagrafiche. It writes or updates the cover row, stores its ID in lblID, then rewrites the
    ''' detail tables for that ID.
    ''' </summary>
    Private Sub Salva()
        ' Every runtime error goes to errHandler, which reports it and resumes, so the procedure
        ' always reaches the code that re-enables the form.
        On Error GoTo errHandler

        Dim rec As Recordset, rec1 As Recordset, rec2 As Recordset, rec3 As Recordset
        Dim rec4 As Recordset, rec5 As Recordset, rec6 As Recordset
        Dim Anno As String, C02 As String, C03 As String
        Dim Periodicita As String, Periodo As String

        ' V has 11 slots, indices 0 to 10, one for each company column copied from Anagrafiche to
        ' the cover row, in the same order as the field assignments below.
        Dim V() As String

        Dim i As Integer

        ' Both codes default to "0". C02 is changed only by the quarter options and C03 only by
        ' the two check boxes.
        C02 = "0"
        C03 = "0"
        ReDim V(10)

        ' Disabling the form stops the user from editing or saving again while DoEvents runs
        ' inside the loops below.
        Me.Cursor = Cursors.WaitCursor
        Me.Enabled = False

        ' Every slot starts as an empty string, so a missing company record or a null column still
        ' writes "" to the cover row.
        For i = 0 To 10
            V(i) = ""
        Next i

        ' The first period option gives the monthly period. udMese.Text is stored as it is, with
        ' no padding, and the year keeps only its last two characters: "2013" becomes "13".
        If optPeriodo1.Checked = True Then
            Periodicita = "M"
            Periodo = udMese.Text
            Anno = Microsoft.VisualBasic.Right(lblAnno1.Text, 2)
        Else
            ' In the other case the period is zero-padded from the quarter control, so "3" becomes
            ' "03", and the year comes from lblAnno2 the same way.
            Periodicita = "T"
            Periodo = "0" & udTrimestre.Text
            Anno = Microsoft.VisualBasic.Right(lblAnno2.Text, 2)

            ' If neither quarter option is checked, C02 stays "0". If both could be checked,
            ' optTrim2 wins because it is tested last.
            If optTrim1.Checked = True Then C02 = "8"
            If optTrim2.Checked = True Then C02 = "9"
        End If

        ' The three tests cover the three combinations with at least one box checked: only the
        ' first box gives "7", only chkCessazione gives "8", and both give "9". With neither
        ' checked, C03 stays "0".
        If chkBarrareSeNoPrecMod.Checked = True And chkCessazione.Checked = False Then
            C03 = "7"
        End If
        If chkBarrareSeNoPrecMod.Checked = False And chkCessazione.Checked = True Then
            C03 = "8"
        End If
        If chkBarrareSeNoPrecMod.Checked = True And chkCessazione.Checked = True Then
            C03 = "9"
        End If

        ' A keyset cursor with optimistic locking is used so that the recordset accepts AddNew and
        ' Update.
        rec = New Recordset

        ' An empty lblID means the form has never been saved, so the whole table is opened only to
        ' append a new row.
        If lblID.Text = "" Then
            rec.Open("SELECT * FROM M_INTRA_FRONTESPIZIO", basModulo.Base, CursorTypeEnum.adOpenKeyset, LockTypeEnum.adLockOptimistic)
            rec.AddNew()
        Else
            rec.Open("SELECT * FROM M_INTRA_FRONTESPIZIO WHERE ID=" & CLng(lblID.Text) & "", basModulo.Base, CursorTypeEnum.adOpenKeyset, LockTypeEnum.adLockOptimistic)
            ' When the stored ID matches no row, a new row is appended instead of failing on EOF.
            If rec.EOF = True Then rec.AddNew()
        End If

        ' The cover row is always tied to the current company code, even when an existing row is
        ' updated.
        rec.Fields("CodiceAna").Value = basModulo.CodAnaAzienda

        rec1 = New Recordset
        ' Quotes in the company code are doubled so the SQL literal stays well formed: A'B becomes
        ' A''B. The lookup is read-only because it is only copied from.
        rec1.Open("SELECT * FROM Anagrafiche WHERE CodiceAna='" & Replace(basModulo.CodAnaAzienda, "'", "''") & "'", basModulo.Base, CursorTypeEnum.adOpenKeyset, LockTypeEnum.adLockReadOnly)

        ' Each column is copied only when it is not DBNull. Null columns and a missing record
        ' leave the empty string set earlier.
        If rec1.EOF = False Then
            If IsDBNull(rec1.Fields("RagioneSociale").Value) = False Then V(0) = rec1.Fields("RagioneSociale").Value
            If IsDBNull(rec1.Fields("Nome").Value) = False Then V(1) = rec1.Fields("Nome").Value
            If IsDBNull(rec1.Fields("PartitaIVASigla").Value) = False Then V(2) = rec1.Fields("PartitaIVASigla").Value
            If IsDBNull(rec1.Fields("PartitaIVA").Value) = False Then V(3) = rec1.Fields("PartitaIVA").Value
            If IsDBNull(rec1.Fields("Persona").Value) = False Then V(4) = rec1.Fields("Persona").Value
            If IsDBNull(rec1.Fields("DelegatoRagioneSociale").Value) = False Then V(5) = rec1.Fields("DelegatoRagioneSociale").Value
            If IsDBNull(rec1.Fields("DelegatoPartitaIVASigla").Value) = False Then V(6) = rec1.Fields("DelegatoPartitaIVASigla").Value
            If IsDBNull(rec1.Fields("DelegatoPartitaIVA").Value) = False Then V(7) = rec1.Fields("DelegatoPartitaIVA").Value
            If IsDBNull(rec1.Fields("CodiceUA").Value) = False Then V(8) = rec1.Fields("CodiceUA").Value
            If IsDBNull(rec1.Fields("SezioneDoganale").Value) = False Then V(9) = rec1.Fields("SezioneDoganale").Value
            If IsDBNull(rec1.Fields("ProgressivoSede").Value) = False Then V(10) = rec1.Fields("ProgressivoSede").Value
        End If
        rec1.Close()

        ' The company data is copied into the cover row on every save, so the row holds the values
        ' of Anagrafiche at the moment of saving.
        rec.Fields("RagioneSociale").Value = V(0)
        rec.Fields("Nome").Value = V(1)
        rec.Fields("PartitaIVASigla").Value = V(2)
        rec.Fields("PartitaIVA").Value = V(3)
        rec.Fields("Persona").Value = V(4)
        rec.Fields("DelegatoRagioneSociale").Value = V(5)
        rec.Fields("DelegatoPartitaIVASigla").Value = V(6)
        rec.Fields("DelegatoPartitaIVA").Value = V(7)
        rec.Fields("CodiceUA").Value = V(8)
        rec.Fields("SezioneDoganale").Value = V(9)
        rec.Fields("ProgressivoSede").Value = V(10)

        ' TipoModello is also what chooses the detail tables below: "C" selects the M_INTRA_1_*
        ' tables and any other value the M_INTRA_2_* tables.
        rec.Fields("TIPO").Value = TipoModello
        rec.Fields("ANNO").Value = Anno

        rec.Fields("PERIODICITA").Value = Periodicita
        rec.Fields("PERIODO").Value = Periodo

        rec.Fields("CONTENUTOELENCHI").Value = C02
        rec.Fields("CASIPARTICOLARI").Value = C03

        ' The counts and totals are taken from label text. CLng and CDbl convert using the current
        ' culture, and a label holding text that is not a number raises an error, which goes to
        ' errHandler.
        rec.Fields("NRIGHE1").Value = CLng(lblRighe1.Text)
        rec.Fields("AMMONTARERIGHE1").Value = CDbl(lblTot1.Text)
        rec.Fields("NRIGHE2").Value = CLng(lblRighe2.Text)
        rec.Fields("AMMONTARERIGHE2").Value = CDbl(lblTot2.Text)
        rec.Fields("NRIGHE3").Value = CLng(lblRighe3.Text)
        rec.Fields("AMMONTARERIGHE3").Value = CDbl(lblTot3.Text)
        rec.Fields("NRIGHE4").Value = CLng(lblRighe4.Text)
        rec.Fields("AMMONTARERIGHE4").Value = CDbl(lblTot4.Text)

        ' An empty reference label is stored as 0 rather than passed to CLng, which would raise an
        ' error on "".
        If lblNRiferimento.Text = "" Then
            rec.Fields("NRIFERIMENTO").Value = 0
        Else
            rec.Fields("NRIFERIMENTO").Value = CLng(lblNRiferimento.Text)
        End If

        rec.Fields("TipoCompilazione").Value = cmbTipoCompilazione.Text

        ' Update writes the new or changed row. Only after it does the ID field hold the value
        ' read on the next line.
        rec.Update()

        ' The ID is read back only after Update, and every detail row below uses it as its key
        ' through CLng(lblID.Text). This line must therefore stay before any section is written.
        ' A cover row added because the stored ID no longer matched gives its new ID here too.
        lblID.Text = rec.Fields("ID").Value

        ' The recordset is closed before rec is reused for the first detail section.
        rec.Close()

        ' The progress controls are shown here and hidden again at the end. Each section resets
        ' the bar's range to its own row count.
        stbPanelLeftTempo.Visible = True
        pgbTempo.Visible = True

        '*********************** INIZIO SALVATAGGIO ************************
        If TipoModello = "C" Then
            '********************************* SEZIONE 1 BIS  ********************************
            If lblID.Text <> "" Then basModulo.Base.Execute("DELETE * FROM M_INTRA_1_BIS WHERE ID=" & CLng(lblID.Text) & "")

            ' The old rows for this ID were already deleted, so a grid with no rows leaves the
            ' section empty in the database. Rows are rewritten only when the grid shows at least
            ' one row.
            If rptcListaBis.RowCount > 0 Then
                ' The maximum counts every DataRow, deleted ones included. The loop steps the bar
                ' once for each of them, so it ends exactly at the maximum.
                pgbTempo.Maximum = dsBis.Tables("M_INTRA_1_BIS").Rows.Count
                pgbTempo.Value = pgbTempo.Minimum

                rec = New Recordset
                ' The query returns the whole table but is used only to append rows. The primary
                ' filter for this form is the ID written into each row.
                rec.Open("SELECT * FROM M_INTRA_1_BIS", basModulo.Base, CursorTypeEnum.adOpenKeyset, LockTypeEnum.adLockOptimistic)

                ' The loop runs over the dataset table, not over the grid. Both refer to the same
                ' section, but only the table's rows are written.
                For i = 0 To dsBis.Tables("M_INTRA_1_BIS").Rows.Count - 1
                    With dsBis.Tables("M_INTRA_1_BIS").Rows(i)

                        ' Rows marked Deleted are skipped. Reading their items would raise an
                        ' error, and they must not return after the delete done earlier.
                        If .RowState <> DataRowState.Deleted Then
                            rec.AddNew()

                            ' Each detail row carries the cover row's ID, the company, and the
                            ' year and period worked out above, so it matches its cover row.
                            rec.Fields("ID").Value = CLng(lblID.Text)
                            rec.Fields("CodiceAna").Value = basModulo.CodAnaAzienda
                            rec.Fields("ANNO").Value = Anno
                            rec.Fields("PERIODICITA").Value = Periodicita
                            rec.Fields("PERIODO").Value = Periodo

                            ' The progressive number follows the table index, deleted rows
                            ' included. With three rows where the second is deleted, the saved
                            ' rows get 1 and 3.
                            rec.Fields("C01PROGRESSIVO").Value = i + 1
                            rec.Fields("C02STATO").Value = .Item("C02STATO")
                            rec.Fields("C03CODICEIVA").Value = .Item("C03CODICEIVA")
                            rec.Fields("C04AMMONTAREEURO").Value = .Item("C04AMMONTAREEURO")
                            rec.Fields("C05NATURATRANS").Value = .Item("C05NATURATRANS")
                            rec.Fields("C06NOMENCLATURA").Value = .Item("C06NOMENCLATURA")
                            rec.Fields("C07MASSANETTA").Value = .Item("C07MASSANETTA")
                            rec.Fields("C08UNITASUPPLEMENTARI").Value = .Item("C08UNITASUPPLEMENTARI")
                            rec.Fields("C09VALSTATEURO").Value = .Item("C09VALSTATEURO")
                            rec.Fields("C10CONCONS").Value = .Item("C10CONCONS")
                            rec.Fields("C11MODOTRASP").Value = .Item("C11MODOTRASP")
                            rec.Fields("C12PAESEDEST").Value = .Item("C12PAESEDEST")
                            rec.Fields("C13PROVORIG").Value = .Item("C13PROVORIG")

                            ' The compilation type is taken from each row here, not from the cover
                            ' combo box. Only the two bis sections store it.
                            rec.Fields("TipoCompilazione").Value = .Item("TipoCompilazione")

                            rec.Update()
                        End If

                        ' The bar is advanced for deleted rows too, so its value keeps pace with
                        ' the index. DoEvents repaints the form while it stays disabled.
                        pgbTempo.Value += 1
                        Application.DoEvents()

                    End With
                Next i

                ' Each section closes its recordset before the next section runs.
                rec.Close()
            End If

            '********************************* SEZIONE 1 TER ********************************
            If lblID.Text <> "" Then basModulo.Base.Execute("DELETE * FROM M_INTRA_1_TER WHERE ID=" & CLng(lblID.Text) & "")

            ' The ter section follows the same delete, check and insert pattern, with its own
            ' recordset rec1 and the month, quarter and year columns of its rows.
            If rptcListaTer.RowCount > 0 Then
                pgbTempo.Maximum = dsTer.Tables("M_INTRA_1_TER").Rows.Count
                pgbTempo.Value = pgbTempo.Minimum

                rec1 = New Recordset
                rec1.Open("SELECT * FROM M_INTRA_1_TER", basModulo.Base, CursorTypeEnum.adOpenKeyset, LockTypeEnum.adLockOptimistic)

                ' The index runs over every DataRow, so i + 1 below numbers the rows the same way
                ' as in the bis section.
                For i = 0 To dsTer.Tables("M_INTRA_1_TER").Rows.Count - 1
                    With dsTer.Tables("M_INTRA_1_TER").Rows(i)

                        If .RowState <> DataRowState.Deleted Then
                            rec1.AddNew()

                            rec1.Fields("ID").Value = CLng(lblID.Text)
                            rec1.Fields("CodiceAna").Value = basModulo.CodAnaAzienda
                            rec1.Fields("ANNO").Value = Anno
                            rec1.Fields("PERIODICITA").Value = Periodicita
                            rec1.Fields("PERIODO").Value = Periodo

                            ' As in the other sections, the progressive number comes from the loop
                            ' index, not from a counter of saved rows.
                            rec1.Fields("C01PROGRESSIVO").Value = i + 1
                            rec1.Fields("C02MESE").Value = .Item("C02MESE")
                            rec1.Fields("C03TRIMESTRE").Value = .Item("C03TRIMESTRE")
                            rec1.Fields("C04ANNO").Value = .Item("C04ANNO")
                            rec1.Fields("C05STATO").Value = .Item("C05STATO")
                            rec1.Fields("C06CODICEIVA").Value = .Item("C06CODICEIVA")
                            rec1.Fields("C07SEGNO").Value = .Item("C07SEGNO")
                            rec1.Fields("C08AMMONTAREEURO").Value = .Item("C08AMMONTAREEURO")
                            rec1.Fields("C09NATURATRANS").Value = .Item("C09NATURATRANS")
                            rec1.Fields("C10NOMENCLATURA").Value = .Item("C10NOMENCLATURA")
                            rec1.Fields("C11VALSTATEURO").Value = .Item("C11VALSTATEURO")

                            rec1.Update()

                        End If

                        pgbTempo.Value += 1
                        Application.DoEvents()

                    End With
                Next i

                rec1.Close()
            End If

            '********************************* SEZIONE 1 QUATER ********************************
            If lblID.Text <> "" Then basModulo.Base.Execute("DELETE * FROM M_INTRA_1_QUATER WHERE ID=" & CLng(lblID.Text) & "")

            ' The quater section is written only when its grid has rows. Its old rows for this ID
            ' were removed just before.
            If rptcListaQuater.RowCount > 0 Then
                pgbTempo.Maximum = dsQuater.Tables("M_INTRA_1_QUATER").Rows.Count
                pgbTempo.Value = pgbTempo.Minimum

                rec2 = New Recordset
                rec2.Open("SELECT * FROM M_INTRA_1_QUATER", basModulo.Base, CursorTypeEnum.adOpenKeyset, LockTypeEnum.adLockOptimistic)

                ' Rows are copied column by column. Each dataset column must exist under the same
                ' name or the copy raises an error that goes to errHandler.
                For i = 0 To dsQuater.Tables("M_INTRA_1_QUATER").Rows.Count - 1
                    With dsQuater.Tables("M_INTRA_1_QUATER").Rows(i)

                        If .RowState <> DataRowState.Deleted Then
                            rec2.AddNew()

                            rec2.Fields("ID").Value = CLng(lblID.Text)
                            rec2.Fields("CodiceAna").Value = basModulo.CodAnaAzienda
                            rec2.Fields("ANNO").Value = Anno
                            rec2.Fields("PERIODICITA").Value = Periodicita
                            rec2.Fields("PERIODO").Value = Periodo

                            ' The invoice number and date columns are copied unchanged from the
                            ' dataset row. No conversion is done here.
                            rec2.Fields("C01PROGRESSIVO").Value = i + 1
                            rec2.Fields("C02STATO").Value = .Item("C02STATO")
                            rec2.Fields("C03CODICEIVA").Value = .Item("C03CODICEIVA")
                            rec2.Fields("C04AMMONTAREEURO").Value = .Item("C04AMMONTAREEURO")
                            rec2.Fields("C05NUMEROFT").Value = .Item("C05NUMEROFT")
                            rec2.Fields("C06DATAFT").Value = .Item("C06DATAFT")
                            rec2.Fields("C07CODICESERVIZIO").Value = .Item("C07CODICESERVIZIO")
                            rec2.Fields("C08MODEROGAZIONE").Value = .Item("C08MODEROGAZIONE")
                            rec2.Fields("C09MODINCASSO").Value = .Item("C09MODINCASSO")
                            rec2.Fields("C10PAESEPAG").Value = .Item("C10PAESEPAG")

                            rec2.Update()
                        End If

                        pgbTempo.Value += 1
                        Application.DoEvents()

                    End With
                Next i

                rec2.Close()
            End If

            '********************************* SEZIONE 1 QUINQUIES ********************************
            If lblID.Text <> "" Then basModulo.Base.Execute("DELETE * FROM M_INTRA_1_QUINQUIES WHERE ID=" & CLng(lblID.Text) & "")

            ' The quinquies section uses rec3 and the same replace pattern. It is the last section
            ' for model "C".
            If rptcListaQuinquies.RowCount > 0 Then
                pgbTempo.Maximum = dsQuinquies.Tables("M_INTRA_1_QUINQUIES").Rows.Count

                pgbTempo.Value = pgbTempo.Minimum

                rec3 = New Recordset
                rec3.Open("SELECT * FROM M_INTRA_1_QUINQUIES", basModulo.Base, CursorTypeEnum.adOpenKeyset, LockTypeEnum.adLockOptimistic)

                ' The loop bound is the full row count, so the bar and the numbering both count
                ' deleted rows.
                For i = 0 To dsQuinquies.Tables("M_INTRA_1_QUINQUIES").Rows.Count - 1
                    With dsQuinquies.Tables("M_INTRA_1_QUINQUIES").Rows(i)

                        If .RowState <> DataRowState.Deleted Then
                            rec3.AddNew()

                            rec3.Fields("ID").Value = CLng(lblID.Text)
                            rec3.Fields("CodiceAna").Value = basModulo.CodAnaAzienda
                            rec3.Fields("ANNO").Value = Anno
                            rec3.Fields("PERIODICITA").Value = Periodicita
                            rec3.Fields("PERIODO").Value = Periodo

                            ' The progressive number is written first, then the row's own columns
                            ' in column order.
                            rec3.Fields("C01PROGRESSIVO").Value = i + 1
                            rec3.Fields("C02SEZDOGANALE").Value = .Item("C02SEZDOGANALE")
                            rec3.Fields("C03ANNO").Value = .Item("C03ANNO")
                            rec3.Fields("C04PROTOCOLLO").Value = .Item("C04PROTOCOLLO")
                            rec3.Fields("C05PROGSEZ3").Value = .Item("C05PROGSEZ3")
                            rec3.Fields("C06STATO").Value = .Item("C06STATO")
                            rec3.Fields("C07CODICEIVA").Value = .Item("C07CODICEIVA")
                            rec3.Fields("C08AMMONTAREEURO").Value = .Item("C08AMMONTAREEURO")
                            rec3.Fields("C09NUMEROFT").Value = .Item("C09NUMEROFT")
                            rec3.Fields("C10DATAFT").Value = .Item("C10DATAFT")
                            rec3.Fields("C11CODICESERVIZIO").Value = .Item("C11CODICESERVIZIO")
                            rec3.Fields("C12MODEROGAZIONE").Value = .Item("C12MODEROGAZIONE")
                            rec3.Fields("C13MODINCASSO").Value = .Item("C13MODINCASSO")
                            rec3.Fields("C14PAESEPAG").Value = .Item("C14PAESEPAG")

                            rec3.Update()

                        End If

                        pgbTempo.Value += 1
                        Application.DoEvents()

                    End With
                Next i

                ' After this close all four M_INTRA_1_* sections for the ID match the datasets.
                rec3.Close()
            End If

            '********************************* FINE MODELLO C ********************************
        Else
            '********************************* SEZIONE 2 BIS  ********************************
            If lblID.Text <> "" Then basModulo.Base.Execute("DELETE * FROM M_INTRA_2_BIS WHERE ID=" & CLng(lblID.Text) & "")

            ' The other model writes the M_INTRA_2_* tables. It reads the same dataset variables,
            ' which must then hold tables with the M_INTRA_2_* names, since the lookups use those
            ' names.
            If rptcListaBis.RowCount > 0 Then
                ' The table name in the lookup differs from model "C", so a dataset loaded for the
                ' other model raises an error here.
                pgbTempo.Maximum = dsBis.Tables("M_INTRA_2_BIS").Rows.Count
                pgbTempo.Value = pgbTempo.Minimum

                rec = New Recordset
                rec.Open("SELECT * FROM M_INTRA_2_BIS", basModulo.Base, CursorTypeEnum.adOpenKeyset, LockTypeEnum.adLockOptimistic)

                For i = 0 To dsBis.Tables("M_INTRA_2_BIS").Rows.Count - 1
                    With dsBis.Tables("M_INTRA_2_BIS").Rows(i)

                        If .RowState <> DataRowState.Deleted Then
                            rec.AddNew()

                            rec.Fields("ID").Value = CLng(lblID.Text)
                            rec.Fields("CodiceAna").Value = basModulo.CodAnaAzienda
                            rec.Fields("ANNO").Value = Anno
                            rec.Fields("PERIODICITA").Value = Periodicita
                            rec.Fields("PERIODO").Value = Periodo

                            rec.Fields("C01PROGRESSIVO").Value = i + 1
                            rec.Fields("C02STATO").Value = .Item("C02STATO")
                            rec.Fields("C03CODICEIVA").Value = .Item("C03CODICEIVA")
                            rec.Fields("C04AMMONTAREEURO").Value = .Item("C04AMMONTAREEURO")
                            ' Unlike the first model, this section also stores an amount in
                            ' currency beside the amount in euro.
                            rec.Fields("C05AMMONTAREVALUTA").Value = .Item("C05AMMONTAREVALUTA")
                            rec.Fields("C06NATURATRANS").Value = .Item("C06NATURATRANS")
                            rec.Fields("C07NOMENCLATURA").Value = .Item("C07NOMENCLATURA")
                            rec.Fields("C08MASSANETTA").Value = .Item("C08MASSANETTA")
                            rec.Fields("C09UNITASUPPLEMENTARI").Value = .Item("C09UNITASUPPLEMENTARI")
                            rec.Fields("C10VALSTATEURO").Value = .Item("C10VALSTATEURO")
                            rec.Fields("C11CONCONS").Value = .Item("C11CONCONS")
                            rec.Fields("C12MODOTRASP").Value = .Item("C12MODOTRASP")
                            rec.Fields("C13PAESEPROV").Value = .Item("C13PAESEPROV")
                            rec.Fields("C14PROVORIG").Value = .Item("C14PROVORIG")
                            rec.Fields("C15PROVDEST").Value = .Item("C15PROVDEST")

                            ' As in the first model's bis section, the compilation type is copied
                            ' from each dataset row.
                            rec.Fields("TipoCompilazione").Value = .Item("TipoCompilazione")

                            rec.Update()
                        End If

                        pgbTempo.Value += 1
                        Application.DoEvents()

                    End With
                Next i

                rec.Close()
            End If

            '********************************* SEZIONE 2 TER ********************************
            If lblID.Text <> "" Then basModulo.Base.Execute("DELETE * FROM M_INTRA_2_TER WHERE ID=" & CLng(lblID.Text) & "")

            ' The ter section of this model uses rec4 and the same delete-then-insert replacement
            ' of rows for the ID.
            If rptcListaTer.RowCount > 0 Then
                pgbTempo.Maximum = dsTer.Tables("M_INTRA_2_TER").Rows.Count
                pgbTempo.Value = pgbTempo.Minimum

                rec4 = New Recordset
                rec4.Open("SELECT * FROM M_INTRA_2_TER", basModulo.Base, CursorTypeEnum.adOpenKeyset, LockTypeEnum.adLockOptimistic)

                ' The loop runs over every index of the table, and only rows that are not deleted
                ' are appended.
                For i = 0 To dsTer.Tables("M_INTRA_2_TER").Rows.Count - 1
                    With dsTer.Tables("M_INTRA_2_TER").Rows(i)

                        If .RowState <> DataRowState.Deleted Then
                            rec4.AddNew()

                            rec4.Fields("ID").Value = CLng(lblID.Text)
                            rec4.Fields("CodiceAna").Value = basModulo.CodAnaAzienda
                            rec4.Fields("ANNO").Value = Anno
                            rec4.Fields("PERIODICITA").Value = Periodicita
                            rec4.Fields("PERIODO").Value = Periodo

                            ' The progressive number is the index plus one, so numbering starts at
                            ' 1 and keeps any gaps left by deleted rows.
                            rec4.Fields("C01PROGRESSIVO").Value = i + 1
                            rec4.Fields("C02MESE").Value = .Item("C02MESE")
                            rec4.Fields("C03TRIMESTRE").Value = .Item("C03TRIMESTRE")
                            rec4.Fields("C04ANNO").Value = .Item("C04ANNO")
                            rec4.Fields("C05STATO").Value = .Item("C05STATO")
                            rec4.Fields("C06CODICEIVA").Value = .Item("C06CODICEIVA")
                            rec4.Fields("C07SEGNO").Value = .Item("C07SEGNO")
                            rec4.Fields("C08AMMONTAREEURO").Value = .Item("C08AMMONTAREEURO")
                            rec4.Fields("C09AMMONTAREVALUTA").Value = .Item("C09AMMONTAREVALUTA")
                            rec4.Fields("C10NATURATRANS").Value = .Item("C10NATURATRANS")
                            rec4.Fields("C11NOMENCLATURA").Value = .Item("C11NOMENCLATURA")
                            rec4.Fields("C12VALSTATEURO").Value = .Item("C12VALSTATEURO")

                            rec4.Update()
                        End If

                        pgbTempo.Value += 1
                        Application.DoEvents()

                    End With
                Next i

                rec4.Close()
            End If

            '********************************* SEZIONE 2 QUATER ********************************
            If lblID.Text <> "" Then basModulo.Base.Execute("DELETE * FROM M_INTRA_2_QUATER WHERE ID=" & CLng(lblID.Text) & "")

            ' The quater section of this model uses rec5. It is skipped when its grid is empty,
            ' leaving no rows for the ID.
            If rptcListaQuater.RowCount > 0 Then
                pgbTempo.Maximum = dsQuater.Tables("M_INTRA_2_QUATER").Rows.Count
                pgbTempo.Value = pgbTempo.Minimum

                rec5 = New Recordset
                rec5.Open("SELECT * FROM M_INTRA_2_QUATER", basModulo.Base, CursorTypeEnum.adOpenKeyset, LockTypeEnum.adLockOptimistic)

                For i = 0 To dsQuater.Tables("M_INTRA_2_QUATER").Rows.Count - 1
                    With dsQuater.Tables("M_INTRA_2_QUATER").Rows(i)

                        If .RowState <> DataRowState.Deleted Then
                            rec5.AddNew()

                            ' The same cover ID, company, year and period are stamped on every
                            ' row, as in every other section.
                            rec5.Fields("ID").Value = CLng(lblID.Text)
                            rec5.Fields("CodiceAna").Value = basModulo.CodAnaAzienda
                            rec5.Fields("ANNO").Value = Anno
                            rec5.Fields("PERIODICITA").Value = Periodicita
                            rec5.Fields("PERIODO").Value = Periodo

                            rec5.Fields("C01PROGRESSIVO").Value = i + 1
                            rec5.Fields("C02STATO").Value = .Item("C02STATO")
                            rec5.Fields("C03CODICEIVA").Value = .Item("C03CODICEIVA")
                            rec5.Fields("C04AMMONTAREEURO").Value = .Item("C04AMMONTAREEURO")
                            rec5.Fields("C05AMMONTAREVALUTA").Value = .Item("C05AMMONTAREVALUTA")
                            rec5.Fields("C06NUMEROFT").Value = .Item("C06NUMEROFT")
                            rec5.Fields("C07DATAFT").Value = .Item("C07DATAFT")
                            rec5.Fields("C08CODICESERVIZIO").Value = .Item("C08CODICESERVIZIO")
                            rec5.Fields("C09MODEROGAZIONE").Value = .Item("C09MODEROGAZIONE")
                            rec5.Fields("C10MODINCASSO").Value = .Item("C10MODINCASSO")
                            rec5.Fields("C11PAESEPAG").Value = .Item("C11PAESEPAG")

                            rec5.Update()

                        End If

                        pgbTempo.Value += 1
                        Application.DoEvents()

                    End With
                Next i

                rec5.Close()
            End If

            '********************************* SEZIONE 2 QUINQUIES ********************************
            If lblID.Text <> "" Then basModulo.Base.Execute("DELETE * FROM M_INTRA_2_QUINQUIES WHERE ID=" & CLng(lblID.Text) & "")

            ' The last section of this model uses rec6 and the same replacement pattern.
            If rptcListaQuinquies.RowCount > 0 Then
                pgbTempo.Maximum = dsQuinquies.Tables("M_INTRA_2_QUINQUIES").Rows.Count
                pgbTempo.Value = pgbTempo.Minimum

                rec6 = New Recordset
                rec6.Open("SELECT * FROM M_INTRA_2_QUINQUIES", basModulo.Base, CursorTypeEnum.adOpenKeyset, LockTypeEnum.adLockOptimistic)

                ' The bar's maximum was set to this same row count, so it fills exactly once.
                For i = 0 To dsQuinquies.Tables("M_INTRA_2_QUINQUIES").Rows.Count - 1
                    With dsQuinquies.Tables("M_INTRA_2_QUINQUIES").Rows(i)

                        If .RowState <> DataRowState.Deleted Then
                            rec6.AddNew()

                            rec6.Fields("ID").Value = CLng(lblID.Text)
                            rec6.Fields("CodiceAna").Value = basModulo.CodAnaAzienda
                            rec6.Fields("ANNO").Value = Anno
                            rec6.Fields("PERIODICITA").Value = Periodicita
                            rec6.Fields("PERIODO").Value = Periodo

                            ' The columns are written in the order of their numbered names after
                            ' the progressive number.
                            rec6.Fields("C01PROGRESSIVO").Value = i + 1
                            rec6.Fields("C02SEZDOGANALE").Value = .Item("C02SEZDOGANALE")
                            rec6.Fields("C03ANNO").Value = .Item("C03ANNO")
                            rec6.Fields("C04PROTOCOLLO").Value = .Item("C04PROTOCOLLO")
                            rec6.Fields("C05PROGSEZ3").Value = .Item("C05PROGSEZ3")
                            rec6.Fields("C06STATO").Value = .Item("C06STATO")
                            rec6.Fields("C07CODICEIVA").Value = .Item("C07CODICEIVA")
                            rec6.Fields("C08AMMONTAREEURO").Value = .Item("C08AMMONTAREEURO")
                            rec6.Fields("C09AMMONTAREVALUTA").Value = .Item("C09AMMONTAREVALUTA")
                            rec6.Fields("C10NUMEROFT").Value = .Item("C10NUMEROFT")
                            rec6.Fields("C11DATAFT").Value = .Item("C11DATAFT")
                            rec6.Fields("C12CODICESERVIZIO").Value = .Item("C12CODICESERVIZIO")
                            rec6.Fields("C13MODEROGAZIONE").Value = .Item("C13MODEROGAZIONE")
                            rec6.Fields("C14MODINCASSO").Value = .Item("C14MODINCASSO")
                            rec6.Fields("C15PAESEPAG").Value = .Item("C15PAESEPAG")

                            rec6.Update()
                        End If

                        pgbTempo.Value += 1
                        Application.DoEvents()

                    End With
                Next i

                ' With this close all sections of the chosen model have been rewritten for the ID.
                rec6.Close()
            End If

            '********************************* FINE MODELLO A ********************************
        End If

        ' The cursor, the form and the progress controls are put back. The error path reaches
        ' these lines too, because the handler resumes execution.
        Me.Cursor = Cursors.Default
        Me.Enabled = True
        stbPanelLeftTempo.Visible = False
        pgbTempo.Visible = False

        ' One more DoEvents repaints the form after the progress controls are hidden.
        Application.DoEvents()
        ' Exit Sub keeps normal completion from falling into the error handler.
        Exit Sub

' The form's caption is passed to the shared error routine as the context of the error.
errHandler:
        basModulo.GestioneERRORE(Me.Text)
        ' Execution continues at the statement after the one that failed, so the later steps and
        ' the final restore of the form still run.
        Resume Next

    End Sub

#End Region

End Class
