' The licence check (issue 3): the activation stand-in (started by tests/esegui.sh) always refuses.
Public Class TestLicenza

    ''' <summary>
    ''' Starts the activation check and keeps processing window messages until FinitoAttivazione
    ''' reports done or 60 seconds pass. The assertion then fails the test on a timeout, so
    ''' PresenzaLicenza is read only from a finished check.
    ''' </summary>
    Private Shared Function Verifica() As Boolean
        Dim objLicenza As New RegistrazioneIntrastat2013.clsRegistrazioneInra2013
        Dim Limite As Date = Now.AddSeconds(60)
        objLicenza.ControlloAttivazione()
        Do Until objLicenza.FinitoAttivazione() OrElse Now > Limite
            Application.DoEvents()
        Loop
        Assert.True(objLicenza.FinitoAttivazione())
        Return objLicenza.PresenzaLicenza()
    End Function

    <Fact>
    Public Sub IlServizioRifiutaLaLicenza()
        Assert.False(Verifica())
    End Sub

    <Fact>
    Public Sub SenzaNessunoInAscoltoLaRispostaTornaSenzaLicenza()
        ' GetSetting returns "" both when the key is absent and when it is empty. Either way the
        ' Finally block deletes the key rather than leaving an empty value behind.
        Dim Indirizzo As String = GetSetting("Intrastat2013", "Servizi", "ServizioAttivazioni", "")
        ' Port 1 on the loopback address is the endpoint with nobody listening that the test name
        ' describes.
        SaveSetting("Intrastat2013", "Servizi", "ServizioAttivazioni", "http://127.0.0.1:1/ServizioAttivazioniIntra2013.asmx")
        Try
            Assert.False(Verifica())
        Finally
            If Indirizzo = "" Then DeleteSetting("Intrastat2013", "Servizi", "ServizioAttivazioni") Else SaveSetting("Intrastat2013", "Servizi", "ServizioAttivazioni", Indirizzo)
        End Try
    End Sub

    <Fact>
    Public Sub SenzaLicenzaLaStampaEBloccata()
        Assert.True(VersioneDemo())
        ' Single fails if no frmLicenza is open, and also if more than one is.
        Dim Avviso As Form = Application.OpenForms.OfType(Of frmLicenza).Single()
        Assert.True(Avviso.TopMost)
        Avviso.Close()
    End Sub

End Class
