Namespace Global.clsControlloVAT2013

    ''' <summary>
    ''' Controllo online dei codici IVA comunitari (operazione checkVat del servizio europeo).
    ''' L'indirizzo del servizio è l'impostazione Intrastat2013/Servizi/ServizioVIES.
    ''' </summary>
    Public Class ControlloVat

        ''' <summary>
        ''' Shared by the two public methods: ControlloPartitaIVA resets and fills it, and
        ''' RestituisciErrorePIVA reads it, so the reason always belongs to the latest check.
        ''' </summary>
        Private cErrorePIVA As String = ""

        ''' <summary>
        ''' True se il servizio risponde che il codice IVA dello stato è registrato. Se il servizio
        ''' risponde, RestituisciErrorePIVA è ""; altrimenti contiene il motivo.
        ''' </summary>
        Public Function ControlloPartitaIVA(ByVal Stato As String, ByVal CodiceIVA As String) As Boolean
            Dim cIndirizzo As String = GetSetting("Intrastat2013", "Servizi", "ServizioVIES", "http://127.0.0.1:8732/checkVatService")
            Dim cRichiesta As String
            Dim cRisposta As String
            Dim objXml As New System.Xml.XmlDocument
            Dim objNs As System.Xml.XmlNamespaceManager
            Dim objNodo As System.Xml.XmlNode

            ' Starting from an empty reason and a False result means every early Exit Function
            ' returns False, and no reason from an earlier call is left behind.
            cErrorePIVA = ""
            ControlloPartitaIVA = False

            ' SecurityElement.Escape turns characters such as & and < in the inputs into XML
            ' entities, so the envelope stays well-formed whatever the user typed.
            cRichiesta = "<?xml version=""1.0"" encoding=""utf-8""?>" & _
                "<soap:Envelope xmlns:soap=""http://schemas.xmlsoap.org/soap/envelope/""><soap:Body>" & _
                "<checkVat xmlns=""urn:ec.europa.eu:taxud:vies:services:checkVat:types"">" & _
                "<countryCode>" & System.Security.SecurityElement.Escape(Trim(Stato)) & "</countryCode>" & _
                "<vatNumber>" & System.Security.SecurityElement.Escape(Trim(CodiceIVA)) & "</vatNumber>" & _
                "</checkVat></soap:Body></soap:Envelope>"

            Try
                Dim objRichiesta As System.Net.HttpWebRequest = CType(System.Net.WebRequest.Create(cIndirizzo), System.Net.HttpWebRequest)
                Dim bDati() As Byte = System.Text.Encoding.UTF8.GetBytes(cRichiesta)
                objRichiesta.Method = "POST"
                objRichiesta.ContentType = "text/xml; charset=utf-8"
                objRichiesta.Headers.Add("SOAPAction", """""")
                ' The timeout is in milliseconds, so a request waits at most 30 seconds before a
                ' Timeout WebException is thrown.
                objRichiesta.Timeout = 30000
                Using objStream As System.IO.Stream = objRichiesta.GetRequestStream()
                    objStream.Write(bDati, 0, bDati.Length)
                End Using

                Dim objRisposta As System.Net.WebResponse
                ' A WebException that carries a response is not an error here: its body is read
                ' and parsed like a normal answer, so a fault reply still gets its own message.
                Try
                    objRisposta = objRichiesta.GetResponse()
                Catch ex As System.Net.WebException When ex.Response IsNot Nothing
                    'Un errore del servizio (SOAP Fault) arriva con lo stato 500
                    objRisposta = ex.Response
                End Try
                Using objLettore As New System.IO.StreamReader(objRisposta.GetResponseStream(), System.Text.Encoding.UTF8)
                    cRisposta = objLettore.ReadToEnd()
                End Using
                objRisposta.Close()

                ' A body that is not XML makes LoadXml throw, and the final Catch turns that into
                ' the 'service unavailable' reason.
                objXml.LoadXml(cRisposta)
                ' XPath ignores default namespaces, so both namespaces get prefixes; faultstring
                ' has none because it sits unqualified inside the Fault element.
                objNs = New System.Xml.XmlNamespaceManager(objXml.NameTable)
                objNs.AddNamespace("soap", "http://schemas.xmlsoap.org/soap/envelope/")
                objNs.AddNamespace("v", "urn:ec.europa.eu:taxud:vies:services:checkVat:types")

                ' Faults are checked first, so a fault reply never reaches the valid lookup. Each
                ' fault sets a non-empty reason.
                objNodo = objXml.SelectSingleNode("//soap:Fault/faultstring", objNs)
                If objNodo IsNot Nothing Then
                    Select Case Trim(objNodo.InnerText)
                        Case "SERVER_BUSY", "MS_MAX_CONCURRENT_REQ", "GLOBAL_MAX_CONCURRENT_REQ"
                            cErrorePIVA = "Server occupato, riprovare più tardi"
                        Case "TIMEOUT"
                            cErrorePIVA = "Timeout scaduto, riprovare più tardi"
                        Case "MS_UNAVAILABLE", "SERVICE_UNAVAILABLE"
                            cErrorePIVA = "Servizio non disponibile, riprovare più tardi"
                        ' Unknown fault codes are shown as received, e.g. a faultstring 'XYZ'
                        ' gives 'Errore del servizio: XYZ'.
                        Case Else
                            cErrorePIVA = "Errore del servizio: " & Trim(objNodo.InnerText)
                    End Select
                    Exit Function
                End If

                ' A reply with neither a fault nor a valid element is treated as unavailable
                ' rather than as an invalid code.
                objNodo = objXml.SelectSingleNode("//v:checkVatResponse/v:valid", objNs)
                If objNodo Is Nothing Then
                    cErrorePIVA = "Servizio non disponibile, riprovare più tardi"
                    Exit Function
                End If
                ' The comparison ignores case and spaces, so ' TRUE ' gives True; any other text
                ' gives False with an empty reason, which callers show as a wrong VAT code.
                ControlloPartitaIVA = (LCase(Trim(objNodo.InnerText)) = "true")

            Catch ex As System.Net.WebException
                ' Only a timeout gets its own message; every other transport failure is reported
                ' as unavailable.
                If ex.Status = System.Net.WebExceptionStatus.Timeout Then
                    cErrorePIVA = "Timeout scaduto, riprovare più tardi"
                Else
                    'Connessione rifiutata, indirizzo non raggiungibile
                    cErrorePIVA = "Servizio non disponibile, riprovare più tardi"
                End If
            Catch ex As Exception
                'Risposta non leggibile
                cErrorePIVA = "Servizio non disponibile, riprovare più tardi"
            End Try
        End Function

        ''' <summary>
        ''' "" dopo una risposta del servizio, altrimenti il motivo per cui il controllo non è stato fatto.
        ''' </summary>
        Public Function RestituisciErrorePIVA() As String
            Return cErrorePIVA
        End Function

    End Class

End Namespace
