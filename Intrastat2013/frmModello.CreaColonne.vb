' Builds the column layouts of four Janus GridEX grids (rptcListaBis, rptcListaTer,
' rptcListaQuater and rptcListaQuinquies) according to TipoModello. The value "C" selects one set
' of captions and field bindings. Any other value selects a second set that uses "Fornitore" where
' the first says "Acquirente" and adds an "in valuta" amount column after each euro amount. Every
' grid goes through the same steps in order: header styling, bound mode, clearing old columns,
' adding captioned columns, formatting amount columns and mapping each column to a data field
' through DataMember. Columns are looked up by their caption text, so captions and lookups must
' match exactly.
Partial Public Class frmModello
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Rebuilds every grid's columns from scratch, because each grid is cleared before columns are
    ''' added, so the method can run again after TipoModello changes. It assigns no DataSource:
    ''' whatever source is bound to each grid must expose the field names set here for the columns
    ''' to show values.
    ''' </summary>
    Private Sub CreaColonne()
        ' This is an exact string comparison against "C". Any other value, including Nothing or an
        ' empty string, falls through to the Else branch and gets the supplier-style layout.
        If TipoModello = "C" Then
            ' Three header lines let long captions such as "Ammontare delle operazioni in euro"
            ' wrap instead of being cut off. The caption is also the key used by every Item lookup
            ' below, so shortening a caption for layout means changing each lookup that repeats
            ' it.
            Me.rptcListaBis.RootTable.HeaderLines = 3
            Me.rptcListaBis.RootTable.HeaderFormatStyle.TextAlignment = Janus.Windows.GridEX.TextAlignment.Center
            ' In bound mode each column takes its cell values from the data-source field named by
            ' its DataMember, so the assignments at the end of this block decide what each column
            ' shows.
            Me.rptcListaBis.BoundMode = Janus.Windows.GridEX.BoundMode.Bound
            ' Clearing first is what makes the method repeatable. Without it, columns left by an
            ' earlier call, possibly from the other branch, would remain alongside the new ones.
            Me.rptcListaBis.RootTable.Columns.Clear()

            ' The progressive-number column is added and then hidden. It is still bound to
            ' C01PROGRESSIVO below, so each row keeps that value even though it is never
            ' displayed.
            Me.rptcListaBis.RootTable.Columns.Add("Prog.")
            Me.rptcListaBis.RootTable.Columns.Item("Prog.").Visible = False
            ' Columns are added in display order. In this branch the bound field names carry
            ' prefixes C01 to C13 that follow the same order, which makes the caption list and the
            ' DataMember list easy to check against each other.
            Me.rptcListaBis.RootTable.Columns.Add("Acquirente - Stato")
            Me.rptcListaBis.RootTable.Columns.Add("Acquirente - Codice IVA")
            Me.rptcListaBis.RootTable.Columns.Add("Ammontare delle operazioni in euro")
            Me.rptcListaBis.RootTable.Columns.Add("Natura trans")
            Me.rptcListaBis.RootTable.Columns.Add("Nomenclatura combinata")
            Me.rptcListaBis.RootTable.Columns.Add("Massa netta")
            Me.rptcListaBis.RootTable.Columns.Add("Unità supplementare")
            Me.rptcListaBis.RootTable.Columns.Add("Valore statistico in euro")
            Me.rptcListaBis.RootTable.Columns.Add("Cond. cons.")
            Me.rptcListaBis.RootTable.Columns.Add("Modo trasp.")
            Me.rptcListaBis.RootTable.Columns.Add("Paese dest.")
            Me.rptcListaBis.RootTable.Columns.Add("Prov. orig.")
            ' The last column is added and hidden on the same line. It is the only column in any
            ' of the four grids bound to a field without a C-number prefix.
            Me.rptcListaBis.RootTable.Columns.Add("Tipo compilazione modello") : Me.rptcListaBis.RootTable.Columns.Item("Tipo compilazione modello").Visible = False

            ' Only the euro amount is right-aligned and formatted in this grid. "Valore statistico
            ' in euro" keeps the default look here, unlike in rptcListaTer.
            Me.rptcListaBis.RootTable.Columns.Item("Ammontare delle operazioni in euro").TextAlignment = Janus.Windows.GridEX.TextAlignment.Far
            Me.rptcListaBis.RootTable.Columns.Item("Ammontare delle operazioni in euro").FormatMode = Janus.Windows.GridEX.FormatMode.Automatic
            ' The "#,###" pattern shows a whole number with group separators, so 1234567.4 appears
            ' as 1,234,567, with the separator character taken from the current culture. Because
            ' every digit is optional, a value of 0 shows as an empty cell.
            Me.rptcListaBis.RootTable.Columns.Item("Ammontare delle operazioni in euro").FormatString = "{0:#,###}"

            ' Each Item call must repeat its caption exactly as it was passed to Add, and each
            ' DataMember must name a field of the grid's data source. Here Prog. reads
            ' C01PROGRESSIVO and the visible columns run from C02 to C13 in display order.
            Me.rptcListaBis.RootTable.Columns.Item("Prog.").DataMember = "C01PROGRESSIVO"
            Me.rptcListaBis.RootTable.Columns.Item("Acquirente - Stato").DataMember = "C02STATO"
            Me.rptcListaBis.RootTable.Columns.Item("Acquirente - Codice IVA").DataMember = "C03CODICEIVA"
            ' In the Else branch the euro amount keeps this same field name. The currency amount
            ' is inserted as C05 there, so every later field in that branch is numbered one
            ' higher.
            Me.rptcListaBis.RootTable.Columns.Item("Ammontare delle operazioni in euro").DataMember = "C04AMMONTAREEURO"
            Me.rptcListaBis.RootTable.Columns.Item("Natura trans").DataMember = "C05NATURATRANS"
            Me.rptcListaBis.RootTable.Columns.Item("Nomenclatura combinata").DataMember = "C06NOMENCLATURA"
            Me.rptcListaBis.RootTable.Columns.Item("Massa netta").DataMember = "C07MASSANETTA"
            Me.rptcListaBis.RootTable.Columns.Item("Unità supplementare").DataMember = "C08UNITASUPPLEMENTARI"
            Me.rptcListaBis.RootTable.Columns.Item("Valore statistico in euro").DataMember = "C09VALSTATEURO"
            Me.rptcListaBis.RootTable.Columns.Item("Cond. cons.").DataMember = "C10CONCONS"
            Me.rptcListaBis.RootTable.Columns.Item("Modo trasp.").DataMember = "C11MODOTRASP"
            Me.rptcListaBis.RootTable.Columns.Item("Paese dest.").DataMember = "C12PAESEDEST"
            Me.rptcListaBis.RootTable.Columns.Item("Prov. orig.").DataMember = "C13PROVORIG"
            ' TipoCompilazione sits outside the C01–C13 sequence. The column is hidden but bound,
            ' so the value travels with each row.
            Me.rptcListaBis.RootTable.Columns.Item("Tipo compilazione modello").DataMember = "TipoCompilazione"

            ' rptcListaTer goes through the same header, bound-mode and clear steps as
            ' rptcListaBis. Its columns hold adjustment rows, with the reference period split into
            ' month, quarter and year and a separate Segno column.
            Me.rptcListaTer.RootTable.HeaderLines = 3
            Me.rptcListaTer.RootTable.HeaderFormatStyle.TextAlignment = Janus.Windows.GridEX.TextAlignment.Center
            Me.rptcListaTer.BoundMode = Janus.Windows.GridEX.BoundMode.Bound
            Me.rptcListaTer.RootTable.Columns.Clear()
            Me.rptcListaTer.RootTable.Columns.Add("Prog.")
            Me.rptcListaTer.RootTable.Columns.Item("Prog.").Visible = False
            ' Month, quarter and year are three separate columns bound to C02MESE, C03TRIMESTRE
            ' and C04ANNO. No combined period field is used in this grid.
            Me.rptcListaTer.RootTable.Columns.Add("Periodo di riferimento - Mese")
            Me.rptcListaTer.RootTable.Columns.Add("Periodo di riferimento - Trimestre")
            Me.rptcListaTer.RootTable.Columns.Add("Periodo di riferimento - Anno")
            Me.rptcListaTer.RootTable.Columns.Add("Rettifiche - Acquirente - Stato")
            Me.rptcListaTer.RootTable.Columns.Add("Rettifiche - Acquirente - Codice IVA")
            Me.rptcListaTer.RootTable.Columns.Add("Rettifiche - Segno")
            Me.rptcListaTer.RootTable.Columns.Add("Rettifiche - Ammontare delle operazioni in euro")
            Me.rptcListaTer.RootTable.Columns.Add("Rettifiche - Natura trans")
            Me.rptcListaTer.RootTable.Columns.Add("Rettifiche - Nomenclatura combinata")
            Me.rptcListaTer.RootTable.Columns.Add("Rettifiche - Valore statistico in euro")

            ' Two columns are right-aligned with the same #,### pattern here: the adjustment euro
            ' amount and the statistical value. Fractions are rounded away, so 980.6 is shown as
            ' 981.
            Me.rptcListaTer.RootTable.Columns.Item("Rettifiche - Ammontare delle operazioni in euro").TextAlignment = Janus.Windows.GridEX.TextAlignment.Far
            Me.rptcListaTer.RootTable.Columns.Item("Rettifiche - Ammontare delle operazioni in euro").FormatMode = Janus.Windows.GridEX.FormatMode.Automatic
            Me.rptcListaTer.RootTable.Columns.Item("Rettifiche - Ammontare delle operazioni in euro").FormatString = "{0:#,###}"

            Me.rptcListaTer.RootTable.Columns.Item("Rettifiche - Valore statistico in euro").TextAlignment = Janus.Windows.GridEX.TextAlignment.Far
            Me.rptcListaTer.RootTable.Columns.Item("Rettifiche - Valore statistico in euro").FormatMode = Janus.Windows.GridEX.FormatMode.Automatic
            Me.rptcListaTer.RootTable.Columns.Item("Rettifiche - Valore statistico in euro").FormatString = "{0:#,###}"

            ' The fields run C01 to C11 in column order. The adjustment columns start at C05
            ' because the three period fields take C02 to C04.
            Me.rptcListaTer.RootTable.Columns.Item("Prog.").DataMember = "C01PROGRESSIVO"
            Me.rptcListaTer.RootTable.Columns.Item("Periodo di riferimento - Mese").DataMember = "C02MESE"
            Me.rptcListaTer.RootTable.Columns.Item("Periodo di riferimento - Trimestre").DataMember = "C03TRIMESTRE"
            Me.rptcListaTer.RootTable.Columns.Item("Periodo di riferimento - Anno").DataMember = "C04ANNO"
            Me.rptcListaTer.RootTable.Columns.Item("Rettifiche - Acquirente - Stato").DataMember = "C05STATO"
            Me.rptcListaTer.RootTable.Columns.Item("Rettifiche - Acquirente - Codice IVA").DataMember = "C06CODICEIVA"
            Me.rptcListaTer.RootTable.Columns.Item("Rettifiche - Segno").DataMember = "C07SEGNO"
            Me.rptcListaTer.RootTable.Columns.Item("Rettifiche - Ammontare delle operazioni in euro").DataMember = "C08AMMONTAREEURO"
            Me.rptcListaTer.RootTable.Columns.Item("Rettifiche - Natura trans").DataMember = "C09NATURATRANS"
            Me.rptcListaTer.RootTable.Columns.Item("Rettifiche - Nomenclatura combinata").DataMember = "C10NOMENCLATURA"
            Me.rptcListaTer.RootTable.Columns.Item("Rettifiche - Valore statistico in euro").DataMember = "C11VALSTATEURO"

            ' rptcListaQuater is built the same way. Its invoice number and date, service code and
            ' payment columns take the place of the nomenclature, mass, transport and country
            ' columns of rptcListaBis.
            Me.rptcListaQuater.RootTable.HeaderLines = 3
            Me.rptcListaQuater.RootTable.HeaderFormatStyle.TextAlignment = Janus.Windows.GridEX.TextAlignment.Center
            Me.rptcListaQuater.BoundMode = Janus.Windows.GridEX.BoundMode.Bound
            Me.rptcListaQuater.RootTable.Columns.Clear()

            Me.rptcListaQuater.RootTable.Columns.Add("Prog.")
            Me.rptcListaQuater.RootTable.Columns.Item("Prog.").Visible = False
            Me.rptcListaQuater.RootTable.Columns.Add("Acquirente - Stato")
            Me.rptcListaQuater.RootTable.Columns.Add("Acquirente - Codice IVA")
            Me.rptcListaQuater.RootTable.Columns.Add("Ammontare delle operazioni in euro")
            ' In this branch the invoice captions begin "Riferimenti fattura", while the Else
            ' branch uses "Riferimento fattura". The lookups below repeat this branch's spelling;
            ' a lookup that used the other spelling would not find the column.
            Me.rptcListaQuater.RootTable.Columns.Add("Riferimenti fattura - Numero")
            Me.rptcListaQuater.RootTable.Columns.Add("Riferimenti fattura - Data")
            Me.rptcListaQuater.RootTable.Columns.Add("Codice servizio")
            Me.rptcListaQuater.RootTable.Columns.Add("Modalità di erogazione")
            Me.rptcListaQuater.RootTable.Columns.Add("Modalità di incasso")
            Me.rptcListaQuater.RootTable.Columns.Add("Paese di pagamento")

            ' Only the euro amount is formatted in this grid, with the same right alignment and
            ' whole-number grouping used elsewhere.
            Me.rptcListaQuater.RootTable.Columns.Item("Ammontare delle operazioni in euro").TextAlignment = Janus.Windows.GridEX.TextAlignment.Far
            Me.rptcListaQuater.RootTable.Columns.Item("Ammontare delle operazioni in euro").FormatMode = Janus.Windows.GridEX.FormatMode.Automatic
            Me.rptcListaQuater.RootTable.Columns.Item("Ammontare delle operazioni in euro").FormatString = "{0:#,###}"

            ' Ten fields, C01 to C10. The invoice number and date are C05NUMEROFT and C06DATAFT,
            ' right after the euro amount at C04.
            Me.rptcListaQuater.RootTable.Columns.Item("Prog.").DataMember = "C01PROGRESSIVO"
            Me.rptcListaQuater.RootTable.Columns.Item("Acquirente - Stato").DataMember = "C02STATO"
            Me.rptcListaQuater.RootTable.Columns.Item("Acquirente - Codice IVA").DataMember = "C03CODICEIVA"
            Me.rptcListaQuater.RootTable.Columns.Item("Ammontare delle operazioni in euro").DataMember = "C04AMMONTAREEURO"
            Me.rptcListaQuater.RootTable.Columns.Item("Riferimenti fattura - Numero").DataMember = "C05NUMEROFT"
            Me.rptcListaQuater.RootTable.Columns.Item("Riferimenti fattura - Data").DataMember = "C06DATAFT"
            Me.rptcListaQuater.RootTable.Columns.Item("Codice servizio").DataMember = "C07CODICESERVIZIO"
            Me.rptcListaQuater.RootTable.Columns.Item("Modalità di erogazione").DataMember = "C08MODEROGAZIONE"
            Me.rptcListaQuater.RootTable.Columns.Item("Modalità di incasso").DataMember = "C09MODINCASSO"
            Me.rptcListaQuater.RootTable.Columns.Item("Paese di pagamento").DataMember = "C10PAESEPAG"

            ' rptcListaQuinquies repeats the rptcListaQuater columns but puts four reference
            ' columns first: customs section, year, declaration protocol and Progr. Sez.3. This
            ' pushes every later field prefix up by four.
            Me.rptcListaQuinquies.RootTable.HeaderLines = 3
            Me.rptcListaQuinquies.RootTable.HeaderFormatStyle.TextAlignment = Janus.Windows.GridEX.TextAlignment.Center
            Me.rptcListaQuinquies.BoundMode = Janus.Windows.GridEX.BoundMode.Bound
            Me.rptcListaQuinquies.RootTable.Columns.Clear()

            Me.rptcListaQuinquies.RootTable.Columns.Add("Prog.")
            Me.rptcListaQuinquies.RootTable.Columns.Item("Prog.").Visible = False
            ' These three captions share the "Sezione 3 da rettificare" prefix, so with three
            ' header lines they display as grouped text. They are still three separate columns
            ' with their own keys.
            Me.rptcListaQuinquies.RootTable.Columns.Add("Sezione 3 da rettificare - Sezione doganale")
            Me.rptcListaQuinquies.RootTable.Columns.Add("Sezione 3 da rettificare - Anno")
            Me.rptcListaQuinquies.RootTable.Columns.Add("Sezione 3 da rettificare - Protocollo Dichiarazione")
            Me.rptcListaQuinquies.RootTable.Columns.Add("Progr. Sez.3")
            Me.rptcListaQuinquies.RootTable.Columns.Add("Acquirente - Stato")
            Me.rptcListaQuinquies.RootTable.Columns.Add("Acquirente - Codice IVA")
            Me.rptcListaQuinquies.RootTable.Columns.Add("Ammontare delle operazioni in euro")
            Me.rptcListaQuinquies.RootTable.Columns.Add("Riferimenti fattura - Numero")
            Me.rptcListaQuinquies.RootTable.Columns.Add("Riferimenti fattura - Data")
            Me.rptcListaQuinquies.RootTable.Columns.Add("Codice servizio")
            Me.rptcListaQuinquies.RootTable.Columns.Add("Modalità di erogazione")
            Me.rptcListaQuinquies.RootTable.Columns.Add("Modalità di incasso")
            Me.rptcListaQuinquies.RootTable.Columns.Add("Paese di pagamento")

            ' As in rptcListaQuater, only the euro amount is right-aligned and shown with the
            ' #,### pattern.
            Me.rptcListaQuinquies.RootTable.Columns.Item("Ammontare delle operazioni in euro").TextAlignment = Janus.Windows.GridEX.TextAlignment.Far
            Me.rptcListaQuinquies.RootTable.Columns.Item("Ammontare delle operazioni in euro").FormatMode = Janus.Windows.GridEX.FormatMode.Automatic
            Me.rptcListaQuinquies.RootTable.Columns.Item("Ammontare delle operazioni in euro").FormatString = "{0:#,###}"

            ' With the reference columns at C02 to C05, the buyer state moves to C06 and the list
            ' ends at C14PAESEPAG. For example, "Codice servizio" is C07 in rptcListaQuater but
            ' C11 here.
            Me.rptcListaQuinquies.RootTable.Columns.Item("Prog.").DataMember = "C01PROGRESSIVO"
            Me.rptcListaQuinquies.RootTable.Columns.Item("Sezione 3 da rettificare - Sezione doganale").DataMember = "C02SEZDOGANALE"
            Me.rptcListaQuinquies.RootTable.Columns.Item("Sezione 3 da rettificare - Anno").DataMember = "C03ANNO"
            Me.rptcListaQuinquies.RootTable.Columns.Item("Sezione 3 da rettificare - Protocollo Dichiarazione").DataMember = "C04PROTOCOLLO"
            Me.rptcListaQuinquies.RootTable.Columns.Item("Progr. Sez.3").DataMember = "C05PROGSEZ3"
            Me.rptcListaQuinquies.RootTable.Columns.Item("Acquirente - Stato").DataMember = "C06STATO"
            Me.rptcListaQuinquies.RootTable.Columns.Item("Acquirente - Codice IVA").DataMember = "C07CODICEIVA"
            Me.rptcListaQuinquies.RootTable.Columns.Item("Ammontare delle operazioni in euro").DataMember = "C08AMMONTAREEURO"
            Me.rptcListaQuinquies.RootTable.Columns.Item("Riferimenti fattura - Numero").DataMember = "C09NUMEROFT"
            Me.rptcListaQuinquies.RootTable.Columns.Item("Riferimenti fattura - Data").DataMember = "C10DATAFT"
            Me.rptcListaQuinquies.RootTable.Columns.Item("Codice servizio").DataMember = "C11CODICESERVIZIO"
            Me.rptcListaQuinquies.RootTable.Columns.Item("Modalità di erogazione").DataMember = "C12MODEROGAZIONE"
            Me.rptcListaQuinquies.RootTable.Columns.Item("Modalità di incasso").DataMember = "C13MODINCASSO"
            Me.rptcListaQuinquies.RootTable.Columns.Item("Paese di pagamento").DataMember = "C14PAESEPAG"
        Else


            ' This branch rebuilds the same four grids for any TipoModello other than "C". Each
            ' grid gains a currency amount column directly after its euro amount, and the party
            ' captions say "Fornitore" where the first branch says "Acquirente".
            Me.rptcListaBis.RootTable.HeaderLines = 3
            Me.rptcListaBis.RootTable.HeaderFormatStyle.TextAlignment = Janus.Windows.GridEX.TextAlignment.Center
            Me.rptcListaBis.BoundMode = Janus.Windows.GridEX.BoundMode.Bound
            ' Clearing here also removes any columns built earlier by the "C" branch, so switching
            ' model type on the same form does not leave a mix of both layouts.
            Me.rptcListaBis.RootTable.Columns.Clear()

            Me.rptcListaBis.RootTable.Columns.Add("Prog.")
            Me.rptcListaBis.RootTable.Columns.Item("Prog.").Visible = False
            Me.rptcListaBis.RootTable.Columns.Add("Fornitore - Stato")
            Me.rptcListaBis.RootTable.Columns.Add("Fornitore - Codice IVA")
            Me.rptcListaBis.RootTable.Columns.Add("Ammontare delle operazioni in euro")
            ' The currency amount sits right after the euro amount, so every field prefix from
            ' here on is one higher than in the "C" branch. For example, "Natura trans" is
            ' C05NATURATRANS there and C06NATURATRANS here.
            Me.rptcListaBis.RootTable.Columns.Add("Ammontare delle operazioni in valuta")
            Me.rptcListaBis.RootTable.Columns.Add("Natura trans")
            Me.rptcListaBis.RootTable.Columns.Add("Nomenclatura combinata")
            Me.rptcListaBis.RootTable.Columns.Add("Massa netta")
            Me.rptcListaBis.RootTable.Columns.Add("Unità supplementare")
            Me.rptcListaBis.RootTable.Columns.Add("Valore statistico in euro")
            Me.rptcListaBis.RootTable.Columns.Add("Cond. cons.")
            Me.rptcListaBis.RootTable.Columns.Add("Modo trasp.")
            ' The last three visible columns differ from the first branch. A provenance country,
            ' an origin country and a destination province take the place of the destination
            ' country and origin province.
            Me.rptcListaBis.RootTable.Columns.Add("Paese prov.")
            Me.rptcListaBis.RootTable.Columns.Add("Paese origine")
            Me.rptcListaBis.RootTable.Columns.Add("Prov. dest.")
            ' As in the first branch, the hidden "Tipo compilazione modello" column is added and
            ' hidden in one statement and later bound to TipoCompilazione.
            Me.rptcListaBis.RootTable.Columns.Add("Tipo compilazione modello") : Me.rptcListaBis.RootTable.Columns.Item("Tipo compilazione modello").Visible = False

            Me.rptcListaBis.RootTable.Columns.Item("Ammontare delle operazioni in euro").TextAlignment = Janus.Windows.GridEX.TextAlignment.Far
            Me.rptcListaBis.RootTable.Columns.Item("Ammontare delle operazioni in euro").FormatMode = Janus.Windows.GridEX.FormatMode.Automatic
            Me.rptcListaBis.RootTable.Columns.Item("Ammontare delle operazioni in euro").FormatString = "{0:#,###}"

            ' The currency amount gets the same alignment and #,### pattern as the euro amount, so
            ' currency values are also shown as whole units: 250.7 appears as 251, and 0 appears
            ' as an empty cell.
            Me.rptcListaBis.RootTable.Columns.Item("Ammontare delle operazioni in valuta").TextAlignment = Janus.Windows.GridEX.TextAlignment.Far
            Me.rptcListaBis.RootTable.Columns.Item("Ammontare delle operazioni in valuta").FormatMode = Janus.Windows.GridEX.FormatMode.Automatic
            Me.rptcListaBis.RootTable.Columns.Item("Ammontare delle operazioni in valuta").FormatString = "{0:#,###}"

            ' The fields run C01 to C15, plus TipoCompilazione. Prog., the state and the VAT code
            ' keep C01 to C03 and the euro amount keeps C04, so only the columns after the euro
            ' amount are renumbered compared with the first branch.
            Me.rptcListaBis.RootTable.Columns.Item("Prog.").DataMember = "C01PROGRESSIVO"
            Me.rptcListaBis.RootTable.Columns.Item("Fornitore - Stato").DataMember = "C02STATO"
            Me.rptcListaBis.RootTable.Columns.Item("Fornitore - Codice IVA").DataMember = "C03CODICEIVA"
            Me.rptcListaBis.RootTable.Columns.Item("Ammontare delle operazioni in euro").DataMember = "C04AMMONTAREEURO"
            Me.rptcListaBis.RootTable.Columns.Item("Ammontare delle operazioni in valuta").DataMember = "C05AMMONTAREVALUTA"
            Me.rptcListaBis.RootTable.Columns.Item("Natura trans").DataMember = "C06NATURATRANS"
            Me.rptcListaBis.RootTable.Columns.Item("Nomenclatura combinata").DataMember = "C07NOMENCLATURA"
            Me.rptcListaBis.RootTable.Columns.Item("Massa netta").DataMember = "C08MASSANETTA"
            Me.rptcListaBis.RootTable.Columns.Item("Unità supplementare").DataMember = "C09UNITASUPPLEMENTARI"
            Me.rptcListaBis.RootTable.Columns.Item("Valore statistico in euro").DataMember = "C10VALSTATEURO"
            Me.rptcListaBis.RootTable.Columns.Item("Cond. cons.").DataMember = "C11CONCONS"
            Me.rptcListaBis.RootTable.Columns.Item("Modo trasp.").DataMember = "C12MODOTRASP"
            Me.rptcListaBis.RootTable.Columns.Item("Paese prov.").DataMember = "C13PAESEPROV"
            Me.rptcListaBis.RootTable.Columns.Item("Paese origine").DataMember = "C14PROVORIG"
            Me.rptcListaBis.RootTable.Columns.Item("Prov. dest.").DataMember = "C15PROVDEST"
            Me.rptcListaBis.RootTable.Columns.Item("Tipo compilazione modello").DataMember = "TipoCompilazione"

            ' The adjustments grid gets the same three header lines and centred header text. The
            ' clear and the bound-mode setting both happen before any column is added.
            Me.rptcListaTer.RootTable.HeaderLines = 3
            Me.rptcListaTer.RootTable.HeaderFormatStyle.TextAlignment = Janus.Windows.GridEX.TextAlignment.Center
            Me.rptcListaTer.RootTable.Columns.Clear()
            Me.rptcListaTer.BoundMode = Janus.Windows.GridEX.BoundMode.Bound
            Me.rptcListaTer.RootTable.Columns.Add("Prog.")
            Me.rptcListaTer.RootTable.Columns.Item("Prog.").Visible = False
            Me.rptcListaTer.RootTable.Columns.Add("Periodo di riferimento - Mese")
            Me.rptcListaTer.RootTable.Columns.Add("Periodo di riferimento - Trimestre")
            Me.rptcListaTer.RootTable.Columns.Add("Periodo di riferimento - Anno")
            Me.rptcListaTer.RootTable.Columns.Add("Rettifiche - Fornitore - Stato")
            Me.rptcListaTer.RootTable.Columns.Add("Rettifiche - Fornitore - Codice IVA")
            Me.rptcListaTer.RootTable.Columns.Add("Rettifiche - Segno")
            Me.rptcListaTer.RootTable.Columns.Add("Rettifiche - Ammontare delle operazioni in euro")
            ' The adjustment currency amount follows the euro amount, so nature, nomenclature and
            ' statistical value move to C10, C11 and C12, one place later than in the first
            ' branch.
            Me.rptcListaTer.RootTable.Columns.Add("Rettifiche - Ammontare delle operazioni in valuta")
            Me.rptcListaTer.RootTable.Columns.Add("Rettifiche - Natura trans")
            Me.rptcListaTer.RootTable.Columns.Add("Rettifiche - Nomenclatura combinata")
            Me.rptcListaTer.RootTable.Columns.Add("Rettifiche - Valore statistico in euro")

            ' Three columns in this grid are right-aligned and formatted: the euro amount, the
            ' currency amount and the statistical value. Each shows rounded whole numbers with
            ' group separators.
            Me.rptcListaTer.RootTable.Columns.Item("Rettifiche - Ammontare delle operazioni in euro").TextAlignment = Janus.Windows.GridEX.TextAlignment.Far
            Me.rptcListaTer.RootTable.Columns.Item("Rettifiche - Ammontare delle operazioni in euro").FormatMode = Janus.Windows.GridEX.FormatMode.Automatic
            Me.rptcListaTer.RootTable.Columns.Item("Rettifiche - Ammontare delle operazioni in euro").FormatString = "{0:#,###}"

            Me.rptcListaTer.RootTable.Columns.Item("Rettifiche - Ammontare delle operazioni in valuta").TextAlignment = Janus.Windows.GridEX.TextAlignment.Far
            Me.rptcListaTer.RootTable.Columns.Item("Rettifiche - Ammontare delle operazioni in valuta").FormatMode = Janus.Windows.GridEX.FormatMode.Automatic
            Me.rptcListaTer.RootTable.Columns.Item("Rettifiche - Ammontare delle operazioni in valuta").FormatString = "{0:#,###}"

            Me.rptcListaTer.RootTable.Columns.Item("Rettifiche - Valore statistico in euro").TextAlignment = Janus.Windows.GridEX.TextAlignment.Far
            Me.rptcListaTer.RootTable.Columns.Item("Rettifiche - Valore statistico in euro").FormatMode = Janus.Windows.GridEX.FormatMode.Automatic
            Me.rptcListaTer.RootTable.Columns.Item("Rettifiche - Valore statistico in euro").FormatString = "{0:#,###}"

            ' Twelve fields, C01 to C12. The period columns C02 to C04 and the state, VAT code,
            ' sign and euro amount columns C05 to C08 keep the same field names as in the first
            ' branch.
            Me.rptcListaTer.RootTable.Columns.Item("Prog.").DataMember = "C01PROGRESSIVO"
            Me.rptcListaTer.RootTable.Columns.Item("Periodo di riferimento - Mese").DataMember = "C02MESE"
            Me.rptcListaTer.RootTable.Columns.Item("Periodo di riferimento - Trimestre").DataMember = "C03TRIMESTRE"
            Me.rptcListaTer.RootTable.Columns.Item("Periodo di riferimento - Anno").DataMember = "C04ANNO"
            Me.rptcListaTer.RootTable.Columns.Item("Rettifiche - Fornitore - Stato").DataMember = "C05STATO"
            Me.rptcListaTer.RootTable.Columns.Item("Rettifiche - Fornitore - Codice IVA").DataMember = "C06CODICEIVA"
            Me.rptcListaTer.RootTable.Columns.Item("Rettifiche - Segno").DataMember = "C07SEGNO"
            Me.rptcListaTer.RootTable.Columns.Item("Rettifiche - Ammontare delle operazioni in euro").DataMember = "C08AMMONTAREEURO"
            Me.rptcListaTer.RootTable.Columns.Item("Rettifiche - Ammontare delle operazioni in valuta").DataMember = "C09AMMONTAREVALUTA"
            Me.rptcListaTer.RootTable.Columns.Item("Rettifiche - Natura trans").DataMember = "C10NATURATRANS"
            Me.rptcListaTer.RootTable.Columns.Item("Rettifiche - Nomenclatura combinata").DataMember = "C11NOMENCLATURA"
            Me.rptcListaTer.RootTable.Columns.Item("Rettifiche - Valore statistico in euro").DataMember = "C12VALSTATEURO"

            ' rptcListaQuater is rebuilt with the supplier captions and an extra currency amount.
            ' All other steps match the first branch.
            Me.rptcListaQuater.RootTable.HeaderLines = 3
            Me.rptcListaQuater.RootTable.HeaderFormatStyle.TextAlignment = Janus.Windows.GridEX.TextAlignment.Center
            Me.rptcListaQuater.BoundMode = Janus.Windows.GridEX.BoundMode.Bound
            Me.rptcListaQuater.RootTable.Columns.Clear()

            Me.rptcListaQuater.RootTable.Columns.Add("Prog.")
            Me.rptcListaQuater.RootTable.Columns.Item("Prog.").Visible = False
            Me.rptcListaQuater.RootTable.Columns.Add("Fornitore - Stato")
            Me.rptcListaQuater.RootTable.Columns.Add("Fornitore - Codice IVA")
            Me.rptcListaQuater.RootTable.Columns.Add("Ammontare delle operazioni in euro")
            Me.rptcListaQuater.RootTable.Columns.Add("Ammontare delle operazioni in valuta")
            ' In this branch the invoice captions are spelled "Riferimento fattura". The
            ' DataMember lookups below use this same spelling.
            Me.rptcListaQuater.RootTable.Columns.Add("Riferimento fattura - Numero")
            Me.rptcListaQuater.RootTable.Columns.Add("Riferimento fattura - Data")
            Me.rptcListaQuater.RootTable.Columns.Add("Codice servizio")
            Me.rptcListaQuater.RootTable.Columns.Add("Modalità di erogazione")
            Me.rptcListaQuater.RootTable.Columns.Add("Modalità di incasso")
            Me.rptcListaQuater.RootTable.Columns.Add("Paese di pagamento")

            ' Both amount columns in this grid, euro and currency, receive the right alignment and
            ' #,### format. Any other column keeps the grid's default look.
            Me.rptcListaQuater.RootTable.Columns.Item("Ammontare delle operazioni in euro").TextAlignment = Janus.Windows.GridEX.TextAlignment.Far
            Me.rptcListaQuater.RootTable.Columns.Item("Ammontare delle operazioni in euro").FormatMode = Janus.Windows.GridEX.FormatMode.Automatic
            Me.rptcListaQuater.RootTable.Columns.Item("Ammontare delle operazioni in euro").FormatString = "{0:#,###}"

            Me.rptcListaQuater.RootTable.Columns.Item("Ammontare delle operazioni in valuta").TextAlignment = Janus.Windows.GridEX.TextAlignment.Far
            Me.rptcListaQuater.RootTable.Columns.Item("Ammontare delle operazioni in valuta").FormatMode = Janus.Windows.GridEX.FormatMode.Automatic
            Me.rptcListaQuater.RootTable.Columns.Item("Ammontare delle operazioni in valuta").FormatString = "{0:#,###}"

            ' Eleven fields, C01 to C11. Inserting C05AMMONTAREVALUTA moves the invoice number
            ' from C05NUMEROFT to C06NUMEROFT and the payment country from C10PAESEPAG to
            ' C11PAESEPAG.
            Me.rptcListaQuater.RootTable.Columns.Item("Prog.").DataMember = "C01PROGRESSIVO"
            Me.rptcListaQuater.RootTable.Columns.Item("Fornitore - Stato").DataMember = "C02STATO"
            Me.rptcListaQuater.RootTable.Columns.Item("Fornitore - Codice IVA").DataMember = "C03CODICEIVA"
            Me.rptcListaQuater.RootTable.Columns.Item("Ammontare delle operazioni in euro").DataMember = "C04AMMONTAREEURO"
            Me.rptcListaQuater.RootTable.Columns.Item("Ammontare delle operazioni in valuta").DataMember = "C05AMMONTAREVALUTA"
            Me.rptcListaQuater.RootTable.Columns.Item("Riferimento fattura - Numero").DataMember = "C06NUMEROFT"
            Me.rptcListaQuater.RootTable.Columns.Item("Riferimento fattura - Data").DataMember = "C07DATAFT"
            Me.rptcListaQuater.RootTable.Columns.Item("Codice servizio").DataMember = "C08CODICESERVIZIO"
            Me.rptcListaQuater.RootTable.Columns.Item("Modalità di erogazione").DataMember = "C09MODEROGAZIONE"
            Me.rptcListaQuater.RootTable.Columns.Item("Modalità di incasso").DataMember = "C10MODINCASSO"
            Me.rptcListaQuater.RootTable.Columns.Item("Paese di pagamento").DataMember = "C11PAESEPAG"

            ' rptcListaQuinquies again puts the same four reference columns ahead of this branch's
            ' rptcListaQuater layout, for fifteen bound fields in total.
            Me.rptcListaQuinquies.RootTable.HeaderLines = 3
            Me.rptcListaQuinquies.RootTable.HeaderFormatStyle.TextAlignment = Janus.Windows.GridEX.TextAlignment.Center
            Me.rptcListaQuinquies.BoundMode = Janus.Windows.GridEX.BoundMode.Bound
            Me.rptcListaQuinquies.RootTable.Columns.Clear()

            Me.rptcListaQuinquies.RootTable.Columns.Add("Prog.")
            Me.rptcListaQuinquies.RootTable.Columns.Item("Prog.").Visible = False
            Me.rptcListaQuinquies.RootTable.Columns.Add("Sezione 3 da rettificare - Sezione doganale")
            Me.rptcListaQuinquies.RootTable.Columns.Add("Sezione 3 da rettificare - Anno")
            Me.rptcListaQuinquies.RootTable.Columns.Add("Sezione 3 da rettificare - Protocollo Dichiarazione")
            Me.rptcListaQuinquies.RootTable.Columns.Add("Progr. Sez.3")
            Me.rptcListaQuinquies.RootTable.Columns.Add("Fornitore - Stato")
            Me.rptcListaQuinquies.RootTable.Columns.Add("Fornitore - Codice IVA")
            Me.rptcListaQuinquies.RootTable.Columns.Add("Ammontare delle operazioni in euro")
            Me.rptcListaQuinquies.RootTable.Columns.Add("Ammontare delle operazioni in valuta")
            Me.rptcListaQuinquies.RootTable.Columns.Add("Riferimento fattura - Numero")
            Me.rptcListaQuinquies.RootTable.Columns.Add("Riferimento fattura - Data")
            Me.rptcListaQuinquies.RootTable.Columns.Add("Codice servizio")
            Me.rptcListaQuinquies.RootTable.Columns.Add("Modalità di erogazione")
            Me.rptcListaQuinquies.RootTable.Columns.Add("Modalità di incasso")
            Me.rptcListaQuinquies.RootTable.Columns.Add("Paese di pagamento")

            ' Both the euro and the currency amounts are right-aligned and formatted, matching the
            ' rptcListaQuater layout of this branch.
            Me.rptcListaQuinquies.RootTable.Columns.Item("Ammontare delle operazioni in euro").TextAlignment = Janus.Windows.GridEX.TextAlignment.Far
            Me.rptcListaQuinquies.RootTable.Columns.Item("Ammontare delle operazioni in euro").FormatMode = Janus.Windows.GridEX.FormatMode.Automatic
            Me.rptcListaQuinquies.RootTable.Columns.Item("Ammontare delle operazioni in euro").FormatString = "{0:#,###}"

            Me.rptcListaQuinquies.RootTable.Columns.Item("Ammontare delle operazioni in valuta").TextAlignment = Janus.Windows.GridEX.TextAlignment.Far
            Me.rptcListaQuinquies.RootTable.Columns.Item("Ammontare delle operazioni in valuta").FormatMode = Janus.Windows.GridEX.FormatMode.Automatic
            Me.rptcListaQuinquies.RootTable.Columns.Item("Ammontare delle operazioni in valuta").FormatString = "{0:#,###}"

            ' Here the currency amount is C09AMMONTAREVALUTA, so the invoice number becomes
            ' C10NUMEROFT instead of C09NUMEROFT as in the first branch, and the list ends at
            ' C15PAESEPAG.
            Me.rptcListaQuinquies.RootTable.Columns.Item("Prog.").DataMember = "C01PROGRESSIVO"
            Me.rptcListaQuinquies.RootTable.Columns.Item("Sezione 3 da rettificare - Sezione doganale").DataMember = "C02SEZDOGANALE"
            Me.rptcListaQuinquies.RootTable.Columns.Item("Sezione 3 da rettificare - Anno").DataMember = "C03ANNO"
            Me.rptcListaQuinquies.RootTable.Columns.Item("Sezione 3 da rettificare - Protocollo Dichiarazione").DataMember = "C04PROTOCOLLO"
            Me.rptcListaQuinquies.RootTable.Columns.Item("Progr. Sez.3").DataMember = "C05PROGSEZ3"
            Me.rptcListaQuinquies.RootTable.Columns.Item("Fornitore - Stato").DataMember = "C06STATO"
            Me.rptcListaQuinquies.RootTable.Columns.Item("Fornitore - Codice IVA").DataMember = "C07CODICEIVA"
            Me.rptcListaQuinquies.RootTable.Columns.Item("Ammontare delle operazioni in euro").DataMember = "C08AMMONTAREEURO"
            Me.rptcListaQuinquies.RootTable.Columns.Item("Ammontare delle operazioni in valuta").DataMember = "C09AMMONTAREVALUTA"
            Me.rptcListaQuinquies.RootTable.Columns.Item("Riferimento fattura - Numero").DataMember = "C10NUMEROFT"
            Me.rptcListaQuinquies.RootTable.Columns.Item("Riferimento fattura - Data").DataMember = "C11DATAFT"
            Me.rptcListaQuinquies.RootTable.Columns.Item("Codice servizio").DataMember = "C12CODICESERVIZIO"
            Me.rptcListaQuinquies.RootTable.Columns.Item("Modalità di erogazione").DataMember = "C13MODEROGAZIONE"
            Me.rptcListaQuinquies.RootTable.Columns.Item("Modalità di incasso").DataMember = "C14MODINCASSO"
            ' This is the last mapping of the Else branch. After End If every grid has its full
            ' set of captions, formats and DataMember names, and the method returns without
            ' loading or binding any rows.
            Me.rptcListaQuinquies.RootTable.Columns.Item("Paese di pagamento").DataMember = "C15PAESEPAG"


        End If

    End Sub
End Class
