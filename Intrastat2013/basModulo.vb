Imports System.Windows.Forms
Imports System.IO
Imports System

Module basModulo


#Region "VARIABILI GLOBALI UTILIZZATE ALL'INTERNO DE PROGRAMMA"
    'CARTELLA IN CUI VENGONO GENERATI I FILE
    Public strAppPath As String = My.Application.Info.DirectoryPath & "\"
    'CONNESSIONE VERSO IL DATABASE
    Public Base As New ADODB.Connection
    ''' <summary>
    ''' Array bounds are inclusive: 17 slots, index 0 to 16.
    ''' </summary>
    Public Dato(16) As String
    Public TipoFileTelematico As Boolean = True
    Public ModelloNuovo As Boolean = True
    Public InserisciNuovo As Boolean = False
    Public CodAnaAzienda As String 'DICHIARAZIONE VARIABILE CHE VIENE RIMPIMITA PRIMA DI UN PASSAGGIO A NUOVO
    Public InsRigoDaImportazione As Boolean = False 'DICHIARAZIONE VARIABILE INSERIMENTO DA IMPORTAZIONE CSV
    Public RisultatoRicerca As String ' risultato restituito dal modulo form ricerca
    Public RisultatoRicerca1 As String '--------------------------------------------'
    Public RisultatoRicerca2 As String '--------------------------------------------'
    Public RisultatoRicerca3 As String '--------------------------------------------'
    Public CartellaDtb As String
    Public DatoImportoVecchio As Double
    Public DatoImportoNuovo As Double
    Public ConnessioneVista As String
    Public Const TipoModello1 As String = "Nessun controllo"
    Public Const TipoModello2 As String = "Trimestrale"
    Public Const TipoModello3 As String = "Mensile per opzione"
    Public Const TipoModello4 As String = "Mensile minore 20 milioni di euro"
    Public Const TipoModello5 As String = "Mensile maggiore 20 milioni di euro"
    Public Const TipoModello6 As String = "Mensile solo dati statistici minore 20 milioni di euro"
    Public Const TipoModello7 As String = "Mensile solo dati statistici maggiore 20 milioni di euro"
    Public Const TipoModello8 As String = "Triangolazioni"
    Public Const TipoModello9 As String = ""
    Public Const TipoModello10 As String = ""
    Public Const TipoModello11 As String = ""
#End Region


    Sub SalvaAnagrafica(ByVal RagioneSociale As String, ByVal Nome As String, ByVal PartitaIVASigla As String, ByVal PartitaIVA As String, ByVal Persona As Boolean, ByVal DelegatoRagioneSociale As String, ByVal DelegatoPartitaIVASigla As String, ByVal DelegatoPartitaIVA As String, ByVal CodiceUA As String, ByVal SezioneDoganale As String, ByVal ProgressivoSede As String)
        On Error GoTo L0

        'SALVATAGGIO DELL'ANAGRAFICA DELL'AZIENDA PER IL CONTROLLO DELLA DISTINTA
        'SI TRATTA DI UNA TABELLA DI APPOGGIO CON I DATI ANAGRAFICI DELL'AZIENDA ASSOCIATI A CODICEANA DALLA DISTINTA SEDE SIAI
        'SE NON ESISTE LO CREA ALTRIMENTI LO AGGIORNA CON I DATI ATTUALI
        Dim Rs As New ADODB.Recordset
        ' A new code is stored in the global, so later saves in the same session update this row
        ' instead of adding another.
        If CodAnaAzienda = "" Then CodAnaAzienda = CreaCodiceAzienda()
        Rs.Open("SELECT * FROM Anagrafiche WHERE CodiceAna= '" & FmtSQLPar(CodAnaAzienda) & "'", Base, ADODB.CursorTypeEnum.adOpenDynamic, ADODB.LockTypeEnum.adLockOptimistic)
        ' The same call inserts a new row or updates the existing one.
        If Rs.EOF Then Rs.AddNew()
        Rs("CodiceAna").Value = CodAnaAzienda
        Rs("RagioneSociale").Value = RagioneSociale
        Rs("Nome").Value = Nome

        ' These fields are cleared and the birth date set to now on every save, overwriting any
        ' earlier values.
        Rs("CodiceFiscale").Value = ""
        Rs("PartitaIVASigla").Value = PartitaIVASigla
        Rs("PartitaIVA").Value = PartitaIVA

        Rs("Persona").Value = Persona

        Rs("Comune").Value = ""
        Rs("Provincia").Value = ""
        Rs("Sesso").Value = ""
        Rs("ComuneNascita").Value = ""
        Rs("ProvinciaNascita").Value = ""
        Rs("DataNascita").Value = Now
        Rs("DelegatoRagioneSociale").Value = DelegatoRagioneSociale
        Rs("DelegatoPartitaIVASigla").Value = DelegatoPartitaIVASigla
        Rs("DelegatoPartitaIVA").Value = DelegatoPartitaIVA

        Rs("CodiceUA").Value = CodiceUA
        Rs("SezioneDoganale").Value = SezioneDoganale
        Rs("ProgressivoSede").Value = ProgressivoSede
        Rs.Update()
        Rs.Close()

        'SVUOTO EVENTUALI ALTRE CHIAVI GIA' CON LO STESSO CODICEUA +1
        If Not (CodiceUA = "") Then
            Rs.Open("SELECT * FROM Anagrafiche WHERE CodiceUA= '" & FmtSQLPar(CodiceUA) & "'", Base, ADODB.CursorTypeEnum.adOpenDynamic, ADODB.LockTypeEnum.adLockOptimistic)
            While Not Rs.EOF
                Rs("CodiceUA").Value = CodiceUA
                Rs("SezioneDoganale").Value = SezioneDoganale
                Rs("ProgressivoSede").Value = ProgressivoSede
                Rs.Update()
                Rs.MoveNext()
            End While
            Rs.Close()
        End If

        Exit Sub
L0:     GestioneERRORE("SalvaAnagrafica")
        ' After the message the procedure continues with the statement after the one that failed,
        ' so later fields may still be written.
        Resume Next
    End Sub


    Sub SalvaCliFor(ByVal sStato As String, ByVal sCodiceIVA As String, ByVal sDenominazione As String)
        On Error GoTo L0

        'SALVATAGGIO DELL'ANAGRAFICA DEL CLIENTE PER IL CONTROLLO DI ESISTENZA DEL FORNITORE IN FATTURE A VALORE AGGIUNTO
        'SI TRATTA DI UNA TABELLA DI APPOGGIO CON I DATI ANAGRAFICI DI CLIENTI CON FATTURE NEGATIVE
        'E' NECESSARIO VERIFICARE LA PRESENZA DELL'ANAGRAFICA IN QUANTO IL FORNITORE PRESENTE IN FATTURE DI VENDITA ANNULLA LA POSSIBILITA DI QUALIFICAZIONE DELLA FATTURA POSITIVA ACQUISTO 
        'SE NON ESISTE LO CREA ALTRIMENTI LO AGGIORNA CON I DATI ATTUALI
        Dim Rs As New ADODB.Recordset
        ' A blank state or VAT code saves nothing; values are stored untrimmed, so spaces become
        ' part of the key.
        If Not Trim(sStato) = "" And Not Trim(sCodiceIVA) = "" Then
            Rs.Open("SELECT * FROM [ANA_CLI_FOR] WHERE CODICESTATO='" & FmtSQLPar(sStato) & "' AND CODICEIVA='" & FmtSQLPar(sCodiceIVA) & "'", Base, ADODB.CursorTypeEnum.adOpenDynamic, ADODB.LockTypeEnum.adLockOptimistic)
            ' The key is the pair of state and VAT code; an existing row only gets its name
            ' replaced.
            If Rs.EOF Then Rs.AddNew()
            Rs("CODICESTATO").Value = sStato
            Rs("CODICEIVA").Value = sCodiceIVA
            Rs("DENOMINAZIONE").Value = sDenominazione
            Rs.Update()
            Rs.Close()
        End If

        Exit Sub
L0:     GestioneERRORE("SalvaClFor")
        Resume Next
    End Sub


    Public Function CreaCodiceAzienda() As String
        'CREAZIONE DEL CODICEANA DA ASSEGNARE ALLA TABELLA DI APPOGGIO PER I SALVATAGGI DELL'ANAGRAFICA
        On Error GoTo L0

        Dim ris As String
        Dim Incremento As Integer
        Dim RS As New ADODB.Recordset
        Incremento = 1

        ' The first candidate code is the row count as text, so an empty table starts with "0".
        RS.Open("SELECT COUNT(*) FROM Anagrafiche", Base, ADODB.CursorTypeEnum.adOpenForwardOnly, ADODB.LockTypeEnum.adLockReadOnly)
        ris = RS(0).Value
        RS.Close()
NuovoControllo:
        RS.Open("SELECT * FROM Anagrafiche WHERE CodiceAna='" & ris & "'", Base, ADODB.CursorTypeEnum.adOpenForwardOnly, ADODB.LockTypeEnum.adLockReadOnly)
        If RS.EOF Then
            RS.Close()
            CreaCodiceAzienda = ris
            Exit Function
        Else
            RS.Close()
            RS.Open("SELECT COUNT(*) FROM Anagrafiche", Base, ADODB.CursorTypeEnum.adOpenForwardOnly, ADODB.LockTypeEnum.adLockReadOnly)
            ' Each retry counts the rows again and adds a growing offset: with 3 rows and code "3"
            ' taken, it tries "4", then "5", until a code is free.
            ris = RS(0).Value + Incremento
            Incremento = Incremento + 1
            RS.Close()
            GoTo NuovoControllo
        End If

        Exit Function
L0:     GestioneERRORE("CreaCodiceAzienda")
        Resume Next
    End Function

    Public Function ArrotondaImporto(ByVal Importo As String) As String
        If Trim(Importo) = "" Then Importo = "0"
        If IsNumeric(Importo) = False Then Importo = "0"
        ' Positive amounts below 1 become 1, so they are not reported as zero; negative amounts
        ' between -1 and 0 still become 0.
        If CDbl(Importo) > 0 And CDbl(Importo) < 1 Then Importo = "1"
        ' CLng rounds halves to the even number, so 2.5 gives 2 and 3.5 gives 4; the result has no
        ' decimals and uses the regional thousands separator.
        ArrotondaImporto = FormatNumber(CLng(Importo), 0, , ,)
    End Function
    Public Function FormattaNumero(ByVal Stringa As String, ByVal Lung As Integer) As String
        If Trim(Stringa) = "" Then Stringa = "0"
        Dim Maschera As String = ""
        Dim IQ As Integer
        For IQ = 1 To Lung
            Maschera = Maschera & "0"
        Next
        ' The mask holds Lung zeros: 123 with Lung 5 gives 00123; longer numbers are not cut. A
        ' non-numeric string raises an error here.
        FormattaNumero = Format(CLng(Stringa), Maschera)

    End Function
    Public Sub ApriLink(ByVal ILink As String)
        Dim objProc As New Process()
        Try
            objProc.StartInfo.FileName = ILink
            objProc.StartInfo.Arguments = ""
            ' The shell opens the file or address with its associated program.
            objProc.StartInfo.UseShellExecute = True
            objProc.Start()
        Catch ex As Exception
            objProc.StartInfo.FileName = "rundll32.exe"
            objProc.StartInfo.Arguments = "shell32.dll,OpenAs_RunDLL " + ILink
            objProc.Start()
        End Try
    End Sub

    Public Function VersioneDemo() As Boolean
        Dim clic As New Licenza2013.Licenza2013()
        Dim Licenza1 As Boolean

        clic.RecuperaLicenza()
        clic.ControlloLicenza()
        Licenza1 = clic.RestuisciM15GG()
        If clic.RestuisciM15GG = True Then
            Dim nuistr As New frmLicenza()
            ' The form is shown without waiting, so the value is returned while the form stays
            ' open on top.
            nuistr.Show()
            nuistr.TopMost = True
        End If
        clic = Nothing
        Return Licenza1
    End Function


    Public Sub LanciaLogDiAccesso()
        Dim Priorita As String = GetSetting("ZallaFenLiveUpdate", "Intrastat2013", "Priorità", "")
        ' Priorità "0" disables the access log entirely.
        If Priorita = "0" Then Exit Sub

        ' The default path is written back so the external tool reads the same folder; it must end
        ' with a backslash because the file name is appended directly.
        Dim Path As String = GetSetting("ZallaFenLiveUpdate", "Costanti", "PathLiveUpdate", System.Environment.GetFolderPath(Environment.SpecialFolder.ProgramFiles) & "\WelvaNor\ZallaFenLiveUpdate\")
        SaveSetting("ZallaFenLiveUpdate", "Costanti", "PathLiveUpdate", Path)
        SaveSetting("ZallaFenLiveUpdate", "InfoProgramma", "NomeProgramma", "Intrastat2013")
        Dim RelProgramma As String = (My.Application.Info.Version.Major) & Format(My.Application.Info.Version.Minor, "000") & Format(My.Application.Info.Version.Revision, "000")
        SaveSetting("ZallaFenLiveUpdate", "InfoProgramma", "RelProgramma", RelProgramma)

        If File.Exists(Path & "ZallaFenLogAccesso.exe") = True Then
            Call ApriLink(Path & "ZallaFenLogAccesso.exe")
        End If

        Exit Sub
    End Sub


    Public Sub ControlloAggiornamentoSito(ByVal Automatico As Boolean)
        Dim Rs As New ADODB.Recordset
        Dim CheckControllo As Boolean = False
        Dim Priorita As String = GetSetting("ZallaFenLiveUpdate", "Intrastat2013", "Priorità", "")

        Try
            'CONTROLLO AGGIORNAMENTO DELLA PROCEDURA PRESENTE SUL SITO
            If Priorita = "0" Then Automatico = False
            If Automatico = True Then
                Rs.Open("SELECT * FROM COSTANTI WHERE CODICE='AGGIORNAMENTO'", Base, ADODB.CursorTypeEnum.adOpenDynamic, ADODB.LockTypeEnum.adLockOptimistic)
                If Rs.EOF Then
                    Rs.AddNew()
                    Rs("Codice").Value = "AGGIORNAMENTO"
                    Rs("descrizione").Value = CStr(CDate(FormatDateTime(Now, DateFormat.ShortDate)))
                    Rs.Update()
                    CheckControllo = True
                Else
                    ' A stored value that is not a date leaves CheckControllo False, so the
                    ' automatic check never runs again until that row is corrected.
                    If IsDate(Rs("descrizione").Value) Then
                        ' Both sides go through the short date format to drop the time, so the
                        ' check runs at most once per calendar day.
                        If CDate(FormatDateTime(Now, DateFormat.ShortDate)) > CDate(FormatDateTime(Rs("descrizione").Value, DateFormat.ShortDate)) Then CheckControllo = True
                    End If
                End If
                Rs.Close()
            Else
                CheckControllo = True
            End If

            If CheckControllo = True Then
                Dim Path As String = GetSetting("ZallaFenLiveUpdate", "Costanti", "PathLiveUpdate", System.Environment.GetFolderPath(Environment.SpecialFolder.ProgramFiles) & "\WelvaNor\ZallaFenLiveUpdate\")
                SaveSetting("ZallaFenLiveUpdate", "Costanti", "PathLiveUpdate", Path)
                SaveSetting("ZallaFenLiveUpdate", "InfoProgramma", "NomeProgramma", "Intrastat2013")
                Dim RelProgramma As String = (My.Application.Info.Version.Major) & Format(My.Application.Info.Version.Minor, "000") & Format(My.Application.Info.Version.Revision, "000")
                SaveSetting("ZallaFenLiveUpdate", "InfoProgramma", "RelProgramma", RelProgramma)
                If File.Exists(Path & "ZallaFenLiveUpdate.exe") = True Then
                    Call ApriLink(Path & "ZallaFenLiveUpdate.exe")
                End If
                ' The date is saved only after the updater has been started, and only if the row
                ' exists; a manual check never creates the row.
                Rs.Open("SELECT * FROM COSTANTI WHERE CODICE='AGGIORNAMENTO'", Base, ADODB.CursorTypeEnum.adOpenDynamic, ADODB.LockTypeEnum.adLockOptimistic)
                If Rs.EOF = False Then
                    Rs("Codice").Value = "AGGIORNAMENTO"
                    Rs("descrizione").Value = CStr(CDate(FormatDateTime(Now, DateFormat.ShortDate)))
                    Rs.Update()
                End If
                Rs.Close()
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Information, "Controllo:")
        End Try
    End Sub
    Public Sub Aspetta(ByVal Millisecondi As Long)
        ' Thread.Sleep counts milliseconds, so a value of 1000 waits one second.
        System.Threading.Thread.Sleep(Millisecondi)

    End Sub
    Public Function ControlloVersione(ByVal MajV As Integer, ByVal MinV As Integer, ByVal RevV As Integer, ByVal MajN As Integer, ByVal MinN As Integer, ByVal RevN As Integer, ByVal Minore As Boolean) As Boolean
        ControlloVersione = False
        ' The parts are compared in order major, minor, revision: the result is True only
        ' when V is earlier than N, so 2.0.9 against 2.1.0 gives True and 2.0.0 against 1.5.0 False.
        If Minore = True Then
            If MajV >= MajN Then
                If MinV >= MinN Or MajV > MajN Then
                    If RevV >= RevN Or MajV > MajN Or MinV > MinN Then
                        GoTo Nonvero
                    End If
                End If
            End If
        Else
            ' Here the parts are compared in order major, minor, revision: the result is True only
            ' when V is later than N, so 2.1.0 against 2.0.9 gives True.
            If MajN >= MajV Then
                If MinN >= MinV Or MajN > MajV Then
                    If RevN >= RevV Or MajN > MajV Or MinN > MinV Then
                        GoTo Nonvero
                    End If
                End If
            End If
        End If
        ControlloVersione = True
Nonvero:
    End Function

    Public Function DQ(ByVal DataVB As Date, Optional ByVal Formato As String = "MM/dd/yyyy") As String
        ' The # signs mark a date literal inside an SQL string; keep month before day in the
        ' default format.
        DQ = "#" & Format(DataVB, Formato) & "#"
    End Function

    Public Function StatoConValutaEuro(ByVal cStato As String) As Boolean
        ' Codes are matched exactly and case-sensitively; any other value, even lower case or
        ' empty, is treated as a euro state.
        Select Case cStato
            Case "BG"
                StatoConValutaEuro = False
            Case "CZ"
                StatoConValutaEuro = False
            Case "DK"
                StatoConValutaEuro = False
            Case "EE"
                ' Estonia has used the euro since 2011.
                StatoConValutaEuro = True
            Case "GB"
                StatoConValutaEuro = False
            Case "HU"
                StatoConValutaEuro = False
            Case "LT"
                StatoConValutaEuro = False
            Case "LV"
                StatoConValutaEuro = False
            Case "PL"
                StatoConValutaEuro = False
            Case "RO"
                StatoConValutaEuro = False
            Case "SE"
                StatoConValutaEuro = False
            Case "HR"
                StatoConValutaEuro = False
            Case Else
                StatoConValutaEuro = True
        End Select
    End Function
    Public Function ControlloCodiceIVAEuropeo(ByVal CodiceStato As String, ByVal CodiceIVA As String) As Boolean
        Dim J As Integer
        ControlloCodiceIVAEuropeo = False
        For J = 1 To Len(CodiceIVA)
            ' Only upper case A to Z and digits pass, so lower case, spaces, dots or a leading
            ' country prefix with a separator make the code invalid for every country.
            If Mid(CodiceIVA, J, 1) Like "[!A-Z]" AndAlso Not Mid(CodiceIVA, J, 1) Like "#" Then Exit Function
        Next

        Select Case CodiceStato
            Case "AT"
                If CodiceIVA Like "U########" Then ControlloCodiceIVAEuropeo = True
            Case "BE"
                If CodiceIVA Like "0#########" Then ControlloCodiceIVAEuropeo = True
                'L'IVA DEVE ESSERE FORMATO SOLO DA CARATTERI NUMERICI IL PRIMO DEVE ESSERE 0 E LA LUNGHEZZA DEVE ESSERE DI 10 CRATTERI
            Case "BG"
                If CodiceIVA Like "#########" Then ControlloCodiceIVAEuropeo = True
                'L'IVA DEVE ESSERE FORMATO SOLO DA CARATTERI NUMERICI E LA LUNGHEZZA DEVE ESSERE DI 9 O 10 CRATTERI PER DITTE CON SUCCURSALI
                If CodiceIVA Like "##########" Then ControlloCodiceIVAEuropeo = True
            Case "CY"
                If CodiceIVA Like "########[A-Z]" Then ControlloCodiceIVAEuropeo = True
                'L'IVA DEVE ESSERE FORMATO SOLO DA CARATTERI NUMERICI  LA LUNGHEZZA DEVE ESSERE DI 8 CRATTERI SEGUITI DA UN CARATTERE ALFANUMERICO
            Case "DK"
                If CodiceIVA Like "########" Then ControlloCodiceIVAEuropeo = True
                'L'IVA DEVE ESSERE FORMATO SOLO DA CARATTERI NUMERICI  LA LUNGHEZZA DEVE ESSERE DI 8 CRATTERI
            Case "EE"
                If CodiceIVA Like "#########" Then ControlloCodiceIVAEuropeo = True
                'L'IVA DEVE ESSERE FORMATO SOLO DA CARATTERI NUMERICI  LA LUNGHEZZA DEVE ESSERE DI 9 CRATTERI 
            Case "FI"
                If CodiceIVA Like "########" Then ControlloCodiceIVAEuropeo = True
                'L'IVA DEVE ESSERE FORMATO SOLO DA CARATTERI NUMERICI  LA LUNGHEZZA DEVE ESSERE DI 8 CRATTERI 
            Case "FR"
                'IN FRANCIA L'IVA E' PARTITA DI 2 CARATTERI LE CUI POSIZIONI POSSONO ESSERE ENTRAMBE LETTERE O NUMERO O UNO DEI DUE
                If Len(CodiceIVA) = 11 Then
                    If Mid(CodiceIVA, 3, 9) Like "#########" Then
                        If Mid(CodiceIVA, 1, 2) Like "??" Then
                            ControlloCodiceIVAEuropeo = True
                        ElseIf Mid(CodiceIVA, 1, 2) Like "##" Then
                            ControlloCodiceIVAEuropeo = True
                        End If
                    End If
                End If
            Case "DE"
                If CodiceIVA Like "#########" Then ControlloCodiceIVAEuropeo = True
                'L'IVA DEVE ESSERE FORMATO SOLO DA CARATTERI NUMERICI  LA LUNGHEZZA DEVE ESSERE DI 9 CRATTERI 
            Case "GB"
                Select Case Len(CodiceIVA)
                    Case 9
                        If CodiceIVA Like "#########" Then ControlloCodiceIVAEuropeo = True
                    Case 12
                        If CodiceIVA Like "############" Then ControlloCodiceIVAEuropeo = True
                    Case 5
                        If CodiceIVA Like "GD###" Then ControlloCodiceIVAEuropeo = True
                        If CodiceIVA Like "HA###" Then ControlloCodiceIVAEuropeo = True
                End Select
            Case "HR"
                If CodiceIVA Like "###########" Then ControlloCodiceIVAEuropeo = True
            ' Greece is checked under EL; a code passed with GR falls into Case Else and is
            ' accepted.
            Case "EL"
                If CodiceIVA Like "#########" Then ControlloCodiceIVAEuropeo = True
            Case "IE"
                Select Case Len(CodiceIVA)
                    Case 8
                        ' The second character may be a letter or a digit.
                        If CodiceIVA Like "#?#####[A-Z]" Then ControlloCodiceIVAEuropeo = True
                    Case 9
                        If CodiceIVA Like "#######[A-Z][A-Z]" Then ControlloCodiceIVAEuropeo = True
                End Select
            Case "IT"
                If CodiceIVA Like "###########" Then ControlloCodiceIVAEuropeo = True
            Case "LV"
                If CodiceIVA Like "###########" Then ControlloCodiceIVAEuropeo = True
            Case "LT"
                Select Case Len(CodiceIVA)
                    Case 9
                        If CodiceIVA Like "#########" Then ControlloCodiceIVAEuropeo = True
                    Case 12
                        If CodiceIVA Like "############" Then ControlloCodiceIVAEuropeo = True
                End Select
            Case "LU"
                If CodiceIVA Like "########" Then ControlloCodiceIVAEuropeo = True
            Case "MT"
                If CodiceIVA Like "########" Then ControlloCodiceIVAEuropeo = True
            Case "NL"
                ' Example of a valid code: 123456789B01.
                If CodiceIVA Like "#########B##" Then ControlloCodiceIVAEuropeo = True
            Case "PL"
                If CodiceIVA Like "##########" Then ControlloCodiceIVAEuropeo = True
                'L'IVA DEVE ESSERE FORMATO SOLO DA CARATTERI NUMERICI  LA LUNGHEZZA DEVE ESSERE DI 10 CRATTERI   
            Case "PT"
                If CodiceIVA Like "#########" Then ControlloCodiceIVAEuropeo = True
                'L'IVA DEVE ESSERE FORMATO SOLO DA CARATTERI NUMERICI E LA LUNGHEZZA DEVE ESSERE DI 9 CRATTERI  
            Case "CZ"
                Select Case Len(CodiceIVA)
                    Case 8
                        If CodiceIVA Like "########" Then ControlloCodiceIVAEuropeo = True
                    Case 9
                        If CodiceIVA Like "#########" Then ControlloCodiceIVAEuropeo = True
                    Case 10
                        If CodiceIVA Like "##########" Then ControlloCodiceIVAEuropeo = True
                End Select
            Case "RO"
                If Len(CodiceIVA) >= 2 And Len(CodiceIVA) <= 10 Then
                    Select Case Len(CodiceIVA)
                        Case 2
                            If CodiceIVA Like "##" Then ControlloCodiceIVAEuropeo = True
                        Case 3
                            If CodiceIVA Like "###" Then ControlloCodiceIVAEuropeo = True
                        Case 4
                            If CodiceIVA Like "####" Then ControlloCodiceIVAEuropeo = True
                        Case 5
                            If CodiceIVA Like "#####" Then ControlloCodiceIVAEuropeo = True
                        Case 6
                            If CodiceIVA Like "######" Then ControlloCodiceIVAEuropeo = True
                        Case 7
                            If CodiceIVA Like "#######" Then ControlloCodiceIVAEuropeo = True
                        Case 8
                            If CodiceIVA Like "########" Then ControlloCodiceIVAEuropeo = True
                        Case 9
                            If CodiceIVA Like "#########" Then ControlloCodiceIVAEuropeo = True
                        Case 10
                            If CodiceIVA Like "##########" Then ControlloCodiceIVAEuropeo = True
                    End Select
                End If
                'L'IVA DEVE ESSERE FORMATO SOLO DA CARATTERI NUMERICI  LA LUNGHEZZA PUO' ESSERE VARIABILE MA QUESTA VA ALMENO DA 2 CRATTERI FINO AD UN MASSIMO DI 10 CRATTERI   
            Case "SK"
                If CodiceIVA Like "##########" Then ControlloCodiceIVAEuropeo = True
                'L'IVA DEVE ESSERE FORMATO SOLO DA CARATTERI NUMERICI E LA LUNGHEZZA DEVE ESSERE DI 10 CRATTERI
            Case "SI"
                If CodiceIVA Like "########" Then ControlloCodiceIVAEuropeo = True
                'L'IVA DEVE ESSERE FORMATO SOLO DA CARATTERI NUMERICI E LA LUNGHEZZA DEVE ESSERE DI 8 CRATTERI   
            Case "ES"
                If CodiceIVA Like "[A-Z]########" Then ControlloCodiceIVAEuropeo = True
                If CodiceIVA Like "########[A-Z]" Then ControlloCodiceIVAEuropeo = True
                If CodiceIVA Like "[A-Z]#######[A-Z]" Then ControlloCodiceIVAEuropeo = True
                'L'IVA DEVE ESSERE FORMATO DAL CODICE NUMERICO PER IL DOC E DA UNA O DUE LETTERE DA UNO O DUE NUMERI E DA UNA LETTERA FINALE
            Case "SE"
                If CodiceIVA Like "############" Then ControlloCodiceIVAEuropeo = True
                'IN SVEZIA L'IVA E' FORMATO DA 12 CIFRE 
            Case "HU"
                If CodiceIVA Like "########" Then ControlloCodiceIVAEuropeo = True
                'L'IVA DEVE ESSERE FORMATO SOLO DA CARATTERI NUMERICI "IN UNGHERIA L'IVA E' FORMATO DA 8 CIFRE"
            Case Else
                ControlloCodiceIVAEuropeo = True
        End Select


    End Function

    Public Function FmtSQLPar(ByVal Par As String) As String
        Dim i As Integer
        i = 1
        Do While i <= Len(Par)
            If Mid(Par, i, 1) = "'" Then
                ' Each single quote is doubled and the index also skips the added quote, so the
                ' loop does not meet it again: D'Amico becomes D''Amico.
                Par = Left(Par, i) & "'" & Mid(Par, i + 1)
                i = i + 1
            End If
            i = i + 1
        Loop
        FmtSQLPar = Par
    End Function

    ''' <summary>
    ''' A "-" correction counts negatively in a TER section total (the TER dialogs and the CSV
    ''' import), as frmModello's EliminaRiga takes it off.
    ''' </summary>
    Public Function ImportoConSegno(ByVal Importo As String, ByVal Segno As String) As Double
        ImportoConSegno = CDbl(Importo)
        If Segno = "-" Then ImportoConSegno = -ImportoConSegno
    End Function

    Public Sub RiempiDataTable(ByVal Rs As ADODB.Recordset, ByVal ds As DataSet, ByVal NomeTabella As String)
        'COPIA LE RIGHE DI UN RECORDSET APERTO NELLA TABELLA NomeTabella DEL DATASET (CREANDOLA CON LE SUE COLONNE SE MANCA)
        Dim Tabella As DataTable = ds.Tables(NomeTabella)
        Dim Riga As DataRow
        Dim i As Integer
        If Tabella Is Nothing Then Tabella = ds.Tables.Add(NomeTabella)
        For i = 0 To Rs.Fields.Count - 1
            If Not Tabella.Columns.Contains(Rs.Fields(i).Name) Then
                Select Case Rs.Fields(i).Type
                    Case ADODB.DataTypeEnum.adInteger : Tabella.Columns.Add(Rs.Fields(i).Name, GetType(Integer))
                    Case ADODB.DataTypeEnum.adDouble : Tabella.Columns.Add(Rs.Fields(i).Name, GetType(Double))
                    Case ADODB.DataTypeEnum.adBoolean : Tabella.Columns.Add(Rs.Fields(i).Name, GetType(Boolean))
                    Case ADODB.DataTypeEnum.adDate : Tabella.Columns.Add(Rs.Fields(i).Name, GetType(Date))
                    Case Else : Tabella.Columns.Add(Rs.Fields(i).Name, GetType(String))
                End Select
            End If
        Next
        Do While Not Rs.EOF
            Riga = Tabella.NewRow
            For i = 0 To Rs.Fields.Count - 1
                Riga(Rs.Fields(i).Name) = Rs.Fields(i).Value
            Next
            Tabella.Rows.Add(Riga)
            Rs.MoveNext()
        Loop
        Tabella.AcceptChanges()
    End Sub

    Public Sub CreateSchemaFile(ByVal Cartella As String, ByVal NomeFile As String, ByVal NumeroColonne As Integer)
        'SCRIVE LO schema.ini CHE DESCRIVE IL FILE CSV COPIATO AL DRIVER DI TESTO: SEPARATORE ';', NESSUNA INTESTAZIONE, NumeroColonne COLONNE DI TESTO
        Dim i As Integer
        Using Schema As New StreamWriter(Cartella & "schema.ini", False)
            Schema.WriteLine("[" & NomeFile & "]")
            Schema.WriteLine("Format=Delimited(;)")
            Schema.WriteLine("ColNameHeader=False")
            Schema.WriteLine("CharacterSet=65001")
            For i = 1 To NumeroColonne
                Schema.WriteLine("Col" & i & "=F" & i & " Text")
            Next
        End Using
    End Sub

    Public Sub GestioneERRORE(ByVal NomeForm As String)
        ' Choosing No ends the whole program at once; the caller must call this before Err is
        ' cleared.
        If MsgBox("Errore N." & Err.Number & " Descrizione: " & Err.Description & " Continuare?", MsgBoxStyle.Critical + MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton1, "Errore: " & Err.Source & " " & NomeForm) = MsgBoxResult.No Then End
        On Error GoTo 0
    End Sub


End Module
