' The start, end to end (issue 8): frmInputAzienda and frmGestioneModello lead to frmModello; and
' frmRiepilogoTrimestri (issue 13).
Public Class TestAvvio

    ''' <summary>
    ''' Every test builds its own new database, which is why the first company saved here is
    ''' expected to get code "0".
    ''' </summary>
    Public Sub New()
        NuovoDatabase()
    End Sub

    <Fact>
    Public Sub UnaAziendaNuovaSiSalvaESiRiapreConGliStessiDati()
        Dim A As frmInputAzienda = Maschere.frmInputAzienda
        A.Show()
        ' The new-company button comes before the typing. cmdSalva then stores the company and
        ' sets the shared CodAnaAzienda, read just below.
        A.cmdNuovaAzienda.PerformClick()
        A.txtRagioneSociale.Text = "VERDI" : A.txtNome.Text = "MARIO" : A.chkPersona.Checked = True
        A.txtPartitaIVA.Text = "09876543210" : A.txtDelegatoRagioneSociale.Text = "STUDIO BIANCHI"
        A.txtDelegatoPartitaIVA.Text = "01234567890" : A.txtCodiceUA.Text = "UA02" : A.txtSezioneDoganale.Text = "016100" : A.txtProgressivoSede.Text = "001"
        A.cmdSalva.PerformClick()
        Dim Codice As String = CodAnaAzienda
        Assert.Equal("0", Codice)
        A.Dispose()

        ' With CodAnaAzienda cleared, the second instance opens with no company chosen. Its empty
        ' name shows that nothing is carried over from the first form.
        CodAnaAzienda = ""
        Dim B As frmInputAzienda = Maschere.frmInputAzienda
        B.Show()
        Assert.Equal("", B.txtRagioneSociale.Text)
        ' Choosing the saved code must reload every field, set CodAnaAzienda back to the code, and
        ' show "IT" as the prefix of both VAT numbers, though that prefix was never typed.
        B.cmbAzienda.SelectedValue = Codice
        Assert.Equal({"VERDI", "MARIO", "IT", "09876543210", "STUDIO BIANCHI", "IT", "01234567890", "UA02", "016100", "001"},
                     {B.txtRagioneSociale, B.txtNome, B.txtPartitaIVASigla, B.txtPartitaIVA, B.txtDelegatoRagioneSociale, B.txtDelegatoPartitaIVASigla,
                      B.txtDelegatoPartitaIVA, B.txtCodiceUA, B.txtSezioneDoganale, B.txtProgressivoSede}.Select(Function(t) t.Text).ToArray())
        Assert.True(B.chkPersona.Checked)
        Assert.Equal(Codice, CodAnaAzienda)
        B.Dispose()
    End Sub

    ' frmGestioneModello's button of the type, then frmRicerca "Modelli" answered by Scelta.
    Private Shared Function Apri(ByVal Tipo As String, ByVal Scelta As Action(Of frmRicerca)) As frmModello
        ' Maschere gives the program's default instances, so this is the same frmGestioneModello
        ' the program itself shows, and frmModello below is the one it opens.
        Dim G As frmGestioneModello = Maschere.frmGestioneModello
        G.Show()
        Using a As New Automa
            ' The step is queued before the click: the search dialog runs while the click is in
            ' progress, and the automaton's timer answers it from there.
            a.Quando("frmRicerca", Sub(f) Scelta(CType(f, frmRicerca)))
            If Tipo = "C" Then G.cmdIntra1.PerformClick() Else G.cmdIntra2.PerformClick()
        End Using
        ' Once a model is chosen, frmGestioneModello is hidden and the model is left open on the
        ' default frmModello.
        Assert.False(G.Visible)
        Return Maschere.frmModello
    End Function

    <Fact>
    Public Sub DallaGestioneUnModelloNuovoEUnoEsistente()
        SalvaAnagrafica("ROSSI SRL", "", "IT", "01234567890", False, "", "", "", "UA01", "016100", "001")
        ' Tipo "A" presses cmdIntra2, so the model is INTRA-2: tab 1 is the Bis section, with the
        ' currency-amount column at index 4.
        Dim M As frmModello = Apri("A", Sub(r) r.cmdNuovo.PerformClick())
        Assert.True(M.Visible)
        Assert.Equal("", M.lblID.Text)
        Assert.Equal("Mod. INTRA-2 Bis", M.tabModello.TabPages(1).Text)
        Assert.Equal("C05AMMONTAREVALUTA", M.rptcListaBis.RootTable.Columns(4).DataMember)
        NuovaRiga(M, M.rptcListaBis, 500, "GB", "123456789", "500", "430", "1", "84713000", "1", "0", "500", "E", "3", "GB", "GB", "MI")
        M.uiCommandManagerStandard.Commands("cmdSalva").PerformClick()
        ' lblID is empty before saving, as checked above. After cmdSalva it holds the stored
        ' model's identifier, used to recognise the model when it is reopened.
        Dim Id As String = M.lblID.Text
        ChiudiModello(M)

        ' Closing frmModello shows frmGestioneModello again; the stored model is chosen in the list.
        Assert.True(Maschere.frmGestioneModello.Visible)
        ' This time the search list holds the one saved model. Row 0 and OK open it instead of a
        ' new one, with its single row and amount 500.
        Dim E As frmModello = Apri("A", Sub(r)
                                            Assert.Equal(1, r.rptcListaCerca.RowCount)
                                            r.rptcListaCerca.Row = 0
                                            r.cmdOk.PerformClick()
                                        End Sub)
        Assert.Equal(Id, E.lblID.Text)
        Assert.Equal(1, E.rptcListaBis.RowCount)
        Assert.Equal("500", E.lblBisAmmontare.Text)
        ChiudiModello(E)
        ' Disposing the default instance lets a later test get a fresh frmGestioneModello from
        ' Maschere.
        Maschere.frmGestioneModello.Dispose()
    End Sub

    <Fact>
    Public Sub IlRiepilogoSommaPerTrimestre()
        ' Covers are written straight into the table. Each array holds periodicity, period, then
        ' the row count and amount of sections 1 and 3.
        CodAnaAzienda = "A1"
        For Each Modello In {New Object() {"M", "01", 2, 100.0, 1, 50.0}, New Object() {"M", "02", 1, 30.0, 0, 0.0}, New Object() {"T", "02", 4, 1000.0, 0, 0.0}}
            Dim Rs As New ADODB.Recordset
            Rs.Open("SELECT * FROM M_INTRA_FRONTESPIZIO", Base, ADODB.CursorTypeEnum.adOpenKeyset, ADODB.LockTypeEnum.adLockOptimistic)
            Rs.AddNew()
            Rs("CodiceAna").Value = "A1" : Rs("TIPO").Value = "C" : Rs("ANNO").Value = "13"
            Rs("PERIODICITA").Value = Modello(0) : Rs("PERIODO").Value = Modello(1)
            Rs("NRIGHE1").Value = Modello(2) : Rs("AMMONTARERIGHE1").Value = Modello(3) : Rs("NRIGHE3").Value = Modello(4) : Rs("AMMONTARERIGHE3").Value = Modello(5)
            Rs.Update()
            Rs.Close()
        Next
        Dim R As New frmRiepilogoTrimestri
        R.CodAnaAziendaDaCercare = CodAnaAzienda
        R.Show()
        Assert.Equal(2, R.rptcRiepilogo.RowCount)
        Dim Righe As New List(Of String)
        For i = 0 To 1
            R.rptcRiepilogo.Row = i
            Dim Celle = R.rptcRiepilogo.SelectedItems(0).GetRow.Cells
            Righe.Add(String.Join("|", {2, 3, 4, 5, 8, 9}.Select(Function(c) CStr(Celle(c).Value))))
        Next
        ' Worked example: the monthly covers 01 and 02 make quarter 1, with 2 covers, 2+1=3 rows,
        ' 100+30=130 and one section-3 row of 50. The quarterly cover 02 alone makes quarter 2,
        ' with 4 rows and 1000.
        Assert.Equal({"1|2|3|130|1|50", "2|1|4|1000|0|0"}, Righe)
        R.Close()
    End Sub

End Class
