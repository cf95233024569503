' Imports (issue 10: CSV lists through frmImportaCSV, telematic files through frmImportaFile) and
' the telematic file written by frmInvioTelematico and read back (issue 11).
Public Class TestImportazioni

    Public Sub New()
        NuovoDatabase()
        ' Each test starts with a new database holding one company, ROSSI SRL, VAT 01234567890.
        ' The telematic-file tests replace it with an empty one.
        SalvaAnagrafica("ROSSI SRL", "", "IT", "01234567890", False, "", "", "", "UA01", "016100", "001")
    End Sub

    ' Fills Mono's file dialog (a DialogForm) with the path and presses its Open button.
    Private Shared Sub ScegliFile(ByVal f As Control, ByVal Percorso As String)
        For Each c As Control In f.Controls
            ' At any depth, every editable combo of exactly type ComboBox gets the path. Derived
            ' combo types fail the exact type test and are left alone.
            If c.GetType() Is GetType(ComboBox) AndAlso CType(c, ComboBox).DropDownStyle = ComboBoxStyle.DropDown Then c.Text = Percorso
            If c.HasChildren Then ScegliFile(c, Percorso)
        Next
        ' Open is pressed only at the top call, on the dialog form itself, not at each nested
        ' control.
        If TypeOf f Is Form Then Automa.Premi(f, "Open")
    End Sub

    ' Imports the CSV file of these lines into the list on tab Scheda of an INTRA-1 model, through
    ' the model's command and frmImportaCSV's button; returns the messages shown.
    Private Shared Function ImportaCSV(ByVal M As frmModello, ByVal Scheda As Integer, ByVal ParamArray Righe() As String) As List(Of String)
        ' The CSV file is written next to the database. Backslashes in CartellaDtb become slashes
        ' so that GetDirectoryName can split the path on Mono, where '/' is the separator.
        Dim Csv As String = IO.Path.Combine(IO.Path.GetDirectoryName(CartellaDtb.Replace("\", "/")), "elenco.csv")
        IO.File.WriteAllLines(Csv, Righe)
        IO.Directory.CreateDirectory(Environment.GetFolderPath(Environment.SpecialFolder.Templates))
        ' A second call on the same instance rebuilds the model before the next list is imported.
        M.CostruisciModello("C")
        M.Show()
        M.tabModello.SelectedIndex = Scheda
        Using a As New Automa
            ' Steps in order: press Importa, fill and confirm the file dialog, press OK on the
            ' final message, then close frmImportaCSV so the command can return.
            a.Quando("frmImportaCSV", Sub(f) CType(f, frmImportaCSV).cmdImporta.PerformClick()) _
             .Quando("DialogForm", Sub(f) ScegliFile(f, Csv)).Rispondi("OK") _
             .Quando("frmImportaCSV", Sub(f) f.Close())
            M.uiCommandManagerStandard.Commands("Importa Elenchi da File CSV").PerformClick()
            ' The list is returned from inside Using. Dispose still runs, and fails the test if
            ' any queued step never happened.
            Return a.Messaggi
        End Using
    End Function

    ' Reads the telematic file through frmInputAzienda's import button and frmImportaFile.
    Private Shared Function ImportaFile(ByVal Percorso As String) As List(Of String)
        Dim A As frmInputAzienda = Maschere.frmInputAzienda
        A.Show()
        Using Risposte As New Automa
            ' Same order as the CSV import: the import button, the file dialog, OK on the final
            ' message, then close frmImportaFile.
            Risposte.Quando("frmImportaFile", Sub(f) CType(f, frmImportaFile).cmdImportaCEE.PerformClick()) _
                    .Quando("DialogForm", Sub(f) ScegliFile(f, Percorso)).Rispondi("OK") _
                    .Quando("frmImportaFile", Sub(f) f.Close())
            A.cmdImporta.PerformClick()
            ' Disposing the default frmInputAzienda lets the next use of Maschere get a new
            ' instance.
            A.Dispose()
            Return Risposte.Messaggi
        End Using
    End Function

    <Fact>
    Public Sub ImportaUnElencoBisDaCSVNellaGriglia()
        Dim M As frmModello = Maschere.frmModello
        ' Row 2 shows the clean-up: "F R" becomes "FR", "1.200,6" becomes 1201, and "6109.10.00"
        ' becomes "61091000". In row 3 the empty amount and "xx" become 0, and the empty last
        ' field stays "".
        Dim Messaggi As List(Of String) = ImportaCSV(M, 1, "C01;C02;C03;C04;C05;C06;C07;C08;C09;C10;C11;C12;C13",
            "1;DE;123456789;1000;1;84713000;10;0;1000;E;3;DE;MI",
            "2;F R;12345678901;1.200,6;1;6109.10.00;5;0;250;F;3;FR;TO",
            "3;AT;U12345678;;2;xx;7;0;80;E;1;AT;")
        Assert.Equal({"Importazione terminata."}, Messaggi)
        Assert.Equal(3, M.rptcListaBis.RowCount)
        M.rptcListaBis.Row = 1
        Dim Celle As Janus.Windows.GridEX.GridEXCellCollection = M.rptcListaBis.SelectedItems(0).GetRow.Cells
        Assert.Equal({"FR", "12345678901", "1201", "1", "61091000", "5", "250", "F", "3", "FR", "TO"},
                     {1, 2, 3, 4, 5, 6, 8, 9, 10, 11, 12}.Select(Function(i) CStr(Celle(i).Value)).ToArray())
        M.rptcListaBis.Row = 2
        Assert.Equal({"AT", "0", "0", ""}, {1, 3, 5, 12}.Select(Function(i) CStr(M.rptcListaBis.SelectedItems(0).GetRow.Cells(i).Value)).ToArray())
        Assert.Equal("3", M.lblBisNR.Text)
        ' The section total is 1000 + 1201 + 0 = 2201, shown with a thousands dot.
        Assert.Equal("2.201", M.lblBisAmmontare.Text)

        ' A TER list: a "-" row counts negatively in the section total.
        Messaggi = ImportaCSV(M, 2, "C01;C02;C03;C04;C05;C06;C07;C08;C09;C10;C11",
            "1;3;0;13;DE;123456789;-;300;1;84713000;300",
            "2;3;0;13;FR;12345678901;+;120;1;61091000;120")
        Assert.Equal({"Importazione terminata."}, Messaggi)
        ' Worked: -300 + 120 = -180 for the TER section.
        Assert.Equal("-180", M.lblTerAmmontare.Text)
        ChiudiModello(M)
    End Sub

    <Fact>
    Public Sub UnCSVConColonneSbagliateVieneRifiutato()
        Dim M As frmModello = Maschere.frmModello
        ' A single line of 12 fields, with no header, is refused on its column count, and nothing
        ' reaches the grid.
        Dim Messaggi As List(Of String) = ImportaCSV(M, 1, "1;DE;123456789;1000;1;84713000;10;0;1000;E;3;DE")
        Assert.Equal({"Nel file sono presenti 12 colonne invece che le 13 richieste. File non conforme."}, Messaggi)
        Assert.Equal(0, M.rptcListaBis.RowCount)
        ChiudiModello(M)
    End Sub

    <Fact>
    Public Sub UnFileTelematicoCreaModelloAziendaERighi()
        NuovoDatabase()
        ' Every record after the header line starts with this prefix. The assertions below show
        ' what the import must take from these fixed-width lines.
        Dim Testa As String = "EURO 01234567890000007"
        Dim File As String = IO.Path.Combine(IO.Path.GetDirectoryName(CartellaDtb.Replace("\", "/")), "UA010315.I02")
        IO.File.WriteAllLines(File, {
            "UA01" & Space(12) & "UA010315.I02" & Space(12) & "016100" & Space(4) & "01234567890     001" & Space(6),
            Testa & "000000C13M0301234567890  00000000000000020000000001300000000000000000000000010000000000700000000000000000000",
            Testa & "100001DE123456789   0000000001000184713000000000001000000000000000000000010E3DEMI",
            Testa & "100002FR12345678901 0000000000300161091000000000000500000000000000000000250F3FRTO",
            Testa & "300001AT U12345678  0000000000700FT12           150313620100IBAT"})
        ' Only the first line of the final message is compared; the text after the line break is
        ' not checked.
        Assert.Equal("Importazione file terminata.", ImportaFile(File)(0).Split(Chr(13), Chr(10))(0))
        Dim Id As Object = Valore("SELECT ID FROM M_INTRA_FRONTESPIZIO WHERE PartitaIVA='01234567890' AND TIPO='C' AND PERIODO='03'")
        Assert.NotNull(Id)
        ' The import also creates the company: CodiceUA is stored on it, and the cover is linked
        ' to that company's CodiceAna.
        Assert.Equal("UA01", Valore("SELECT CodiceUA FROM Anagrafiche WHERE PartitaIVA='01234567890'"))
        Assert.Equal(Valore("SELECT CodiceAna FROM Anagrafiche"), Valore("SELECT CodiceAna FROM M_INTRA_FRONTESPIZIO"))
        Assert.Equal(1300.0, CDbl(Valore("SELECT AMMONTARERIGHE1 FROM M_INTRA_FRONTESPIZIO WHERE ID=" & Id)))
        Assert.Equal(7L, CLng(Valore("SELECT NRIFERIMENTO FROM M_INTRA_FRONTESPIZIO WHERE ID=" & Id)))
        Assert.Equal(2L, CLng(Valore("SELECT NFile FROM M_INTRA_FRONTESPIZIO WHERE ID=" & Id)))
        Assert.Equal(#3/15/2013#, CDate(Valore("SELECT DataFile FROM M_INTRA_FRONTESPIZIO WHERE ID=" & Id)))
        ' Leggi joins the fields with "|". The second Bis row keeps state FR, amount 300 and
        ' nomenclature 61091000.
        Assert.Equal("FR|12345678901|300|61091000|250|F", Leggi("SELECT C02STATO, C03CODICEIVA, C04AMMONTAREEURO, C06NOMENCLATURA, C09VALSTATEURO, C10CONCONS FROM M_INTRA_1_BIS WHERE C01PROGRESSIVO=2 AND ID=" & Id))
        Assert.Equal(2L, CLng(Valore("SELECT COUNT(*) FROM M_INTRA_1_BIS WHERE ID=" & Id)))
        ' The single Quater row comes back with its date as 15/03/13 and its payment mode as the
        ' full description.
        Assert.Equal("U12345678|700|FT12|15/03/13|620100|B - Bonifico", Leggi("SELECT C03CODICEIVA, C04AMMONTAREEURO, C05NUMEROFT, C06DATAFT, C07CODICESERVIZIO, C09MODINCASSO FROM M_INTRA_1_QUATER WHERE ID=" & Id))

        ' The company name entered in frmInputAzienda goes onto the imported models (issue 8).
        Dim A As frmInputAzienda = Maschere.frmInputAzienda
        A.Show()
        ' Index 0 is the company the import just created, the only one in this database.
        A.cmbAzienda.SelectedIndex = 0
        A.txtRagioneSociale.Text = "VERDI SPA"
        Using Risposte As New Automa
            Risposte.Rispondi("OK")
            ' cmdAggiornaModelli copies the typed name onto the company's stored models; the
            ' message counts the one imported model.
            A.cmdAggiornaModelli.PerformClick()
            Assert.Equal({"Dati anagrafici aggiornati su 1 modelli."}, Risposte.Messaggi)
        End Using
        A.Dispose()
        Assert.Equal("VERDI SPA", Valore("SELECT RagioneSociale FROM M_INTRA_FRONTESPIZIO WHERE ID=" & Id))
    End Sub

    ' The values of a query, fields joined by "|" and rows by new lines, leaving out the fields named.
    Private Shared Function Leggi(ByVal Sql As String, ByVal ParamArray Esclusi() As String) As String
        Dim Rs As New ADODB.Recordset
        Dim Righe As New List(Of String)
        Rs.Open(Sql, Base, ADODB.CursorTypeEnum.adOpenForwardOnly, ADODB.LockTypeEnum.adLockReadOnly)
        Do While Not Rs.EOF
            ' Excluded fields are matched by exact name. Null values turn into empty text through
            ' Convert.ToString, and a query with no rows gives an empty string.
            Righe.Add(String.Join("|", Enumerable.Range(0, Rs.Fields.Count).Where(Function(i) Not Esclusi.Contains(Rs.Fields(i).Name)).Select(Function(i) Convert.ToString(Rs.Fields(i).Value))))
            Rs.MoveNext()
        Loop
        Rs.Close()
        Return String.Join(vbLf, Righe)
    End Function

    ' Both covers and the rows of every section, without the fields the file does not carry back.
    Private Shared Function Modelli() As String
        ' ORDER BY TIPO puts the two covers in the same order in both databases, so their texts
        ' can be compared.
        Dim Testo As String = Leggi("SELECT * FROM M_INTRA_FRONTESPIZIO ORDER BY TIPO", "ID", "CodiceAna", "RagioneSociale", "CodiceUA", "SezioneDoganale", "ProgressivoSede", "DelegatoPartitaIVASigla", "DataFile", "TipoCompilazione", "Persona")
        For Each Tabella As String In {"1_BIS", "1_TER", "1_QUATER", "1_QUINQUIES", "2_BIS", "2_TER", "2_QUATER", "2_QUINQUIES"}
            ' Every section table is listed, even when empty, so a row landing in the wrong
            ' section changes the text.
            Testo &= vbLf & Tabella & vbLf & Leggi("SELECT * FROM M_INTRA_" & Tabella & " ORDER BY C01PROGRESSIVO", "ID", "CodiceAna", "PERIODICITA", "C02SEZDOGANALE", "TipoCompilazione")
        Next
        Return Testo
    End Function

    <Fact>
    Public Sub IlFileTelematicoScrittoSiRileggeUgualeInUnDatabaseVuoto()
        Dim M As frmModello = Maschere.frmModello
        M.CostruisciModello("C")
        M.Show()
        M.optPeriodo1.Checked = True
        M.udMese.Text = "05"
        NuovaRiga(M, M.rptcListaBis, 1000, "DE", "123456789", "1000", "1", "84713000", "10", "0", "1000", "E", "3", "DE", "MI", "Mensile minore 20 milioni di euro")
        NuovaRiga(M, M.rptcListaBis, 250, "FR", "12345678901", "250", "1", "61091000", "5", "2", "250", "F", "3", "FR", "TO", "Mensile minore 20 milioni di euro")
        NuovaRiga(M, M.rptcListaQuater, 700, "AT", "U12345678", "700", "12", "15/05/13", "620100", "I - Istantanea", "B - Bonifico", "AT")
        ' The INTRA-1 model is stored before closing, so that it is in the database when the file
        ' is written from the INTRA-2 model.
        M.uiCommandManagerStandard.Commands("cmdSalva").PerformClick()
        ChiudiModello(M)

        ' The INTRA-2 model goes to the file through its "Invia file" command.
        Dim A As frmModello = Maschere.frmModello
        A.CostruisciModello("A")
        A.Show()
        A.optPeriodo1.Checked = True
        A.udMese.Text = "05"
        ' A TER row with sign "-" and amount 300; the cover total checked below is -300.
        NuovaRiga(A, A.rptcListaTer, -300, "04", "0", "13", "DE", "123456789", "-", "300", "0", "1", "84713000", "300")
        Dim Cartella As String = IO.Path.GetDirectoryName(CartellaDtb.Replace("\", "/"))
        Dim Percorso As String = ""
        Using Risposte As New Automa
            ' Queued in order: Yes to the first question, then the folder and Crea in
            ' frmInvioTelematico, then OK on the message that names the file.
            Risposte.Rispondi("Yes").Quando("frmInvioTelematico", Sub(f)
                                                                     Dim I As frmInvioTelematico = CType(f, frmInvioTelematico)
                                                                     I.txtCartella.Text = Cartella
                                                                     I.cmdCrea.PerformClick()
                                                                 End Sub).Rispondi("OK")
            A.uiCommandManagerStandard.Commands("cmdInviaFile").PerformClick()
            ' The command can return before both messages are recorded. The loop pumps messages
            ' until the second one, which carries the file path, has been seen.
            Do While Risposte.Messaggi.Count < 2 : Application.DoEvents() : Loop
            Percorso = Risposte.Messaggi(1).Replace("File telematico creato: ", "")
        End Using
        ' frmInvioTelematico is still open after Crea and is closed here.
        Maschere.frmInvioTelematico.Close()
        Assert.Equal(-300.0, CDbl(Valore("SELECT AMMONTARERIGHE2 FROM M_INTRA_FRONTESPIZIO WHERE TIPO='A'")))
        ' Both covers, INTRA-1 and INTRA-2, now carry a file date and file number 1.
        Assert.Equal(2L, CLng(Valore("SELECT COUNT(*) FROM M_INTRA_FRONTESPIZIO WHERE DataFile IS NOT NULL AND NFile=1")))
        Dim Scritti As String = Modelli()

        ' Read back into a new empty database, the file must rebuild the same covers and rows,
        ' compared as text.
        NuovoDatabase()
        ImportaFile(Percorso)
        ' Any field the file loses or changes makes the two texts differ.
        Assert.Equal(Scritti, Modelli())
    End Sub

End Class
