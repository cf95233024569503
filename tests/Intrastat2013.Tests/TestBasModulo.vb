' basModulo's routines on a database made by Conversioni.
Public Class TestBasModulo

    ''' <summary>
    ''' Each test runs on a new database made by Conversioni.
    ''' </summary>
    Public Sub New()
        NuovoDatabase()
    End Sub

    <Fact>
    Public Sub SalvaCliForInserisceEPoiAggiorna()
        ' The same state and VAT code a second time updates the name rather than adding a row. The
        ' lookup with lowercase 'de' still finds the row written with "DE".
        SalvaCliFor("DE", "123456789", "Muller GmbH")
        SalvaCliFor("DE", "123456789", "Muller AG")
        Assert.Equal(1L, CLng(Valore("SELECT COUNT(*) FROM ANA_CLI_FOR")))
        Assert.Equal("Muller AG", Valore("SELECT DENOMINAZIONE FROM ANA_CLI_FOR WHERE CODICESTATO='de'"))
    End Sub

    <Fact>
    Public Sub SalvaAnagraficaDaUnCodiceNuovoEAggiornaLaStessaRiga()
        ' An empty CodAnaAzienda gets the new code "0". With the code still set, the second call
        ' rewrites that row. Clearing it again gives the next code, "1".
        SalvaAnagrafica("Rossi Srl", "", "IT", "01234567890", False, "", "", "", "UA1", "016100", "001")
        Dim Codice As String = CodAnaAzienda
        Assert.Equal("0", Codice)
        SalvaAnagrafica("Rossi Spa", "", "IT", "01234567890", False, "", "", "", "UA1", "016100", "001")
        Assert.Equal(Codice, CodAnaAzienda)
        Assert.Equal(1L, CLng(Valore("SELECT COUNT(*) FROM Anagrafiche")))
        Assert.Equal("Rossi Spa", Valore("SELECT RagioneSociale FROM Anagrafiche WHERE CodiceAna='0'"))
        CodAnaAzienda = ""
        SalvaAnagrafica("Bianchi Snc", "", "IT", "09876543210", False, "", "", "", "", "", "")
        Assert.Equal("1", CodAnaAzienda)
    End Sub

    <Fact>
    Public Sub FmtSQLParTieneTrovabileUnNomeConApostrofo()
        SalvaCliFor("FR", "AB123456789", "L'Oreal")
        ' FmtSQLPar doubles every apostrophe, so "D''Amico" comes back with four. With it, the
        ' quoted literal finds the stored name "L'Oreal".
        Assert.Equal("FR", Valore("SELECT CODICESTATO FROM ANA_CLI_FOR WHERE DENOMINAZIONE='" & FmtSQLPar("L'Oreal") & "'"))
        Assert.Equal("D''''Amico", FmtSQLPar("D''Amico"))
    End Sub

    <Fact>
    Public Sub ControlloCodiceIVAEuropeoPerDuePaesi()
        ' An Austrian code needs its leading U. The Dutch check refuses a lowercase b where an
        ' uppercase B passes.
        Assert.True(ControlloCodiceIVAEuropeo("AT", "U12345678"))
        Assert.False(ControlloCodiceIVAEuropeo("AT", "12345678"))
        Assert.True(ControlloCodiceIVAEuropeo("NL", "123456789B01"))
        Assert.False(ControlloCodiceIVAEuropeo("NL", "123456789b01"))
    End Sub

    <Fact>
    Public Sub ControlloVersioneConfrontaLePartiInOrdine()
        ' With True, the result is true for 2.0.9 against 2.1.0 and false for 2.0.0 against 1.5.0
        ' and for two equal versions. With False, 2.1.0 against 2.0.9 gives true.
        Assert.True(ControlloVersione(2, 0, 9, 2, 1, 0, True))
        Assert.False(ControlloVersione(2, 0, 0, 1, 5, 0, True))
        Assert.False(ControlloVersione(2, 1, 0, 2, 1, 0, True))
        Assert.True(ControlloVersione(2, 1, 0, 2, 0, 9, False))
    End Sub

    <Fact>
    Public Sub StatoConValutaEuroPerLEstoniaELaPolonia()
        Assert.True(StatoConValutaEuro("EE"))
        Assert.False(StatoConValutaEuro("PL"))
    End Sub

End Class
