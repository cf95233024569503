// Stand-in for the EU VAT number service (the checkVat SOAP operation) that
// clsControlloVAT2013.ControlloVat asks. It listens on 127.0.0.1 only and answers from its own
// register file (registro.txt: STATO;CODICE IVA;NOME;INDIRIZZO); a number not in it is not valid.
// Usage: mono ServizioVIES.exe [port] [register file]   (default 8732 and registro.txt beside the exe)
using System;
using System.Collections.Generic;
using System.IO;
using System.Net;
using System.Security;
using System.Text;
using System.Xml;

/// <summary>
/// Loads the register into a dictionary keyed by the upper-case country code joined to the number,
/// then answers each checkVat by looking up that key. Real VIES asks the member states' registers;
/// here validity, name and address come only from the register file. The reply carries only
/// countryCode, vatNumber, requestDate, valid, name and address. A request with no checkVat element
/// in the body gets an INVALID_INPUT fault with status 500.
/// </summary>
class Program
{
    const string Soap = "http://schemas.xmlsoap.org/soap/envelope/";
    const string Ns = "urn:ec.europa.eu:taxud:vies:services:checkVat:types";

    static Dictionary<string, string[]> registro = new Dictionary<string, string[]>();

    static void Main(string[] args)
    {
        int port = args.Length > 0 ? int.Parse(args[0]) : 8732;
        string file = args.Length > 1 ? args[1] : Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "registro.txt");
        foreach (string riga in File.ReadAllLines(file, Encoding.UTF8))
        {
            if (riga.Trim() == "" || riga.StartsWith("#")) continue;
            string[] campi = riga.Split(';');
            registro[campi[0].Trim().ToUpperInvariant() + campi[1].Trim().ToUpperInvariant()] = campi;
        }
        var listener = new HttpListener();
        listener.Prefixes.Add("http://127.0.0.1:" + port + "/");
        listener.Start();
        Console.WriteLine("ServizioVIES in ascolto su 127.0.0.1:" + port + " (" + registro.Count + " codici)");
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
        var doc = new XmlDocument();
        using (var reader = new StreamReader(ctx.Request.InputStream, Encoding.UTF8))
            doc.LoadXml(reader.ReadToEnd());
        var ns = new XmlNamespaceManager(doc.NameTable);
        ns.AddNamespace("soap", Soap);
        ns.AddNamespace("v", Ns);
        var richiesta = doc.SelectSingleNode("/soap:Envelope/soap:Body/v:checkVat", ns);

        string body;
        if (richiesta == null)
        {
            body = "<soap:Fault><faultcode>soap:Server</faultcode><faultstring>INVALID_INPUT</faultstring></soap:Fault>";
            ctx.Response.StatusCode = 500;
        }
        else
        {
            string stato = Testo(richiesta, "v:countryCode", ns).Trim().ToUpperInvariant();
            string codice = Testo(richiesta, "v:vatNumber", ns).Trim().ToUpperInvariant();
            string[] campi;
            bool valido = registro.TryGetValue(stato + codice, out campi);
            body = "<checkVatResponse xmlns=\"" + Ns + "\">" +
                   "<countryCode>" + SecurityElement.Escape(stato) + "</countryCode>" +
                   "<vatNumber>" + SecurityElement.Escape(codice) + "</vatNumber>" +
                   "<requestDate>" + DateTime.Now.ToString("yyyy-MM-dd") + "</requestDate>" +
                   "<valid>" + (valido ? "true" : "false") + "</valid>" +
                   "<name>" + (valido && campi.Length > 2 ? SecurityElement.Escape(campi[2]) : "---") + "</name>" +
                   "<address>" + (valido && campi.Length > 3 ? SecurityElement.Escape(campi[3]) : "---") + "</address>" +
                   "</checkVatResponse>";
            ctx.Response.StatusCode = 200;
        }
        byte[] dati = Encoding.UTF8.GetBytes("<?xml version=\"1.0\" encoding=\"utf-8\"?><soap:Envelope xmlns:soap=\"" + Soap + "\"><soap:Body>" + body + "</soap:Body></soap:Envelope>");
        ctx.Response.ContentType = "text/xml; charset=utf-8";
        ctx.Response.ContentLength64 = dati.Length;
        ctx.Response.OutputStream.Write(dati, 0, dati.Length);
    }

    static string Testo(XmlNode nodo, string xpath, XmlNamespaceManager ns)
    {
        var n = nodo.SelectSingleNode(xpath, ns);
        return n == null ? "" : n.InnerText;
    }
}
