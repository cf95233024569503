' Lookups and code tables (issue 5): frmRicerca as the entry dialogs open it, frmTabelle as
' frmModello's Tabelle menu opens it, and the print preview of its list.
Public Class TestRicerca

    Public Sub New()
        NuovoDatabase()
    End Sub

    ' Opens the lookup of the table as the entry dialogs do, types the filter, picks a row, Ok.
    Private Shared Function Cerca(ByVal Tabella As String, ByVal Filtro As String, ByVal Riga As Integer, ByRef Righe As Integer) As String
        Dim Visibili As Integer
        Using Risposte As New Automa
            Risposte.Quando("frmRicerca", Sub(f)
                                              Dim R As frmRicerca = CType(f, frmRicerca)
                                              R.txtFiltro.Text = Filtro
                                              Visibili = R.rptcListaCerca.RowCount
                                              R.rptcListaCerca.Row = Riga
                                              R.cmdOk.PerformClick()
                                          End Sub)
            Maschere.frmRicerca.CostruisciRicerca(Tabella)
            Maschere.frmRicerca.ShowDialog()
        End Using
        Righe = Visibili
        Return RisultatoRicerca
    End Function

    <Fact>
    Public Sub LaRicercaFiltraPerInizioEOkRestituisceIlCodice()
        Dim Righe As Integer
        Assert.Equal("FR", Cerca("STATO", "f", 1, Righe))
        Assert.Equal(2, Righe)
        ' The combined nomenclature comes through the DataSet bound to the grid.
        Assert.Equal("61091000", Cerca("NOMENCLATURA_COMBINATA", "", 1, Righe))
        Assert.Equal(5, Righe)
        Assert.Equal("85171200", Cerca("NOMENCLATURA_COMBINATA", "8517", 0, Righe))
        Assert.Equal(1, Righe)
    End Sub

    ' Types into a box of frmTabelle: its KeyPress is what enables Salva.
    Private Shared Sub Digita(ByVal Casella As TextBox, ByVal Testo As String)
        Casella.Text = Testo
        GetType(Control).GetMethod("OnKeyPress", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(Casella, {New KeyPressEventArgs(" "c)})
    End Sub

    <Fact>
    Public Sub TabelleAggiungeCambiaEdEliminaUnoStato()
        Dim T As frmTabelle = Maschere.frmTabelle
        T.RichiamaTabelle("STATO", 2, 2)
        T.Show()
        Dim Comandi = T.uiCommandManagerStandard.Commands
        Assert.Equal(28, T.rptcListaTabella.RowCount)

        Digita(T.txtDato0, "XY")
        Digita(T.txtDato1, "Stato di prova")
        Comandi("cmdSalva").PerformClick()
        Assert.Equal("Stato di prova", Valore("SELECT DESCRIZIONE FROM STATO WHERE CODICE='XY'"))
        Assert.Equal(29, T.rptcListaTabella.RowCount)
        Assert.Equal("", T.txtDato0.Text)

        ' The code typed again brings back its description, which is then changed.
        Digita(T.txtDato0, "XY")
        Assert.Equal("Stato di prova", T.txtDato1.Text)
        Digita(T.txtDato1, "Stato cambiato")
        Comandi("cmdSalva").PerformClick()
        Assert.Equal("Stato cambiato", Valore("SELECT DESCRIZIONE FROM STATO WHERE CODICE='XY'"))
        T.rptcListaTabella.Row = 28
        Assert.Equal("Stato cambiato", T.rptcListaTabella.SelectedItems(0).GetRow.Cells(1).Value)

        T.txtDato0.Text = "XY"
        Using Risposte As New Automa
            Risposte.Rispondi("Yes")
            Comandi("cmdElimina").PerformClick()
        End Using
        Assert.Null(Valore("SELECT CODICE FROM STATO WHERE CODICE='XY'"))
        Assert.Equal(28, T.rptcListaTabella.RowCount)

        Comandi("cmdStampa").PerformClick()
        Dim Anteprima As frmPrintPreview = Application.OpenForms.OfType(Of frmPrintPreview).Single()
        Assert.Same(T, Anteprima.Owner)
        Anteprima.Close()

        ' An empty code is refused; closing then asks about the unsaved change.
        Using Risposte As New Automa
            Risposte.Rispondi("OK").Rispondi("No")
            Digita(T.txtDato1, "Senza codice")
            Comandi("cmdSalva").PerformClick()
            T.Close()
            Assert.Equal({"Campo Codice obbligatorio.", "Salvo le modifiche?"}, Risposte.Messaggi)
        End Using
        Assert.Equal(28L, CLng(Valore("SELECT COUNT(*) FROM STATO")))
        Assert.True(T.IsDisposed)
    End Sub

    ' A row of a three-field table brought back by its code: a change to the third field alone is
    ' saved.
    <Fact>
    Public Sub TabelleSalvaIlTerzoCampoCambiato()
        Dim T As frmTabelle = Maschere.frmTabelle
        T.RichiamaTabelle("COND_CONS", 3, 3)
        T.Show()
        T.txtDato0.Text = "EXW"
        Assert.Equal("E", T.txtDato2.Text)
        Digita(T.txtDato2, "X")
        T.uiCommandManagerStandard.Commands("cmdSalva").PerformClick()
        Assert.Equal("X", Valore("SELECT CODICEA FROM COND_CONS WHERE CODICE='EXW'"))
        T.Close()
        Assert.True(T.IsDisposed)
    End Sub

End Class
