using System;
using System.Collections.Generic;
using System.Drawing;
using System.Drawing.Printing;
using System.IO;

namespace DllModelli2013
{
    /// <summary>
    /// Prints a stored INTRA-1 (TIPO "C") or INTRA-2 model: the cover page, then the pages of the
    /// four sections that have rows. Every page is drawn on its template image and the values are
    /// written over it.
    /// </summary>
    public class clsCreaModelli
    {
        /// <summary>Rows printed on one section page; more rows continue on further pages.</summary>
        private const int RighePerPagina = 10;

        /// <summary>Template file names are Intra1 or Intra2 followed by one of these and ".png".</summary>
        private static readonly string[] TipiPagina = { "Frontespizio", "Bis", "Ter", "Quater", "Quinquies" };

        private static readonly string[] Sezioni = { "BIS", "TER", "QUATER", "QUINQUIES" };

        /// <summary>
        /// The printed columns of each section, in the order of the section tables (frmModello
        /// Salva). After the field name come the printed width in characters and the kind: T text,
        /// N number, I amount (both right-aligned), D date.
        /// </summary>
        private static readonly string[][] ColonneIntra1 =
        {
            new[] { "C01PROGRESSIVO:5:N", "C02STATO:2:T", "C03CODICEIVA:12:T", "C04AMMONTAREEURO:13:I", "C05NATURATRANS:1:T", "C06NOMENCLATURA:8:T", "C07MASSANETTA:10:I", "C08UNITASUPPLEMENTARI:10:I", "C09VALSTATEURO:13:I", "C10CONCONS:1:T", "C11MODOTRASP:1:T", "C12PAESEDEST:2:T", "C13PROVORIG:2:T" },
            new[] { "C01PROGRESSIVO:5:N", "C02MESE:2:T", "C03TRIMESTRE:1:T", "C04ANNO:4:T", "C05STATO:2:T", "C06CODICEIVA:12:T", "C07SEGNO:1:T", "C08AMMONTAREEURO:13:I", "C09NATURATRANS:1:T", "C10NOMENCLATURA:8:T", "C11VALSTATEURO:13:I" },
            new[] { "C01PROGRESSIVO:5:N", "C02STATO:2:T", "C03CODICEIVA:12:T", "C04AMMONTAREEURO:13:I", "C05NUMEROFT:15:T", "C06DATAFT:10:D", "C07CODICESERVIZIO:6:T", "C08MODEROGAZIONE:1:T", "C09MODINCASSO:1:T", "C10PAESEPAG:2:T" },
            new[] { "C01PROGRESSIVO:5:N", "C02SEZDOGANALE:6:T", "C03ANNO:4:T", "C04PROTOCOLLO:6:T", "C05PROGSEZ3:5:T", "C06STATO:2:T", "C07CODICEIVA:12:T", "C08AMMONTAREEURO:13:I", "C09NUMEROFT:15:T", "C10DATAFT:10:D", "C11CODICESERVIZIO:6:T", "C12MODEROGAZIONE:1:T", "C13MODINCASSO:1:T", "C14PAESEPAG:2:T" }
        };

        private static readonly string[][] ColonneIntra2 =
        {
            new[] { "C01PROGRESSIVO:5:N", "C02STATO:2:T", "C03CODICEIVA:12:T", "C04AMMONTAREEURO:13:I", "C05AMMONTAREVALUTA:13:I", "C06NATURATRANS:1:T", "C07NOMENCLATURA:8:T", "C08MASSANETTA:10:I", "C09UNITASUPPLEMENTARI:10:I", "C10VALSTATEURO:13:I", "C11CONCONS:1:T", "C12MODOTRASP:1:T", "C13PAESEPROV:2:T", "C14PROVORIG:2:T", "C15PROVDEST:2:T" },
            new[] { "C01PROGRESSIVO:5:N", "C02MESE:2:T", "C03TRIMESTRE:1:T", "C04ANNO:4:T", "C05STATO:2:T", "C06CODICEIVA:12:T", "C07SEGNO:1:T", "C08AMMONTAREEURO:13:I", "C09AMMONTAREVALUTA:13:I", "C10NATURATRANS:1:T", "C11NOMENCLATURA:8:T", "C12VALSTATEURO:13:I" },
            new[] { "C01PROGRESSIVO:5:N", "C02STATO:2:T", "C03CODICEIVA:12:T", "C04AMMONTAREEURO:13:I", "C05AMMONTAREVALUTA:13:I", "C06NUMEROFT:15:T", "C07DATAFT:10:D", "C08CODICESERVIZIO:6:T", "C09MODEROGAZIONE:1:T", "C10MODINCASSO:1:T", "C11PAESEPAG:2:T" },
            new[] { "C01PROGRESSIVO:5:N", "C02SEZDOGANALE:6:T", "C03ANNO:4:T", "C04PROTOCOLLO:6:T", "C05PROGSEZ3:5:T", "C06STATO:2:T", "C07CODICEIVA:12:T", "C08AMMONTAREEURO:13:I", "C09AMMONTAREVALUTA:13:I", "C10NUMEROFT:15:T", "C11DATAFT:10:D", "C12CODICESERVIZIO:6:T", "C13MODEROGAZIONE:1:T", "C14MODINCASSO:1:T", "C15PAESEPAG:2:T" }
        };

        private static readonly string[] CampiFrontespizio =
        {
            "TIPO", "PartitaIVASigla", "PartitaIVA", "RagioneSociale", "Nome", "DelegatoPartitaIVASigla", "DelegatoPartitaIVA",
            "DelegatoRagioneSociale", "ANNO", "PERIODICITA", "PERIODO", "CONTENUTOELENCHI", "CASIPARTICOLARI", "NRIFERIMENTO",
            "TipoCompilazione", "CodiceUA", "SezioneDoganale", "ProgressivoSede",
            "NRIGHE1", "AMMONTARERIGHE1", "NRIGHE2", "AMMONTARERIGHE2", "NRIGHE3", "AMMONTARERIGHE3", "NRIGHE4", "AMMONTARERIGHE4"
        };

        private Dictionary<string, object> Frontespizio;
        private string[][] Colonne;
        private List<object[]>[] Righe;
        private Image[] Modelli;

        // The pages still to print: the section (-1 for the cover) and its first row.
        private List<int[]> Pagine;
        private int PaginaCorrente;

        /// <summary>
        /// Loads the templates from PathModelli (with or without a trailing separator) and reads the
        /// cover and section rows of model ID. Returns False when a template is missing or the model
        /// is not found.
        /// </summary>
        public bool IniziaStampa(string PathModelli, string ID, string Connessione)
        {
            // The caller builds the folder with "\", so it is turned into this system's separator.
            string cartella = PathModelli.Replace('\\', Path.DirectorySeparatorChar).TrimEnd(Path.DirectorySeparatorChar);
            foreach (string intra in new[] { "Intra1", "Intra2" })
            {
                foreach (string tipo in TipiPagina)
                {
                    if (!File.Exists(Path.Combine(cartella, intra + tipo + ".png")))
                    {
                        return false;
                    }
                }
            }

            long id;
            if (!long.TryParse(ID, out id))
            {
                return false;
            }

            basCostanti.ApriDataBase(Connessione);

            ADODB.Recordset rs = Leggi("SELECT * FROM M_INTRA_FRONTESPIZIO WHERE ID = ?", id);
            if (rs.EOF)
            {
                rs.Close();
                return false;
            }
            Frontespizio = new Dictionary<string, object>();
            foreach (string campo in CampiFrontespizio)
            {
                Frontespizio[campo] = rs.Fields[campo].Value;
            }
            rs.Close();

            // TIPO "C" is INTRA-1; any other value is INTRA-2, as in frmModello Salva.
            string modello = Testo(Frontespizio["TIPO"]) == "C" ? "Intra1" : "Intra2";
            Colonne = modello == "Intra1" ? ColonneIntra1 : ColonneIntra2;

            Modelli = new Image[TipiPagina.Length];
            for (int i = 0; i < TipiPagina.Length; i++)
            {
                Modelli[i] = Image.FromFile(Path.Combine(cartella, modello + TipiPagina[i] + ".png"));
            }

            // Section rows carry the cover's ID (Salva writes it into every row).
            Righe = new List<object[]>[Sezioni.Length];
            for (int s = 0; s < Sezioni.Length; s++)
            {
                Righe[s] = new List<object[]>();
                rs = Leggi("SELECT * FROM M_INTRA_" + modello.Substring(5) + "_" + Sezioni[s] + " WHERE ID = ? ORDER BY C01PROGRESSIVO", id);
                while (!rs.EOF)
                {
                    object[] riga = new object[Colonne[s].Length];
                    for (int c = 0; c < riga.Length; c++)
                    {
                        riga[c] = rs.Fields[Colonne[s][c].Split(':')[0]].Value;
                    }
                    Righe[s].Add(riga);
                    rs.MoveNext();
                }
                rs.Close();
            }
            return true;
        }

        /// <summary>
        /// Prints the model read by IniziaStampa on the named printer; "" prints on the default
        /// printer.
        /// </summary>
        public void StampaDefinitivamente(string Stampante)
        {
            Pagine = new List<int[]>();
            Pagine.Add(new[] { -1, 0 });
            for (int s = 0; s < Sezioni.Length; s++)
            {
                for (int r = 0; r < Righe[s].Count; r += RighePerPagina)
                {
                    Pagine.Add(new[] { s, r });
                }
            }
            PaginaCorrente = 0;

            PrintDocument documento = new PrintDocument();
            if (Stampante != "")
            {
                documento.PrinterSettings.PrinterName = Stampante;
            }
            documento.PrintPage += StampaPagina;
            documento.Print();
            documento.Dispose();
        }

        private void StampaPagina(object sender, PrintPageEventArgs e)
        {
            Graphics g = e.Graphics;
            int sezione = Pagine[PaginaCorrente][0];
            int prima = Pagine[PaginaCorrente][1];

            // Coordinates are in points on an A4 page (595 x 842). The fonts are sized in World
            // units, which are points here; Mono's printing draws text correctly only this way.
            g.PageUnit = GraphicsUnit.Point;
            g.DrawImage(Modelli[sezione + 1], 0f, 0f, e.PageBounds.Width * 0.72f, e.PageBounds.Height * 0.72f);
            using (Font carattere = new Font(FontFamily.GenericMonospace, 10f, GraphicsUnit.World))
            using (Font piccolo = new Font(FontFamily.GenericMonospace, 7f, GraphicsUnit.World))
            {
                string partitaIVA = Testo(Frontespizio["PartitaIVASigla"]) + Testo(Frontespizio["PartitaIVA"]);
                if (sezione < 0)
                {
                    Scrivi(g, carattere, 43, 100, partitaIVA);
                    Scrivi(g, carattere, 300, 100, Testo(Frontespizio["ANNO"]));
                    Scrivi(g, carattere, 345, 100, Testo(Frontespizio["PERIODICITA"]));
                    Scrivi(g, carattere, 380, 100, Testo(Frontespizio["PERIODO"]));
                    Scrivi(g, carattere, 43, 145, Testo(Frontespizio["RagioneSociale"]));
                    Scrivi(g, carattere, 43, 165, Testo(Frontespizio["Nome"]));
                    Scrivi(g, carattere, 43, 210, Testo(Frontespizio["DelegatoPartitaIVASigla"]) + Testo(Frontespizio["DelegatoPartitaIVA"]));
                    Scrivi(g, carattere, 43, 230, Testo(Frontespizio["DelegatoRagioneSociale"]));
                    Scrivi(g, carattere, 43, 275, Testo(Frontespizio["CONTENUTOELENCHI"]));
                    Scrivi(g, carattere, 115, 275, Testo(Frontespizio["CASIPARTICOLARI"]));
                    Scrivi(g, carattere, 185, 275, Testo(Frontespizio["NRIFERIMENTO"]));
                    Scrivi(g, carattere, 300, 275, Testo(Frontespizio["TipoCompilazione"]));
                    Scrivi(g, carattere, 43, 315, Testo(Frontespizio["CodiceUA"]));
                    Scrivi(g, carattere, 185, 315, Testo(Frontespizio["SezioneDoganale"]));
                    Scrivi(g, carattere, 300, 315, Testo(Frontespizio["ProgressivoSede"]));
                    // Rows and totals of the four sections, right-aligned under one another.
                    for (int i = 1; i <= 4; i++)
                    {
                        Scrivi(g, carattere, 215, 345 + i * 30, basCostanti.FormattaADestra(Testo(Frontespizio["NRIGHE" + i]), 6));
                        Scrivi(g, carattere, 300, 345 + i * 30, basCostanti.FormattaADestra(Importo(Frontespizio["AMMONTARERIGHE" + i]), 15));
                    }
                }
                else
                {
                    Scrivi(g, carattere, 43, 58, partitaIVA);
                    Scrivi(g, carattere, 300, 58, Testo(Frontespizio["ANNO"]) + " " + Testo(Frontespizio["PERIODICITA"]) + " " + Testo(Frontespizio["PERIODO"]));
                    Scrivi(g, carattere, 490, 58, basCostanti.FormattaADestra((PaginaCorrente + 1).ToString(), 4));
                    for (int r = prima; r < Righe[sezione].Count && r < prima + RighePerPagina; r++)
                    {
                        Scrivi(g, piccolo, 36, 145 + (r - prima) * 56, Riga(Colonne[sezione], Righe[sezione][r]));
                    }
                }
                Scrivi(g, carattere, 43, 780, basCostanti.DataStampa);
            }

            PaginaCorrente++;
            e.HasMorePages = PaginaCorrente < Pagine.Count;
        }

        private static ADODB.Recordset Leggi(string sql, long id)
        {
            ADODB.Command cmd = new ADODB.Command();
            cmd.ActiveConnection = basCostanti.Base;
            cmd.CommandText = sql;
            cmd.Parameters.Append(cmd.CreateParameter("ID", ADODB.DataTypeEnum.adInteger, ADODB.ParameterDirectionEnum.adParamInput, 0, id));
            return cmd.Execute();
        }

        private static void Scrivi(Graphics g, Font carattere, float x, float y, string testo)
        {
            g.DrawString(testo, carattere, Brushes.Black, x, y);
        }

        /// <summary>One section row as a line of fixed-width columns separated by a space.</summary>
        private static string Riga(string[] colonne, object[] valori)
        {
            string[] celle = new string[colonne.Length];
            for (int c = 0; c < colonne.Length; c++)
            {
                string[] parti = colonne[c].Split(':');
                short larghezza = short.Parse(parti[1]);
                switch (parti[2])
                {
                    case "I":
                        celle[c] = basCostanti.FormattaADestra(Importo(valori[c]), larghezza);
                        break;
                    case "N":
                        celle[c] = basCostanti.FormattaADestra(Testo(valori[c]), larghezza);
                        break;
                    case "D":
                        celle[c] = (valori[c] is DateTime ? ((DateTime)valori[c]).ToString("dd/MM/yyyy") : Testo(valori[c])).PadRight(larghezza);
                        break;
                    default:
                        // Text is cut to its column, as frmInvioTelematico's Alfa writes it: the
                        // payment-mode columns hold "I - Istantanea" and print "I".
                        celle[c] = Testo(valori[c]).PadRight(larghezza).Substring(0, larghezza);
                        break;
                }
            }
            return string.Join(" ", celle);
        }

        private static string Testo(object valore)
        {
            return valore == null || valore is DBNull ? "" : valore.ToString();
        }

        /// <summary>Whole euros with the thousands separator of the current culture.</summary>
        private static string Importo(object valore)
        {
            if (valore == null || valore is DBNull || Testo(valore).Trim() == "")
            {
                return "";
            }
            return Convert.ToDouble(valore).ToString("#,##0");
        }
    }
}
