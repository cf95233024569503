''' <summary>
''' Scelta dell'azienda su cui lavorare: un'azienda già presente in Anagrafiche oppure una nuova.
''' I dati inseriti si salvano con SalvaAnagrafica, che imposta CodAnaAzienda; Avanti apre
''' frmGestioneModello. È la finestra principale dopo frmStart: chiuderla termina il programma.
''' </summary>
Public Class frmInputAzienda

    ''' <summary>
    ''' True mentre la lista delle aziende viene riempita o posizionata da codice, così il cambio
    ''' di selezione non ricarica i campi.
    ''' </summary>
    Dim CaricamentoLista As Boolean = False

    Private Sub frmInputAzienda_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        CaricaAziende()
        ' Un'azienda già scelta in questa sessione viene riproposta; altrimenti si parte da una
        ' scheda vuota per una nuova azienda.
        If CodAnaAzienda <> "" Then
            SelezionaAzienda(CodAnaAzienda)
            CaricaAzienda(CodAnaAzienda)
        Else
            SvuotaCampi()
        End If
    End Sub

    Private Sub frmInputAzienda_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        'CHIUSURA DEL PROGRAMMA
        Application.Exit()
    End Sub

#Region "Lista aziende"

    ''' <summary>
    ''' Riempie cmbAzienda con le aziende di Anagrafiche: il valore è CodiceAna, il testo la
    ''' ragione sociale, il nome e la partita IVA.
    ''' </summary>
    Private Sub CaricaAziende()
        On Error GoTo L0

        Dim Rs As New ADODB.Recordset
        Dim dtAziende As New DataTable("Anagrafiche")
        Dim Descrizione As String

        dtAziende.Columns.Add("CodiceAna", GetType(String))
        dtAziende.Columns.Add("Descrizione", GetType(String))

        Rs.Open("SELECT CodiceAna, RagioneSociale, Nome, PartitaIVASigla, PartitaIVA FROM Anagrafiche ORDER BY RagioneSociale, Nome, PartitaIVA", Base, ADODB.CursorTypeEnum.adOpenForwardOnly, ADODB.LockTypeEnum.adLockReadOnly)
        Do While Not Rs.EOF
            ' Le aziende create dall'importazione non hanno ragione sociale: la partita IVA le
            ' distingue comunque.
            Descrizione = Trim(TestoCampo(Rs.Fields("RagioneSociale").Value) & " " & TestoCampo(Rs.Fields("Nome").Value))
            Descrizione = Descrizione & " - " & TestoCampo(Rs.Fields("PartitaIVASigla").Value) & TestoCampo(Rs.Fields("PartitaIVA").Value)
            dtAziende.Rows.Add(TestoCampo(Rs.Fields("CodiceAna").Value), Descrizione)
            Rs.MoveNext()
        Loop
        Rs.Close()

        CaricamentoLista = True
        cmbAzienda.DisplayMember = "Descrizione"
        cmbAzienda.ValueMember = "CodiceAna"
        cmbAzienda.DataSource = dtAziende
        cmbAzienda.SelectedIndex = -1
        CaricamentoLista = False

        Exit Sub
L0:     CaricamentoLista = False
        GestioneERRORE(Me.Text)
    End Sub

    ''' <summary>
    ''' Posiziona cmbAzienda sull'azienda del codice dato, senza ricaricare i campi.
    ''' </summary>
    Private Sub SelezionaAzienda(ByVal Codice As String)
        CaricamentoLista = True
        cmbAzienda.SelectedValue = Codice
        CaricamentoLista = False
    End Sub

    Private Sub cmbAzienda_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbAzienda.SelectedIndexChanged
        If CaricamentoLista Then Exit Sub
        If cmbAzienda.SelectedIndex < 0 Then Exit Sub
        CaricaAzienda(CStr(cmbAzienda.SelectedValue))
    End Sub

#End Region

#Region "Dati azienda"

    ''' <summary>
    ''' Legge da Anagrafiche l'azienda del codice dato, ne riempie i campi e la rende l'azienda
    ''' corrente (CodAnaAzienda).
    ''' </summary>
    Private Sub CaricaAzienda(ByVal Codice As String)
        On Error GoTo L0

        Dim cmd As New ADODB.Command
        Dim Rs As ADODB.Recordset

        cmd.ActiveConnection = Base
        cmd.CommandText = "SELECT * FROM Anagrafiche WHERE CodiceAna = ?"
        cmd.Parameters.Append(cmd.CreateParameter("CodiceAna", ADODB.DataTypeEnum.adVarWChar, ADODB.ParameterDirectionEnum.adParamInput, 255, Codice))
        Rs = cmd.Execute()
        If Not Rs.EOF Then
            CodAnaAzienda = Codice
            txtRagioneSociale.Text = TestoCampo(Rs.Fields("RagioneSociale").Value)
            txtNome.Text = TestoCampo(Rs.Fields("Nome").Value)
            If IsDBNull(Rs.Fields("Persona").Value) Then
                chkPersona.Checked = False
            Else
                chkPersona.Checked = CBool(Rs.Fields("Persona").Value)
            End If
            txtPartitaIVASigla.Text = TestoCampo(Rs.Fields("PartitaIVASigla").Value)
            txtPartitaIVA.Text = TestoCampo(Rs.Fields("PartitaIVA").Value)
            txtDelegatoRagioneSociale.Text = TestoCampo(Rs.Fields("DelegatoRagioneSociale").Value)
            txtDelegatoPartitaIVASigla.Text = TestoCampo(Rs.Fields("DelegatoPartitaIVASigla").Value)
            txtDelegatoPartitaIVA.Text = TestoCampo(Rs.Fields("DelegatoPartitaIVA").Value)
            txtCodiceUA.Text = TestoCampo(Rs.Fields("CodiceUA").Value)
            txtSezioneDoganale.Text = TestoCampo(Rs.Fields("SezioneDoganale").Value)
            txtProgressivoSede.Text = TestoCampo(Rs.Fields("ProgressivoSede").Value)
        End If
        Rs.Close()

        Exit Sub
L0:     GestioneERRORE(Me.Text)
    End Sub

    ''' <summary>
    ''' Scheda vuota per una nuova azienda: CodAnaAzienda vuoto fa sì che SalvaAnagrafica crei un
    ''' nuovo codice.
    ''' </summary>
    Private Sub SvuotaCampi()
        CodAnaAzienda = ""
        CaricamentoLista = True
        cmbAzienda.SelectedIndex = -1
        CaricamentoLista = False

        txtRagioneSociale.Text = ""
        txtNome.Text = ""
        chkPersona.Checked = False
        txtPartitaIVASigla.Text = "IT"
        txtPartitaIVA.Text = ""
        txtDelegatoRagioneSociale.Text = ""
        txtDelegatoPartitaIVASigla.Text = "IT"
        txtDelegatoPartitaIVA.Text = ""
        txtCodiceUA.Text = ""
        txtSezioneDoganale.Text = ""
        txtProgressivoSede.Text = ""
    End Sub

    ''' <summary>
    ''' Salva i dati dei campi con SalvaAnagrafica (nuova azienda se CodAnaAzienda è vuoto) e
    ''' aggiorna la lista. Restituisce False se manca la partita IVA.
    ''' </summary>
    Private Function SalvaAzienda() As Boolean
        If Trim(txtPartitaIVA.Text) = "" Then
            MsgBox("Inserire la partita IVA dell'azienda.", MsgBoxStyle.Exclamation, Me.Text)
            txtPartitaIVA.Focus()
            Return False
        End If

        SalvaAnagrafica(Trim(txtRagioneSociale.Text), Trim(txtNome.Text), Trim(txtPartitaIVASigla.Text), Trim(txtPartitaIVA.Text), chkPersona.Checked, _
                         Trim(txtDelegatoRagioneSociale.Text), Trim(txtDelegatoPartitaIVASigla.Text), Trim(txtDelegatoPartitaIVA.Text), _
                         Trim(txtCodiceUA.Text), Trim(txtSezioneDoganale.Text), Trim(txtProgressivoSede.Text))

        ' SalvaAnagrafica ha assegnato CodAnaAzienda a una nuova azienda: la lista la mostra.
        CaricaAziende()
        SelezionaAzienda(CodAnaAzienda)
        Return True
    End Function

    Private Sub cmdNuovaAzienda_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdNuovaAzienda.Click
        SvuotaCampi()
        txtRagioneSociale.Focus()
    End Sub

    Private Sub cmdSalva_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSalva.Click
        SalvaAzienda()
    End Sub

    Private Sub cmdAvanti_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAvanti.Click
        If SalvaAzienda() Then
            frmGestioneModello.Show()
            Me.Hide()
        End If
    End Sub

    Private Sub cmdEsci_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdEsci.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Ricerca del delegato tra quelli già usati in Anagrafiche. frmRicerca restituisce solo la
    ''' partita IVA (RisultatoRicerca): denominazione e sigla si rileggono da Anagrafiche.
    ''' </summary>
    Private Sub cmdCercaDelegato_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCercaDelegato.Click
        On Error GoTo L0

        frmRicerca.CostruisciRicerca("Delegato")
        frmRicerca.ShowDialog()

        If RisultatoRicerca <> "" Then
            txtDelegatoPartitaIVA.Text = RisultatoRicerca

            Dim cmd As New ADODB.Command
            Dim Rs As ADODB.Recordset
            cmd.ActiveConnection = Base
            cmd.CommandText = "SELECT DelegatoRagioneSociale, DelegatoPartitaIVASigla FROM Anagrafiche WHERE DelegatoPartitaIVA = ?"
            cmd.Parameters.Append(cmd.CreateParameter("DelegatoPartitaIVA", ADODB.DataTypeEnum.adVarWChar, ADODB.ParameterDirectionEnum.adParamInput, 255, RisultatoRicerca))
            Rs = cmd.Execute()
            If Not Rs.EOF Then
                txtDelegatoRagioneSociale.Text = TestoCampo(Rs.Fields("DelegatoRagioneSociale").Value)
                If TestoCampo(Rs.Fields("DelegatoPartitaIVASigla").Value) <> "" Then txtDelegatoPartitaIVASigla.Text = Rs.Fields("DelegatoPartitaIVASigla").Value
            End If
            Rs.Close()
        End If

        Exit Sub
L0:     GestioneERRORE(Me.Text)
    End Sub

#End Region

#Region "Importazione"

    Private Sub cmdImporta_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdImporta.Click
        Dim Codice As String = CodAnaAzienda
        ' frmImportaFile si distrugge alla chiusura, quindi se ne crea una nuova ogni volta.
        Dim fImporta As New frmImportaFile
        fImporta.ShowDialog(Me)

        ' L'importazione usa CodAnaAzienda per le aziende che crea: si torna all'azienda scelta
        ' qui e si ricarica la lista, che ora contiene anche le aziende importate.
        CodAnaAzienda = Codice
        CaricaAziende()
        If Codice <> "" Then SelezionaAzienda(Codice)
    End Sub

    ''' <summary>
    ''' Salva l'azienda e scrive i suoi dati anagrafici sui frontespizi dei modelli già presenti
    ''' per CodAnaAzienda (i file importati non contengono la ragione sociale).
    ''' </summary>
    Private Sub cmdAggiornaModelli_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAggiornaModelli.Click
        On Error GoTo L0

        Dim cmd As New ADODB.Command
        Dim Rs As New ADODB.Recordset
        Dim NModelli As Integer = 0

        If CodAnaAzienda = "" Then
            MsgBox("Scegliere l'azienda di cui aggiornare i modelli.", MsgBoxStyle.Exclamation, Me.Text)
            Exit Sub
        End If
        If Not SalvaAzienda() Then Exit Sub

        cmd.ActiveConnection = Base
        cmd.CommandText = "SELECT * FROM M_INTRA_FRONTESPIZIO WHERE CodiceAna = ?"
        cmd.Parameters.Append(cmd.CreateParameter("CodiceAna", ADODB.DataTypeEnum.adVarWChar, ADODB.ParameterDirectionEnum.adParamInput, 255, CodAnaAzienda))
        Rs.Open(cmd, , ADODB.CursorTypeEnum.adOpenKeyset, ADODB.LockTypeEnum.adLockOptimistic)
        Do While Not Rs.EOF
            Rs.Fields("RagioneSociale").Value = Trim(txtRagioneSociale.Text)
            Rs.Fields("Nome").Value = Trim(txtNome.Text)
            Rs.Fields("PartitaIVASigla").Value = Trim(txtPartitaIVASigla.Text)
            Rs.Fields("PartitaIVA").Value = Trim(txtPartitaIVA.Text)
            Rs.Fields("Persona").Value = chkPersona.Checked
            Rs.Fields("DelegatoRagioneSociale").Value = Trim(txtDelegatoRagioneSociale.Text)
            Rs.Fields("DelegatoPartitaIVASigla").Value = Trim(txtDelegatoPartitaIVASigla.Text)
            Rs.Fields("DelegatoPartitaIVA").Value = Trim(txtDelegatoPartitaIVA.Text)
            Rs.Fields("CodiceUA").Value = Trim(txtCodiceUA.Text)
            Rs.Fields("SezioneDoganale").Value = Trim(txtSezioneDoganale.Text)
            Rs.Fields("ProgressivoSede").Value = Trim(txtProgressivoSede.Text)
            Rs.Update()
            NModelli = NModelli + 1
            Rs.MoveNext()
        Loop
        Rs.Close()

        MsgBox("Dati anagrafici aggiornati su " & NModelli & " modelli.", MsgBoxStyle.Information, Me.Text)

        Exit Sub
L0:     GestioneERRORE(Me.Text)
    End Sub

#End Region

    Private Function TestoCampo(ByVal Valore As Object) As String
        If IsDBNull(Valore) Then Return ""
        Return CStr(Valore)
    End Function

End Class
