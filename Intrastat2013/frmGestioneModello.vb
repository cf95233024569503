''' <summary>
''' Modelli dell'azienda corrente (CodAnaAzienda): apre un modello INTRA-1 ("C") o INTRA-2 ("A")
''' scelto in frmRicerca "Modelli", oppure ne inizia uno nuovo (Inserisci Nuovo), in frmModello.
''' frmModello, chiudendosi, mostra di nuovo questa finestra.
''' </summary>
Public Class frmGestioneModello

    Private Sub frmGestioneModello_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        On Error GoTo L0

        Dim cmd As New ADODB.Command
        Dim Rs As ADODB.Recordset

        lblRagioneSociale.Text = ""
        lblPartitaIVA.Text = ""

        cmd.ActiveConnection = Base
        cmd.CommandText = "SELECT RagioneSociale, Nome, PartitaIVASigla, PartitaIVA FROM Anagrafiche WHERE CodiceAna = ?"
        cmd.Parameters.Append(cmd.CreateParameter("CodiceAna", ADODB.DataTypeEnum.adVarWChar, ADODB.ParameterDirectionEnum.adParamInput, 255, CodAnaAzienda))
        Rs = cmd.Execute()
        If Not Rs.EOF Then
            If Not IsDBNull(Rs.Fields("RagioneSociale").Value) Then lblRagioneSociale.Text = Rs.Fields("RagioneSociale").Value
            If Not IsDBNull(Rs.Fields("Nome").Value) Then lblRagioneSociale.Text = Trim(lblRagioneSociale.Text & " " & Rs.Fields("Nome").Value)
            lblPartitaIVA.Text = "Partita IVA: "
            If Not IsDBNull(Rs.Fields("PartitaIVASigla").Value) Then lblPartitaIVA.Text = lblPartitaIVA.Text & Rs.Fields("PartitaIVASigla").Value
            If Not IsDBNull(Rs.Fields("PartitaIVA").Value) Then lblPartitaIVA.Text = lblPartitaIVA.Text & Rs.Fields("PartitaIVA").Value
        End If
        Rs.Close()

        Exit Sub
L0:     GestioneERRORE(Me.Text)
    End Sub

    Private Sub cmdIntra1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdIntra1.Click
        ApriModello("C")
    End Sub

    Private Sub cmdIntra2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdIntra2.Click
        ApriModello("A")
    End Sub

    ''' <summary>
    ''' Elenca i modelli del tipo dato per l'azienda. Una riga scelta apre quel modello (lblID =
    ''' ID del frontespizio); Inserisci Nuovo apre un modello nuovo (lblID vuoto); Annulla non
    ''' apre nulla.
    ''' </summary>
    Private Sub ApriModello(ByVal Tipo As String)
        frmRicerca.CostruisciRicerca("Modelli", Tipo)
        frmRicerca.ShowDialog()

        If InserisciNuovo = True Then
            ModelloNuovo = True
            frmModello.CostruisciModello(Tipo)
            frmModello.lblID.Text = ""
        ElseIf RisultatoRicerca <> "" Then
            ModelloNuovo = False
            frmModello.CostruisciModello(Tipo)
            frmModello.lblID.Text = RisultatoRicerca
        Else
            Exit Sub
        End If

        frmModello.Show()
        Me.Hide()
    End Sub

    Private Sub cmdCambiaAzienda_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCambiaAzienda.Click
        Me.Close()
    End Sub

    Private Sub frmGestioneModello_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        ' Chiudere questa finestra riporta alla scelta dell'azienda; alla chiusura del programma
        ' (Application.Exit da frmInputAzienda) non si riapre nulla.
        If e.CloseReason = CloseReason.UserClosing Then frmInputAzienda.Show()
    End Sub

End Class
