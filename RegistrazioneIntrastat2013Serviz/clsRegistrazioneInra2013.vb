Namespace Global.RegistrazioneIntrastat2013

    ''' <summary>
    ''' Controllo della licenza all'avvio: chiede al servizio di attivazioni, senza bloccare,
    ''' se questa installazione ha una licenza.
    ''' </summary>
    Public Class clsRegistrazioneInra2013

        Private WithEvents objServizio As ServizioAttivazioniIntra2013.ServizioAttivazioniIntra2013
        Private bFinito As Boolean = False
        Private bLicenza As Boolean = False

        ''' <summary>
        ''' Fa partire la richiesta al servizio. La risposta (o l'errore) arriva in
        ''' objServizio_VerificaLicenzaCompleted.
        ''' </summary>
        Public Sub ControlloAttivazione()
            bLicenza = False
            bFinito = False
            Try
                objServizio = New ServizioAttivazioniIntra2013.ServizioAttivazioniIntra2013
                objServizio.VerificaLicenzaAsync(GUIDCliente())
            Catch ex As Exception
                'Richiesta non partita: nessuna licenza
                bFinito = True
            End Try
        End Sub

        ''' <summary>
        ''' True quando il servizio ha risposto o la richiesta è finita con un errore.
        ''' </summary>
        Public Function FinitoAttivazione() As Boolean
            Return bFinito
        End Function

        ''' <summary>
        ''' True solo se il servizio ha confermato la licenza.
        ''' </summary>
        Public Function PresenzaLicenza() As Boolean
            Return bLicenza
        End Function

        Private Sub objServizio_VerificaLicenzaCompleted(ByVal sender As Object, ByVal e As ServizioAttivazioniIntra2013.VerificaLicenzaCompletedEventArgs) Handles objServizio.VerificaLicenzaCompleted
            If e.Error Is Nothing AndAlso e.Cancelled = False Then
                bLicenza = e.Result
            End If
            bFinito = True
        End Sub

        ''' <summary>
        ''' Codice che identifica questa installazione presso il servizio; creato al primo uso.
        ''' </summary>
        Friend Shared Function GUIDCliente() As String
            Dim cGUID As String = GetSetting("Intrastat2013", "Licenza", "GUIDCliente", "")
            If cGUID = "" Then
                cGUID = System.Guid.NewGuid().ToString()
                SaveSetting("Intrastat2013", "Licenza", "GUIDCliente", cGUID)
            End If
            Return cGUID
        End Function

    End Class

End Namespace
