' Printing a model through DllModelli2013.clsCreaModelli as frmModello calls it (issue 12), on the
' PDF printer stand-in (CUPS, set up by stubs/stampante-pdf.sh).
Public Class TestStampa

    ''' <summary>
    ''' Key of the cover row the constructor inserts, shared by both tests.
    ''' </summary>
    Private ReadOnly IdModello As String

    ''' <summary>
    ''' Builds a model straight through ADODB, without frmModello. The figures are chosen so the
    ''' printed text can be checked: 1234000 + 567 = 1234567, which is the section 1 amount on the
    ''' cover.
    ''' </summary>
    Public Sub New()
        NuovoDatabase()
        Dim Rs As New ADODB.Recordset
        Rs.Open("SELECT * FROM M_INTRA_FRONTESPIZIO", Base, ADODB.CursorTypeEnum.adOpenKeyset, ADODB.LockTypeEnum.adLockOptimistic)
        Rs.AddNew()
        Rs("CodiceAna").Value = "0" : Rs("RagioneSociale").Value = "ROSSI SRL" : Rs("PartitaIVASigla").Value = "IT"
        Rs("PartitaIVA").Value = "01234567890" : Rs("Persona").Value = False : Rs("TIPO").Value = "C"
        Rs("ANNO").Value = "13" : Rs("PERIODICITA").Value = "M" : Rs("PERIODO").Value = "05"
        Rs("NRIGHE1").Value = 2 : Rs("AMMONTARERIGHE1").Value = 1234567
        Rs("NRIGHE2").Value = 0 : Rs("AMMONTARERIGHE2").Value = 0 : Rs("NRIGHE3").Value = 1 : Rs("AMMONTARERIGHE3").Value = 620
        Rs("NRIGHE4").Value = 0 : Rs("AMMONTARERIGHE4").Value = 0
        Rs.Update()
        ' The ID is read after Update, once the new row has been stored.
        IdModello = CStr(Rs("ID").Value)
        Rs.Close()
        Rs.Open("SELECT * FROM M_INTRA_1_BIS", Base, ADODB.CursorTypeEnum.adOpenKeyset, ADODB.LockTypeEnum.adLockOptimistic)
        ' Each array holds progressive number, state, VAT code and amount.
        For Each Riga In {New Object() {1, "DE", "123456789", 1234000}, New Object() {2, "FR", "12345678901", 567}}
            Rs.AddNew()
            Rs("ID").Value = IdModello : Rs("CodiceAna").Value = "0" : Rs("C01PROGRESSIVO").Value = Riga(0)
            Rs("C02STATO").Value = Riga(1) : Rs("C03CODICEIVA").Value = Riga(2) : Rs("C04AMMONTAREEURO").Value = Riga(3)
            Rs("C05NATURATRANS").Value = "1" : Rs("C06NOMENCLATURA").Value = "84713000" : Rs("C11MODOTRASP").Value = 3
            Rs.Update()
        Next
        Rs.Close()
        Rs.Open("SELECT * FROM M_INTRA_1_QUATER", Base, ADODB.CursorTypeEnum.adOpenKeyset, ADODB.LockTypeEnum.adLockOptimistic)
        Rs.AddNew()
        Rs("ID").Value = IdModello : Rs("CodiceAna").Value = "0" : Rs("C01PROGRESSIVO").Value = 1 : Rs("C02STATO").Value = "FR"
        Rs("C03CODICEIVA").Value = "12345678901" : Rs("C04AMMONTAREEURO").Value = 620 : Rs("C05NUMEROFT").Value = "FT1"
        Rs("C06DATAFT").Value = "15/05/13" : Rs("C07CODICESERVIZIO").Value = "620200"
        ' These fields store code and description together. The print must show only the letter.
        Rs("C08MODEROGAZIONE").Value = "I - Istantanea" : Rs("C09MODINCASSO").Value = "A - Accredito" : Rs("C10PAESEPAG").Value = "FR"
        Rs.Update()
        Rs.Close()
    End Sub

    <Fact>
    Public Sub SenzaModelliNellaCartellaNonStampa()
        ' Backslashes in CartellaDtb become slashes so GetDirectoryName splits the path under
        ' Mono. The Modelli folder beside the database is left empty, so IniziaStampa returns
        ' False.
        Dim Vuota As String = IO.Path.Combine(IO.Path.GetDirectoryName(CartellaDtb.Replace("\", "/")), "Modelli")
        IO.Directory.CreateDirectory(Vuota)
        Assert.False(New DllModelli2013.clsCreaModelli().IniziaStampa(Vuota, IdModello, ConnessioneVista))
    End Sub

    <Fact>
    Public Sub StampaIlModelloSullaStampantePDF()
        ' Files already in $HOME/PDF are recorded so that only a PDF created by this print is
        ' picked up.
        Dim CartellaPDF As String = IO.Path.Combine(Environment.GetEnvironmentVariable("HOME"), "PDF")
        IO.Directory.CreateDirectory(CartellaPDF)
        Dim Prima As New HashSet(Of String)(IO.Directory.GetFiles(CartellaPDF, "*.pdf"))
        Dim Modello As New DllModelli2013.clsCreaModelli
        Assert.True(Modello.IniziaStampa(IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "Modelli"), IdModello, ConnessioneVista))
        Modello.StampaDefinitivamente("")

        Dim Pdf As String = Nothing
        Dim Limite As Date = Now.AddSeconds(60)
        ' Polls every 500 ms, up to the 60-second limit, for a PDF name not seen before.
        Do While Pdf Is Nothing AndAlso Now < Limite
            Threading.Thread.Sleep(500)
            Pdf = IO.Directory.GetFiles(CartellaPDF, "*.pdf").FirstOrDefault(Function(f) Not Prima.Contains(f))
        Loop
        Assert.NotNull(Pdf)
        Dim Testo As String = ""
        ' A new file can be found before its text is complete. Extraction is retried every second,
        ' within the same limit, until the FR VAT code appears.
        Do While Now < Limite
            Threading.Thread.Sleep(1000)
            ' -layout keeps the columns aligned, which the later column checks rely on. "-" sends
            ' the text to standard output.
            Dim Lettura = Process.Start(New ProcessStartInfo("pdftotext", "-layout """ & Pdf & """ -") With {.UseShellExecute = False, .RedirectStandardOutput = True})
            Testo = Lettura.StandardOutput.ReadToEnd()
            Lettura.WaitForExit()
            If Testo.Contains("12345678901") Then Exit Do
        Loop
        Assert.Contains("123456789", Testo)
        Assert.Contains("12345678901", Testo)
        ' Amounts print with dots as thousands separators, so 1234000 appears as 1.234.000.
        Assert.Contains("1.234.000", Testo)
        ' The payment-mode columns of the QUATER row print their code letter only.
        Assert.Matches("620200\s+I\s+A\s+FR\s*$", Testo.Split(ControlChars.Lf).Single(Function(l) l.Contains("620200")))
        ' The cover's four totals (rows and amount of each section) end in the same column.
        Dim Totali = Testo.Split(ControlChars.Lf).Where(Function(l) Text.RegularExpressions.Regex.IsMatch(l, "^\s+\d+\s+[\d.]+\s*$")).ToList()
        ' Lines holding only a count and an amount are the cover totals: 2 and 1.234.567, 0 and 0,
        ' 1 and 620, 0 and 0. The first is section 1. A single distinct trimmed length means all
        ' four end in one column.
        Assert.Equal(4, Totali.Count)
        Assert.EndsWith("1.234.567", Totali(0).TrimEnd())
        Assert.Single(Totali.Select(Function(l) l.TrimEnd().Length).Distinct())
    End Sub

End Class
