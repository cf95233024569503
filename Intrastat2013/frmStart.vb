Public NotInheritable Class frmStart

    Dim ValoreOP As Double

    Private Sub frmStart_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ' Applica il titolo dell'applicazione
        If My.Application.Info.Title <> "" Then
            ApplicationTitle.Text = My.Application.Info.Title
        Else
            ApplicationTitle.Text = System.IO.Path.GetFileNameWithoutExtension(My.Application.Info.AssemblyName)
        End If

        ' Completa versione e copyright con le informazioni dell'assembly.
        Version.Text = Version.Text & My.Application.Info.Version.Major & "." & My.Application.Info.Version.Minor
        Copyright.Text = My.Application.Info.Copyright

        'Parte il Timer che cambia forms al Tick
        Timer1.Enabled = True

        'Parte il Timer che riduce l'opacità della form al Tick
        Timer2.Enabled = True

        'Valore opacity Form
        ValoreOP = 1
    End Sub
    Private Sub Form_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Me.MouseClick, ApplicationTitle.MouseClick, Version.MouseClick, Copyright.MouseClick, PictureBoxLogo.MouseClick
        EseguiProgramma()
    End Sub

    Private Sub EseguiProgramma()

        LanciaLogDiAccesso()

        ' Both timers stop here because the DoEvents loop in PrimoControlloLicenza pumps messages,
        ' and a live Timer1 tick would re-enter this method.
        Timer1.Enabled = False
        Timer2.Enabled = False

        ' Disabling the form blocks clicks that would also re-enter this method while it runs.
        Me.Enabled = False

        Cursor.Current = Cursors.WaitCursor

        '~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~
        'Ricerca percorso e nome database
        CartellaDtb = GetSetting("Intrastat2013", "Costanti", "Connessione", "")
        ' An empty setting gets the default path saved even if no file exists there yet.
        If Trim(CartellaDtb) = "" Then

            'Imposto il percorso di default
            CartellaDtb = System.Environment.GetFolderPath(Environment.SpecialFolder.CommonApplicationData)
            CartellaDtb = CartellaDtb & "\ZallaFen\Intrastat2013\Dati2013.mdb"
            Call SaveSetting("Intrastat2013", "Costanti", "Connessione", CartellaDtb)
        End If
        If System.IO.File.Exists(CartellaDtb) = True Then

            'Connessione vista base
            ConnessioneVista = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & CartellaDtb & ";Mode=ReadWrite|Share Deny None;Persist Security Info=False;Jet OLEDB:Database Password=DB_PASSWORD_PLACEHOLDER;"
            Base.ConnectionString() = ConnessioneVista

        Else

            Me.Enabled = True

            openfiledialogDatabase.InitialDirectory = System.Environment.GetFolderPath(Environment.SpecialFolder.CommonApplicationData)
            openfiledialogDatabase.ShowDialog()
            Me.Enabled = False

            ' The dialog's FileName is preset to the bare "Dati2013.mdb", while a chosen file
            ' comes back as a full path, so cancelling leaves this value and ends the program.
            If openfiledialogDatabase.FileName <> "Dati2013.mdb" Then

                'Imposto il percorso scelto
                Call SaveSetting("Intrastat2013", "Costanti", "Connessione", openfiledialogDatabase.FileName)
                CartellaDtb = openfiledialogDatabase.FileName

                'Connessione vista base
                ConnessioneVista = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & CartellaDtb & ";Mode=ReadWrite|Share Deny None;Persist Security Info=False;Jet OLEDB:Database Password=DB_PASSWORD_PLACEHOLDER;"
                Base.ConnectionString() = ConnessioneVista

            Else

                End

            End If

        End If
        '~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~
        'Primo controllo LICENZA
        Call PrimoControlloLicenza()

        'ADO
        Base.CursorLocation() = ADODB.CursorLocationEnum.adUseServer
        Base.Open()

        'Conversioni (basConversioni)
        lblConversioni.Visible = True
        ' Company selection opens only when the conversions succeed; otherwise the program ends.
        If Conversioni() = True Then

            lblConversioni.Visible = False
            Cursor.Current = Cursors.Default

            Me.Enabled = True

            'HO PASSATO SIA LA CONVERSIONE SIA GLI AGGIORNAMENTI
            frmInputAzienda.Show()

            Me.Close()
            Me.Dispose()

        Else

            ' The error has been reported; without the conversions the program cannot go on.
            End

        End If
    End Sub

    Private Sub PrimoControlloLicenza()

        Dim objLicenza As New RegistrazioneIntrastat2013.clsRegistrazioneInra2013

        'Prima V.
        Call objLicenza.ControlloAttivazione()
        Cursor.Current = Cursors.Default

        'Con la Timer
        Do Until objLicenza.FinitoAttivazione() = True

            Call Application.DoEvents()

        Loop

        ' Without a licence the program ends before the database is opened.
        If objLicenza.PresenzaLicenza() = False Then

            End

        End If

        'Chiusura
        objLicenza = Nothing

    End Sub
    Private Sub Timer1_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles Timer1.Tick

        EseguiProgramma()

    End Sub

    Private Sub Timer2_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles Timer2.Tick
        ' Every 500 ms opacity drops by 0.05, so when Timer1 fires at 5000 ms the form is about
        ' half transparent (1 - 10 × 0.05 = 0.5).
        ValoreOP -= 0.05
        Me.Opacity = ValoreOP
    End Sub

End Class
