' Relabels the form for one of two INTRA return types chosen by a one-letter code: it sets the
' window title, five tab captions and four section group captions, then calls CreaColonne.
Imports Janus.Windows.GridEX
Imports Janus.Windows.GridEX.EditControls


Partial Public Class frmModello
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Any value other than exactly "C" takes the INTRA-2 branch, so an empty or unexpected code
    ''' yields INTRA-2 labels.
    ''' </summary>
    Sub CostruisciModello(ByVal Tipo_c1_a2 As String)
        ' Stored first, so TipoModello already holds the new code when CreaColonne runs at the
        ' end.
        TipoModello = Tipo_c1_a2
        If TipoModello = "C" Then
            Me.Text = "Modello INTRA-1 Anno 2013"
            'FORZO INTRA-1
            tabModello.SelectedIndex = 0
            tabModello.TabPages(0).Text = "Mod. INTRA-1"
            tabModello.TabPages(1).Text = "Mod. INTRA-1 Bis"
            grpBis.Text = "Sezione 1. Cessioni di beni registrate nel periodo"
            tabModello.TabPages(2).Text = "Mod. INTRA-1 Ter"
            grpTer.Text = "Sezione 2. Rettifiche alle cessioni di beni relative a periodi precedenti"
            tabModello.TabPages(3).Text = "Mod. INTRA-1 Quater"
            grpQuater.Text = "Sezione 3. Servizi resi registrati nel periodo"
            tabModello.TabPages(4).Text = "Mod. INTRA-1 Quinquies"
            grpQuinquies.Text = "Sezione 4. Rettifiche ai servizi resi indicati in sezioni 3 di periodi precedenti"
        Else
            Me.Text = "Modello INTRA-2 Anno 2013"
            ' Unlike the C branch, this branch leaves the selected tab unchanged.
            tabModello.TabPages(0).Text = "Mod. INTRA-2"
            tabModello.TabPages(1).Text = "Mod. INTRA-2 Bis"
            grpBis.Text = "Sezione 1. Acquisti di beni registrate nel periodo"
            tabModello.TabPages(2).Text = "Mod. INTRA-2 Ter"
            grpTer.Text = "Sezione 2. Rettifiche agli acquisti di beni relative a periodi precedenti"
            tabModello.TabPages(3).Text = "Mod. INTRA-2 Quater"
            grpQuater.Text = "Sezione 3. Servizi ricevuti registrati nel periodo" 'Servizi ricevuti registrati nel periodo
            tabModello.TabPages(4).Text = "Mod. INTRA-2 Quinquies"
            grpQuinquies.Text = "Sezione 4. Rettifiche ai servizi ricevuti indicati in sezioni 3 di periodi precedenti" 'Rettifiche ai servizi ricevuti indicati in sezioni 3 di periodi precedenti
        End If
        ' Text is the form's own title assigned above, so the main group caption copies it.
        grpModello.Text = Text
        CreaColonne()
    End Sub

End Class
