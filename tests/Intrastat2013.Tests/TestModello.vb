' frmModello (issue 6): load, show, total, save and delete a model, through its own commands.
Public Class TestModello

    ''' <summary>
    ''' Every test starts from a new database holding one registry record. Saved ids and the month
    ''' proposed for a new model therefore come only from that test's own saves.
    ''' </summary>
    Public Sub New()
        NuovoDatabase()
        SalvaAnagrafica("ROSSI SRL", "", "IT", "01234567890", False, "", "", "", "UA01", "016100", "001")
    End Sub

    ' A new INTRA-1 model of May, with two BIS rows and one QUATER row, saved.
    Private Shared Function NuovoModelloSalvato() As frmModello
        ' CostruisciModello runs before Show. Each test closes its form, and the check further
        ' down shows that the next call returns a different instance.
        Dim M As frmModello = Maschere.frmModello
        M.CostruisciModello("C")
        M.Show()
        M.optPeriodo1.Checked = True
        M.udMese.Text = "05"
        ' The asserted BIS total of 1250 is 1000 + 250, so the .4 of the first amount does not
        ' reach the totals.
        NuovaRiga(M, M.rptcListaBis, 1000.4, "DE", "123456789", "1000,4", "1", "84713000", "10", "0", "1000", "E", "3", "DE", "MI", "Mensile minore 20 milioni di euro")
        NuovaRiga(M, M.rptcListaBis, 250, "FR", "12345678901", "250", "1", "61091000", "5", "0", "250", "F", "3", "FR", "TO", "Mensile minore 20 milioni di euro")
        NuovaRiga(M, M.rptcListaQuater, 700, "AT", "U12345678", "700", "12", "15/05/13", "620100", "I", "B", "AT")
        ' Saving fills lblID with the model's key. The tests use that key to read the rows back.
        M.uiCommandManagerStandard.Commands("cmdSalva").PerformClick()
        Return M
    End Function

    <Fact>
    Public Sub SalvaERiapreIlModelloConGliStessiRighiETotali()
        Dim M As frmModello = NuovoModelloSalvato()
        Dim Id As String = M.lblID.Text
        Assert.NotEqual("", Id)
        Assert.Equal("2", M.lblRighe1.Text)
        Assert.Equal(1250.0, CDbl(M.lblTot1.Text))
        Assert.Equal("1", M.lblRighe3.Text)
        ' The cover row holds the same figures the labels show: 2 BIS rows totalling 1250 in
        ' section 1, and the 700 QUATER amount in section 3.
        Assert.Equal(2, CInt(Valore("SELECT NRIGHE1 FROM M_INTRA_FRONTESPIZIO WHERE ID=" & Id)))
        Assert.Equal(1250.0, CDbl(Valore("SELECT AMMONTARERIGHE1 FROM M_INTRA_FRONTESPIZIO WHERE ID=" & Id)))
        Assert.Equal(700.0, CDbl(Valore("SELECT AMMONTARERIGHE3 FROM M_INTRA_FRONTESPIZIO WHERE ID=" & Id)))
        Assert.Equal(2L, CLng(Valore("SELECT COUNT(*) FROM M_INTRA_1_BIS WHERE ID=" & Id)))
        Assert.Equal(1L, CLng(Valore("SELECT COUNT(*) FROM M_INTRA_1_QUATER WHERE ID=" & Id)))
        ChiudiModello(M)

        ' Setting lblID before Show makes the form load that saved model instead of starting an
        ' empty one.
        Dim R As frmModello = Maschere.frmModello
        Assert.NotSame(M, R)
        R.CostruisciModello("C")
        R.lblID.Text = Id
        R.Show()
        Assert.Equal(2, R.rptcListaBis.RowCount)
        Assert.Equal(1, R.rptcListaQuater.RowCount)
        ' Rows come back in insertion order, so index 1 is the FR row. The amount label uses a dot
        ' as thousands separator ("1.250").
        R.rptcListaBis.Row = 1
        Assert.Equal("FR", R.rptcListaBis.SelectedItems(0).GetRow.Cells(1).Value)
        Assert.Equal("1.250", R.lblBisAmmontare.Text)
        Assert.Equal("2", R.lblRighe1.Text)
        Assert.True(R.optPeriodo1.Checked)
        Assert.Equal("05", R.udMese.Text)

        ' Deleting a row and saving removes it.
        R.tabModello.SelectedIndex = 1
        ' With the BIS tab selected, cmdElimina removes the current row, the DE one. Labels drop
        ' to 1 row and 250 at once. The database changes only on the next cmdSalva, which leaves
        ' only the FR row.
        R.rptcListaBis.Row = 0
        R.uiCommandManagerStandard.Commands("cmdElimina").PerformClick()
        Assert.Equal("1", R.lblRighe1.Text)
        Assert.Equal("250", R.lblBisAmmontare.Text)
        R.uiCommandManagerStandard.Commands("cmdSalva").PerformClick()
        Assert.Equal("FR", Valore("SELECT C02STATO FROM M_INTRA_1_BIS WHERE ID=" & Id))
        Assert.Equal(1L, CLng(Valore("SELECT COUNT(*) FROM M_INTRA_1_BIS WHERE ID=" & Id)))
        Assert.Equal(250.0, CDbl(Valore("SELECT AMMONTARERIGHE1 FROM M_INTRA_FRONTESPIZIO WHERE ID=" & Id)))
        ChiudiModello(R)
    End Sub

    <Fact>
    Public Sub EliminaModelloTogliCopertinaERighi()
        Dim M As frmModello = NuovoModelloSalvato()
        Dim Id As String = M.lblID.Text
        ' The Automa answers Yes to the confirmation that cmdEliminaModello shows, only while this
        ' block is open.
        Using Risposte As New Automa
            Risposte.Rispondi("Yes")
            M.uiCommandManagerStandard.Commands("cmdEliminaModello").PerformClick()
        End Using
        Assert.Null(Valore("SELECT ID FROM M_INTRA_FRONTESPIZIO WHERE ID=" & Id))
        Assert.Equal(0L, CLng(Valore("SELECT COUNT(*) FROM M_INTRA_1_BIS WHERE ID=" & Id)))
        Assert.Equal(0L, CLng(Valore("SELECT COUNT(*) FROM M_INTRA_1_QUATER WHERE ID=" & Id)))
        ' A confirmed deletion removes the cover and both row tables, then disposes the form.
        Assert.True(M.IsDisposed)
    End Sub

    <Fact>
    Public Sub UnModelloNuovoDopoUnMensileProponeIlMeseSuccessivo()
        ' The proposal follows the last saved model: monthly period 05 gives 06, on an empty list.
        ChiudiModello(NuovoModelloSalvato())
        Dim N As frmModello = Maschere.frmModello
        N.CostruisciModello("C")
        N.Show()
        Assert.True(N.optPeriodo1.Checked)
        Assert.Equal("06", N.udMese.Text)
        Assert.Equal(0, N.rptcListaBis.RowCount)
        ChiudiModello(N)
    End Sub

End Class
