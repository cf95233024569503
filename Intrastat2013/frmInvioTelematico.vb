Imports System.IO

''' <summary>
''' Form that writes the telematic file (flusso intestato Intrastat) with the chosen models of the
''' current company, in the fixed-width layout that frmImportaFile reads back, and marks each
''' model written as sent (DataFile, NFile).
''' </summary>
Public Class frmInvioTelematico

    Private Sub frmInvioTelematico_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The proposed folder is the desktop, as for the import; where it does not exist the
        ' personal folder is proposed.
        Dim Cartella As String = System.Environment.GetFolderPath(System.Environment.SpecialFolder.Desktop)
        If Cartella = "" OrElse Not Directory.Exists(Cartella) Then
            Cartella = System.Environment.GetFolderPath(System.Environment.SpecialFolder.Personal)
        End If
        txtCartella.Text = Cartella

        CaricaModelli()
    End Sub

    '*********************************************************
    'Elenco dei modelli dell'azienda corrente
    '*********************************************************
    Private Sub CaricaModelli()
        ' Models not yet sent start checked; those already sent are shown in grey with the date
        ' and number of their file, and start unchecked.
        Dim Rs As ADODB.Recordset
        Dim cmd As New ADODB.Command
        Dim Riga As ListViewItem

        lvModelli.Items.Clear()

        cmd.ActiveConnection = Base
        cmd.CommandText = "SELECT ID, TIPO, ANNO, PERIODICITA, PERIODO, NRIFERIMENTO, DataFile, NFile FROM M_INTRA_FRONTESPIZIO WHERE CodiceAna = ? ORDER BY ANNO, PERIODO, TIPO, ID"
        cmd.Parameters.Append(cmd.CreateParameter("CodiceAna", ADODB.DataTypeEnum.adVarWChar, ADODB.ParameterDirectionEnum.adParamInput, 255, CodAnaAzienda))
        Rs = cmd.Execute()

        Do While Not Rs.EOF
            If Testo(Rs.Fields("TIPO").Value) = "C" Then
                Riga = New ListViewItem("INTRA-1 Cessioni")
            Else
                Riga = New ListViewItem("INTRA-2 Acquisti")
            End If
            Riga.Tag = CInt(Rs.Fields("ID").Value)
            Riga.SubItems.Add(Testo(Rs.Fields("ANNO").Value))
            Riga.SubItems.Add(Testo(Rs.Fields("PERIODICITA").Value))
            Riga.SubItems.Add(Testo(Rs.Fields("PERIODO").Value))
            Riga.SubItems.Add(Testo(Rs.Fields("NRIFERIMENTO").Value))
            If IsDBNull(Rs.Fields("DataFile").Value) Then
                Riga.SubItems.Add("")
                Riga.SubItems.Add("")
                Riga.Checked = True
            Else
                Riga.SubItems.Add(Format(CDate(Rs.Fields("DataFile").Value), "dd/MM/yyyy"))
                Riga.SubItems.Add(Testo(Rs.Fields("NFile").Value))
                Riga.ForeColor = System.Drawing.Color.Gray
                Riga.Checked = False
            End If
            lvModelli.Items.Add(Riga)
            Rs.MoveNext()
        Loop
        Rs.Close()
    End Sub

    '*********************************************************
    'Scrittura del file telematico
    '*********************************************************
    ''' <summary>
    ''' Writes the models with the given IDs, in that order, into a new file in the folder
    ''' Percorso and marks them as sent. The file is named CCCCMMGG.Inn (company's CodiceUA,
    ''' today's month and day, file number of the day) and starts with the 75-character header
    ''' line; then each model gives an EURO record of type 0 and one record of type 1 to 4 for
    ''' each row of its sections. Returns the full path of the file written.
    ''' </summary>
    Public Function ScriviFile(ByVal ids As List(Of Integer), ByVal Percorso As String) As String
        Dim Rs As ADODB.Recordset
        Dim CodiceUA As String = ""
        Dim SezioneDoganale As String = ""
        Dim ProgressivoSede As String = ""
        Dim Mittente As String = ""
        Dim NFile As Integer
        Dim NomeFile As String
        Dim NomeCompleto As String
        Dim NRif As Long
        Dim NRifMax As Long
        Dim ID As Integer
        Dim Scritti As New Dictionary(Of Integer, Long)

        'Dati della sede dall'anagrafica dell'azienda
        Rs = ApriConParametro("SELECT * FROM Anagrafiche WHERE CodiceAna = ?", ADODB.DataTypeEnum.adVarWChar, CodAnaAzienda)
        If Not Rs.EOF Then
            CodiceUA = Testo(Rs.Fields("CodiceUA").Value)
            SezioneDoganale = Testo(Rs.Fields("SezioneDoganale").Value)
            ProgressivoSede = Testo(Rs.Fields("ProgressivoSede").Value)
            ' The sender is the delegate when there is one, the company otherwise.
            Mittente = Testo(Rs.Fields("DelegatoPartitaIVA").Value)
            If Mittente = "" Then Mittente = Testo(Rs.Fields("PartitaIVA").Value)
        End If
        Rs.Close()

        If CodiceUA = "" Then
            Throw New ApplicationException("Codice UA dell'azienda mancante: compilarlo nei dati anagrafici prima di creare il file.")
        End If

        ' The file number of the day follows the highest one already given today to a model, and
        ' skips names already present in the folder.
        NFile = 0
        Rs = New ADODB.Recordset
        Rs.Open("SELECT DataFile, NFile FROM M_INTRA_FRONTESPIZIO WHERE NOT DataFile IS NULL", Base, ADODB.CursorTypeEnum.adOpenForwardOnly, ADODB.LockTypeEnum.adLockReadOnly)
        Do While Not Rs.EOF
            If CDate(Rs.Fields("DataFile").Value).Date = Today Then
                If Not IsDBNull(Rs.Fields("NFile").Value) Then
                    If CInt(Rs.Fields("NFile").Value) > NFile Then NFile = CInt(Rs.Fields("NFile").Value)
                End If
            End If
            Rs.MoveNext()
        Loop
        Rs.Close()

        Do
            NFile = NFile + 1
            ' Example: UA "AB12" on 15 March, first file: "AB120315.I01".
            NomeFile = FormattaASinistra(CodiceUA, 4) & Format(Today, "MMdd") & ".I" & FormattaNumero(CStr(NFile), 2)
            NomeCompleto = Path.Combine(Percorso, NomeFile)
        Loop While File.Exists(NomeCompleto)

        ' The highest reference number given so far; models without one are numbered after it.
        NRifMax = 0
        Rs = New ADODB.Recordset
        Rs.Open("SELECT MAX(NRIFERIMENTO) FROM M_INTRA_FRONTESPIZIO", Base, ADODB.CursorTypeEnum.adOpenForwardOnly, ADODB.LockTypeEnum.adLockReadOnly)
        If Not Rs.EOF Then
            If Not IsDBNull(Rs(0).Value) Then NRifMax = CLng(Rs(0).Value)
        End If
        Rs.Close()

        Using sw As New StreamWriter(NomeCompleto, False)
            ' Header line, 75 characters: UA code at 1-4, file name at 17-28, customs section at
            ' 41-46, sender's VAT number at 51-66, branch progressive at 67-69.
            sw.Write(FormattaASinistra(CodiceUA, 4) & Space(12) & NomeFile & Space(12) & _
                     FormattaASinistra(SezioneDoganale, 6) & Space(4) & FormattaASinistra(Mittente, 16) & _
                     FormattaASinistra(ProgressivoSede, 3) & Space(6) & vbCrLf)

            For Each ID In ids
                Rs = ComandoPerID("SELECT * FROM M_INTRA_FRONTESPIZIO WHERE ID = ?", ID).Execute()
                If Not Rs.EOF Then
                    ' Models still without a reference number get the next free one.
                    If IsDBNull(Rs.Fields("NRIFERIMENTO").Value) OrElse CLng(Rs.Fields("NRIFERIMENTO").Value) = 0 Then
                        NRifMax = NRifMax + 1
                        NRif = NRifMax
                    Else
                        NRif = CLng(Rs.Fields("NRIFERIMENTO").Value)
                    End If

                    ScriviModello(sw, Rs, Mittente, NRif)
                    Scritti.Add(ID, NRif)
                End If
                Rs.Close()
            Next
            sw.Close()
        End Using

        ' Only once the whole file is written are the models marked as sent.
        For Each ID In Scritti.Keys
            Rs = New ADODB.Recordset
            Rs.Open(ComandoPerID("SELECT * FROM M_INTRA_FRONTESPIZIO WHERE ID = ?", ID), , ADODB.CursorTypeEnum.adOpenKeyset, ADODB.LockTypeEnum.adLockOptimistic)
            If Not Rs.EOF Then
                Rs.Fields("NRIFERIMENTO").Value = Scritti(ID)
                Rs.Fields("DataFile").Value = Today
                Rs.Fields("NFile").Value = NFile
                Rs.Update()
            End If
            Rs.Close()
        Next

        Return NomeCompleto
    End Function

    ''' <summary>
    ''' Writes the type 0 record of the cover in Fr, with reference number NRif, and the records
    ''' of its four sections.
    ''' </summary>
    Private Sub ScriviModello(ByVal sw As StreamWriter, ByVal Fr As ADODB.Recordset, ByVal Mittente As String, ByVal NRif As Long)
        Dim Rs As ADODB.Recordset
        Dim ID As Integer = CInt(Fr.Fields("ID").Value)
        Dim TIPO As String = UCase(Testo(Fr.Fields("TIPO").Value))
        Dim Mensile As Boolean = (UCase(Testo(Fr.Fields("PERIODICITA").Value)) = "M")
        Dim M As String
        Dim Inizio As String
        Dim Prog As Long
        Dim Riga As String

        If TIPO = "C" Then
            M = "M_INTRA_1_"
        Else
            M = "M_INTRA_2_"
        End If

        ' Positions 1 to 22 are the same on every record of the model: "EURO", the sender's VAT
        ' number and the reference number; position 23 is the record type.
        Inizio = "EURO " & FormattaASinistra(Mittente, 11) & Numero(NRif, 6)

        'Record 0: frontespizio
        Riga = Inizio & "0" & "00000" & FormattaASinistra(TIPO, 1) & _
               Numero(Fr.Fields("ANNO").Value, 2) & _
               FormattaASinistra(Testo(Fr.Fields("PERIODICITA").Value), 1) & _
               Numero(Fr.Fields("PERIODO").Value, 2) & _
               FormattaASinistra(Testo(Fr.Fields("PartitaIVA").Value), 11) & _
               FormattaASinistra(Testo(Fr.Fields("CONTENUTOELENCHI").Value), 1) & _
               FormattaASinistra(Testo(Fr.Fields("CASIPARTICOLARI").Value), 1) & _
               FormattaASinistra(Testo(Fr.Fields("DelegatoPartitaIVA").Value), 11) & _
               Numero(Fr.Fields("NRIGHE1").Value, 5) & Numero(Fr.Fields("AMMONTARERIGHE1").Value, 13) & _
               Numero(Fr.Fields("NRIGHE2").Value, 5) & NumeroConSegno(Fr.Fields("AMMONTARERIGHE2").Value, 13) & _
               Numero(Fr.Fields("NRIGHE3").Value, 5) & Numero(Fr.Fields("AMMONTARERIGHE3").Value, 13) & _
               Numero(Fr.Fields("NRIGHE4").Value, 5) & Numero(Fr.Fields("AMMONTARERIGHE4").Value, 13)
        sw.Write(Riga & vbCrLf)

        'Record 1: sezione BIS
        Rs = ComandoPerID("SELECT * FROM " & M & "BIS WHERE ID = ? ORDER BY C01PROGRESSIVO", ID).Execute()
        Prog = 0
        Do While Not Rs.EOF
            Prog = Prog + 1
            With Rs
                Riga = Inizio & "1" & Numero(Prog, 5)
                If TIPO = "C" Then
                    Riga = Riga & Alfa(.Fields("C02STATO").Value, 2) & Alfa(.Fields("C03CODICEIVA").Value, 12) & _
                           Numero(.Fields("C04AMMONTAREEURO").Value, 13) & Alfa(.Fields("C05NATURATRANS").Value, 1) & _
                           Alfa(.Fields("C06NOMENCLATURA").Value, 8)
                    If Mensile Then
                        Riga = Riga & Numero(.Fields("C07MASSANETTA").Value, 10) & Numero(.Fields("C08UNITASUPPLEMENTARI").Value, 10) & _
                               Numero(.Fields("C09VALSTATEURO").Value, 13) & Alfa(.Fields("C10CONCONS").Value, 1) & _
                               Numero(.Fields("C11MODOTRASP").Value, 1) & Alfa(.Fields("C12PAESEDEST").Value, 2) & _
                               Alfa(.Fields("C13PROVORIG").Value, 2)
                    End If
                Else
                    Riga = Riga & Alfa(.Fields("C02STATO").Value, 2) & Alfa(.Fields("C03CODICEIVA").Value, 12) & _
                           Numero(.Fields("C04AMMONTAREEURO").Value, 13) & Numero(.Fields("C05AMMONTAREVALUTA").Value, 13) & _
                           Alfa(.Fields("C06NATURATRANS").Value, 1) & Alfa(.Fields("C07NOMENCLATURA").Value, 8)
                    If Mensile Then
                        Riga = Riga & Numero(.Fields("C08MASSANETTA").Value, 10) & Numero(.Fields("C09UNITASUPPLEMENTARI").Value, 10) & _
                               Numero(.Fields("C10VALSTATEURO").Value, 13) & Alfa(.Fields("C11CONCONS").Value, 1) & _
                               Numero(.Fields("C12MODOTRASP").Value, 1) & Alfa(.Fields("C13PAESEPROV").Value, 2) & _
                               Alfa(.Fields("C14PROVORIG").Value, 2) & Alfa(.Fields("C15PROVDEST").Value, 2)
                    End If
                End If
            End With
            sw.Write(Riga & vbCrLf)
            Rs.MoveNext()
        Loop
        Rs.Close()

        'Record 2: sezione TER (rettifiche, segno a parte e importi senza segno)
        Rs = ComandoPerID("SELECT * FROM " & M & "TER WHERE ID = ? ORDER BY C01PROGRESSIVO", ID).Execute()
        Prog = 0
        Do While Not Rs.EOF
            Prog = Prog + 1
            With Rs
                Riga = Inizio & "2" & Numero(Prog, 5) & Numero(.Fields("C02MESE").Value, 2) & Numero(.Fields("C03TRIMESTRE").Value, 1) & _
                       Numero(.Fields("C04ANNO").Value, 2) & Alfa(.Fields("C05STATO").Value, 2) & Alfa(.Fields("C06CODICEIVA").Value, 12) & _
                       Alfa(.Fields("C07SEGNO").Value, 1) & Numero(.Fields("C08AMMONTAREEURO").Value, 13)
                If TIPO = "C" Then
                    Riga = Riga & Alfa(.Fields("C09NATURATRANS").Value, 1) & Alfa(.Fields("C10NOMENCLATURA").Value, 8)
                    If Mensile Then Riga = Riga & Numero(.Fields("C11VALSTATEURO").Value, 13)
                Else
                    Riga = Riga & Numero(.Fields("C09AMMONTAREVALUTA").Value, 13) & _
                           Alfa(.Fields("C10NATURATRANS").Value, 1) & Alfa(.Fields("C11NOMENCLATURA").Value, 8)
                    If Mensile Then Riga = Riga & Numero(.Fields("C12VALSTATEURO").Value, 13)
                End If
            End With
            sw.Write(Riga & vbCrLf)
            Rs.MoveNext()
        Loop
        Rs.Close()

        'Record 3: sezione QUATER (servizi)
        Rs = ComandoPerID("SELECT * FROM " & M & "QUATER WHERE ID = ? ORDER BY C01PROGRESSIVO", ID).Execute()
        Prog = 0
        Do While Not Rs.EOF
            Prog = Prog + 1
            With Rs
                Riga = Inizio & "3" & Numero(Prog, 5)
                If TIPO = "C" Then
                    Riga = Riga & Alfa(.Fields("C02STATO").Value, 2) & Alfa(.Fields("C03CODICEIVA").Value, 12) & _
                           Numero(.Fields("C04AMMONTAREEURO").Value, 13) & Alfa(.Fields("C05NUMEROFT").Value, 15) & _
                           DataFattura(.Fields("C06DATAFT").Value) & Alfa(.Fields("C07CODICESERVIZIO").Value, 6) & _
                           Alfa(.Fields("C08MODEROGAZIONE").Value, 1) & Alfa(.Fields("C09MODINCASSO").Value, 1) & _
                           Alfa(.Fields("C10PAESEPAG").Value, 2)
                Else
                    Riga = Riga & Alfa(.Fields("C02STATO").Value, 2) & Alfa(.Fields("C03CODICEIVA").Value, 12) & _
                           Numero(.Fields("C04AMMONTAREEURO").Value, 13) & Numero(.Fields("C05AMMONTAREVALUTA").Value, 13) & _
                           Alfa(.Fields("C06NUMEROFT").Value, 15) & DataFattura(.Fields("C07DATAFT").Value) & _
                           Alfa(.Fields("C08CODICESERVIZIO").Value, 6) & Alfa(.Fields("C09MODEROGAZIONE").Value, 1) & _
                           Alfa(.Fields("C10MODINCASSO").Value, 1) & Alfa(.Fields("C11PAESEPAG").Value, 2)
                End If
            End With
            sw.Write(Riga & vbCrLf)
            Rs.MoveNext()
        Loop
        Rs.Close()

        'Record 4: sezione QUINQUIES (rettifiche servizi)
        Rs = ComandoPerID("SELECT * FROM " & M & "QUINQUIES WHERE ID = ? ORDER BY C01PROGRESSIVO", ID).Execute()
        Prog = 0
        Do While Not Rs.EOF
            Prog = Prog + 1
            With Rs
                Riga = Inizio & "4" & Numero(Prog, 5) & Numero(.Fields("C02SEZDOGANALE").Value, 6) & Numero(.Fields("C03ANNO").Value, 2) & _
                       Numero(.Fields("C04PROTOCOLLO").Value, 6) & Numero(.Fields("C05PROGSEZ3").Value, 5)
                If TIPO = "C" Then
                    Riga = Riga & Alfa(.Fields("C06STATO").Value, 2) & Alfa(.Fields("C07CODICEIVA").Value, 12) & _
                           Numero(.Fields("C08AMMONTAREEURO").Value, 13) & Alfa(.Fields("C09NUMEROFT").Value, 15) & _
                           DataFattura(.Fields("C10DATAFT").Value) & Alfa(.Fields("C11CODICESERVIZIO").Value, 6) & _
                           Alfa(.Fields("C12MODEROGAZIONE").Value, 1) & Alfa(.Fields("C13MODINCASSO").Value, 1) & _
                           Alfa(.Fields("C14PAESEPAG").Value, 2)
                Else
                    Riga = Riga & Alfa(.Fields("C06STATO").Value, 2) & Alfa(.Fields("C07CODICEIVA").Value, 12) & _
                           Numero(.Fields("C08AMMONTAREEURO").Value, 13) & Numero(.Fields("C09AMMONTAREVALUTA").Value, 13) & _
                           Alfa(.Fields("C10NUMEROFT").Value, 15) & DataFattura(.Fields("C11DATAFT").Value) & _
                           Alfa(.Fields("C12CODICESERVIZIO").Value, 6) & Alfa(.Fields("C13MODEROGAZIONE").Value, 1) & _
                           Alfa(.Fields("C14MODINCASSO").Value, 1) & Alfa(.Fields("C15PAESEPAG").Value, 2)
                End If
            End With
            sw.Write(Riga & vbCrLf)
            Rs.MoveNext()
        Loop
        Rs.Close()
    End Sub

#Region "Funzioni Private di formattazione e lettura"

    ''' <summary>
    ''' A command on Base for a statement with one ID parameter.
    ''' </summary>
    Private Function ComandoPerID(ByVal Sql As String, ByVal ID As Integer) As ADODB.Command
        Dim cmd As New ADODB.Command
        cmd.ActiveConnection = Base
        cmd.CommandText = Sql
        cmd.Parameters.Append(cmd.CreateParameter("ID", ADODB.DataTypeEnum.adInteger, ADODB.ParameterDirectionEnum.adParamInput, 0, ID))
        ComandoPerID = cmd
    End Function

    ''' <summary>
    ''' Opens read-only a statement with one parameter.
    ''' </summary>
    Private Function ApriConParametro(ByVal Sql As String, ByVal Tipo As ADODB.DataTypeEnum, ByVal Valore As Object) As ADODB.Recordset
        Dim cmd As New ADODB.Command
        cmd.ActiveConnection = Base
        cmd.CommandText = Sql
        cmd.Parameters.Append(cmd.CreateParameter("P1", Tipo, ADODB.ParameterDirectionEnum.adParamInput, 255, Valore))
        ApriConParametro = cmd.Execute()
    End Function

    ''' <summary>
    ''' The text of a field, "" for a null.
    ''' </summary>
    Private Function Testo(ByVal Valore As Object) As String
        If IsDBNull(Valore) OrElse Valore Is Nothing Then
            Testo = ""
        Else
            Testo = Trim(CStr(Valore))
        End If
    End Function

    ''' <summary>
    ''' Text field: left-aligned, filled with spaces on the right and cut to L characters, the
    ''' mirror of basCostanti.FormattaADestra, which cannot be reached from here.
    ''' </summary>
    Private Function FormattaASinistra(ByVal SS As String, ByVal L As Integer) As String
        If Len(SS) < L Then SS = SS & Space(L - Len(SS))
        FormattaASinistra = Microsoft.VisualBasic.Left(SS, L)
    End Function

    Private Function Alfa(ByVal Valore As Object, ByVal L As Integer) As String
        Alfa = FormattaASinistra(Testo(Valore), L)
    End Function

    ''' <summary>
    ''' Numeric field: the whole number, with leading zeros to L digits (basModulo.FormattaNumero).
    ''' A null or empty value is 0. Amounts are written without sign: the sign of a correction
    ''' has its own field.
    ''' </summary>
    Private Function Numero(ByVal Valore As Object, ByVal L As Integer) As String
        If Testo(Valore) = "" Then Valore = 0
        Numero = Microsoft.VisualBasic.Right(FormattaNumero(CStr(Math.Abs(CLng(Valore))), L), L)
    End Function

    ''' <summary>
    ''' Signed amount, as frmImportaFile reads AMMONTARERIGHE2: a negative amount is written
    ''' without sign and its last digit 0 to 9 is replaced by "p" to "y", so -121 with L 13 gives
    ''' "000000000012q".
    ''' </summary>
    Private Function NumeroConSegno(ByVal Valore As Object, ByVal L As Integer) As String
        Dim S As String = Numero(Valore, L)
        If Testo(Valore) <> "" AndAlso CLng(Valore) < 0 Then
            S = Microsoft.VisualBasic.Left(S, L - 1) & Chr(Asc("p") + CInt(Microsoft.VisualBasic.Right(S, 1)))
        End If
        NumeroConSegno = S
    End Function

    ''' <summary>
    ''' Invoice date as GGMMAA: the stored "15/03/13" gives "150313" (a four-digit year is cut to
    ''' two); an empty date gives six spaces.
    ''' </summary>
    Private Function DataFattura(ByVal Valore As Object) As String
        Dim S As String = Replace(Testo(Valore), "/", "")
        If Len(S) = 8 Then S = Microsoft.VisualBasic.Left(S, 4) & Microsoft.VisualBasic.Right(S, 2)
        DataFattura = FormattaASinistra(S, 6)
    End Function

#End Region

    Private Sub cmdSfoglia_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdSfoglia.Click
        FolderBrowserDialog.SelectedPath = txtCartella.Text
        If FolderBrowserDialog.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
            txtCartella.Text = FolderBrowserDialog.SelectedPath
        End If
    End Sub

    Private Sub cmdCrea_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdCrea.Click
        Dim ids As New List(Of Integer)
        Dim Riga As ListViewItem
        Dim NomeFile As String

        For Each Riga In lvModelli.Items
            If Riga.Checked Then ids.Add(CInt(Riga.Tag))
        Next
        If ids.Count = 0 Then
            MsgBox("Selezionare almeno un modello da inserire nel file.", MsgBoxStyle.Exclamation, Me.Text)
            Exit Sub
        End If
        If Not Directory.Exists(txtCartella.Text) Then
            MsgBox("La cartella di destinazione non esiste.", MsgBoxStyle.Exclamation, Me.Text)
            Exit Sub
        End If

        Me.Cursor = Cursors.WaitCursor
        Try
            NomeFile = ScriviFile(ids, txtCartella.Text)
            Me.Cursor = Cursors.Default
            MsgBox("File telematico creato: " & NomeFile, MsgBoxStyle.Information, Me.Text)
        Catch ex As Exception
            Me.Cursor = Cursors.Default
            MsgBox("Errore durante la creazione del file. " & ex.Message, MsgBoxStyle.Exclamation, Me.Text)
        End Try
        ' The list is read again so the models just written show as sent.
        CaricaModelli()
    End Sub

    Private Sub cmdEsci_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdEsci.Click
        Close()
    End Sub

    ''' <summary>
    ''' Closing goes back to the management of the models. Disposing frees the form, so the
    ''' default instance is a new one, with the list read again, when it is shown next.
    ''' </summary>
    Private Sub frmInvioTelematico_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles MyBase.FormClosed
        frmGestioneModello.Show()
        Me.Dispose()
    End Sub
End Class
