' The section row dialogs (issue 7), through frmModello's own commands: a row entered, edited,
' refused; a double-clicked row cancelled; rows the checks must refuse kept in their dialog.
Public Class TestDialoghi

    ' Sets field n of the dialog (txtDaton, cmbDaton or dtpDaton) to Campi(n - 2).
    Private Shared Sub Compila(ByVal f As Form, ByVal Campi() As String)
        For n As Integer = 2 To Campi.Length + 1
            For Each c As Control In f.Controls.Find("txtDato" & n, True).Concat(f.Controls.Find("cmbDato" & n, True)).Concat(f.Controls.Find("dtpDato" & n, True))
                If TypeOf c Is DateTimePicker Then CType(c, DateTimePicker).Value = CDate(Campi(n - 2)) Else c.Text = Campi(n - 2)
            Next
        Next
    End Sub

    Private Shared Function Etichetta(ByVal M As frmModello, ByVal Nome As String) As String
        Return M.Controls.Find(Nome, True)(0).Text
    End Function

    ' Cells 1.. of the row against Dato(2)..: the values typed in the dialog (numbers as numbers,
    ' so the QUINQUIES year "09" is stored as 9).
    Private Shared Sub VerificaRiga(ByVal Griglia As Janus.Windows.GridEX.GridEX, ByVal Campi() As String)
        Assert.Equal(1, Griglia.RowCount)
        Griglia.Row = 0
        Dim r As Janus.Windows.GridEX.GridEXRow = Griglia.SelectedItems(0).GetRow
        For n As Integer = 2 To Campi.Length + 1
            If TypeOf r.Cells(n - 1).Value Is String Then Assert.Equal(Campi(n - 2), r.Cells(n - 1).Value) Else Assert.Equal(CDbl(Campi(n - 2)), CDbl(r.Cells(n - 1).Value))
        Next
    End Sub

    ' frmModello on a new database, built for the model, monthly, on the section's tab.
    Private Shared Function ApriSezione(ByVal Modello As String, ByVal Tab As Integer) As frmModello
        NuovoDatabase()
        Dim M As frmModello = Maschere.frmModello
        M.CostruisciModello(Modello)
        M.Show()
        M.optPeriodo1.Checked = True
        M.tabModello.SelectedIndex = Tab
        Return M
    End Function

    Private Shared Function Sezione(ByVal M As frmModello, ByVal Tab As Integer) As Janus.Windows.GridEX.GridEX
        Return {Nothing, M.rptcListaBis, M.rptcListaTer, M.rptcListaQuater, M.rptcListaQuinquies}(Tab)
    End Function

    <Theory>
    <InlineData("C", 1, "frmINTRA1Bis", "DE|123456789|1000|1|84713000|10|0|1000|E|3|DE|MI", 4, 1, 2, "Stato")>
    <InlineData("A", 1, "frmINTRA2Bis", "GB|123456789|1000|1200|1|84713000|10|0|1000|E|3|DE|DE|MI", 4, 1, 2, "Stato")>
    <InlineData("C", 2, "frmINTRA1Ter", "5|0|12|DE|123456789|-|1000|1|84713000|1000", 8, -1, 5, "Stato")>
    <InlineData("A", 2, "frmINTRA2Ter", "0|2|12|GB|123456789|+|1000|1200|1|84713000|1000", 8, 1, 5, "Stato")>
    <InlineData("C", 3, "frmINTRA1Quater", "DE|123456789|1000|F1|15/05/13|620100|I - Istantanea|B - Bonifico|DE", 4, 1, 2, "Stato")>
    <InlineData("A", 3, "frmINTRA2Quater", "GB|123456789|1000|1200|F1|15/05/13|620100|I - Istantanea|B - Bonifico|DE", 4, 1, 2, "Stato")>
    <InlineData("C", 4, "frmINTRA1Quinquies", "016100|09|123|2|DE|123456789|1000|F1|15/05/13|620100|I - Istantanea|B - Bonifico|DE", 8, 1, 2, "Sezione doganale")>
    <InlineData("A", 4, "frmINTRA2Quinquies", "016100|09|123|2|GB|123456789|1000|1200|F1|15/05/13|620100|I - Istantanea|B - Bonifico|DE", 8, 1, 2, "Sezione doganale")>
    Public Sub RigaInseritaModificataERifiutata(ByVal Modello As String, ByVal Tab As Integer, ByVal Dialogo As String, ByVal Valori As String, ByVal Importo As Integer, ByVal Segno As Integer, ByVal Obbligatorio As Integer, ByVal NomeCampo As String)
        Dim Campi() As String = Valori.Split("|"c)
        Dim M As frmModello = ApriSezione(Modello, Tab)
        Dim Griglia As Janus.Windows.GridEX.GridEX = Sezione(M, Tab)
        Dim Comando = Sub(Chiave As String) M.uiCommandManagerStandard.Commands(Chiave).PerformClick()

        ' The required field left empty, then a code not in its table: refused, then no row.
        Dim Errati() As String = CType(Campi.Clone(), String())
        Using a As New Automa
            a.Quando(Dialogo, Sub(f)
                                  Errati(Obbligatorio - 2) = "" : Compila(f, Errati)
                                  Automa.Premi(f, "Ok")
                              End Sub).Rispondi("OK")
            a.Quando(Dialogo, Sub(f)
                                  Errati(Obbligatorio - 2) = "XX" : Compila(f, Errati)
                                  Automa.Premi(f, "Ok")
                              End Sub).Rispondi("OK")
            ' Cancel at "Salvare prima di uscire?" goes back to the dialog; No then leaves it.
            a.Quando(Dialogo, Sub(f) Automa.Premi(f, "Annulla")).Rispondi("Cancel")
            a.Quando(Dialogo, Sub(f) Automa.Premi(f, "Annulla")).Rispondi("No")
            Comando("cmdInserisci")
            Assert.Equal({"Campo '" & NomeCampo & "' obbligatorio.", "Campo '" & NomeCampo & "' inesistente in archivio.", "Salvare prima di uscire?", "Salvare prima di uscire?"}, a.Messaggi)
        End Using
        Assert.Equal(0, Griglia.RowCount)

        ' A row through the dialog: its cells, the section's count and total, the buyer saved.
        Using a As New Automa
            a.Quando(Dialogo, Sub(f)
                                  Compila(f, Campi)
                                  f.Controls.Find("txtDenominazione", True)(0).Text = "PROVA SRL"
                                  Automa.Premi(f, "Ok")
                              End Sub)
            Comando("cmdInserisci")
            Assert.Empty(a.Messaggi)
        End Using
        VerificaRiga(Griglia, Campi)
        Assert.Equal("1", Etichetta(M, "lblRighe" & Tab))
        Assert.Equal(Segno * 1000.0, CDbl(Etichetta(M, "lblTot" & Tab)))
        Assert.Equal(1L, CLng(Valore("SELECT COUNT(*) FROM ANA_CLI_FOR WHERE DENOMINAZIONE='PROVA SRL'")))

        ' Modifica reloads the row in the dialog (the QUINQUIES year "09" among it); a new amount
        ' changes the row and the total.
        Campi(Importo - 2) = "1500"
        Using a As New Automa
            a.Quando(Dialogo, Sub(f)
                                  f.Controls.Find("txtDato" & Importo, True)(0).Text = "1500"
                                  Automa.Premi(f, "Ok")
                              End Sub)
            Comando("cmdModifica")
            Assert.Empty(a.Messaggi)
        End Using
        VerificaRiga(Griglia, Campi)
        Assert.Equal(Segno * 1500.0, CDbl(Etichetta(M, "lblTot" & Tab)))

        ' A double-clicked row whose dialog is cancelled leaves the total as it was.
        Using a As New Automa
            a.Quando(Dialogo, Sub(f) Automa.Premi(f, "Annulla")).Rispondi("No")
            M.GetType().GetMethod("rptcLista_RowDoubleClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(M, {Griglia, New Janus.Windows.GridEX.RowActionEventArgs(Griglia.SelectedItems(0).GetRow)})
        End Using
        VerificaRiga(Griglia, Campi)
        Assert.Equal(Segno * 1500.0, CDbl(Etichetta(M, "lblTot" & Tab)))

        Using a As New Automa
            a.Rispondi("No")
            M.Close()
        End Using
    End Sub

    ' The transport mode left at its default "0" for the type above 20 million (statistics only),
    ' and an empty amount confirmed from the keyboard (an error in the check): the row is refused
    ' and the dialog stays open.
    <Theory>
    <InlineData("C", 1, "frmINTRA1Bis", "|||1|84713000|10|0|1000|E|0|DE|MI", "Mensile solo dati statistici maggiore 20 milioni di euro", "OK", "Campo 'Modo Trasp.' obbligatorio.")>
    <InlineData("A", 1, "frmINTRA2Bis", "||||1|84713000|10|0|1000|E|0|DE|DE|MI", "Mensile solo dati statistici maggiore 20 milioni di euro", "OK", "Campo 'Modo Trasp.' obbligatorio.")>
    <InlineData("A", 4, "frmINTRA2Quinquies", "016100|09|123|2|GB|123456789||1200|F1|15/05/13|620100|I - Istantanea|B - Bonifico|DE", "", "Yes", "Errore N.13")>
    Public Sub RigaNonValidaRestaNelDialogo(ByVal Modello As String, ByVal Tab As Integer, ByVal Dialogo As String, ByVal Valori As String, ByVal Tipo As String, ByVal Risposta As String, ByVal Messaggio As String)
        Dim M As frmModello = ApriSezione(Modello, Tab)
        If Tipo <> "" Then M.cmbTipoCompilazione.Text = Tipo
        Using a As New Automa
            a.Quando(Dialogo, Sub(f)
                                  Compila(f, Valori.Split("|"c))
                                  Automa.Premi(f, "Ok")
                              End Sub).Rispondi(Risposta)
            a.Quando(Dialogo, Sub(f) Automa.Premi(f, "Annulla")).Rispondi("No")
            M.uiCommandManagerStandard.Commands("cmdInserisci").PerformClick()
            Assert.StartsWith(Messaggio, a.Messaggi(0))
        End Using
        Assert.Equal(0, Sezione(M, Tab).RowCount)
        ChiudiModello(M)
    End Sub

End Class
