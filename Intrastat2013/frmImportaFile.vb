' Imports a fixed-width Intrastat flow file chosen by the user into database tables through the
' shared ADO connection Base. The import button calls ImportaCEE, which first runs
' ProvaLetturaFile as a quick read of the whole file and then reads the file a second time, line
' by line. The character at column 23 of each data line is the record type. Type 0 writes a header
' row to M_INTRA_FRONTESPIZIO and creates the company in Anagrafiche when it is missing. Types 1
' to 4 write detail rows, and the TIPO of the last header picks which table gets them. Values from
' each header carry over in local variables to the detail lines that follow it, so a header must
' precede its details; LNeg decodes a trailing letter in one header amount.
#Region "Option(s)"

Option Explicit On

#End Region

Imports ADODB.CursorTypeEnum
Imports ADODB.LockTypeEnum

''' <summary>
''' Only the OpenFileDialog lives at form level. Everything the import tracks from one line to the
''' next is held in locals of ImportaCEE, so each click of the import button starts over with empty
''' header values, a reference counter of 1 and no remembered company. The only outside value
''' touched is CodAnaAzienda, which is emptied before a missing company is saved.
''' </summary>
Public Class frmImportaFile

    ''' <summary>
    ''' Runs the entire import. ImportaCEE picks the file, validates it, writes the rows and reports
    ''' every outcome through message boxes, so this handler has nothing to check afterwards.
    ''' </summary>
    Private Sub cmdImportaCEE_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdImportaCEE.Click
        ImportaCEE()
    End Sub
#Region "Funzioni Private per la lettura del file"

    '***************************************
    'Funzione Privata per il test del file
    '***************************************
    Private Function ProvaLetturaFile(ByVal NF As String) As Boolean
        ' Returns True when the file opens, can be read to its end, and its first line is blank,
        ' starts with "EURO", or is exactly 75 characters long. A first line of 74 or 76
        ' characters that does not start with "EURO" shows the format warning and returns False at
        ' once. Any exception while opening or reading (a missing path or a file locked by another
        ' process, for example) is caught, shown with its message, and makes the function return
        ' False, so ImportaCEE never starts writing for a file it could not read.
        Dim blnFileValido As Boolean = True
        Dim stringa As String = ""
        Dim blnPrimaRiga As Boolean = True

        Try
            ' Using disposes the reader on every way out, including the early Return False inside
            ' the loop. The file is therefore closed again before ImportaCEE opens it a second
            ' time.
            Using sr As New System.IO.StreamReader(NF)

                ' Reading continues to the end of the file even though only the first line is
                ' measured. A read error on a later line still reaches the Catch and fails the
                ' test before anything is written.
                Do
                    stringa = sr.ReadLine
                    If Not stringa Is Nothing Then
                        If Trim(stringa) <> "" Then
                            ' A line that begins with "EURO" is a data record, and no fixed length
                            ' is required of it here. Only a line without that prefix is held to
                            ' the 75-character length of the header line that ImportaCEE expects.
                            If Mid(stringa, 1 , 4) <> "EURO" Then
                                ' blnPrimaRiga is True only on the first pass of the loop, so only the first
                                ' line read is length-checked, and only when it is non-blank and
                                ' does not start with "EURO". A blank first line skips the check
                                ' entirely. Later lines are checked again during the import.
                                If blnPrimaRiga Then
                                    ' The length is taken from the raw line, not the trimmed one,
                                    ' so trailing spaces count. A header padded with blanks to
                                    ' exactly 75 passes, while one with a single extra space
                                    ' fails.
                                    If Len(stringa) <> 75 Then
                                         MsgBox("Il file non ha le specifiche scambi.cee o non è un flusso di tipo Intrastat", MsgBoxStyle.Exclamation, "Controllo file scambi,cee")
                                         Return False
                                    End If
                                End If  
                            End If
                        End If
                    End If
                    blnPrimaRiga = False
                Loop Until stringa Is Nothing
                'Chiude il Reader
                sr.Close()
                ' Without an exception the function returns here with True. The Return after End
                ' Try is reached only after the Catch has set blnFileValido to False.
                Return blnFileValido
            End Using


        Catch ex As Exception
            ' Setting the flag here is what makes a read failure come back as False from the final
            ' Return below.
            blnFileValido = False
            MsgBox("Errore durante la lettura del file. " &  ex.Message() , MsgBoxStyle.Exclamation, "Controllo file scambi,cee")
        End Try

        Return blnFileValido
    End Function
#End Region

    '*********************************************************
    'Funzione Privata per l'importazione del file 
    '*********************************************************
    Private Sub ImportaCEE()
        ' ImportaCEE asks for a file, checks it with ProvaLetturaFile and then parses every
        ' non-blank line by fixed 1-based columns through Mid, which returns an empty string when
        ' the start column lies past the end of the line. Each type 0 line produces one header
        ' row. Each line of type 1 to 4 produces one detail row in one of eight tables. A failed
        ' format check leaves through Exit Sub. A conversion or database error anywhere in the
        ' loop ends the import in the outer Catch. In both cases this code does not undo rows
        ' already sent with Update.
        Dim NF As String = ""
        Dim IDMax As Long
        Dim blnAziendaCreata As Boolean = False
        ' Gives header rows their NRIFERIMENTO when the file has no 75-character header line. In
        ' such a file, three type 0 records get 1, 2 and 3 in file order. When Gestionale is True
        ' the number comes from the record itself, and this counter is neither read nor advanced.
        Dim lngNRiferimento As Long = 1

        ' Clearing FileName first means a cancelled dialog leaves an empty name instead of the
        ' previous choice. The check below treats that empty name as "nothing chosen".
        OpenFileDialog.FileName = "" 'Svuoto
        OpenFileDialog.Title = "Importa file scambi.cee"
        OpenFileDialog.InitialDirectory = System.Environment.GetFolderPath(System.Environment.SpecialFolder.Desktop)
        ' The DialogResult is not examined. Whether the user cancelled is read only from FileName
        ' right after the call.
        OpenFileDialog.ShowDialog()
        NF = OpenFileDialog.FileName

        ' With no file name nothing is opened, read or written, and no message is shown.
        If NF = "" Then
            Exit Sub 'Non ha scelto niente vado via
        Else
            'Ok ha scelto il il file
            'Provo se riesco a leggerlo 
            If ProvaLetturaFile(NF) Then
                'Avvio l'importazione

                Dim stringa As String = ""
                ' strRecord holds the trimmed fields of the current line in indices 1 to 21; index
                ' 0 is cleared but never filled. Each index means something different depending on
                ' the record type and on TIPO, so the whole array is emptied for each non-blank
                ' line. That keeps a short layout from picking up a leftover value from the
                ' previous line.
                Dim strRecord() As String
                Dim blnTrovatiRecord As Boolean
                Dim kk As Integer
                Dim Gestionale As Boolean
                Dim ANNO As String
                Dim TIPO As String
                ' RecCEEAnagrafica keeps five fields of the most recent 75-character header line,
                ' at indices 1, 3, 5, 7 and 8. Indices 1, 5 and 8 go into SalvaAnagrafica when a
                ' company is created in a Gestionale file. Index 3 must match a fixed 12-character
                ' pattern, and later supplies DataFile and NFile for the header rows. The values
                ' stay until the next such line overwrites them.
                Dim RecCEEAnagrafica() As String
                Dim PERIODICITA As String
                Dim PERIODO As String
                ' One recordset object serves every lookup and insert in turn. Each Open must be
                ' followed by Close before the next Open, because ADO refuses to open a recordset
                ' that is already open. RsDelegato is used only for the delegate lookup and is
                ' closed inside the branch that opened it.
                Dim RsGController As ADODB.Recordset
                Dim RsDelegato As ADODB.Recordset
                ' strCampiAnagrafica (indices 0 to 6) caches the company row read back from
                ' Anagrafiche at each header. It holds CodiceAna, RagioneSociale, Nome,
                ' DelegatoRagioneSociale, CodiceUA, SezioneDoganale and ProgressivoSede. All seven
                ' go onto the header row, and index 0 is also written as CodiceAna on every detail
                ' row until the next header refreshes it.
                Dim strCampiAnagrafica() As String
                ' PersonaCee is copied from the Persona column. It stays False when no company row
                ' is found or the column is Null, and it is reset for each header before the
                ' lookup.
                Dim PersonaCee As Boolean = False

                Try

                    ' The file is opened a second time. The earlier test only proved it could be
                    ' read and that its first line had an accepted shape; every non-EURO line is
                    ' checked again below.
                    Using sr As New System.IO.StreamReader(NF)
                        RsGController = New ADODB.Recordset
                        RsDelegato = New ADODB.Recordset
                        ' ReDim with an upper bound gives indices 0 to 8 here and 0 to 21 for
                        ' strRecord. Both arrays are created once per import and reused for every
                        ' line.
                        ReDim RecCEEAnagrafica(8)
                        ReDim strRecord(21)


                        'Inizializzo
                        TIPO = ""
                        ' TIPO, PERIODICITA, PERIODO and ANNO start empty. A detail line met
                        ' before any type 0 record therefore fails the TIPO = "C" test, goes to
                        ' the second table of its type, and is written with blank ANNO and
                        ' PERIODO.
                        PERIODICITA = ""
                        PERIODO = ""
                        ANNO = ""
                        ReDim strCampiAnagrafica(6)

                        blnTrovatiRecord = False            'Booleano appoggio se ci sono record
                        IDMax = 0
                        ' Gestionale starts False and becomes True at the first valid 75-character
                        ' header line. Nothing resets it, so from that point on every header row
                        ' in the import takes NRIFERIMENTO, DataFile and NFile from the file
                        ' instead of from lngNRiferimento.
                        Gestionale = False

                        ' Blank lines are skipped without being counted. The loop ends when
                        ' ReadLine returns Nothing at the end of the stream.
                        Do
                            stringa = sr.ReadLine
                            If Not stringa Is Nothing Then
                                If Trim(stringa) <> "" Then
                                    ' A non-blank line that does not start with "EURO" is accepted
                                    ' only if it is a 75-character header line whose name field
                                    ' matches the pattern and which is followed at once by an EURO
                                    ' line. That EURO line replaces stringa, so every line that
                                    ' reaches the record parsing below begins with "EURO", whether
                                    ' or not a header line came before it.
                                    If Mid(stringa, 1, 4) <> "EURO" Then
                                        ' Exit Sub inside Using still closes the reader. Rows
                                        ' already written for earlier lines of this file stay as
                                        ' they are, because nothing here removes them.
                                        If Len(stringa) <> 75 Then
                                            MsgBox("Il file non ha le specifiche scambi.cee o non è un flusso di tipo Intrastat", MsgBoxStyle.Exclamation, "Controllo file scambi,cee")
                                            Exit Sub
                                        Else
                                            ' Header line columns: 1-4, 17-28, 41-46, 51-66 and
                                            ' 67-69, each one trimmed. Trimming matters for index
                                            ' 3, because a name shorter than 12 characters padded
                                            ' with spaces then fails the 12-character pattern.
                                            RecCEEAnagrafica(1) = Trim(Mid(stringa, 1, 4))
                                            RecCEEAnagrafica(3) = Trim(Mid(stringa, 17, 12))
                                            RecCEEAnagrafica(5) = Trim(Mid(stringa, 41, 6))
                                            RecCEEAnagrafica(7) = Trim(Mid(stringa, 51, 16))
                                            RecCEEAnagrafica(8) = Trim(Mid(stringa, 67, 3))

                                            If RecCEEAnagrafica(3) Like "????????.I??" Then
                                            Else
                                                MsgBox("Il file non ha le specifiche scambi.cee o non è un flusso di tipo Intrastat", MsgBoxStyle.Exclamation, "Controllo file scambi,cee")
                                                Exit Sub
                                            End If
                                            Gestionale = True

                                            'Rileggo Per avere le intestazioni della mia fornitura
                                            stringa = sr.ReadLine
                                            ' When the header line is the last line of the file,
                                            ' ReadLine returns Nothing. Mid of Nothing gives an
                                            ' empty string, which is not "EURO", so the format
                                            ' warning appears and the import stops.
                                            If Mid(stringa, 1, 4) <> "EURO" Then
                                                MsgBox("Il file non ha le specifiche scambi.cee o non è un flusso di tipo Intrastat", MsgBoxStyle.Exclamation, "Controllo file scambi,cee")
                                                Exit Sub
                                            End If
                                        End If
                                    End If
                                    ' The array is cleared again for every non-blank line. Each
                                    ' branch below fills only the indices its own layout uses.
                                    For kk = 0 To 21
                                        strRecord(kk) = ""
                                    Next

                                    'Scatta un valore booleano
                                    blnTrovatiRecord = True

                                    ' Every record shares this prefix: columns 1-5, 6-16, 17-22,
                                    ' and column 23 for the record type. Column 17-22 (index 3) is
                                    ' the value that becomes NRIFERIMENTO for a header in a
                                    ' Gestionale file.
                                    strRecord(1) = Trim(Mid(stringa, 1, 5))        'Campo 1 
                                    strRecord(2) = Trim(Mid(stringa, 6, 11))       'Campo 2 
                                    strRecord(3) = Trim(Mid(stringa, 17, 6))       'Campo 3
                                    strRecord(4) = Trim(Mid(stringa, 23, 1))       'Campo 4
                                    ' Record types "0" to "4" each write one row. A line with any
                                    ' other character in column 23 writes nothing and is skipped
                                    ' without a message, yet it still counts as a found record for
                                    ' the closing message.
                                    Select Case strRecord(4)
                                        Case "0"
                                            ' The header layout runs from column 24 to column 130.
                                            ' Its amounts come in pairs of a 5-character count and
                                            ' a 13-character amount, which are indices 14 to 21.
                                            strRecord(5) = Trim(Mid(stringa, 24, 5))    'Campo 5 
                                            strRecord(6) = Trim(Mid(stringa, 29, 1))    'Campo 6 
                                            ' TIPO, ANNO, PERIODICITA and PERIODO are copied out
                                            ' of strRecord, because strRecord is cleared on the
                                            ' next line while the detail branches still need these
                                            ' four values.
                                            TIPO = strRecord(6)
                                            strRecord(7) = Trim(Mid(stringa, 30, 2))    'Campo 7 
                                            ANNO = strRecord(7)
                                            strRecord(8) = Trim(Mid(stringa, 32, 1))    'Campo 8  
                                            PERIODICITA = strRecord(8)
                                            strRecord(9) = Trim(Mid(stringa, 33, 2))    'Campo 9
                                            PERIODO = strRecord(9)
                                            ' Index 10 (columns 35-45) is the company VAT number,
                                            ' used to find or create the company. Index 13
                                            ' (columns 48-58) is the delegate VAT number.
                                            strRecord(10) = Trim(Mid(stringa, 35, 11))  'Campo 10
                                            strRecord(11) = Trim(Mid(stringa, 46, 1))   'Campo 11
                                            strRecord(12) = Trim(Mid(stringa, 47, 1))   'Campo 12
                                            strRecord(13) = Trim(Mid(stringa, 48, 11))  'Campo 13
                                            strRecord(14) = Trim(Mid(stringa, 59, 5))   'Campo 14
                                            strRecord(15) = Trim(Mid(stringa, 64, 13))  'Campo 15
                                            strRecord(16) = Trim(Mid(stringa, 77, 5))   'Campo 16
                                            strRecord(17) = Trim(Mid(stringa, 82, 13))  'Campo 17
                                            strRecord(18) = Trim(Mid(stringa, 95, 5))   'Campo 18
                                            strRecord(19) = Trim(Mid(stringa, 100, 13)) 'Campo 19
                                            strRecord(20) = Trim(Mid(stringa, 113, 5))  'Campo 20
                                            strRecord(21) = Trim(Mid(stringa, 118, 13)) 'Campo 21

                                            ' Clearing the cache matters when this header's
                                            ' company cannot be read back. Without it, the header
                                            ' and its details would be stamped with the previous
                                            ' header's company code and names.
                                            For kk = 0 To 6
                                                strCampiAnagrafica(kk) = ""
                                            Next

                                            PersonaCee = False
                                            ' Doubling any single quote keeps the VAT value inside
                                            ' the SQL string literal. For example O'X becomes
                                            ' 'O''X' in the query, and the quote cannot end the
                                            ' literal early. The cursor is forward-only and
                                            ' read-only because this query only checks whether the
                                            ' company exists.
                                            RsGController.Open("SELECT * FROM Anagrafiche WHERE PartitaIVA='" & Replace(strRecord(10), "'", "''") & "'", Base, adOpenForwardOnly, adLockReadOnly)
                                            ' A company that already exists is not touched. The
                                            ' Anagrafiche write below happens only when no row has
                                            ' this PartitaIVA.
                                            If RsGController.EOF Then
                                                ' The shared CodAnaAzienda is emptied before any
                                                ' SalvaAnagrafica call in this branch, so none of
                                                ' those calls sees a code left over from earlier
                                                ' work.
                                                CodAnaAzienda = ""
                                                ' A delegate VAT number made entirely of zeros
                                                ' counts as no delegate. For example, "00000000000"
                                                ' becomes empty and goes through the no-delegate
                                                ' branch with an empty delegate argument. Note that
                                                ' the comparison is made on the trimmed value.
                                                If strRecord(13) = "00000000000" Then strRecord(13) = ""
                                                If strRecord(13) <> "" Then
                                                    ' Looks for any existing company record that already
                                                    ' names this delegate VAT number. It is used to
                                                    ' borrow the delegate's name and customs fields for
                                                    ' the new company.
                                                    RsDelegato.Open("SELECT * FROM Anagrafiche WHERE DelegatoPartitaIVA='" & Replace(strRecord(13), "'", "''") & "'", Base, adOpenForwardOnly, adLockReadOnly)
                                                    If RsDelegato.EOF Then
                                                        'Salvo anagrafica azienda
                                                        If Not Gestionale Then
                                                            SalvaAnagrafica("", "", "IT", strRecord(10), False, "", "IT", strRecord(13), "", "", "")
                                                            ' blnAziendaCreata marks that at least one company was
                                                            ' created without a company name. This switches the
                                                            ' closing message to the one explaining how to fill
                                                            ' the name in later.
                                                            blnAziendaCreata = True
                                                        Else
                                                            ' In a Gestionale file the header line's fields 1, 5
                                                            ' and 8 are passed in the last three argument
                                                            ' positions. These are the same positions that
                                                            ' receive CodiceUA, SezioneDoganale and
                                                            ' ProgressivoSede in the non-Gestionale call below.
                                                            ' The delegate name argument is left empty.
                                                            SalvaAnagrafica("", "", "IT", strRecord(10), False, "", "IT", strRecord(13), RecCEEAnagrafica(1), RecCEEAnagrafica(5), RecCEEAnagrafica(8))
                                                            blnAziendaCreata = True
                                                        End If
                                                    Else
                                                        If Not Gestionale Then
                                                            ' The delegate's name and its three customs fields
                                                            ' are copied from the first matching Anagrafiche
                                                            ' row. This copy happens only in a non-Gestionale
                                                            ' file; a Gestionale file uses the header line
                                                            ' values even when such a row exists.
                                                            SalvaAnagrafica("", "", "IT", strRecord(10), False, RsDelegato.Fields("DelegatoRagioneSociale").value, "IT", strRecord(13), RsDelegato.Fields("CodiceUA").value, RsDelegato.Fields("SezioneDoganale").value, RsDelegato.Fields("ProgressivoSede").value)
                                                            blnAziendaCreata = True
                                                        Else
                                                            SalvaAnagrafica("", "", "IT", strRecord(10), False, "", "IT", strRecord(13), RecCEEAnagrafica(1), RecCEEAnagrafica(5), RecCEEAnagrafica(8))
                                                            blnAziendaCreata = True
                                                        End If
                                                    End If
                                                    ' Closed here, inside the branch that opened it, so
                                                    ' the next header can open RsDelegato again.
                                                    RsDelegato.Close()
                                                Else
                                                    'Salvo anagrafica azienda
                                                    If Not Gestionale Then
                                                        ' With no delegate VAT number in the record, the
                                                        ' company is saved with only its own VAT number and
                                                        ' the "IT" prefixes. In a Gestionale file the header
                                                        ' line fields are added as well.
                                                        SalvaAnagrafica("", "", "IT", strRecord(10), False, "", "IT", strRecord(13), "", "", "")
                                                        blnAziendaCreata = True
                                                    Else
                                                        SalvaAnagrafica("", "", "IT", strRecord(10), False, "", "IT", strRecord(13), RecCEEAnagrafica(1), RecCEEAnagrafica(5), RecCEEAnagrafica(8))
                                                        blnAziendaCreata = True
                                                    End If
                                                End If

                                            End If
                                            ' Closed on both paths, found and not found, so that
                                            ' the same object can be reopened for the read-back
                                            ' just below.
                                            RsGController.Close()

                                            'REcupero Ragione Sociale Partita IVA e se persona
                                            RsGController.Open("SELECT * FROM Anagrafiche WHERE PartitaIVA='" & Replace(strRecord(10), "'", "''") & "'", Base, adOpenForwardOnly, adLockReadOnly)
                                            If Not RsGController.EOF Then
                                                ' Each IsDBNull check leaves the cached value as ""
                                                ' for a Null column. That way the header row
                                                ' receives an empty string rather than DBNull for
                                                ' that field.
                                                If Not IsDBNull(RsGController.Fields("CodiceAna").value) Then strCampiAnagrafica(0) = RsGController.Fields("CodiceAna").value
                                                If Not IsDBNull(RsGController.Fields("RagioneSociale").value) Then strCampiAnagrafica(1) = RsGController.Fields("RagioneSociale").value
                                                If Not IsDBNull(RsGController.Fields("Nome").value) Then strCampiAnagrafica(2) = RsGController.Fields("Nome").value
                                                If Not IsDBNull(RsGController.Fields("Persona").value) Then PersonaCee = RsGController.Fields("Persona").value
                                                If Not IsDBNull(RsGController.Fields("DelegatoRagioneSociale").value) Then strCampiAnagrafica(3) = RsGController.Fields("DelegatoRagioneSociale").value
                                                If Not IsDBNull(RsGController.Fields("CodiceUA").value) Then strCampiAnagrafica(4) = RsGController.Fields("CodiceUA").value
                                                If Not IsDBNull(RsGController.Fields("SezioneDoganale").value) Then strCampiAnagrafica(5) = RsGController.Fields("SezioneDoganale").value
                                                If Not IsDBNull(RsGController.Fields("ProgressivoSede").value) Then strCampiAnagrafica(6) = RsGController.Fields("ProgressivoSede").value
                                            End If
                                            RsGController.Close()

                                            'Flussi intestato scambi
                                            RsGController.Open("SELECT * FROM M_INTRA_FRONTESPIZIO", Base, adOpenKeyset, adLockOptimistic)
                                            RsGController.AddNew()
                                            ' Company identity comes from the read-back cache. The
                                            ' two VAT numbers come straight from the record and
                                            ' are given the fixed "IT" prefix.
                                            RsGController.Fields("CodiceAna").value = strCampiAnagrafica(0)
                                            RsGController.Fields("RagioneSociale").value = strCampiAnagrafica(1)
                                            RsGController.Fields("Nome").value = strCampiAnagrafica(2)
                                            RsGController.Fields("PartitaIVASigla").value = "IT"
                                            RsGController.Fields("PartitaIVA").value = strRecord(10)
                                            RsGController.Fields("Persona").value = PersonaCee
                                            RsGController.Fields("DelegatoRagioneSociale").value = strCampiAnagrafica(3)
                                            RsGController.Fields("DelegatoPartitaIVASigla").value = "IT"
                                            RsGController.Fields("DelegatoPartitaIVA").value = strRecord(13)
                                            RsGController.Fields("CodiceUA").value = strCampiAnagrafica(4)
                                            RsGController.Fields("SezioneDoganale").value = strCampiAnagrafica(5)
                                            RsGController.Fields("ProgressivoSede").value = strCampiAnagrafica(6)

                                            ' Period data is stored exactly as read: TIPO and
                                            ' PERIODICITA as single characters, ANNO and PERIODO
                                            ' as two characters each.
                                            RsGController.Fields("TIPO").value = strRecord(6)                                         'Tipo Modello Dichiarativo
                                            RsGController.Fields("ANNO").value = strRecord(7)                                         'Anno
                                            RsGController.Fields("PERIODICITA").value = strRecord(8)                                  'Periodicità
                                            RsGController.Fields("PERIODO").value = strRecord(9)                                      'Periodo
                                            RsGController.Fields("CONTENUTOELENCHI").value = strRecord(11)                            'Contenuto del file
                                            RsGController.Fields("CASIPARTICOLARI").value = strRecord(12)                             'Casi Particolari
                                            RsGController.Fields("DelegatoPartitaIVA").value = strRecord(13)                          'PArtita iva Delegato
                                            ' The counts and amounts go through CInt and CLng,
                                            ' which ignore leading zeros: "00012" becomes 12 and
                                            ' "0000000045000" becomes 45000. A blank count has no
                                            ' default, so the conversion raises an error and the
                                            ' outer Catch ends the import.
                                            RsGController.Fields("NRIGHE1").value = CInt(strRecord(14))
                                            RsGController.Fields("AMMONTARERIGHE1").value = CLng(strRecord(15))
                                            RsGController.Fields("NRIGHE2").value = CInt(strRecord(16))
                                            ' When the last character of the second amount is not
                                            ' a digit, that character encodes the final digit and
                                            ' makes the value negative. For "000000000123q", Left
                                            ' drops the "q" to give "000000000123", LNeg maps "q"
                                            ' to "1", and the joined "0000000001231" becomes 1231
                                            ' and then -1231.
                                            If Not IsNumeric(Microsoft.VisualBasic.Right(strRecord(17), 1)) Then
                                                RsGController.Fields("AMMONTARERIGHE2").value = (CLng(Microsoft.VisualBasic.Left(strRecord(17), Len(strRecord(17)) - 1) & LNeg(strRecord(17))) * -1)
                                            Else
                                                RsGController.Fields("AMMONTARERIGHE2").value = CLng(strRecord(17))
                                            End If
                                            RsGController.Fields("NRIGHE3").value = CInt(strRecord(18))
                                            RsGController.Fields("AMMONTARERIGHE3").value = CLng(strRecord(19))
                                            RsGController.Fields("NRIGHE4").value = CInt(strRecord(20))
                                            RsGController.Fields("AMMONTARERIGHE4").value = CLng(strRecord(21))

                                            If Gestionale Then
                                                ' NRIFERIMENTO is taken from columns 17-22 of the
                                                ' EURO header record. For example, "000004" is
                                                ' stored as 4.
                                                RsGController.Fields("NRIFERIMENTO").value = CLng(strRecord(3))
                                                ' The date is built from characters 7-8 as the day
                                                ' and 5-6 as the month, with the year fixed at 2013.
                                                ' For "AB120315.I01" this gives "15/03/2013". IsDate
                                                ' and CDate read the text under the current
                                                ' culture's date order. When the text is not a date,
                                                ' the current date and time is stored instead.
                                                If IsDate(Mid(RecCEEAnagrafica(3), 7, 2) & "/" & Mid(RecCEEAnagrafica(3), 5, 2) & "/2013") Then
                                                    RsGController.Fields("DataFile").value = CDate(Mid(RecCEEAnagrafica(3), 7, 2) & "/" & Mid(RecCEEAnagrafica(3), 5, 2) & "/2013")
                                                Else
                                                    RsGController.Fields("DataFile").value = Now()
                                                End If

                                                ' Characters 11-12 of the same field give the file
                                                ' number: "AB120315.I01" yields "01" and stores 1.
                                                ' Two non-numeric characters store 1 as well.
                                                If IsNumeric(Mid(RecCEEAnagrafica(3), 11, 2)) Then
                                                    RsGController.Fields("NFile").value = CInt(Mid(RecCEEAnagrafica(3), 11, 2))
                                                Else
                                                    RsGController.Fields("NFile").value = 1
                                                End If
                                            Else
                                                ' In a file without a header line the reference is
                                                ' the running count of type 0 records. It is
                                                ' advanced after use, so the next header gets the
                                                ' following number.
                                                RsGController.Fields("NRIFERIMENTO").value = lngNRiferimento
                                                lngNRiferimento = lngNRiferimento + 1
                                            End If

                                            ' This fixed text is written on header rows and on
                                            ' both type 1 tables. The type 2, 3 and 4 inserts do
                                            ' not set TipoCompilazione.
                                            RsGController.Fields("TipoCompilazione").value = "Nessun controllo"

                                            RsGController.Update()

                                            ' IDMax is taken from this header row once Update has
                                            ' stored it, and written as ID on every following
                                            ' detail record (types 1 to 4) until the next type 0
                                            ' record replaces it. Detail lines that come before any
                                            ' header get the initial 0.
                                            IDMax = RsGController.Fields("ID").value
                                            ' Closing frees the shared recordset before the next
                                            ' line runs. The ID has already been copied into
                                            ' IDMax, so the row no longer needs to be open.
                                            RsGController.Close()

                                        Case "1"
                                            ' TIPO comes from the most recent type 0 record. The
                                            ' value "C" sends the detail to the M_INTRA_1_* table
                                            ' of this record type; any other value, including an
                                            ' empty one, sends it to the M_INTRA_2_* table.
                                            If TIPO = "C" Then
                                                'Quadro C
                                                For kk = 5 To 17
                                                    strRecord(kk) = ""
                                                Next

                                                ' Type 1 layout with TIPO "C": columns 24-28
                                                ' progressive, 29-30 state, 31-42 VAT code, 43-55
                                                ' euro amount, 56 operation code and 57-64
                                                ' nomenclature. Columns 65-103 are read only for
                                                ' monthly periodicity.
                                                strRecord(5) = Trim(Mid(stringa, 24, 5))   'PROGRESSIVO NEL FILE
                                                strRecord(6) = Trim(Mid(stringa, 29, 2))   'Sigla Stato
                                                strRecord(7) = Trim(Mid(stringa, 31, 12))   'Codice IVA
                                                strRecord(8) = Trim(Mid(stringa, 43, 13))   'Ammontare in Euro
                                                strRecord(9) = Trim(Mid(stringa, 56, 1))   'Codice Operazione
                                                strRecord(10) = Trim(Mid(stringa, 57, 8))   'codice nomenclatura combinata
                                                ' When PERIODICITA is anything other than "M", the
                                                ' monthly-only fields stay empty. The numeric ones
                                                ' are then written as 0 and the text ones as empty
                                                ' strings.
                                                If PERIODICITA = "M" Then
                                                    strRecord(11) = Trim(Mid(stringa, 65, 10))   'Massa netta
                                                    strRecord(12) = Trim(Mid(stringa, 75, 10))   'Unita supplementari
                                                    strRecord(13) = Trim(Mid(stringa, 85, 13))   'Valore statistico
                                                    strRecord(14) = Trim(Mid(stringa, 98, 1))    'Condizioni di consegna
                                                    strRecord(15) = Trim(Mid(stringa, 99, 1))    'Modalita di trasporto
                                                    strRecord(16) = Trim(Mid(stringa, 100, 2))   'paese destinazione
                                                    strRecord(17) = Trim(Mid(stringa, 102, 2))   'paese di origine
                                                End If

                                                'Carico e scrivo il file C1 BIS Base

                                                RsGController.Open("SELECT * FROM M_INTRA_1_BIS", Base, adOpenKeyset, adLockPessimistic)
                                                RsGController.AddNew()

                                                ' Writing the last header's ID here links this
                                                ' detail row to the header row that was inserted
                                                ' before it.
                                                RsGController.Fields("ID").value = IDMax

                                                RsGController.Fields("CodiceAna").value = strCampiAnagrafica(0)
                                                RsGController.Fields("ANNO").value = ANNO
                                                RsGController.Fields("PERIODO").value = PERIODO

                                                'Record C1 BIS BASE

                                                RsGController.Fields("C01PROGRESSIVO").value = CLng(strRecord(5))
                                                RsGController.Fields("C02STATO").value = strRecord(6)
                                                RsGController.Fields("C03CODICEIVA").value = strRecord(7)

                                                ' CLng cannot convert an empty string. Each optional
                                                ' numeric field is therefore set to "0" first, so a
                                                ' blank amount is stored as 0 instead of stopping
                                                ' the import.
                                                If strRecord(8) = "" Then strRecord(8) = "0"
                                                RsGController.Fields("C04AMMONTAREEURO").value = CLng(strRecord(8))

                                                RsGController.Fields("C05NATURATRANS").value = strRecord(9)
                                                RsGController.Fields("C06NOMENCLATURA").value = strRecord(10)

                                                If strRecord(11) = "" Then strRecord(11) = "0"
                                                RsGController.Fields("C07MASSANETTA").value = CLng(strRecord(11))

                                                If strRecord(12) = "" Then strRecord(12) = "0"
                                                RsGController.Fields("C08UNITASUPPLEMENTARI").value = CLng(strRecord(12))

                                                If strRecord(13) = "" Then strRecord(13) = "0"
                                                RsGController.Fields("C09VALSTATEURO").value = CLng(strRecord(13))

                                                RsGController.Fields("C10CONCONS").value = strRecord(14)

                                                If strRecord(15) = "" Then strRecord(15) = "0"
                                                RsGController.Fields("C11MODOTRASP").value = CLng(strRecord(15))

                                                RsGController.Fields("C12PAESEDEST").value = strRecord(16)
                                                RsGController.Fields("C13PROVORIG").value = strRecord(17)
                                                RsGController.Fields("TipoCompilazione").value = "Nessun controllo"
                                                
                                                RsGController.Update()
                                                RsGController.Close()

                                            Else
                                                For kk = 5 To 19
                                                    strRecord(kk) = ""
                                                Next
                                                ' The layout without TIPO "C" has an extra
                                                ' 13-character currency amount at columns 56-68.
                                                ' That moves every later field 13 columns to the
                                                ' right compared with the "C" layout: the nature
                                                ' code goes to 69 and the nomenclature to 70-77.
                                                strRecord(5) = Trim(Mid(stringa, 24, 5))   'PROGRESSIVO NEL FILE
                                                strRecord(6) = Trim(Mid(stringa, 29, 2))   'Sigla Stato
                                                strRecord(7) = Trim(Mid(stringa, 31, 12))  'Codice IVA    
                                                strRecord(8) = Trim(Mid(stringa, 43, 13))  'Ammontare in Euro
                                                strRecord(9) = Trim(Mid(stringa, 56, 13))  'Ammontare in Valuta
                                                strRecord(10) = Trim(Mid(stringa, 69, 1))  'Natura Transazione
                                                strRecord(11) = Trim(Mid(stringa, 70, 8))  'codice nomenclatura combinata
                                                ' The monthly-only block here covers columns 78-118
                                                ' and ends with three two-character country codes.
                                                If PERIODICITA = "M" Then
                                                    strRecord(12) = Trim(Mid(stringa, 78, 10))  'Massa Netta
                                                    strRecord(13) = Trim(Mid(stringa, 88, 10))  'Unita supplementari
                                                    strRecord(14) = Trim(Mid(stringa, 98, 13))  'Valore Statistico
                                                    strRecord(15) = Trim(Mid(stringa, 111, 1))  'Condizioni di consegna
                                                    strRecord(16) = Trim(Mid(stringa, 112, 1))  'Modalita Trasporto
                                                    strRecord(17) = Trim(Mid(stringa, 113, 2))  'paese provenienza(PAESE ACQUISTO)
                                                    strRecord(18) = Trim(Mid(stringa, 115, 2))  'paese origine (PAESE ORIGINE)
                                                    strRecord(19) = Trim(Mid(stringa, 117, 2))  'paese destinazione
                                                End If

                                                'Carico e scrivo record C2 BIS BASE
                                                RsGController.Open("SELECT * FROM M_INTRA_2_BIS", Base, adOpenKeyset, adLockPessimistic)
                                                RsGController.AddNew()

                                                RsGController.Fields("ID").value = IDMax

                                                RsGController.Fields("CodiceAna").value = strCampiAnagrafica(0)
                                                RsGController.Fields("ANNO").value = ANNO
                                                RsGController.Fields("PERIODO").value = PERIODO


                                                RsGController.Fields("C01PROGRESSIVO").value = CLng(strRecord(5))
                                                RsGController.Fields("C02STATO").value = strRecord(6)
                                                RsGController.Fields("C03CODICEIVA").value = strRecord(7)

                                                If strRecord(8) = "" Then strRecord(8) = "0"
                                                RsGController.Fields("C04AMMONTAREEURO").value = CLng(strRecord(8))

                                                If strRecord(9) = "" Then strRecord(9) = "0"
                                                ' When StatoConValutaEuro returns True for the state
                                                ' code in index 6, the currency amount is forced to
                                                ' 0, whatever the file holds. The check runs after
                                                ' the blank default, so the stored value is 0 either
                                                ' way.
                                                If StatoConValutaEuro(strRecord(6)) Then strRecord(9) = "0"
                                                RsGController.Fields("C05AMMONTAREVALUTA").value = CLng(strRecord(9))

                                                RsGController.Fields("C06NATURATRANS").value = strRecord(10)
                                                RsGController.Fields("C07NOMENCLATURA").value = strRecord(11)

                                                If strRecord(12) = "" Then strRecord(12) = "0"
                                                RsGController.Fields("C08MASSANETTA").value = CLng(strRecord(12))

                                                If strRecord(13) = "" Then strRecord(13) = "0"
                                                RsGController.Fields("C09UNITASUPPLEMENTARI").value = CLng(strRecord(13))


                                                If strRecord(14) = "" Then strRecord(14) = "0"
                                                RsGController.Fields("C10VALSTATEURO").value = CLng(strRecord(14))

                                                RsGController.Fields("C11CONCONS").value = strRecord(15)

                                                If strRecord(16) = "" Then strRecord(16) = "0"
                                                RsGController.Fields("C12MODOTRASP").value = CLng(strRecord(16))

                                                RsGController.Fields("C13PAESEPROV").value = strRecord(17)
                                                RsGController.Fields("C14PROVORIG").value = strRecord(18)
                                                RsGController.Fields("C15PROVDEST").value = strRecord(19)

                                                RsGController.Fields("TipoCompilazione").value = "Nessun controllo"

                                                RsGController.Update()
                                                RsGController.Close()
                                            End If

                                        ' Type 2 lines carry the month, quarter and two-digit year
                                        ' of a period, plus a sign character stored apart from the
                                        ' amount.
                                        Case "2"
                                            If TIPO = "C" Then

                                                For kk = 5 To 15
                                                    strRecord(kk) = ""
                                                Next

                                                ' TIPO "C" layout: columns 24-28 progressive, 29-30
                                                ' month, 31 quarter, 32-33 year, 34-35 state, 36-47
                                                ' VAT code, 48 sign, 49-61 euro amount, 62 nature
                                                ' and 63-70 nomenclature. Only monthly files also
                                                ' read 71-83.
                                                strRecord(5) = Trim(Mid(stringa, 24, 5))    'PROGRESSIVO NEL FILE 
                                                strRecord(6) = Trim(Mid(stringa, 29, 2))    'MESE
                                                strRecord(7) = Trim(Mid(stringa, 31, 1))    'Trimestre
                                                strRecord(8) = Trim(Mid(stringa, 32, 2))    'Anno
                                                strRecord(9) = Trim(Mid(stringa, 34, 2))    'Sigla Stato
                                                strRecord(10) = Trim(Mid(stringa, 36, 12))  'Codice IVA
                                                strRecord(11) = Trim(Mid(stringa, 48, 1))   'Segno algebrico
                                                strRecord(12) = Trim(Mid(stringa, 49, 13))  'Ammontare in Euro
                                                strRecord(13) = Trim(Mid(stringa, 62, 1))   'Natura Transazione
                                                strRecord(14) = Trim(Mid(stringa, 63, 8))   'codice nomenclatura combinata
                                                If PERIODICITA = "M" Then
                                                    strRecord(15) = Trim(Mid(stringa, 71, 13))   'Valore Statistico
                                                End If

                                                'Inizio gestione del record
                                                'Carico e scrivo record C1 Ter Base
                                                RsGController.Open("SELECT * FROM M_INTRA_1_TER", Base, adOpenKeyset, adLockPessimistic)
                                                RsGController.AddNew()

                                                RsGController.Fields("ID").value = IDMax

                                                RsGController.Fields("CodiceAna").value = strCampiAnagrafica(0)
                                                RsGController.Fields("ANNO").value = ANNO
                                                RsGController.Fields("PERIODO").value = PERIODO


                                                RsGController.Fields("C01PROGRESSIVO").value = CLng(strRecord(5))


                                                ' A blank month, quarter or year is stored as 0. A
                                                ' monthly line therefore usually shows a quarter of
                                                ' 0, and a quarterly one a month of 0.
                                                If strRecord(6) = "" Then strRecord(6) = "0"
                                                RsGController.Fields("C02MESE").value = CInt(strRecord(6))

                                                If strRecord(7) = "" Then strRecord(7) = "0"
                                                RsGController.Fields("C03TRIMESTRE").value = CInt(strRecord(7))

                                                If strRecord(8) = "" Then strRecord(8) = "0"
                                                RsGController.Fields("C04ANNO").value = CInt(strRecord(8))

                                                RsGController.Fields("C05STATO").value = strRecord(9)
                                                RsGController.Fields("C06CODICEIVA").value = strRecord(10)
                                                ' The sign is stored as the raw character, and the
                                                ' euro amount below is converted from its digits
                                                ' alone. The amount column therefore never holds a
                                                ' negative value; a reader must combine it with
                                                ' C07SEGNO.
                                                RsGController.Fields("C07SEGNO").value = strRecord(11)


                                                If strRecord(12) = "" Then strRecord(12) = "0"
                                                RsGController.Fields("C08AMMONTAREEURO").value = CLng(strRecord(12))

                                                RsGController.Fields("C09NATURATRANS").value = strRecord(13)
                                                RsGController.Fields("C10NOMENCLATURA").value = strRecord(14)

                                                If strRecord(15) = "" Then strRecord(15) = "0"
                                                RsGController.Fields("C11VALSTATEURO").value = CLng(strRecord(15))

                                                RsGController.Update()
                                                RsGController.Close()

                                            Else
                                                For kk = 5 To 16
                                                    strRecord(kk) = ""
                                                Next
                                                ' The layout without TIPO "C" inserts a 13-character
                                                ' currency amount at columns 62-74. Nature moves to
                                                ' 75, nomenclature to 76-83, and the monthly
                                                ' statistical value to 84-96.
                                                strRecord(5) = Trim(Mid(stringa, 24, 5))    'PROGRESSIVO NEL FILE
                                                strRecord(6) = Trim(Mid(stringa, 29, 2))    'MESE
                                                strRecord(7) = Trim(Mid(stringa, 31, 1))    'Trimestre
                                                strRecord(8) = Trim(Mid(stringa, 32, 2))    'ANNO
                                                strRecord(9) = Trim(Mid(stringa, 34, 2))    'Stato
                                                strRecord(10) = Trim(Mid(stringa, 36, 12))  'Codice IVA
                                                strRecord(11) = Trim(Mid(stringa, 48, 1))   'SEGNO
                                                strRecord(12) = Trim(Mid(stringa, 49, 13))  'Ammontare euro
                                                strRecord(13) = Trim(Mid(stringa, 62, 13))  'Ammontare valutaù
                                                strRecord(14) = Trim(Mid(stringa, 75, 1))   'Natura transazione
                                                strRecord(15) = Trim(Mid(stringa, 76, 8))   'CODICE NOMENCLATURA COMBINATA
                                                If PERIODICITA = "M" Then
                                                    strRecord(16) = Trim(Mid(stringa, 84, 13))  'Valore Statistico
                                                End If

                                                'Carico e scrivo record C2 ter Base
                                                RsGController.Open("SELECT * FROM M_INTRA_2_TER", Base, adOpenKeyset, adLockPessimistic)
                                                RsGController.AddNew()

                                                RsGController.Fields("ID").value = IDMax

                                                RsGController.Fields("CodiceAna").value = strCampiAnagrafica(0)
                                                RsGController.Fields("ANNO").value = ANNO
                                                RsGController.Fields("PERIODO").value = PERIODO


                                                RsGController.Fields("C01PROGRESSIVO").value = CLng(strRecord(5))


                                                If strRecord(6) = "" Then strRecord(6) = "0"
                                                RsGController.Fields("C02MESE").value = CInt(strRecord(6))

                                                If strRecord(7) = "" Then strRecord(7) = "0"
                                                RsGController.Fields("C03TRIMESTRE").value = CInt(strRecord(7))

                                                If strRecord(8) = "" Then strRecord(8) = "0"
                                                RsGController.Fields("C04ANNO").value = CInt(strRecord(8))

                                                RsGController.Fields("C05STATO").value = strRecord(9)
                                                RsGController.Fields("C06CODICEIVA").value = strRecord(10)
                                                RsGController.Fields("C07SEGNO").value = strRecord(11)

                                                If strRecord(12) = "" Then strRecord(12) = "0"
                                                RsGController.Fields("C08AMMONTAREEURO").value = CLng(strRecord(12))

                                                If strRecord(13) = "" Then strRecord(13) = "0"
                                                ' In this layout the state code sits in index 9, so
                                                ' that index is what StatoConValutaEuro receives. A
                                                ' True result stores the currency amount as 0.
                                                If StatoConValutaEuro(strRecord(9)) Then strRecord(13) = "0"
                                                RsGController.Fields("C09AMMONTAREVALUTA").value = CLng(strRecord(13))

                                                RsGController.Fields("C10NATURATRANS").value = strRecord(14)
                                                RsGController.Fields("C11NOMENCLATURA").value = strRecord(15)

                                                If strRecord(16) = "" Then strRecord(16) = "0"
                                                RsGController.Fields("C12VALSTATEURO").value = CLng(strRecord(16))

                                                RsGController.Update()
                                                RsGController.Close()
                                            End If

                                        ' Type 3 lines describe invoices for services. The number,
                                        ' date, service code, the two modality codes and the
                                        ' payment country are stored per line.
                                        Case "3"
                                            If TIPO = "C" Then
                                                'Quadro C

                                                For kk = 5 To 14
                                                    strRecord(kk) = ""
                                                Next

                                                ' TIPO "C" layout: columns 24-28 progressive, 29-30
                                                ' state, 31-42 VAT code, 43-55 euro amount, 56-70
                                                ' invoice numbers, 71-76 invoice date, 77-82 service
                                                ' code, 83 supply mode, 84 collection mode and 85-86
                                                ' payment country.
                                                strRecord(5) = Trim(Mid(stringa, 24, 5))     'PROGRESSIVO
                                                strRecord(6) = Trim(Mid(stringa, 29, 2))     'Stato
                                                strRecord(7) = Trim(Mid(stringa, 31, 12))    'Codice IVA
                                                strRecord(8) = Trim(Mid(stringa, 43, 13))    'ammontare euro    
                                                strRecord(9) = Trim(Mid(stringa, 56, 15))    'NUMERO FATTURE
                                                strRecord(10) = Trim(Mid(stringa, 71, 6))    'DATA FATTURE
                                                strRecord(11) = Trim(Mid(stringa, 77, 6))    'CODICE SERVIZIO
                                                strRecord(12) = Trim(Mid(stringa, 83, 1))    'MODALITA EROGAZIONE
                                                strRecord(13) = Trim(Mid(stringa, 84, 1))    'MODALITA INCASSO
                                                strRecord(14) = Trim(Mid(stringa, 85, 2))    'PAESE DI PAGAMENTO

                                                RsGController.Open("SELECT * FROM M_INTRA_1_QUATER", Base, adOpenKeyset, adLockPessimistic)
                                                RsGController.AddNew()

                                                RsGController.Fields("ID").value = IDMax

                                                RsGController.Fields("CodiceAna").value = strCampiAnagrafica(0)
                                                RsGController.Fields("ANNO").value = ANNO
                                                RsGController.Fields("PERIODO").value = PERIODO

                                                'Record C1 QUATER BASE
                                                RsGController.Fields("C01PROGRESSIVO").value = CLng(strRecord(5))
                                                RsGController.Fields("C02STATO").value = strRecord(6)
                                                RsGController.Fields("C03CODICEIVA").value = strRecord(7)
                                                If strRecord(8) = "" Then strRecord(8) = "0"
                                                ' Here the euro amount is assigned as the trimmed
                                                ' text, or "0", with no CLng. The column's own type
                                                ' decides how the provider converts it.
                                                RsGController.Fields("C04AMMONTAREEURO").value = strRecord(8)
                                                RsGController.Fields("C05NUMEROFT").value = strRecord(9)
                                                ' The six-character date becomes text with slashes:
                                                ' "150313" becomes "15/03/13". A blank field becomes
                                                ' "//", because Mid of an empty string returns an
                                                ' empty string.
                                                strRecord(10) = Mid(strRecord(10), 1, 2) & "/" & Mid(strRecord(10), 3, 2) & "/" & Mid(strRecord(10), 5, 2)
                                                RsGController.Fields("C06DATAFT").value = strRecord(10)
                                                RsGController.Fields("C07CODICESERVIZIO").value = strRecord(11)
                                                ' The one-letter code is expanded to a code with a
                                                ' description. Any value other than "R", blank
                                                ' included, is stored as "I - Istantanea".
                                                If strRecord(12) = "I" Then
                                                    strRecord(12) = "I - Istantanea"
                                                ElseIf strRecord(12) = "R" Then
                                                    strRecord(12) = "R - A più riprese"
                                                Else
                                                    strRecord(12) = "I - Istantanea"
                                                End If
                                                RsGController.Fields("C08MODEROGAZIONE").value = strRecord(12)

                                                ' "A" and "B" are expanded. Any other value, blank
                                                ' included, is stored as "X - Altro", the same text
                                                ' an explicit "X" produces.
                                                If strRecord(13) = "A" Then
                                                    strRecord(13) = "A - Accredito"
                                                ElseIf strRecord(13) = "B" Then
                                                    strRecord(13) = "B - Bonifico"
                                                ElseIf strRecord(13) = "X" Then
                                                    strRecord(13) = "X - Altro"
                                                Else
                                                    strRecord(13) = "X - Altro"
                                                End If
                                                RsGController.Fields("C09MODINCASSO").value = strRecord(13)
                                                RsGController.Fields("C10PAESEPAG").value = strRecord(14)

                                                RsGController.Update()
                                                RsGController.Close()


                                            Else
                                                For kk = 5 To 15
                                                    strRecord(kk) = ""
                                                Next

                                                ' The layout without TIPO "C" adds a currency amount
                                                ' at columns 56-68. Invoice numbers move to 69-83,
                                                ' the date to 84-89, the service code to 90-95, the
                                                ' modes to 96 and 97, and the payment country to
                                                ' 98-99.
                                                strRecord(5) = Trim(Mid(stringa, 24, 5))     'PROGRESSIVO
                                                strRecord(6) = Trim(Mid(stringa, 29, 2))     'Stato
                                                strRecord(7) = Trim(Mid(stringa, 31, 12))    'Codice IVA
                                                strRecord(8) = Trim(Mid(stringa, 43, 13))    'ammontare euro
                                                strRecord(9) = Trim(Mid(stringa, 56, 13))    'ammontare valuta     
                                                strRecord(10) = Trim(Mid(stringa, 69, 15))   'NUMERO FATTURE
                                                strRecord(11) = Trim(Mid(stringa, 84, 6))    'DATA FATTURE
                                                strRecord(12) = Trim(Mid(stringa, 90, 6))    'CODICE SERVIZIO
                                                strRecord(13) = Trim(Mid(stringa, 96, 1))    'MODALITA EROGAZIONE
                                                strRecord(14) = Trim(Mid(stringa, 97, 1))    'MODALITA INCASSO
                                                strRecord(15) = Trim(Mid(stringa, 98, 2))    'PAESE DI PAGAMENTO


                                                RsGController.Open("SELECT * FROM M_INTRA_2_QUATER", Base, adOpenKeyset, adLockPessimistic)
                                                RsGController.AddNew()

                                                RsGController.Fields("ID").value = IDMax

                                                RsGController.Fields("CodiceAna").value = strCampiAnagrafica(0)
                                                RsGController.Fields("ANNO").value = ANNO
                                                RsGController.Fields("PERIODO").value = PERIODO


                                                'Record C2 QUatral BASE
                                                RsGController.Fields("C01PROGRESSIVO").value = CLng(strRecord(5))
                                                RsGController.Fields("C02STATO").value = strRecord(6)
                                                RsGController.Fields("C03CODICEIVA").value = strRecord(7)

                                                If strRecord(8) = "" Then strRecord(8) = "0"
                                                RsGController.Fields("C04AMMONTAREEURO").value = strRecord(8)

                                                If strRecord(9) = "" Then strRecord(9) = "0"
                                                ' The state code is in index 6 in this layout. A
                                                ' True result from StatoConValutaEuro stores the
                                                ' currency amount as "0".
                                                If StatoConValutaEuro(strRecord(6)) Then strRecord(9) = "0"
                                                RsGController.Fields("C05AMMONTAREVALUTA").value = strRecord(9)

                                                RsGController.Fields("C06NUMEROFT").value = strRecord(10)
                                                strRecord(11) = Mid(strRecord(11), 1, 2) & "/" & Mid(strRecord(11), 3, 2) & "/" & Mid(strRecord(11), 5, 2)
                                                RsGController.Fields("C07DATAFT").value = strRecord(11)
                                                RsGController.Fields("C08CODICESERVIZIO").value = strRecord(12)

                                                If strRecord(13) = "I" Then
                                                    strRecord(13) = "I - Istantanea"
                                                ElseIf strRecord(13) = "R" Then
                                                    strRecord(13) = "R - A più riprese"
                                                Else
                                                    strRecord(13) = "I - Istantanea"
                                                End If
                                                RsGController.Fields("C09MODEROGAZIONE").value = strRecord(13)

                                                If strRecord(14) = "A" Then
                                                    strRecord(14) = "A - Accredito"
                                                ElseIf strRecord(14) = "B" Then
                                                    strRecord(14) = "B - Bonifico"
                                                ElseIf strRecord(14) = "X" Then
                                                    strRecord(14) = "X - Altro"
                                                Else
                                                    strRecord(14) = "X - Altro"
                                                End If
                                                RsGController.Fields("C10MODINCASSO").value = strRecord(14)
                                                RsGController.Fields("C11PAESEPAG").value = strRecord(15)


                                                RsGController.Update()

                                                RsGController.Close()
                                            End If
                                        ' Type 4 lines reference an earlier declaration by customs
                                        ' section, year and protocol number, and also carry
                                        ' invoice data like type 3.
                                        Case "4"
                                            If TIPO = "C" Then
                                                'Quadro C

                                                For kk = 5 To 18
                                                    strRecord(kk) = ""
                                                Next

                                                ' TIPO "C" layout: columns 24-28 progressive, 29-34
                                                ' customs section, 35-36 year, 37-42 protocol, 43-47
                                                ' section 3 progressive, 48-49 state, 50-61 VAT
                                                ' code, 62-74 euro amount, 75-89 invoice numbers,
                                                ' 90-95 date, 96-101 service code, 102 and 103
                                                ' modes, and 104-105 payment country.
                                                strRecord(5) = Trim(Mid(stringa, 24, 5))     'PROGRESSIVO
                                                strRecord(6) = Trim(Mid(stringa, 29, 6))     'SEZIONE DOGANALE
                                                strRecord(7) = Trim(Mid(stringa, 35, 2))     'Anno
                                                strRecord(8) = Trim(Mid(stringa, 37, 6))     'PROTOCOLLO
                                                strRecord(9) = Trim(Mid(stringa, 43, 5))     'PROGRESSIVO SEZ 3 QUADRO B
                                                strRecord(10) = Trim(Mid(stringa, 48, 2))    'Stato
                                                strRecord(11) = Trim(Mid(stringa, 50, 12))   'Codice IVA
                                                strRecord(12) = Trim(Mid(stringa, 62, 13))   'Ammontare euro
                                                strRecord(13) = Trim(Mid(stringa, 75, 15))   'Numero fatture
                                                strRecord(14) = Trim(Mid(stringa, 90, 6))    'Data fatture    
                                                strRecord(15) = Trim(Mid(stringa, 96, 6))    'Codice servizio    
                                                strRecord(16) = Trim(Mid(stringa, 102, 1))   'modalita erogazione
                                                strRecord(17) = Trim(Mid(stringa, 103, 1))   'modalita incasso
                                                strRecord(18) = Trim(Mid(stringa, 104, 2))   'paese pagamento

                                                RsGController.Open("SELECT * FROM M_INTRA_1_QUINQUIES", Base, adOpenKeyset, adLockPessimistic)
                                                RsGController.AddNew()

                                                RsGController.Fields("ID").value = IDMax

                                                RsGController.Fields("CodiceAna").value = strCampiAnagrafica(0)
                                                RsGController.Fields("ANNO").value = ANNO
                                                RsGController.Fields("PERIODO").value = PERIODO

                                                'Record C1 QUINQUIES BASE
                                                RsGController.Fields("C01PROGRESSIVO").value = CLng(strRecord(5))

                                                If strRecord(6) = "" Then strRecord(6) = "0"
                                                ' The customs section is stored as a number, so
                                                ' leading zeros are lost: "000123" is stored as 123.
                                                ' The year and protocol are handled the same way,
                                                ' and a blank value becomes 0.
                                                RsGController.Fields("C02SEZDOGANALE").value = CLng(strRecord(6))

                                                If strRecord(7) = "" Then strRecord(7) = "0"
                                                RsGController.Fields("C03ANNO").value = CInt(strRecord(7))

                                                If strRecord(8) = "" Then strRecord(8) = "0"
                                                RsGController.Fields("C04PROTOCOLLO").value = CLng(strRecord(8))

                                                If strRecord(9) = "" Then strRecord(9) = "0"
                                                ' The section 3 progressive gets the "0" default but
                                                ' is assigned as text, without conversion.
                                                RsGController.Fields("C05PROGSEZ3").value = strRecord(9)

                                                RsGController.Fields("C06STATO").value = strRecord(10)
                                                RsGController.Fields("C07CODICEIVA").value = strRecord(11)

                                                If strRecord(12) = "" Then strRecord(12) = "0"
                                                RsGController.Fields("C08AMMONTAREEURO").value = CLng(strRecord(12))

                                                RsGController.Fields("C09NUMEROFT").value = strRecord(13)
                                                ' The same slash formatting as in type 3: six digits
                                                ' "150313" become "15/03/13", and a blank date
                                                ' becomes "//".
                                                strRecord(14) = Mid(strRecord(14), 1, 2) & "/" & Mid(strRecord(14), 3, 2) & "/" & Mid(strRecord(14), 5, 2)
                                                RsGController.Fields("C10DATAFT").value = strRecord(14)
                                                RsGController.Fields("C11CODICESERVIZIO").value = strRecord(15)
                                                If strRecord(16) = "I" Then
                                                    strRecord(16) = "I - Istantanea"
                                                ElseIf strRecord(16) = "R" Then
                                                    strRecord(16) = "R - A più riprese"
                                                Else
                                                    strRecord(16) = "I - Istantanea"
                                                End If
                                                RsGController.Fields("C12MODEROGAZIONE").value = strRecord(16)

                                                If strRecord(17) = "A" Then
                                                    strRecord(17) = "A - Accredito"
                                                ElseIf strRecord(17) = "B" Then
                                                    strRecord(17) = "B - Bonifico"
                                                ElseIf strRecord(17) = "X" Then
                                                    strRecord(17) = "X - Altro"
                                                Else
                                                    strRecord(17) = "X - Altro"
                                                End If
                                                RsGController.Fields("C13MODINCASSO").value = strRecord(17)
                                                RsGController.Fields("C14PAESEPAG").value = strRecord(18)

                                                RsGController.Update()
                                                RsGController.Close()

                                            Else
                                                For kk = 5 To 19
                                                    strRecord(kk) = ""
                                                Next

                                                ' The layout without TIPO "C" inserts a currency
                                                ' amount at columns 75-87. Invoice numbers move to
                                                ' 88-102, the date to 103-108, the service code to
                                                ' 109-114, the modes to 115 and 116, and the country
                                                ' to 117-118.
                                                strRecord(5) = Trim(Mid(stringa, 24, 5))     'PROGRESSIVO SEZIONE 2
                                                strRecord(6) = Trim(Mid(stringa, 29, 6))     'SEZIONE DOGANALE
                                                strRecord(7) = Trim(Mid(stringa, 35, 2))     'ANNO
                                                strRecord(8) = Trim(Mid(stringa, 37, 6))     'PROG SEZ3
                                                strRecord(9) = Trim(Mid(stringa, 43, 5))     'PROGRESSIVO SEZ 3 QUADRO B
                                                strRecord(10) = Trim(Mid(stringa, 48, 2))    'STATO
                                                strRecord(11) = Trim(Mid(stringa, 50, 12))   'CODICE IVA
                                                strRecord(12) = Trim(Mid(stringa, 62, 13))   'Ammontare in euro
                                                strRecord(13) = Trim(Mid(stringa, 75, 13))   'Ammontare valuta 
                                                strRecord(14) = Trim(Mid(stringa, 88, 15))   'Numero fatture
                                                strRecord(15) = Trim(Mid(stringa, 103, 6))   'Data fatture    
                                                strRecord(16) = Trim(Mid(stringa, 109, 6))   'Codice servizio    
                                                strRecord(17) = Trim(Mid(stringa, 115, 1))   'modalita erogazione
                                                strRecord(18) = Trim(Mid(stringa, 116, 1))   'modalita incasso
                                                strRecord(19) = Trim(Mid(stringa, 117, 2))   'paese acquisto

                                                RsGController.Open("SELECT * FROM M_INTRA_2_QUINQUIES", Base, adOpenKeyset, adLockPessimistic)
                                                RsGController.AddNew()

                                                RsGController.Fields("ID").value = IDMax

                                                RsGController.Fields("CodiceAna").value = strCampiAnagrafica(0)
                                                RsGController.Fields("ANNO").value = ANNO
                                                RsGController.Fields("PERIODO").value = PERIODO


                                                'Record C2 QUINQUIES BASE
                                                RsGController.Fields("C01PROGRESSIVO").value = CLng(strRecord(5))

                                                If strRecord(6) = "" Then strRecord(6) = "0"
                                                RsGController.Fields("C02SEZDOGANALE").value = CLng(strRecord(6))

                                                If strRecord(7) = "" Then strRecord(7) = "0"
                                                RsGController.Fields("C03ANNO").value = CInt(strRecord(7))

                                                If strRecord(8) = "" Then strRecord(8) = "0"
                                                RsGController.Fields("C04PROTOCOLLO").value = CLng(strRecord(8))

                                                If strRecord(9) = "" Then strRecord(9) = "0"
                                                RsGController.Fields("C05PROGSEZ3").value = strRecord(9)

                                                RsGController.Fields("C06STATO").value = strRecord(10)
                                                RsGController.Fields("C07CODICEIVA").value = strRecord(11)

                                                If strRecord(12) = "" Then strRecord(12) = "0"
                                                RsGController.Fields("C08AMMONTAREEURO").value = CLng(strRecord(12))

                                                If strRecord(13) = "" Then strRecord(13) = "0"
                                                ' In this layout the state code is index 10, and
                                                ' StatoConValutaEuro is checked against it before
                                                ' the currency amount is stored.
                                                If StatoConValutaEuro(strRecord(10)) Then strRecord(13) = "0"
                                                RsGController.Fields("C09AMMONTAREVALUTA").value = CLng(strRecord(13))

                                                RsGController.Fields("C10NUMEROFT").value = strRecord(14)
                                                ' The date is in index 15 here. It gets the same
                                                ' two-two-two slash formatting, and a blank value
                                                ' gives "//".
                                                strRecord(15) = Mid(strRecord(15), 1, 2) & "/" & Mid(strRecord(15), 3, 2) & "/" & Mid(strRecord(15), 5, 2)
                                                RsGController.Fields("C11DATAFT").value = strRecord(15)
                                                RsGController.Fields("C12CODICESERVIZIO").value = strRecord(16)
                                                If strRecord(17) = "I" Then
                                                    strRecord(17) = "I - Istantanea"
                                                ElseIf strRecord(17) = "R" Then
                                                    strRecord(17) = "R - A più riprese"
                                                Else
                                                    strRecord(17) = "I - Istantanea"
                                                End If
                                                RsGController.Fields("C13MODEROGAZIONE").value = strRecord(17)

                                                If strRecord(18) = "A" Then
                                                    strRecord(18) = "A - Accredito"
                                                ElseIf strRecord(18) = "B" Then
                                                    strRecord(18) = "B - Bonifico"
                                                ElseIf strRecord(18) = "X" Then
                                                    strRecord(18) = "X - Altro"
                                                Else
                                                    strRecord(18) = "X - Altro"
                                                End If
                                                RsGController.Fields("C14MODINCASSO").value = strRecord(18)
                                                RsGController.Fields("C15PAESEPAG").value = strRecord(19)

                                                RsGController.Update()
                                                RsGController.Close()

                                            End If

                                    End Select
                                End If


                            End If
                        Loop Until stringa Is Nothing
                        'Chiude il Reader
                        sr.Close()

                        ' blnTrovatiRecord is set by any non-blank line, so only an empty file or one with only
                        ' blank lines reports that no records were found.
                        If blnTrovatiRecord = True Then
                            If blnAziendaCreata Then
                                MsgBox("Importazione file terminata." & Environment.NewLine & Environment.NewLine & _
                                    "N.B. I file di import (scambi.cee, ecc...) NON contengono la ragione sociale dell'azienda, peraltro non richiesta nel file da trasmettere." & Environment.NewLine & _
                                    "Sarà comunque sempre possibile aggiornare il campo ragione sociale per ogni modello, richiamando l'azienda in questione, compilando il campo della ragione sociale e cliccando sul bottone 'Aggiorna dati anagrafici dei modelli importati'.", MsgBoxStyle.Information, Me.Text)
                            Else
                                MsgBox("Importazione file terminata.", MsgBoxStyle.Information, Me.Text)
                            End If
                        Else
                            MsgBox("Nessun record trovato nel file.", MsgBoxStyle.Exclamation, Me.Text)
                        End If
                        ' The cursor and the form's enabled state are reset on the normal end and
                        ' in the Catch. The Exit Sub paths of the format checks return without
                        ' touching them.
                        Me.Cursor = Cursors.Default
                        Me.Enabled = True

                        ' Leaving from inside Using still disposes the reader, even though
                        ' sr.Close has already been called above.
                        Exit Sub
                    End Using
                Catch ex As Exception
                    ' This reports any exception from the second read, from a CInt, CLng or CDate
                    ' conversion, or from an ADO Open, AddNew or Update. The import stops at the
                    ' failing line, and the remaining lines are not processed.
                    MsgBox("Errore durante la lettura del file. " & ex.Message() , MsgBoxStyle.Exclamation, "Controllo file scambi,cee")
                    Me.Cursor = Cursors.Default
                    Me.Enabled = True
                End Try
            End If
        End If
    End Sub


    ''' <summary>
    ''' Maps the final character of an amount to the digit it stands for, from "p" = 0 through "y" =
    ''' 9. The caller appends that digit and negates the result. Any character not listed, including
    ''' a digit, returns the default "0".
    ''' </summary>
    Private Function LNeg(ByVal Numero As String) As String
        ' The default makes an unrecognised final character act as the digit 0. For example,
        ' "000000000123z" would become -1230 in the caller.
        LNeg = "0"
        Select Case Microsoft.VisualBasic.Right(Numero, 1)
            Case "p"
                LNeg = "0"
            Case "q"
                LNeg = "1"
            Case "r"
                LNeg = "2"
            Case "s"
                LNeg = "3"
            Case "t"
                LNeg = "4"
            Case "u"
                LNeg = "5"
            Case "v"
                LNeg = "6"
            Case "w"
                LNeg = "7"
            Case "x"
                LNeg = "8"
            Case "y"
                LNeg = "9"
        End Select
    End Function

    ''' <summary>
    ''' Closes the form without importing. The FormClosed handler then disposes it.
    ''' </summary>
    Private Sub cmdAnnulla_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdAnnulla.Click
        Close()
    End Sub
    ''' <summary>
    ''' Opens the help page about the import through the ApriLink helper.
    ''' </summary>
    Private Sub LinkLabel1_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel1.LinkClicked
        ApriLink("http://www.software.example/prodotti/intrastat/faq.aspx#15")
    End Sub

    ''' <summary>
    ''' Disposing the form on close releases it and its controls, including the OpenFileDialog. A
    ''' new form instance is needed to import again.
    ''' </summary>
    Private Sub frmImportaFile_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles MyBase.FormClosed
        Me.Dispose()
    End Sub
End Class
