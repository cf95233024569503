// Stand-in for the activation web service (ServizioAttivazioniIntra2013) that the licence
// check of RegistrazioneIntrastat2013Serviz asks. It listens on 127.0.0.1 only and always
// refuses: no installation holds a licence.
// Usage: mono ServizioAttivazioni.exe [port]   (default 8731, the client's default setting)
using System;
using System.IO;
using System.Net;
using System.Text;
using System.Xml;

/// <summary>
/// Takes the operation name from the local name of the first element in the SOAP body, whatever its
/// namespace. VerificaLicenza gets a false result with status 200; any other name, or an empty
/// body, gets a soap:Client fault with status 500. A body that is not XML throws in LoadXml, and
/// the client then gets an empty reply.
/// </summary>
class Program
{
    const string Soap = "http://schemas.xmlsoap.org/soap/envelope/";
    const string Ns = "http://tempuri.org/";

    static void Main(string[] args)
    {
        int port = args.Length > 0 ? int.Parse(args[0]) : 8731;
        var listener = new HttpListener();
        listener.Prefixes.Add("http://127.0.0.1:" + port + "/");
        listener.Start();
        Console.WriteLine("ServizioAttivazioni in ascolto su 127.0.0.1:" + port);
        while (true)
        {
            var ctx = listener.GetContext();
            try { Rispondi(ctx); }
            catch (Exception ex) { Console.Error.WriteLine(ex.Message); }
            finally { ctx.Response.Close(); }
        }
    }

    static void Rispondi(HttpListenerContext ctx)
    {
        string operazione = "";
        var doc = new XmlDocument();
        using (var reader = new StreamReader(ctx.Request.InputStream, Encoding.UTF8))
        {
            string testo = reader.ReadToEnd();
            if (testo.Length > 0)
            {
                doc.LoadXml(testo);
                var ns = new XmlNamespaceManager(doc.NameTable);
                ns.AddNamespace("soap", Soap);
                var corpo = doc.SelectSingleNode("/soap:Envelope/soap:Body/*", ns);
                if (corpo != null) operazione = corpo.LocalName;
            }
        }

        string body;
        if (operazione == "VerificaLicenza")
        {
            // Always refused: no licence.
            body = "<VerificaLicenzaResponse xmlns=\"" + Ns + "\"><VerificaLicenzaResult>false</VerificaLicenzaResult></VerificaLicenzaResponse>";
            ctx.Response.StatusCode = 200;
        }
        else
        {
            body = "<soap:Fault><faultcode>soap:Client</faultcode><faultstring>Operazione non disponibile</faultstring></soap:Fault>";
            ctx.Response.StatusCode = 500;
        }
        byte[] dati = Encoding.UTF8.GetBytes("<?xml version=\"1.0\" encoding=\"utf-8\"?><soap:Envelope xmlns:soap=\"" + Soap + "\"><soap:Body>" + body + "</soap:Body></soap:Envelope>");
        ctx.Response.ContentType = "text/xml; charset=utf-8";
        ctx.Response.ContentLength64 = dati.Length;
        ctx.Response.OutputStream.Write(dati, 0, dati.Length);
    }
}
