' Loads the Intrastat model form and decides what happens when it closes. On load, the company
' record from Anagrafiche fills the header and status labels. For a new model (empty lblID), the
' latest saved cover of the same company and TipoModello is used to propose the next period;
' otherwise the form is put in edit mode. CaricaModello then reads the cover and the four section
' tables into the DataSets and grids. The Recordset Mod1Ana is closed after each query so it can
' be reopened, and errors in Load go to GestioneERRORE.
Imports Janus.Windows
Imports System.Linq
Imports ADODB
Imports System.Object
Partial Public Class frmModello
    Inherits System.Windows.Forms.Form

    Private Sub frmModello_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Only when ControllaUscita is set is the user asked; otherwise the form closes without
        ' saving and opens no other form. Yes and No differ only in the call to Salva: both then
        ' show frmInvioTelematico when InviaFile is set, or frmGestioneModello when it is not.
        If ControllaUscita Then
            Select Case MsgBox("Salvo le modifiche?", MsgBoxStyle.YesNoCancel Or MsgBoxStyle.Question, Text)
                Case MsgBoxResult.Yes
                    Salva()
                    If InviaFile Then
                        frmInvioTelematico.Show()
                    Else
                        frmGestioneModello.Show()
                    End If
                Case MsgBoxResult.No
                    If InviaFile Then
                        frmInvioTelematico.Show()
                    Else
                        frmGestioneModello.Show()
                    End If
                Case MsgBoxResult.Cancel
                    ' Cancelling the event keeps this form open, and no other form is shown.
                    e.Cancel = True
            End Select
        End If
    End Sub

    Private Sub frmModello_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' On any error the handler at L1 reports it under the form's caption. Resume Next then
        ' continues at the statement after the one that failed, so the rest of the loading still
        ' runs.
        On Error GoTo L1

        tabModello.TabIndex = 0

        Dim Mod1Ana As New Recordset


        If CodAnaAzienda <> "" Then
            ' Single quotes in the code are doubled so they stay inside the SQL string literal.
            Mod1Ana.Open("SELECT RagioneSociale, Nome, PartitaIVASigla, PartitaIVA, Persona, DelegatoRagioneSociale, DelegatoPartitaIVASigla, DelegatoPartitaIVA, CodiceUA FROM Anagrafiche WHERE CodiceAna='" & Replace(CodAnaAzienda, "'", "''") & "'", Base)

            If Not Mod1Ana.EOF Then
                If Not IsDBNull(Mod1Ana.Fields("PartitaIVA").Value) Then
                    Me.lblPartitaIVA.Text = Mod1Ana.Fields("PartitaIVA").Value
                End If

                ' When Persona is true, the label joins RagioneSociale and Nome with a space; when
                ' false it holds RagioneSociale alone. A null Persona leaves the label as it was.
                If Not IsDBNull(Mod1Ana.Fields("Persona").Value) Then
                    If Mod1Ana.Fields("Persona").Value Then
                        If Not IsDBNull(Mod1Ana.Fields("RagioneSociale").Value) Then
                            Me.lblRagioneSociale.Text = Mod1Ana.Fields("RagioneSociale").Value
                        End If

                        If Not IsDBNull(Mod1Ana.Fields("Nome").Value) Then
                            Me.lblRagioneSociale.Text = Me.lblRagioneSociale.Text & " " & Mod1Ana.Fields("Nome").Value
                        End If
                    Else
                        If Not IsDBNull(Mod1Ana.Fields("RagioneSociale").Value) Then
                            Me.lblRagioneSociale.Text = Mod1Ana.Fields("RagioneSociale").Value
                        End If
                    End If
                End If
                ' The panel copies the label even when no name field was read, so it then shows
                ' the label's earlier text.
                stbPanelLeftAna.Text = lblRagioneSociale.Text

                If Not IsDBNull(Mod1Ana.Fields("DelegatoRagioneSociale").Value) Then
                    Me.lblRagioneSocialeDelegato.Text = Mod1Ana.Fields("DelegatoRagioneSociale").Value
                End If

                If Not IsDBNull(Mod1Ana.Fields("DelegatoPartitaIVA").Value) Then
                    Me.lblPartitaIVADelegato.Text = Mod1Ana.Fields("DelegatoPartitaIVA").Value
                End If

                If Not IsDBNull(Mod1Ana.Fields("CodiceUA").Value) Then
                    ' A null CodiceUA leaves CodiceUAModello with whatever value it already held.
                    CodiceUAModello = Mod1Ana.Fields("CodiceUA").Value
                End If
            End If
            ' Closed here so the same Recordset object can be opened again for the cover query
            ' below.
            Mod1Ana.Close()
        End If

        ' With no ID the model is new. The cover query sorts by ANNO DESC and PERIODO DESC, so its
        ' first row is the most recent cover of this company and model type, and the period after
        ' it is proposed.
        If lblID.Text = "" Then
            'NUOVO 
            Mod1Ana.Open("SELECT * FROM [M_INTRA_FRONTESPIZIO] WHERE CodiceAna='" & Replace(CodAnaAzienda, "'", "''") & "' AND TIPO='" & Replace(TipoModello, "'", "''") & "' ORDER BY TIPO, ANNO DESC, PERIODO DESC, PERIODICITA", Base, CursorTypeEnum.adOpenKeyset)
            If Not Mod1Ana.EOF Then
                If Not IsDBNull(Mod1Ana.Fields("PERIODICITA").Value) Then
                    ' Monthly case: the proposed month is PERIODO + 1 and the quarter is the one
                    ' that contains it, e.g. PERIODO 5 gives udMese "06" and udTrimestre "2".
                    ' PERIODO 12 or more stays at month "12" and quarter "4" instead of moving on.
                    If Mod1Ana.Fields("PERIODICITA").Value = "M" Then
                        optPeriodo1.Checked = True
                        optPeriodo2.Checked = False
                        If Mod1Ana.Fields("PERIODO").Value < 12 Then
                            udMese.Text = Format(CInt(Mod1Ana.Fields("PERIODO").Value) + 1, "00")
                            Select Case CInt(Mod1Ana.Fields("PERIODO").Value) + 1
                                Case 1, 2, 3
                                    udTrimestre.Text = "1"
                                Case 4, 5, 6
                                    udTrimestre.Text = "2"
                                Case 7, 8, 9
                                    udTrimestre.Text = "3"
                                Case 10, 11, 12
                                    udTrimestre.Text = "4"
                            End Select
                        Else
                            udMese.Text = "12"
                            udTrimestre.Text = "4"
                        End If
                    Else
                        optPeriodo2.Checked = True
                        optPeriodo1.Checked = False
                        ' Quarterly case: the proposed quarter is PERIODO + 1. With
                        ' CONTENUTOELENCHI "8" or "9" the form switches to the monthly option with
                        ' a month inside that quarter: "8" gives its middle month, "9" its last,
                        ' e.g. PERIODO 2 gives quarter 3 with month "08" or "09". Any other value
                        ' keeps the quarterly option with the quarter's last month.
                        If CInt(Mod1Ana.Fields("PERIODO").Value) < 4 Then
                            If Mod1Ana.Fields("CONTENUTOELENCHI").Value = "8" Then
                                udTrimestre.Text = CInt(Mod1Ana.Fields("PERIODO").Value) + 1

                                optPeriodo1.Checked = True
                                optPeriodo2.Checked = False

                                Select Case CInt(Mod1Ana.Fields("PERIODO").Value) + 1
                                    Case 1
                                        udMese.Text = "02"
                                    Case 2
                                        udMese.Text = "05"
                                    Case 3
                                        udMese.Text = "08"
                                    Case 4
                                        udMese.Text = "11"
                                End Select

                            ElseIf Mod1Ana.Fields("CONTENUTOELENCHI").Value = "9" Then
                                udTrimestre.Text = CInt(Mod1Ana.Fields("PERIODO").Value) + 1

                                optPeriodo1.Checked = True
                                optPeriodo2.Checked = False

                                Select Case CInt(Mod1Ana.Fields("PERIODO").Value) + 1
                                    Case 1
                                        udMese.Text = "03"
                                    Case 2
                                        udMese.Text = "06"
                                    Case 3
                                        udMese.Text = "09"
                                    Case 4
                                        udMese.Text = "12"
                                End Select

                            Else
                                udTrimestre.Text = CInt(Mod1Ana.Fields("PERIODO").Value) + 1
                                Select Case CInt(Mod1Ana.Fields("PERIODO").Value) + 1
                                    Case 1
                                        udMese.Text = "03"
                                    Case 2
                                        udMese.Text = "06"
                                    Case 3
                                        udMese.Text = "09"
                                    Case 4
                                        udMese.Text = "12"
                                End Select

                            End If
                        Else
                            ' PERIODO 4 or more stays at quarter 4, month "12".
                            udMese.Text = "12"
                            udTrimestre.Text = "4"
                        End If
                    End If
                End If
            Else

                ' With no saved cover the defaults come from today. The month is the previous one:
                ' March gives "02", and January gives "12" through DateAdd. The exception is
                ' January of the year fixed in the check, where January itself is proposed.
                If Month(Now) = 1 Then
                    If Year(Now) = 2013 Then
                        udMese.Text = Format(Month(Now), "00")
                    Else
                        udMese.Text = Format(Month(DateAdd(DateInterval.Month, -1, Now)), "00")
                    End If
                Else
                    udMese.Text = Format(Month(DateAdd(DateInterval.Month, -1, Now)), "00")
                End If

                ' The quarter is the one before the current quarter, e.g. any date in May gives
                ' "1", and January to March give "4".
                Select Case Month(Now)
                    Case 1, 2, 3
                        udTrimestre.Text = "4"
                    Case 4, 5, 6
                        udTrimestre.Text = "1"
                    Case 7, 8, 9
                        udTrimestre.Text = "2"
                    Case 10, 11, 12
                        udTrimestre.Text = "3"
                End Select

                stbPanelLeft.Text = "Nuovo Modello"

                Me.lblNRiferimento.Text = ""
            End If
            Mod1Ana.Close()
        Else
            stbPanelLeft.Text = "Modifica Modello"
        End If

        ' Shows today's date in the system's long date format.
        stbPanelRight.Text = FormatDateTime(Now, DateFormat.LongDate)

        ' The choices are added only when the list is empty, so entries already present are not
        ' doubled. The cover's TipoCompilazione is later matched against these texts.
        If Me.cmbTipoCompilazione.Items.Count = 0 Then
            Me.cmbTipoCompilazione.Items.AddRange(New Object() {"Nessun controllo", _
                                                                "Trimestrale", _
                                                                "Mensile per opzione", _
                                                                "Mensile minore 20 milioni di euro", _
                                                                "Mensile maggiore 20 milioni di euro", _
                                                                "Mensile solo dati statistici minore 20 milioni di euro", _
                                                                "Mensile solo dati statistici maggiore 20 milioni di euro"})
        End If

        ' Runs after the period defaults above, so for an existing model the saved cover values
        ' overwrite them.
        CaricaModello()
        Exit Sub

L1:
        GestioneERRORE(Me.Text)
        Resume Next
    End Sub

    ''' <summary>
    ''' Reads the cover fields that Load leaves out for an existing model, fills the four section
    ''' DataSets with the rows of the model in lblID (none for a new model: empty tables with their
    ''' columns), binds the grids to them and shows each section's row count and total.
    ''' </summary>
    Private Sub CaricaModello()
        Dim Rs As New Recordset
        Dim Cmd As ADODB.Command
        ' Val reads the leading number of the label text. The result is the parameter of every
        ' query below: the cover and all four section tables are selected by the same ID.
        Dim IdModello As Integer = CInt(Val(lblID.Text))
        ' These four arrays are parallel. Index i picks the section suffix, the amount column, the
        ' DataSet and the grid of the same section, so their order must match. Index 1 is the TER
        ' section, the only one whose total checks a sign.
        Dim Sezioni() As String = {"BIS", "TER", "QUATER", "QUINQUIES"}
        Dim Importi() As String = {"C04AMMONTAREEURO", "C08AMMONTAREEURO", "C04AMMONTAREEURO", "C08AMMONTAREEURO"}
        Dim Dati() As DataSet = {dsBis, dsTer, dsQuater, dsQuinquies}
        Dim Griglie() As Janus.Windows.GridEX.GridEX = {rptcListaBis, rptcListaTer, rptcListaQuater, rptcListaQuinquies}
        Dim NomeTabella As String
        Dim Totale As Long
        Dim i As Integer

        If lblID.Text <> "" Then
            Cmd = New ADODB.Command
            Cmd.ActiveConnection = Base
            Cmd.CommandText = "SELECT * FROM M_INTRA_FRONTESPIZIO WHERE ID = ?"
            ' The ID is passed as an adInteger parameter rather than concatenated into the SQL
            ' text.
            Cmd.Parameters.Append(Cmd.CreateParameter("ID", DataTypeEnum.adInteger, ParameterDirectionEnum.adParamInput, 0, IdModello))
            Rs.Open(Cmd, , CursorTypeEnum.adOpenKeyset, LockTypeEnum.adLockReadOnly)
            If Not Rs.EOF Then
                ' A monthly cover puts PERIODO into udMese as read. Any other PERIODICITA is
                ' treated as quarterly and converted to an integer for udTrimestre.
                If Rs.Fields("PERIODICITA").Value = "M" Then
                    optPeriodo1.Checked = True
                    optPeriodo2.Checked = False
                    udMese.Text = Rs.Fields("PERIODO").Value
                Else
                    optPeriodo2.Checked = True
                    optPeriodo1.Checked = False
                    udTrimestre.Text = CInt(Rs.Fields("PERIODO").Value)
                End If
                ' CONTENUTOELENCHI "8" checks optTrim1 and "9" checks optTrim2; any other value
                ' clears both.
                optTrim1.Checked = (Rs.Fields("CONTENUTOELENCHI").Value = "8")
                optTrim2.Checked = (Rs.Fields("CONTENUTOELENCHI").Value = "9")
                ' CASIPARTICOLARI "7" sets only chkBarrareSeNoPrecMod, "8" only chkCessazione, and
                ' "9" both; any other value clears both boxes.
                chkBarrareSeNoPrecMod.Checked = (Rs.Fields("CASIPARTICOLARI").Value = "7" Or Rs.Fields("CASIPARTICOLARI").Value = "9")
                chkCessazione.Checked = (Rs.Fields("CASIPARTICOLARI").Value = "8" Or Rs.Fields("CASIPARTICOLARI").Value = "9")
                ' A zero NRIFERIMENTO leaves lblNRiferimento with its current text.
                If Rs.Fields("NRIFERIMENTO").Value <> 0 Then lblNRiferimento.Text = Rs.Fields("NRIFERIMENTO").Value
                If Not IsDBNull(Rs.Fields("TipoCompilazione").Value) Then cmbTipoCompilazione.Text = Rs.Fields("TipoCompilazione").Value
            End If
            Rs.Close()
        End If

        For i = 0 To 3
            ' TipoModello "C" selects the M_INTRA_1_ tables and any other value selects
            ' M_INTRA_2_, e.g. "C" with index 2 gives M_INTRA_1_QUATER. The same name is used as
            ' the DataTable name for filling and binding.
            NomeTabella = If(TipoModello = "C", "M_INTRA_1_", "M_INTRA_2_") & Sezioni(i)
            Cmd = New ADODB.Command
            Cmd.ActiveConnection = Base
            Cmd.CommandText = "SELECT * FROM " & NomeTabella & " WHERE ID = ? ORDER BY C01PROGRESSIVO"
            Cmd.Parameters.Append(Cmd.CreateParameter("ID", DataTypeEnum.adInteger, ParameterDirectionEnum.adParamInput, 0, IdModello))
            Rs.Open(Cmd, , CursorTypeEnum.adOpenKeyset, LockTypeEnum.adLockReadOnly)
            RiempiDataTable(Rs, Dati(i), NomeTabella)
            ' The Recordset is closed on every pass so the next section can reopen it with a new
            ' command.
            Rs.Close()
            ' The grid is bound to the table by name only after it has been filled, so it shows
            ' the loaded rows.
            Griglie(i).SetDataBinding(Dati(i), NomeTabella)

            ' The total is the sum of the rounded row amounts, as the entry of each row adds them;
            ' a TER row with sign "-" counts negatively.
            Totale = 0
            ' Rows with a null amount are skipped. CLng rounds halves to even, so 12.5 counts as
            ' 12. For example, TER rows of 100 with sign "+" and 30 with sign "-" give a total of
            ' 70.
            For Each Riga As DataRow In Dati(i).Tables(NomeTabella).Rows
                If Not IsDBNull(Riga(Importi(i))) Then
                    If i = 1 AndAlso Riga("C07SEGNO").ToString = "-" Then
                        Totale -= CLng(Riga(Importi(i)))
                    Else
                        Totale += CLng(Riga(Importi(i)))
                    End If
                End If
            Next
            ' Called once per section, with that section's grid and its signed total.
            CalcolaTotali(Griglie(i), 0, Totale)
        Next
    End Sub

End Class
