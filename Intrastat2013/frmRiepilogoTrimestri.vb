''' <summary>
''' Verifica periodicità: per l'azienda CodAnaAziendaDaCercare somma per trimestre le righe e gli
''' ammontari (NRIGHE1..4, AMMONTARERIGHE1..4) dei frontespizi salvati, con INTRA-1 (cessioni,
''' TIPO "C") e INTRA-2 (acquisti) separati. I modelli mensili contano nel trimestre del loro mese.
''' </summary>
Public Class frmRiepilogoTrimestri

    ''' <summary>
    ''' Codice dell'azienda (CodiceAna), assegnato dal chiamante prima di Show.
    ''' </summary>
    Public CodAnaAziendaDaCercare As String = ""

    Private Sub frmRiepilogoTrimestri_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Any runtime error below jumps to L0 and skips the remaining rows and the grid fill. This
        ' covers a failing query and a value that CDbl cannot convert.
        On Error GoTo L0

        Dim cmd As New ADODB.Command
        Dim Rs As ADODB.Recordset
        ' Chiave: "1" INTRA-1 o "2" INTRA-2, anno, trimestre; così l'elenco esce ordinato.
        ' Valori: 0 numero modelli, poi per ogni sezione i righe e ammontare (1-2, 3-4, 5-6, 7-8).
        Dim Totali As New SortedDictionary(Of String, Double())
        Dim Chiave As String, Parti() As String
        Dim Trimestre As Integer, i As Integer
        Dim t() As Double

        CreaColonne()

        cmd.ActiveConnection = Base
        cmd.CommandText = "SELECT TIPO, ANNO, PERIODICITA, PERIODO, NRIGHE1, AMMONTARERIGHE1, NRIGHE2, AMMONTARERIGHE2, NRIGHE3, AMMONTARERIGHE3, NRIGHE4, AMMONTARERIGHE4 FROM M_INTRA_FRONTESPIZIO WHERE CodiceAna = ?"
        ' The company code is bound to the single ? placeholder as a wide-string input of size
        ' 255, not concatenated into the SQL text.
        cmd.Parameters.Append(cmd.CreateParameter("CodiceAna", ADODB.DataTypeEnum.adVarWChar, ADODB.ParameterDirectionEnum.adParamInput, 255, CodAnaAziendaDaCercare))
        Rs = cmd.Execute()
        Do While Not Rs.EOF
            ' PERIODO è il mese ("05") per PERIODICITA "M", altrimenti il trimestre ("02").
            Trimestre = CInt(Val(Testo(Rs.Fields("PERIODO").Value)))
            ' Integer division maps months to quarters: month 5 gives (5-1)\3+1 = 2, month 12
            ' gives 4.
            If Testo(Rs.Fields("PERIODICITA").Value) = "M" Then Trimestre = (Trimestre - 1) \ 3 + 1

            ' Any TIPO other than "C", including empty or NULL, is counted as INTRA-2.
            If Testo(Rs.Fields("TIPO").Value) = "C" Then
                Chiave = "1"
            Else
                Chiave = "2"
            End If
            ' For example, a sale in year 13, quarter 2 gets the key "1|13|2", so all INTRA-1 rows
            ' sort before INTRA-2 rows.
            Chiave = Chiave & "|" & Testo(Rs.Fields("ANNO").Value) & "|" & Trimestre

            ' Double(8) allocates nine zeroed slots, indices 0 to 8.
            If Not Totali.ContainsKey(Chiave) Then Totali.Add(Chiave, New Double(8) {})
            ' The array is a reference, so updating t changes the stored totals without writing
            ' them back.
            t = Totali(Chiave)
            t(0) = t(0) + 1
            For i = 1 To 4
                ' Section i goes to slots 2i-1 and 2i; section 3, for example, fills slots 5 and
                ' 6.
                t(i * 2 - 1) = t(i * 2 - 1) + Numero(Rs.Fields("NRIGHE" & i).Value)
                t(i * 2) = t(i * 2) + Numero(Rs.Fields("AMMONTARERIGHE" & i).Value)
            Next
            Rs.MoveNext()
        Loop
        Rs.Close()

        rptcRiepilogo.ClearItems()
        For Each Chiave In Totali.Keys
            Parti = Chiave.Split("|"c)
            t = Totali(Chiave)
            ' The year is shown with "20" in front, so ANNO "13" appears as "2013". The twelve
            ' values follow the column order set by CreaColonne.
            rptcRiepilogo.AddItem(IIf(Parti(0) = "1", "Mod. INTRA-1 (cessioni)", "Mod. INTRA-2 (acquisti)"), "20" & Parti(1), Parti(2), CLng(t(0)), _
                                  CLng(t(1)), t(2), CLng(t(3)), t(4), CLng(t(5)), t(6), CLng(t(7)), t(8))
        Next

        Exit Sub
L0:     GestioneERRORE(Me.Text)
    End Sub

    Private Sub CreaColonne()
        Dim i As Integer

        rptcRiepilogo.BoundMode = Janus.Windows.GridEX.BoundMode.UnBound
        ' The columns are cleared first, so calling this again does not duplicate them.
        rptcRiepilogo.RootTable.Columns.Clear()
        rptcRiepilogo.RootTable.HeaderLines = 2

        rptcRiepilogo.RootTable.Columns.Add("Modello")
        rptcRiepilogo.RootTable.Columns.Add("Anno")
        rptcRiepilogo.RootTable.Columns.Add("Trimestre")
        rptcRiepilogo.RootTable.Columns.Add("N. modelli")
        rptcRiepilogo.RootTable.Columns.Add("Righe sez. 1")
        rptcRiepilogo.RootTable.Columns.Add("Ammontare sez. 1")
        rptcRiepilogo.RootTable.Columns.Add("Righe sez. 2")
        rptcRiepilogo.RootTable.Columns.Add("Ammontare sez. 2")
        rptcRiepilogo.RootTable.Columns.Add("Righe sez. 3")
        rptcRiepilogo.RootTable.Columns.Add("Ammontare sez. 3")
        rptcRiepilogo.RootTable.Columns.Add("Righe sez. 4")
        rptcRiepilogo.RootTable.Columns.Add("Ammontare sez. 4")

        ' Indices 3 to 11 are every numeric column, from "N. modelli" through "Ammontare sez. 4".
        For i = 3 To 11
            rptcRiepilogo.RootTable.Columns(i).TextAlignment = Janus.Windows.GridEX.TextAlignment.Far
        Next
        ' Step 2 from 5 picks 5, 7, 9 and 11, the amount columns. "#,###" shows thousands
        ' separators with no decimals and displays zero as empty.
        For i = 5 To 11 Step 2
            rptcRiepilogo.RootTable.Columns(i).FormatMode = Janus.Windows.GridEX.FormatMode.Automatic
            rptcRiepilogo.RootTable.Columns(i).FormatString = "{0:#,###}"
        Next
    End Sub

    Private Sub cmdChiudi_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdChiudi.Click
        Me.Close()
    End Sub

    Private Function Testo(ByVal Valore As Object) As String
        If IsDBNull(Valore) Then Return ""
        Return Trim(CStr(Valore))
    End Function

    ''' <summary>
    ''' DBNull counts as 0; a non-numeric value makes CDbl throw, which sends Load to L0.
    ''' </summary>
    Private Function Numero(ByVal Valore As Object) As Double
        If IsDBNull(Valore) Then Return 0
        Return CDbl(Valore)
    End Function

End Class
