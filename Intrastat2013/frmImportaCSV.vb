' Imports Intrastat rows from a semicolon-separated CSV file into the matching list grid on
' frmModello. It can also write an example CSV for each of the eight Intra models, holding only
' the header row. An import copies the chosen file into the user's Templates folder under a fixed
' name, has CreateSchemaFile describe it in schema.ini there, and reads it through ADO over the
' ODBC Text Files driver. Each record is cleared into the shared Dato array by SvuotaDato,
' normalised with TogliSpazi and VBL, then handed to frmModello.AggiungiRiga and CalcolaTotali.
' The Load handler decides which four models can be chosen, based on the tabs shown on frmModello.
Imports ADODB
Imports System.Data.OleDb
Imports Janus.Windows.GridEX.EditControls

Public Class frmImportaCSV

  ''' <summary>
  ''' Suggests a file name from the selected model, then writes a single header line of labels C01
  ''' to Cnn, so the user can add rows under it and load the file back with cmdImporta. Each model's
  ''' label count equals the column count the import branch for that model demands, for example 13
  ''' for Intra 1 Bis and 15 for Intra 2 Bis and Intra 2 Quinquies.
  ''' </summary>
  Private Sub cmdGeneraFileEsempio_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdGeneraFileEsempio.Click
    Dim strNomeFileCreazione As String = ""

    ' The suggested names are the same fixed names the import copies files to, one per option, so
    ' an example file keeps the name the import expects.
    If optModello1.Checked Then
      SaveFileDialogCSV.FileName = "intra1bis.csv"
    ElseIf optModello2.Checked Then
      SaveFileDialogCSV.FileName = "intra1ter.csv"
    ElseIf optModello3.Checked Then
      SaveFileDialogCSV.FileName = "intra1quater.csv"
    ElseIf optModello4.Checked Then
      SaveFileDialogCSV.FileName = "intra1quinquies.csv"
    ElseIf optModello5.Checked Then
      SaveFileDialogCSV.FileName = "intra2bis.csv"
    ElseIf optModello6.Checked Then
      SaveFileDialogCSV.FileName = "intra2ter.csv"
    ElseIf optModello7.Checked Then
      SaveFileDialogCSV.FileName = "intra2quater.csv"
    ElseIf optModello8.Checked Then
      SaveFileDialogCSV.FileName = "intra2quinquies.csv"
    End If

    SaveFileDialogCSV.Title = "Crea file CSV"
    SaveFileDialogCSV.InitialDirectory = Environment.GetFolderPath(Environment.SpecialFolder.Personal)
    ' Cancelling returns before the form is disabled, so nothing needs restoring; an empty name
    ' after OK stops at the same point.
    If SaveFileDialogCSV.ShowDialog() = Windows.Forms.DialogResult.Cancel Then Exit Sub
    strNomeFileCreazione = SaveFileDialogCSV.FileName
    If strNomeFileCreazione = "" Then Exit Sub

    ' The form stays disabled with the wait cursor until the end of this sub, which re-enables it
    ' after the message box.
    Me.Enabled = False
    Me.UseWaitCursor = True

    ' Any file already at the chosen path is deleted before the writer opens it.
    If IO.File.Exists(strNomeFileCreazione) Then Kill(strNomeFileCreazione)

    If optModello1.Checked Then
      'Modello Intra 1 Bis N. Campi = 13
      Using sw As New IO.StreamWriter(strNomeFileCreazione, False, System.Text.Encoding.UTF8)
        ' Labels are written with Write rather than WriteLine, so the file holds one header row
        ' with no line break after it; every label but the last ends in ';'.
        sw.Write("C01 PROGRESSIVO;")
        sw.Write("C02 STATO;")
        sw.Write("C03 CODICE IVA;")
        sw.Write("C04 AMMONTARE EURO;")
        sw.Write("C05 NATURA TRANS;")
        sw.Write("C06 NOMENCLATURA;")
        sw.Write("C07 MASSA NETTA;")
        sw.Write("C08 UNITA SUPPLEMENTARI;")
        sw.Write("C09 VAL STAT EURO;")
        sw.Write("C10 CON CONS;")
        sw.Write("C11 MODO TRASP;")
        sw.Write("C12 PAESE DEST;")
        ' The last label has no trailing separator, so the row splits into exactly 13 fields, the
        ' count the Intra 1 Bis import checks.
        sw.Write("C13 PROV ORIG")
        sw.Close()
      End Using

    ElseIf optModello2.Checked Then
      'Modello Intra 1 Ter N. Campi = 11
      Using sw As New IO.StreamWriter(strNomeFileCreazione, False, System.Text.Encoding.UTF8)
        ' Intra 1 Ter gets 11 labels: period fields (month, quarter, year) and a sign column come
        ' before the amount.
        sw.Write("C01 PROGRESSIVO;")
        sw.Write("C02 MESE;")
        sw.Write("C03 TRIMESTRE;")
        sw.Write("C04 ANNO;")
        sw.Write("C05 STATO;")
        sw.Write("C06 CODICEIVA;")
        sw.Write("C07 SEGNO;")
        sw.Write("C08 AMMONTAREEURO;")
        sw.Write("C09 NATURATRANS;")
        sw.Write("C10 NOMENCLATURA;")
        sw.Write("C11 VAL STAT EURO")
        sw.Close()
      End Using

    ElseIf optModello3.Checked Then
      'Modello Intra 1 quater N. Campi = 10
      Using sw As New IO.StreamWriter(strNomeFileCreazione, False, System.Text.Encoding.UTF8)
        ' Intra 1 Quater gets 10 labels, describing services with invoice number and date, service
        ' code and payment data.
        sw.Write("C01 PROGRESSIVO;")
        sw.Write("C02 STATO;")
        sw.Write("C03 CODICE IVA;")
        sw.Write("C04 AMMONTARE EURO;")
        sw.Write("C05 NUMERO FT;")
        sw.Write("C06 DATA FT;")
        sw.Write("C07 CODICE SERVIZIO;")
        sw.Write("C08 MOD EROGAZIONE;")
        sw.Write("C09 MOD INCASSO;")
        sw.Write("C10 PAESE PAG")
        sw.Close()
      End Using

    ElseIf optModello4.Checked Then
      'Modello Intra 1 Quinquies N. Campi = 14
      Using sw As New IO.StreamWriter(strNomeFileCreazione, False, System.Text.Encoding.UTF8)
        ' Intra 1 Quinquies gets 14 labels: the 10 of Quater plus four customs reference columns
        ' after the progressive number.
        sw.Write("C01 PROGRESSIVO;")
        sw.Write("C02 SEZ DOGANALE;")
        sw.Write("C03 ANNO;")
        sw.Write("C04 PROTOCOLLO;")
        sw.Write("C05 PROG SEZ 3;")
        sw.Write("C06 STATO;")
        sw.Write("C07 CODICE IVA;")
        sw.Write("C08 AMMONTARE EURO;")
        sw.Write("C09 NUMERO FT;")
        sw.Write("C10 DATA FT;")
        sw.Write("C11 CODICE SERVIZIO;")
        sw.Write("C12 MOD EROGAZIONE;")
        sw.Write("C13 MOD INCASSO;")
        sw.Write("C14 PAESE PAG")
        sw.Close()
      End Using

    ElseIf optModello5.Checked Then
      'Modello Intra 2 Bis N. Campi = 15
      Using sw As New IO.StreamWriter(strNomeFileCreazione, False, System.Text.Encoding.UTF8)
        ' Intra 2 Bis gets 15 labels: the layout of Intra 1 Bis plus a currency amount after the
        ' Euro amount and a third location column at the end.
        sw.Write("C01 PROGRESSIVO;")
        sw.Write("C02 STATO;")
        sw.Write("C03 CODICE IVA;")
        sw.Write("C04 AMMONTARE EURO;")
        sw.Write("C05 AMMONTARE VALUTA;")
        sw.Write("C06 NATURA TRANS;")
        sw.Write("C07 NOMENCLATURA;")
        sw.Write("C08 MASSA NETTA;")
        sw.Write("C09 UNITA SUPPLEMENTARI;")
        sw.Write("C10 VAL STAT EURO;")
        sw.Write("C11 CONCONS;")
        sw.Write("C12 MODO TRASP;")
        sw.Write("C13 PAESE PROV;")
        sw.Write("C14 PROV ORIG;")
        sw.Write("C15 PROV DEST")
        sw.Close()
      End Using

    ElseIf optModello6.Checked Then
      'Modello Intra 2 Ter N. Campi = 12
      Using sw As New IO.StreamWriter(strNomeFileCreazione, False, System.Text.Encoding.UTF8)
        ' Intra 2 Ter gets 12 labels: the Intra 1 Ter layout with a currency amount after the Euro
        ' amount.
        sw.Write("C01 PROGRESSIVO;")
        sw.Write("C02 MESE;")
        sw.Write("C03 TRIMESTRE;")
        sw.Write("C04 ANNO;")
        sw.Write("C05 STATO;")
        sw.Write("C06 CODICE IVA;")
        sw.Write("C07 SEGNO;")
        sw.Write("C08 AMMONTARE EURO;")
        sw.Write("C09 AMMONTARE VALUTA;")
        sw.Write("C10 NATURATRANS;")
        sw.Write("C11 NOMENCLATURA;")
        sw.Write("C12 VAL STAT EURO")
        sw.Close()
      End Using

    ElseIf optModello7.Checked Then
      'Modello Intra 2 Quater N. Campi = 11
      Using sw As New IO.StreamWriter(strNomeFileCreazione, False, System.Text.Encoding.UTF8)
        ' Intra 2 Quater gets 11 labels: the Intra 1 Quater layout with a currency amount after
        ' the Euro amount.
        sw.Write("C01 PROGRESSIVO;")
        sw.Write("C02 STATO;")
        sw.Write("C03 CODICE IVA;")
        sw.Write("C04 AMMONTARE EURO;")
        sw.Write("C05 AMMONTARE VALUTA;")
        sw.Write("C06 NUMERO FT;")
        sw.Write("C07 DATA FT;")
        sw.Write("C08 CODICE SERVIZIO;")
        sw.Write("C09 MOD EROGAZIONE;")
        sw.Write("C10 MOD INCASSO;")
        sw.Write("C11 PAESE PAG")
        sw.Close()
      End Using

    ElseIf optModello8.Checked Then
      'Modello Intra 2 Quinquies N. Campi = 15
      Using sw As New IO.StreamWriter(strNomeFileCreazione, False, System.Text.Encoding.UTF8)
        ' Intra 2 Quinquies gets 15 labels: the Intra 1 Quinquies layout with a currency amount
        ' after the Euro amount.
        sw.Write("C01 PROGRESSIVO;")
        sw.Write("C02 SEZ DOGANALE;")
        sw.Write("C03 ANNO;")
        sw.Write("C04 PROTOCOLLO;")
        sw.Write("C05 PROG SEZ 3;")
        sw.Write("C06 STATO;")
        sw.Write("C07 CODICE IVA;")
        sw.Write("C08 AMMONTARE EURO;")
        sw.Write("C09 AMMONTARE VALUTA;")
        sw.Write("C10 NUMERO FT;")
        sw.Write("C11 DATA FT;")
        sw.Write("C12 CODICE SERVIZIO;")
        sw.Write("C13 MOD EROGAZIONE;")
        sw.Write("C14 MOD INCASSO;")
        sw.Write("C15 PAESE PAG")
        sw.Close()
      End Using
    End If

    ' The confirmation appears after whichever branch ran.
    MsgBox("Creazione file ultimata.", MsgBoxStyle.Information, "Crea file")

    Me.Enabled = True
    Me.UseWaitCursor = False

  End Sub


  ''' <summary>
  ''' Runs the import for the selected model. Every branch does the same steps in the same order:
  ''' rebuild schema.ini, copy the CSV to a fixed name, open it through ADO, check the column count,
  ''' optionally skip a header record, then convert each record and add it. CSV column 0, the
  ''' progressive number, is never read by any branch.
  ''' </summary>
  Private Sub cmdImporta_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdImporta.Click
    ' Any runtime error, such as a failed copy or an overflowing CLng, jumps to errImporta. That
    ' handler reports it and resumes at the next statement, so the import goes on with the rest of
    ' the current record and with the later ones.
    On Error GoTo errImporta
    ' The user's Templates folder is the working directory for the Text driver; schema.ini and the
    ' copied CSV have to sit side by side there.
    Dim strPercorsoTemplate As String = Environment.GetFolderPath(Environment.SpecialFolder.Templates) & "\"

    ' One connection and one recordset serve whichever single branch runs for this click.
    Dim cnx As New ADODB.Connection
    Dim rst As New ADODB.Recordset

    Dim strNomeFileImportazione As String = ""
    OpenFileDialogCSV.Title = "Seleziona file CSV"
    OpenFileDialogCSV.InitialDirectory = Environment.GetFolderPath(Environment.SpecialFolder.Personal)
    ' Cancel exits before the form is disabled, so there is no state to restore on this path.
    If OpenFileDialogCSV.ShowDialog() = Windows.Forms.DialogResult.Cancel Then Exit Sub
    strNomeFileImportazione = OpenFileDialogCSV.FileName

    ' With an empty file name no branch runs, but the code after this block still resets the
    ' status bar and shows the completion message.
    If strNomeFileImportazione <> "" Then
      Me.Enabled = False
      Me.UseWaitCursor = True
      ' Panel 0 holds the status text and panel 1 the progress bar; both are reset at the end of
      ' the sub.
      UiStatusBar1.Panels(0).Text = "Importazioni dati modello... Attendere."

      ' Removing schema.ini first means nothing left by an earlier import is still there when
      ' CreateSchemaFile is called for this model.
      If IO.File.Exists(strPercorsoTemplate & "schema.ini") Then Kill(strPercorsoTemplate & "schema.ini")


      ' Only one option can be checked at a time, so exactly one of the eight branches runs, or
      ' none if no option is checked.
      If optModello1.Checked Then
        'Modello Intra 1 Bis N. Campi = 13
        CreateSchemaFile(strPercorsoTemplate, "intra1bis.csv", 13)    'Creazione schema.ini per import dati
        ' The user's file is copied rather than opened in place, so the query can use a fixed
        ' table name that matches the schema.ini entry. An older copy is deleted first because
        ' File.Copy without overwrite fails when the target already exists.
        If IO.File.Exists(strPercorsoTemplate & "intra1bis.csv") Then Kill(strPercorsoTemplate & "intra1bis.csv")
        IO.File.Copy(strNomeFileImportazione, strPercorsoTemplate & "intra1bis.csv")

        ' DBQ and DefaultDir point the Text Files data source at the Templates folder, so each
        ' file in that folder is a table named after the file, for example intra1bis.csv.
        cnx.ConnectionString = "Provider=MSDASQL.1;Persist Security Info=False;Data Source=Text Files;Mode=ReadWrite;Extend Properties= " & _
                               "DSN=Text Files;DBQ=" & strPercorsoTemplate & ";DefaultDir=" & strPercorsoTemplate & ";"
        cnx.Open()
        ' The rows are only read, never written back.
        rst.Open("SELECT * FROM intra1bis.csv", cnx, CursorTypeEnum.adOpenKeyset, LockTypeEnum.adLockReadOnly)

        ' For an empty file EOF is already True. The column check, progress setup and loop are
        ' then all skipped, and the import ends with the usual completion message.
        If rst.EOF = False Then
          ' Moving to the last record and back makes the keyset cursor fetch every row, so
          ' RecordCount below holds the full count for the progress bar's maximum.
          rst.MoveLast()
          rst.MoveFirst()

          ' The field count reflects how the driver split the file using schema.ini. A file with
          ' 12 columns, for example, is rejected here; the branch closes the recordset and the
          ' connection and re-enables the form before returning.
          If rst.Fields.Count <> 13 Then
            MsgBox("Nel file sono presenti " & rst.Fields.Count & " colonne invece che le 13 richieste. File non conforme.", MsgBoxStyle.Information, "Controllo")
            rst.Close()
            cnx.Close()
            Me.UseWaitCursor = False
            Me.Enabled = True
            Exit Sub
          End If

          ' The progress maximum is RecordCount, which counts a header record if there is one.
          UiStatusBar1.Panels(1).Visible = True
          UiStatusBar1.Panels(1).ProgressBarMaxValue = rst.RecordCount
          UiStatusBar1.Panels(1).ProgressBarMinValue = 0
          UiStatusBar1.Panels(1).ProgressBarValue = 0
        End If

        If rst.EOF = False Then
          ' Whether the first record is a header comes only from the user's checkbox; the content
          ' is not inspected. When checked, the record is skipped and counted once on the progress
          ' bar.
          If chkIntestazioneSuPrimaRigaCSV.Checked = True Then
            UiStatusBar1.Panels(1).ProgressBarValue += 1
            Application.DoEvents()
            rst.MoveNext()
          End If
        End If

        ' Intra 1 Bis rows go into frmModello's rptcListaBis grid.
        Dim grdLista As Janus.Windows.GridEX.GridEX = frmModello.rptcListaBis
        Do While rst.EOF = False
          ' Clearing Dato for each record matters because a DBNull field leaves its slot
          ' untouched; without this, a blank cell would inherit the previous record's value.
          SvuotaDato()

          ' The flag is held True while rows are being added and set back to False only after the
          ' loop ends.
          InsRigoDaImportazione = True
          Dato(1) = "1"

          ' Stato: TogliSpazi removes spaces and punctuation, then VBL keeps the first 2
          ' characters, so ' I.T ' becomes 'IT'.
          If Not IsDBNull(rst.Fields(1).Value) Then Dato(2) = VBL(TogliSpazi(rst.Fields(1).Value), 2) 'Stato
          ' Codice IVA: '123 456-789' becomes '123456789'; anything beyond 12 characters is cut
          ' off.
          If Not IsDBNull(rst.Fields(2).Value) Then Dato(3) = VBL(TogliSpazi(rst.Fields(2).Value), 12)  'Codice IVA
          ' An empty or non-numeric amount becomes '0', so the CLng that follows only sees numeric
          ' text. CLng rounds a fraction to a whole number, with halves going to the even
          ' neighbour (2.5 gives 2, 3.5 gives 4), and the result is stored back into the string
          ' slot.
          If Not IsDBNull(rst.Fields(3).Value) Then Dato(4) = Trim(rst.Fields(3).Value) 'Ammontare Euro
          If Trim(Dato(4)) = "" Then Dato(4) = "0"
          If IsNumeric(Dato(4)) = False Then Dato(4) = "0"
          Dato(4) = CLng(Dato(4))

          If Not IsDBNull(rst.Fields(4).Value) Then Dato(5) = VBL(Trim(rst.Fields(4).Value), 1) 'Natura Transazione
          ' Nomenclatura: '8471.30.00' becomes '84713000' and is kept to 8 characters, then forced
          ' to '0' if empty or not numeric.
          If Not IsDBNull(rst.Fields(5).Value) Then Dato(6) = VBL(TogliSpazi(rst.Fields(5).Value), 8)  'Nomenclatura
          If Trim(Dato(6)) = "" Then Dato(6) = "0"
          If IsNumeric(Dato(6)) = False Then Dato(6) = "0"
          ' Massa Netta, Unità Supplementari and Valore Statistico are only trimmed and defaulted
          ' to '0'. No CLng is applied, so unlike the Euro amount they keep any decimal part.
          If Not IsDBNull(rst.Fields(6).Value) Then Dato(7) = Trim(rst.Fields(6).Value) 'Massa Netta
          If Trim(Dato(7)) = "" Then Dato(7) = "0"
          If IsNumeric(Dato(7)) = False Then Dato(7) = "0"
          If Not IsDBNull(rst.Fields(7).Value) Then Dato(8) = Trim(rst.Fields(7).Value) 'Unita Supplementari 
          If Trim(Dato(8)) = "" Then Dato(8) = "0"
          If IsNumeric(Dato(8)) = False Then Dato(8) = "0"
          If Not IsDBNull(rst.Fields(8).Value) Then Dato(9) = Trim(rst.Fields(8).Value) ' Valore Statistico
          If Trim(Dato(9)) = "" Then Dato(9) = "0"
          If IsNumeric(Dato(9)) = False Then Dato(9) = "0"
          ' Condizione di consegna keeps up to 3 characters and is not validated; a blank cell
          ' stays '' from SvuotaDato.
          If Not IsDBNull(rst.Fields(9).Value) Then Dato(10) = VBL(Trim(rst.Fields(9).Value), 3) 'Condizione di consegna
          If Not IsDBNull(rst.Fields(10).Value) Then Dato(11) = Trim(rst.Fields(10).Value) 'Modo di trasporto
          If Trim(Dato(11)) = "" Then Dato(11) = "0"
          If IsNumeric(Dato(11)) = False Then Dato(11) = "0"
          ' Paese and Provincia keep 2 characters each after trimming; inner spaces or dots are
          ' not removed here.
          If Not IsDBNull(rst.Fields(11).Value) Then Dato(12) = VBL(Trim(rst.Fields(11).Value), 2) 'Paese dest
          If Not IsDBNull(rst.Fields(12).Value) Then Dato(13) = VBL(Trim(rst.Fields(12).Value), 2) ' Provincia Origine
          ' A fixed status text fills the last column of each imported row; the CSV has no column
          ' for it.
          Dato(14) = "Nessun controllo"

          ' Dato(2) to Dato(13) are passed in CSV column order, so Dato(n) holds CSV field n-1.
          frmModello.AggiungiRiga(grdLista, False, Dato(2), Dato(3), Dato(4), Dato(5), Dato(6), Dato(7), Dato(8), Dato(9), Dato(10), Dato(11), Dato(12), Dato(13), Dato(14))
          ' The total receives only the Euro amount in Dato(4), already rounded to a whole number
          ' by CLng.
          frmModello.CalcolaTotali(grdLista, 0, Dato(4), False)

          ' DoEvents lets the status bar repaint between records; the form stays disabled
          ' throughout, so no second import can start.
          Application.DoEvents()
          rst.MoveNext()

        Loop

        rst.Close()
        cnx.Close()

        ' The flag goes back to False and the bar to 0; panel 1 stays visible until the end of the
        ' sub hides it.
        InsRigoDaImportazione = False
        UiStatusBar1.Panels(1).ProgressBarValue = 0

      ElseIf optModello2.Checked Then
        'Modello Intra 1 Ter N. Campi = 11
        CreateSchemaFile(strPercorsoTemplate, "intra1ter.csv", 11)    'Creazione schema.ini per import dati
        ' Same copy-to-fixed-name step as Bis; the name must match the one passed to
        ' CreateSchemaFile and the one in the SELECT below.
        If IO.File.Exists(strPercorsoTemplate & "intra1ter.csv") Then Kill(strPercorsoTemplate & "intra1ter.csv")
        IO.File.Copy(strNomeFileImportazione, strPercorsoTemplate & "intra1ter.csv")

        cnx.ConnectionString = "Provider=MSDASQL.1;Persist Security Info=False;Data Source=Text Files;Mode=ReadWrite;Extend Properties= " & _
                               "DSN=Text Files;DBQ=" & strPercorsoTemplate & ";DefaultDir=" & strPercorsoTemplate & ";"
        cnx.Open()
        rst.Open("SELECT * FROM intra1ter.csv", cnx, CursorTypeEnum.adOpenKeyset, LockTypeEnum.adLockReadOnly)

        If rst.EOF = False Then
          rst.MoveLast()
          rst.MoveFirst()

          ' Intra 1 Ter needs exactly 11 columns; any other count stops this branch with the form
          ' re-enabled.
          If rst.Fields.Count <> 11 Then
            MsgBox("Nel file sono presenti " & rst.Fields.Count & " colonne invece che le 11 richieste. File non conforme.", MsgBoxStyle.Information, "Controllo")
            rst.Close()
            cnx.Close()
            Me.UseWaitCursor = False
            Me.Enabled = True
            Exit Sub
          End If

          UiStatusBar1.Panels(1).Visible = True
          UiStatusBar1.Panels(1).ProgressBarMaxValue = rst.RecordCount
          UiStatusBar1.Panels(1).ProgressBarMinValue = 0
          UiStatusBar1.Panels(1).ProgressBarValue = 0
        End If

        If rst.EOF = False Then
          If chkIntestazioneSuPrimaRigaCSV.Checked = True Then
            UiStatusBar1.Panels(1).ProgressBarValue += 1
            Application.DoEvents()
            rst.MoveNext()
          End If
        End If

        ' Intra 1 Ter rows go into frmModello's rptcListaTer grid.
        Dim grdLista As Janus.Windows.GridEX.GridEX = frmModello.rptcListaTer
        Do While rst.EOF = False
          SvuotaDato()

          InsRigoDaImportazione = True
          Dato(1) = "1"

          ' Mese and Trimestre default to '0' when blank or non-numeric; no range is checked, so a
          ' month of '13' passes through unchanged.
          If Not IsDBNull(rst.Fields(1).Value) Then Dato(2) = Trim(rst.Fields(1).Value) 'Mese
          If Trim(Dato(2)) = "" Then Dato(2) = "0"
          If IsNumeric(Dato(2)) = False Then Dato(2) = "0"

          If Not IsDBNull(rst.Fields(2).Value) Then Dato(3) = Trim(rst.Fields(2).Value) 'Trimestre
          If Trim(Dato(3)) = "" Then Dato(3) = "0"
          If IsNumeric(Dato(3)) = False Then Dato(3) = "0"

          ' Anno defaults to '13' when blank or non-numeric.
          If Not IsDBNull(rst.Fields(3).Value) Then Dato(4) = Trim(rst.Fields(3).Value) 'Anno
          If Trim(Dato(4)) = "" Then Dato(4) = "13"
          If IsNumeric(Dato(4)) = False Then Dato(4) = "13"
          ' A literal '2013' is shortened to '13'; any other year, such as '2012', is kept as
          ' written.
          If Trim(Dato(4)) = "2013" Then Dato(4) = "13"
          ' Stato and Codice IVA are cleaned the same way as in Intra 1 Bis: punctuation removed,
          ' then cut to 2 and 12 characters.
          If Not IsDBNull(rst.Fields(4).Value) Then Dato(5) = VBL(TogliSpazi(rst.Fields(4).Value), 2) 'Stato
          If Not IsDBNull(rst.Fields(5).Value) Then Dato(6) = VBL(TogliSpazi(rst.Fields(5).Value), 12)  'Codice IVA
          If Not IsDBNull(rst.Fields(6).Value) Then Dato(7) = VBL(Trim(rst.Fields(6).Value), 1) 'Segno

          ' Only '-' or '+' is kept as Segno; anything else, including a blank cell or a letter,
          ' is stored as '-'.
          If Dato(7) <> "-" And Dato(7) <> "+" Then Dato(7) = "-"

          If Not IsDBNull(rst.Fields(7).Value) Then Dato(8) = Trim(rst.Fields(7).Value) 'Ammontare Euro
          If Trim(Dato(8)) = "" Then Dato(8) = "0"
          If IsNumeric(Dato(8)) = False Then Dato(8) = "0"

          ' The Euro amount is rounded with CLng before both AggiungiRiga and ImportoConSegno
          ' receive it.
          Dato(8) = CLng(Dato(8))

          If Not IsDBNull(rst.Fields(8).Value) Then Dato(9) = VBL(Trim(rst.Fields(8).Value), 1) 'Natura Transazione
          ' Nomenclatura and Valore Statistico follow the same defaults as in Intra 1 Bis, here in
          ' slots 10 and 11.
          If Not IsDBNull(rst.Fields(9).Value) Then Dato(10) = VBL(TogliSpazi(rst.Fields(9).Value), 8)  'Nomenclatura
          If Trim(Dato(10)) = "" Then Dato(10) = "0"
          If IsNumeric(Dato(10)) = False Then Dato(10) = "0"
          If Not IsDBNull(rst.Fields(10).Value) Then Dato(11) = Trim(rst.Fields(10).Value) ' Valore Statistico
          If Trim(Dato(11)) = "" Then Dato(11) = "0"
          If IsNumeric(Dato(11)) = False Then Dato(11) = "0"

          ' For this list Ammontare Euro is in Dato(8), which the total receives with the sign in Dato(7).
          frmModello.AggiungiRiga(grdLista, False, Dato(2), Dato(3), Dato(4), Dato(5), Dato(6), Dato(7), Dato(8), Dato(9), Dato(10), Dato(11))
          frmModello.CalcolaTotali(grdLista, 0, ImportoConSegno(Dato(8), Dato(7)), False)

          Application.DoEvents()
          rst.MoveNext()

        Loop

        rst.Close()
        cnx.Close()

        InsRigoDaImportazione = False
        UiStatusBar1.Panels(1).ProgressBarValue = 0

      ElseIf optModello3.Checked Then
        'Modello Intra 1 Quater N. Campi = 10
        CreateSchemaFile(strPercorsoTemplate, "intra1quater.csv", 10)    'Creazione schema.ini per import dati
        ' Same copy step for Intra 1 Quater, which needs 10 columns.
        If IO.File.Exists(strPercorsoTemplate & "intra1quater.csv") Then Kill(strPercorsoTemplate & "intra1quater.csv")
        IO.File.Copy(strNomeFileImportazione, strPercorsoTemplate & "intra1quater.csv")

        cnx.ConnectionString = "Provider=MSDASQL.1;Persist Security Info=False;Data Source=Text Files;Mode=ReadWrite;Extend Properties= " & _
                               "DSN=Text Files;DBQ=" & strPercorsoTemplate & ";DefaultDir=" & strPercorsoTemplate & ";"
        cnx.Open()
        rst.Open("SELECT * FROM intra1quater.csv", cnx, CursorTypeEnum.adOpenKeyset, LockTypeEnum.adLockReadOnly)

        If rst.EOF = False Then
          rst.MoveLast()
          rst.MoveFirst()

          If rst.Fields.Count <> 10 Then
            MsgBox("Nel file sono presenti " & rst.Fields.Count & " colonne invece che le 10 richieste. File non conforme.", MsgBoxStyle.Information, "Controllo")
            rst.Close()
            cnx.Close()
            Me.UseWaitCursor = False
            Me.Enabled = True
            Exit Sub
          End If

          UiStatusBar1.Panels(1).Visible = True
          UiStatusBar1.Panels(1).ProgressBarMaxValue = rst.RecordCount
          UiStatusBar1.Panels(1).ProgressBarMinValue = 0
          UiStatusBar1.Panels(1).ProgressBarValue = 0
        End If

        If rst.EOF = False Then
          If chkIntestazioneSuPrimaRigaCSV.Checked = True Then
            UiStatusBar1.Panels(1).ProgressBarValue += 1
            Application.DoEvents()
            rst.MoveNext()
          End If
        End If


        ' Intra 1 Quater rows go into frmModello's rptcListaQuater grid.
        Dim grdLista As Janus.Windows.GridEX.GridEX = frmModello.rptcListaQuater
        Do While rst.EOF = False
          SvuotaDato()

          InsRigoDaImportazione = True
          Dato(1) = "1"

          If Not IsDBNull(rst.Fields(1).Value) Then Dato(2) = VBL(TogliSpazi(rst.Fields(1).Value), 2) 'Stato
          If Not IsDBNull(rst.Fields(2).Value) Then Dato(3) = VBL(TogliSpazi(rst.Fields(2).Value), 12)  'Codice IVA
          If Not IsDBNull(rst.Fields(3).Value) Then Dato(4) = Trim(rst.Fields(3).Value) 'Ammontare Euro
          If Trim(Dato(4)) = "" Then Dato(4) = "0"
          If IsNumeric(Dato(4)) = False Then Dato(4) = "0"

          Dato(4) = CLng(Dato(4))

          ' Numero fattura keeps up to 15 characters and is only trimmed, so dots and hyphens
          ' inside it survive.
          If Not IsDBNull(rst.Fields(4).Value) Then Dato(5) = VBL(Trim(rst.Fields(4).Value), 15) 'Numero ft.

          ' A value that IsDate accepts is rewritten as day/month/two-digit year; anything else
          ' becomes ''. The first test runs first, so a rejected value is already '' when the
          ' second one checks it.
          If Not IsDBNull(rst.Fields(5).Value) Then Dato(6) = Trim(rst.Fields(5).Value) ' Data ft.
          If Not IsDate(Dato(6)) Then Dato(6) = ""
          If IsDate(Dato(6)) Then Dato(6) = Format(CDate(Dato(6)), "dd/MM/yy")


          ' Codice servizio: punctuation removed, kept to 6 characters, then forced to '0' if
          ' empty or not numeric.
          If Not IsDBNull(rst.Fields(6).Value) Then Dato(7) = VBL(TogliSpazi(rst.Fields(6).Value), 6)  'Codice servizio
          If Trim(Dato(7)) = "" Then Dato(7) = "0"
          If IsNumeric(Dato(7)) = False Then Dato(7) = "0"
          If Not IsDBNull(rst.Fields(7).Value) Then Dato(8) = Trim(rst.Fields(7).Value) 'Mod. erogazione servizi
          ' Mod. erogazione: only a one-letter 'I' or 'R' is recognised and expanded to its label.
          ' Any other length, including a blank cell, and any other letter all fall back to 'I -
          ' Istantanea'.
          Select Case Len(Dato(8))
            Case 1
              Select Case Dato(8)
                Case "I"
                  Dato(8) = "I - Istantanea"
                Case "R"
                  Dato(8) = "R - A più riprese"
                Case Else
                  Dato(8) = "I - Istantanea"
              End Select
            Case Else
              Dato(8) = "I - Istantanea"
          End Select

          ' Mod. incasso uses the same scheme with 'A', 'B' and 'X'; anything else, blank
          ' included, becomes 'X - Altro'.
          If Not IsDBNull(rst.Fields(8).Value) Then Dato(9) = Trim(rst.Fields(8).Value) 'Mod. incasso
          Select Case Len(Dato(9))
            Case 1
              Select Case Dato(9)
                Case "A"
                  Dato(9) = "A - Accredito"
                Case "B"
                  Dato(9) = "B - Bonifico"
                Case "X"
                  Dato(9) = "X - Altro"
                Case Else
                  Dato(9) = "X - Altro"
              End Select
            Case Else
              Dato(9) = "X - Altro"
          End Select

          ' Paese di pagamento: punctuation removed and cut to 2 characters.
          If Not IsDBNull(rst.Fields(9).Value) Then Dato(10) = VBL(TogliSpazi(rst.Fields(9).Value), 2)

          frmModello.AggiungiRiga(grdLista, False, Dato(2), Dato(3), Dato(4), Dato(5), Dato(6), Dato(7), Dato(8), Dato(9), Dato(10))
          frmModello.CalcolaTotali(grdLista, 0, Dato(4), False)

          ' In this branch the progress bar moves once per record, so it reaches RecordCount at
          ' the end of the file.
          UiStatusBar1.Panels(1).ProgressBarValue += 1
          Application.DoEvents()
          rst.MoveNext()

        Loop

        rst.Close()
        cnx.Close()

        InsRigoDaImportazione = False
        UiStatusBar1.Panels(1).ProgressBarValue = 0

      ElseIf optModello4.Checked Then
        'Modello Intra 1 Quinquies N. Campi = 14
        CreateSchemaFile(strPercorsoTemplate, "intra1quinquies.csv", 14)    'Creazione schema.ini per import dati
        ' Same copy step for Intra 1 Quinquies, which needs 14 columns.
        If IO.File.Exists(strPercorsoTemplate & "intra1quinquies.csv") Then Kill(strPercorsoTemplate & "intra1quinquies.csv")
        IO.File.Copy(strNomeFileImportazione, strPercorsoTemplate & "intra1quinquies.csv")

        cnx.ConnectionString = "Provider=MSDASQL.1;Persist Security Info=False;Data Source=Text Files;Mode=ReadWrite;Extend Properties= " & _
                               "DSN=Text Files;DBQ=" & strPercorsoTemplate & ";DefaultDir=" & strPercorsoTemplate & ";"
        cnx.Open()
        rst.Open("SELECT * FROM intra1quinquies.csv", cnx, CursorTypeEnum.adOpenKeyset, LockTypeEnum.adLockReadOnly)

        If rst.EOF = False Then
          rst.MoveLast()
          rst.MoveFirst()

          If rst.Fields.Count <> 14 Then
            MsgBox("Nel file sono presenti " & rst.Fields.Count & " colonne invece che le 14 richieste. File non conforme.", MsgBoxStyle.Information, "Controllo")
            rst.Close()
            cnx.Close()
            Me.UseWaitCursor = False
            Me.Enabled = True
            Exit Sub
          End If

          UiStatusBar1.Panels(1).Visible = True
          UiStatusBar1.Panels(1).ProgressBarMaxValue = rst.RecordCount
          UiStatusBar1.Panels(1).ProgressBarMinValue = 0
          UiStatusBar1.Panels(1).ProgressBarValue = 0
        End If

        If rst.EOF = False Then
          If chkIntestazioneSuPrimaRigaCSV.Checked = True Then
            UiStatusBar1.Panels(1).ProgressBarValue += 1
            Application.DoEvents()
            rst.MoveNext()
          End If
        End If

        ' Intra 1 Quinquies rows go into frmModello's rptcListaQuinquies grid.
        Dim grdLista As Janus.Windows.GridEX.GridEX = frmModello.rptcListaQuinquies
        Do While rst.EOF = False
          SvuotaDato()

          InsRigoDaImportazione = True
          Dato(1) = "1"

          ' Sezione doganale, Protocollo and Progressivo sez. 3 each default to '0' when blank or
          ' non-numeric.
          If Not IsDBNull(rst.Fields(1).Value) Then Dato(2) = Trim(rst.Fields(1).Value) 'Sez. Doganale
          If Trim(Dato(2)) = "" Then Dato(2) = "0"
          If IsNumeric(Dato(2)) = False Then Dato(2) = "0"

          ' Anno uses the same rule as Intra 1 Ter: blank or non-numeric gives '13', '2013' is
          ' shortened to '13', and other values are kept.
          If Not IsDBNull(rst.Fields(2).Value) Then Dato(3) = Trim(rst.Fields(2).Value) 'Anno
          If Trim(Dato(3)) = "" Then Dato(3) = "13"
          If IsNumeric(Dato(3)) = False Then Dato(3) = "13"

          If Trim(Dato(3)) = "2013" Then Dato(3) = "13"

          If Not IsDBNull(rst.Fields(3).Value) Then Dato(4) = Trim(rst.Fields(3).Value) 'Protocollo
          If Trim(Dato(4)) = "" Then Dato(4) = "0"
          If IsNumeric(Dato(4)) = False Then Dato(4) = "0"

          If Not IsDBNull(rst.Fields(4).Value) Then Dato(5) = Trim(rst.Fields(4).Value) 'Progressivo sez. 3
          If Trim(Dato(5)) = "" Then Dato(5) = "0"
          If IsNumeric(Dato(5)) = False Then Dato(5) = "0"

          If Not IsDBNull(rst.Fields(5).Value) Then Dato(6) = VBL(TogliSpazi(rst.Fields(5).Value), 2) 'Stato
          If Not IsDBNull(rst.Fields(6).Value) Then Dato(7) = VBL(TogliSpazi(rst.Fields(6).Value), 12)  'Codice IVA

          ' Fields 7 to 13 of the CSV are read only when both Stato and Codice IVA are non-empty
          ' after cleaning. Otherwise the Else branch puts fixed values in their slots, so the row
          ' is still added and contributes 0 to the total.
          If (Dato(6) <> "") And (Dato(7) <> "") Then
            If Not IsDBNull(rst.Fields(7).Value) Then Dato(8) = Trim(rst.Fields(7).Value) 'Ammontare Euro
            If Trim(Dato(8)) = "" Then Dato(8) = "0"
            If IsNumeric(Dato(8)) = False Then Dato(8) = "0"

            Dato(8) = CLng(Dato(8))

            If Not IsDBNull(rst.Fields(8).Value) Then Dato(9) = VBL(Trim(rst.Fields(8).Value), 15) 'Numero ft.
            If Not IsDBNull(rst.Fields(9).Value) Then Dato(10) = Trim(rst.Fields(9).Value)  'Data ft.
            If Not IsDate(Dato(10)) Then Dato(10) = ""
            If IsDate(Dato(10)) Then Dato(10) = Format(CDate(Dato(10)), "dd/MM/yy")

            If Not IsDBNull(rst.Fields(10).Value) Then Dato(11) = VBL(TogliSpazi(rst.Fields(10).Value), 6)  'Codice servizio
            If Trim(Dato(11)) = "" Then Dato(11) = "0"
            If IsNumeric(Dato(11)) = False Then Dato(11) = "0"

            If Not IsDBNull(rst.Fields(11).Value) Then Dato(12) = Trim(rst.Fields(11).Value) 'Mod. erogazione servizi
            Select Case Len(Dato(12))
              Case 1
                Select Case Dato(12)
                  Case "I"
                    Dato(12) = "I - Istantanea"
                  Case "R"
                    Dato(12) = "R - A più riprese"
                  Case Else
                    Dato(12) = "I - Istantanea"
                End Select
              Case Else
                Dato(12) = "I - Istantanea"
            End Select

            If Not IsDBNull(rst.Fields(12).Value) Then Dato(13) = Trim(rst.Fields(12).Value) 'Mod. incasso
            Select Case Len(Dato(13))
              Case 1
                Select Case Dato(13)
                  Case "A"
                    Dato(13) = "A - Accredito"
                  Case "B"
                    Dato(13) = "B - Bonifico"
                  Case "X"
                    Dato(13) = "X - Altro"
                  Case Else
                    Dato(13) = "X - Altro"
                End Select
              Case Else
                Dato(13) = "X - Altro"
            End Select

            If Not IsDBNull(rst.Fields(13).Value) Then Dato(14) = VBL(TogliSpazi(rst.Fields(13).Value), 2)
          Else
            ' '0' goes into the amount and service-code slots, where the other path also
            ' guarantees a numeric value, and '' into the text slots.
            Dato(8) = "0"
            Dato(9) = ""
            Dato(10) = ""
            Dato(11) = "0"
            Dato(12) = ""
            Dato(13) = ""
            Dato(14) = ""
          End If

          frmModello.AggiungiRiga(grdLista, False, Dato(2), Dato(3), Dato(4), Dato(5), Dato(6), Dato(7), Dato(8), Dato(9), Dato(10), Dato(11), Dato(12), Dato(13), Dato(14))
          ' The total receives Dato(8), which is '0' for rows missing Stato or Codice IVA.
          frmModello.CalcolaTotali(grdLista, 0, Dato(8), False)

          Application.DoEvents()
          rst.MoveNext()

        Loop
        rst.Close()
        cnx.Close()

        InsRigoDaImportazione = False
        UiStatusBar1.Panels(1).ProgressBarValue = 0
        ' DoEvents lets the reset progress bar repaint before the form is re-enabled.
        Application.DoEvents()

      ElseIf optModello5.Checked Then
        'Modello Intra 2 Bis N. Campi = 15
        CreateSchemaFile(strPercorsoTemplate, "intra2bis.csv", 15)    'Creazione schema.ini per import dati
        ' Same copy step for Intra 2 Bis, which needs 15 columns.
        If IO.File.Exists(strPercorsoTemplate & "intra2bis.csv") Then Kill(strPercorsoTemplate & "intra2bis.csv")
        IO.File.Copy(strNomeFileImportazione, strPercorsoTemplate & "intra2bis.csv")

        cnx.ConnectionString = "Provider=MSDASQL.1;Persist Security Info=False;Data Source=Text Files;Mode=ReadWrite;Extend Properties= " & _
                               "DSN=Text Files;DBQ=" & strPercorsoTemplate & ";DefaultDir=" & strPercorsoTemplate & ";"
        cnx.Open()
        rst.Open("SELECT * FROM intra2bis.csv", cnx, CursorTypeEnum.adOpenKeyset, LockTypeEnum.adLockReadOnly)

        If rst.EOF = False Then
          rst.MoveLast()
          rst.MoveFirst()

          If rst.Fields.Count <> 15 Then
            MsgBox("Nel file sono presenti " & rst.Fields.Count & " colonne invece che le 15 richieste. File non conforme.", MsgBoxStyle.Information, "Controllo")
            rst.Close()
            cnx.Close()
            Me.UseWaitCursor = False
            Me.Enabled = True
            Exit Sub
          End If

          UiStatusBar1.Panels(1).Visible = True
          UiStatusBar1.Panels(1).ProgressBarMaxValue = rst.RecordCount
          UiStatusBar1.Panels(1).ProgressBarMinValue = 0
          UiStatusBar1.Panels(1).ProgressBarValue = 0
        End If

        If rst.EOF = False Then
          If chkIntestazioneSuPrimaRigaCSV.Checked = True Then
            UiStatusBar1.Panels(1).ProgressBarValue += 1
            Application.DoEvents()
            rst.MoveNext()
          End If
        End If

        ' Intra 2 Bis also fills a grid named rptcListaBis; the Load handler enables the Intra 2
        ' options only when frmModello's first tab is not 'Mod. INTRA-1'.
        Dim grdLista As Janus.Windows.GridEX.GridEX = frmModello.rptcListaBis
        Do While rst.EOF = False
          SvuotaDato()

          InsRigoDaImportazione = True
          Dato(1) = "1"

          ' Stato, Codice IVA and the Euro amount are handled as in Intra 1 Bis.
          If Not IsDBNull(rst.Fields(1).Value) Then Dato(2) = VBL(TogliSpazi(rst.Fields(1).Value), 2) 'Stato
          If Not IsDBNull(rst.Fields(2).Value) Then Dato(3) = VBL(TogliSpazi(rst.Fields(2).Value), 12)  'Codice IVA
          If Not IsDBNull(rst.Fields(3).Value) Then Dato(4) = Trim(rst.Fields(3).Value) 'Ammontare Euro
          If Trim(Dato(4)) = "" Then Dato(4) = "0"
          If IsNumeric(Dato(4)) = False Then Dato(4) = "0"

          Dato(4) = CLng(Dato(4))

          ' Ammontare Valuta gets the same defaulting and CLng rounding as the Euro amount.
          If Not IsDBNull(rst.Fields(4).Value) Then Dato(5) = Trim(rst.Fields(4).Value) 'Ammontare Valuta
          If Trim(Dato(5)) = "" Then Dato(5) = "0"
          If IsNumeric(Dato(5)) = False Then Dato(5) = "0"
          Dato(5) = CLng(Dato(5))
          ' The currency amount is then forced to '0' whenever StatoConValutaEuro returns True for
          ' the 2-letter state in Dato(2).
          If StatoConValutaEuro(Dato(2)) = True Then Dato(5) = "0"

          ' Natura Transazione keeps only its first character.
          If Not IsDBNull(rst.Fields(5).Value) Then Dato(6) = VBL(Trim(rst.Fields(5).Value), 1) 'Natura Transazione
          If Not IsDBNull(rst.Fields(6).Value) Then Dato(7) = VBL(TogliSpazi(rst.Fields(6).Value), 8)  'Nomenclatura
          If Trim(Dato(7)) = "" Then Dato(7) = "0"
          If IsNumeric(Dato(7)) = False Then Dato(7) = "0"
          If Not IsDBNull(rst.Fields(7).Value) Then Dato(8) = Trim(rst.Fields(7).Value) 'Massa Netta
          If Trim(Dato(8)) = "" Then Dato(8) = "0"
          If IsNumeric(Dato(8)) = False Then Dato(8) = "0"
          If Not IsDBNull(rst.Fields(8).Value) Then Dato(9) = Trim(rst.Fields(8).Value) 'Unita Supplementari 
          If Trim(Dato(9)) = "" Then Dato(9) = "0"
          If IsNumeric(Dato(9)) = False Then Dato(9) = "0"
          If Not IsDBNull(rst.Fields(9).Value) Then Dato(10) = Trim(rst.Fields(9).Value) ' Valore Statistico
          If Trim(Dato(10)) = "" Then Dato(10) = "0"
          If IsNumeric(Dato(10)) = False Then Dato(10) = "0"
          ' Condizione di consegna keeps only its first character here.
          If Not IsDBNull(rst.Fields(10).Value) Then Dato(11) = VBL(Trim(rst.Fields(10).Value), 1) 'Condizione di consegna
          If Not IsDBNull(rst.Fields(11).Value) Then Dato(12) = Trim(rst.Fields(11).Value) 'Modo di trasporto
          If Trim(Dato(12)) = "" Then Dato(12) = "0"
          If IsNumeric(Dato(12)) = False Then Dato(12) = "0"
          ' Paese provenienza, Paese origine and Provincia destinazione keep 2 characters each
          ' after trimming.
          If Not IsDBNull(rst.Fields(12).Value) Then Dato(13) = VBL(Trim(rst.Fields(12).Value), 2) 'Paese provenienza
          If Not IsDBNull(rst.Fields(13).Value) Then Dato(14) = VBL(Trim(rst.Fields(13).Value), 2) 'Paese origine
          If Not IsDBNull(rst.Fields(14).Value) Then Dato(15) = VBL(Trim(rst.Fields(14).Value), 2) 'Provincia destinazione
          ' A fixed status text goes into Dato(16), after the 14 CSV values.
          Dato(16) = "Nessun controllo"

          ' Dato(2) to Dato(15) mirror CSV fields 1 to 14 in order, followed by the fixed status
          ' text.
          frmModello.AggiungiRiga(grdLista, False, Dato(2), Dato(3), Dato(4), Dato(5), Dato(6), Dato(7), Dato(8), Dato(9), Dato(10), Dato(11), Dato(12), Dato(13), Dato(14), Dato(15), Dato(16))
          frmModello.CalcolaTotali(grdLista, 0, Dato(4), False)

          Application.DoEvents()
          rst.MoveNext()
        Loop

        rst.Close()
        cnx.Close()
        InsRigoDaImportazione = False
        UiStatusBar1.Panels(1).ProgressBarValue = 0

        Application.DoEvents()

      ElseIf optModello6.Checked Then
        'Modello Intra 2 Ter N. Campi = 12
        CreateSchemaFile(strPercorsoTemplate, "intra2ter.csv", 12)    'Creazione schema.ini per import dati
        ' Same copy step for Intra 2 Ter, which needs 12 columns.
        If IO.File.Exists(strPercorsoTemplate & "intra2ter.csv") Then Kill(strPercorsoTemplate & "intra2ter.csv")
        IO.File.Copy(strNomeFileImportazione, strPercorsoTemplate & "intra2ter.csv")

        cnx.ConnectionString = "Provider=MSDASQL.1;Persist Security Info=False;Data Source=Text Files;Mode=ReadWrite;Extend Properties= " & _
                               "DSN=Text Files;DBQ=" & strPercorsoTemplate & ";DefaultDir=" & strPercorsoTemplate & ";"
        cnx.Open()
        rst.Open("SELECT * FROM intra2ter.csv", cnx, CursorTypeEnum.adOpenKeyset, LockTypeEnum.adLockReadOnly)

        If rst.EOF = False Then
          rst.MoveLast()
          rst.MoveFirst()

          If rst.Fields.Count <> 12 Then
            MsgBox("Nel file sono presenti " & rst.Fields.Count & " colonne invece che le 12 richieste. File non conforme.", MsgBoxStyle.Information, "Controllo")
            rst.Close()
            cnx.Close()
            Me.UseWaitCursor = False
            Me.Enabled = True
            Exit Sub
          End If

          UiStatusBar1.Panels(1).Visible = True
          UiStatusBar1.Panels(1).ProgressBarMaxValue = rst.RecordCount
          UiStatusBar1.Panels(1).ProgressBarMinValue = 0
          UiStatusBar1.Panels(1).ProgressBarValue = 0
        End If

        If rst.EOF = False Then
          If chkIntestazioneSuPrimaRigaCSV.Checked = True Then
            UiStatusBar1.Panels(1).ProgressBarValue += 1
            Application.DoEvents()
            rst.MoveNext()
          End If
        End If

        ' Intra 2 Ter rows go into a grid named rptcListaTer.
        Dim grdLista As Janus.Windows.GridEX.GridEX = frmModello.rptcListaTer
        Do While rst.EOF = False
          SvuotaDato()

          InsRigoDaImportazione = True
          Dato(1) = "1"

          ' Mese, Trimestre and Anno use the same defaults as in Intra 1 Ter.
          If Not IsDBNull(rst.Fields(1).Value) Then Dato(2) = Trim(rst.Fields(1).Value) 'Mese
          If Trim(Dato(2)) = "" Then Dato(2) = "0"
          If IsNumeric(Dato(2)) = False Then Dato(2) = "0"

          If Not IsDBNull(rst.Fields(2).Value) Then Dato(3) = Trim(rst.Fields(2).Value) 'Trimestre
          If Trim(Dato(3)) = "" Then Dato(3) = "0"
          If IsNumeric(Dato(3)) = False Then Dato(3) = "0"

          If Not IsDBNull(rst.Fields(3).Value) Then Dato(4) = Trim(rst.Fields(3).Value) 'Anno
          If Trim(Dato(4)) = "" Then Dato(4) = "13"
          If IsNumeric(Dato(4)) = False Then Dato(4) = "13"

          If Trim(Dato(4)) = "2013" Then Dato(4) = "13"

          ' In this layout the state sits in Dato(5), which is why the currency check below
          ' receives Dato(5).
          If Not IsDBNull(rst.Fields(4).Value) Then Dato(5) = VBL(TogliSpazi(rst.Fields(4).Value), 2) 'Stato
          If Not IsDBNull(rst.Fields(5).Value) Then Dato(6) = VBL(TogliSpazi(rst.Fields(5).Value), 12)  'Codice IVA
          If Not IsDBNull(rst.Fields(6).Value) Then Dato(7) = VBL(Trim(rst.Fields(6).Value), 1) 'Segno
          ' As in Intra 1 Ter, any Segno other than '-' or '+' is stored as '-'.
          If Dato(7) <> "-" And Dato(7) <> "+" Then Dato(7) = "-"
          If Not IsDBNull(rst.Fields(7).Value) Then Dato(8) = Trim(rst.Fields(7).Value) 'Ammontare Euro
          If Trim(Dato(8)) = "" Then Dato(8) = "0"
          If IsNumeric(Dato(8)) = False Then Dato(8) = "0"

          Dato(8) = CLng(Dato(8))

          ' Ammontare Valuta is defaulted and rounded like the Euro amount.
          If Not IsDBNull(rst.Fields(8).Value) Then Dato(9) = Trim(rst.Fields(8).Value) 'Ammontare Valuta
          If Trim(Dato(9)) = "" Then Dato(9) = "0"
          If IsNumeric(Dato(9)) = False Then Dato(9) = "0"

          Dato(9) = CLng(Dato(9))
          ' The currency amount is zeroed whenever StatoConValutaEuro returns True for the state
          ' in Dato(5).
          If StatoConValutaEuro(Dato(5)) = True Then Dato(9) = "0"

          If Not IsDBNull(rst.Fields(9).Value) Then Dato(10) = VBL(Trim(rst.Fields(9).Value), 1) 'Natura Transazione
          If Not IsDBNull(rst.Fields(10).Value) Then Dato(11) = VBL(TogliSpazi(rst.Fields(10).Value), 8)  'Nomenclatura
          If Trim(Dato(11)) = "" Then Dato(11) = "0"
          If IsNumeric(Dato(11)) = False Then Dato(11) = "0"
          If Not IsDBNull(rst.Fields(11).Value) Then Dato(12) = Trim(rst.Fields(11).Value) ' Valore Statistico
          If Trim(Dato(12)) = "" Then Dato(12) = "0"
          If IsNumeric(Dato(12)) = False Then Dato(12) = "0"

          ' The total receives the signed Euro amount from ImportoConSegno, as in Intra 1 Ter.
          frmModello.AggiungiRiga(grdLista, False, Dato(2), Dato(3), Dato(4), Dato(5), Dato(6), Dato(7), Dato(8), Dato(9), Dato(10), Dato(11), Dato(12))
          frmModello.CalcolaTotali(grdLista, 0, ImportoConSegno(Dato(8), Dato(7)), False)

          Application.DoEvents()
          rst.MoveNext()

        Loop

        rst.Close()
        cnx.Close()

        InsRigoDaImportazione = False
        UiStatusBar1.Panels(1).ProgressBarValue = 0

        Application.DoEvents()

      ElseIf optModello7.Checked Then
        'Modello Intra 2 Quater N. Campi = 11
        CreateSchemaFile(strPercorsoTemplate, "intra2quater.csv", 11)    'Creazione schema.ini per import dati
        ' Same copy step for Intra 2 Quater, which needs 11 columns.
        If IO.File.Exists(strPercorsoTemplate & "intra2quater.csv") Then Kill(strPercorsoTemplate & "intra2quater.csv")
        IO.File.Copy(strNomeFileImportazione, strPercorsoTemplate & "intra2quater.csv")

        cnx.ConnectionString = "Provider=MSDASQL.1;Persist Security Info=False;Data Source=Text Files;Mode=ReadWrite;Extend Properties= " & _
                               "DSN=Text Files;DBQ=" & strPercorsoTemplate & ";DefaultDir=" & strPercorsoTemplate & ";"
        cnx.Open()
        rst.Open("SELECT * FROM intra2quater.csv", cnx, CursorTypeEnum.adOpenKeyset, LockTypeEnum.adLockReadOnly)

        If rst.EOF = False Then
          rst.MoveLast()
          rst.MoveFirst()

          If rst.Fields.Count <> 11 Then
            MsgBox("Nel file sono presenti " & rst.Fields.Count & " colonne invece che le 11 richieste. File non conforme.", MsgBoxStyle.Information, "Controllo")
            rst.Close()
            cnx.Close()
            Me.UseWaitCursor = False
            Me.Enabled = True
            Exit Sub
          End If

          UiStatusBar1.Panels(1).Visible = True
          UiStatusBar1.Panels(1).ProgressBarMaxValue = rst.RecordCount
          UiStatusBar1.Panels(1).ProgressBarMinValue = 0
          UiStatusBar1.Panels(1).ProgressBarValue = 0
        End If

        If rst.EOF = False Then
          If chkIntestazioneSuPrimaRigaCSV.Checked = True Then
            UiStatusBar1.Panels(1).ProgressBarValue += 1
            Application.DoEvents()
            rst.MoveNext()
          End If
        End If

        ' Intra 2 Quater rows go into a grid named rptcListaQuater.
        Dim grdLista As Janus.Windows.GridEX.GridEX = frmModello.rptcListaQuater
        Do While rst.EOF = False
          SvuotaDato()

          InsRigoDaImportazione = True
          Dato(1) = "1"

          If Not IsDBNull(rst.Fields(1).Value) Then Dato(2) = VBL(TogliSpazi(rst.Fields(1).Value), 2) 'Stato
          If Not IsDBNull(rst.Fields(2).Value) Then Dato(3) = VBL(TogliSpazi(rst.Fields(2).Value), 12)  'Codice IVA
          If Not IsDBNull(rst.Fields(3).Value) Then Dato(4) = Trim(rst.Fields(3).Value) 'Ammontare Euro
          If Trim(Dato(4)) = "" Then Dato(4) = "0"
          If IsNumeric(Dato(4)) = False Then Dato(4) = "0"

          Dato(4) = CLng(Dato(4))

          ' Ammontare Valuta is defaulted and rounded like the Euro amount.
          If Not IsDBNull(rst.Fields(4).Value) Then Dato(5) = Trim(rst.Fields(4).Value) 'Ammontare Valuta
          If Trim(Dato(5)) = "" Then Dato(5) = "0"
          If IsNumeric(Dato(5)) = False Then Dato(5) = "0"
          Dato(5) = CLng(Dato(5))
          ' The currency amount is zeroed whenever StatoConValutaEuro returns True for the state
          ' in Dato(2).
          If StatoConValutaEuro(Dato(2)) = True Then Dato(5) = "0"
          ' Numero fattura keeps up to 15 characters with its punctuation.
          If Not IsDBNull(rst.Fields(5).Value) Then Dato(6) = VBL(Trim(rst.Fields(5).Value), 15) 'Numero ft.
          ' An invalid or blank date becomes ''; a valid one becomes day/month/two-digit year.
          If Not IsDBNull(rst.Fields(6).Value) Then Dato(7) = Trim(rst.Fields(6).Value)  'Data ft.
          If Not IsDate(Dato(7)) Then Dato(7) = ""
          If IsDate(Dato(7)) Then Dato(7) = Format(CDate(Dato(7)), "dd/MM/yy")
          ' Codice servizio: punctuation removed, 6 characters kept, '0' when empty or
          ' non-numeric.
          If Not IsDBNull(rst.Fields(7).Value) Then Dato(8) = VBL(TogliSpazi(rst.Fields(7).Value), 6)  'Codice servizio
          If Trim(Dato(8)) = "" Then Dato(8) = "0"
          If IsNumeric(Dato(8)) = False Then Dato(8) = "0"
          ' Mod. erogazione and Mod. incasso are expanded with the same fallbacks as in Intra 1
          ' Quater, one slot further on.
          If Not IsDBNull(rst.Fields(8).Value) Then Dato(9) = Trim(rst.Fields(8).Value) 'Mod. erogazione servizi
          Select Case Len(Dato(9))
            Case 1
              Select Case Dato(9)
                Case "I"
                  Dato(9) = "I - Istantanea"
                Case "R"
                  Dato(9) = "R - A più riprese"
                Case Else
                  Dato(9) = "I - Istantanea"
              End Select
            Case Else
              Dato(9) = "I - Istantanea"
          End Select

          If Not IsDBNull(rst.Fields(9).Value) Then Dato(10) = Trim(rst.Fields(9).Value) 'Mod. incasso
          Select Case Len(Dato(10))
            Case 1
              Select Case Dato(10)
                Case "A"
                  Dato(10) = "A - Accredito"
                Case "B"
                  Dato(10) = "B - Bonifico"
                Case "X"
                  Dato(10) = "X - Altro"
                Case Else
                  Dato(10) = "X - Altro"
              End Select
            Case Else
              Dato(10) = "X - Altro"
          End Select

          If Not IsDBNull(rst.Fields(10).Value) Then Dato(11) = VBL(TogliSpazi(rst.Fields(10).Value), 2)
          ' Dato(2) to Dato(11) mirror CSV fields 1 to 10.
          frmModello.AggiungiRiga(grdLista, False, Dato(2), Dato(3), Dato(4), Dato(5), Dato(6), Dato(7), Dato(8), Dato(9), Dato(10), Dato(11))
          frmModello.CalcolaTotali(grdLista, 0, Dato(4), False)

          ' In this branch too the progress bar advances once per record.
          UiStatusBar1.Panels(1).ProgressBarValue += 1
          Application.DoEvents()
          rst.MoveNext()

        Loop

        rst.Close()
        cnx.Close()

        InsRigoDaImportazione = False
        UiStatusBar1.Panels(1).ProgressBarValue = 0

        Application.DoEvents()
      ElseIf optModello8.Checked Then
        'Modello Intra 2 Quinquies N. Campi = 15
        CreateSchemaFile(strPercorsoTemplate, "intra2quinquies.csv", 15)    'Creazione schema.ini per import dati
        ' Same copy step for Intra 2 Quinquies, which needs 15 columns.
        If IO.File.Exists(strPercorsoTemplate & "intra2quinquies.csv") Then Kill(strPercorsoTemplate & "intra2quinquies.csv")
        IO.File.Copy(strNomeFileImportazione, strPercorsoTemplate & "intra2quinquies.csv")

        cnx.ConnectionString = "Provider=MSDASQL.1;Persist Security Info=False;Data Source=Text Files;Mode=ReadWrite;Extend Properties= " & _
                               "DSN=Text Files;DBQ=" & strPercorsoTemplate & ";DefaultDir=" & strPercorsoTemplate & ";"
        cnx.Open()
        rst.Open("SELECT * FROM intra2quinquies.csv", cnx, CursorTypeEnum.adOpenKeyset, LockTypeEnum.adLockReadOnly)

        If rst.EOF = False Then
          rst.MoveLast()
          rst.MoveFirst()

          If rst.Fields.Count <> 15 Then
            MsgBox("Nel file sono presenti " & rst.Fields.Count & " colonne invece che le 15 richieste. File non conforme.", MsgBoxStyle.Information, "Controllo")
            rst.Close()
            cnx.Close()
            Me.UseWaitCursor = False
            Me.Enabled = True
            Exit Sub
          End If

          UiStatusBar1.Panels(1).Visible = True
          UiStatusBar1.Panels(1).ProgressBarMaxValue = rst.RecordCount
          UiStatusBar1.Panels(1).ProgressBarMinValue = 0
          UiStatusBar1.Panels(1).ProgressBarValue = 0
        End If

        If rst.EOF = False Then
          If chkIntestazioneSuPrimaRigaCSV.Checked = True Then
            UiStatusBar1.Panels(1).ProgressBarValue += 1
            Application.DoEvents()
            rst.MoveNext()
          End If
        End If

        ' Intra 2 Quinquies rows go into a grid named rptcListaQuinquies.
        Dim grdLista As Janus.Windows.GridEX.GridEX = frmModello.rptcListaQuinquies
        Do While rst.EOF = False
          SvuotaDato()

          InsRigoDaImportazione = True
          Dato(1) = "1"

          ' Customs section, year, protocol and section-3 progressive follow the same defaults as
          ' in Intra 1 Quinquies.
          If Not IsDBNull(rst.Fields(1).Value) Then Dato(2) = Trim(rst.Fields(1).Value) 'Sez. Doganale
          If Trim(Dato(2)) = "" Then Dato(2) = "0"
          If IsNumeric(Dato(2)) = False Then Dato(2) = "0"

          If Not IsDBNull(rst.Fields(2).Value) Then Dato(3) = Trim(rst.Fields(2).Value) 'Anno
          If Trim(Dato(3)) = "" Then Dato(3) = "13"
          If IsNumeric(Dato(3)) = False Then Dato(3) = "13"

          If Trim(Dato(3)) = "2013" Then Dato(3) = "13"

          If Not IsDBNull(rst.Fields(3).Value) Then Dato(4) = Trim(rst.Fields(3).Value) 'Protocollo
          If Trim(Dato(4)) = "" Then Dato(4) = "0"
          If IsNumeric(Dato(4)) = False Then Dato(4) = "0"

          If Not IsDBNull(rst.Fields(4).Value) Then Dato(5) = Trim(rst.Fields(4).Value) 'Progressivo sez. 3
          If Trim(Dato(5)) = "" Then Dato(5) = "0"
          If IsNumeric(Dato(5)) = False Then Dato(5) = "0"

          ' Stato and Codice IVA are cleaned before the guard below tests them for emptiness.
          If Not IsDBNull(rst.Fields(5).Value) Then Dato(6) = VBL(TogliSpazi(rst.Fields(5).Value), 2) 'Stato
          If Not IsDBNull(rst.Fields(6).Value) Then Dato(7) = VBL(TogliSpazi(rst.Fields(6).Value), 12)  'Codice IVA

          ' The same guard as in Intra 1 Quinquies; without both values, CSV fields 7 to 14 are
          ' ignored.
          If (Dato(6) <> "") And (Dato(7) <> "") Then
            If Not IsDBNull(rst.Fields(7).Value) Then Dato(8) = Trim(rst.Fields(7).Value) 'Ammontare Euro
            If Trim(Dato(8)) = "" Then Dato(8) = "0"
            If IsNumeric(Dato(8)) = False Then Dato(8) = "0"

            Dato(8) = CLng(Dato(8))

            ' Ammontare Valuta is defaulted and rounded, then zeroed whenever StatoConValutaEuro
            ' returns True for the state in Dato(6).
            If Not IsDBNull(rst.Fields(8).Value) Then Dato(9) = Trim(rst.Fields(8).Value) 'Ammontare Valuta
            If Trim(Dato(9)) = "" Then Dato(9) = "0"
            If IsNumeric(Dato(9)) = False Then Dato(9) = "0"
            Dato(9) = CLng(Dato(9))
            If StatoConValutaEuro(Dato(6)) = True Then Dato(9) = "0"


            ' Invoice number, date, service code and both service modes follow the Intra 1
            ' Quinquies rules, one slot further on because of the currency amount.
            If Not IsDBNull(rst.Fields(9).Value) Then Dato(10) = VBL(Trim(rst.Fields(9).Value), 15) 'Numero ft.
            If Not IsDBNull(rst.Fields(10).Value) Then Dato(11) = Trim(rst.Fields(10).Value)  'Data ft.
            If Not IsDate(Dato(11)) Then Dato(11) = ""
            If IsDate(Dato(11)) Then Dato(11) = Format(CDate(Dato(11)), "dd/MM/yy")

            If Not IsDBNull(rst.Fields(11).Value) Then Dato(12) = VBL(TogliSpazi(rst.Fields(11).Value), 6)  'Codice servizio
            If Trim(Dato(12)) = "" Then Dato(12) = "0"
            If IsNumeric(Dato(12)) = False Then Dato(12) = "0"

            If Not IsDBNull(rst.Fields(12).Value) Then Dato(13) = Trim(rst.Fields(12).Value) 'Mod. erogazione servizi
            Select Case Len(Dato(13))
              Case 1
                Select Case Dato(13)
                  Case "I"
                    Dato(13) = "I - Istantanea"
                  Case "R"
                    Dato(13) = "R - A più riprese"
                  Case Else
                    Dato(13) = "I - Istantanea"
                End Select
              Case Else
                Dato(13) = "I - Istantanea"
            End Select

            If Not IsDBNull(rst.Fields(13).Value) Then Dato(14) = Trim(rst.Fields(13).Value) 'Mod. incasso
            Select Case Len(Dato(14))
              Case 1
                Select Case Dato(14)
                  Case "A"
                    Dato(14) = "A - Accredito"
                  Case "B"
                    Dato(14) = "B - Bonifico"
                  Case "X"
                    Dato(14) = "X - Altro"
                  Case Else
                    Dato(14) = "X - Altro"
                End Select
              Case Else
                Dato(14) = "X - Altro"
            End Select

            If Not IsDBNull(rst.Fields(14).Value) Then Dato(15) = VBL(TogliSpazi(rst.Fields(14).Value), 2)
          Else
            ' This layout also sets the currency slot Dato(9) to '0', besides the Euro amount and
            ' service code.
            Dato(8) = "0"
            Dato(9) = "0"
            Dato(10) = ""
            Dato(11) = ""
            Dato(12) = "0"
            Dato(13) = ""
            Dato(14) = ""
            Dato(15) = ""
          End If

          frmModello.AggiungiRiga(grdLista, False, Dato(2), Dato(3), Dato(4), Dato(5), Dato(6), Dato(7), Dato(8), Dato(9), Dato(10), Dato(11), Dato(12), Dato(13), Dato(14), Dato(15))
          ' The total receives the Euro amount only, which is '0' when the guard failed.
          frmModello.CalcolaTotali(grdLista, 0, Dato(8), False)

          Application.DoEvents()
          rst.MoveNext()

        Loop

        rst.Close()
        cnx.Close()

        InsRigoDaImportazione = False
        UiStatusBar1.Panels(1).ProgressBarValue = 0

        Application.DoEvents()
      End If
    End If
    ' Reached after any completed branch, and also when no file name was given; the form is
    ' re-enabled, then the progress panel is hidden and the status text cleared before the
    ' completion message.
    Me.Enabled = True
    Me.UseWaitCursor = False
    UiStatusBar1.Panels(1).Visible = False

    UiStatusBar1.Panels(0).Text = ""
    Application.DoEvents()
    MsgBox("Importazione terminata.", MsgBoxStyle.Information, Me.Text)
    ' Exit Sub keeps the normal path from running into the error handler below.
    Exit Sub

' Error handler for the whole import. GestioneERRORE receives the form caption. Resume Next
' continues after the failing statement: if CLng overflows on an amount, for example, the
' assignment is skipped, and the slot still holds the unconverted numeric text when AggiungiRiga
' receives it.
errImporta:
    GestioneERRORE(Me.Text)
    Resume Next

  End Sub

  ''' <summary>
  ''' Removes every space, dot, hyphen, colon, semicolon and comma, inner ones included, and trims
  ''' the result; 'AB 12.345-6' gives 'AB123456'. The parameter has no declared type, so non-string
  ''' field values are turned into text by Replace. Every caller checks IsDBNull before calling.
  ''' </summary>
  Private Function TogliSpazi(ByVal tsCampo) As String
    Dim strDatoRitornato As String

    strDatoRitornato = Trim(Replace(tsCampo, " ", ""))
    strDatoRitornato = Trim(Replace(strDatoRitornato, ".", ""))
    strDatoRitornato = Trim(Replace(strDatoRitornato, "-", ""))
    strDatoRitornato = Trim(Replace(strDatoRitornato, ":", ""))
    strDatoRitornato = Trim(Replace(strDatoRitornato, ";", ""))
    strDatoRitornato = Trim(Replace(strDatoRitornato, ",", ""))

    Return strDatoRitornato

  End Function

  ''' <summary>
  ''' Keeps at most vblLen characters from the left; shorter input comes back unchanged, so
  ''' VBL("ITA", 2) is "IT" and VBL("I", 2) is "I".
  ''' </summary>
  Private Function VBL(ByVal vblCampo As String, ByVal vblLen As Integer) As String
    Return Strings.Left(vblCampo, vblLen)
  End Function

  Private Sub cmdEsci_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdEsci.Click
    Me.Close()
  End Sub


  ''' <summary>
  ''' The form is disposed when it closes, so each time it is opened it starts from a new state.
  ''' </summary>
  Private Sub frmImportaCSV_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles MyBase.FormClosed
    Me.Dispose()
  End Sub

  ''' <summary>
  ''' The caption of frmModello's first tab decides the family: 'Mod. INTRA-1' enables options 1 to
  ''' 4 and disables 5 to 8, and any other caption does the reverse. The selected tab then picks the
  ''' option: tabs 1 to 4 map to the family's first to fourth option, and any other index, tab 0
  ''' included, maps to the first.
  ''' </summary>
  Private Sub frmImportaCSV_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

    If frmModello.tabModello.TabPages.Item(0).Text = "Mod. INTRA-1" Then
      optModello1.Enabled = True
      optModello2.Enabled = True
      optModello3.Enabled = True
      optModello4.Enabled = True
      optModello5.Enabled = False
      optModello6.Enabled = False
      optModello7.Enabled = False
      optModello8.Enabled = False

      Select Case frmModello.tabModello.SelectedIndex
        Case 1
          optModello1.Checked = True
        Case 2
          optModello2.Checked = True
        Case 3
          optModello3.Checked = True
        Case 4
          optModello4.Checked = True
        Case Else
          optModello1.Checked = True
      End Select

    Else
      optModello1.Enabled = False
      optModello2.Enabled = False
      optModello3.Enabled = False
      optModello4.Enabled = False
      optModello5.Enabled = True
      optModello6.Enabled = True
      optModello7.Enabled = True
      optModello8.Enabled = True

      Select Case frmModello.tabModello.SelectedIndex
        Case 1
          optModello5.Checked = True
        Case 2
          optModello6.Checked = True
        Case 3
          optModello7.Checked = True
        Case 4
          optModello8.Checked = True
        Case Else
          optModello5.Checked = True
      End Select
    End If

  End Sub

  ''' <summary>
  ''' Sets every slot of Dato, from index 0 to its upper bound, to the empty string; each import
  ''' loop calls it at the start of every record.
  ''' </summary>
  Private Sub SvuotaDato()
    Dim intConta As Integer
    For intConta = 0 To UBound(Dato)
      Dato(intConta) = ""
    Next
  End Sub

End Class
