Namespace Global.Licenza2013

    ''' <summary>
    ''' Stato della licenza per le funzioni bloccate nella versione dimostrativa (la stampa).
    ''' Lo stato viene solo dal servizio di attivazioni.
    ''' </summary>
    Public Class Licenza2013

        Private bLicenzaPresente As Boolean = False
        Private bDemo As Boolean = True

        ''' <summary>
        ''' Chiede al servizio di attivazioni se questa installazione ha una licenza.
        ''' Un errore (servizio non raggiungibile) vale come licenza assente.
        ''' </summary>
        Public Sub RecuperaLicenza()
            bLicenzaPresente = False
            Try
                Dim objServizio As New Global.RegistrazioneIntrastat2013.ServizioAttivazioniIntra2013.ServizioAttivazioniIntra2013
                bLicenzaPresente = objServizio.VerificaLicenza(Global.RegistrazioneIntrastat2013.clsRegistrazioneInra2013.GUIDCliente())
            Catch ex As Exception
                bLicenzaPresente = False
            End Try
        End Sub

        ''' <summary>
        ''' Senza licenza confermata il programma lavora come versione dimostrativa.
        ''' </summary>
        Public Sub ControlloLicenza()
            bDemo = Not bLicenzaPresente
        End Sub

        ''' <summary>
        ''' True quando il programma gira senza una licenza valida (versione dimostrativa).
        ''' </summary>
        Public Function RestuisciM15GG() As Boolean
            Return bDemo
        End Function

    End Class

End Namespace
