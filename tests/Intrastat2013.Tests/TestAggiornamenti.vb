' "Controlla Aggiornamenti" (issue 13): the external updater is not installed here.
Public Class TestAggiornamenti

    Public Sub New()
        NuovoDatabase()
    End Sub

    <Fact>
    Public Sub ControlloAutomaticoRegistraLaDataUnaVoltaAlGiorno()
        Using Risposte As New Automa
            ControlloAggiornamentoSito(True)
            ControlloAggiornamentoSito(True)
            ControlloAggiornamentoSito(False)
            ' Pumps the message loop so the automaton's timer can record any message the calls
            ' showed before the check that none appeared.
            Application.DoEvents()
            Assert.Empty(Risposte.Messaggi)
        End Using
        ' Two automatic calls and one manual call leave exactly one AGGIORNAMENTO row, whose
        ' DESCRIZIONE is today's date in short form.
        Assert.Equal(1L, CLng(Valore("SELECT COUNT(*) FROM COSTANTI WHERE CODICE='AGGIORNAMENTO'")))
        Assert.Equal(CStr(CDate(FormatDateTime(Now, DateFormat.ShortDate))), Valore("SELECT DESCRIZIONE FROM COSTANTI WHERE CODICE='AGGIORNAMENTO'"))
    End Sub

End Class
