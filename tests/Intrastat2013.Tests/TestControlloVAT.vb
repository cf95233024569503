' VAT number checks (issue 9) against the stand-in of the VAT number service (stubs/ServizioVIES,
' register stubs/ServizioVIES/registro.txt): the section dialog's button and frmVerificaVAT.
Public Class TestControlloVAT

    Public Sub New()
        NuovoDatabase()
        ' Each test starts from a new database holding one company, ROSSI SRL.
        SalvaAnagrafica("ROSSI SRL", "", "IT", "01234567890", False, "", "", "", "UA01", "016100", "001")
    End Sub

    ' The button of the dialog on state and VAT code, in the dialog's own modal loop.
    Private Shared Function Controlla(ByVal Risposte As Automa, ByVal Stato As String, ByVal Codice As String) As Automa
        ' Each call queues two steps: fill state and code and press the dialog's VAT-check button,
        ' then press OK on the message the check shows. The dialog stays open, so the next queued
        ' step finds it again.
        Return Risposte.Quando("frmINTRA1Bis", Sub(f)
                                                   Dim D As frmINTRA1Bis = CType(f, frmINTRA1Bis)
                                                   D.txtDato2.Text = Stato
                                                   D.txtDato3.Text = Codice
                                                   D.cmdControlloVAT.PerformClick()
                                               End Sub).Rispondi("OK")
    End Function

    <Fact>
    Public Sub IlPulsanteDelQuadroChiedeAlServizio()
        ' The service address is kept in the program's settings. It is read first and restored in
        ' Finally, because one step below points it to another address.
        Dim Indirizzo As String = GetSetting("Intrastat2013", "Servizi", "ServizioVIES", "")
        Try
            Using Risposte As New Automa
                Controlla(Risposte, "DE", "123456789")
                Controlla(Risposte, "DE", "987654321")
                ' This step points the service at port 1 of the local host, so that the third
                ' check ends with the "not available" message instead of an answer.
                Risposte.Quando("frmINTRA1Bis", Sub(f) SaveSetting("Intrastat2013", "Servizi", "ServizioVIES", "http://127.0.0.1:1/checkVatService"))
                ' After the third answer the dialog is closed, which ends the ShowDialog below.
                Controlla(Risposte, "DE", "123456789").Quando("frmINTRA1Bis", Sub(f) f.Close())
                Maschere.frmINTRA1Bis.Rigo(False, False, False)
                ' Every queued step runs from the automaton's timer inside this modal loop, so all
                ' checks are done by the time ShowDialog returns.
                Maschere.frmINTRA1Bis.ShowDialog()
                Maschere.frmINTRA1Bis.Dispose()
                ' In order: the service accepts the first code, rejects the second, and cannot be
                ' reached for the third.
                Assert.Equal({"Codice IVA Corretto.", "Codice IVA errato.", "Servizio non disponibile, riprovare più tardi"}, Risposte.Messaggi)
            End Using
        Finally
            If Indirizzo = "" Then DeleteSetting("Intrastat2013", "Servizi", "ServizioVIES") Else SaveSetting("Intrastat2013", "Servizi", "ServizioVIES", Indirizzo)
        End Try
    End Sub

    <Fact>
    Public Sub LaVerificaDelQuadroElencaICodiciErrati()
        ' A known customer is inserted so that its name appears in the error list. DE 12345 has no
        ' customer row, hence the two spaces in its expected text.
        Base.Execute("INSERT INTO ANA_CLI_FOR (CODICESTATO, CODICEIVA, DENOMINAZIONE) VALUES ('FR', '99999999999', 'DUPONT SA')")
        Dim M As frmModello = Maschere.frmModello
        M.CostruisciModello("C")
        M.Show()
        For Each Codice In {"DE 123456789", "DE 12345", "FR 99999999999"}
            ' Split turns each string into the row's values, state and code first; every row has
            ' amount 100.
            NuovaRiga(M, M.rptcListaBis, 100, Split(Codice & " 100 1 84713000 10 0 100 E 3 DE MI"))
        Next
        ' The Bis tab is selected before the check command is run.
        M.tabModello.SelectedIndex = 1
        Dim Errati As New List(Of String)
        Using Risposte As New Automa
            Risposte.Quando("frmVerificaVAT", Sub(f)
                                                  ' No window manager under Xvfb activates the dialog: the test does, as one would.
                                                  GetType(Form).GetMethod("OnActivated", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(f, {EventArgs.Empty})
                                                  ' Ricontrolla starts the list and the count again.
                                                  CType(f, frmVerificaVAT).cmdRicontrolla.PerformClick()
                                                  Dim Lista = CType(f, frmVerificaVAT).rptcListaCodiciIVAErrati
                                                  For i As Integer = 0 To Lista.RowCount - 1
                                                      Lista.Row = i
                                                      Dim Celle = Lista.SelectedItems(0).GetRow.Cells
                                                      Errati.Add(Celle(1).Value & " " & Celle(2).Value & " " & Celle(3).Value & " " & Celle(4).Value)
                                                  Next
                                                  CType(f, frmVerificaVAT).cmdEsci.PerformClick()
                                              End Sub)
            ' The command opens frmVerificaVAT. The queued step activates it, reads its list and
            ' presses Esci before the command returns.
            M.uiCommandManagerStandard.Commands("Controllo Codici IVA").PerformClick()
        End Using
        ' DE 12345 is refused on its form, FR 99999999999 by the service, and DE 123456789 passes.
        ' That gives 3 checked, 2 wrong, 1 right, and the red label.
        Assert.Equal({"DE 12345  Codice IVA formalmente errato.", "FR 99999999999 DUPONT SA Codice IVA errato."}, Errati)
        Assert.Equal(Drawing.Color.Red, M.lblControlloPIVA1.BackColor)
        Assert.Equal("Codici iva controllati: 3 Errati: 2 Corretti: 1", M.lblControlloPIVA1.Text)
        Using Risposte As New Automa
            ' No at the save prompt closes the model without storing it.
            Risposte.Rispondi("No")
            M.Close()
        End Using
    End Sub

End Class
